'Log-Files listen, anzeigen, abwählen, löschen, plotten über die Buttons im Tab Log-Files
Public Class clsTestLogFiles
    Implements IDisposable

    ''' <summary>
    ''' A fresh temporary folder from writeIni, holding a.csv and b.csv. The INI names it as
    ''' MeasurementDataDir, so the form lists exactly these files.
    ''' </summary>
    Private ReadOnly strDir As String

    ''' <summary>
    ''' The INI must exist before startForm, because the form reads it on load. TabPage4 is the
    ''' log-file tab.
    ''' </summary>
    Public Sub New()
        strDir = writeIni("FALSE")
        startForm()
        frmMaster.TabControl.SelectedTab = frmMaster.TabPage4
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closeForm()
    End Sub

    Private Function rowOf(ByVal strName As String) As DataGridViewRow
        ' Column 13 holds the full path. First throws when no row matches, which fails the test.
        Return frmMaster.DataGridView1.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(13).Value = Path.Combine(strDir, strName))
    End Function

    'Eine Zeile je Datei, Pfad in Spalte 13, absteigend nach Pfad; "---" füllt den Rest mit "- - - -"
    <Fact>
    Public Sub ListShowsHeaderValuesSortedByPath()
        ' The extra copy gives three files. Descending path order puts c.csv first and a.csv last.
        File.Copy(Path.Combine(strDir, "a.csv"), Path.Combine(strDir, "c.csv"))
        frmMaster.BtnLogRefresh.PerformClick()
        Assert.Equal(3, frmMaster.DataGridView1.Rows.Count)
        Assert.Equal(Path.Combine(strDir, "c.csv"), frmMaster.DataGridView1.Rows(0).Cells(13).Value)
        Assert.Equal(Path.Combine(strDir, "a.csv"), frmMaster.DataGridView1.Rows(2).Cells(13).Value)
        Assert.Equal("a1", rowOf("a.csv").Cells(1).Value)
        Assert.Equal("a12", rowOf("a.csv").Cells(12).Value)
        Assert.Equal("b3", rowOf("b.csv").Cells(3).Value)
        ' b.csv has only three header lines before the "---" line, so columns 4 to 12 get the
        ' filler text.
        Assert.Equal("- - - -", rowOf("b.csv").Cells(4).Value)
        Assert.Equal("- - - -", rowOf("b.csv").Cells(12).Value)
    End Sub

    <Fact>
    Public Sub ShowOneCheckedAndDeselectAll()
        ' Each MsgBox is answered with OK. The first click reports the first three header values
        ' of a.csv. With a.csv still checked and b.csv added, the second click gets the limit
        ' message.
        Using msg As New clsMsgBoxAnswer("OK")
            rowOf("a.csv").Cells(0).Value = True
            frmMaster.BtnLogShow.PerformClick()
            rowOf("b.csv").Cells(0).Value = True
            frmMaster.BtnLogShow.PerformClick()
            Assert.Equal({"a1 - a2 - a3", "Es können max. 1 selektiert werden"}, msg.lstText)
        End Using
        frmMaster.BtnLogDeSelect.PerformClick()
        Assert.All(frmMaster.DataGridView1.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(False, r.Cells(0).Value))
    End Sub

    <Fact>
    Public Sub DeleteOnlyAfterOk()
        ' Cancel on the delete confirmation must leave the file and both grid rows in place after
        ' exactly one message box.
        Using msg As New clsMsgBoxAnswer("Cancel")
            rowOf("a.csv").Cells(0).Value = True
            frmMaster.BtnLogDelete.PerformClick()
            Assert.Single(msg.lstText)
        End Using
        Assert.True(File.Exists(Path.Combine(strDir, "a.csv")))
        Assert.Equal(2, frmMaster.DataGridView1.Rows.Count)

        ' Answering OK deletes only the checked file, and the grid is reloaded with one row.
        Using msg As New clsMsgBoxAnswer("OK")
            rowOf("a.csv").Cells(0).Value = True
            frmMaster.BtnLogDelete.PerformClick()
        End Using
        Assert.False(File.Exists(Path.Combine(strDir, "a.csv")))
        Assert.True(File.Exists(Path.Combine(strDir, "b.csv")))
        Assert.Equal(1, frmMaster.DataGridView1.Rows.Count)
    End Sub

    'x in Minuten, y Temperatur, Zeilen über 400 fallen weg; Achsen aus den Daten
    <Fact>
    Public Sub GraphPlotsTheOneCheckedFile()
        ' The data rows at 0, 30, 40 and 65 minutes have temperatures 21, 70, 450 and 95. The 450
        ' row is dropped, which leaves x values 0, 30 and 65.
        rowOf("a.csv").Cells(0).Value = True
        frmMaster.BtnLogGraph.PerformClick()
        Dim ser = frmMaster.ChartLogForce.Series(0)
        Assert.Equal({0.0, 30.0, 65.0}, ser.Points.Select(Function(p) p.XValue))
        Assert.Equal({21.0, 70.0, 95.0}, ser.Points.Select(Function(p) p.YValues(0)))
        Assert.Equal("a1 / a2 / a3", ser.LegendText)
        Dim area = frmMaster.ChartLogForce.ChartAreas(0)
        ' The axes are scaled from the plotted data. The legend joins the first three header
        ' values with " / ", and the graph tab becomes active.
        Assert.Equal({68.0, 5.0, 101.0, 10.0}, {area.AxisX.Maximum, area.AxisX.Interval, area.AxisY.Maximum, area.AxisY.Interval})
        Assert.Same(frmMaster.TabPage5, frmMaster.TabControl.SelectedTab)
    End Sub

    <Fact>
    Public Sub GraphWithTwoCheckedUnchecksAll()
        ' With two files checked, the graph button shows one message, clears every checkbox and
        ' plots nothing.
        Using msg As New clsMsgBoxAnswer("OK")
            rowOf("a.csv").Cells(0).Value = True
            rowOf("b.csv").Cells(0).Value = True
            frmMaster.BtnLogGraph.PerformClick()
            Assert.Equal({"Please select just 1 Log-File"}, msg.lstText)
        End Using
        Assert.All(frmMaster.DataGridView1.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal(False, r.Cells(0).Value))
        Assert.Equal(0, frmMaster.ChartLogForce.Series(0).Points.Count)
    End Sub

End Class
