' Drives the dataset panel of the graph form. UpdateGraphs fills the dataset picker from
' DataArray, clamps SelectedIndex and then calls UpdateDatasetControl, which loads the chosen
' dataset's time range, display flags and colors into the controls while their change handlers are
' detached. The show/hide checkboxes, color buttons and reset button handled here each start a
' BackgroundWorker whose DoWork marshals a worker method back onto the UI thread. That method
' records the choice on DataArray(SelectedIndex) and then shows, hides, creates or recolors the
' matching chart object. Chart series and axis constant lines are found by the dataset's ButtonId
' plus a fixed suffix such as "Temp", "HumAlarmMax" or "TempAvg", so the names used when adding
' and when looking up must agree.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Presentation
Imports Nevron.GraphicsCore
Imports System.ComponentModel

Partial Public Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the dataset picker from DataArray and then refreshes the per-dataset controls. The
    ''' picker's items are added in DataArray order, so picker index i always refers to
    ''' DataArray(i), and SelectedIndex is the shared cursor that every worker method below uses to
    ''' find the current dataset.
    ''' </summary>
    Private Sub UpdateGraphs()
        ' With no dataset array, the picker is emptied and shows a placeholder.
        ' UpdateDatasetControl still runs, and its Nothing branch disables every option checkbox
        ' and grays the color buttons.
        If DataArray Is Nothing Then
            cbGraphData.Items.Clear()
            cbGraphData.Text = "<Select Dataset>"
            UpdateDatasetControl()
            Return
        End If
        Dim graphData As Common.GraphData
        Dim tempName As String

        ' In histogram mode the axes show temperature against a count. Otherwise they show time
        ' against a combined temperature and humidity scale, which is also why the humidity lines
        ' below are placed on the same primary Y axis as temperature.
        If cbHistogram.Checked Then
            lblXaxis.Text = "Temp:"
            lblYAxis.Text = "Count:"
        Else
            lblXaxis.Text = "Time:"
            lblYAxis.Text = "Temp/RH%:"
            If TempScale = "C" Then
                tempName = CString + "/RH%"
            ElseIf TempScale = "F" Then
                tempName = FString + "/RH%"
            End If
        End If

        ' The picker's own change handler is detached while the items are cleared and reselected.
        ' Without this, Items.Clear and the SelectedIndex assignment would each raise
        ' SelectedIndexChanged for a change the user never made.
        RemoveHandler cbGraphData.SelectedIndexChanged, AddressOf cbGraphData_SelectedIndexChanged
        cbGraphData.Items.Clear()

        For Each graphData In DataArray

            ' Each item is the button id and description joined by one space. For example, a
            ' ButtonId of "B1" and a Desc of "Room" give "B1 Room".
            cbGraphData.Items.Add(graphData.ButtonId + " " + graphData.Desc)

        Next

        ' SelectedIndex is clamped to the last dataset when the array has shrunk. For example,
        ' with three datasets and SelectedIndex 5, it becomes 2. For an empty array nothing is
        ' selected, and UpdateDatasetControl takes its disabled branch.
        If DataArray.Length > 0 Then
            If SelectedIndex > DataArray.Length - 1 Then
                SelectedIndex = DataArray.Length - 1
            End If
            cbGraphData.SelectedIndex = SelectedIndex
        End If

        ' The handler is reattached only after the selection is final, so later picks by the user
        ' reach cbGraphData_SelectedIndexChanged again.
        AddHandler cbGraphData.SelectedIndexChanged, AddressOf cbGraphData_SelectedIndexChanged

        ' This is called last so that it reads the clamped SelectedIndex.
        UpdateDatasetControl()
    End Sub

    ''' <summary>
    ''' Copies the state stored on DataArray(SelectedIndex) into the range combos, option
    ''' checkboxes, histogram group and color buttons. It is the inverse of the worker methods
    ''' below, which write control state back onto the dataset.
    ''' </summary>
    Private Sub UpdateDatasetControl()
        ' Every option handler is detached first. Setting Checked or SelectedIndex from code would
        ' otherwise start a BackgroundWorker and write the value straight back to the dataset. Any
        ' new option control must be added to both this list and the AddHandler list at the end.
        RemoveHandler cbStart.SelectedIndexChanged, AddressOf cbStart_SelectedIndexChanged
        RemoveHandler cbEnd.SelectedIndexChanged, AddressOf cbEnd_SelectedIndexChanged
        RemoveHandler cbTemperature.Click, AddressOf cbTemperature_Click
        RemoveHandler cbHumidity.CheckedChanged, AddressOf cbHumidity_CheckedChanged
        RemoveHandler cbHistogram.CheckedChanged, AddressOf cbHistogram_CheckedChanged
        RemoveHandler cbTempAlarm.CheckedChanged, AddressOf cbTempAlarm_CheckedChanged
        RemoveHandler cbHumidAlarm.CheckedChanged, AddressOf cbHumidAlarm_CheckedChanged
        RemoveHandler cbTempAverage.CheckedChanged, AddressOf cbTempAverage_CheckedChanged
        RemoveHandler cbHumidAverage.CheckedChanged, AddressOf cbHumidAverage_CheckedChanged

        ' Both date combos are cleared on every path, so stale times from the previous dataset
        ' never remain.
        cbStart.Items.Clear()
        cbEnd.Items.Clear()

        ' With nothing to show, all option checkboxes are disabled and every color button turns
        ' gray.
        If DataArray Is Nothing OrElse DataArray.Length = 0 Then

            cbTemperature.Enabled = False
            cbHumidity.Enabled = False
            cbHistogram.Enabled = False
            cbTempAlarm.Enabled = False
            cbHumidAlarm.Enabled = False
            cbTempAverage.Enabled = False
            cbHumidAverage.Enabled = False

            btnTempColor.BackColor = Color.Gray
            btnHumidColor.BackColor = Color.Gray
            btnHistColor.BackColor = Color.Gray
            btnTempAlarmColor.BackColor = Color.Gray
            btnHumidAlarmColor.BackColor = Color.Gray
            btnTempAverageColor.BackColor = Color.Gray
            btnHumidAverageColor.BackColor = Color.Gray
            btnTempAlarmColorMax.BackColor = Color.Gray
            btnHumidAlarmColorMax.BackColor = Color.Gray

            cbStart.Text = "<Select Start Date>"
            cbEnd.Text = "<Select End Date>"

        Else

            ' This needs SelectedIndex to be a valid index into DataArray. UpdateGraphs clamps it
            ' before calling here.
            Dim graphData As Common.GraphData = DataArray(SelectedIndex)

            ' Start and end combos get the same list in TimeArray order, so index j in either
            ' combo stands for TimeArray(j). The format uses a 24-hour clock, so "2021/03/04
            ' 14:05:00" is afternoon.
            For j As Integer = 0 To graphData.TimeArray.Length - 1
                cbStart.Items.Add(graphData.TimeArray(j).ToString("yyyy/MM/dd HH:mm:ss"))
                cbEnd.Items.Add(graphData.TimeArray(j).ToString("yyyy/MM/dd HH:mm:ss"))
            Next

            ' StartIndex and EndIndex are used directly as combo indexes. They must lie between 0
            ' and TimeArray.Length - 1 (or be -1 for no selection), or ComboBox throws
            ' ArgumentOutOfRangeException.
            cbStart.SelectedIndex = graphData.StartIndex
            cbEnd.SelectedIndex = graphData.EndIndex

            cbHistogram.Checked = graphData.ShowHist
            ' In histogram mode the line options are disabled but their Checked values are not
            ' reloaded, so they keep whatever the previously shown dataset left in them.
            If cbHistogram.Checked = True Then 'This Data set is a histogram
                cbTemperature.Enabled = False
                cbHumidity.Enabled = False
                cbTempAlarm.Enabled = False
                cbHumidAlarm.Enabled = False
                cbTempAverage.Enabled = False
                cbHumidAverage.Enabled = False
            Else
                cbTemperature.Enabled = True
                cbHumidity.Enabled = True
                cbHistogram.Enabled = True
                cbTempAlarm.Enabled = True
                cbHumidAlarm.Enabled = True
                cbTempAverage.Enabled = True
                cbHumidAverage.Enabled = True


                ' The dataset's stored flags are loaded only for line mode. Because the handlers
                ' are detached, this does not start the show/hide workers.
                cbTemperature.Checked = graphData.ShowTemp
                cbHumidity.Checked = graphData.ShowHumid
                cbTempAlarm.Checked = graphData.ShowTempAlarms
                cbHumidAlarm.Checked = graphData.ShowHumidAlarms
                cbTempAverage.Checked = graphData.ShowTempAverage
                cbHumidAverage.Checked = graphData.ShowHumidAverage

            End If
            ' The group's visibility follows HasHist, whether histogram data exists, and not
            ' ShowHist, whether it is currently shown.
            gbHistogram.Visible = graphData.HasHist


            ' The button colors matter beyond display. When a series or line is first created
            ' later, addLineSeries and addConstantLine are passed these BackColor values, not the
            ' dataset's color fields.
            btnTempColor.BackColor = graphData.TempColor
            btnHumidColor.BackColor = graphData.HumidColor
            btnHistColor.BackColor = graphData.HistColor

            btnTempAlarmColor.BackColor = graphData.TempAlarmMinColor
            btnHumidAlarmColor.BackColor = graphData.HumidAlarmMinColor
            btnTempAlarmColorMax.BackColor = graphData.TempAlarmMaxColor
            btnHumidAlarmColorMax.BackColor = graphData.HumidAlarmMaxColor

            btnTempAverageColor.BackColor = graphData.TempAverageColor
            btnHumidAverageColor.BackColor = graphData.HumidAverageColor

        End If

        ' Handlers are reattached here on every path. An early Return or an exception above this
        ' point would leave these controls detached from their handlers.
        AddHandler cbStart.SelectedIndexChanged, AddressOf cbStart_SelectedIndexChanged
        AddHandler cbEnd.SelectedIndexChanged, AddressOf cbEnd_SelectedIndexChanged
        AddHandler cbTemperature.Click, AddressOf cbTemperature_Click
        AddHandler cbHumidity.CheckedChanged, AddressOf cbHumidity_CheckedChanged
        AddHandler cbHistogram.CheckedChanged, AddressOf cbHistogram_CheckedChanged
        AddHandler cbTempAlarm.CheckedChanged, AddressOf cbTempAlarm_CheckedChanged
        AddHandler cbHumidAlarm.CheckedChanged, AddressOf cbHumidAlarm_CheckedChanged
        AddHandler cbTempAverage.CheckedChanged, AddressOf cbTempAverage_CheckedChanged
        AddHandler cbHumidAverage.CheckedChanged, AddressOf cbHumidAverage_CheckedChanged

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub tcData_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcData.SelectedIndexChanged
        ' The data grid is rebuilt only when the Tables tab becomes the selected tab, not on every
        ' tab change.
        If tcData.SelectedTab Is tpTables Then
            datagrid_display()
        End If
    End Sub

    ''' <summary>
    ''' Each action below follows the same pattern. The progress bar is shown on the UI thread, a
    ''' new BackgroundWorker hands the work back to the UI thread, which alone may touch the controls
    ''' and the chart, and RunWorkerCompleted hides the bar again and hands any error of the work
    ''' to the error window.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.OsProgressBar1.Visible = True
        Dim resetAll_bw As New System.ComponentModel.BackgroundWorker
        AddHandler resetAll_bw.DoWork, AddressOf resetAll_DoWork
        AddHandler resetAll_bw.RunWorkerCompleted, AddressOf resetAll_RunWorkerCompleted
        ' RunWorkerAsync returns at once, so this click handler ends and frees the UI thread. That
        ' matters because DoWork immediately Invokes back onto the UI thread, and that call waits
        ' until the UI thread is free.
        resetAll_bw.RunWorkerAsync()
    End Sub 'btnReset_Click

    Private Sub resetAll_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Invoke blocks the worker thread until resetAll finishes on the UI thread. An exception
        ' thrown inside resetAll is rethrown here, on the worker thread, and so becomes e.Error in
        ' the completed handler.
        Invoke(New MethodInvoker(AddressOf resetAll))
    End Sub

    Private Sub resetAll_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        ' GetBaseException unwraps any exceptions the original one was wrapped in, so the
        ' innermost one reaches Application.OnThreadException, which raises the application's
        ' ThreadException event.
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Restores the current dataset through its Reset method, then rebinds every chart series it
    ''' owns. Reset runs first so that UpdateDatasetControl and the rebinds both see the restored
    ''' values.
    ''' </summary>
    Private Sub resetAll()
        DataArray(SelectedIndex).Reset()
        UpdateDatasetControl()
        ' Series names are the ButtonId plus a suffix, so ButtonId "B1" gives "B1Temp", "B1Hum"
        ' and "B1Hist". A series that was never added is simply skipped.
        Dim series As NSeries = Me.getChartSeries(Me.tempHumChart, DataArray(SelectedIndex).ButtonId + "Temp")
        If (series IsNot Nothing) Then
            Me.rebindLineSeries(series, DataArray(SelectedIndex), "Temp")
        End If
        series = Me.getChartSeries(Me.tempHumChart, DataArray(SelectedIndex).ButtonId + "Hum")
        If (series IsNot Nothing) Then
            Me.rebindLineSeries(series, DataArray(SelectedIndex), "Hum")
        End If
        ' The histogram series lives on histChart, not tempHumChart, and is rebound as a bar
        ' series.
        series = Me.getChartSeries(Me.histChart, DataArray(SelectedIndex).ButtonId + "Hist")
        If (series IsNot Nothing) Then
            Me.rebindBarSeries(series, DataArray(SelectedIndex), "Hist")
        End If
        ' The data binding manager pushes the rebound series data to the chart control in one
        ' update.
        nccGraph.DataBindingManager.UpdateChartControl()

    End Sub 'resetAll

    ''' <summary>
    ''' Temperature uses Click, while the other options use CheckedChanged. Because of this, a
    ''' checkbox change made from code never starts this worker, while a user click does.
    ''' </summary>
    Private Sub cbTemperature_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemperature.Click
        Me.OsProgressBar1.Visible = True
        Dim showTemperature_bw As New System.ComponentModel.BackgroundWorker
        AddHandler showTemperature_bw.DoWork, AddressOf showTemperature_DoWork
        AddHandler showTemperature_bw.RunWorkerCompleted, AddressOf showTemperature_RunWorkerCompleted
        showTemperature_bw.RunWorkerAsync()
    End Sub

    Private Sub showTemperature_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showTemperature))
    End Sub

    Private Sub showTemperature_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    Private Sub showTemperature()
        'use this to both show and hide temp line series.
        Dim graphData As Common.GraphData = DataArray(SelectedIndex)
        ' The flag is stored on the dataset before the data check. It is therefore remembered even
        ' when the dataset has no temperature array and nothing is drawn.
        graphData.TempDisplay(cbTemperature.Checked)
        If graphData.TempArray Is Nothing Then
            Return
        End If

        ' The series is looked up on every call instead of being cached. It exists only after it
        ' has first been shown.
        Dim series As NSeries = Me.getChartSeries(Me.tempHumChart, graphData.ButtonId + "Temp")

        If Not Me.cbTemperature.Checked Then
            ' Hide the series
            If (series IsNot Nothing) Then
                ' Hiding keeps the series on the chart, so showing it again only flips Visible and
                ' does not rebuild it.
                series.Visible = False
            End If
        Else
            If (series IsNot Nothing) Then
                series.Visible = True
            Else
                'Add Series
                If Not graphData.TempArray Is Nothing Then
                    ' The series is created only the first time it is shown, in the color
                    ' currently on the temperature button.
                    Me.addLineSeries(graphData, "Temp", Me.btnTempColor.BackColor)
                End If
            End If
        End If
        ' The chart control is redrawn even when nothing changed, for example when the box is
        ' unticked before the series was ever created.
        nccGraph.Refresh()
    End Sub 'showTemperature

    ' Event handler that shows or hides the temperature alarm lines.
    Private Sub cbTempAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTempAlarm.CheckedChanged
        Me.OsProgressBar1.Visible = True
        Dim showTempAlarm_bw As New System.ComponentModel.BackgroundWorker
        AddHandler showTempAlarm_bw.DoWork, AddressOf showTempAlarm_DoWork
        AddHandler showTempAlarm_bw.RunWorkerCompleted, AddressOf showTempAlarm_RunWorkerCompleted
        showTempAlarm_bw.RunWorkerAsync()
    End Sub 'cbTempAlarm_CheckedChanged

    Private Sub showTempAlarm_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showTempAlarm))
    End Sub

    Private Sub showTempAlarm_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ' Show or hide the temp alarm limit lines.
    Private Sub showTempAlarm()
        Dim graphData As Common.GraphData = DataArray(SelectedIndex)
        ' The flag is saved even if no alarm limits are set and no lines are drawn.
        graphData.TempAlarmDisplay(cbTempAlarm.Checked)

        ' A limit of 0 in either field means no alarm lines are handled. For example, TempAlarmMin
        ' 0 with TempAlarmMax 30 stores the flag and draws nothing.
        If (graphData.TempAlarmMin <> 0 AndAlso graphData.TempAlarmMax <> 0) Then
            Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
            ' Alarm lines are constant lines on the primary Y axis, named ButtonId +
            ' "TempAlarmMin" and ButtonId + "TempAlarmMax".
            Dim minLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "TempAlarmMin")
            Dim maxLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "TempAlarmMax")

            If Not Me.cbTempAlarm.Checked Then
                ' Hide the series
                If minLine IsNot Nothing Then
                    ' Hiding sets the stroke width to 0 instead of removing the line, so the line
                    ' and its value stay on the axis for later reuse.
                    minLine.StrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
                End If
                If maxLine IsNot Nothing Then
                    maxLine.StrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
                End If
            Else
                ' Width 1 reveals the lines again only when both already exist. Otherwise both are
                ' created.
                If minLine IsNot Nothing AndAlso maxLine IsNot Nothing Then
                    minLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
                    maxLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
                Else
                    'Add Series
                    If Not tempAxis Is Nothing Then
                        ' The minimum line takes btnTempAlarmColor's color and the maximum line
                        ' takes btnTempAlarmColorMax's color, matching the two color handlers
                        ' below.
                        addConstantLine(graphData.ButtonId, graphData.TempAlarmMin, tempAxis, btnTempAlarmColor.BackColor, "TempAlarmMin")
                        addConstantLine(graphData.ButtonId, graphData.TempAlarmMax, tempAxis, btnTempAlarmColorMax.BackColor, "TempAlarmMax")
                    End If
                End If

            End If
        End If
        nccGraph.Refresh()
    End Sub 'showTempAlarm

    ' Event handler that shows or hides the average temp line.
    Private Sub cbTempAverage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTempAverage.CheckedChanged
        Me.OsProgressBar1.Visible = True
        Dim showAverageTemp_bw As New System.ComponentModel.BackgroundWorker
        AddHandler showAverageTemp_bw.DoWork, AddressOf showAverageTemp_DoWork
        AddHandler showAverageTemp_bw.RunWorkerCompleted, AddressOf showAverageTemp_RunWorkerCompleted
        showAverageTemp_bw.RunWorkerAsync()
    End Sub 'cbTempAverage_CheckedChanged

    Private Sub showAverageTemp_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showAverageTemp))
    End Sub

    Private Sub showAverageTemp_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ' Show or hide the average temp line.
    Private Sub showAverageTemp()
        Dim graphData As Common.GraphData = DataArray(SelectedIndex)
        ' The flag is saved before the data check, as in showTemperature.
        graphData.TempAverageDisplay(cbTempAverage.Checked)

        If graphData.TempArray Is Nothing Then
            Return
        End If
        Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
        ' The average line is named ButtonId + "TempAvg" on the primary Y axis.
        ' changeTempAverageColor looks it up by the same name.
        Dim averageLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "TempAvg")

        If Not Me.cbTempAverage.Checked Then
            ' Hide the series
            If averageLine IsNot Nothing Then
                ' A zero-width stroke hides the line but keeps it, so its value can be reused.
                averageLine.StrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
            End If
        Else
            Dim averageTemp As Double
            If averageLine IsNot Nothing Then
                averageLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
            Else
                'Add Series
                If Not tempAxis Is Nothing Then
                    ' The mean is computed only when the line is first created. Showing it again
                    ' later reuses the existing line at the value it was created with.
                    averageTemp = Common.Mean(graphData.TempArray)
                    addConstantLine(graphData.ButtonId, averageTemp, tempAxis, btnTempAverageColor.BackColor, "TempAvg")
                End If
            End If

        End If
        nccGraph.Refresh()
    End Sub 'showAverageTemp

    Private Sub btnTempColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTempColor.Click
        ' Show the dialog and get result.
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result <> DialogResult.OK Then Return

        Me.OsProgressBar1.Visible = True
        Dim changeTempColor_bw As New System.ComponentModel.BackgroundWorker
        AddHandler changeTempColor_bw.DoWork, AddressOf changeTempColor_DoWork
        AddHandler changeTempColor_bw.RunWorkerCompleted, AddressOf changeTempColor_RunWorkerCompleted
        changeTempColor_bw.RunWorkerAsync()
    End Sub 'btnTempColor_Click

    Private Sub changeTempColor_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeTempColor))
    End Sub

    Private Sub changeTempColor_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and reads the color the shared ColorDialog1 holds at that moment. It
    ''' updates the button, then the dataset, then the chart series if one exists.
    ''' </summary>
    Private Sub changeTempColor()
        ' Set the button color.
        Me.btnTempColor.BackColor = ColorDialog1.Color

        'Change temp color in graphData
        DataArray(SelectedIndex).TempColor = ColorDialog1.Color

        Dim graphData As Common.GraphData = DataArray(SelectedIndex)

        graphData.TempColor = ColorDialog1.Color
        Dim series As NSeries = Me.getChartSeries(Me.tempHumChart, graphData.ButtonId + "Temp")
        ' With no series yet, only the button and the dataset change. The new color takes effect
        ' when showTemperature later creates the series from the button's BackColor.
        If (series IsNot Nothing) Then
            ' A line series is recolored through both its border and its fill, so both are set to
            ' the chosen color.
            series.BorderStyle.Color = Me.ColorDialog1.Color
            series.FillStyle = New NColorFillStyle(Me.ColorDialog1.Color)
            Me.nccGraph.Refresh()
        End If
    End Sub 'changeTempColor

    Private Sub btnTempAlarmColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTempAlarmColor.Click
        ' Show the dialog and get result.
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result <> DialogResult.OK Then Return

        Me.OsProgressBar1.Visible = True
        Dim changeTempAlarmColorMin_bw As New System.ComponentModel.BackgroundWorker
        AddHandler changeTempAlarmColorMin_bw.DoWork, AddressOf changeTempAlarmColorMin_DoWork
        AddHandler changeTempAlarmColorMin_bw.RunWorkerCompleted, AddressOf changeTempAlarmColorMin_RunWorkerCompleted
        changeTempAlarmColorMin_bw.RunWorkerAsync()
    End Sub 'btnTempAlarmColor_Click

    Private Sub changeTempAlarmColorMin_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeTempAlarmColorMin))
    End Sub

    Private Sub changeTempAlarmColorMin_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Recolors only the lower temperature alarm line. The upper line has its own button and
    ''' method, so the two limits can differ in color.
    ''' </summary>
    Private Sub changeTempAlarmColorMin()
        ' Set the button color.
        Me.btnTempAlarmColor.BackColor = ColorDialog1.Color

        Dim graphData As Common.GraphData = DataArray(SelectedIndex)

        graphData.TempAlarmMinColor = ColorDialog1.Color

        Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
        Dim alarmMinLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "TempAlarmMin")

        ' If the line has not been created yet, the new color is applied when showTempAlarm later
        ' creates it from the button's BackColor.
        If alarmMinLine IsNot Nothing Then
            alarmMinLine.StrokeStyle.Color = ColorDialog1.Color
            Me.nccGraph.Refresh()
        End If
    End Sub 'changeTempAlarmColorMin

    Private Sub btnTempAlarmColorMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTempAlarmColorMax.Click
        ' Show the dialog and get result.
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result <> DialogResult.OK Then Return

        Me.OsProgressBar1.Visible = True
        Dim changeTempAlarmColorMax_bw As New System.ComponentModel.BackgroundWorker
        AddHandler changeTempAlarmColorMax_bw.DoWork, AddressOf changeTempAlarmColorMax_DoWork
        AddHandler changeTempAlarmColorMax_bw.RunWorkerCompleted, AddressOf changeTempAlarmColorMax_RunWorkerCompleted
        changeTempAlarmColorMax_bw.RunWorkerAsync()
    End Sub 'btnTempAlarmColorMax_Click

    Private Sub changeTempAlarmColorMax_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeTempAlarmColorMax))
    End Sub

    Private Sub changeTempAlarmColorMax_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Same steps as changeTempAlarmColorMin, applied to the dataset's TempAlarmMaxColor and the
    ''' ButtonId + "TempAlarmMax" line.
    ''' </summary>
    Private Sub changeTempAlarmColorMax()
        ' Set the button color.
        Me.btnTempAlarmColorMax.BackColor = ColorDialog1.Color

        Dim graphData As Common.GraphData = DataArray(SelectedIndex)

        graphData.TempAlarmMaxColor = ColorDialog1.Color

        Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
        Dim alarmMaxLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "TempAlarmMax")

        If alarmMaxLine IsNot Nothing Then
            alarmMaxLine.StrokeStyle.Color = ColorDialog1.Color
            Me.nccGraph.Refresh()
        End If
    End Sub 'changeTempAlarmColorMax

    Private Sub btnTempAverageColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTempAverageColor.Click
        ' Show the dialog and get result.
        Dim result As DialogResult = Me.ColorDialog1.ShowDialog()
        If result <> DialogResult.OK Then Return

        Me.OsProgressBar1.Visible = True
        Dim changeTempAverageColor_bw As New System.ComponentModel.BackgroundWorker
        AddHandler changeTempAverageColor_bw.DoWork, AddressOf changeTempAverageColor_DoWork
        AddHandler changeTempAverageColor_bw.RunWorkerCompleted, AddressOf changeTempAverageColor_RunWorkerCompleted
        changeTempAverageColor_bw.RunWorkerAsync()
    End Sub 'btnTempAverageColor_Click

    Private Sub changeTempAverageColor_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeTempAverageColor))
    End Sub

    Private Sub changeTempAverageColor_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Recolors the average temperature line if it exists. Otherwise the color waits on the button
    ''' until showAverageTemp creates the line.
    ''' </summary>
    Private Sub changeTempAverageColor()
        ' Set the button color.
        Me.btnTempAverageColor.BackColor = ColorDialog1.Color

        Dim graphData As Common.GraphData = DataArray(SelectedIndex)

        graphData.TempAverageColor = ColorDialog1.Color

        Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
        Dim averageLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "TempAvg")

        If averageLine IsNot Nothing Then
            averageLine.StrokeStyle.Color = ColorDialog1.Color
            Me.nccGraph.Refresh()
        End If


    End Sub 'changeTempAverageColor

    ''' <summary>
    ''' Unlike temperature, humidity reacts to CheckedChanged. The handler is detached while
    ''' UpdateDatasetControl sets Checked, so this worker starts only for user changes.
    ''' </summary>
    Private Sub cbHumidity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHumidity.CheckedChanged
        Me.OsProgressBar1.Visible = True
        Dim showHumidity_bw As New System.ComponentModel.BackgroundWorker
        AddHandler showHumidity_bw.DoWork, AddressOf showHumidity_DoWork
        AddHandler showHumidity_bw.RunWorkerCompleted, AddressOf showHumidity_RunWorkerCompleted
        showHumidity_bw.RunWorkerAsync()
    End Sub 'cbHumidity_CheckedChanged

    Private Sub showHumidity_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showHumidity))
    End Sub

    Private Sub showHumidity_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    Private Sub showHumidity()
        ' Show or hide the humidity series.
        Dim graphData As Common.GraphData = DataArray(SelectedIndex)
        ' The flag is saved before the data check, so it is remembered even when the dataset has
        ' no humidity array.
        graphData.HumidDisplay(cbHumidity.Checked)

        If graphData.HumidArray Is Nothing Then
            Return
        End If

        ' Humidity uses the ButtonId + "Hum" series on the same chart as temperature, and resetAll
        ' rebinds it by that name.
        Dim series As NSeries = Me.getChartSeries(Me.tempHumChart, graphData.ButtonId + "Hum")

        If Not Me.cbHumidity.Checked Then
            ' Hide the series
            If series IsNot Nothing Then
                series.Visible = False
            End If
        Else
            If (series IsNot Nothing) Then
                series.Visible = True
            Else
                'Add Series
                If Not graphData.HumidArray Is Nothing Then
                    ' The series is created once, in the humidity button's current color. Later
                    ' toggles only flip Visible.
                    Me.addLineSeries(graphData, "Hum", Me.btnHumidColor.BackColor)
                End If

            End If
        End If
        Me.nccGraph.Refresh()
    End Sub 'showHumidity

    Private Sub cbHumidAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHumidAlarm.CheckedChanged
        Me.OsProgressBar1.Visible = True
        Dim showHumidityAlarm_bw As New System.ComponentModel.BackgroundWorker
        AddHandler showHumidityAlarm_bw.DoWork, AddressOf showHumidityAlarm_DoWork
        AddHandler showHumidityAlarm_bw.RunWorkerCompleted, AddressOf showHumidityAlarm_RunWorkerCompleted
        showHumidityAlarm_bw.RunWorkerAsync()
    End Sub

    Private Sub showHumidityAlarm_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showHumidityAlarm))
    End Sub

    Private Sub showHumidityAlarm_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    Private Sub showHumidityAlarm()
        Dim graphData As Common.GraphData = DataArray(SelectedIndex)
        graphData.HumidAlarmDisplay(cbHumidAlarm.Checked)

        ' As with temperature alarms, a 0 in either humidity limit means no lines are added, shown
        ' or hidden. Only the flag is stored.
        If (graphData.HumidAlarmMin <> 0 AndAlso graphData.HumidAlarmMax <> 0) Then
            ' Humidity alarm lines go on the same primary Y axis as temperature, so they are drawn
            ' against the combined "Temp/RH%" scale.
            Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
            Dim minLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "HumAlarmMin")
            Dim maxLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "HumAlarmMax")

            If Not Me.cbHumidAlarm.Checked Then
                ' Hide the series
                If minLine IsNot Nothing Then
                    minLine.StrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
                End If
                If maxLine IsNot Nothing Then
                    maxLine.StrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
                End If
            Else
                ' Both humidity lines must already exist to be revealed with width 1. Otherwise
                ' both are created from the two humidity alarm button colors.
                If minLine IsNot Nothing AndAlso maxLine IsNot Nothing Then
                    minLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
                    maxLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
                Else
                    'Add Series
                    If Not tempAxis Is Nothing Then
                        addConstantLine(graphData.ButtonId, graphData.HumidAlarmMin, tempAxis, btnHumidAlarmColor.BackColor, "HumAlarmMin")
                        addConstantLine(graphData.ButtonId, graphData.HumidAlarmMax, tempAxis, btnHumidAlarmColorMax.BackColor, "HumAlarmMax")
                    End If
                End If

            End If
        End If
        Me.nccGraph.Refresh()
    End Sub

    Private Sub cbHumidAverage_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHumidAverage.CheckedChanged
        Me.OsProgressBar1.Visible = True
        Dim showAverageHumidity_bw As New System.ComponentModel.BackgroundWorker
        AddHandler showAverageHumidity_bw.DoWork, AddressOf showAverageHumidity_DoWork
        AddHandler showAverageHumidity_bw.RunWorkerCompleted, AddressOf showAverageHumidity_RunWorkerCompleted
        showAverageHumidity_bw.RunWorkerAsync()
    End Sub

    Private Sub showAverageHumidity_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showAverageHumidity))
    End Sub

    Private Sub showAverageHumidity_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Me.OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    Private Sub showAverageHumidity()
        Dim graphData As Common.GraphData = DataArray(SelectedIndex)
        ' The flag is saved before the data check, so it is remembered even when there is no
        ' humidity array.
        graphData.HumidAverageDisplay(cbHumidAverage.Checked)

        If graphData.HumidArray Is Nothing Then
            Return
        End If
        Dim tempAxis As NAxis = Me.tempHumChart.Axis(StandardAxis.PrimaryY)
        ' The humidity average line is named ButtonId + "HumAvg" and shares the primary Y axis
        ' with the temperature lines.
        Dim averageLine As NAxisConstLine = Me.getAxesConstantLines(tempAxis, graphData.ButtonId + "HumAvg")

        If Not Me.cbHumidAverage.Checked Then
            ' Hide the series
            If averageLine IsNot Nothing Then
                ' Hidden with a zero-width stroke, so showing it again does not recompute the
                ' mean.
                averageLine.StrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
            End If
        Else
            Dim averageHumidity As Double
            If averageLine IsNot Nothing Then
                averageLine.StrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
            Else
                'Add Series
                If Not tempAxis Is Nothing Then
                    ' The mean is computed once, from the full HumidArray, when the line is first
                    ' created.
                    averageHumidity = Common.Mean(graphData.HumidArray)
                    addConstantLine(graphData.ButtonId, averageHumidity, tempAxis, btnHumidAverageColor.BackColor, "HumAvg")
                End If
            End If

        End If
        Me.nccGraph.Refresh()
    End Sub 'showAverageHumidity

End Class
