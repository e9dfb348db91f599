Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

#Region "Form Events"
    Private Sub GraphDisplay_Load(sender As Object, e As System.EventArgs) _
        Handles MyBase.Load

        Dim screenSize As Rectangle = Screen.PrimaryScreen.WorkingArea
        ' The size is capped at the working area so a large preferred size cannot place the form
        ' beyond the screen.
        Me.Size = New Size(Math.Min(Me.PreferredSize.Width, screenSize.Width), _
                           Math.Min(Me.PreferredSize.Height, screenSize.Height)) 'Prevents screen from being cropped off

        'Licensing
        Dim lic As New NLicense("YOUR-NEVRON-LICENSE-KEY")
        NLicenseManager.Instance.SetLicense(lic)
        ' The license is set before any chart work and locked so later code cannot change it.
        NLicenseManager.Instance.LockLicense = True

        'Check the pelrilio licence
        If Not enforceLicense() Then Me.Close()

        ' A TempScale other than "F" or "C" leaves the label text as designed.
        If TempScale = "F" Then
            lblTempScale.Text = FString
        ElseIf TempScale = "C" Then
            lblTempScale.Text = CString
        End If

        If iButton.ButtonType <> "DS1921" Then
            btnAlarmLog.Visible = False
        End If

        ' A dataset is built only when the logger has temperature or humidity times; its times are
        ' the humidity times when no temperatures were logged. Otherwise DataArray stays as passed
        ' in and may still be Nothing, which the series setup methods return early on.
        If Not iButton.TempTimes Is Nothing Or _
                 Not iButton.HumidityTimes Is Nothing Then
            'Fill grapharray with current iButton
            Dim gd As New GraphData(iButton.DataDescription, iButton.ButtonType, _
                            iButton.TempMissionStartDateTime, iButton.TempSampleRate, _
                            iButton.TempReadings, iButton.HumidityReadings, iButton.HistTemps, _
                            iButton.HistCount, If(iButton.TempTimes, iButton.HumidityTimes), iButton.TempAlarmLog, _
                            iButton.LowTempAlarm, iButton.HighTempAlarm, iButton.LowHumidityAlarm, iButton.HighHumidityAlarm, _
                            iButton.ButtonId, iButton.HighTempAlarmEnabled, iButton.LowTempAlarmEnabled,
                            iButton.HighHumidAlarmEnabled, iButton.LowHumidAlarmEnabled)

            gd.TempAverageDisplay(False)
            gd.TempAlarmDisplay(False)
            gd.HumidAverageDisplay(False)
            gd.TempAlarmDisplay(False)

            ' Each line is enabled only for a readings array that exists, since addLineSeries
            ' indexes that array directly.
            If Not iButton.TempReadings Is Nothing Then
                gd.TempDisplay(True)
            Else
                gd.TempDisplay(False)
            End If

            If Not iButton.HumidityReadings Is Nothing Then
                gd.HumidDisplay(True)
            Else
                gd.HumidDisplay(False)
            End If

            gd.HistDisplay(False)

            gd.SetColors(Color.Blue, Color.Green, Color.Cyan, Color.LightGreen, _
                         Color.Blue, Color.Yellow, Color.Green, _
                         Color.Red, Color.Purple)

            ' Only "F" converts; any other TempScale leaves gd as built.
            If TempScale = "F" Then
                gd.SetFahrenheit()
            End If

            If DataArray Is Nothing Then
                ' With no earlier datasets, a one-element array holds only the current logger.
                ReDim DataArray(0)
            Else
                ' ReDim Preserve grows the array by one slot and keeps earlier datasets, so the
                ' current logger's data is appended last. For example, datasets at 0 to 2 give an
                ' upper bound of 3, and gd lands at index 3.
                ReDim Preserve DataArray(DataArray.GetUpperBound(0) + 1)
            End If

            ' Length - 1 is always the slot just created by whichever ReDim branch ran.
            DataArray(DataArray.Length - 1) = gd
        End If

        ' This runs before tempHumChart and histChart are assigned below.
        UpdateGraphs()

        nccGraph.DataBindingManager.EnableDataBinding = True

        'Setup Temp Humidity Chart: set appearance and add to nccGraph
        tempHumChart = nccGraph.Charts(0)
        tempHumChart.Dock = DockStyle.Fill
        tempHumChart.Padding = New NMarginsL(10, 10, 10, 10)

        'Setup Histogram Chart: set appearance and add to nccGraph
        histChart = CType(nccGraph.Charts(0).Clone, NChart)
        nccGraph.Charts.Add(histChart)
        histChart.Dock = DockStyle.Fill
        histChart.Padding = New NMarginsL(10, 10, 10, 10)
        histChart.Visible = False

        ' Both setup methods add series from DataArray, so the current logger must already be
        ' appended above.
        setupHistChart()
        setupTempHumChart()

        ' {0} is vbCrLf, so a doubled {0} leaves a blank line between paragraphs.
        lblHelp.Text = String.Format("Switch between currently active and inserted datasets using the Select Dataset dropdown.{0}{0}" & _
            "To insert a new dataset, click the Insert Dataset button.{0}{0}" & _
            "Change the readings on the dataset by altering the start or end date dropdowns.{0}{0}" & _
            "The graph can be manipulated to show alarms and averages or to change the colour of the data using the options in the red panel " & _
            "on the left.{0}{0}You have the option to print or export the graph/readings using the buttons found on the bottom of the page." & _
            "{0}{0}To zoom into data on the graph, click and drag from top left to bottom right on the data you wish to see.{0}To zoom out again, " & _
            "click and drag from bottom right to top left.", vbCrLf)
        ' As in the main window, Mono would size this wrapping label to one line per paragraph.
        lblHelp.AutoSize = False
        lblHelp.Size = lblHelp.GetPreferredSize(New Size(lblHelp.MaximumSize.Width, 0))
    End Sub

    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Both cursors are read here. They are created together in setupTempHumDataCursor and are
        ' Nothing until it runs.
        txtXAxis.Text = m_HorizontalAxisCursor.Value.ToString()
        txtYAxis.Text = m_VerticalAxisCursor.Value.ToString()
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnHelp.Click

        Help.ShowHelp(Me, "PelriLio.chm")
    End Sub
#End Region

#Region "Setup Methods"
#Region "Temp Humidity Chart"
    Private Sub setupTempHumChart()
        ' The depth axis is hidden, but the 3D projection still gives each series its DepthPercent
        ' of depth.
        tempHumChart.Axis(StandardAxis.Depth).Visible = False
        tempHumChart.Projection.SetPredefinedProjection(PredefinedProjection.Dimetric30)
        tempHumChart.LightModel.SetPredefinedLightModel(PredefinedLightModel.Realistic)
        tempHumChart.BoundsMode = BoundsMode.Stretch

        setupTempHumChartXAxis()
        setupTempHumChartYAxis()
        setupTempHumChartSeries() 'Add data if a dataset was already created
        setupTempHumDataZoom()
    End Sub

    Private Sub setupTempHumChartTitle()
    End Sub

    Private Sub setupTempHumChartXAxis()
        'Horizontal Axis
        Dim xAxisScaleConfig As New NDateTimeScaleConfigurator()

        With xAxisScaleConfig
            .EnableUnitSensitiveFormatting = True
            .LabelStyle.Angle = New NScaleLabelAngle(0F)
            .LabelStyle.ContentAlignment = ContentAlignment.MiddleCenter
            .LabelValueFormatter.FormatSpecifier = "yyyy/MM/dd HH:mm"
            .LabelGenerationMode = LabelGenerationMode.AtMajorTicks
            .Title.Angle = New NScaleLabelAngle(0F)
        End With

        'Add Title to end of X Axis
        xAxisScaleConfig.Title.Text = "Time"
        tempHumChart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = xAxisScaleConfig
    End Sub

    Private Sub setupTempHumChartYAxis()
        ' The existing configurator is reused here, unlike the X axis, whose configurator is
        ' replaced.
        Dim yAxis As NStandardScaleConfigurator = tempHumChart.Axis(StandardAxis.PrimaryY).ScaleConfigurator()
        yAxis.Title.Text = "Temp/RH%"

        'Setup Strips
        Dim yAxisStrip As New NScaleStripStyle()
        yAxisStrip.FillStyle = New NColorFillStyle(Color.LightGray)
        yAxisStrip.SetShowAtWall(ChartWallType.Back, True)
        yAxisStrip.SetShowAtWall(ChartWallType.Left, True)
        ' Interlaced strips give alternate grey bands on the back and left walls.
        yAxisStrip.Interlaced = True
        yAxis.StripStyles.Add(yAxisStrip)
    End Sub

    Private Sub setupTempHumLegend()
    End Sub

    Private Sub setupTempHumDataZoom()
        Dim chartControl As NChartControl = nccGraph
        ' The cast throws if the first chart is not an NCartesianChart.
        Dim chart As NCartesianChart = CType(tempHumChart, NCartesianChart)

        ' The controller's tools act on the selected chart, so the chart is selected here.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

        'Set the paging view of the horizontal axis
        chart.Axis(StandardAxis.PrimaryX).PagingView = New NNumericAxisPagingView()
        ' A small minimum page length lets the zoom tool narrow an axis to a very short range.
        chart.Axis(StandardAxis.PrimaryX).PagingView.MinPageLength = 0.00001


        'Set the paging view of the vertical axis
        chart.Axis(StandardAxis.PrimaryY).PagingView = New NNumericAxisPagingView()
        chart.Axis(StandardAxis.PrimaryY).PagingView.MinPageLength = 0.00001F

        chart.RangeSelections.Clear()

        'Set the range selection of the chart
        Dim rangeSelection As New NRangeSelection
        rangeSelection.MinHorizontalPageSize = 0
        rangeSelection.MinVerticalPageSize = 0
        rangeSelection.ZoomOutResetsAxis = False
        rangeSelection.HorizontalAxisId = StandardAxis.PrimaryX
        rangeSelection.VerticalAxisId = StandardAxis.PrimaryY
        rangeSelection.PreserveAspectRatio = False
        rangeSelection.HorizontalValueSnapper = Nothing
        rangeSelection.VerticalValueSnapper = Nothing
        rangeSelection.ZoomOutResetsAxis = False
        chart.RangeSelections.Add(rangeSelection)

        'Set the data zoom tool activated by the mouse
        Dim dataZoomTool As New NDataZoomTool()
        dataZoomTool.AlwaysZoomIn = False


        'Add the data zoom tool to the controller
        ' Clearing drops any earlier tool. setupTempHumDataCursor clears the same list, so
        ' whichever of the two runs last leaves the only active tool.
        chartControl.Controller.Tools.Clear()
        chartControl.Controller.Tools.Add(dataZoomTool)
    End Sub

    Private Sub setupTempHumDataCursor()
        'Create the data cursor tool
        Dim dataCursorTool As New NDataCursorTool()
        nccGraph.Controller.Tools.Clear()
        nccGraph.Controller.Tools.Add(dataCursorTool)

        'Create the horizontal axis cursor which occurs when time value is changed
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.PrimaryY
        ' Both cursors share one handler.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnDataCursorChange

        'Create the vertical axis cursor which occurs when temperature value is changed
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.PrimaryX
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnDataCursorChange

        'Allow for mouse movements for cursor
        m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction _
            Or MouseAction.Down Or MouseAction.Move
        m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction _
            Or MouseAction.Down Or MouseAction.Move

        'Add the cursor to the axis
        tempHumChart.Axis(StandardAxis.PrimaryX).Cursors.Clear()
        tempHumChart.Axis(StandardAxis.PrimaryX).Cursors.Add(m_HorizontalAxisCursor)
        tempHumChart.Axis(StandardAxis.PrimaryY).Cursors.Clear()
        tempHumChart.Axis(StandardAxis.PrimaryY).Cursors.Add(m_VerticalAxisCursor)

    End Sub

#Region "TempHum Series"
    Private Sub setupTempHumChartSeries()
        If DataArray Is Nothing Then Exit Sub
        If DataArray.Length <= 0 Then Exit Sub
        ' SelectedIndex must lie within DataArray; only a null or empty array is guarded.
        Dim gd As GraphData = DataArray(SelectedIndex)

        'Add line series if selection index is visible
        'To do this, first find the hour and temp codes based on selected index
        If cbTemperature.Checked Then addLineSeries(gd, "Temp", btnTempColor.BackColor)
        If cbHumidity.Checked Then addLineSeries(gd, "Hum", btnHumidColor.BackColor)
    End Sub

    Private Sub setupTempHumChartSeriesAllDatasets()
        If DataArray Is Nothing Then Exit Sub
        If DataArray.Length <= 0 Then Exit Sub

        ' Each dataset adds its own series; one with neither ShowTemp nor ShowHumid adds none.
        For i As Integer = 0 To DataArray.Length - 1
            Dim gd As GraphData = DataArray(i)

            If gd.ShowTemp Then
                addLineSeries(gd, "Temp", btnTempColor.BackColor)
            End If

            If gd.ShowHumid Then
                addLineSeries(gd, "Hum", btnHumidColor.BackColor)
            End If
        Next
    End Sub
#End Region
#End Region

#Region "Histogram Chart"
    Private Sub setupHistChart()
        histChart.Axis(StandardAxis.Depth).Visible = False
        histChart.Projection.SetPredefinedProjection(PredefinedProjection.Dimetric30)
        histChart.LightModel.SetPredefinedLightModel(PredefinedLightModel.Realistic)
        histChart.BoundsMode = BoundsMode.Stretch

        setupHistChartXAxis()
        setupHistChartYAxis()
        setupHistChartSeries() 'Add data if a dataset was already created
    End Sub

    Private Sub setupHistChartTitle()
    End Sub

    Private Sub setupHistChartXAxis()
        Dim xAxis As NStandardScaleConfigurator = histChart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        xAxis.Title.Text = "Temperature"
    End Sub

    Private Sub setupHistChartYAxis()
        Dim yAxis As NStandardScaleConfigurator = histChart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        yAxis.Title.Text = "Count"

        'Setup Strips
        Dim yAxisStrip As New NScaleStripStyle()
        yAxisStrip.FillStyle = New NColorFillStyle(Color.LightGray)
        yAxisStrip.SetShowAtWall(ChartWallType.Back, True)
        yAxisStrip.SetShowAtWall(ChartWallType.Left, True)
        yAxisStrip.Interlaced = True
        yAxis.StripStyles.Add(yAxisStrip)
    End Sub

    Private Sub setupHistLegend()
    End Sub

    Private Sub setupHistCoordinateLines()
    End Sub

    Private Sub setupHistChartSeries()
        If DataArray Is Nothing Then Exit Sub
        If DataArray.Length <= 0 Then Exit Sub
        Dim gd As GraphData = DataArray(SelectedIndex)

        'Add bar series if selection index is visible
        'To do this, first find the hour and temp codes based on selected index
        If cbHistogram.Checked Then addBarSeries(gd, "Hist", btnHistColor.BackColor)
    End Sub

    Private Sub setupHistChartSeriesAllDatasets()
        If DataArray Is Nothing Then Exit Sub
        If DataArray.Length <= 0 Then Exit Sub

        For i As Integer = 0 To DataArray.Length - 1
            Dim gd As GraphData = DataArray(i)
            ' The checkbox is the same on every pass, so either every dataset gets a bar series or
            ' none does.
            If cbHistogram.Checked Then addBarSeries(gd, "Hist", btnHistColor.BackColor)
        Next
    End Sub
#End Region
#End Region

#Region "Add Remove Series"
    Private Sub addLineSeries(ByVal graphData As GraphData, ByVal readingType As String, ByVal colour As Color)
        'Create the line series
        Dim lineSeries As NLineSeries = tempHumChart.Series.Add(SeriesType.Line)
        lineSeries.MultiLineMode = MultiLineMode.Series
        lineSeries.LineSegmentShape = LineSegmentShape.Tape

        'Set the name of the chart series to the ButtonID 
        lineSeries.DataLabelStyle.Visible = False
        ' Series are found by this exact name (ButtonId plus "Temp", "Hum" or "Hist"). Two
        ' datasets from the same button get the same name, and getChartSeries returns the first
        ' one.
        lineSeries.Name = graphData.ButtonId + readingType

        lineSeries.DepthPercent = 5
        lineSeries.InflateMargins = True

        'Create the datatable for the series
        Dim dataTable As New DataTable()
        dataTable.Columns.Add("DateTime", GetType(DateTime))
        dataTable.Columns.Add("Reading", GetType(Double))

        'Get specified Temp readings of series within the max height and add to graph
        For i As Integer = graphData.StartIndex To graphData.TimeArray.Length - 1
            If i > graphData.EndIndex Then Exit For

            Dim dataRow As DataRow = dataTable.NewRow()
            dataRow("DateTime") = graphData.TimeArray(i)

            ' TempArray or HumidArray is indexed with the same i as TimeArray, so it must cover
            ' the same range. Any other readingType leaves Reading empty.
            If readingType = "Temp" Then
                dataRow("Reading") = graphData.TempArray(i)
            ElseIf readingType = "Hum" Then
                dataRow("Reading") = graphData.HumidArray(i)
            End If

            dataTable.Rows.Add(dataRow)
        Next

        'Fill the line series from the data table
        lineSeries.XValues.FillFromDataTable(dataTable, "DateTime")
        lineSeries.Values.FillFromDataTable(dataTable, "Reading")
        ' Points are placed by their DateTime, so uneven sampling gaps show on the axis.
        lineSeries.UseXValues = True

        'Setting some general attributes of the line series
        lineSeries.Legend.Mode = SeriesLegendMode.Series

        lineSeries.BorderStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
        lineSeries.BorderStyle.Color = colour
        lineSeries.FillStyle = New NColorFillStyle(colour)

        'Rebind the chart control
        nccGraph.DataBindingManager.UpdateChartControl()
    End Sub

    ''' <summary>
    ''' This refills an existing series in place with the current StartIndex..EndIndex range. Unlike
    ''' addLineSeries, it does not call UpdateChartControl.
    ''' </summary>
    Private Sub rebindLineSeries(ByVal s As NLineSeries, ByVal graphData As GraphData, ByVal readingType As String)
        'Create the datatable for the series
        Dim dataTable As New DataTable()
        dataTable.Columns.Add("DateTime", GetType(DateTime))
        dataTable.Columns.Add("Reading", GetType(Double))

        'Get specified Temp readings of series within the max height and add to graph
        For i As Integer = graphData.StartIndex To graphData.TimeArray.Length - 1
            If i > graphData.EndIndex Then Exit For

            Dim dataRow As DataRow = dataTable.NewRow()
            dataRow("DateTime") = graphData.TimeArray(i)

            If readingType = "Temp" Then
                dataRow("Reading") = graphData.TempArray(i)
            ElseIf readingType = "Hum" Then
                dataRow("Reading") = graphData.HumidArray(i)
            End If

            dataTable.Rows.Add(dataRow)
        Next

        'Fill the line series from the data table
        s.XValues.FillFromDataTable(dataTable, "DateTime")
        s.Values.FillFromDataTable(dataTable, "Reading")
        s.UseXValues = True
    End Sub

    Private Sub addBarSeries(ByVal graphData As GraphData, ByVal readingType As String, ByVal colour As Color)
        'Create the bar series
        Dim barSeries As NBarSeries = histChart.Series.Add(SeriesType.Bar)
        ' Clustered mode places the bars of several datasets side by side.
        barSeries.MultiBarMode = MultiBarMode.Clustered
        barSeries.GapPercent = 20
        barSeries.BarShape = BarShape.Bar

        barSeries.Name = graphData.ButtonId + readingType

        barSeries.DepthPercent = 5
        barSeries.DataLabelStyle.Visible = False
        barSeries.DataLabelStyle.Format = "<value>"
        barSeries.DataLabelStyle.VertAlign = VertAlign.Center

        barSeries.ShadowStyle.Type = ShadowType.GaussianBlur
        barSeries.ShadowStyle.Offset = New NPointL(New NLength(3, NGraphicsUnit.Pixel), New NLength(3, NGraphicsUnit.Pixel))
        ' The shadow is black at an alpha of 80 out of 255.
        barSeries.ShadowStyle.Color = Color.FromArgb(80, 0, 0, 0)
        barSeries.ShadowStyle.FadeLength = New NLength(5, NGraphicsUnit.Pixel)

        'Create the datatable for the series
        Dim dataTable As New DataTable()
        dataTable.Columns.Add("Reading", GetType(Double))
        dataTable.Columns.Add("Count", GetType(Integer))

        'Get specified Temp readings of series within the max height and add to graph
        For i As Integer = 0 To graphData.HistCounts.Length - 1
            ' Bins with a zero count are skipped, so only temperatures that occurred get a bar.
            If graphData.HistCounts(i) > 0 Then
                Dim dataRow As DataRow = dataTable.NewRow()

                ' Only "Hist" fills the row; any other readingType adds a row with both columns
                ' empty.
                If readingType = "Hist" Then
                    ' "n2" rounds the bin value to two decimals, so 23.456 becomes 23.46, before
                    ' it goes into the Double column.
                    dataRow("Reading") = Format(graphData.HistArray(i), "n2")
                    dataRow("Count") = graphData.HistCounts(i)
                End If

                dataTable.Rows.Add(dataRow)
            End If
        Next

        'Fill the bar series from the data table
        barSeries.XValues.FillFromDataTable(dataTable, "Reading")
        barSeries.Values.FillFromDataTable(dataTable, "Count")

        'Setting some general attributes of the bar series
        barSeries.UseXValues = True

        barSeries.BorderStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
        barSeries.BorderStyle.Color = colour
        barSeries.FillStyle = New NColorFillStyle(colour)

        'Rebind the chart control
        nccGraph.DataBindingManager.UpdateChartControl()
    End Sub

    Private Sub rebindBarSeries(ByVal s As NBarSeries, ByVal graphData As GraphData, ByVal readingType As String)
        'Create the datatable for the series
        Dim dataTable As New DataTable()
        dataTable.Columns.Add("Reading", GetType(Double))
        dataTable.Columns.Add("Count", GetType(Integer))

        'Get specified Temp readings of series within the max height and add to graph
        For i As Integer = 0 To graphData.HistCounts.Length - 1
            If graphData.HistCounts(i) > 0 Then dataTable.Rows.Add(Format(graphData.HistArray(i), "n2"), graphData.HistCounts(i))
        Next

        'Fill the bar series from the data table
        s.XValues.FillFromDataTable(dataTable, "Reading")
        s.Values.FillFromDataTable(dataTable, "Count")
        s.UseXValues = True
    End Sub

    Private Sub addConstantLine(ByVal buttonID As String, ByVal value As Double, ByVal axis As NAxis, ByVal colour As Color, ByVal readingType As String)
        Dim axisCoordinateLine As NAxisConstLine = axis.ConstLines.Add()
        axisCoordinateLine.Name = buttonID & readingType
        axisCoordinateLine.StrokeStyle.Color = colour
        axisCoordinateLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
        axisCoordinateLine.FillStyle = New NColorFillStyle(colour)
        ' Name and Tag hold the same text; removal looks at Tag.
        axisCoordinateLine.Tag = buttonID & readingType
        axisCoordinateLine.Value = value
    End Sub

    Private Function getChartSeries(ByVal chart As NChart, ByVal seriesName As String) As NSeries
        For Each s As NSeries In chart.Series
            If s.Name = seriesName Then Return s
        Next
        Return Nothing
    End Function

    Private Sub removeChartSeries(ByVal chart As NChart, ByVal seriesName As String)
        Dim s As NSeries = getChartSeries(chart, seriesName)
        If Not s Is Nothing Then
            ' Only the first series with this name is removed.
            chart.Series.Remove(s)
            nccGraph.DataBindingManager.UpdateChartControl()
        End If
    End Sub

    Private Function getAxesConstantLines(ByVal axis As NAxis, ByVal constantLineName As String) As NAxisConstLine
        For Each axisConstantLine As NAxisConstLine In axis.ConstLines
            ' Matching is by prefix, so passing only a ButtonId matches every line tagged for that
            ' button. Tag.ToString needs a Tag on each const line; addConstantLine always sets
            ' one.
            If axisConstantLine.Tag.ToString().StartsWith(constantLineName) Then Return axisConstantLine
        Next
        Return Nothing
    End Function

    Private Sub removeAxesConstantLines(ByVal axis As NAxis, ByVal constantLineName As String)
        ' Only the first matching line is removed.
        Dim axisConstantLine As NAxisConstLine = getAxesConstantLines(axis, constantLineName)
        If Not axisConstantLine Is Nothing Then
            axis.ConstLines.Remove(axisConstantLine)
        End If
    End Sub

    Private Sub removeAllAxesConstantLines(ByVal axis As NAxis, ByVal constantLineName As String)
        Dim axisConstantLine As NAxisConstLine = getAxesConstantLines(axis, constantLineName)
        ' Each pass looks the line up again instead of removing inside a For Each, so the
        ' collection is never changed while it is being enumerated. The loop ends when no Tag
        ' starts with the name.
        While Not axisConstantLine Is Nothing
            axis.ConstLines.Remove(axisConstantLine)

            axisConstantLine = getAxesConstantLines(axis, constantLineName)
        End While
    End Sub

    Private Function getAxesCursors(ByVal axis As NAxis, ByVal cursorName As String) As NAxisCursor
        ' An axis holds at most the one unnamed cursor that setupTempHumDataCursor adds, so the first
        ' is the one asked for.
        For Each axesCursor As NAxisCursor In axis.Cursors
            Return axesCursor
        Next
        Return Nothing
    End Function
#End Region
End Class
