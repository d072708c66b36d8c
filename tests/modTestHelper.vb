<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'Hilfen der Tests: INI und Log-Files schreiben, frmMaster wie beim Programmstart laden, MsgBox beantworten
Module modTestHelper

    ''' <summary>
    ''' All tests share one INI beside the test executable, which is one reason test parallelization
    ''' is turned off.
    ''' </summary>
    Public ReadOnly strIniFile As String = Path.Combine(Application.StartupPath, "Gel Instruments.ini")

    'Log-Files im Format, das logFilesList liest: a.csv mit 12 Kopfzeilen, b.csv nach 3 durch "---" abgeschnitten
    Public Function writeIni(ByVal strHide As String) As String
        ' A GUID makes each call's log folder unique, so tests never see each other's files.
        Dim strDir As String = Path.Combine(Path.GetTempPath(), "GelLogs" & Guid.NewGuid().ToString("N"))
        Dim strHead() As String = {"Probe", "Charge-Nr.", "Test-Nr.", "Mix-Ratio", "Test-Quant.", "Test-Date", "Start-Time", "Stopp-Time", "Start-Temp.", "Tmax", "tTmax", "Heiz-Temp."}
        Directory.CreateDirectory(strDir)
        For Each strName In {"a", "b"}
            Dim lstLines As New List(Of String)
            ' a.csv gets 12 header lines and b.csv gets 3, each written as "header;name+index",
            ' for example "Probe;a1".
            For I As Integer = 1 To If(strName = "a", 12, 3)
                lstLines.Add(strHead(I - 1) & ";" & strName & I)
            Next
            ' The data block includes a 450 °C row, which the graph and live-chart logic drop.
            lstLines.AddRange({"---------------", "Zeit;Temp.[°C];Kraft[kg]", "00:00:00;21;1", "00:30:00;70;2", "00:40:00;450;2", "01:05:00;95;3"})
            File.WriteAllLines(Path.Combine(strDir, strName & ".csv"), lstLines)
        Next
        ' A space follows "HideEnviroment=", and WertLesen trims it away. The folder is written as
        ' MeasurementDataDir.
        File.WriteAllText(strIniFile, "[General]" & vbCrLf & "HideEnviroment= " & strHide & vbCrLf & _
            "[Tab-Settings]" & vbCrLf & "Language=1" & vbCrLf & "Measurement-Interval=2" & vbCrLf & "Probe-Measuring-Time=30" & vbCrLf & "Resistance-Diff-Delay=60" & vbCrLf & _
            "MeasurementDataDir=" & strDir & vbCrLf & "[Tab-Channel1]" & vbCrLf & "Product-Name=Epoxy" & vbCrLf & "Charge-Nr=C7" & vbCrLf & _
            "With-Heating=True" & vbCrLf & "Heating-Temp=80" & vbCrLf)
        Return strDir
    End Function

    'Neustart: Modulwerte wie beim Programmstart, frmMaster neu laden
    Public Sub startForm()
        ' Module fields persist across tests. Resetting them here makes each test start like a
        ' fresh program, with the tab hidden unless the INI says FALSE.
        bolHideTab = True
        bolIsStartedCh1 = False
        bolCh1 = False
        ' Showing the default form instance raises its Load event, which reads the INI.
        frmMaster.Show()
    End Sub

    Public Sub closeForm()
        ' Only the INI is removed. The temporary log folders stay on disk.
        frmMaster.Close()
        File.Delete(strIniFile)
    End Sub

    'Beantwortet jede MsgBox (modal) mit dem Button strButton und merkt sich ihren Text
    Public Class clsMsgBoxAnswer
        Implements IDisposable
        Public ReadOnly lstText As New List(Of String)
        Private ReadOnly strButton As String
        ''' <summary>
        ''' A WinForms timer polls every 100 ms. Its ticks run while a modal MsgBox pumps messages.
        ''' </summary>
        Private WithEvents tmrAnswer As New Timer With {.Interval = 100}

        Public Sub New(ByVal strButtonText As String)
            strButton = strButtonText
            tmrAnswer.Start()
        End Sub

        Private Sub tmrAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrAnswer.Tick
            For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' Only forms with a non-public instance field named msgbox_text are treated as
                ' message boxes. All other open forms are skipped.
                Dim fldText As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If fldText Is Nothing Then Continue For
                lstText.Add(CStr(fldText.GetValue(frm)))
                ' First throws if the box has no button with the given text.
                frm.Controls.OfType(Of Button)().First(Function(b) b.Text = strButton).PerformClick()
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the polling, so later message boxes are not answered.
            tmrAnswer.Dispose()
        End Sub
    End Class

End Module
