<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFormDesign
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtDS1923Description As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cbDS1923ClearMemory As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents btnDS1923SavePreset As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtDS1923Preset As System.Windows.Forms.TextBox
    Friend WithEvents cbDS1923Presets As System.Windows.Forms.ComboBox
    Friend WithEvents btnDS1923PresetLoad As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents panHumiditySamples As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblHumidAverage As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents lblHumidMax As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents lblHumidMin As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents lblHumidMissionSamples As System.Windows.Forms.Label
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents lblSUTA As System.Windows.Forms.Label
    Friend WithEvents gbTempAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblTempAlarmSet As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblLowTempAlarm As System.Windows.Forms.Label
    Friend WithEvents lblHighTempAlarm As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panTempSamples As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblTempAverage As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents lblTempMax As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblTempMin As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblTempMissionSamples As System.Windows.Forms.Label
    Friend WithEvents panLifeTimeSamples As System.Windows.Forms.GroupBox
    Friend WithEvents lblLifeTimeSamples As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents gbHumidityAlarm As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblHumidityAlarmSet As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblLowHumidityAlarm As System.Windows.Forms.Label
    Friend WithEvents lblHighHumidityAlarm As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cbDS1923Rollover As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents psHumidity As NPlot.Windows.PlotSurface2D
    Friend WithEvents nmDS1923SampleRate As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHumiditySampleRate As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents panHumidity As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbHumidityAlarm As System.Windows.Forms.ListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbHumidityLog As System.Windows.Forms.ListBox
    Friend WithEvents btnSwitch As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tpHumidity As System.Windows.Forms.TabPage
    Friend WithEvents tpTemperature As System.Windows.Forms.TabPage
    Friend WithEvents psTemp As NPlot.Windows.PlotSurface2D
    Friend WithEvents psHist As NPlot.Windows.PlotSurface2D
    Friend WithEvents lblSampleRate As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbAlarms As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbTempLog As System.Windows.Forms.ListBox
    Friend WithEvents panTemperature As System.Windows.Forms.Panel
    Friend WithEvents panHistogram As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbHistogram As System.Windows.Forms.ListBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents nmDS1923Minutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmDS1923Hours As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmDS1923Days As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnDS1923EndMission As System.Windows.Forms.Button
    Friend WithEvents btnDS1923StartMission As System.Windows.Forms.Button
    Friend WithEvents lblDS1923Head As System.Windows.Forms.Label
    Friend WithEvents cbDS1923SyncTime As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents miExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Timers.Timer
    Friend WithEvents panContent As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnLoadMission As System.Windows.Forms.Button
    Friend WithEvents btnGraphDisplay As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSaveMission As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents picTopColourStrip As PictureBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btnGo As Button
    Friend WithEvents lblButton As Label
    Friend WithEvents btnRefresh As Button
    Friend WithEvents cbButtons As ComboBox
    Friend WithEvents OsProgressBar1 As OSProgress.OSProgressBar
    Public iButton As New iButton()
    Private adapter As com.dalsemi.onewire.adapter.DSPortAdapter
    Private appCommon As New Common()
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents miFile As ToolStripMenuItem
    Friend WithEvents miSettings As ToolStripMenuItem
    Friend WithEvents miCelsius As ToolStripMenuItem
    Friend WithEvents miFahrenheit As ToolStripMenuItem
    Friend WithEvents miHelp As ToolStripMenuItem
    Friend WithEvents miAbout As ToolStripMenuItem
    Friend WithEvents miRegister As ToolStripMenuItem
    Friend WithEvents miContents As ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Public Shared DongleId As String
    Friend WithEvents Panel2 As Panel
    Friend WithEvents gbHelp As GroupBox
    Friend WithEvents panHelp As Panel
    Friend WithEvents lblHelp As Label
    Friend WithEvents tabMain As TabControl
    Friend WithEvents tpMissionControl As TabPage
    Friend WithEvents panDS1921 As Panel
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents cbDS1921LowTemp As CheckBox
    Friend WithEvents nmDS1921LowTempSetting As NumericUpDown
    Friend WithEvents Label44 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents cbDS1921HighTemp As CheckBox
    Friend WithEvents nmDS1921HighTempSetting As NumericUpDown
    Friend WithEvents Label45 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents txtDS1921Description As TextBox
    Friend WithEvents txtDS1921Preset As TextBox
    Friend WithEvents nmDS1921Minutes As NumericUpDown
    Friend WithEvents nmDS1921Hours As NumericUpDown
    Friend WithEvents nmDS1921Days As NumericUpDown
    Friend WithEvents btnDS1921EndMission As Button
    Friend WithEvents btnDS1921StartMission As Button
    Friend WithEvents Label42 As Label
    Friend WithEvents cbDS1921SyncTime As CheckBox
    Friend WithEvents Label43 As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents cbDS1921Presets As ComboBox
    Friend WithEvents btnDS1921LoadPreset As Button
    Friend WithEvents Label52 As Label
    Friend WithEvents cbDS1921ClearMemory As CheckBox
    Friend WithEvents Label33 As Label
    Friend WithEvents btnDS1921SavePreset As Button
    Friend WithEvents Label35 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents cbDS1921Rollover As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents nmDS1921SampleRate As NumericUpDown
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents panDS1923 As Panel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents nmDS1923LowTempSetting As NumericUpDown
    Friend WithEvents cbDS1923LowTemp As CheckBox
    Friend WithEvents nmDS1923HighTempSetting As NumericUpDown
    Friend WithEvents cbDS1923HighTemp As CheckBox
    Friend WithEvents cbDS1923TempResolution As ComboBox
    Friend WithEvents cbDS1923EnableTemp As CheckBox
    Friend WithEvents Label32 As Label
    Friend WithEvents gbMissionHumidity As GroupBox
    Friend WithEvents cbDS1923LowHumid As CheckBox
    Friend WithEvents cbDS1923HighHumid As CheckBox
    Friend WithEvents cbDS1923HumidResolution As ComboBox
    Friend WithEvents Label50 As Label
    Friend WithEvents nmDS1923LowHumidSetting As NumericUpDown
    Friend WithEvents nmDS1923HighHumidSetting As NumericUpDown
    Friend WithEvents cbDS1923EnableHumid As CheckBox
    Friend WithEvents cbDS1923StartOnTemp As CheckBox
    Friend WithEvents gbButton As GroupBox
    Friend WithEvents lblCustomDesc As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents lblMissionStarted As Label
    Friend WithEvents lblMissionStatus As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblTempRange As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblButtonClock As Label
    Friend WithEvents picDevelopedBy As PictureBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents DataView1 As DataView
    Friend WithEvents DataSet1 As DataSet
End Class
