'Start mit und ohne "Gel Instruments.ini" neben der exe
Public Class clsTestStart

    <Fact>
    Public Sub StartWithIniFillsFields()
        ' Lowercase "false" still shows the environment tab, so the HideEnviroment value is
        ' matched regardless of case.
        Dim strDir As String = writeIni("false")
        Try
            startForm()
            Assert.Equal("Epoxy", frmMaster.TxtCh1Product.Text)
            Assert.Equal("C7", frmMaster.TxtCh1ChargeNr.Text)
            Assert.True(frmMaster.CheckCh1Heat.Checked)
            Assert.Equal("80", frmMaster.TxtCh1SetHeatSV1.Text)
            Assert.Equal("30", frmMaster.TxtParaStopp.Text)
            Assert.Equal("2", frmMaster.TxtParaInterval.Text)
            Assert.Equal(strDir, frmMaster.TxtParaFilePath.Text)
            ' Language=1 selects the second entry. The two log files in MeasurementDataDir fill
            ' two grid rows.
            Assert.Equal(1, frmMaster.ComboParaLanguage.SelectedIndex)
            Assert.Equal(2, frmMaster.DataGridView1.Rows.Count)
            Assert.True(frmMaster.TxtCh1Product.Enabled)
            Assert.True(frmMaster.TabControl.TabPages.Contains(frmMaster.TabPage3))
        Finally
            closeForm()
        End Try
    End Sub

    <Fact>
    Public Sub StartWithoutIniKeepsDefaults()
        ' Without an INI the form keeps its own defaults. The tab stays hidden because startForm
        ' sets bolHideTab.
        File.Delete(strIniFile)
        startForm()
        Assert.Equal("1", frmMaster.TxtParaInterval.Text)
        Assert.Equal(0, frmMaster.ComboParaLanguage.SelectedIndex)
        Assert.True(frmMaster.CheckCh1Temp.Checked)
        Assert.Equal("", frmMaster.TxtCh1Product.Text)
        Assert.Equal(0, frmMaster.DataGridView1.Rows.Count)
        ' The form is closed directly because there is no INI left to delete.
        Assert.False(frmMaster.TabControl.TabPages.Contains(frmMaster.TabPage3))
        frmMaster.Close()
    End Sub

    'Fehlende oder leere Einträge: die Vorgaben bleiben, und eine Messung läuft damit
    <Fact>
    Public Sub StartWithIniLackingEntriesKeepsDefaults()
        ' Both sections are present but the keys are missing, and With-Heating has an empty value.
        File.WriteAllText(strIniFile, "[General]" & vbCrLf & "[Tab-Channel1]" & vbCrLf & "With-Heating=" & vbCrLf)
        Try
            startForm()
            Assert.Equal(0, frmMaster.ComboParaLanguage.SelectedIndex)
            Assert.False(frmMaster.CheckCh1Heat.Checked)
            ' Without entries, the interval stays 1 and the stop time 99999. The following run
            ' uses a 1000 ms timer and still accepts a reading.
            Assert.Equal({"1", "99999"}, {frmMaster.TxtParaInterval.Text, frmMaster.TxtParaStopp.Text})
            startMeasureCh1()
            Assert.Equal(1000, frmMaster.TimerCh1.Interval)
            measureValuesCh1("40.5;1.2;10;0")
            Assert.Equal("measuring", frmMaster.TxtCh1StateMeasure.Text)
            stopMeasureCh1()
        Finally
            closeForm()
        End Try
    End Sub

    'Nur FALSE zeigt den Environment-Tab
    <Fact>
    Public Sub HideEnviromentOtherThanFalseHidesTab()
        ' Any value other than FALSE, here "no", keeps the environment tab hidden.
        writeIni("no")
        Try
            startForm()
            Assert.False(frmMaster.TabControl.TabPages.Contains(frmMaster.TabPage3))
        Finally
            closeForm()
        End Try
    End Sub

    'INI-Reader: Sektion, fehlender Schlüssel, Länge
    <Fact>
    Public Sub WertLesenTakesKeyOfItsSectionOnly()
        ' The same key exists in two sections, and in [B] it has spaces around the key and value.
        Dim ini As New clsIniDatei With {.Pfad = Path.GetTempFileName()}
        File.WriteAllText(ini.Pfad, "[A]" & vbCrLf & "Key=one" & vbCrLf & "[B]" & vbCrLf & " key = two words " & vbCrLf)
        Assert.Equal("two words", ini.WertLesen("B", "Key", "x", 1024))
        ' BufferSize 3 keeps two characters.
        Assert.Equal("tw", ini.WertLesen("B", "Key", "x", 3))
        Assert.Equal("x", ini.WertLesen("A", "Other", "x", 1024))
        Assert.Equal("x", ini.WertLesen("C", "Key", "x", 1024))
        ' Once the file is gone, even an existing key returns the default.
        File.Delete(ini.Pfad)
        Assert.Equal("x", ini.WertLesen("A", "Key", "x", 1024))
    End Sub

End Class
