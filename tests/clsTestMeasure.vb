'Messung Kanal 1 mit Geräte-Zeilen direkt an measureValuesCh1, und die Skalierung der Live-Charts
Public Class clsTestMeasure
    Implements IDisposable

    ''' <summary>
    ''' The INI gives a 2 s interval, 30 minutes of measuring time and a 60 s resistance delay.
    ''' Module fields keep their values between tests, so the difference extremes are reset here.
    ''' </summary>
    Public Sub New()
        writeIni("FALSE")
        startForm()
        dblRmaxDiff = 0
        dblRminDiff = 0
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closeForm()
    End Sub

    'Geräte-Zeile, als ob lngSeconds seit dem Start vergangen wären
    Private Sub readingAfter(ByVal lngSeconds As Long, ByVal strLine As String)
        ' Moving the start time back makes diffSecondsCh1 equal lngSeconds without waiting. The
        ' line goes straight to measureValuesCh1, with no serial port involved.
        datStartCh1 = DateTime.Now.AddSeconds(-lngSeconds)
        measureValuesCh1(strLine)
    End Sub

    <Fact>
    Public Sub RunFromStartToGelPointAndStop()
        startMeasureCh1()
        Assert.Equal("measuring", frmMaster.TxtCh1StateMeasure.Text)
        Assert.False(frmMaster.TxtCh1Product.Enabled Or frmMaster.CheckCh1Heat.Enabled Or frmMaster.BtnCh1Start.Enabled)
        Assert.True(frmMaster.BtnCh1Stop.Enabled)
        Assert.Equal(2000, frmMaster.TimerCh1.Interval)

        ' Both readings come before the 60 s delay, so no difference is plotted and dblRmaxDiff
        ' stays 0. Temperature 41 beats 40.5, so tTmax becomes 00:00:48.
        readingAfter(30, "40.5;1.2;10;0")
        readingAfter(48, "41;1.3;11;0")
        ' With only two fields this line is ignored. The display keeps 41 °C at 00:00:48, and the
        ' last resistance stays at 11.
        readingAfter(50, "12;1")
        Assert.Equal({"40.5", "1.2", "41", "00:00:48", "00:00:48"}, {frmMaster.TxtCh1StartTemp.Text, frmMaster.TxtCh1StartForce.Text, _
            frmMaster.TxtCh1ProdTemp.Text, frmMaster.TxtCh1TestTime.Text, frmMaster.TxtCh1tTmax.Text})
        Assert.Equal(0, dblRmaxDiff)

        ' The first overload at 600 s sets gel time 600 and gel temperature 75.4. The difference
        ' is 13.2 - 11 = 2.2. The overload at 900 s changes neither value.
        readingAfter(600, "75.4;1.5;13.2;1")
        readingAfter(900, "70;1.6;14;1")
        Dim ser0 = frmMaster.ChartCh1.Series(0).Points
        ' The x values are in minutes: 30 s gives 0.5, 48 s gives 0.8 and 600 s gives 10.
        Assert.Equal({0.0, 0.5, 0.8, 10.0, 15.0}, ser0.Select(Function(p) p.XValue))
        Assert.Equal({"40.5", "75.4", "00:10:00", "00:10:00"}, {frmMaster.TxtCh1StartTemp.Text, frmMaster.TxtCh1Tmax.Text, frmMaster.TxtCh1tTmax.Text, frmMaster.TxtCh1GelTime.Text})
        Assert.Equal(2.2, dblRmaxDiff, 6)
        Assert.Equal(600, lngGelTimeCh1)
        Assert.Equal(75.4, dblGelTempCh1)
        Dim ser2 = frmMaster.ChartCh1.Series(2).Points
        ' The gel line is vertical at x = 10 minutes. Its label combines the gel time, the
        ' resistance and the temperature.
        Assert.Equal({10.0, 10.0}, ser2.Select(Function(p) p.XValue))
        Assert.Equal({0.0, 14.2}, ser2.Select(Function(p) Math.Round(p.YValues(0), 6)))
        Assert.Equal("00:10:00 / 13.2% / 75.4°C", ser2(1).Label)
        Assert.True(bolIsStartedCh1)

        ' 1800 s equals the 30-minute measuring time, so this reading ends the run and re-enables
        ' the inputs.
        readingAfter(1800, "60;1;14;1")
        Assert.Equal("finished", frmMaster.TxtCh1StateMeasure.Text)
        Assert.False(bolIsStartedCh1 Or frmMaster.TimerCh1.Enabled)
        Assert.True(frmMaster.TxtCh1Product.Enabled And frmMaster.BtnCh1Start.Enabled)
    End Sub

    <Fact>
    Public Sub StartWithoutPortStartsNothing()
        Using msg As New clsMsgBoxAnswer("OK")
            ' No device answers on COM1, so Open throws and the only effect is a message box
            ' starting with the port name.
            frmMaster.BtnCh1Start.PerformClick()
            Assert.StartsWith("COM1: ", msg.lstText.Single())
        End Using
        Assert.False(bolIsStartedCh1 Or frmMaster.TimerCh1.Enabled)
        Assert.True(frmMaster.TxtCh1Product.Enabled)
    End Sub

    'X wächst in 5-Minuten-Schritten, Y in 10er-Schritten; über 400 fällt weg; Kanal 2 hat eigene Skala
    <Fact>
    Public Sub TempAxesGrowPerChannel()
        Dim area = frmMaster.ChartCh1.ChartAreas(0)
        initChart(frmMaster.ChartCh1)
        ' 1900 s is about 31.7 minutes, and the asserted X maximum is the next 5-minute step, 35.
        diffSecondsCh1 = 1900
        setTempPt(frmMaster.ChartCh1, 1, 75.4)
        Assert.Equal({35.0, 5.0, 80.0, 5.0}, {area.AxisX.Maximum, area.AxisX.Interval, area.AxisY.Maximum, area.AxisY.Interval})
        setTempPt(frmMaster.ChartCh1, 1, 85)
        Assert.Equal({90.0, 10.0}, {area.AxisY.Maximum, area.AxisY.Interval})
        diffSecondsCh1 = 9000
        ' A temperature above 400 is not added, so neither the point count nor the X axis changes.
        setTempPt(frmMaster.ChartCh1, 1, 450)
        Assert.Equal(35.0, area.AxisX.Maximum)
        Assert.Equal(3, frmMaster.ChartCh1.Series(0).Points.Count)

        ' Channel 2 keeps its own axis maxima. Its reading leaves the channel-1 values at 35 and
        ' 90.
        diffSecondsCh2 = 60
        setTempPt(frmMaster.ChartLogForce, 2, 30)
        Assert.Equal({5, 60, 35, 90}, {intAxisXMaxCh2, intAxisYMaxCh2, intAxisXMaxCh1, intAxisYMaxCh1})
    End Sub

    'Bänder der Resistance-Differenz: neues Maximum und Minimum
    <Fact>
    Public Sub ResistanceDiffBands()
        ' A new positive maximum of 3.2 and a negative value of -0.3 give band intervals 5 and
        ' 0.5.
        setResistanceDiffPt(frmMaster.ChartCh1, 1, 3.2)
        setResistanceDiffPt(frmMaster.ChartCh1, 1, -0.3)
        Assert.Equal({5, 0.5}, {dblIntervalPos, dblIntervalNeg})
        ' After 150 and 2.5, dblRmaxDiff stays at 3.2 and the positive interval at 5, as asserted.
        setResistanceDiffPt(frmMaster.ChartCh1, 1, 150)
        setResistanceDiffPt(frmMaster.ChartCh1, 1, 2.5)
        Assert.Equal({3.2, 5}, {dblRmaxDiff, dblIntervalPos})
    End Sub

End Class
