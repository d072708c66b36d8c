<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMaster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.components = New System.ComponentModel.Container()
        Me.BtnCh1Start = New Button()
        Me.BtnCh1Stop = New Button()
        Me.TimerCh1 = New Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.TabControl = New TabControl()
        Me.TabPage1 = New TabPage()
        Me.TabPage2 = New TabPage()
        Me.TabPage3 = New TabPage()
        Me.TabPage4 = New TabPage()
        Me.TabPage5 = New TabPage()
        Me.TxtCh1Product = New TextBox()
        Me.Label1 = New Label()
        Me.TxtCh1ChargeNr = New TextBox()
        Me.Label2 = New Label()
        Me.TxtCh1TestNr = New TextBox()
        Me.Label3 = New Label()
        Me.TxtCh1MixRatio = New TextBox()
        Me.Label4 = New Label()
        Me.TxtCh1TestQuant = New TextBox()
        Me.Label5 = New Label()
        Me.TxtCh1SetHeatSV1 = New TextBox()
        Me.Label6 = New Label()
        Me.TxtCh1TestDate = New TextBox()
        Me.Label7 = New Label()
        Me.TxtCh1TestStart = New TextBox()
        Me.Label8 = New Label()
        Me.TxtCh1LogFile = New TextBox()
        Me.Label9 = New Label()
        Me.TxtCh1StateMeasure = New TextBox()
        Me.Label10 = New Label()
        Me.TxtCh1StateHeat = New TextBox()
        Me.Label11 = New Label()
        Me.TxtCh1Alarm = New TextBox()
        Me.Label12 = New Label()
        Me.TxtCh1MotorState = New TextBox()
        Me.Label13 = New Label()
        Me.TxtCh1GelTime = New TextBox()
        Me.Label14 = New Label()
        Me.TxtCh1StartTemp = New TextBox()
        Me.Label15 = New Label()
        Me.TxtCh1StartForce = New TextBox()
        Me.Label16 = New Label()
        Me.TxtCh1TestTime = New TextBox()
        Me.Label17 = New Label()
        Me.TxtCh1Tmax = New TextBox()
        Me.Label18 = New Label()
        Me.TxtCh1tTmax = New TextBox()
        Me.Label19 = New Label()
        Me.TxtCh1ProdTemp = New TextBox()
        Me.Label20 = New Label()
        Me.TxtCh1ProdForce = New TextBox()
        Me.Label21 = New Label()
        Me.TxtCh1GetHeatSV1 = New TextBox()
        Me.Label22 = New Label()
        Me.TxtParaInterval = New TextBox()
        Me.Label23 = New Label()
        Me.TxtParaStopp = New TextBox()
        Me.Label24 = New Label()
        Me.TxtParaFilePath = New TextBox()
        Me.Label25 = New Label()
        Me.TxtParaFileNr = New TextBox()
        Me.Label26 = New Label()
        Me.TxtParaAdjust1 = New TextBox()
        Me.Label27 = New Label()
        Me.TxtParaAdjust2 = New TextBox()
        Me.Label28 = New Label()
        Me.TxtParaAdjust1Ch2 = New TextBox()
        Me.Label29 = New Label()
        Me.TxtParaAdjust2Ch2 = New TextBox()
        Me.Label30 = New Label()
        Me.Label31 = New Label()
        Me.CheckCh1Heat = New CheckBox()
        Me.CheckCh1Temp = New CheckBox()
        Me.ComboParaLanguage = New ComboBox()
        Me.ChartCh1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.DataGridView1 = New DataGridView()
        Me.BtnLogRefresh = New Button()
        Me.BtnLogShow = New Button()
        Me.BtnLogDeSelect = New Button()
        Me.BtnLogDelete = New Button()
        Me.BtnLogGraph = New Button()
        Me.ChartLogForce = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Dock = DockStyle.Fill
        Me.TabControl.Name = "TabControl"
        '
        'TabPages
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Channel 1"
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Parameter"
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Environment"
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Log-Files"
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Log-Graph"
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TxtCh1Product)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TxtCh1ChargeNr)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TxtCh1TestNr)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TxtCh1MixRatio)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TxtCh1TestQuant)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.TxtCh1SetHeatSV1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TxtCh1TestDate)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TxtCh1TestStart)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.TxtCh1LogFile)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TxtCh1StateMeasure)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TxtCh1StateHeat)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TxtCh1Alarm)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.TxtCh1MotorState)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.TxtCh1GelTime)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.TxtCh1StartTemp)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.TxtCh1StartForce)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.TxtCh1TestTime)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.TxtCh1Tmax)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.TxtCh1tTmax)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.TxtCh1ProdTemp)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.TxtCh1ProdForce)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.TxtCh1GetHeatSV1)
        Me.TabPage1.Controls.Add(Me.CheckCh1Heat)
        Me.TabPage1.Controls.Add(Me.CheckCh1Temp)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.TxtParaInterval)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.TxtParaStopp)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.TxtParaFilePath)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.TxtParaFileNr)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.TxtParaAdjust1)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.TxtParaAdjust2)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.TxtParaAdjust1Ch2)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.TxtParaAdjust2Ch2)
        Me.TabPage1.Controls.Add(Me.ChartCh1)
        Me.TabPage1.Controls.Add(Me.BtnCh1Start)
        Me.TabPage1.Controls.Add(Me.BtnCh1Stop)
        Me.TabPage2.Controls.Add(Me.ComboParaLanguage)
        Me.TabPage4.Controls.Add(Me.DataGridView1)
        Me.TabPage4.Controls.Add(Me.BtnLogRefresh)
        Me.TabPage4.Controls.Add(Me.BtnLogShow)
        Me.TabPage4.Controls.Add(Me.BtnLogDeSelect)
        Me.TabPage4.Controls.Add(Me.BtnLogDelete)
        Me.TabPage4.Controls.Add(Me.BtnLogGraph)
        Me.TabPage5.Controls.Add(Me.ChartLogForce)
        '
        'Felder
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(6, 11)
        Me.Label1.Text = "Product"
        Me.TxtCh1Product.Location = New Point(90, 8)
        Me.TxtCh1Product.Name = "TxtCh1Product"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(6, 37)
        Me.Label2.Text = "Charge-Nr."
        Me.TxtCh1ChargeNr.Location = New Point(90, 34)
        Me.TxtCh1ChargeNr.Name = "TxtCh1ChargeNr"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(6, 63)
        Me.Label3.Text = "Test-Nr."
        Me.TxtCh1TestNr.Location = New Point(90, 60)
        Me.TxtCh1TestNr.Name = "TxtCh1TestNr"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(6, 89)
        Me.Label4.Text = "Mix-Ratio"
        Me.TxtCh1MixRatio.Location = New Point(90, 86)
        Me.TxtCh1MixRatio.Name = "TxtCh1MixRatio"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(6, 115)
        Me.Label5.Text = "Test-Quant."
        Me.TxtCh1TestQuant.Location = New Point(90, 112)
        Me.TxtCh1TestQuant.Name = "TxtCh1TestQuant"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(6, 141)
        Me.Label6.Text = "Heat-Temp."
        Me.TxtCh1SetHeatSV1.Location = New Point(90, 138)
        Me.TxtCh1SetHeatSV1.Name = "TxtCh1SetHeatSV1"
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(6, 167)
        Me.Label7.Text = "Test-Date"
        Me.TxtCh1TestDate.Location = New Point(90, 164)
        Me.TxtCh1TestDate.Name = "TxtCh1TestDate"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(6, 193)
        Me.Label8.Text = "Test-Start"
        Me.TxtCh1TestStart.Location = New Point(90, 190)
        Me.TxtCh1TestStart.Name = "TxtCh1TestStart"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New Point(6, 219)
        Me.Label9.Text = "Log-File"
        Me.TxtCh1LogFile.Location = New Point(90, 216)
        Me.TxtCh1LogFile.Name = "TxtCh1LogFile"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New Point(206, 11)
        Me.Label10.Text = "Measure"
        Me.TxtCh1StateMeasure.Location = New Point(290, 8)
        Me.TxtCh1StateMeasure.Name = "TxtCh1StateMeasure"
        Me.Label11.AutoSize = True
        Me.Label11.Location = New Point(206, 37)
        Me.Label11.Text = "Heating"
        Me.TxtCh1StateHeat.Location = New Point(290, 34)
        Me.TxtCh1StateHeat.Name = "TxtCh1StateHeat"
        Me.Label12.AutoSize = True
        Me.Label12.Location = New Point(206, 63)
        Me.Label12.Text = "Alarm"
        Me.TxtCh1Alarm.Location = New Point(290, 60)
        Me.TxtCh1Alarm.Name = "TxtCh1Alarm"
        Me.Label13.AutoSize = True
        Me.Label13.Location = New Point(206, 89)
        Me.Label13.Text = "Motor"
        Me.TxtCh1MotorState.Location = New Point(290, 86)
        Me.TxtCh1MotorState.Name = "TxtCh1MotorState"
        Me.Label14.AutoSize = True
        Me.Label14.Location = New Point(206, 115)
        Me.Label14.Text = "Gel-Time"
        Me.TxtCh1GelTime.Location = New Point(290, 112)
        Me.TxtCh1GelTime.Name = "TxtCh1GelTime"
        Me.Label15.AutoSize = True
        Me.Label15.Location = New Point(206, 141)
        Me.Label15.Text = "Start-Temp."
        Me.TxtCh1StartTemp.Location = New Point(290, 138)
        Me.TxtCh1StartTemp.Name = "TxtCh1StartTemp"
        Me.Label16.AutoSize = True
        Me.Label16.Location = New Point(206, 167)
        Me.Label16.Text = "Start-Force"
        Me.TxtCh1StartForce.Location = New Point(290, 164)
        Me.TxtCh1StartForce.Name = "TxtCh1StartForce"
        Me.Label17.AutoSize = True
        Me.Label17.Location = New Point(206, 193)
        Me.Label17.Text = "Test-Time"
        Me.TxtCh1TestTime.Location = New Point(290, 190)
        Me.TxtCh1TestTime.Name = "TxtCh1TestTime"
        Me.Label18.AutoSize = True
        Me.Label18.Location = New Point(206, 219)
        Me.Label18.Text = "Tmax"
        Me.TxtCh1Tmax.Location = New Point(290, 216)
        Me.TxtCh1Tmax.Name = "TxtCh1Tmax"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New Point(206, 245)
        Me.Label19.Text = "tTmax"
        Me.TxtCh1tTmax.Location = New Point(290, 242)
        Me.TxtCh1tTmax.Name = "TxtCh1tTmax"
        Me.Label20.AutoSize = True
        Me.Label20.Location = New Point(206, 271)
        Me.Label20.Text = "Temp. °C"
        Me.TxtCh1ProdTemp.Location = New Point(290, 268)
        Me.TxtCh1ProdTemp.Name = "TxtCh1ProdTemp"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New Point(206, 297)
        Me.Label21.Text = "Force kg"
        Me.TxtCh1ProdForce.Location = New Point(290, 294)
        Me.TxtCh1ProdForce.Name = "TxtCh1ProdForce"
        Me.Label22.AutoSize = True
        Me.Label22.Location = New Point(206, 323)
        Me.Label22.Text = "Heat act."
        Me.TxtCh1GetHeatSV1.Location = New Point(290, 320)
        Me.TxtCh1GetHeatSV1.Name = "TxtCh1GetHeatSV1"
        Me.Label23.AutoSize = True
        Me.Label23.Location = New Point(26, 11)
        Me.Label23.Text = "Interval s"
        Me.TxtParaInterval.Location = New Point(110, 8)
        Me.TxtParaInterval.Name = "TxtParaInterval"
        Me.Label24.AutoSize = True
        Me.Label24.Location = New Point(26, 37)
        Me.Label24.Text = "Stopp min"
        Me.TxtParaStopp.Location = New Point(110, 34)
        Me.TxtParaStopp.Name = "TxtParaStopp"
        Me.Label25.AutoSize = True
        Me.Label25.Location = New Point(26, 63)
        Me.Label25.Text = "Log-Path"
        Me.TxtParaFilePath.Location = New Point(110, 60)
        Me.TxtParaFilePath.Name = "TxtParaFilePath"
        Me.TxtParaFilePath.Size = New Size(400, 20)
        Me.Label26.AutoSize = True
        Me.Label26.Location = New Point(26, 89)
        Me.Label26.Text = "File-Nr."
        Me.TxtParaFileNr.Location = New Point(110, 86)
        Me.TxtParaFileNr.Name = "TxtParaFileNr"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New Point(26, 11)
        Me.Label27.Text = "Adjust 1"
        Me.TxtParaAdjust1.Location = New Point(110, 8)
        Me.TxtParaAdjust1.Name = "TxtParaAdjust1"
        Me.Label28.AutoSize = True
        Me.Label28.Location = New Point(26, 37)
        Me.Label28.Text = "Adjust 2"
        Me.TxtParaAdjust2.Location = New Point(110, 34)
        Me.TxtParaAdjust2.Name = "TxtParaAdjust2"
        Me.Label29.AutoSize = True
        Me.Label29.Location = New Point(26, 63)
        Me.Label29.Text = "Adjust 1 Ch2"
        Me.TxtParaAdjust1Ch2.Location = New Point(110, 60)
        Me.TxtParaAdjust1Ch2.Name = "TxtParaAdjust1Ch2"
        Me.Label30.AutoSize = True
        Me.Label30.Location = New Point(26, 89)
        Me.Label30.Text = "Adjust 2 Ch2"
        Me.TxtParaAdjust2Ch2.Location = New Point(110, 86)
        Me.TxtParaAdjust2Ch2.Name = "TxtParaAdjust2Ch2"
        Me.Label31.AutoSize = True
        Me.Label31.Location = New Point(26, 115)
        Me.Label31.Text = "Language"
        Me.CheckCh1Heat.Location = New Point(90, 242)
        Me.CheckCh1Heat.Name = "CheckCh1Heat"
        Me.CheckCh1Heat.Text = "Heating"
        Me.CheckCh1Temp.Location = New Point(90, 268)
        Me.CheckCh1Temp.Name = "CheckCh1Temp"
        Me.CheckCh1Temp.Text = "Temperature"
        '
        'BtnCh1Start, BtnCh1Stop
        '
        Me.BtnCh1Start.Location = New Point(6, 300)
        Me.BtnCh1Start.Name = "BtnCh1Start"
        Me.BtnCh1Start.Text = "Start"
        Me.BtnCh1Stop.Location = New Point(90, 300)
        Me.BtnCh1Stop.Name = "BtnCh1Stop"
        Me.BtnCh1Stop.Text = "Stop"
        '
        'SerialPort1
        '
        Me.SerialPort1.PortName = "COM1"
        '
        'ComboParaLanguage
        '
        Me.ComboParaLanguage.DropDownStyle = ComboBoxStyle.DropDownList
        Me.ComboParaLanguage.Items.AddRange(New Object() {"Deutsch", "English"})
        Me.ComboParaLanguage.Location = New Point(110, 112)
        Me.ComboParaLanguage.Name = "ComboParaLanguage"
        '
        'ChartCh1: Series 0 Temperatur, 1 Resistance, 2 Gel-Punkt-Linie
        '
        Me.ChartCh1.ChartAreas.Add(ChartArea1)
        Series1.LegendText = "Temp. [°C]"
        Series2.LegendText = "Resistance [%]"
        Series3.LegendText = "Gel-Point"
        Me.ChartCh1.Series.Add(Series1)
        Me.ChartCh1.Series.Add(Series2)
        Me.ChartCh1.Series.Add(Series3)
        Me.ChartCh1.Location = New Point(400, 8)
        Me.ChartCh1.Name = "ChartCh1"
        Me.ChartCh1.Size = New Size(580, 540)
        '
        'DataGridView1: Spalten macht logFilesList
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Location = New Point(6, 6)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New Size(870, 540)
        '
        'Log-File Buttons
        '
        Me.BtnLogRefresh.Location = New Point(885, 6)
        Me.BtnLogRefresh.Name = "BtnLogRefresh"
        Me.BtnLogRefresh.Text = "Refresh"
        Me.BtnLogShow.Location = New Point(885, 36)
        Me.BtnLogShow.Name = "BtnLogShow"
        Me.BtnLogShow.Text = "Show"
        Me.BtnLogDeSelect.Location = New Point(885, 66)
        Me.BtnLogDeSelect.Name = "BtnLogDeSelect"
        Me.BtnLogDeSelect.Text = "Deselect"
        Me.BtnLogDelete.Location = New Point(885, 96)
        Me.BtnLogDelete.Name = "BtnLogDelete"
        Me.BtnLogDelete.Text = "Delete"
        Me.BtnLogGraph.Location = New Point(885, 126)
        Me.BtnLogGraph.Name = "BtnLogGraph"
        Me.BtnLogGraph.Text = "Graph"
        '
        'ChartLogForce
        '
        Me.ChartLogForce.ChartAreas.Add(ChartArea2)
        Me.ChartLogForce.Series.Add(Series4)
        Me.ChartLogForce.Dock = DockStyle.Fill
        Me.ChartLogForce.Name = "ChartLogForce"
        '
        'frmMaster
        '
        Me.ClientSize = New Size(1000, 600)
        Me.Controls.Add(Me.TabControl)
        Me.Name = "frmMaster"
        Me.Text = "Gel-Time"
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TxtCh1Product As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtCh1ChargeNr As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtCh1TestNr As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtCh1MixRatio As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtCh1TestQuant As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtCh1SetHeatSV1 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtCh1TestDate As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtCh1TestStart As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtCh1LogFile As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtCh1StateMeasure As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxtCh1StateHeat As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtCh1Alarm As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtCh1MotorState As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxtCh1GelTime As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtCh1StartTemp As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtCh1StartForce As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TxtCh1TestTime As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtCh1Tmax As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TxtCh1tTmax As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TxtCh1ProdTemp As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtCh1ProdForce As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TxtCh1GetHeatSV1 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtParaInterval As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtParaStopp As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TxtParaFilePath As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TxtParaFileNr As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TxtParaAdjust1 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TxtParaAdjust2 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxtParaAdjust1Ch2 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents TxtParaAdjust2Ch2 As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents CheckCh1Heat As CheckBox
    Friend WithEvents CheckCh1Temp As CheckBox
    Friend WithEvents ComboParaLanguage As ComboBox
    Friend WithEvents BtnCh1Start As Button
    Friend WithEvents BtnCh1Stop As Button
    Friend WithEvents TimerCh1 As Timer
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents ChartCh1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents BtnLogRefresh As Button
    Friend WithEvents BtnLogShow As Button
    Friend WithEvents BtnLogDeSelect As Button
    Friend WithEvents BtnLogDelete As Button
    Friend WithEvents BtnLogGraph As Button
    Friend WithEvents ChartLogForce As System.Windows.Forms.DataVisualization.Charting.Chart

End Class
