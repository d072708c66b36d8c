''' <summary>
''' Runs a channel-1 measurement fed from SerialPort1 and forwards the log-file tab buttons to
''' modFrmCtrl. On load, modFrmCtrl.initFormLoad runs first; the environment tab is then removed
''' when bolHideTab is set. Start opens the port before it clears the receive buffer and calls
''' startMeasureCh1, which starts TimerCh1. Each tick adds the bytes that have arrived and passes
''' every complete LF-terminated line to measureValuesCh1. Stop calls stopMeasureCh1, which stops
''' the timer and closes the port.
''' </summary>
Public Class frmMaster

    Private Sub frmMaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modFrmCtrl.initFormLoad()
        'Environment-Tab nur bei HideEnviroment=FALSE
        If bolHideTab Then TabControl.TabPages.Remove(TabPage3)
    End Sub

    'Kanal 1: Messung nur starten, wenn der COM-Port aufgeht
    Private Sub BtnCh1Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCh1Start.Click
        ' When Open fails, only the message box appears. No flag, buffer or timer is touched, so
        ' no measurement starts.
        Try
            SerialPort1.Open()
        Catch ex As Exception
            MsgBox(SerialPort1.PortName & ": " & ex.Message)
            Exit Sub
        End Try
        ' Drops any partial line left from an earlier run, so it cannot be glued onto the first
        ' new reading.
        strBufferCh1 = ""
        modMeasureLogic.startMeasureCh1()
    End Sub

    Private Sub BtnCh1Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCh1Stop.Click
        bolAbbrechenCh1 = True
        modMeasureLogic.stopMeasureCh1()
    End Sub

    'Jede vollständige Zeile vom COM-Port an measureValuesCh1
    Private strBufferCh1 As String = ""
    Private Sub TimerCh1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCh1.Tick
        If Not SerialPort1.IsOpen Then Exit Sub
        ' A line split across two ticks stays in the buffer until its LF arrives. For example,
        ' "66.5;1.6;12;0" followed by a CR, an LF and "41" passes the first line (Trim removes the
        ' CR) and keeps "41".
        strBufferCh1 = strBufferCh1 & SerialPort1.ReadExisting()
        ' The IsOpen check ends the loop once a reading has reached the measuring time and
        ' stopMeasureCh1 has closed the port. Any lines still buffered are not processed.
        While InStr(strBufferCh1, vbLf) > 0 And SerialPort1.IsOpen
            modMeasureLogic.measureValuesCh1(Microsoft.VisualBasic.Left(strBufferCh1, InStr(strBufferCh1, vbLf) - 1).Trim())
            strBufferCh1 = Mid(strBufferCh1, InStr(strBufferCh1, vbLf) + 1)
        End While
    End Sub

    'Log-Files Tab
    Private Sub BtnLogRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogRefresh.Click
        modFrmCtrl.logFilesList()
    End Sub

    Private Sub BtnLogShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogShow.Click
        modFrmCtrl.logFilesSelected()
    End Sub

    Private Sub BtnLogDeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogDeSelect.Click
        modFrmCtrl.logFilesDeSelect()
    End Sub

    Private Sub BtnLogDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogDelete.Click
        modFrmCtrl.logFilesDelete()
    End Sub

    Private Sub BtnLogGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLogGraph.Click
        modFrmCtrl.logFilesToGraph()
    End Sub

End Class
