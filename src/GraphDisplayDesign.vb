' Declares the controls and shared state of a Windows Forms window that combines a Nevron chart
' control, two data grids, colour and option controls, and PerpetuumSoft report and PDF export
' components. The public fields hold the loaded datasets and which one is selected, so code
' elsewhere in the class can read and change them. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before handing off to the base
' form.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Common.commonStuff
Imports System.Xml.XPath
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.Components
Imports System.Runtime.InteropServices
Imports PerpetuumSoft.Reporting.Core
Imports PerpetuumSoft.Reporting.Documents

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form
    'Graph class Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is declared WithEvents, so any handler in this class with a Handles
    ''' clause on it stays bound to whatever control the field currently refers to; assigning a new
    ''' control to the field moves the handlers with it.
    ''' </summary>
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picTopColourStrip As System.Windows.Forms.PictureBox
    Friend WithEvents picDevelopedBy As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnHumidAlarmColorMax As System.Windows.Forms.Button
    Friend WithEvents btnTempAlarmColorMax As System.Windows.Forms.Button
    Friend WithEvents btnHumidAverageColor As System.Windows.Forms.Button
    Friend WithEvents btnTempAverageColor As System.Windows.Forms.Button
    Friend WithEvents btnHumidAlarmColor As System.Windows.Forms.Button
    Friend WithEvents btnTempAlarmColor As System.Windows.Forms.Button
    Friend WithEvents cbHumidAverage As System.Windows.Forms.CheckBox
    Friend WithEvents cbTempAverage As System.Windows.Forms.CheckBox
    Friend WithEvents cbHumidAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents btnHistColor As System.Windows.Forms.Button
    Friend WithEvents btnHumidColor As System.Windows.Forms.Button
    Friend WithEvents cbTempAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents btnTempColor As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbGraphData As System.Windows.Forms.ComboBox
    Friend WithEvents cbTemperature As System.Windows.Forms.CheckBox
    Friend WithEvents cbHumidity As System.Windows.Forms.CheckBox
    Friend WithEvents cbHistogram As System.Windows.Forms.CheckBox
    Friend WithEvents cbStart As System.Windows.Forms.ComboBox
    Friend WithEvents cbEnd As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnInsertDataset As System.Windows.Forms.Button
    Friend WithEvents btnRemoveDataSet As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gbHistogram As System.Windows.Forms.GroupBox
    Friend WithEvents lblTempScale As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrintGraph As System.Windows.Forms.Button
    Friend WithEvents btnAlarmLog As System.Windows.Forms.Button
    Friend WithEvents btnPrintTabularReport As System.Windows.Forms.Button
    Friend WithEvents btnPrintGraphReport As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents tcData As System.Windows.Forms.TabControl
    Friend WithEvents tpGraphs As System.Windows.Forms.TabPage
    Friend WithEvents cbShowLabels As System.Windows.Forms.CheckBox
    Friend WithEvents cbCoordinates As System.Windows.Forms.CheckBox
    Friend WithEvents lblYAxis As System.Windows.Forms.Label
    Friend WithEvents lblXaxis As System.Windows.Forms.Label
    Friend WithEvents txtYAxis As System.Windows.Forms.TextBox
    Friend WithEvents txtXAxis As System.Windows.Forms.TextBox
    Friend WithEvents tpTables As System.Windows.Forms.TabPage
    Friend WithEvents LabelData As System.Windows.Forms.Label
    Friend WithEvents dgDataReadings As System.Windows.Forms.DataGrid
    Friend WithEvents dgHistogram As System.Windows.Forms.DataGrid
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ReportManager1 As PerpetuumSoft.Reporting.Components.ReportManager
    Friend WithEvents FileReportSlot1 As PerpetuumSoft.Reporting.Components.FileReportSlot
    Friend WithEvents OsProgressBar1 As OSProgress.OSProgressBar
    Friend WithEvents PdfExportFilter1 As PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents gbHelp As System.Windows.Forms.GroupBox
    Friend WithEvents panHelp As System.Windows.Forms.Panel
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents nccGraph As Nevron.Chart.WinForm.NChartControl

    ''' <summary>
    ''' These instances are created by field initializers when each form is constructed, so every
    ''' open form has its own copies rather than sharing one.
    ''' </summary>
    Public iButton As New iButton
    Public common As New Common
    ''' <summary>
    ''' The array is Nothing until code assigns it, so any use of it has to come after it is filled.
    ''' </summary>
    Public DataArray() As Common.GraphData

    ''' <summary>
    ''' The index is used both in the combo box and in DataArray, so the two must stay in the same
    ''' order. It starts at 0 even when DataArray is Nothing or empty, so check that it is in range
    ''' before indexing.
    ''' </summary>
    Public SelectedIndex As Integer = 0 'index of the selected dataset, in cbGraphData and in DataArray

    ''' <summary>
    ''' TempScale is Nothing until assigned. FString and CString are ordinary public fields, not
    ''' constants, so other code can reassign them.
    ''' </summary>
    Public TempScale As String 'flag to hold value indicating temperature scale
    Public FString As String = "°F"
    Public CString As String = "°C"

    ''' <summary>
    ''' There are two separate chart objects, so the temperature and humidity series and the
    ''' histogram can each be set up independently of the other.
    ''' </summary>
    Private tempHumChart As NChart  'the object holding chart information before it is actually drawn
    Private histChart As NChart  'the object holding chart information before it is actually drawn
    ''' <summary>
    ''' There is one cursor per axis, so the horizontal and vertical positions are tracked and
    ''' configured separately.
    ''' </summary>
    Private m_HorizontalAxisCursor As NAxisCursor 'axis cursor for the horizontal axis
    Private m_VerticalAxisCursor As NAxisCursor 'axis cursor for the the vertical axis

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every control field above is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The attribute makes the debugger step over this method rather than stopping inside it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components is only disposed when called with disposing True; if it was never
            ' created, the null check means there is nothing to release.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this runs in Finally, the base form is still disposed even if disposing the
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
