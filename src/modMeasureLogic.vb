''' <summary>
''' Messablauf Kanal 1: Zustand der Messung und welche Eingaben während der Messung gesperrt sind.
''' </summary>
Module modMeasureLogic
    'Motor-Überlast = Gel-Punkt
    Public bolMotorOverloadMeas, bolMotorOverloadCal As Boolean
    'Kanal 1 Status
    Public bolCh1, bolIsStartedCh1, bolAbbrechenCh1 As Boolean
    ''' <summary>
    ''' A value of 0 marks the next reading as the first. measureValuesCh1 then sets it to 1 after
    ''' storing the start temperature, the start force and the reference resistance.
    ''' </summary>
    Public intMeasureStateCh1 As Integer
    Public lngmeasureSecCh1, lngGelTimeCh1 As Long
    Public dblGelTempCh1, dblTmaxCh1 As Double
    'Sekunden seit Start, und als hh:mm:ss
    Public diffSecondsCh1, diffSecondsCh2 As Long
    Public measureTimeCh1, measureTimeCh2 As String
    'Resistance in %
    Public dblRmaxCh1, dblRmaxDiff, dblRminDiff As Double
    Public dblResistanceInvalid As Double = 100
    'Startzeit und letzter Resistance-Wert der Messung Kanal 1
    Public datStartCh1 As DateTime
    Public dblResistanceLastCh1 As Double

    'Eingaben Kanal 1 nur editierbar, solange keine Messung läuft
    Public Sub measuringFieldsLogic()
        ' The fields are derived only from bolIsStartedCh1, so callers must set that flag before
        ' calling. The Stop button is always the inverse of the Start button.
        Dim bolFree As Boolean = Not bolIsStartedCh1
        frmMaster.TxtCh1Product.Enabled = bolFree
        frmMaster.TxtCh1ChargeNr.Enabled = bolFree
        frmMaster.TxtCh1TestNr.Enabled = bolFree
        frmMaster.TxtCh1MixRatio.Enabled = bolFree
        frmMaster.TxtCh1TestQuant.Enabled = bolFree
        frmMaster.CheckCh1Heat.Enabled = bolFree
        frmMaster.CheckCh1Temp.Enabled = bolFree
        frmMaster.TxtCh1SetHeatSV1.Enabled = bolFree
        frmMaster.BtnCh1Start.Enabled = bolFree
        frmMaster.BtnCh1Stop.Enabled = Not bolFree
    End Sub

    'Messung Kanal 1 starten (COM-Port ist offen)
    Public Sub startMeasureCh1()
        ' Each Points.Clear also invalidates the chart, so the old curves disappear before
        ' initChart sets up the new run.
        For Each ser In frmMaster.ChartCh1.Series
            ser.Points.Clear()
        Next
        initForm(1)
        initChart(frmMaster.ChartCh1)
        ' This is the zero point for diffSecondsCh1 on every later reading.
        datStartCh1 = DateTime.Now
        frmMaster.TxtCh1TestStart.Text = datStartCh1.ToLongTimeString
        frmMaster.TxtCh1StateMeasure.Text = "measuring"
        bolCh1 = True
        bolIsStartedCh1 = True
        measuringFieldsLogic()
        ' strMeasureInterval is in seconds. "2" gives 2000 ms and the default "1" gives 1000 ms.
        frmMaster.TimerCh1.Interval = CInt(strMeasureInterval) * 1000
        frmMaster.TimerCh1.Start()
    End Sub

    'Messwerte aus COM-Port: "Temperatur;Kraft;Resistance;Motor", z.B. "66.57;1.65;12.5;0" (°C, kg, %, 1 = Überlast)
    Public Sub measureValuesCh1(ByVal strLine As String)
        ' Lines with fewer than four fields are dropped before any field or chart changes. For
        ' example, "12;1" changes nothing.
        Dim strValues() As String = strLine.Split(";")
        If strValues.Length < 4 Then Exit Sub
        ' Val reads only the leading number and returns 0 for text that does not start with a
        ' digit, so a garbled field counts as 0.
        Dim dblTemp As Double = Val(strValues(0))
        Dim dblResistance As Double = Val(strValues(2))

        ' Whole seconds since datStartCh1, shown as hh:mm:ss. For example, 3725 gives "01:02:05".
        diffSecondsCh1 = CLng(DateTime.Now.Subtract(datStartCh1).TotalSeconds)
        measureTimeCh1 = String.Format("{0:00}:{1:00}:{2:00}", diffSecondsCh1 \ 3600, (diffSecondsCh1 \ 60) Mod 60, diffSecondsCh1 Mod 60)
        frmMaster.TxtCh1ProdTemp.Text = strValues(0)
        frmMaster.TxtCh1ProdForce.Text = strValues(1)
        frmMaster.TxtCh1TestTime.Text = measureTimeCh1
        'erster Messwert der Messung
        If intMeasureStateCh1 = 0 Then
            intMeasureStateCh1 = 1
            frmMaster.TxtCh1StartTemp.Text = strValues(0)
            frmMaster.TxtCh1StartForce.Text = strValues(1)
            dblResistanceLastCh1 = dblResistance
        End If
        ' The comparison is strict, so a later reading with the same temperature keeps the earlier
        ' tTmax.
        If dblTemp > dblTmaxCh1 Then
            dblTmaxCh1 = dblTemp
            frmMaster.TxtCh1Tmax.Text = strValues(0)
            frmMaster.TxtCh1tTmax.Text = measureTimeCh1
        End If

        setTempPt(frmMaster.ChartCh1, 1, dblTemp)
        setResistancePt(frmMaster.ChartCh1, 1, dblResistance)
        ' Difference points start only after strResistDiffDeleay seconds. dblResistanceLastCh1 is
        ' still updated on every valid reading, so the first plotted difference is taken against
        ' the reading just before it. With a delay of 60, readings of 11 at 48 s and 13.2 at 600 s
        ' give 2.2.
        If diffSecondsCh1 >= CLng(strResistDiffDeleay) Then
            setResistanceDiffPt(frmMaster.ChartCh1, 1, dblResistance - dblResistanceLastCh1)
        End If
        dblResistanceLastCh1 = dblResistance

        'erste Motor-Überlast = Gel-Punkt
        If Val(strValues(3)) = 1 And Not bolMotorOverloadMeas Then
            bolMotorOverloadMeas = True
            lngGelTimeCh1 = diffSecondsCh1
            dblGelTempCh1 = dblTemp
            frmMaster.TxtCh1GelTime.Text = measureTimeCh1
            frmMaster.TxtCh1MotorState.Text = "overload"
            setGelPtLine(frmMaster.ChartCh1, 1, dblResistance, strValues(0))
        End If

        'Messzeit in Minuten erreicht
        If diffSecondsCh1 >= CLng(strMeasureingTime) * 60 Then stopMeasureCh1()
    End Sub

    'Messung Kanal 1 beenden (Messzeit oder Stop)
    Public Sub stopMeasureCh1()
        ' The timer is stopped first so no new tick starts while the run is being ended.
        frmMaster.TimerCh1.Stop()
        ' Closing the port also ends the line loop of the tick that is currently running.
        If frmMaster.SerialPort1.IsOpen Then frmMaster.SerialPort1.Close()
        bolIsStartedCh1 = False
        bolCh1 = False
        frmMaster.TxtCh1StateMeasure.Text = "finished"
        measuringFieldsLogic()
    End Sub

End Module
