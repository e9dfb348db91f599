Option Strict Off
Option Explicit On

Imports PerpetuumSoft.Reporting
Imports PerpetuumSoft.Reporting.Data
Imports PerpetuumSoft.Reporting.DOM
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Security.Cryptography
Imports System.IO
Imports PerpetuumSoft.Reporting.Export.Pdf
Partial Public Class MainFormDesign
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFormDesign))
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.txtDS1923Description = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.cbDS1923ClearMemory = New System.Windows.Forms.CheckBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.btnDS1923SavePreset = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtDS1923Preset = New System.Windows.Forms.TextBox
        Me.cbDS1923Presets = New System.Windows.Forms.ComboBox
        Me.btnDS1923PresetLoad = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.panHumiditySamples = New System.Windows.Forms.GroupBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblHumidAverage = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.lblHumidMax = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.lblHumidMin = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.lblHumidMissionSamples = New System.Windows.Forms.Label
        Me.lblScale = New System.Windows.Forms.Label
        Me.lblSUTA = New System.Windows.Forms.Label
        Me.gbTempAlarm = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblTempAlarmSet = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblLowTempAlarm = New System.Windows.Forms.Label
        Me.lblHighTempAlarm = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.panTempSamples = New System.Windows.Forms.GroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblTempAverage = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.lblTempMax = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblTempMin = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblTempMissionSamples = New System.Windows.Forms.Label
        Me.panLifeTimeSamples = New System.Windows.Forms.GroupBox
        Me.lblLifeTimeSamples = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.gbHumidityAlarm = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblHumidityAlarmSet = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblLowHumidityAlarm = New System.Windows.Forms.Label
        Me.lblHighHumidityAlarm = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.cbDS1923Rollover = New System.Windows.Forms.CheckBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.psHumidity = New NPlot.Windows.PlotSurface2D
        Me.nmDS1923SampleRate = New System.Windows.Forms.NumericUpDown
        Me.lblHumiditySampleRate = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.panHumidity = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.lbHumidityAlarm = New System.Windows.Forms.ListBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbHumidityLog = New System.Windows.Forms.ListBox
        Me.btnSwitch = New System.Windows.Forms.Button
        Me.tpHumidity = New System.Windows.Forms.TabPage
        Me.tpTemperature = New System.Windows.Forms.TabPage
        Me.psTemp = New NPlot.Windows.PlotSurface2D
        Me.psHist = New NPlot.Windows.PlotSurface2D
        Me.lblSampleRate = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbAlarms = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbTempLog = New System.Windows.Forms.ListBox
        Me.panTemperature = New System.Windows.Forms.Panel
        Me.panHistogram = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbHistogram = New System.Windows.Forms.ListBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.nmDS1923Minutes = New System.Windows.Forms.NumericUpDown
        Me.nmDS1923Hours = New System.Windows.Forms.NumericUpDown
        Me.nmDS1923Days = New System.Windows.Forms.NumericUpDown
        Me.btnDS1923EndMission = New System.Windows.Forms.Button
        Me.btnDS1923StartMission = New System.Windows.Forms.Button
        Me.lblDS1923Head = New System.Windows.Forms.Label
        Me.cbDS1923SyncTime = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.miExit = New System.Windows.Forms.ToolStripMenuItem
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Timer1 = New System.Timers.Timer
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.miFile = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnGo = New System.Windows.Forms.Button
        Me.DataView1 = New System.Data.DataView
        Me.btnSaveMission = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picTopColourStrip = New System.Windows.Forms.PictureBox
        Me.miCelsius = New System.Windows.Forms.ToolStripMenuItem
        Me.miFahrenheit = New System.Windows.Forms.ToolStripMenuItem
        Me.btnLoadMission = New System.Windows.Forms.Button
        Me.miSettings = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.cbButtons = New System.Windows.Forms.ComboBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnGraphDisplay = New System.Windows.Forms.Button
        Me.tpMissionControl = New System.Windows.Forms.TabPage
        Me.panDS1921 = New System.Windows.Forms.Panel
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.cbDS1921LowTemp = New System.Windows.Forms.CheckBox
        Me.nmDS1921LowTempSetting = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cbDS1921HighTemp = New System.Windows.Forms.CheckBox
        Me.nmDS1921HighTempSetting = New System.Windows.Forms.NumericUpDown
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtDS1921Description = New System.Windows.Forms.TextBox
        Me.txtDS1921Preset = New System.Windows.Forms.TextBox
        Me.nmDS1921Minutes = New System.Windows.Forms.NumericUpDown
        Me.nmDS1921Hours = New System.Windows.Forms.NumericUpDown
        Me.nmDS1921Days = New System.Windows.Forms.NumericUpDown
        Me.btnDS1921EndMission = New System.Windows.Forms.Button
        Me.btnDS1921StartMission = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.cbDS1921SyncTime = New System.Windows.Forms.CheckBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.cbDS1921Presets = New System.Windows.Forms.ComboBox
        Me.btnDS1921LoadPreset = New System.Windows.Forms.Button
        Me.Label52 = New System.Windows.Forms.Label
        Me.cbDS1921ClearMemory = New System.Windows.Forms.CheckBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.btnDS1921SavePreset = New System.Windows.Forms.Button
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cbDS1921Rollover = New System.Windows.Forms.CheckBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.nmDS1921SampleRate = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.panDS1923 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.nmDS1923LowTempSetting = New System.Windows.Forms.NumericUpDown
        Me.cbDS1923LowTemp = New System.Windows.Forms.CheckBox
        Me.nmDS1923HighTempSetting = New System.Windows.Forms.NumericUpDown
        Me.cbDS1923HighTemp = New System.Windows.Forms.CheckBox
        Me.cbDS1923TempResolution = New System.Windows.Forms.ComboBox
        Me.cbDS1923EnableTemp = New System.Windows.Forms.CheckBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.gbMissionHumidity = New System.Windows.Forms.GroupBox
        Me.cbDS1923LowHumid = New System.Windows.Forms.CheckBox
        Me.cbDS1923HighHumid = New System.Windows.Forms.CheckBox
        Me.cbDS1923HumidResolution = New System.Windows.Forms.ComboBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.nmDS1923LowHumidSetting = New System.Windows.Forms.NumericUpDown
        Me.nmDS1923HighHumidSetting = New System.Windows.Forms.NumericUpDown
        Me.cbDS1923EnableHumid = New System.Windows.Forms.CheckBox
        Me.cbDS1923StartOnTemp = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblButton = New System.Windows.Forms.Label
        Me.OsProgressBar1 = New OSProgress.OSProgressBar
        Me.DataSet1 = New System.Data.DataSet
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.miHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.miAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.miRegister = New System.Windows.Forms.ToolStripMenuItem
        Me.miContents = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gbHelp = New System.Windows.Forms.GroupBox
        Me.panHelp = New System.Windows.Forms.Panel
        Me.lblHelp = New System.Windows.Forms.Label
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.gbButton = New System.Windows.Forms.GroupBox
        Me.lblCustomDesc = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.lblMissionStarted = New System.Windows.Forms.Label
        Me.lblMissionStatus = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblTempRange = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblButtonClock = New System.Windows.Forms.Label
        Me.picDevelopedBy = New System.Windows.Forms.PictureBox
        Me.panContent = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3.SuspendLayout()
        Me.panHumiditySamples.SuspendLayout()
        Me.gbTempAlarm.SuspendLayout()
        Me.panTempSamples.SuspendLayout()
        Me.panLifeTimeSamples.SuspendLayout()
        Me.gbHumidityAlarm.SuspendLayout()
        CType(Me.nmDS1923SampleRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panHumidity.SuspendLayout()
        Me.tpHumidity.SuspendLayout()
        Me.tpTemperature.SuspendLayout()
        Me.panTemperature.SuspendLayout()
        Me.panHistogram.SuspendLayout()
        CType(Me.nmDS1923Minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1923Hours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1923Days, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopColourStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpMissionControl.SuspendLayout()
        Me.panDS1921.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nmDS1921LowTempSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nmDS1921HighTempSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1921Minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1921Hours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1921Days, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1921SampleRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panDS1923.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nmDS1923LowTempSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1923HighTempSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMissionHumidity.SuspendLayout()
        CType(Me.nmDS1923LowHumidSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmDS1923HighHumidSetting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.gbHelp.SuspendLayout()
        Me.panHelp.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.gbButton.SuspendLayout()
        CType(Me.picDevelopedBy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panContent.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(8, 256)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(192, 16)
        Me.Label31.TabIndex = 92
        Me.Label31.Text = "Save Current Settings As A Preset:"
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(392, 80)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(192, 16)
        Me.Label57.TabIndex = 91
        Me.Label57.Text = "Start Mission On Temperature Alarm:"
        '
        'txtDS1923Description
        '
        Me.txtDS1923Description.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS1923Description.Location = New System.Drawing.Point(136, 48)
        Me.txtDS1923Description.Multiline = True
        Me.txtDS1923Description.Name = "txtDS1923Description"
        Me.txtDS1923Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDS1923Description.Size = New System.Drawing.Size(216, 46)
        Me.txtDS1923Description.TabIndex = 90
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(8, 50)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(112, 16)
        Me.Label51.TabIndex = 89
        Me.Label51.Text = "Mission Description:"
        '
        'cbDS1923ClearMemory
        '
        Me.cbDS1923ClearMemory.Checked = True
        Me.cbDS1923ClearMemory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1923ClearMemory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923ClearMemory.Location = New System.Drawing.Point(592, 8)
        Me.cbDS1923ClearMemory.Name = "cbDS1923ClearMemory"
        Me.cbDS1923ClearMemory.Size = New System.Drawing.Size(16, 24)
        Me.cbDS1923ClearMemory.TabIndex = 88
        Me.cbDS1923ClearMemory.Visible = False
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(392, 8)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(152, 16)
        Me.Label49.TabIndex = 87
        Me.Label49.Text = "Clear Previous Mission Data"
        Me.Label49.Visible = False
        '
        'btnDS1923SavePreset
        '
        Me.btnDS1923SavePreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1923SavePreset.Location = New System.Drawing.Point(256, 272)
        Me.btnDS1923SavePreset.Name = "btnDS1923SavePreset"
        Me.btnDS1923SavePreset.Size = New System.Drawing.Size(80, 23)
        Me.btnDS1923SavePreset.TabIndex = 86
        Me.btnDS1923SavePreset.Text = "Save Preset"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(8, 272)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(104, 16)
        Me.Label29.TabIndex = 85
        Me.Label29.Text = "Preset Description:"
        '
        'txtDS1923Preset
        '
        Me.txtDS1923Preset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS1923Preset.Location = New System.Drawing.Point(112, 272)
        Me.txtDS1923Preset.Name = "txtDS1923Preset"
        Me.txtDS1923Preset.Size = New System.Drawing.Size(136, 20)
        Me.txtDS1923Preset.TabIndex = 84
        '
        'cbDS1923Presets
        '
        Me.cbDS1923Presets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923Presets.Location = New System.Drawing.Point(136, 24)
        Me.cbDS1923Presets.Name = "cbDS1923Presets"
        Me.cbDS1923Presets.Size = New System.Drawing.Size(152, 21)
        Me.cbDS1923Presets.TabIndex = 51
        Me.cbDS1923Presets.Text = "<Select Preset>"
        '
        'btnDS1923PresetLoad
        '
        Me.btnDS1923PresetLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1923PresetLoad.Location = New System.Drawing.Point(296, 24)
        Me.btnDS1923PresetLoad.Name = "btnDS1923PresetLoad"
        Me.btnDS1923PresetLoad.Size = New System.Drawing.Size(56, 23)
        Me.btnDS1923PresetLoad.TabIndex = 52
        Me.btnDS1923PresetLoad.Text = "Load"
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = Global.PelriLio.My.Resources.Resources.RedLeft
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.panHumiditySamples)
        Me.Panel3.Controls.Add(Me.lblScale)
        Me.Panel3.Controls.Add(Me.lblSUTA)
        Me.Panel3.Controls.Add(Me.gbTempAlarm)
        Me.Panel3.Controls.Add(Me.panTempSamples)
        Me.Panel3.Controls.Add(Me.panLifeTimeSamples)
        Me.Panel3.Controls.Add(Me.gbHumidityAlarm)
        Me.Panel3.Location = New System.Drawing.Point(56, 115)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(268, 345)
        Me.Panel3.TabIndex = 38
        '
        'panHumiditySamples
        '
        Me.panHumiditySamples.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.panHumiditySamples.BackColor = System.Drawing.Color.Transparent
        Me.panHumiditySamples.Controls.Add(Me.Label54)
        Me.panHumiditySamples.Controls.Add(Me.lblHumidAverage)
        Me.panHumiditySamples.Controls.Add(Me.Label58)
        Me.panHumiditySamples.Controls.Add(Me.lblHumidMax)
        Me.panHumiditySamples.Controls.Add(Me.Label60)
        Me.panHumiditySamples.Controls.Add(Me.lblHumidMin)
        Me.panHumiditySamples.Controls.Add(Me.Label62)
        Me.panHumiditySamples.Controls.Add(Me.lblHumidMissionSamples)
        Me.panHumiditySamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panHumiditySamples.ForeColor = System.Drawing.Color.White
        Me.panHumiditySamples.Location = New System.Drawing.Point(139, 124)
        Me.panHumiditySamples.Name = "panHumiditySamples"
        Me.panHumiditySamples.Size = New System.Drawing.Size(120, 75)
        Me.panHumiditySamples.TabIndex = 37
        Me.panHumiditySamples.TabStop = False
        Me.panHumiditySamples.Text = "Humidity Data"
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(8, 57)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(73, 16)
        Me.Label54.TabIndex = 32
        Me.Label54.Text = "Average:"
        '
        'lblHumidAverage
        '
        Me.lblHumidAverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidAverage.ForeColor = System.Drawing.Color.Black
        Me.lblHumidAverage.Location = New System.Drawing.Point(72, 57)
        Me.lblHumidAverage.Name = "lblHumidAverage"
        Me.lblHumidAverage.Size = New System.Drawing.Size(43, 16)
        Me.lblHumidAverage.TabIndex = 31
        Me.lblHumidAverage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(8, 42)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(73, 16)
        Me.Label58.TabIndex = 30
        Me.Label58.Text = "Max:"
        '
        'lblHumidMax
        '
        Me.lblHumidMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidMax.ForeColor = System.Drawing.Color.Black
        Me.lblHumidMax.Location = New System.Drawing.Point(72, 42)
        Me.lblHumidMax.Name = "lblHumidMax"
        Me.lblHumidMax.Size = New System.Drawing.Size(43, 16)
        Me.lblHumidMax.TabIndex = 29
        Me.lblHumidMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(8, 27)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(58, 16)
        Me.Label60.TabIndex = 28
        Me.Label60.Text = "Min:"
        '
        'lblHumidMin
        '
        Me.lblHumidMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidMin.ForeColor = System.Drawing.Color.Black
        Me.lblHumidMin.Location = New System.Drawing.Point(72, 27)
        Me.lblHumidMin.Name = "lblHumidMin"
        Me.lblHumidMin.Size = New System.Drawing.Size(43, 16)
        Me.lblHumidMin.TabIndex = 27
        Me.lblHumidMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(8, 12)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(50, 16)
        Me.Label62.TabIndex = 26
        Me.Label62.Text = "Samples:"
        '
        'lblHumidMissionSamples
        '
        Me.lblHumidMissionSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidMissionSamples.ForeColor = System.Drawing.Color.Black
        Me.lblHumidMissionSamples.Location = New System.Drawing.Point(72, 12)
        Me.lblHumidMissionSamples.Name = "lblHumidMissionSamples"
        Me.lblHumidMissionSamples.Size = New System.Drawing.Size(43, 16)
        Me.lblHumidMissionSamples.TabIndex = 25
        Me.lblHumidMissionSamples.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblScale
        '
        Me.lblScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblScale.BackColor = System.Drawing.Color.Transparent
        Me.lblScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScale.ForeColor = System.Drawing.Color.White
        Me.lblScale.Location = New System.Drawing.Point(8, 315)
        Me.lblScale.Name = "lblScale"
        Me.lblScale.Size = New System.Drawing.Size(112, 23)
        Me.lblScale.TabIndex = 7
        Me.lblScale.Text = "°C"
        Me.lblScale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSUTA
        '
        Me.lblSUTA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSUTA.BackColor = System.Drawing.Color.Transparent
        Me.lblSUTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUTA.ForeColor = System.Drawing.Color.White
        Me.lblSUTA.Location = New System.Drawing.Point(139, 132)
        Me.lblSUTA.Name = "lblSUTA"
        Me.lblSUTA.Size = New System.Drawing.Size(120, 32)
        Me.lblSUTA.TabIndex = 39
        '
        'gbTempAlarm
        '
        Me.gbTempAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTempAlarm.BackColor = System.Drawing.Color.Transparent
        Me.gbTempAlarm.Controls.Add(Me.Label8)
        Me.gbTempAlarm.Controls.Add(Me.lblTempAlarmSet)
        Me.gbTempAlarm.Controls.Add(Me.Label5)
        Me.gbTempAlarm.Controls.Add(Me.lblLowTempAlarm)
        Me.gbTempAlarm.Controls.Add(Me.lblHighTempAlarm)
        Me.gbTempAlarm.Controls.Add(Me.Label7)
        Me.gbTempAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbTempAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTempAlarm.ForeColor = System.Drawing.Color.White
        Me.gbTempAlarm.Location = New System.Drawing.Point(8, 34)
        Me.gbTempAlarm.Name = "gbTempAlarm"
        Me.gbTempAlarm.Size = New System.Drawing.Size(125, 75)
        Me.gbTempAlarm.TabIndex = 34
        Me.gbTempAlarm.TabStop = False
        Me.gbTempAlarm.Text = "Temperature Alarm"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Status:"
        '
        'lblTempAlarmSet
        '
        Me.lblTempAlarmSet.BackColor = System.Drawing.Color.Silver
        Me.lblTempAlarmSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempAlarmSet.ForeColor = System.Drawing.Color.Black
        Me.lblTempAlarmSet.Location = New System.Drawing.Point(72, 16)
        Me.lblTempAlarmSet.Name = "lblTempAlarmSet"
        Me.lblTempAlarmSet.Size = New System.Drawing.Size(48, 16)
        Me.lblTempAlarmSet.TabIndex = 6
        Me.lblTempAlarmSet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Alarm Min:"
        '
        'lblLowTempAlarm
        '
        Me.lblLowTempAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowTempAlarm.ForeColor = System.Drawing.Color.Black
        Me.lblLowTempAlarm.Location = New System.Drawing.Point(87, 33)
        Me.lblLowTempAlarm.Name = "lblLowTempAlarm"
        Me.lblLowTempAlarm.Size = New System.Drawing.Size(33, 12)
        Me.lblLowTempAlarm.TabIndex = 4
        Me.lblLowTempAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHighTempAlarm
        '
        Me.lblHighTempAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighTempAlarm.ForeColor = System.Drawing.Color.Black
        Me.lblHighTempAlarm.Location = New System.Drawing.Point(87, 49)
        Me.lblHighTempAlarm.Name = "lblHighTempAlarm"
        Me.lblHighTempAlarm.Size = New System.Drawing.Size(33, 12)
        Me.lblHighTempAlarm.TabIndex = 5
        Me.lblHighTempAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 16)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Alarm Max:"
        '
        'panTempSamples
        '
        Me.panTempSamples.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panTempSamples.BackColor = System.Drawing.Color.Transparent
        Me.panTempSamples.Controls.Add(Me.Label26)
        Me.panTempSamples.Controls.Add(Me.lblTempAverage)
        Me.panTempSamples.Controls.Add(Me.Label53)
        Me.panTempSamples.Controls.Add(Me.lblTempMax)
        Me.panTempSamples.Controls.Add(Me.Label23)
        Me.panTempSamples.Controls.Add(Me.lblTempMin)
        Me.panTempSamples.Controls.Add(Me.Label22)
        Me.panTempSamples.Controls.Add(Me.lblTempMissionSamples)
        Me.panTempSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panTempSamples.ForeColor = System.Drawing.Color.White
        Me.panTempSamples.Location = New System.Drawing.Point(8, 124)
        Me.panTempSamples.Name = "panTempSamples"
        Me.panTempSamples.Size = New System.Drawing.Size(125, 75)
        Me.panTempSamples.TabIndex = 36
        Me.panTempSamples.TabStop = False
        Me.panTempSamples.Text = "Temperature Data"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(8, 58)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(73, 16)
        Me.Label26.TabIndex = 24
        Me.Label26.Text = "Average:"
        '
        'lblTempAverage
        '
        Me.lblTempAverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempAverage.ForeColor = System.Drawing.Color.Black
        Me.lblTempAverage.Location = New System.Drawing.Point(72, 58)
        Me.lblTempAverage.Name = "lblTempAverage"
        Me.lblTempAverage.Size = New System.Drawing.Size(48, 16)
        Me.lblTempAverage.TabIndex = 23
        Me.lblTempAverage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(8, 43)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(73, 16)
        Me.Label53.TabIndex = 22
        Me.Label53.Text = "Max:"
        '
        'lblTempMax
        '
        Me.lblTempMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempMax.ForeColor = System.Drawing.Color.Black
        Me.lblTempMax.Location = New System.Drawing.Point(72, 43)
        Me.lblTempMax.Name = "lblTempMax"
        Me.lblTempMax.Size = New System.Drawing.Size(48, 16)
        Me.lblTempMax.TabIndex = 21
        Me.lblTempMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 16)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Min:"
        '
        'lblTempMin
        '
        Me.lblTempMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempMin.ForeColor = System.Drawing.Color.Black
        Me.lblTempMin.Location = New System.Drawing.Point(72, 28)
        Me.lblTempMin.Name = "lblTempMin"
        Me.lblTempMin.Size = New System.Drawing.Size(48, 16)
        Me.lblTempMin.TabIndex = 19
        Me.lblTempMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(50, 16)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Samples:"
        '
        'lblTempMissionSamples
        '
        Me.lblTempMissionSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempMissionSamples.ForeColor = System.Drawing.Color.Black
        Me.lblTempMissionSamples.Location = New System.Drawing.Point(72, 13)
        Me.lblTempMissionSamples.Name = "lblTempMissionSamples"
        Me.lblTempMissionSamples.Size = New System.Drawing.Size(48, 16)
        Me.lblTempMissionSamples.TabIndex = 17
        Me.lblTempMissionSamples.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panLifeTimeSamples
        '
        Me.panLifeTimeSamples.BackColor = System.Drawing.Color.Transparent
        Me.panLifeTimeSamples.Controls.Add(Me.lblLifeTimeSamples)
        Me.panLifeTimeSamples.Controls.Add(Me.Label55)
        Me.panLifeTimeSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panLifeTimeSamples.ForeColor = System.Drawing.Color.White
        Me.panLifeTimeSamples.Location = New System.Drawing.Point(8, 214)
        Me.panLifeTimeSamples.Name = "panLifeTimeSamples"
        Me.panLifeTimeSamples.Size = New System.Drawing.Size(125, 75)
        Me.panLifeTimeSamples.TabIndex = 38
        Me.panLifeTimeSamples.TabStop = False
        Me.panLifeTimeSamples.Text = "Button Lifetime"
        '
        'lblLifeTimeSamples
        '
        Me.lblLifeTimeSamples.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLifeTimeSamples.ForeColor = System.Drawing.Color.Black
        Me.lblLifeTimeSamples.Location = New System.Drawing.Point(57, 33)
        Me.lblLifeTimeSamples.Name = "lblLifeTimeSamples"
        Me.lblLifeTimeSamples.Size = New System.Drawing.Size(63, 16)
        Me.lblLifeTimeSamples.TabIndex = 15
        Me.lblLifeTimeSamples.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(8, 35)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(50, 16)
        Me.Label55.TabIndex = 19
        Me.Label55.Text = "Samples:"
        '
        'gbHumidityAlarm
        '
        Me.gbHumidityAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbHumidityAlarm.BackColor = System.Drawing.Color.Transparent
        Me.gbHumidityAlarm.Controls.Add(Me.Label10)
        Me.gbHumidityAlarm.Controls.Add(Me.lblHumidityAlarmSet)
        Me.gbHumidityAlarm.Controls.Add(Me.Label12)
        Me.gbHumidityAlarm.Controls.Add(Me.lblLowHumidityAlarm)
        Me.gbHumidityAlarm.Controls.Add(Me.lblHighHumidityAlarm)
        Me.gbHumidityAlarm.Controls.Add(Me.Label15)
        Me.gbHumidityAlarm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbHumidityAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbHumidityAlarm.ForeColor = System.Drawing.Color.White
        Me.gbHumidityAlarm.Location = New System.Drawing.Point(139, 34)
        Me.gbHumidityAlarm.Name = "gbHumidityAlarm"
        Me.gbHumidityAlarm.Size = New System.Drawing.Size(120, 75)
        Me.gbHumidityAlarm.TabIndex = 35
        Me.gbHumidityAlarm.TabStop = False
        Me.gbHumidityAlarm.Text = "Humidity Alarm"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(58, 16)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Status:"
        '
        'lblHumidityAlarmSet
        '
        Me.lblHumidityAlarmSet.BackColor = System.Drawing.Color.Silver
        Me.lblHumidityAlarmSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumidityAlarmSet.ForeColor = System.Drawing.Color.Black
        Me.lblHumidityAlarmSet.Location = New System.Drawing.Point(67, 16)
        Me.lblHumidityAlarmSet.Name = "lblHumidityAlarmSet"
        Me.lblHumidityAlarmSet.Size = New System.Drawing.Size(48, 16)
        Me.lblHumidityAlarmSet.TabIndex = 6
        Me.lblHumidityAlarmSet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 16)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Alarm Min:"
        '
        'lblLowHumidityAlarm
        '
        Me.lblLowHumidityAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLowHumidityAlarm.ForeColor = System.Drawing.Color.Black
        Me.lblLowHumidityAlarm.Location = New System.Drawing.Point(75, 35)
        Me.lblLowHumidityAlarm.Name = "lblLowHumidityAlarm"
        Me.lblLowHumidityAlarm.Size = New System.Drawing.Size(40, 12)
        Me.lblLowHumidityAlarm.TabIndex = 4
        Me.lblLowHumidityAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHighHumidityAlarm
        '
        Me.lblHighHumidityAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHighHumidityAlarm.ForeColor = System.Drawing.Color.Black
        Me.lblHighHumidityAlarm.Location = New System.Drawing.Point(75, 49)
        Me.lblHighHumidityAlarm.Name = "lblHighHumidityAlarm"
        Me.lblHighHumidityAlarm.Size = New System.Drawing.Size(40, 12)
        Me.lblHighHumidityAlarm.TabIndex = 5
        Me.lblHighHumidityAlarm.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(61, 16)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Alarm Max:"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(8, 24)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(120, 16)
        Me.Label41.TabIndex = 50
        Me.Label41.Text = "Preset Mission Setups:"
        '
        'cbDS1923Rollover
        '
        Me.cbDS1923Rollover.Checked = True
        Me.cbDS1923Rollover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1923Rollover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923Rollover.Location = New System.Drawing.Point(592, 32)
        Me.cbDS1923Rollover.Name = "cbDS1923Rollover"
        Me.cbDS1923Rollover.Size = New System.Drawing.Size(16, 24)
        Me.cbDS1923Rollover.TabIndex = 35
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(544, 184)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 16)
        Me.Label39.TabIndex = 34
        Me.Label39.Text = "Minute(s)"
        '
        'psHumidity
        '
        Me.psHumidity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.psHumidity.AutoScaleAutoGeneratedAxes = True
        Me.psHumidity.AutoScaleTitle = False
        Me.psHumidity.BackColor = System.Drawing.Color.White
        Me.psHumidity.DateTimeToolTip = True
        Me.psHumidity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.psHumidity.Legend = Nothing
        Me.psHumidity.LegendZOrder = -1
        Me.psHumidity.Location = New System.Drawing.Point(7, 149)
        Me.psHumidity.Name = "psHumidity"
        Me.psHumidity.RightMenu = Nothing
        Me.psHumidity.ShowCoordinates = True
        Me.psHumidity.Size = New System.Drawing.Size(647, 439)
        Me.psHumidity.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.psHumidity.TabIndex = 16
        Me.psHumidity.Title = ""
        Me.psHumidity.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.psHumidity.XAxis1 = Nothing
        Me.psHumidity.XAxis2 = Nothing
        Me.psHumidity.YAxis1 = Nothing
        Me.psHumidity.YAxis2 = Nothing
        '
        'nmDS1923SampleRate
        '
        Me.nmDS1923SampleRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923SampleRate.Location = New System.Drawing.Point(536, 160)
        Me.nmDS1923SampleRate.Maximum = New Decimal(New Integer() {982800, 0, 0, 0})
        Me.nmDS1923SampleRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmDS1923SampleRate.Name = "nmDS1923SampleRate"
        Me.nmDS1923SampleRate.Size = New System.Drawing.Size(72, 20)
        Me.nmDS1923SampleRate.TabIndex = 33
        Me.nmDS1923SampleRate.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lblHumiditySampleRate
        '
        Me.lblHumiditySampleRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHumiditySampleRate.Location = New System.Drawing.Point(81, 130)
        Me.lblHumiditySampleRate.Name = "lblHumiditySampleRate"
        Me.lblHumiditySampleRate.Size = New System.Drawing.Size(113, 16)
        Me.lblHumiditySampleRate.TabIndex = 15
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(3, 130)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 16)
        Me.Label40.TabIndex = 14
        Me.Label40.Text = "Sample Rate:"
        '
        'panHumidity
        '
        Me.panHumidity.Controls.Add(Me.psHumidity)
        Me.panHumidity.Controls.Add(Me.lblHumiditySampleRate)
        Me.panHumidity.Controls.Add(Me.Label40)
        Me.panHumidity.Controls.Add(Me.Label11)
        Me.panHumidity.Controls.Add(Me.lbHumidityAlarm)
        Me.panHumidity.Controls.Add(Me.Label9)
        Me.panHumidity.Controls.Add(Me.lbHumidityLog)
        Me.panHumidity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panHumidity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panHumidity.Location = New System.Drawing.Point(0, 0)
        Me.panHumidity.Name = "panHumidity"
        Me.panHumidity.Size = New System.Drawing.Size(657, 591)
        Me.panHumidity.TabIndex = 13
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(229, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Alarm Details:"
        '
        'lbHumidityAlarm
        '
        Me.lbHumidityAlarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHumidityAlarm.Location = New System.Drawing.Point(229, 19)
        Me.lbHumidityAlarm.Name = "lbHumidityAlarm"
        Me.lbHumidityAlarm.Size = New System.Drawing.Size(215, 108)
        Me.lbHumidityAlarm.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Humidity Log:"
        '
        'lbHumidityLog
        '
        Me.lbHumidityLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHumidityLog.Location = New System.Drawing.Point(8, 19)
        Me.lbHumidityLog.Name = "lbHumidityLog"
        Me.lbHumidityLog.Size = New System.Drawing.Size(215, 108)
        Me.lbHumidityLog.TabIndex = 8
        '
        'btnSwitch
        '
        Me.btnSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSwitch.Location = New System.Drawing.Point(0, 127)
        Me.btnSwitch.Name = "btnSwitch"
        Me.btnSwitch.Size = New System.Drawing.Size(112, 23)
        Me.btnSwitch.TabIndex = 5
        Me.btnSwitch.Text = "View Histogram"
        Me.ToolTip1.SetToolTip(Me.btnSwitch, "Click here to switch between the histogram graph and the temperature readings.")
        '
        'tpHumidity
        '
        Me.tpHumidity.BackColor = System.Drawing.Color.White
        Me.tpHumidity.Controls.Add(Me.panHumidity)
        Me.tpHumidity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpHumidity.Location = New System.Drawing.Point(4, 22)
        Me.tpHumidity.Name = "tpHumidity"
        Me.tpHumidity.Size = New System.Drawing.Size(657, 591)
        Me.tpHumidity.TabIndex = 2
        Me.tpHumidity.Text = "Humidity Data"
        Me.ToolTip1.SetToolTip(Me.tpHumidity, "Click here to view the humidity data recorded in the mission.")
        Me.tpHumidity.UseVisualStyleBackColor = True
        '
        'tpTemperature
        '
        Me.tpTemperature.BackColor = System.Drawing.Color.White
        Me.tpTemperature.Controls.Add(Me.psTemp)
        Me.tpTemperature.Controls.Add(Me.psHist)
        Me.tpTemperature.Controls.Add(Me.lblSampleRate)
        Me.tpTemperature.Controls.Add(Me.Label21)
        Me.tpTemperature.Controls.Add(Me.Label3)
        Me.tpTemperature.Controls.Add(Me.lbAlarms)
        Me.tpTemperature.Controls.Add(Me.Label1)
        Me.tpTemperature.Controls.Add(Me.lbTempLog)
        Me.tpTemperature.Controls.Add(Me.panTemperature)
        Me.tpTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpTemperature.Location = New System.Drawing.Point(4, 22)
        Me.tpTemperature.Name = "tpTemperature"
        Me.tpTemperature.Size = New System.Drawing.Size(657, 591)
        Me.tpTemperature.TabIndex = 1
        Me.tpTemperature.Text = "Temperature Data"
        Me.ToolTip1.SetToolTip(Me.tpTemperature, "Click here to view the temperature data recorded in the mission.")
        Me.tpTemperature.UseVisualStyleBackColor = True
        '
        'psTemp
        '
        Me.psTemp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.psTemp.AutoScaleAutoGeneratedAxes = True
        Me.psTemp.AutoScaleTitle = False
        Me.psTemp.BackColor = System.Drawing.Color.White
        Me.psTemp.DateTimeToolTip = True
        Me.psTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.psTemp.Legend = Nothing
        Me.psTemp.LegendZOrder = -1
        Me.psTemp.Location = New System.Drawing.Point(7, 149)
        Me.psTemp.Name = "psTemp"
        Me.psTemp.RightMenu = Nothing
        Me.psTemp.ShowCoordinates = True
        Me.psTemp.Size = New System.Drawing.Size(647, 439)
        Me.psTemp.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Me.psTemp.TabIndex = 15
        Me.psTemp.Title = ""
        Me.psTemp.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.psTemp.XAxis1 = Nothing
        Me.psTemp.XAxis2 = Nothing
        Me.psTemp.YAxis1 = Nothing
        Me.psTemp.YAxis2 = Nothing
        '
        'psHist
        '
        Me.psHist.AutoScaleAutoGeneratedAxes = False
        Me.psHist.AutoScaleTitle = False
        Me.psHist.BackColor = System.Drawing.Color.White
        Me.psHist.DateTimeToolTip = False
        Me.psHist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.psHist.Legend = Nothing
        Me.psHist.LegendZOrder = -1
        Me.psHist.Location = New System.Drawing.Point(8, 169)
        Me.psHist.Name = "psHist"
        Me.psHist.RightMenu = Nothing
        Me.psHist.ShowCoordinates = True
        Me.psHist.Size = New System.Drawing.Size(646, 145)
        Me.psHist.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.psHist.TabIndex = 14
        Me.psHist.Title = ""
        Me.psHist.TitleFont = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.psHist.XAxis1 = Nothing
        Me.psHist.XAxis2 = Nothing
        Me.psHist.YAxis1 = Nothing
        Me.psHist.YAxis2 = Nothing
        '
        'lblSampleRate
        '
        Me.lblSampleRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSampleRate.Location = New System.Drawing.Point(81, 130)
        Me.lblSampleRate.Name = "lblSampleRate"
        Me.lblSampleRate.Size = New System.Drawing.Size(113, 16)
        Me.lblSampleRate.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(5, 130)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 16)
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Sample Rate:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(229, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Alarm Details:"
        '
        'lbAlarms
        '
        Me.lbAlarms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAlarms.Location = New System.Drawing.Point(229, 19)
        Me.lbAlarms.Name = "lbAlarms"
        Me.lbAlarms.Size = New System.Drawing.Size(215, 108)
        Me.lbAlarms.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Temperature Log:"
        '
        'lbTempLog
        '
        Me.lbTempLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTempLog.Location = New System.Drawing.Point(8, 19)
        Me.lbTempLog.Name = "lbTempLog"
        Me.lbTempLog.Size = New System.Drawing.Size(215, 108)
        Me.lbTempLog.TabIndex = 1
        '
        'panTemperature
        '
        Me.panTemperature.Controls.Add(Me.panHistogram)
        Me.panTemperature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panTemperature.Location = New System.Drawing.Point(0, 0)
        Me.panTemperature.Name = "panTemperature"
        Me.panTemperature.Size = New System.Drawing.Size(657, 591)
        Me.panTemperature.TabIndex = 16
        '
        'panHistogram
        '
        Me.panHistogram.Controls.Add(Me.Label2)
        Me.panHistogram.Controls.Add(Me.lbHistogram)
        Me.panHistogram.Controls.Add(Me.btnSwitch)
        Me.panHistogram.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panHistogram.Location = New System.Drawing.Point(450, 0)
        Me.panHistogram.Name = "panHistogram"
        Me.panHistogram.Size = New System.Drawing.Size(165, 150)
        Me.panHistogram.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Temperature Histogram:"
        '
        'lbHistogram
        '
        Me.lbHistogram.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHistogram.Location = New System.Drawing.Point(0, 19)
        Me.lbHistogram.Name = "lbHistogram"
        Me.lbHistogram.Size = New System.Drawing.Size(152, 108)
        Me.lbHistogram.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(328, 104)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(32, 16)
        Me.Label38.TabIndex = 32
        Me.Label38.Text = "Mins"
        '
        'Label37
        '
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(248, 104)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 16)
        Me.Label37.TabIndex = 31
        Me.Label37.Text = "Hours"
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(176, 104)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(32, 16)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "Days"
        '
        'nmDS1923Minutes
        '
        Me.nmDS1923Minutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923Minutes.Location = New System.Drawing.Point(288, 104)
        Me.nmDS1923Minutes.Name = "nmDS1923Minutes"
        Me.nmDS1923Minutes.Size = New System.Drawing.Size(40, 20)
        Me.nmDS1923Minutes.TabIndex = 29
        '
        'nmDS1923Hours
        '
        Me.nmDS1923Hours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923Hours.Location = New System.Drawing.Point(208, 104)
        Me.nmDS1923Hours.Name = "nmDS1923Hours"
        Me.nmDS1923Hours.Size = New System.Drawing.Size(40, 20)
        Me.nmDS1923Hours.TabIndex = 28
        '
        'nmDS1923Days
        '
        Me.nmDS1923Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923Days.Location = New System.Drawing.Point(136, 104)
        Me.nmDS1923Days.Name = "nmDS1923Days"
        Me.nmDS1923Days.Size = New System.Drawing.Size(40, 20)
        Me.nmDS1923Days.TabIndex = 27
        '
        'btnDS1923EndMission
        '
        Me.btnDS1923EndMission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1923EndMission.Location = New System.Drawing.Point(392, 272)
        Me.btnDS1923EndMission.Name = "btnDS1923EndMission"
        Me.btnDS1923EndMission.Size = New System.Drawing.Size(120, 23)
        Me.btnDS1923EndMission.TabIndex = 26
        Me.btnDS1923EndMission.Text = "Stop Current Mission"
        '
        'btnDS1923StartMission
        '
        Me.btnDS1923StartMission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1923StartMission.Location = New System.Drawing.Point(520, 272)
        Me.btnDS1923StartMission.Name = "btnDS1923StartMission"
        Me.btnDS1923StartMission.Size = New System.Drawing.Size(88, 23)
        Me.btnDS1923StartMission.TabIndex = 25
        Me.btnDS1923StartMission.Text = "Start Mission"
        '
        'lblDS1923Head
        '
        Me.lblDS1923Head.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDS1923Head.Location = New System.Drawing.Point(0, 0)
        Me.lblDS1923Head.Name = "lblDS1923Head"
        Me.lblDS1923Head.Size = New System.Drawing.Size(368, 24)
        Me.lblDS1923Head.TabIndex = 18
        Me.lblDS1923Head.Text = "Hygrochron Mission Settings:"
        '
        'cbDS1923SyncTime
        '
        Me.cbDS1923SyncTime.Checked = True
        Me.cbDS1923SyncTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1923SyncTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923SyncTime.Location = New System.Drawing.Point(592, 56)
        Me.cbDS1923SyncTime.Name = "cbDS1923SyncTime"
        Me.cbDS1923SyncTime.Size = New System.Drawing.Size(16, 16)
        Me.cbDS1923SyncTime.TabIndex = 17
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(392, 32)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 16)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Enable Rollover:"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(536, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 16)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "Sample Rate:"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 16)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = "Mission Start Delay:"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(392, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 16)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "Set Time To PC Clock:"
        '
        'miExit
        '
        Me.miExit.Name = "miExit"
        Me.miExit.Size = New System.Drawing.Size(92, 22)
        Me.miExit.Text = "Exit"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = Global.PelriLio.My.Resources.Resources.HeaderDraveviaText
        Me.PictureBox2.Location = New System.Drawing.Point(705, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Padding = New System.Windows.Forms.Padding(5)
        Me.PictureBox2.Size = New System.Drawing.Size(298, 23)
        Me.PictureBox2.TabIndex = 36
        Me.PictureBox2.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        Me.Timer1.SynchronizingObject = Me
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "SBD"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "PelriLio Data Files (*.sbd)|*.sbd|Keyview Data Files (*.kvd)|*.kvd"
        '
        'miFile
        '
        Me.miFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miExit})
        Me.miFile.Name = "miFile"
        Me.miFile.Size = New System.Drawing.Size(37, 20)
        Me.miFile.Text = "File"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "SBD"
        Me.SaveFileDialog1.Filter = "PelriLio Data Files (*.sbd)|*.sbd"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackgroundImage = Global.PelriLio.My.Resources.Resources.RedButtonBG
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(841, 680)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(150, 32)
        Me.btnClose.TabIndex = 43
        Me.btnClose.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to close the application.")
        '
        'btnGo
        '
        Me.btnGo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnGo.BackgroundImage = Global.PelriLio.My.Resources.Resources.RedButtonBG
        Me.btnGo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGo.ForeColor = System.Drawing.Color.White
        Me.btnGo.Location = New System.Drawing.Point(454, 16)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(80, 32)
        Me.btnGo.TabIndex = 6
        Me.btnGo.Tag = ""
        Me.btnGo.Text = "Load Data"
        Me.ToolTip1.SetToolTip(Me.btnGo, "Click here to load the data from your selected iButton.")
        Me.btnGo.UseVisualStyleBackColor = False
        '
        'btnSaveMission
        '
        Me.btnSaveMission.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveMission.BackgroundImage = Global.PelriLio.My.Resources.Resources.BlueButtonBG
        Me.btnSaveMission.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveMission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveMission.ForeColor = System.Drawing.Color.White
        Me.btnSaveMission.Location = New System.Drawing.Point(373, 680)
        Me.btnSaveMission.Name = "btnSaveMission"
        Me.btnSaveMission.Size = New System.Drawing.Size(150, 32)
        Me.btnSaveMission.TabIndex = 44
        Me.btnSaveMission.Text = "Save Current Mission"
        Me.ToolTip1.SetToolTip(Me.btnSaveMission, "Click here to save the current mission data to a file.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.PelriLio.My.Resources.Resources.PelriLioMainLogo
        Me.PictureBox1.Location = New System.Drawing.Point(11, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(313, 94)
        Me.PictureBox1.TabIndex = 47
        Me.PictureBox1.TabStop = False
        '
        'picTopColourStrip
        '
        Me.picTopColourStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTopColourStrip.BackgroundImage = Global.PelriLio.My.Resources.Resources.TopColourStrip
        Me.picTopColourStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picTopColourStrip.Location = New System.Drawing.Point(-4, 21)
        Me.picTopColourStrip.Name = "picTopColourStrip"
        Me.picTopColourStrip.Size = New System.Drawing.Size(1007, 16)
        Me.picTopColourStrip.TabIndex = 37
        Me.picTopColourStrip.TabStop = False
        '
        'miCelsius
        '
        Me.miCelsius.Checked = True
        Me.miCelsius.CheckState = System.Windows.Forms.CheckState.Checked
        Me.miCelsius.Name = "miCelsius"
        Me.miCelsius.Size = New System.Drawing.Size(130, 22)
        Me.miCelsius.Text = "Celsius"
        '
        'miFahrenheit
        '
        Me.miFahrenheit.Name = "miFahrenheit"
        Me.miFahrenheit.Size = New System.Drawing.Size(130, 22)
        Me.miFahrenheit.Text = "Fahrenheit"
        '
        'btnLoadMission
        '
        Me.btnLoadMission.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadMission.BackgroundImage = Global.PelriLio.My.Resources.Resources.BlueButtonBG
        Me.btnLoadMission.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoadMission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadMission.ForeColor = System.Drawing.Color.White
        Me.btnLoadMission.Location = New System.Drawing.Point(529, 680)
        Me.btnLoadMission.Name = "btnLoadMission"
        Me.btnLoadMission.Size = New System.Drawing.Size(150, 32)
        Me.btnLoadMission.TabIndex = 45
        Me.btnLoadMission.Text = "Load Mission Data"
        Me.ToolTip1.SetToolTip(Me.btnLoadMission, "Click here to load previously saved mission data.")
        '
        'miSettings
        '
        Me.miSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miCelsius, Me.miFahrenheit})
        Me.miSettings.Name = "miSettings"
        Me.miSettings.Size = New System.Drawing.Size(61, 20)
        Me.miSettings.Text = "Settings"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnRefresh.BackgroundImage = Global.PelriLio.My.Resources.Resources.BlueButtonBG
        Me.btnRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.White
        Me.btnRefresh.Location = New System.Drawing.Point(540, 16)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(96, 32)
        Me.btnRefresh.TabIndex = 5
        Me.btnRefresh.Text = "Refresh List"
        Me.ToolTip1.SetToolTip(Me.btnRefresh, "Click here to refresh the list of iButtons currently plugged in.")
        '
        'cbButtons
        '
        Me.cbButtons.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cbButtons.FormattingEnabled = True
        Me.cbButtons.Location = New System.Drawing.Point(120, 22)
        Me.cbButtons.Name = "cbButtons"
        Me.cbButtons.Size = New System.Drawing.Size(236, 21)
        Me.cbButtons.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.cbButtons, "Click here to select your iButton.")
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Image = Global.PelriLio.My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(16, 672)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(48, 48)
        Me.btnHelp.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Click here to display the help file")
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnGraphDisplay
        '
        Me.btnGraphDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGraphDisplay.BackgroundImage = Global.PelriLio.My.Resources.Resources.BlueButtonBG
        Me.btnGraphDisplay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGraphDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGraphDisplay.ForeColor = System.Drawing.Color.White
        Me.btnGraphDisplay.Location = New System.Drawing.Point(685, 680)
        Me.btnGraphDisplay.Name = "btnGraphDisplay"
        Me.btnGraphDisplay.Size = New System.Drawing.Size(150, 32)
        Me.btnGraphDisplay.TabIndex = 46
        Me.btnGraphDisplay.Text = "Reports"
        Me.ToolTip1.SetToolTip(Me.btnGraphDisplay, "Click here to go to the reports page.")
        '
        'tpMissionControl
        '
        Me.tpMissionControl.BackColor = System.Drawing.Color.White
        Me.tpMissionControl.Controls.Add(Me.panDS1921)
        Me.tpMissionControl.Controls.Add(Me.panDS1923)
        Me.tpMissionControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpMissionControl.Location = New System.Drawing.Point(4, 22)
        Me.tpMissionControl.Name = "tpMissionControl"
        Me.tpMissionControl.Size = New System.Drawing.Size(638, 363)
        Me.tpMissionControl.TabIndex = 0
        Me.tpMissionControl.Text = "Mission Control"
        Me.ToolTip1.SetToolTip(Me.tpMissionControl, "Click here to view the mission control details.")
        Me.tpMissionControl.UseVisualStyleBackColor = True
        '
        'panDS1921
        '
        Me.panDS1921.Controls.Add(Me.GroupBox6)
        Me.panDS1921.Controls.Add(Me.GroupBox4)
        Me.panDS1921.Controls.Add(Me.txtDS1921Description)
        Me.panDS1921.Controls.Add(Me.txtDS1921Preset)
        Me.panDS1921.Controls.Add(Me.nmDS1921Minutes)
        Me.panDS1921.Controls.Add(Me.nmDS1921Hours)
        Me.panDS1921.Controls.Add(Me.nmDS1921Days)
        Me.panDS1921.Controls.Add(Me.btnDS1921EndMission)
        Me.panDS1921.Controls.Add(Me.btnDS1921StartMission)
        Me.panDS1921.Controls.Add(Me.Label42)
        Me.panDS1921.Controls.Add(Me.cbDS1921SyncTime)
        Me.panDS1921.Controls.Add(Me.Label43)
        Me.panDS1921.Controls.Add(Me.Label46)
        Me.panDS1921.Controls.Add(Me.Label47)
        Me.panDS1921.Controls.Add(Me.Label48)
        Me.panDS1921.Controls.Add(Me.Label34)
        Me.panDS1921.Controls.Add(Me.cbDS1921Presets)
        Me.panDS1921.Controls.Add(Me.btnDS1921LoadPreset)
        Me.panDS1921.Controls.Add(Me.Label52)
        Me.panDS1921.Controls.Add(Me.cbDS1921ClearMemory)
        Me.panDS1921.Controls.Add(Me.Label33)
        Me.panDS1921.Controls.Add(Me.btnDS1921SavePreset)
        Me.panDS1921.Controls.Add(Me.Label35)
        Me.panDS1921.Controls.Add(Me.Label25)
        Me.panDS1921.Controls.Add(Me.cbDS1921Rollover)
        Me.panDS1921.Controls.Add(Me.Label14)
        Me.panDS1921.Controls.Add(Me.nmDS1921SampleRate)
        Me.panDS1921.Controls.Add(Me.Label16)
        Me.panDS1921.Controls.Add(Me.Label17)
        Me.panDS1921.Controls.Add(Me.Label18)
        Me.panDS1921.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panDS1921.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panDS1921.Location = New System.Drawing.Point(0, 0)
        Me.panDS1921.Name = "panDS1921"
        Me.panDS1921.Size = New System.Drawing.Size(638, 363)
        Me.panDS1921.TabIndex = 0
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbDS1921LowTemp)
        Me.GroupBox6.Controls.Add(Me.nmDS1921LowTempSetting)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Location = New System.Drawing.Point(264, 128)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(248, 80)
        Me.GroupBox6.TabIndex = 94
        Me.GroupBox6.TabStop = False
        '
        'cbDS1921LowTemp
        '
        Me.cbDS1921LowTemp.Checked = True
        Me.cbDS1921LowTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1921LowTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1921LowTemp.Location = New System.Drawing.Point(192, 24)
        Me.cbDS1921LowTemp.Name = "cbDS1921LowTemp"
        Me.cbDS1921LowTemp.Size = New System.Drawing.Size(24, 24)
        Me.cbDS1921LowTemp.TabIndex = 76
        '
        'nmDS1921LowTempSetting
        '
        Me.nmDS1921LowTempSetting.DecimalPlaces = 1
        Me.nmDS1921LowTempSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1921LowTempSetting.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nmDS1921LowTempSetting.Location = New System.Drawing.Point(192, 48)
        Me.nmDS1921LowTempSetting.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.nmDS1921LowTempSetting.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nmDS1921LowTempSetting.Name = "nmDS1921LowTempSetting"
        Me.nmDS1921LowTempSetting.Size = New System.Drawing.Size(48, 20)
        Me.nmDS1921LowTempSetting.TabIndex = 74
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(8, 24)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(172, 16)
        Me.Label44.TabIndex = 48
        Me.Label44.Text = "Enable Low Temperature Alarm:"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(8, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(172, 16)
        Me.Label20.TabIndex = 78
        Me.Label20.Text = "Low Temperature Alarm Setting:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbDS1921HighTemp)
        Me.GroupBox4.Controls.Add(Me.nmDS1921HighTempSetting)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 128)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(248, 80)
        Me.GroupBox4.TabIndex = 93
        Me.GroupBox4.TabStop = False
        '
        'cbDS1921HighTemp
        '
        Me.cbDS1921HighTemp.Checked = True
        Me.cbDS1921HighTemp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1921HighTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1921HighTemp.Location = New System.Drawing.Point(184, 24)
        Me.cbDS1921HighTemp.Name = "cbDS1921HighTemp"
        Me.cbDS1921HighTemp.Size = New System.Drawing.Size(24, 24)
        Me.cbDS1921HighTemp.TabIndex = 75
        '
        'nmDS1921HighTempSetting
        '
        Me.nmDS1921HighTempSetting.DecimalPlaces = 1
        Me.nmDS1921HighTempSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1921HighTempSetting.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nmDS1921HighTempSetting.Location = New System.Drawing.Point(184, 48)
        Me.nmDS1921HighTempSetting.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.nmDS1921HighTempSetting.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nmDS1921HighTempSetting.Name = "nmDS1921HighTempSetting"
        Me.nmDS1921HighTempSetting.Size = New System.Drawing.Size(48, 20)
        Me.nmDS1921HighTempSetting.TabIndex = 73
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(8, 24)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(172, 16)
        Me.Label45.TabIndex = 47
        Me.Label45.Text = "Enable High Temperature Alarm:"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(172, 16)
        Me.Label19.TabIndex = 77
        Me.Label19.Text = "High Temperature Alarm Setting:"
        '
        'txtDS1921Description
        '
        Me.txtDS1921Description.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS1921Description.Location = New System.Drawing.Point(136, 52)
        Me.txtDS1921Description.Multiline = True
        Me.txtDS1921Description.Name = "txtDS1921Description"
        Me.txtDS1921Description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDS1921Description.Size = New System.Drawing.Size(216, 36)
        Me.txtDS1921Description.TabIndex = 92
        '
        'txtDS1921Preset
        '
        Me.txtDS1921Preset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDS1921Preset.Location = New System.Drawing.Point(120, 256)
        Me.txtDS1921Preset.Name = "txtDS1921Preset"
        Me.txtDS1921Preset.Size = New System.Drawing.Size(144, 20)
        Me.txtDS1921Preset.TabIndex = 80
        '
        'nmDS1921Minutes
        '
        Me.nmDS1921Minutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1921Minutes.Location = New System.Drawing.Point(296, 94)
        Me.nmDS1921Minutes.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nmDS1921Minutes.Name = "nmDS1921Minutes"
        Me.nmDS1921Minutes.Size = New System.Drawing.Size(40, 20)
        Me.nmDS1921Minutes.TabIndex = 62
        '
        'nmDS1921Hours
        '
        Me.nmDS1921Hours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1921Hours.Location = New System.Drawing.Point(216, 94)
        Me.nmDS1921Hours.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nmDS1921Hours.Name = "nmDS1921Hours"
        Me.nmDS1921Hours.Size = New System.Drawing.Size(40, 20)
        Me.nmDS1921Hours.TabIndex = 61
        '
        'nmDS1921Days
        '
        Me.nmDS1921Days.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1921Days.Location = New System.Drawing.Point(136, 94)
        Me.nmDS1921Days.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nmDS1921Days.Name = "nmDS1921Days"
        Me.nmDS1921Days.Size = New System.Drawing.Size(40, 20)
        Me.nmDS1921Days.TabIndex = 60
        '
        'btnDS1921EndMission
        '
        Me.btnDS1921EndMission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1921EndMission.Location = New System.Drawing.Point(376, 256)
        Me.btnDS1921EndMission.Name = "btnDS1921EndMission"
        Me.btnDS1921EndMission.Size = New System.Drawing.Size(120, 23)
        Me.btnDS1921EndMission.TabIndex = 59
        Me.btnDS1921EndMission.Text = "Stop Current Mission"
        Me.ToolTip1.SetToolTip(Me.btnDS1921EndMission, "Click here to stop recording data on the current mission.")
        '
        'btnDS1921StartMission
        '
        Me.btnDS1921StartMission.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1921StartMission.Location = New System.Drawing.Point(520, 256)
        Me.btnDS1921StartMission.Name = "btnDS1921StartMission"
        Me.btnDS1921StartMission.Size = New System.Drawing.Size(88, 23)
        Me.btnDS1921StartMission.TabIndex = 58
        Me.btnDS1921StartMission.Text = "Start Mission"
        Me.ToolTip1.SetToolTip(Me.btnDS1921StartMission, "Click here to begin recording data on the current mission.")
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(8, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(248, 23)
        Me.Label42.TabIndex = 51
        Me.Label42.Text = "Thermochron Mission Settings:"
        '
        'cbDS1921SyncTime
        '
        Me.cbDS1921SyncTime.Checked = True
        Me.cbDS1921SyncTime.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1921SyncTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1921SyncTime.Location = New System.Drawing.Point(584, 72)
        Me.cbDS1921SyncTime.Name = "cbDS1921SyncTime"
        Me.cbDS1921SyncTime.Size = New System.Drawing.Size(24, 24)
        Me.cbDS1921SyncTime.TabIndex = 50
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(368, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(104, 16)
        Me.Label43.TabIndex = 49
        Me.Label43.Text = "Enable Rollover:"
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(520, 120)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(88, 16)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "Sample Rate:"
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(8, 96)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(112, 16)
        Me.Label47.TabIndex = 45
        Me.Label47.Text = "Mission Start Delay:"
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(368, 72)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(124, 16)
        Me.Label48.TabIndex = 44
        Me.Label48.Text = "Set Time To PC Clock:"
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 24)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(120, 16)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Preset Mission Setups:"
        '
        'cbDS1921Presets
        '
        Me.cbDS1921Presets.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1921Presets.Location = New System.Drawing.Point(136, 24)
        Me.cbDS1921Presets.Name = "cbDS1921Presets"
        Me.cbDS1921Presets.Size = New System.Drawing.Size(152, 21)
        Me.cbDS1921Presets.TabIndex = 3
        Me.cbDS1921Presets.Text = "<Select Preset>"
        '
        'btnDS1921LoadPreset
        '
        Me.btnDS1921LoadPreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1921LoadPreset.Location = New System.Drawing.Point(296, 24)
        Me.btnDS1921LoadPreset.Name = "btnDS1921LoadPreset"
        Me.btnDS1921LoadPreset.Size = New System.Drawing.Size(56, 23)
        Me.btnDS1921LoadPreset.TabIndex = 4
        Me.btnDS1921LoadPreset.Text = "Load"
        Me.ToolTip1.SetToolTip(Me.btnDS1921LoadPreset, "Click here to load the selected mission preset.")
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(8, 52)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(112, 16)
        Me.Label52.TabIndex = 91
        Me.Label52.Text = "Mission Description:"
        '
        'cbDS1921ClearMemory
        '
        Me.cbDS1921ClearMemory.Checked = True
        Me.cbDS1921ClearMemory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1921ClearMemory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1921ClearMemory.Location = New System.Drawing.Point(584, 24)
        Me.cbDS1921ClearMemory.Name = "cbDS1921ClearMemory"
        Me.cbDS1921ClearMemory.Size = New System.Drawing.Size(24, 24)
        Me.cbDS1921ClearMemory.TabIndex = 84
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(368, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(156, 16)
        Me.Label33.TabIndex = 83
        Me.Label33.Text = "Clear Previous Mission Data:"
        '
        'btnDS1921SavePreset
        '
        Me.btnDS1921SavePreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDS1921SavePreset.Location = New System.Drawing.Point(280, 256)
        Me.btnDS1921SavePreset.Name = "btnDS1921SavePreset"
        Me.btnDS1921SavePreset.Size = New System.Drawing.Size(80, 23)
        Me.btnDS1921SavePreset.TabIndex = 82
        Me.btnDS1921SavePreset.Text = "Save Preset"
        Me.ToolTip1.SetToolTip(Me.btnDS1921SavePreset, "Click here to save the currently configured preset.")
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(8, 256)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(104, 16)
        Me.Label35.TabIndex = 81
        Me.Label35.Text = "Preset Description:"
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(8, 240)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(192, 16)
        Me.Label25.TabIndex = 79
        Me.Label25.Text = "Save Current Settings As A Preset:"
        '
        'cbDS1921Rollover
        '
        Me.cbDS1921Rollover.Checked = True
        Me.cbDS1921Rollover.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDS1921Rollover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1921Rollover.Location = New System.Drawing.Point(584, 48)
        Me.cbDS1921Rollover.Name = "cbDS1921Rollover"
        Me.cbDS1921Rollover.Size = New System.Drawing.Size(16, 24)
        Me.cbDS1921Rollover.TabIndex = 68
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(520, 176)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 16)
        Me.Label14.TabIndex = 67
        Me.Label14.Text = "Minute(s)"
        '
        'nmDS1921SampleRate
        '
        Me.nmDS1921SampleRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1921SampleRate.Location = New System.Drawing.Point(520, 144)
        Me.nmDS1921SampleRate.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nmDS1921SampleRate.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmDS1921SampleRate.Name = "nmDS1921SampleRate"
        Me.nmDS1921SampleRate.Size = New System.Drawing.Size(56, 20)
        Me.nmDS1921SampleRate.TabIndex = 66
        Me.nmDS1921SampleRate.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(336, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 16)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "Mins"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(256, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 16)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "Hours"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(176, 94)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 16)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "Days"
        '
        'panDS1923
        '
        Me.panDS1923.Controls.Add(Me.Label31)
        Me.panDS1923.Controls.Add(Me.Label57)
        Me.panDS1923.Controls.Add(Me.txtDS1923Description)
        Me.panDS1923.Controls.Add(Me.Label51)
        Me.panDS1923.Controls.Add(Me.cbDS1923ClearMemory)
        Me.panDS1923.Controls.Add(Me.Label49)
        Me.panDS1923.Controls.Add(Me.btnDS1923SavePreset)
        Me.panDS1923.Controls.Add(Me.Label29)
        Me.panDS1923.Controls.Add(Me.txtDS1923Preset)
        Me.panDS1923.Controls.Add(Me.Label41)
        Me.panDS1923.Controls.Add(Me.cbDS1923Presets)
        Me.panDS1923.Controls.Add(Me.btnDS1923PresetLoad)
        Me.panDS1923.Controls.Add(Me.cbDS1923Rollover)
        Me.panDS1923.Controls.Add(Me.Label39)
        Me.panDS1923.Controls.Add(Me.nmDS1923SampleRate)
        Me.panDS1923.Controls.Add(Me.Label38)
        Me.panDS1923.Controls.Add(Me.Label37)
        Me.panDS1923.Controls.Add(Me.Label36)
        Me.panDS1923.Controls.Add(Me.nmDS1923Minutes)
        Me.panDS1923.Controls.Add(Me.nmDS1923Hours)
        Me.panDS1923.Controls.Add(Me.nmDS1923Days)
        Me.panDS1923.Controls.Add(Me.btnDS1923EndMission)
        Me.panDS1923.Controls.Add(Me.btnDS1923StartMission)
        Me.panDS1923.Controls.Add(Me.lblDS1923Head)
        Me.panDS1923.Controls.Add(Me.cbDS1923SyncTime)
        Me.panDS1923.Controls.Add(Me.Label24)
        Me.panDS1923.Controls.Add(Me.Label27)
        Me.panDS1923.Controls.Add(Me.Label28)
        Me.panDS1923.Controls.Add(Me.Label30)
        Me.panDS1923.Controls.Add(Me.GroupBox2)
        Me.panDS1923.Controls.Add(Me.gbMissionHumidity)
        Me.panDS1923.Controls.Add(Me.cbDS1923StartOnTemp)
        Me.panDS1923.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panDS1923.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panDS1923.Location = New System.Drawing.Point(0, 0)
        Me.panDS1923.Name = "panDS1923"
        Me.panDS1923.Size = New System.Drawing.Size(638, 363)
        Me.panDS1923.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nmDS1923LowTempSetting)
        Me.GroupBox2.Controls.Add(Me.cbDS1923LowTemp)
        Me.GroupBox2.Controls.Add(Me.nmDS1923HighTempSetting)
        Me.GroupBox2.Controls.Add(Me.cbDS1923HighTemp)
        Me.GroupBox2.Controls.Add(Me.cbDS1923TempResolution)
        Me.GroupBox2.Controls.Add(Me.cbDS1923EnableTemp)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(256, 112)
        Me.GroupBox2.TabIndex = 48
        Me.GroupBox2.TabStop = False
        '
        'nmDS1923LowTempSetting
        '
        Me.nmDS1923LowTempSetting.DecimalPlaces = 1
        Me.nmDS1923LowTempSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923LowTempSetting.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nmDS1923LowTempSetting.Location = New System.Drawing.Point(200, 56)
        Me.nmDS1923LowTempSetting.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.nmDS1923LowTempSetting.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nmDS1923LowTempSetting.Name = "nmDS1923LowTempSetting"
        Me.nmDS1923LowTempSetting.Size = New System.Drawing.Size(48, 20)
        Me.nmDS1923LowTempSetting.TabIndex = 53
        '
        'cbDS1923LowTemp
        '
        Me.cbDS1923LowTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923LowTemp.Location = New System.Drawing.Point(8, 56)
        Me.cbDS1923LowTemp.Name = "cbDS1923LowTemp"
        Me.cbDS1923LowTemp.Size = New System.Drawing.Size(192, 16)
        Me.cbDS1923LowTemp.TabIndex = 57
        Me.cbDS1923LowTemp.Text = "Enable Low Temperature Alarm:"
        '
        'nmDS1923HighTempSetting
        '
        Me.nmDS1923HighTempSetting.DecimalPlaces = 1
        Me.nmDS1923HighTempSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923HighTempSetting.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nmDS1923HighTempSetting.Location = New System.Drawing.Point(200, 32)
        Me.nmDS1923HighTempSetting.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.nmDS1923HighTempSetting.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nmDS1923HighTempSetting.Name = "nmDS1923HighTempSetting"
        Me.nmDS1923HighTempSetting.Size = New System.Drawing.Size(48, 20)
        Me.nmDS1923HighTempSetting.TabIndex = 52
        '
        'cbDS1923HighTemp
        '
        Me.cbDS1923HighTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923HighTemp.Location = New System.Drawing.Point(8, 32)
        Me.cbDS1923HighTemp.Name = "cbDS1923HighTemp"
        Me.cbDS1923HighTemp.Size = New System.Drawing.Size(192, 16)
        Me.cbDS1923HighTemp.TabIndex = 56
        Me.cbDS1923HighTemp.Text = "Enable High Temperature Alarm:"
        '
        'cbDS1923TempResolution
        '
        Me.cbDS1923TempResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923TempResolution.Items.AddRange(New Object() {"Low", "High"})
        Me.cbDS1923TempResolution.Location = New System.Drawing.Point(160, 80)
        Me.cbDS1923TempResolution.Name = "cbDS1923TempResolution"
        Me.cbDS1923TempResolution.Size = New System.Drawing.Size(88, 21)
        Me.cbDS1923TempResolution.TabIndex = 55
        Me.cbDS1923TempResolution.Text = "<Select>"
        '
        'cbDS1923EnableTemp
        '
        Me.cbDS1923EnableTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923EnableTemp.Location = New System.Drawing.Point(8, 8)
        Me.cbDS1923EnableTemp.Name = "cbDS1923EnableTemp"
        Me.cbDS1923EnableTemp.Size = New System.Drawing.Size(184, 24)
        Me.cbDS1923EnableTemp.TabIndex = 50
        Me.cbDS1923EnableTemp.Text = "Enable Temperature Sampling"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 80)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(136, 16)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "Temperature Resolution:"
        '
        'gbMissionHumidity
        '
        Me.gbMissionHumidity.Controls.Add(Me.cbDS1923LowHumid)
        Me.gbMissionHumidity.Controls.Add(Me.cbDS1923HighHumid)
        Me.gbMissionHumidity.Controls.Add(Me.cbDS1923HumidResolution)
        Me.gbMissionHumidity.Controls.Add(Me.Label50)
        Me.gbMissionHumidity.Controls.Add(Me.nmDS1923LowHumidSetting)
        Me.gbMissionHumidity.Controls.Add(Me.nmDS1923HighHumidSetting)
        Me.gbMissionHumidity.Controls.Add(Me.cbDS1923EnableHumid)
        Me.gbMissionHumidity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMissionHumidity.Location = New System.Drawing.Point(272, 136)
        Me.gbMissionHumidity.Name = "gbMissionHumidity"
        Me.gbMissionHumidity.Size = New System.Drawing.Size(256, 112)
        Me.gbMissionHumidity.TabIndex = 49
        Me.gbMissionHumidity.TabStop = False
        '
        'cbDS1923LowHumid
        '
        Me.cbDS1923LowHumid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923LowHumid.Location = New System.Drawing.Point(8, 56)
        Me.cbDS1923LowHumid.Name = "cbDS1923LowHumid"
        Me.cbDS1923LowHumid.Size = New System.Drawing.Size(168, 16)
        Me.cbDS1923LowHumid.TabIndex = 59
        Me.cbDS1923LowHumid.Text = "Enable Low Humidity Alarm:"
        '
        'cbDS1923HighHumid
        '
        Me.cbDS1923HighHumid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923HighHumid.Location = New System.Drawing.Point(8, 32)
        Me.cbDS1923HighHumid.Name = "cbDS1923HighHumid"
        Me.cbDS1923HighHumid.Size = New System.Drawing.Size(168, 16)
        Me.cbDS1923HighHumid.TabIndex = 58
        Me.cbDS1923HighHumid.Text = "Enable High Humidity Alarm:"
        '
        'cbDS1923HumidResolution
        '
        Me.cbDS1923HumidResolution.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923HumidResolution.Items.AddRange(New Object() {"Low", "High"})
        Me.cbDS1923HumidResolution.Location = New System.Drawing.Point(160, 80)
        Me.cbDS1923HumidResolution.Name = "cbDS1923HumidResolution"
        Me.cbDS1923HumidResolution.Size = New System.Drawing.Size(88, 21)
        Me.cbDS1923HumidResolution.TabIndex = 57
        Me.cbDS1923HumidResolution.Text = "<Select>"
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(8, 80)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(120, 16)
        Me.Label50.TabIndex = 56
        Me.Label50.Text = "Humidity Resolution:"
        '
        'nmDS1923LowHumidSetting
        '
        Me.nmDS1923LowHumidSetting.DecimalPlaces = 1
        Me.nmDS1923LowHumidSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923LowHumidSetting.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nmDS1923LowHumidSetting.Location = New System.Drawing.Point(200, 56)
        Me.nmDS1923LowHumidSetting.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nmDS1923LowHumidSetting.Name = "nmDS1923LowHumidSetting"
        Me.nmDS1923LowHumidSetting.Size = New System.Drawing.Size(48, 20)
        Me.nmDS1923LowHumidSetting.TabIndex = 55
        '
        'nmDS1923HighHumidSetting
        '
        Me.nmDS1923HighHumidSetting.DecimalPlaces = 1
        Me.nmDS1923HighHumidSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmDS1923HighHumidSetting.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nmDS1923HighHumidSetting.Location = New System.Drawing.Point(200, 32)
        Me.nmDS1923HighHumidSetting.Minimum = New Decimal(New Integer() {50, 0, 0, -2147483648})
        Me.nmDS1923HighHumidSetting.Name = "nmDS1923HighHumidSetting"
        Me.nmDS1923HighHumidSetting.Size = New System.Drawing.Size(48, 20)
        Me.nmDS1923HighHumidSetting.TabIndex = 54
        '
        'cbDS1923EnableHumid
        '
        Me.cbDS1923EnableHumid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923EnableHumid.Location = New System.Drawing.Point(8, 8)
        Me.cbDS1923EnableHumid.Name = "cbDS1923EnableHumid"
        Me.cbDS1923EnableHumid.Size = New System.Drawing.Size(160, 24)
        Me.cbDS1923EnableHumid.TabIndex = 52
        Me.cbDS1923EnableHumid.Text = "Enable Humidity Sampling"
        '
        'cbDS1923StartOnTemp
        '
        Me.cbDS1923StartOnTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDS1923StartOnTemp.Location = New System.Drawing.Point(592, 80)
        Me.cbDS1923StartOnTemp.Name = "cbDS1923StartOnTemp"
        Me.cbDS1923StartOnTemp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cbDS1923StartOnTemp.Size = New System.Drawing.Size(16, 16)
        Me.cbDS1923StartOnTemp.TabIndex = 51
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnGo)
        Me.GroupBox1.Controls.Add(Me.lblButton)
        Me.GroupBox1.Controls.Add(Me.btnRefresh)
        Me.GroupBox1.Controls.Add(Me.cbButtons)
        Me.GroupBox1.Controls.Add(Me.OsProgressBar1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(343, 55)
        Me.GroupBox1.MinimumSize = New System.Drawing.Size(646, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(646, 56)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Button List"
        '
        'lblButton
        '
        Me.lblButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblButton.ForeColor = System.Drawing.Color.White
        Me.lblButton.Location = New System.Drawing.Point(8, 26)
        Me.lblButton.Name = "lblButton"
        Me.lblButton.Size = New System.Drawing.Size(112, 16)
        Me.lblButton.TabIndex = 4
        Me.lblButton.Text = "Select Active Button:"
        '
        'OsProgressBar1
        '
        Me.OsProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OsProgressBar1.AutoProgress = True
        Me.OsProgressBar1.AutoProgressSpeed = CType(200, Byte)
        Me.OsProgressBar1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.OsProgressBar1.IndicatorColor = System.Drawing.Color.ForestGreen
        Me.OsProgressBar1.Location = New System.Drawing.Point(120, 22)
        Me.OsProgressBar1.Name = "OsProgressBar1"
        Me.OsProgressBar1.Position = 7
        Me.OsProgressBar1.Size = New System.Drawing.Size(236, 20)
        Me.OsProgressBar1.TabIndex = 9
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "NewDataSet"
        Me.DataSet1.Locale = New System.Globalization.CultureInfo("en-ZA")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miFile, Me.miSettings, Me.miHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(999, 24)
        Me.MenuStrip1.TabIndex = 41
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'miHelp
        '
        Me.miHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miAbout, Me.miRegister, Me.miContents, Me.CheckForUpdatesToolStripMenuItem})
        Me.miHelp.Name = "miHelp"
        Me.miHelp.Size = New System.Drawing.Size(44, 20)
        Me.miHelp.Text = "Help"
        '
        'miAbout
        '
        Me.miAbout.Name = "miAbout"
        Me.miAbout.Size = New System.Drawing.Size(170, 22)
        Me.miAbout.Text = "About"
        '
        'miRegister
        '
        Me.miRegister.Name = "miRegister"
        Me.miRegister.Size = New System.Drawing.Size(170, 22)
        Me.miRegister.Text = "Register"
        '
        'miContents
        '
        Me.miContents.Name = "miContents"
        Me.miContents.Size = New System.Drawing.Size(170, 22)
        Me.miContents.Text = "Contents"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Panel2.Controls.Add(Me.gbHelp)
        Me.Panel2.Controls.Add(Me.tabMain)
        Me.Panel2.Controls.Add(Me.gbButton)
        Me.Panel2.Location = New System.Drawing.Point(4, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(999, 517)
        Me.Panel2.TabIndex = 39
        '
        'gbHelp
        '
        Me.gbHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbHelp.Controls.Add(Me.panHelp)
        Me.gbHelp.Location = New System.Drawing.Point(52, 331)
        Me.gbHelp.MinimumSize = New System.Drawing.Size(267, 165)
        Me.gbHelp.Name = "gbHelp"
        Me.gbHelp.Size = New System.Drawing.Size(267, 165)
        Me.gbHelp.TabIndex = 29
        Me.gbHelp.TabStop = False
        Me.gbHelp.Text = "Help"
        '
        'panHelp
        '
        Me.panHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panHelp.AutoScroll = True
        Me.panHelp.BackColor = System.Drawing.SystemColors.Info
        Me.panHelp.Controls.Add(Me.lblHelp)
        Me.panHelp.Location = New System.Drawing.Point(6, 12)
        Me.panHelp.Name = "panHelp"
        Me.panHelp.Size = New System.Drawing.Size(255, 148)
        Me.panHelp.TabIndex = 0
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = True
        Me.lblHelp.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblHelp.Location = New System.Drawing.Point(3, 4)
        Me.lblHelp.MaximumSize = New System.Drawing.Size(200, 0)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(0, 13)
        Me.lblHelp.TabIndex = 0
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.tpMissionControl)
        Me.tabMain.Controls.Add(Me.tpTemperature)
        Me.tabMain.Controls.Add(Me.tpHumidity)
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(339, 107)
        Me.tabMain.MinimumSize = New System.Drawing.Size(646, 389)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(646, 389)
        Me.tabMain.TabIndex = 27
        '
        'gbButton
        '
        Me.gbButton.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.gbButton.Controls.Add(Me.lblCustomDesc)
        Me.gbButton.Controls.Add(Me.Label56)
        Me.gbButton.Controls.Add(Me.lblMissionStarted)
        Me.gbButton.Controls.Add(Me.lblMissionStatus)
        Me.gbButton.Controls.Add(Me.Label13)
        Me.gbButton.Controls.Add(Me.Label6)
        Me.gbButton.Controls.Add(Me.lblTempRange)
        Me.gbButton.Controls.Add(Me.Label4)
        Me.gbButton.Controls.Add(Me.lblButtonClock)
        Me.gbButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbButton.ForeColor = System.Drawing.Color.White
        Me.gbButton.Location = New System.Drawing.Point(339, 4)
        Me.gbButton.MinimumSize = New System.Drawing.Size(646, 94)
        Me.gbButton.Name = "gbButton"
        Me.gbButton.Size = New System.Drawing.Size(646, 94)
        Me.gbButton.TabIndex = 26
        Me.gbButton.TabStop = False
        Me.gbButton.Text = "Button Details"
        '
        'lblCustomDesc
        '
        Me.lblCustomDesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCustomDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomDesc.ForeColor = System.Drawing.Color.Black
        Me.lblCustomDesc.Location = New System.Drawing.Point(363, 32)
        Me.lblCustomDesc.Name = "lblCustomDesc"
        Me.lblCustomDesc.Size = New System.Drawing.Size(260, 53)
        Me.lblCustomDesc.TabIndex = 20
        '
        'Label56
        '
        Me.Label56.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(363, 16)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(72, 16)
        Me.Label56.TabIndex = 21
        Me.Label56.Text = "Description:"
        '
        'lblMissionStarted
        '
        Me.lblMissionStarted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissionStarted.ForeColor = System.Drawing.Color.Black
        Me.lblMissionStarted.Location = New System.Drawing.Point(148, 46)
        Me.lblMissionStarted.Name = "lblMissionStarted"
        Me.lblMissionStarted.Size = New System.Drawing.Size(205, 16)
        Me.lblMissionStarted.TabIndex = 13
        '
        'lblMissionStatus
        '
        Me.lblMissionStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMissionStatus.ForeColor = System.Drawing.Color.Black
        Me.lblMissionStatus.Location = New System.Drawing.Point(87, 46)
        Me.lblMissionStatus.Name = "lblMissionStatus"
        Me.lblMissionStatus.Size = New System.Drawing.Size(64, 16)
        Me.lblMissionStatus.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 16)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Mission Status:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(163, 16)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Measurable Temperature Range:"
        '
        'lblTempRange
        '
        Me.lblTempRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempRange.ForeColor = System.Drawing.Color.Black
        Me.lblTempRange.Location = New System.Drawing.Point(176, 69)
        Me.lblTempRange.Name = "lblTempRange"
        Me.lblTempRange.Size = New System.Drawing.Size(179, 16)
        Me.lblTempRange.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Button Clock:"
        '
        'lblButtonClock
        '
        Me.lblButtonClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblButtonClock.ForeColor = System.Drawing.Color.Black
        Me.lblButtonClock.Location = New System.Drawing.Point(83, 24)
        Me.lblButtonClock.Name = "lblButtonClock"
        Me.lblButtonClock.Size = New System.Drawing.Size(144, 16)
        Me.lblButtonClock.TabIndex = 1
        '
        'picDevelopedBy
        '
        Me.picDevelopedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDevelopedBy.Image = Global.PelriLio.My.Resources.Resources.HeaderDraveviaText
        Me.picDevelopedBy.Location = New System.Drawing.Point(-1605, 111)
        Me.picDevelopedBy.Name = "picDevelopedBy"
        Me.picDevelopedBy.Padding = New System.Windows.Forms.Padding(5)
        Me.picDevelopedBy.Size = New System.Drawing.Size(298, 23)
        Me.picDevelopedBy.TabIndex = 37
        Me.picDevelopedBy.TabStop = False
        '
        'panContent
        '
        Me.panContent.Controls.Add(Me.Panel1)
        Me.panContent.Controls.Add(Me.picDevelopedBy)
        Me.panContent.Location = New System.Drawing.Point(0, 0)
        Me.panContent.Name = "panContent"
        Me.panContent.Size = New System.Drawing.Size(999, 742)
        Me.panContent.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnHelp)
        Me.Panel1.Controls.Add(Me.btnLoadMission)
        Me.Panel1.Controls.Add(Me.btnGraphDisplay)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.btnSaveMission)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.picTopColourStrip)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(999, 742)
        Me.Panel1.TabIndex = 38
        '
        'MainFormDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 704)
        Me.Controls.Add(Me.panContent)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainFormDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelriLio"
        Me.Panel3.ResumeLayout(False)
        Me.panHumiditySamples.ResumeLayout(False)
        Me.gbTempAlarm.ResumeLayout(False)
        Me.panTempSamples.ResumeLayout(False)
        Me.panLifeTimeSamples.ResumeLayout(False)
        Me.gbHumidityAlarm.ResumeLayout(False)
        CType(Me.nmDS1923SampleRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panHumidity.ResumeLayout(False)
        Me.tpHumidity.ResumeLayout(False)
        Me.tpTemperature.ResumeLayout(False)
        Me.panTemperature.ResumeLayout(False)
        Me.panHistogram.ResumeLayout(False)
        CType(Me.nmDS1923Minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1923Hours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1923Days, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Timer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopColourStrip, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpMissionControl.ResumeLayout(False)
        Me.panDS1921.ResumeLayout(False)
        Me.panDS1921.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nmDS1921LowTempSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nmDS1921HighTempSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1921Minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1921Hours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1921Days, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1921SampleRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panDS1923.ResumeLayout(False)
        Me.panDS1923.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nmDS1923LowTempSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1923HighTempSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMissionHumidity.ResumeLayout(False)
        CType(Me.nmDS1923LowHumidSetting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmDS1923HighHumidSetting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.gbHelp.ResumeLayout(False)
        Me.panHelp.ResumeLayout(False)
        Me.panHelp.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.gbButton.ResumeLayout(False)
        CType(Me.picDevelopedBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panContent.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
