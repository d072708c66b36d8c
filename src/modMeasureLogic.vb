''' <summary>
''' Messablauf Kanal 1: Zustand der Messung und welche Eingaben während der Messung gesperrt sind.
''' </summary>
Module modMeasureLogic
    'Motor-Überlast = Gel-Punkt
    Public bolMotorOverloadMeas, bolMotorOverloadCal As Boolean
    'Kanal 1 Status
    Public bolCh1, bolIsStartedCh1, bolAbbrechenCh1 As Boolean
    Public intMeasureStateCh1 As Integer
    Public lngmeasureSecCh1, lngGelTimeCh1 As Long
    Public dblGelTempCh1, dblTmaxCh1 As Double
    'Sekunden seit Start, und als hh:mm:ss
    Public diffSecondsCh1, diffSecondsCh2 As Long
    Public measureTimeCh1, measureTimeCh2 As String
    'Resistance in %
    Public dblRmaxCh1, dblRmaxDiff, dblRminDiff As Double
    Public dblResistanceInvalid As Double = 100

    'Eingaben Kanal 1 nur editierbar, solange keine Messung läuft
    Public Sub measuringFieldsLogic()
        Dim bolFree As Boolean = Not bolIsStartedCh1
        frmMaster.TxtCh1Product.Enabled = bolFree
        frmMaster.TxtCh1ChargeNr.Enabled = bolFree
        frmMaster.TxtCh1TestNr.Enabled = bolFree
        frmMaster.TxtCh1MixRatio.Enabled = bolFree
        frmMaster.TxtCh1TestQuant.Enabled = bolFree
        frmMaster.CheckCh1Heat.Enabled = bolFree
        frmMaster.CheckCh1Temp.Enabled = bolFree
        frmMaster.TxtCh1SetHeatSV1.Enabled = bolFree
    End Sub

End Module
