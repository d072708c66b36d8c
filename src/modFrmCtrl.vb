' Drives the main form of a one- or two-channel measuring program: it loads settings from an INI
' file beside the executable, resets the channel displays and charts, scales the live temperature
' chart as points arrive, and manages the grid of CSV log files and the plot of one chosen file.
' initFormLoad runs first: it fills the form from the INI file, then lists the log files from the
' directory it has just placed in the path text box. The chart routines share the module-level
' axis maxima, swapping in each channel's saved values before they grow an axis and writing them
' back afterwards. The log-file routines read and write the check box in column 0 of DataGridView1
' and take the file path from column 13.
Option Explicit On 
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ComponentModel

Imports System.IO

''' <summary>
''' Shared state lives in module-level fields, so every routine here and any caller reads and
''' changes the same axis maxima, intervals and settings.
''' </summary>
Module modFrmCtrl
    ''' <summary>
    ''' Path is only assigned in initFormLoad, so reads through this object come after that call.
    ''' </summary>
    Public clsAppIni As New clsIniDatei
    Public strAppPath As String
    'Axis Scaling
    Public dblAxisYResistDiffPos, dblAxisYResistDiffNeg As Double
    ''' <summary>
    ''' Positive tick magnitudes chosen from bands when setResistanceDiffPt sees a new maximum or
    ''' minimum; the negative one is stored as a positive size too.
    ''' </summary>
    Public dblIntervalPos, dblIntervalNeg As Double
    Public dblIntervalPosLog, dblIntervalNegLog As Double
    'DataGrid
    Public intColNr As Integer
    ''' <summary>
    ''' Working copy of the elapsed seconds of the channel being drawn, loaded from diffSecondsCh1
    ''' or diffSecondsCh2 at the start of each point routine.
    ''' </summary>
    Public diffSecondsTemp As Long

    ''' <summary>
    ''' Stays True unless the INI entry General/HideEnviroment reads FALSE.
    ''' </summary>
    Public bolHideTab As Boolean = True

    'Parameters from INI file Set-up
    Public intCountChannel As Integer = 1   '1 or 2 channels
    Public intLanguage As Integer = 0       '0=deutsch, 1=english
    Public strMeasureInterval As String = "1"
    Public strMeasureingTime As String = "99999"
    Public strResistDiffDeleay As String = "0"
    ''' <summary>
    ''' Assigned the number 1 in initFormLoad and not read in this module.
    ''' </summary>
    Public strNrMeasurementMeanValue = "1"

    'Axis Scaling: Resistance & Heat
    Public intAxisXMaxStart As Integer = 5 '5 minuten 
    ''' <summary>
    ''' The shared X maximum (minutes) is swapped with the per-channel copies below around each
    ''' point, so both channels can scale independently through one working value.
    ''' </summary>
    Public intAxisXMax As Integer = intAxisXMaxStart
    Public intAxisXMaxCh1 As Integer = intAxisXMaxStart
    Public intAxisXMaxCh2 As Integer = intAxisXMaxStart
    Public intAxisXInterval As Integer = 1

    ''' <summary>
    ''' Not read anywhere in this module.
    ''' </summary>
    Public dblOffSetTemp As Double = 21 'Offset Starttemperatur 21 Grad, wie im Labview Programm von JUMO

    ''' <summary>
    ''' Y maximum starts at 60 and grows in steps of 10 in setTempPt; Interval1 (5) applies up to
    ''' 80, Interval2 (10) above 80, and Interval3 (20) is the fixed starting interval of the
    ''' log-file force chart.
    ''' </summary>
    Public intAxisYMaxStart As Integer = 60
    Public intAxisYMax As Integer = intAxisYMaxStart
    Public intAxisYMaxCh1 As Integer = intAxisYMaxStart
    Public intAxisYMaxCh2 As Integer = intAxisYMaxStart
    Public intAxisYInterval1 As Integer = 5
    Public intAxisYInterval2 As Integer = 10
    Public intAxisYInterval3 As Integer = 20

    ''' <summary>
    ''' Only intAxisY2Max is read in this module, in logFilesToGraph.
    ''' </summary>
    Public intAxisY2MaxStartMes As Integer = 10
    Public intAxisY2MaxStartLog As Integer = 10
    Public intAxisY2Max As Integer = 0
    Public intAxisY2IntervalMes As Integer = 1
    Public intAxisY2IntervalLog As Integer = 10

    ''' <summary>
    ''' Set True by setResistanceDiffPt when the value beats the stored maximum or minimum.
    ''' </summary>
    Public bolIntervallChange = False
    ''' <summary>
    ''' Order matters: defaults are set first, the INI values then override them, the log-file
    ''' directory goes into TxtParaFilePath before logFilesList reads it, and measuringFieldsLogic
    ''' runs last against the filled form. The numbers assigned to string fields turn into text
    ''' through implicit conversion, e.g. 99999 becomes "99999".
    ''' </summary>
    Public Sub initFormLoad()
        Dim strWert As String

        'parameters for Application initialisieren
        intLanguage = 0
        strMeasureInterval = 1
        strNrMeasurementMeanValue = 1
        strMeasureingTime = 99999
        ' The INI file must sit in the executable's start-up folder; without it the Else branch
        ' leaves the form at defaults.
        strAppPath = Application.StartupPath & "\" & "Gel Instruments" & ".ini"
        clsAppIni.Pfad = strAppPath

        If System.IO.File.Exists(strAppPath) Then
            ' Trimmed and upper-cased, so " false " also counts; a missing key or any other text
            ' keeps the environment tab hidden.
            If UCase(Trim(clsAppIni.WertLesen("General", "HideEnviroment", "", 1024))) = "FALSE" Then
                bolHideTab = False
            End If
            ' A missing or empty entry keeps its default.
            strWert = clsAppIni.WertLesen("Tab-Settings", "Language", "", 1024)
            ' The entry must be integer text for CInt; it later becomes the language combo's
            ' SelectedIndex.
            If strWert <> "" Then intLanguage = CInt(strWert)
            strMeasureInterval = clsAppIni.WertLesen("Tab-Settings", "Measurement-Interval", "", 1024)
            If strMeasureInterval = "" Then strMeasureInterval = 1
            strResistDiffDeleay = clsAppIni.WertLesen("Tab-Settings", "Resistance-Diff-Delay", "", 1024)
            If strResistDiffDeleay = "" Then strResistDiffDeleay = 0
            strMeasureingTime = clsAppIni.WertLesen("Tab-Settings", "Probe-Measuring-Time", "", 1024)
            If strMeasureingTime = "" Then strMeasureingTime = 99999
            ' The stop-time box shows either the INI value or the 99999 default.
            frmMaster.TxtParaStopp.Text = strMeasureingTime
            ' This directory is what logFilesList enumerates for *.csv files further down.
            frmMaster.TxtParaFilePath.Text = clsAppIni.WertLesen("Tab-Settings", "MeasurementDataDir", "", 1024)
            frmMaster.TxtParaFileNr.Text = ""
            frmMaster.TxtParaAdjust1.Text = "waiting ..."
            frmMaster.TxtParaAdjust2.Text = "waiting ..."
            frmMaster.TxtCh1Product.Text = clsAppIni.WertLesen("Tab-Channel1", "Product-Name", "", 1024)
            frmMaster.TxtCh1ChargeNr.Text = clsAppIni.WertLesen("Tab-Channel1", "Charge-Nr", "", 1024)
            frmMaster.TxtCh1TestNr.Text = clsAppIni.WertLesen("Tab-Channel1", "Test-Nr", "", 1024)
            frmMaster.TxtCh1MixRatio.Text = clsAppIni.WertLesen("Tab-Channel1", "Mixture-Ratio", "", 1024)
            frmMaster.TxtCh1TestQuant.Text = clsAppIni.WertLesen("Tab-Channel1", "Product-Quantity", "", 1024)
            strWert = clsAppIni.WertLesen("Tab-Channel1", "With-Heating", "", 1024)
            ' CBool accepts text such as "True", "False" or a number; an empty entry leaves the
            ' check box unchanged.
            If strWert <> "" Then frmMaster.CheckCh1Heat.Checked = CBool(strWert)
            frmMaster.TxtCh1SetHeatSV1.Text = clsAppIni.WertLesen("Tab-Channel1", "Heating-Temp", "", 1024)

            frmMaster.TxtParaAdjust1Ch2.Text = "waiting ..."
            frmMaster.TxtParaAdjust2Ch2.Text = "waiting ..."

            'Log-Files aus dem Pfad MessdatenVerzeichnisDatei beschaffen
            modFrmCtrl.logFilesList()

        Else
            ' No INI file: channel 1 text boxes get placeholder text, temperature checking is
            ' switched on and no log files are listed.
            frmMaster.TxtParaFileNr.Text = ""
            frmMaster.TxtParaAdjust1.Text = "waiting ..."
            frmMaster.TxtParaAdjust2.Text = "waiting ..."
            frmMaster.CheckCh1Temp.Checked = True
            frmMaster.TxtCh1SetHeatSV1.Text = ""
        End If

        ' Both branches end here, so the interval box and the language combo always receive a
        ' value; intLanguage must be a valid index of the combo's items.
        frmMaster.TxtParaInterval.Text = strMeasureInterval
        frmMaster.ComboParaLanguage.SelectedIndex = intLanguage

        '###########################################
        'Sub Meassure: Kanal-Logik für Ablauf: 
        'wer was aktivieren oder deaktivieren kann als wer was tun darf !!!
        '###########################################
        modMeasureLogic.measuringFieldsLogic()

    End Sub


    ''' <summary>
    ''' Only intChannel = 1 resets anything beyond the two motor-overload flags; any other value
    ''' clears just those flags.
    ''' </summary>
    Public Sub initForm(ByVal intChannel As Integer)

        bolMotorOverloadMeas = False
        bolMotorOverloadCal = False


        If intChannel = 1 Then

            frmMaster.TxtCh1StateHeat.Text = "waiting ..."
            frmMaster.TxtCh1StateHeat.BackColor = System.Drawing.SystemColors.Control

            frmMaster.TxtCh1StateMeasure.Text = "waiting ..."
            frmMaster.TxtCh1StateMeasure.BackColor = System.Drawing.SystemColors.Control

            frmMaster.TxtCh1Alarm.Text = "waiting ..."
            frmMaster.TxtCh1Alarm.BackColor = System.Drawing.SystemColors.Control

            frmMaster.TxtCh1TestStart.Text = "waiting ..."
            frmMaster.TxtCh1MotorState.Text = "waiting ..."
            frmMaster.TxtCh1GelTime.Text = "waiting ..."
            frmMaster.TxtCh1StartTemp.Text = "waiting ..."
            frmMaster.TxtCh1StartForce.Text = "waiting ..."
            frmMaster.TxtCh1TestTime.Text = "waiting ..."
            frmMaster.TxtCh1Tmax.Text = "waiting ..."
            frmMaster.TxtCh1tTmax.Text = "waiting ..."
            frmMaster.TxtCh1LogFile.Text = "waiting ..."
            ' The test date shows the current date in the short format of the current culture.
            frmMaster.TxtCh1TestDate.Text = DateTime.Now.ToShortDateString

            ' The live product temperature, force and heating set-point boxes are reset only when
            ' bolCh1 is False; otherwise their current values remain.
            If bolCh1 = False Then
                frmMaster.TxtCh1ProdTemp.Text = "waiting ..."
                frmMaster.TxtCh1ProdForce.Text = "waiting ..."
                frmMaster.TxtCh1GetHeatSV1.Text = "waiting ..."
            End If

            ' Run state goes back to zero so the next measurement starts with no start flag,
            ' cancel flag, elapsed seconds or gel/Tmax results from the previous run.
            bolIsStartedCh1 = False
            bolAbbrechenCh1 = False
            intMeasureStateCh1 = 0
            lngmeasureSecCh1 = 0
            lngGelTimeCh1 = 0
            dblGelTempCh1 = 0
            dblTmaxCh1 = 0

        End If

    End Sub

    'Chart initialisieren ###################################################
    Public Sub initChart(ByVal chartName As System.Windows.Forms.DataVisualization.Charting.Chart)

        '###########################################
        'Temp-Scala
        '###########################################

        chartName.ChartAreas(0).AxisX.Minimum = 0   'Anfang
        ' Start scale is 0 to 5 minutes with 1-minute ticks, and 0 to 60 on Y with ticks of 5.
        chartName.ChartAreas(0).AxisX.Maximum = intAxisXMaxStart 'Ende
        chartName.ChartAreas(0).AxisX.Interval = intAxisXInterval       'Interval
        'zuschalten der Cursors
        chartName.ChartAreas(0).CursorX.IsUserEnabled = True
        ' Only the X cursor is user-enabled, so selection and zoom work along the time axis alone.
        chartName.ChartAreas(0).CursorX.IsUserSelectionEnabled = True

        chartName.ChartAreas(0).AxisY.Minimum = 0     'Anfang
        chartName.ChartAreas(0).AxisY.Maximum = intAxisYMaxStart  'Ende
        chartName.ChartAreas(0).AxisY.Interval = intAxisYInterval1     'Interval
        'Cursor Y ausschalten
        chartName.ChartAreas(0).CursorY.IsUserEnabled = False
        chartName.ChartAreas(0).CursorY.IsUserSelectionEnabled = False

        If chartName.Name = "ChartCh1" Then
        End If

        'Startpunkt setzen
        chartName.Series(0).Points.AddXY(0, 0)

        ' All axis maxima are reset, including the copies of the other channel, so initialising
        ' one chart also resets the other channel's scaling state.
        intAxisXMax = intAxisXMaxStart
        intAxisXMaxCh1 = intAxisXMaxStart
        intAxisXMaxCh2 = intAxisXMaxStart
        intAxisYMax = intAxisYMaxStart
        intAxisYMaxCh1 = intAxisYMaxStart
        intAxisYMaxCh2 = intAxisYMaxStart

    End Sub


    '****************************************************************************************************************************
    'Sub Temp aus COM-Port Channel 1 und 2
    '****************************************************************************************************************************
    Public Sub setTempPt(ByRef chartChNrX As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal intChannel As Integer, ByVal dblTempChNrX As Double)
        ' Readings above 400 are dropped without changing the axes or adding a point.
        If dblTempChNrX > 400 Then
            Exit Sub
        End If
        ' Loads this channel's saved maxima into the shared working values; for a channel other
        ' than 1 or 2 the previous values stay and no point is added.
        If intChannel = 1 Then
            diffSecondsTemp = diffSecondsCh1
            intAxisXMax = intAxisXMaxCh1
            intAxisYMax = intAxisYMaxCh1
        End If
        If intChannel = 2 Then
            diffSecondsTemp = diffSecondsCh2
            intAxisXMax = intAxisXMaxCh2
            intAxisYMax = intAxisYMaxCh2
        End If

        ' X grows in 5-minute steps until the elapsed minutes fit. Example: 1900 s is 31.67 min,
        ' so a maximum of 5 steps to 35, the first step above 31.67, and 35 > 30 gives a tick
        ' interval of 5.
        While (diffSecondsTemp / 60 > intAxisXMax)
            intAxisXMax = intAxisXMax + 5
            chartChNrX.ChartAreas(0).AxisX.Maximum = intAxisXMax
            If intAxisXMax > 420 Then
                chartChNrX.ChartAreas(0).AxisX.Interval = 60
            ElseIf intAxisXMax > 150 Then
                chartChNrX.ChartAreas(0).AxisX.Interval = 30
            ElseIf intAxisXMax > 90 Then
                chartChNrX.ChartAreas(0).AxisX.Interval = 10
            ElseIf intAxisXMax > 30 Then
                chartChNrX.ChartAreas(0).AxisX.Interval = 5
            ElseIf intAxisXMax > 20 Then
                chartChNrX.ChartAreas(0).AxisX.Interval = 2
            Else
                chartChNrX.ChartAreas(0).AxisX.Interval = 1
            End If
            ' Lets pending window messages run, so the chart repaints while the axis grows.
            Application.DoEvents()
        End While

        ' CInt rounds to the nearest integer, with halves going to the even neighbour. Example:
        ' 65.3 °C gives CInt(66.3) = 66 > 60, so Y steps to 70.
        While (CInt(dblTempChNrX + 1) > intAxisYMax)
            intAxisYMax = intAxisYMax + 10
            chartChNrX.ChartAreas(0).AxisY.Maximum = intAxisYMax
            ' Once the maximum exceeds 80 the interval becomes 10; nothing here sets it back to 5,
            ' only initChart does.
            If intAxisYMax > 80 Then chartChNrX.ChartAreas(0).AxisY.Interval = intAxisYInterval2 '10
        End While

        If intChannel = 1 Then
            ' X is plotted in minutes from the channel's elapsed seconds, e.g. 90 s gives 1.5.
            chartChNrX.Series(0).Points.AddXY(diffSecondsCh1 / 60, dblTempChNrX)
            Application.DoEvents()
            ' The grown maxima are written back so the next point of this channel starts from
            ' them.
            intAxisXMaxCh1 = intAxisXMax
            intAxisYMaxCh1 = intAxisYMax
        End If
        If intChannel = 2 Then
            chartChNrX.Series(0).Points.AddXY(diffSecondsCh2 / 60, dblTempChNrX)
            intAxisXMaxCh2 = intAxisXMax
            intAxisYMaxCh2 = intAxisYMax
        End If
    End Sub

    '****************************************************************************************************************************
    'Sub Resistance aus COM-Port Channel 1 und 2
    '****************************************************************************************************************************
    Public Sub setResistancePt(ByRef chartChNrX As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal intChannel As Integer, ByVal dblResistanceChNrX As Double)

        ' Values above dblResistanceInvalid are ignored entirely.
        If dblResistanceChNrX > dblResistanceInvalid Then
            Exit Sub
        End If
        If intChannel = 1 Then
            diffSecondsTemp = diffSecondsCh1
            intAxisYMax = intAxisYMaxCh1
        End If
        If intChannel = 2 Then
            diffSecondsTemp = diffSecondsCh2
            intAxisYMax = intAxisYMaxCh2
        End If

        ' Only channel 1 keeps a running maximum in dblRmaxCh1; no chart point is added in this
        ' routine.
        If intChannel = 1 Then
            If dblResistanceChNrX > dblRmaxCh1 Then
                If dblResistanceChNrX > 50 Then
                ElseIf dblResistanceChNrX > 20 Then
                ElseIf dblResistanceChNrX > 10 Then
                ElseIf dblResistanceChNrX > 5 Then
                End If
                dblRmaxCh1 = dblResistanceChNrX
            End If
            intAxisYMaxCh1 = intAxisYMax
        End If

    End Sub


    '****************************************************************************************************************************
    'Sub Resistange Diff 
    '****************************************************************************************************************************
    Public Sub setResistanceDiffPt(ByRef chartChNrX As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal intChannel As Integer, ByVal dblResistanceDiffChNrX As Double)

        ' Values above dblResistanceInvalid are ignored, leaving the stored extremes and intervals
        ' as they were.
        If dblResistanceDiffChNrX > dblResistanceInvalid Then
            Exit Sub
        End If
        ' Takes the channel 1 elapsed seconds whatever the channel argument is.
        diffSecondsTemp = diffSecondsCh1

        bolIntervallChange = False

        ' A new maximum picks a tick size from bands. Example: 3.2 beats the stored maximum, fails
        ' > 4.9 and passes > 1.9, so dblIntervalPos becomes 5 and 3.2 becomes the new dblRmaxDiff.
        If dblResistanceDiffChNrX > dblRmaxDiff Then
            If dblResistanceDiffChNrX > 49 Then
                dblIntervalPos = 100
            ElseIf dblResistanceDiffChNrX > 19 Then
                dblIntervalPos = 50
            ElseIf dblResistanceDiffChNrX > 9 Then
                dblIntervalPos = 20
            ElseIf dblResistanceDiffChNrX > 4.9 Then
                dblIntervalPos = 10
            ElseIf dblResistanceDiffChNrX > 1.9 Then
                dblIntervalPos = 5
            ElseIf dblResistanceDiffChNrX > 0.95 Then
                dblIntervalPos = 2
            ElseIf dblResistanceDiffChNrX > 0.45 Then
                dblIntervalPos = 1
            ElseIf dblResistanceDiffChNrX > 0.15 Then
                dblIntervalPos = 0.5
            ElseIf dblResistanceDiffChNrX > 0.09 Then
                dblIntervalPos = 0.2
            Else
                dblIntervalPos = 0.1
            End If
            dblRmaxDiff = dblResistanceDiffChNrX
            bolIntervallChange = True
        End If
        ' The mirror of the positive case for a new minimum. Example: -0.3 fails < -0.45 and
        ' passes < -0.15, so dblIntervalNeg becomes 0.5.
        If dblResistanceDiffChNrX < dblRminDiff Then
            If dblResistanceDiffChNrX < -49 Then
                dblIntervalNeg = 100
            ElseIf dblResistanceDiffChNrX < -19 Then
                dblIntervalNeg = 50
            ElseIf dblResistanceDiffChNrX < -9 Then
                dblIntervalNeg = 20
            ElseIf dblResistanceDiffChNrX < -4.9 Then
                dblIntervalNeg = 10
            ElseIf dblResistanceDiffChNrX < -1.9 Then
                dblIntervalNeg = 5
            ElseIf dblResistanceDiffChNrX < -0.95 Then
                dblIntervalNeg = 2
            ElseIf dblResistanceDiffChNrX < -0.45 Then
                dblIntervalNeg = 1
            ElseIf dblResistanceDiffChNrX < -0.15 Then
                dblIntervalNeg = 0.5
            ElseIf dblResistanceDiffChNrX < -0.09 Then
                dblIntervalNeg = 0.2
            Else
                dblIntervalNeg = 0.1
            End If
            dblRminDiff = dblResistanceDiffChNrX
            bolIntervallChange = True
        End If
        If bolIntervallChange Then

            If (dblIntervalPos + dblIntervalNeg) > 100 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 40 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 20 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 10 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 4 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 2 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 1 Then
            ElseIf (dblIntervalPos + dblIntervalNeg) > 0.2 Then
            End If
        End If
    End Sub

    '****************************************************************************************************************************
    'Sub Vertical Gel-Point Line Beschriftung und Anzeige links ChartArea(0)
    '****************************************************************************************************************************
    Public Sub setGelPtLine(ByRef chartChNrX As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal intChannel As Integer, ByVal dblResistanceChNrX As Double, ByVal strProbeTemp As String)
        ' An out-of-range resistance is shown as 99 so the line and its label still get a height.
        If dblResistanceChNrX > dblResistanceInvalid Then
            dblResistanceChNrX = 99
        End If
        If intChannel = 1 Then
            ' Two points at the same X draw a vertical line from 0 up to one above the resistance
            ' at the current minute.
            chartChNrX.Series(2).Points.AddXY(diffSecondsCh1 / 60, 0)
            chartChNrX.Series(2).Points.AddXY(diffSecondsCh1 / 60, dblResistanceChNrX + 1)
            ' The label goes on point index 1, which is the top of this line only if Series(2) was
            ' empty before the call.
            chartChNrX.Series(2).Points.Item(1).Label = measureTimeCh1 & " / " & dblResistanceChNrX & "% / " & strProbeTemp & "°C"
        End If

        If intChannel = 2 Then
            chartChNrX.Series(2).Points.AddXY(diffSecondsCh2 / 60, 0)
            chartChNrX.Series(2).Points.AddXY(diffSecondsCh2 / 60, dblResistanceChNrX + 1)
            chartChNrX.Series(2).Points.Item(1).Label = measureTimeCh2 & " / " & dblResistanceChNrX & "% / " & strProbeTemp & "°C"
        End If

    End Sub

    '######################################################
    'Logfile-Fenster 
    Public Sub logFilesList()
        ' Rebuilds the log-file grid: column 0 is the selection check box, columns 1–12 hold
        ' header values read from each CSV file, and column 13 holds the file path. An error from
        ' enumerating the directory, such as an empty or missing path, is caught by the outer Try
        ' and leaves the grid as it was.
        Try
            'Datagrid zuoberst im Tab-Log-Files löschen
            'Grid zuerst löschen
            Dim chk As New DataGridViewCheckBoxColumn()
            ' Only *.csv files in the top directory are listed; the query is lazy and runs in the
            ' For Each below.
            Dim files = From chkFile In Directory.EnumerateFiles(frmMaster.TxtParaFilePath.Text, "*.csv", SearchOption.TopDirectoryOnly) Select chkFile
            Dim I As Integer
            Dim strValues(15) As String
            Dim strRead As String = ""

            intColNr = 0
            frmMaster.DataGridView1.Rows.Clear()
            frmMaster.DataGridView1.Columns.Add(chk)
            chk.HeaderText = "Choice"
            chk.Name = "chk"
            ' Setting ColumnCount to 14 adds text columns after the check-box column to make
            ' indexes 0–13.
            frmMaster.DataGridView1.ColumnCount = 14

            'Den Columns einen Namen im Header mit Name-Eigentschaft zuordnen 
            frmMaster.DataGridView1.Columns(1).Name = "Probe"
            frmMaster.DataGridView1.Columns(2).Name = "Charge-Nr."
            frmMaster.DataGridView1.Columns(3).Name = "Test-Nr."
            frmMaster.DataGridView1.Columns(4).Name = "Mix-Ratio"
            frmMaster.DataGridView1.Columns(5).Name = "Test-Quant."
            frmMaster.DataGridView1.Columns(6).Name = "Test-Date"
            frmMaster.DataGridView1.Columns(7).Name = "Start-Time"
            frmMaster.DataGridView1.Columns(8).Name = "Stopp-Time"
            frmMaster.DataGridView1.Columns(9).Name = "Start-Temp."
            frmMaster.DataGridView1.Columns(10).Name = "Tmax"
            frmMaster.DataGridView1.Columns(11).Name = "tTmax"
            frmMaster.DataGridView1.Columns(12).Name = "Heiz-Temp."
            frmMaster.DataGridView1.Columns(13).Name = "Log-File"


            ' Columns 6–13 are tinted to set them apart from the product columns.
            frmMaster.DataGridView1.Columns(6).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(7).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(8).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(9).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(10).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(11).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(12).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue
            frmMaster.DataGridView1.Columns(13).DefaultCellStyle.BackColor = System.Drawing.Color.LightSteelBlue

            'Loading Log-Files in Grid
            For Each chkFile In files
                ' Header values fill columns from index 1, because index 0 holds the check-box
                ' state.
                intColNr = 1
                ' Leere Slots je Datei, damit keine Werte der vorigen Datei stehen bleiben.
                ReDim strValues(15)
                Try
                    Using sr As StreamReader = File.OpenText(chkFile)

                        ' Every row starts unchecked.
                        strValues(0) = CStr(False)

                        strValues(13) = chkFile


                        ' Reads at most 12 header lines (columns 1–12), stopping early at the end
                        ' of the file.
                        While sr.Peek() >= 0 And intColNr < 13
                            strRead = sr.ReadLine()
                            ' At the dashed separator line any header columns not yet filled get
                            ' "- - - -", so short headers still produce a full row.
                            If InStr(strRead, Chr(45) & Chr(45) & Chr(45)) > 0 Then
                                While intColNr < 13
                                    strValues(intColNr) = "- - - -"
                                    intColNr = intColNr + 1
                                End While
                                Exit While
                            End If
                            ' Keeps the text after the first semicolon. Example: "Test
                            ' Nr.:;3200001" has length 17 and its ';' at position 10, so I = 7 and
                            ' the cell gets "3200001"; a line without ';' is kept whole.
                            I = Len(strRead) - InStr(strRead, ";")
                            strValues(intColNr) = Microsoft.VisualBasic.Right(strRead, I)
                            intColNr = intColNr + 1
                        End While
                    End Using
                    ' Only a file that was read without error gets a row; one that cannot be
                    ' opened produces a message and is skipped.
                    frmMaster.DataGridView1.Rows.Add(strValues)

                Catch ex As Exception
                    MsgBox(chkFile & ": konnte nicht geöffnet werden, bitte alle Log-Files schliessen")
                End Try
            Next
            ' Sorted by file path, descending.
            frmMaster.DataGridView1.Sort(frmMaster.DataGridView1.Columns("Log-File"), ListSortDirection.Descending)

        Catch ex As Exception
        End Try

    End Sub

    '######################################################
    'Selected Log-Files anzeigen / messages
    Public Sub logFilesSelected()
        ' Counts checked rows first; zero or one checked shows that row's product, charge and test
        ' numbers, more than one shows the limit message.
        Dim I As Integer
        Dim intMaxSelected As Integer = 1
        Dim intCountSelected As Integer = 0
        Dim intRowCount As Integer = frmMaster.DataGridView1.Rows.Count

        'Existiert eine Datei selektiert ??*
        For I = 0 To intRowCount - 1
            If frmMaster.DataGridView1.Rows(I).Cells(0).Value = True Then
                intCountSelected = intCountSelected + 1
            End If
        Next I

        If intCountSelected <= intMaxSelected Then
            For I = 0 To intRowCount - 1
                If frmMaster.DataGridView1.Rows(I).Cells(0).Value = True Then
                    MsgBox(frmMaster.DataGridView1.Rows(I).Cells(1).Value + " - " + _
                           frmMaster.DataGridView1.Rows(I).Cells(2).Value + " - " + _
                           frmMaster.DataGridView1.Rows(I).Cells(3).Value)
                End If
            Next I
        Else
            MsgBox("Es können max. " & intMaxSelected & " selektiert werden")
        End If

    End Sub

    '######################################################
    'DeSelect all Logfiles for selecting
    Public Sub logFilesDeSelect()
        ' Clears the check box in column 0 of every row.
        Dim intCol As Integer = 0
        Dim I As Integer
        For I = 0 To frmMaster.DataGridView1.RowCount - 1
            frmMaster.DataGridView1.Rows(I).Cells(intCol).Value = False
        Next I
    End Sub

    'Delete selected Logfiles
    Public Sub logFilesDelete()
        ' After confirmation, up to 20 checked files are deleted by the path in column 13; more
        ' than 20 deletes nothing.
        Dim I As Integer
        Dim intMaxSelected As Integer = 20
        Dim intCountSelected As Integer = 0
        Dim intRowCount As Integer = frmMaster.DataGridView1.Rows.Count

        'Are you shure ?? 
        If MsgBox("Delete selected Log-File(s): are you shure?", vbOKCancel) = vbOK Then
            'Existiert eine Datei selektiert ??
            For I = 0 To intRowCount - 1
                If frmMaster.DataGridView1.Rows(I).Cells(0).Value = True Then
                    intCountSelected = intCountSelected + 1
                End If
            Next I
            If intCountSelected <= intMaxSelected Then
                For I = 0 To intRowCount - 1
                    If frmMaster.DataGridView1.Rows(I).Cells(0).Value = True Then
                        'Datei löschen
                        File.Delete(CStr(frmMaster.DataGridView1.Rows(I).Cells(13).Value))

                    End If
                Next I
            Else
                MsgBox("Please select max. " & intMaxSelected & " Log-Files")
            End If
        End If
        ' The grid is rebuilt from disk whether or not files were deleted or the dialog was
        ' cancelled.
        logFilesList()
        frmMaster.Refresh()

    End Sub

    'Logfiles zum plotten bereitmachen 
    Public Sub logFilesToGraph()

        '    fatal Gel
        'Test Nr.:     3200001
        'Start Zeit: 6:46:59
        'Stopp Zeit:12:49:4
        'Heiz Temp:100 °C
        '---------------------------
        'Zeit Temp.[°C] KraftProbe[kg]
        '00:00:00;66.57;1.65
        '00:01:00;82.79. etc.
        Dim I, K As Integer
        ' Only one checked file is plotted, so Legende holds the single legend text at index 0.
        Dim intMaxSelected As Integer = 1
        Dim intCountSelected As Integer = 0
        Dim lngSecVal As Long
        Dim Legende(intMaxSelected) As String
        Dim TimeValue() As String
        Dim TmpLine() As String

        Dim intRowCount As Integer = frmMaster.DataGridView1.Rows.Count
        ' The resistance-difference scale is reset to ±0.1 before the single file is read.
        dblAxisYResistDiffPos = 0.1
        dblAxisYResistDiffNeg = -0.1
        'Existiert eine Datei selektiert ??*
        For I = 0 To intRowCount - 1
            If frmMaster.DataGridView1.Rows(I).Cells(0).Value = True Then
                intCountSelected = intCountSelected + 1
            End If
        Next I
        ' Exactly one checked row is required; zero or several go to the Else branch.
        If intCountSelected = 1 Then

            K = 0

            'Kraftmessung plotten
            'Punkte massiv löschen, Chart neu Aufbauen

            frmMaster.ChartLogForce.Series(0).Points.Clear()
            ' Temporary scale of 1440 minutes by 400 while the file loads; the real maxima are set
            ' after reading.
            frmMaster.ChartLogForce.ChartAreas(0).AxisX.Maximum = 1440  'Ende

            frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 50       'Interval
            frmMaster.ChartLogForce.ChartAreas(0).AxisY.Maximum = 400  'Ende
            frmMaster.ChartLogForce.ChartAreas(0).AxisY.Interval = intAxisYInterval3 '20
            ' The maxima start from the start scale set above, so the final axes fit this file
            ' alone.
            intAxisXMax = intAxisXMaxStart
            intAxisYMax = intAxisYMaxStart


            For I = 0 To intRowCount - 1
                If frmMaster.DataGridView1.Rows(I).Cells(0).Value = True Then

                    Legende(K) = frmMaster.DataGridView1.Rows(I).Cells(1).Value + " / " + _
                        frmMaster.DataGridView1.Rows(I).Cells(2).Value + " / " + _
                        frmMaster.DataGridView1.Rows(I).Cells(3).Value

                    Try

                        ' The path comes from column 13 as filled by logFilesList.
                        Using sr As StreamReader = File.OpenText(CStr(frmMaster.DataGridView1.Rows(I).Cells(13).Value))

                            ' Skips the header up to the dashed separator, then one more line, the
                            ' column captions, so the next loop sees only data rows.
                            While sr.Peek() >= 0
                                If InStr(sr.ReadLine(), Chr(45) & Chr(45) & Chr(45)) > 0 Then
                                    sr.ReadLine()
                                    Exit While
                                End If
                            End While

                            While sr.Peek() >= 0
                                ' Each data row is "hh:mm:ss;value;…", split at ';' and then at
                                ' ':'.
                                TmpLine = sr.ReadLine.Split(";")
                                TimeValue = TmpLine(0).Split(":")
                                ' String parts convert implicitly to numbers. Example: "01:02:03"
                                ' gives 3600 + 120 + 3 = 3723 seconds.
                                lngSecVal = CLng(TimeValue(0) * 3600) + CLng(TimeValue(1) * 60) + CLng(TimeValue(2))


                                ' The maxima start from the start scale set above, so the axes
                                ' fit this file alone.
                                If intAxisXMax < (lngSecVal / 60) + 1 Then

                                    ' Example: 3723 s is 62.05 min, so the X maximum becomes
                                    ' CInt(63.05) = 63.
                                    intAxisXMax = CInt((lngSecVal / 60) + 1)

                                End If
                                ' Values above 400 are excluded from both the Y scale and the
                                ' plot. Example: "82.79" rounds to 83, so the Y maximum becomes
                                ' 84.
                                If intAxisYMax < (CInt(TmpLine(1)) + 1) And CInt(TmpLine(1)) <= 400 Then
                                    intAxisYMax = CInt(TmpLine(1)) + 1
                                End If

                                If CInt(TmpLine(1)) <= 400 Then
                                    frmMaster.ChartLogForce.Series(K).Points.AddXY(lngSecVal / 60, CDbl(TmpLine(1)))
                                End If
                            End While
                        End Using
                        ' Series K is enabled and labelled only after the whole file has been
                        ' read.
                        frmMaster.ChartLogForce.Series(K).Enabled = True
                        frmMaster.ChartLogForce.Series(K).LegendText = Legende(K)
                        K = K + 1
                    Catch ex As Exception
                        MsgBox(frmMaster.DataGridView1.Rows(I).Cells(13).Value + ": could not be opened, please close all Log-Files")
                    End Try
                End If
            Next I

            ' Adds a 2-minute margin, but only when the data went beyond the 5-minute start scale.
            If intAxisXMax > intAxisXMaxStart Then
                intAxisXMax = intAxisXMax + 2
            End If
            frmMaster.ChartLogForce.ChartAreas(0).AxisX.Maximum = intAxisXMax  'Ende
            ' Same tick bands as in setTempPt. Example: a maximum of 65 passes > 30, giving
            ' 5-minute ticks.
            If intAxisXMax > 420 Then
                frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 60
            ElseIf intAxisXMax > 150 Then
                frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 30
            ElseIf intAxisXMax > 90 Then
                frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 10
            ElseIf intAxisXMax > 30 Then
                frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 5
            ElseIf intAxisXMax > 20 Then
                frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 2
            Else
                frmMaster.ChartLogForce.ChartAreas(0).AxisX.Interval = 1
            End If

            ' A 5-unit margin is added only when the data exceeded the start scale of 60; up to 80
            ' the ticks are 5, above that 10.
            If intAxisYMax > intAxisYMaxStart Then
                intAxisYMax = intAxisYMax + 5
            End If
            frmMaster.ChartLogForce.ChartAreas(0).AxisY.Maximum = intAxisYMax  'Ende
            If intAxisYMax <= 80 Then
                frmMaster.ChartLogForce.ChartAreas(0).AxisY.Interval = intAxisYInterval1 '5
            Else
                frmMaster.ChartLogForce.ChartAreas(0).AxisY.Interval = intAxisYInterval2    '10
            End If


            If intAxisY2Max <= 50 Then

                If intAxisY2Max <= 20 Then
                    If intAxisY2Max <= 10 Then
                        If intAxisY2Max > 5 Then
                        End If
                    End If
                End If
            End If
            ' Derives the positive log-chart tick size from the band table; with the 0.1 set at
            ' the start, 0.1 > 0.09 gives 0.2.
            If dblAxisYResistDiffPos > 49 Then
                dblIntervalPosLog = 100
            ElseIf dblAxisYResistDiffPos > 19 Then
                dblIntervalPosLog = 50
            ElseIf dblAxisYResistDiffPos > 9 Then
                dblIntervalPosLog = 20
            ElseIf dblAxisYResistDiffPos > 4.9 Then
                dblIntervalPosLog = 10
            ElseIf dblAxisYResistDiffPos > 1.5 Then
                dblIntervalPosLog = 5
            ElseIf dblAxisYResistDiffPos > 0.95 Then
                dblIntervalPosLog = 2
            ElseIf dblAxisYResistDiffPos > 0.45 Then
                dblIntervalPosLog = 1
            ElseIf dblAxisYResistDiffPos > 0.15 Then
                dblIntervalPosLog = 0.5
            ElseIf dblAxisYResistDiffPos > 0.09 Then
                dblIntervalPosLog = 0.2
            Else
                dblIntervalPosLog = 0.1
            End If

            'negative Re-Sistance
            If dblAxisYResistDiffNeg < -49 Then
                dblIntervalNegLog = 100
            ElseIf dblAxisYResistDiffNeg < -19 Then
                dblIntervalNegLog = 50
            ElseIf dblAxisYResistDiffNeg < -9 Then
                dblIntervalNegLog = 20
            ElseIf dblAxisYResistDiffNeg < -4.9 Then
                dblIntervalNegLog = 10
            ElseIf dblAxisYResistDiffNeg < -1.9 Then
                dblIntervalNegLog = 5
            ElseIf dblAxisYResistDiffNeg < -0.95 Then
                dblIntervalNegLog = 2
            ElseIf dblAxisYResistDiffNeg < -0.45 Then
                dblIntervalNegLog = 1
            ElseIf dblAxisYResistDiffNeg < -0.15 Then
                dblIntervalNegLog = 0.5
            ElseIf dblAxisYResistDiffNeg < -0.09 Then
                dblIntervalNegLog = 0.2
            Else
                dblIntervalNegLog = 0.1
            End If

            If (dblIntervalPosLog + dblIntervalNegLog) > 100 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 40 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 20 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 10 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 4 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 2 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 1 Then
            ElseIf (dblIntervalPosLog + dblIntervalNegLog) > 0.2 Then
            End If

            'activate Tab
            frmMaster.TabControl.SelectedTab = frmMaster.TabPage5
        Else
            ' Too many or no files checked: the message is shown and every check box is cleared.
            MsgBox("Please select just 1 Log-File")
            modFrmCtrl.logFilesDeSelect()
        End If
    End Sub

End Module
