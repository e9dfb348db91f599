Partial Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GraphDisplayDesign))
        Dim ExtraParameters1 As PerpetuumSoft.Reporting.Export.ExtraParameters = New PerpetuumSoft.Reporting.Export.ExtraParameters
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.OsProgressBar1 = New OSProgress.OSProgressBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbGraphData = New System.Windows.Forms.ComboBox
        Me.cbStart = New System.Windows.Forms.ComboBox
        Me.cbEnd = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnInsertDataset = New System.Windows.Forms.Button
        Me.btnRemoveDataSet = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tcData = New System.Windows.Forms.TabControl
        Me.tpGraphs = New System.Windows.Forms.TabPage
        Me.cbCoordinates = New System.Windows.Forms.CheckBox
        Me.txtYAxis = New System.Windows.Forms.TextBox
        Me.txtXAxis = New System.Windows.Forms.TextBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.nccGraph = New Nevron.Chart.WinForm.NChartControl
        Me.cbShowLabels = New System.Windows.Forms.CheckBox
        Me.lblXaxis = New System.Windows.Forms.Label
        Me.lblYAxis = New System.Windows.Forms.Label
        Me.tpTables = New System.Windows.Forms.TabPage
        Me.LabelData = New System.Windows.Forms.Label
        Me.dgDataReadings = New System.Windows.Forms.DataGrid
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.dgHistogram = New System.Windows.Forms.DataGrid
        Me.gbHelp = New System.Windows.Forms.GroupBox
        Me.panHelp = New System.Windows.Forms.Panel
        Me.lblHelp = New System.Windows.Forms.Label
        Me.btnHelp = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ReportManager1 = New PerpetuumSoft.Reporting.Components.ReportManager(Me.components)
        Me.FileReportSlot1 = New PerpetuumSoft.Reporting.Components.FileReportSlot(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrintGraph = New System.Windows.Forms.Button
        Me.btnAlarmLog = New System.Windows.Forms.Button
        Me.btnPrintTabularReport = New System.Windows.Forms.Button
        Me.btnPrintGraphReport = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTempScale = New System.Windows.Forms.Label
        Me.gbHistogram = New System.Windows.Forms.GroupBox
        Me.btnHistColor = New System.Windows.Forms.Button
        Me.cbHistogram = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnHumidAverageColor = New System.Windows.Forms.Button
        Me.cbHumidAverage = New System.Windows.Forms.CheckBox
        Me.btnHumidAlarmColorMax = New System.Windows.Forms.Button
        Me.cbHumidity = New System.Windows.Forms.CheckBox
        Me.btnHumidColor = New System.Windows.Forms.Button
        Me.btnHumidAlarmColor = New System.Windows.Forms.Button
        Me.cbHumidAlarm = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cbTemperature = New System.Windows.Forms.CheckBox
        Me.btnTempAlarmColorMax = New System.Windows.Forms.Button
        Me.btnTempAverageColor = New System.Windows.Forms.Button
        Me.btnTempColor = New System.Windows.Forms.Button
        Me.cbTempAlarm = New System.Windows.Forms.CheckBox
        Me.cbTempAverage = New System.Windows.Forms.CheckBox
        Me.btnTempAlarmColor = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picTopColourStrip = New System.Windows.Forms.PictureBox
        Me.picDevelopedBy = New System.Windows.Forms.PictureBox
        Me.PdfExportFilter1 = New PerpetuumSoft.Reporting.Export.Pdf.PdfExportFilter(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tcData.SuspendLayout()
        Me.tpGraphs.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tpTables.SuspendLayout()
        CType(Me.dgDataReadings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.dgHistogram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHelp.SuspendLayout()
        Me.panHelp.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.gbHistogram.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopColourStrip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDevelopedBy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OsProgressBar1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cbGraphData)
        Me.GroupBox1.Controls.Add(Me.cbStart)
        Me.GroupBox1.Controls.Add(Me.cbEnd)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnInsertDataset)
        Me.GroupBox1.Controls.Add(Me.btnRemoveDataSet)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(336, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(668, 96)
        Me.GroupBox1.TabIndex = 46
        Me.GroupBox1.TabStop = False
        '
        'OsProgressBar1
        '
        Me.OsProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.OsProgressBar1.AutoProgress = True
        Me.OsProgressBar1.AutoProgressSpeed = CType(200, Byte)
        Me.OsProgressBar1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.OsProgressBar1.IndicatorColor = System.Drawing.Color.ForestGreen
        Me.OsProgressBar1.Location = New System.Drawing.Point(491, 64)
        Me.OsProgressBar1.Name = "OsProgressBar1"
        Me.OsProgressBar1.Position = 4
        Me.OsProgressBar1.Size = New System.Drawing.Size(159, 20)
        Me.OsProgressBar1.TabIndex = 34
        Me.OsProgressBar1.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 12)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Select Dataset:"
        '
        'cbGraphData
        '
        Me.cbGraphData.Location = New System.Drawing.Point(8, 24)
        Me.cbGraphData.Name = "cbGraphData"
        Me.cbGraphData.Size = New System.Drawing.Size(332, 21)
        Me.cbGraphData.TabIndex = 27
        Me.cbGraphData.Text = "<Select Dataset>"
        Me.ToolTip1.SetToolTip(Me.cbGraphData, "Click here to switch between active and inserted datasets.")
        '
        'cbStart
        '
        Me.cbStart.Location = New System.Drawing.Point(8, 63)
        Me.cbStart.Name = "cbStart"
        Me.cbStart.Size = New System.Drawing.Size(160, 21)
        Me.cbStart.TabIndex = 3
        Me.cbStart.Text = "<Select Start Date>"
        Me.ToolTip1.SetToolTip(Me.cbStart, "Click here to change the start date on the graph.")
        '
        'cbEnd
        '
        Me.cbEnd.Location = New System.Drawing.Point(180, 63)
        Me.cbEnd.Name = "cbEnd"
        Me.cbEnd.Size = New System.Drawing.Size(160, 21)
        Me.cbEnd.TabIndex = 5
        Me.cbEnd.Text = "<Select End Date>"
        Me.ToolTip1.SetToolTip(Me.cbEnd, "Click here to change the end date on the graph.")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Start Date:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(177, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "End Date:"
        '
        'btnInsertDataset
        '
        Me.btnInsertDataset.BackgroundImage = My.Resources.Resources.BlueButtonBG
        Me.btnInsertDataset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsertDataset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsertDataset.Location = New System.Drawing.Point(346, 18)
        Me.btnInsertDataset.Name = "btnInsertDataset"
        Me.btnInsertDataset.Size = New System.Drawing.Size(120, 32)
        Me.btnInsertDataset.TabIndex = 33
        Me.btnInsertDataset.Text = "Insert Dataset"
        Me.ToolTip1.SetToolTip(Me.btnInsertDataset, "Click here to insert a dataset from previously saved mission data.")
        '
        'btnRemoveDataSet
        '
        Me.btnRemoveDataSet.BackgroundImage = My.Resources.Resources.RedButtonBG
        Me.btnRemoveDataSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveDataSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveDataSet.Location = New System.Drawing.Point(346, 57)
        Me.btnRemoveDataSet.Name = "btnRemoveDataSet"
        Me.btnRemoveDataSet.Size = New System.Drawing.Size(120, 32)
        Me.btnRemoveDataSet.TabIndex = 32
        Me.btnRemoveDataSet.Text = "Remove Dataset"
        Me.ToolTip1.SetToolTip(Me.btnRemoveDataSet, "Click here to remove the selected dataset.")
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Panel2.Controls.Add(Me.tcData)
        Me.Panel2.Controls.Add(Me.gbHelp)
        Me.Panel2.Location = New System.Drawing.Point(0, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 492)
        Me.Panel2.TabIndex = 47
        '
        'tcData
        '
        Me.tcData.Controls.Add(Me.tpGraphs)
        Me.tcData.Controls.Add(Me.tpTables)
        Me.tcData.Location = New System.Drawing.Point(336, 12)
        Me.tcData.Name = "tcData"
        Me.tcData.SelectedIndex = 0
        Me.tcData.Size = New System.Drawing.Size(676, 466)
        Me.tcData.TabIndex = 41
        '
        'tpGraphs
        '
        Me.tpGraphs.BackColor = System.Drawing.Color.White
        Me.tpGraphs.Controls.Add(Me.cbCoordinates)
        Me.tpGraphs.Controls.Add(Me.txtYAxis)
        Me.tpGraphs.Controls.Add(Me.txtXAxis)
        Me.tpGraphs.Controls.Add(Me.Panel4)
        Me.tpGraphs.Location = New System.Drawing.Point(4, 22)
        Me.tpGraphs.Name = "tpGraphs"
        Me.tpGraphs.Size = New System.Drawing.Size(668, 440)
        Me.tpGraphs.TabIndex = 0
        Me.tpGraphs.Text = "Graphs"
        Me.tpGraphs.UseVisualStyleBackColor = True
        '
        'cbCoordinates
        '
        Me.cbCoordinates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbCoordinates.Location = New System.Drawing.Point(392, 410)
        Me.cbCoordinates.Name = "cbCoordinates"
        Me.cbCoordinates.Size = New System.Drawing.Size(128, 24)
        Me.cbCoordinates.TabIndex = 21
        Me.cbCoordinates.Text = "Show Co-Ordinates"
        Me.ToolTip1.SetToolTip(Me.cbCoordinates, "Click here to show/hide coordinate intersectors on the graph.")
        '
        'txtYAxis
        '
        Me.txtYAxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtYAxis.Location = New System.Drawing.Point(248, 410)
        Me.txtYAxis.Name = "txtYAxis"
        Me.txtYAxis.ReadOnly = True
        Me.txtYAxis.Size = New System.Drawing.Size(128, 20)
        Me.txtYAxis.TabIndex = 18
        '
        'txtXAxis
        '
        Me.txtXAxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtXAxis.Location = New System.Drawing.Point(48, 410)
        Me.txtXAxis.Name = "txtXAxis"
        Me.txtXAxis.ReadOnly = True
        Me.txtXAxis.Size = New System.Drawing.Size(128, 20)
        Me.txtXAxis.TabIndex = 17
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.Controls.Add(Me.nccGraph)
        Me.Panel4.Controls.Add(Me.cbShowLabels)
        Me.Panel4.Controls.Add(Me.lblXaxis)
        Me.Panel4.Controls.Add(Me.lblYAxis)
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(668, 440)
        Me.Panel4.TabIndex = 24
        '
        'nccGraph
        '
        Me.nccGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nccGraph.AutoRefresh = False
        Me.nccGraph.BackColor = System.Drawing.SystemColors.Control
        Me.nccGraph.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.nccGraph.Location = New System.Drawing.Point(3, 3)
        Me.nccGraph.Name = "nccGraph"
        Me.nccGraph.Size = New System.Drawing.Size(662, 401)
        Me.nccGraph.State = CType(resources.GetObject("nccGraph.State"), Nevron.Chart.WinForm.NState)
        Me.nccGraph.TabIndex = 23
        Me.nccGraph.Text = "NChartControl1"
        '
        'cbShowLabels
        '
        Me.cbShowLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbShowLabels.Location = New System.Drawing.Point(526, 410)
        Me.cbShowLabels.Name = "cbShowLabels"
        Me.cbShowLabels.Size = New System.Drawing.Size(128, 24)
        Me.cbShowLabels.TabIndex = 22
        Me.cbShowLabels.Text = "Show Data Labels"
        Me.ToolTip1.SetToolTip(Me.cbShowLabels, "Click here to show the labels at each data reading.")
        Me.cbShowLabels.Visible = False
        '
        'lblXaxis
        '
        Me.lblXaxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblXaxis.Location = New System.Drawing.Point(14, 414)
        Me.lblXaxis.Name = "lblXaxis"
        Me.lblXaxis.Size = New System.Drawing.Size(40, 16)
        Me.lblXaxis.TabIndex = 19
        Me.lblXaxis.Text = "Time:"
        '
        'lblYAxis
        '
        Me.lblYAxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblYAxis.Location = New System.Drawing.Point(182, 415)
        Me.lblYAxis.Name = "lblYAxis"
        Me.lblYAxis.Size = New System.Drawing.Size(72, 16)
        Me.lblYAxis.TabIndex = 20
        Me.lblYAxis.Text = "Temp/RH%:"
        '
        'tpTables
        '
        Me.tpTables.BackColor = System.Drawing.Color.White
        Me.tpTables.Controls.Add(Me.LabelData)
        Me.tpTables.Controls.Add(Me.dgDataReadings)
        Me.tpTables.Controls.Add(Me.Panel3)
        Me.tpTables.Location = New System.Drawing.Point(4, 22)
        Me.tpTables.Name = "tpTables"
        Me.tpTables.Size = New System.Drawing.Size(668, 440)
        Me.tpTables.TabIndex = 1
        Me.tpTables.Text = "Tables"
        Me.tpTables.UseVisualStyleBackColor = True
        Me.tpTables.Visible = False
        '
        'LabelData
        '
        Me.LabelData.Location = New System.Drawing.Point(16, 8)
        Me.LabelData.Name = "LabelData"
        Me.LabelData.Size = New System.Drawing.Size(656, 23)
        Me.LabelData.TabIndex = 20
        Me.LabelData.Text = "Data"
        '
        'dgDataReadings
        '
        Me.dgDataReadings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgDataReadings.CaptionBackColor = System.Drawing.SystemColors.Desktop
        Me.dgDataReadings.DataMember = ""
        Me.dgDataReadings.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgDataReadings.Location = New System.Drawing.Point(8, 32)
        Me.dgDataReadings.Name = "dgDataReadings"
        Me.dgDataReadings.ReadOnly = True
        Me.dgDataReadings.Size = New System.Drawing.Size(440, 394)
        Me.dgDataReadings.TabIndex = 19
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.dgHistogram)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(668, 440)
        Me.Panel3.TabIndex = 21
        '
        'dgHistogram
        '
        Me.dgHistogram.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgHistogram.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgHistogram.CaptionBackColor = System.Drawing.SystemColors.Desktop
        Me.dgHistogram.DataMember = ""
        Me.dgHistogram.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgHistogram.Location = New System.Drawing.Point(446, 32)
        Me.dgHistogram.Name = "dgHistogram"
        Me.dgHistogram.ReadOnly = True
        Me.dgHistogram.Size = New System.Drawing.Size(208, 394)
        Me.dgHistogram.TabIndex = 0
        '
        'gbHelp
        '
        Me.gbHelp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbHelp.Controls.Add(Me.panHelp)
        Me.gbHelp.Location = New System.Drawing.Point(52, 331)
        Me.gbHelp.Name = "gbHelp"
        Me.gbHelp.Size = New System.Drawing.Size(268, 147)
        Me.gbHelp.TabIndex = 54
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
        Me.panHelp.Size = New System.Drawing.Size(256, 129)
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
        'btnHelp
        '
        Me.btnHelp.FlatAppearance.BorderSize = 0
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Image = My.Resources.Resources.Help
        Me.btnHelp.Location = New System.Drawing.Point(12, 651)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(48, 48)
        Me.btnHelp.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.btnHelp, "Click here to display the help file")
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'ReportManager1
        '
        Me.ReportManager1.DataSources = New PerpetuumSoft.Reporting.Components.ObjectPointerCollection(New String(-1) {}, New Object(-1) {})
        Me.ReportManager1.Reports.AddRange(New PerpetuumSoft.Reporting.Components.ReportSlot() {Me.FileReportSlot1})
        '
        'FileReportSlot1
        '
        Me.FileReportSlot1.FilePath = "C:\Documents and Settings\user\My Documents\Visual Studio 2008\Projects\SoftBut" & _
            "ton\PelriLio\Reports\AlarmLog.rst"
        Me.FileReportSlot1.ReportName = "Alarm Log"
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = My.Resources.Resources.RedButtonBG
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.Location = New System.Drawing.Point(872, 659)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(140, 32)
        Me.btnClose.TabIndex = 49
        Me.btnClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Click here to close the reports page and return to the main page.")
        '
        'btnPrintGraph
        '
        Me.btnPrintGraph.BackgroundImage = CType(resources.GetObject("btnPrintGraph.BackgroundImage"), System.Drawing.Image)
        Me.btnPrintGraph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintGraph.ForeColor = System.Drawing.Color.White
        Me.btnPrintGraph.Location = New System.Drawing.Point(288, 659)
        Me.btnPrintGraph.Name = "btnPrintGraph"
        Me.btnPrintGraph.Size = New System.Drawing.Size(140, 32)
        Me.btnPrintGraph.TabIndex = 48
        Me.btnPrintGraph.Text = "&Save Graph"
        Me.ToolTip1.SetToolTip(Me.btnPrintGraph, "Click here to save the current graph as an image.")
        '
        'btnAlarmLog
        '
        Me.btnAlarmLog.BackgroundImage = CType(resources.GetObject("btnAlarmLog.BackgroundImage"), System.Drawing.Image)
        Me.btnAlarmLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAlarmLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlarmLog.ForeColor = System.Drawing.Color.White
        Me.btnAlarmLog.Location = New System.Drawing.Point(434, 659)
        Me.btnAlarmLog.Name = "btnAlarmLog"
        Me.btnAlarmLog.Size = New System.Drawing.Size(140, 32)
        Me.btnAlarmLog.TabIndex = 53
        Me.btnAlarmLog.Text = "Print Alarm Log"
        Me.ToolTip1.SetToolTip(Me.btnAlarmLog, "Click here to generate an alarm log report.")
        '
        'btnPrintTabularReport
        '
        Me.btnPrintTabularReport.BackgroundImage = CType(resources.GetObject("btnPrintTabularReport.BackgroundImage"), System.Drawing.Image)
        Me.btnPrintTabularReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintTabularReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintTabularReport.ForeColor = System.Drawing.Color.White
        Me.btnPrintTabularReport.Location = New System.Drawing.Point(580, 659)
        Me.btnPrintTabularReport.Name = "btnPrintTabularReport"
        Me.btnPrintTabularReport.Size = New System.Drawing.Size(140, 32)
        Me.btnPrintTabularReport.TabIndex = 50
        Me.btnPrintTabularReport.Text = "Print Tabular Report"
        Me.ToolTip1.SetToolTip(Me.btnPrintTabularReport, "Click here to generate a tabular data report.")
        '
        'btnPrintGraphReport
        '
        Me.btnPrintGraphReport.BackgroundImage = CType(resources.GetObject("btnPrintGraphReport.BackgroundImage"), System.Drawing.Image)
        Me.btnPrintGraphReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintGraphReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintGraphReport.ForeColor = System.Drawing.Color.White
        Me.btnPrintGraphReport.Location = New System.Drawing.Point(726, 659)
        Me.btnPrintGraphReport.Name = "btnPrintGraphReport"
        Me.btnPrintGraphReport.Size = New System.Drawing.Size(140, 32)
        Me.btnPrintGraphReport.TabIndex = 51
        Me.btnPrintGraphReport.Text = "Print Graph Report"
        Me.ToolTip1.SetToolTip(Me.btnPrintGraphReport, "Click here to generate a graph report.")
        '
        'btnReset
        '
        Me.btnReset.BackgroundImage = CType(resources.GetObject("btnReset.BackgroundImage"), System.Drawing.Image)
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Location = New System.Drawing.Point(141, 659)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(140, 32)
        Me.btnReset.TabIndex = 52
        Me.btnReset.Text = "&Reset Graph Display"
        Me.ToolTip1.SetToolTip(Me.btnReset, "Click here to reset the current graph to load defaults.")
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.RedLeft
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Controls.Add(Me.lblTempScale)
        Me.Panel1.Controls.Add(Me.gbHistogram)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Location = New System.Drawing.Point(52, 115)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(268, 345)
        Me.Panel1.TabIndex = 4
        '
        'lblTempScale
        '
        Me.lblTempScale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTempScale.BackColor = System.Drawing.Color.Transparent
        Me.lblTempScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempScale.ForeColor = System.Drawing.Color.White
        Me.lblTempScale.Location = New System.Drawing.Point(39, 311)
        Me.lblTempScale.Name = "lblTempScale"
        Me.lblTempScale.Size = New System.Drawing.Size(48, 24)
        Me.lblTempScale.TabIndex = 47
        Me.lblTempScale.Text = "°C"
        Me.lblTempScale.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'gbHistogram
        '
        Me.gbHistogram.BackColor = System.Drawing.Color.Transparent
        Me.gbHistogram.Controls.Add(Me.btnHistColor)
        Me.gbHistogram.Controls.Add(Me.cbHistogram)
        Me.gbHistogram.ForeColor = System.Drawing.Color.White
        Me.gbHistogram.Location = New System.Drawing.Point(44, 254)
        Me.gbHistogram.Name = "gbHistogram"
        Me.gbHistogram.Size = New System.Drawing.Size(163, 49)
        Me.gbHistogram.TabIndex = 2
        Me.gbHistogram.TabStop = False
        Me.gbHistogram.Text = "Histogram"
        '
        'btnHistColor
        '
        Me.btnHistColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHistColor.Location = New System.Drawing.Point(10, 19)
        Me.btnHistColor.Name = "btnHistColor"
        Me.btnHistColor.Size = New System.Drawing.Size(24, 23)
        Me.btnHistColor.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.btnHistColor, "Click here to change the colour of the histogram data.")
        '
        'cbHistogram
        '
        Me.cbHistogram.ForeColor = System.Drawing.Color.Black
        Me.cbHistogram.Location = New System.Drawing.Point(65, 18)
        Me.cbHistogram.Name = "cbHistogram"
        Me.cbHistogram.Size = New System.Drawing.Size(88, 24)
        Me.cbHistogram.TabIndex = 26
        Me.cbHistogram.Text = "Histogram"
        Me.ToolTip1.SetToolTip(Me.cbHistogram, "Click here to switch between the reading graph and the temperature histogram.")
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnHumidAverageColor)
        Me.GroupBox3.Controls.Add(Me.cbHumidAverage)
        Me.GroupBox3.Controls.Add(Me.btnHumidAlarmColorMax)
        Me.GroupBox3.Controls.Add(Me.cbHumidity)
        Me.GroupBox3.Controls.Add(Me.btnHumidColor)
        Me.GroupBox3.Controls.Add(Me.btnHumidAlarmColor)
        Me.GroupBox3.Controls.Add(Me.cbHumidAlarm)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(44, 126)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(163, 108)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Humidity"
        '
        'btnHumidAverageColor
        '
        Me.btnHumidAverageColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHumidAverageColor.ForeColor = System.Drawing.Color.Black
        Me.btnHumidAverageColor.Location = New System.Drawing.Point(10, 78)
        Me.btnHumidAverageColor.Name = "btnHumidAverageColor"
        Me.btnHumidAverageColor.Size = New System.Drawing.Size(24, 23)
        Me.btnHumidAverageColor.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.btnHumidAverageColor, "Click here to change the colour of the average humidity reading on the graph.")
        '
        'cbHumidAverage
        '
        Me.cbHumidAverage.ForeColor = System.Drawing.Color.Black
        Me.cbHumidAverage.Location = New System.Drawing.Point(66, 77)
        Me.cbHumidAverage.Name = "cbHumidAverage"
        Me.cbHumidAverage.Size = New System.Drawing.Size(68, 24)
        Me.cbHumidAverage.TabIndex = 39
        Me.cbHumidAverage.Text = "Average"
        Me.ToolTip1.SetToolTip(Me.cbHumidAverage, "Click here to show/hide the humidity average reading on the graph.")
        '
        'btnHumidAlarmColorMax
        '
        Me.btnHumidAlarmColorMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHumidAlarmColorMax.ForeColor = System.Drawing.Color.Black
        Me.btnHumidAlarmColorMax.Location = New System.Drawing.Point(38, 49)
        Me.btnHumidAlarmColorMax.Name = "btnHumidAlarmColorMax"
        Me.btnHumidAlarmColorMax.Size = New System.Drawing.Size(24, 23)
        Me.btnHumidAlarmColorMax.TabIndex = 47
        Me.btnHumidAlarmColorMax.Text = "H"
        Me.ToolTip1.SetToolTip(Me.btnHumidAlarmColorMax, "Click here to change the colour of the high humidity alarm on the graph.")
        '
        'cbHumidity
        '
        Me.cbHumidity.ForeColor = System.Drawing.Color.Black
        Me.cbHumidity.Location = New System.Drawing.Point(66, 18)
        Me.cbHumidity.Name = "cbHumidity"
        Me.cbHumidity.Size = New System.Drawing.Size(88, 24)
        Me.cbHumidity.TabIndex = 25
        Me.cbHumidity.Text = "Humidity"
        Me.ToolTip1.SetToolTip(Me.cbHumidity, "Click here to show/hide the humidity data on the graph.")
        '
        'btnHumidColor
        '
        Me.btnHumidColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHumidColor.ForeColor = System.Drawing.Color.Black
        Me.btnHumidColor.Location = New System.Drawing.Point(10, 19)
        Me.btnHumidColor.Name = "btnHumidColor"
        Me.btnHumidColor.Size = New System.Drawing.Size(24, 23)
        Me.btnHumidColor.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.btnHumidColor, "Click here to change the colour of the humidity data on the graph.")
        '
        'btnHumidAlarmColor
        '
        Me.btnHumidAlarmColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnHumidAlarmColor.ForeColor = System.Drawing.Color.Black
        Me.btnHumidAlarmColor.Location = New System.Drawing.Point(10, 49)
        Me.btnHumidAlarmColor.Name = "btnHumidAlarmColor"
        Me.btnHumidAlarmColor.Size = New System.Drawing.Size(24, 23)
        Me.btnHumidAlarmColor.TabIndex = 41
        Me.btnHumidAlarmColor.Text = "L"
        Me.ToolTip1.SetToolTip(Me.btnHumidAlarmColor, "Click here to change the colour of the low humidity alarm on the graph.")
        '
        'cbHumidAlarm
        '
        Me.cbHumidAlarm.ForeColor = System.Drawing.Color.Black
        Me.cbHumidAlarm.Location = New System.Drawing.Point(66, 49)
        Me.cbHumidAlarm.Name = "cbHumidAlarm"
        Me.cbHumidAlarm.Size = New System.Drawing.Size(99, 24)
        Me.cbHumidAlarm.TabIndex = 37
        Me.cbHumidAlarm.Text = "Humidity Alarm"
        Me.ToolTip1.SetToolTip(Me.cbHumidAlarm, "Click here to show/hide the humidity alarms on the graph.")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cbTemperature)
        Me.GroupBox2.Controls.Add(Me.btnTempAlarmColorMax)
        Me.GroupBox2.Controls.Add(Me.btnTempAverageColor)
        Me.GroupBox2.Controls.Add(Me.btnTempColor)
        Me.GroupBox2.Controls.Add(Me.cbTempAlarm)
        Me.GroupBox2.Controls.Add(Me.cbTempAverage)
        Me.GroupBox2.Controls.Add(Me.btnTempAlarmColor)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(44, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(163, 108)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Temperature"
        '
        'cbTemperature
        '
        Me.cbTemperature.ForeColor = System.Drawing.Color.Black
        Me.cbTemperature.Location = New System.Drawing.Point(65, 18)
        Me.cbTemperature.Name = "cbTemperature"
        Me.cbTemperature.Size = New System.Drawing.Size(89, 24)
        Me.cbTemperature.TabIndex = 24
        Me.cbTemperature.Text = "Temperature"
        Me.ToolTip1.SetToolTip(Me.cbTemperature, "Click here to show/hide the temperature data on the graph.")
        '
        'btnTempAlarmColorMax
        '
        Me.btnTempAlarmColorMax.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTempAlarmColorMax.ForeColor = System.Drawing.Color.Black
        Me.btnTempAlarmColorMax.Location = New System.Drawing.Point(38, 49)
        Me.btnTempAlarmColorMax.Name = "btnTempAlarmColorMax"
        Me.btnTempAlarmColorMax.Size = New System.Drawing.Size(24, 23)
        Me.btnTempAlarmColorMax.TabIndex = 46
        Me.btnTempAlarmColorMax.Text = "H"
        Me.ToolTip1.SetToolTip(Me.btnTempAlarmColorMax, "Click here to change the colour of the high temperature alarm on the graph.")
        '
        'btnTempAverageColor
        '
        Me.btnTempAverageColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTempAverageColor.ForeColor = System.Drawing.Color.Black
        Me.btnTempAverageColor.Location = New System.Drawing.Point(10, 79)
        Me.btnTempAverageColor.Name = "btnTempAverageColor"
        Me.btnTempAverageColor.Size = New System.Drawing.Size(24, 23)
        Me.btnTempAverageColor.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.btnTempAverageColor, "Click here to change the colour of the average temperature reading on the graph.")
        '
        'btnTempColor
        '
        Me.btnTempColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTempColor.ForeColor = System.Drawing.Color.Black
        Me.btnTempColor.Location = New System.Drawing.Point(10, 19)
        Me.btnTempColor.Name = "btnTempColor"
        Me.btnTempColor.Size = New System.Drawing.Size(24, 23)
        Me.btnTempColor.TabIndex = 33
        Me.ToolTip1.SetToolTip(Me.btnTempColor, "Click here to change the colour of the temperature data on the graph.")
        '
        'cbTempAlarm
        '
        Me.cbTempAlarm.ForeColor = System.Drawing.Color.Black
        Me.cbTempAlarm.Location = New System.Drawing.Point(65, 49)
        Me.cbTempAlarm.Name = "cbTempAlarm"
        Me.cbTempAlarm.Size = New System.Drawing.Size(83, 24)
        Me.cbTempAlarm.TabIndex = 34
        Me.cbTempAlarm.Text = "Temp Alarm"
        Me.ToolTip1.SetToolTip(Me.cbTempAlarm, "Click here to show/hide the temperature alarms on the graph.")
        '
        'cbTempAverage
        '
        Me.cbTempAverage.ForeColor = System.Drawing.Color.Black
        Me.cbTempAverage.Location = New System.Drawing.Point(65, 79)
        Me.cbTempAverage.Name = "cbTempAverage"
        Me.cbTempAverage.Size = New System.Drawing.Size(69, 24)
        Me.cbTempAverage.TabIndex = 38
        Me.cbTempAverage.Text = "Average"
        Me.ToolTip1.SetToolTip(Me.cbTempAverage, "Click here to show/hide the temperature average reading on the graph.")
        '
        'btnTempAlarmColor
        '
        Me.btnTempAlarmColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnTempAlarmColor.ForeColor = System.Drawing.Color.Black
        Me.btnTempAlarmColor.Location = New System.Drawing.Point(10, 48)
        Me.btnTempAlarmColor.Name = "btnTempAlarmColor"
        Me.btnTempAlarmColor.Size = New System.Drawing.Size(24, 23)
        Me.btnTempAlarmColor.TabIndex = 40
        Me.btnTempAlarmColor.Text = "L"
        Me.ToolTip1.SetToolTip(Me.btnTempAlarmColor, "Click here to change the colour of the low temperature alarm on the graph.")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.PelriLioMainLogo
        Me.PictureBox1.Location = New System.Drawing.Point(7, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(313, 94)
        Me.PictureBox1.TabIndex = 38
        Me.PictureBox1.TabStop = False
        '
        'picTopColourStrip
        '
        Me.picTopColourStrip.BackgroundImage = My.Resources.Resources.TopColourStrip
        Me.picTopColourStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.picTopColourStrip.Location = New System.Drawing.Point(0, 21)
        Me.picTopColourStrip.Name = "picTopColourStrip"
        Me.picTopColourStrip.Size = New System.Drawing.Size(1024, 16)
        Me.picTopColourStrip.TabIndex = 37
        Me.picTopColourStrip.TabStop = False
        '
        'picDevelopedBy
        '
        Me.picDevelopedBy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picDevelopedBy.Image = My.Resources.Resources.HeaderDraveviaText
        Me.picDevelopedBy.Location = New System.Drawing.Point(751, 0)
        Me.picDevelopedBy.Name = "picDevelopedBy"
        Me.picDevelopedBy.Padding = New System.Windows.Forms.Padding(5)
        Me.picDevelopedBy.Size = New System.Drawing.Size(298, 23)
        Me.picDevelopedBy.TabIndex = 36
        Me.picDevelopedBy.TabStop = False
        '
        'PdfExportFilter1
        '
        Me.PdfExportFilter1.ChangePermissionsPassword = Nothing
        Me.PdfExportFilter1.Compress = True
        Me.PdfExportFilter1.ExtraParameters = ExtraParameters1
        Me.PdfExportFilter1.UserPassword = Nothing
        '
        'GraphDisplayDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1049, 734)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnPrintGraph)
        Me.Controls.Add(Me.btnAlarmLog)
        Me.Controls.Add(Me.btnPrintTabularReport)
        Me.Controls.Add(Me.btnPrintGraphReport)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picTopColourStrip)
        Me.Controls.Add(Me.picDevelopedBy)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GraphDisplayDesign"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelriLio"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tcData.ResumeLayout(False)
        Me.tpGraphs.ResumeLayout(False)
        Me.tpGraphs.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.tpTables.ResumeLayout(False)
        CType(Me.dgDataReadings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dgHistogram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHelp.ResumeLayout(False)
        Me.panHelp.ResumeLayout(False)
        Me.panHelp.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.gbHistogram.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopColourStrip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDevelopedBy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
