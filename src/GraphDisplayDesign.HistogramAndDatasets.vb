' Handles the graph form's colour, histogram, data-grid and dataset buttons for the currently
' selected entry of DataArray. Most handlers show OsProgressBar1 and start a BackgroundWorker
' whose DoWork immediately sends the real work back to the UI thread with Invoke. The bar is
' hidden again in RunWorkerCompleted, where any exception is passed to
' Application.OnThreadException. The working methods read ColorDialog1.Color and SelectedIndex as
' shared form state, update the selected GraphData, find chart series or Y-axis constant lines by
' ButtonId plus a suffix, and refresh nccGraph. Datasets are loaded from comma-separated files
' into a new GraphData appended to DataArray, and removed by rebuilding DataArray without the
' selected entry and deleting its named chart items.
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.ComponentModel
Imports System.IO

Partial Public Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lets the user pick the humidity series colour; nothing changes if the dialog is cancelled,
    ''' and the chosen colour is read later from ColorDialog1 by changeHumidityColour rather than
    ''' passed along.
    ''' </summary>
    Private Sub btnHumidColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHumidColor.Click
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            OsProgressBar1.Visible = True
            ' A new worker is made per click and not reused, so each of its handlers is attached
            ' once.
            Dim bw As New BackgroundWorker()

            ' Define the events the BackgroundWorker will handle.
            AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf changeHumidityColour_DoWork)
            AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf changeHumidityColour_RunWorkerCompleted)

            ' Start the asynchronous operation.
            bw.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' The worker thread only calls Invoke, which runs changeHumidityColour on the UI thread and
    ''' blocks until it ends, so the chart and controls are touched only from that thread. An
    ''' exception thrown there comes back through Invoke, ends DoWork and shows up as e.Error.
    ''' </summary>
    Private Sub changeHumidityColour_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeHumidityColour))
    End Sub

    Private Sub changeHumidityColour_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' The progress bar shown in the click handler is hidden here once the worker finishes.
        ' RunWorkerCompleted is raised even when DoWork threw; its error is then handed to the
        ' program's error window.
        OsProgressBar1.Visible = False
        ' GetBaseException passes on the innermost exception rather than any wrapper around it.
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Colours the button, stores the colour in the selected GraphData, and restyles both border
    ''' and fill of the series named ButtonId &amp; "Hum" in tempHumChart. When that series is not
    ''' on the chart, only the button and stored colour change and nccGraph is not refreshed.
    ''' </summary>
    Private Sub changeHumidityColour()
        btnHumidColor.BackColor = ColorDialog1.Color
        DataArray(SelectedIndex).HumidColor = ColorDialog1.Color
        With DataArray(SelectedIndex)
            .HumidColor = ColorDialog1.Color
            Dim series1 As NSeries = getChartSeries(tempHumChart, .ButtonId & "Hum")
            If (series1 IsNot Nothing) Then
                series1.BorderStyle.Color = ColorDialog1.Color
                series1.FillStyle = New NColorFillStyle(ColorDialog1.Color)
                nccGraph.Refresh()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same flow as the humidity colour button, but for the lower humidity alarm line.
    ''' </summary>
    Private Sub btnHumidAlarmColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHumidAlarmColor.Click
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            OsProgressBar1.Visible = True
            Dim bw As New BackgroundWorker()

            ' Define the events the BackgroundWorker will handle.
            AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf changeHumidityAlarmColourMin_DoWork)
            AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf changeHumidityAlarmColourMin_RunWorkerCompleted)

            ' Start the asynchronous operation.
            bw.RunWorkerAsync()
        End If
    End Sub

    Private Sub changeHumidityAlarmColourMin_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeHumidityAlarmColourMin))
    End Sub

    Private Sub changeHumidityAlarmColourMin_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' The alarm line lives on tempHumChart's primary Y axis and is found by the name ButtonId
    ''' &amp; "HumAlarmMin". The cast to NLineAxisMarker throws if the found line is of another
    ''' type, and that error reaches the completed handler as e.Error.
    ''' </summary>
    Private Sub changeHumidityAlarmColourMin()
        btnHumidAlarmColor.BackColor = ColorDialog1.Color
        DataArray(SelectedIndex).HumidAlarmMinColor = ColorDialog1.Color
        With DataArray(SelectedIndex)
            .HumidAlarmMinColor = ColorDialog1.Color
            Dim Axis As NAxis = tempHumChart.Axis(StandardAxis.PrimaryY)
            Dim line As NAxisConstLine = getAxesConstantLines(Axis, .ButtonId & "HumAlarmMin")
            If (line IsNot Nothing) Then
                CType(line, NLineAxisMarker).StrokeStyle.Color = ColorDialog1.Color
                nccGraph.Refresh()
            End If
        End With
    End Sub

    Private Sub btnHumidAlarmColorMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHumidAlarmColorMax.Click
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            OsProgressBar1.Visible = True
            Dim bw As New BackgroundWorker()

            ' Define the events the BackgroundWorker will handle.
            AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf changeHumidityAlarmColourMax_DoWork)
            AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf changeHumidityAlarmColourMax_RunWorkerCompleted)

            ' Start the asynchronous operation.
            bw.RunWorkerAsync()
        End If
    End Sub

    Private Sub changeHumidityAlarmColourMax_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeHumidityAlarmColourMax))
    End Sub

    Private Sub changeHumidityAlarmColourMax_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Same as the minimum alarm colour, for the line named ButtonId &amp; "HumAlarmMax" and the
    ''' HumidAlarmMaxColor field.
    ''' </summary>
    Private Sub changeHumidityAlarmColourMax()
        btnHumidAlarmColorMax.BackColor = ColorDialog1.Color
        DataArray(SelectedIndex).HumidAlarmMaxColor = ColorDialog1.Color
        With DataArray(SelectedIndex)
            .HumidAlarmMaxColor = ColorDialog1.Color
            Dim Axis As NAxis = tempHumChart.Axis(StandardAxis.PrimaryY)
            Dim line As NAxisConstLine = getAxesConstantLines(Axis, .ButtonId & "HumAlarmMax")
            If (line IsNot Nothing) Then
                CType(line, NLineAxisMarker).StrokeStyle.Color = ColorDialog1.Color
                nccGraph.Refresh()
            End If
        End With
    End Sub

    Private Sub btnHumidAverageColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHumidAverageColor.Click
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            OsProgressBar1.Visible = True
            Dim bw As New BackgroundWorker()

            ' Define the events the BackgroundWorker will handle.
            AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf changeAverageHumidityColour_DoWork)
            AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf changeAverageHumidityColour_RunWorkerCompleted)

            ' Start the asynchronous operation.
            bw.RunWorkerAsync()
        End If
    End Sub


    Private Sub changeAverageHumidityColour_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeAverageHumidityColour))
    End Sub

    Private Sub changeAverageHumidityColour_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Restyles the constant line named ButtonId &amp; "HumAvg" on the primary Y axis; as with the
    ''' alarm lines, a missing line leaves only the button and stored colour changed.
    ''' </summary>
    Private Sub changeAverageHumidityColour()
        btnHumidAverageColor.BackColor = ColorDialog1.Color
        DataArray(SelectedIndex).HumidAverageColor = ColorDialog1.Color
        With DataArray(SelectedIndex)
            .HumidAverageColor = ColorDialog1.Color
            Dim Axis As NAxis = tempHumChart.Axis(StandardAxis.PrimaryY)
            Dim line As NAxisConstLine = getAxesConstantLines(Axis, .ButtonId & "HumAvg")
            If (line IsNot Nothing) Then
                CType(line, NLineAxisMarker).StrokeStyle.Color = ColorDialog1.Color
                nccGraph.Refresh()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs on every change of the checkbox, including changes made from code such as insertDataset
    ''' setting Checked to False; no dialog gates it.
    ''' </summary>
    Private Sub cbHistogram_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHistogram.CheckedChanged
        OsProgressBar1.Visible = True
        Dim bw As New BackgroundWorker()

        ' Define the events the BackgroundWorker will handle.
        AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf showHistogram_DoWork)
        AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf showHistogram_RunWorkerCompleted)

        ' Start the asynchronous operation.
        bw.RunWorkerAsync()
    End Sub

    Private Sub showHistogram_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf showHistogram))
    End Sub

    Private Sub showHistogram_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Swaps between tempHumChart and histChart for the selected dataset. HistDisplay records the
    ''' checkbox state first, so it is stored even when the dataset has no histogram data and the
    ''' method leaves early without touching controls or charts.
    ''' </summary>
    Private Sub showHistogram()
        With DataArray(SelectedIndex)
            .HistDisplay(cbHistogram.Checked)
            If (.HistArray Is Nothing) Then Exit Sub
            ' While the histogram is shown the temperature, alarm and average checkboxes are
            ' disabled, so those layers cannot be toggled on the hidden chart.
            If (cbHistogram.Checked) Then
                cbTemperature.Enabled = False
                cbTempAlarm.Enabled = False
                cbHumidAlarm.Enabled = False
                cbTempAverage.Enabled = False
                cbHumidAverage.Enabled = False
            Else
                cbTemperature.Enabled = True
                cbTempAlarm.Enabled = True
                cbHumidAlarm.Enabled = True
                cbTempAverage.Enabled = True
                cbHumidAverage.Enabled = True
            End If

            ' UpdateGraphs runs before the chart visibility swap and the series lookup below.
            UpdateGraphs()
            If (cbHistogram.Checked) Then
                tempHumChart.Visible = False
                histChart.Visible = True
            Else
                tempHumChart.Visible = True
                histChart.Visible = False
            End If
            ' The bar series is made on demand: the first time the histogram is shown for a
            ' dataset it is added with the current btnHistColor colour, and later toggles only
            ' flip its Visible flag. It is not created when the dataset has no temperatures.
            Dim histseries As NSeries = getChartSeries(histChart, .ButtonId & "Hist")
            If (Not cbHistogram.Checked) Then
                If (histseries IsNot Nothing) Then histseries.Visible = False
            Else
                If (histseries IsNot Nothing) Then
                    histseries.Visible = True
                Else
                    If (.TempArray IsNot Nothing) Then
                        addBarSeries(DataArray(SelectedIndex), "Hist", btnHistColor.BackColor)
                    End If
                End If
            End If
            nccGraph.Refresh()
        End With
    End Sub

    Private Sub btnHistColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistColor.Click
        If (ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            OsProgressBar1.Visible = True
            Dim bw As New BackgroundWorker()

            ' Define the events the BackgroundWorker will handle.
            AddHandler bw.DoWork, New System.ComponentModel.DoWorkEventHandler(AddressOf changeHistogramColour_DoWork)
            AddHandler bw.RunWorkerCompleted, New System.ComponentModel.RunWorkerCompletedEventHandler(AddressOf changeHistogramColour_RunWorkerCompleted)

            ' Start the asynchronous operation.
            bw.RunWorkerAsync()
        End If
    End Sub


    Private Sub changeHistogramColour_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeHistogramColour))
    End Sub

    Private Sub changeHistogramColour_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Same pattern as changeHumidityColour, applied to the bar series ButtonId &amp; "Hist" in
    ''' histChart.
    ''' </summary>
    Private Sub changeHistogramColour()
        btnHistColor.BackColor = ColorDialog1.Color
        DataArray(SelectedIndex).HistColor = ColorDialog1.Color
        With DataArray(SelectedIndex)
            .HistColor = ColorDialog1.Color
            Dim series1 As NSeries = getChartSeries(histChart, .ButtonId & "Hist")
            If (series1 IsNot Nothing) Then
                series1.BorderStyle.Color = ColorDialog1.Color
                series1.FillStyle = New NColorFillStyle(ColorDialog1.Color)
                nccGraph.Refresh()
            End If
        End With
    End Sub

    Private Sub datagrid_display_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf datagrid_display))
    End Sub

    Private Sub datagrid_display_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Fills dgDataReadings with one row per timestamp of the selected dataset, then calls
    ''' data_hist to fill the histogram grid. The table is rebuilt on each call, and the table
    ''' styles are cleared before the new style is added so only one style maps to it.
    ''' </summary>
    Public Sub datagrid_display()
        With DataArray(SelectedIndex)
            dgDataReadings.Visible = True
            dgHistogram.Visible = False
            dgDataReadings.BackColor = Color.BlanchedAlmond
            dgDataReadings.BackgroundColor = Color.CornflowerBlue
            LabelData.Text = "Data Displayed for " & .ButtonId & " Start  " & cbStart.Text & " End " & cbEnd.Text
            dgDataReadings.CaptionText = "Data Display"

            ' Columns.Add with only a name gives String columns, so every cell holds text already
            ' formatted here.
            Dim dtDataSet As New DataTable

            ' Create the Tables columns and data types
            dtDataSet.Columns.Add("Date & Time")
            dtDataSet.Columns.Add("Temperature")
            dtDataSet.Columns.Add("Humidity")

            ' set tablestyle name equal to the name of the 
            ' Datatable
            Dim tableStyle As New DataGridTableStyle
            ' The grid applies a table style only to a table whose name equals its MappingName, so
            ' the style is tied to this table's name.
            tableStyle.MappingName = dtDataSet.TableName

            Dim ColumnReading As New DataGridTextBoxColumn
            Dim ColumnTemperature As New DataGridTextBoxColumn
            Dim ColumnHumidity As New DataGridTextBoxColumn

            ColumnReading.MappingName = "Date & Time"
            ColumnReading.HeaderText = "Date & Time"
            ColumnReading.Width = 145
            ColumnReading.ReadOnly = True
            ColumnReading.Alignment = HorizontalAlignment.Left
            tableStyle.GridColumnStyles.Add(ColumnReading)

            ColumnTemperature.MappingName = "Temperature"
            ColumnTemperature.HeaderText = "Temperature"
            ColumnTemperature.Width = 113
            ColumnTemperature.ReadOnly = True
            tableStyle.GridColumnStyles.Add(ColumnTemperature)

            ColumnHumidity.MappingName = "Humidity"
            ColumnHumidity.HeaderText = "Humidity"
            ColumnHumidity.Width = 113
            ColumnHumidity.ReadOnly = True
            ColumnHumidity.Alignment = HorizontalAlignment.Left
            tableStyle.GridColumnStyles.Add(ColumnHumidity)

            ' add the table style to the DataGrid's
            ' table styles collection.
            ' Set the backcolor, background color
            ' and caption of the grid
            dgDataReadings.TableStyles.Clear()
            dgDataReadings.TableStyles.Add(tableStyle)
            dgDataReadings.BackColor = Color.BlanchedAlmond
            dgDataReadings.BackgroundColor = Color.CornflowerBlue
            dgDataReadings.CaptionText = "Data Display"

            ' If it is a reading data set
            If .TempArray IsNot Nothing Then
                ' The row count comes from TimeArray, and the temperature and humidity arrays are
                ' read at the same position, so each must be at least as long as TimeArray. "n2"
                ' formats with two decimals and group separators, so 1234.5 shows as 1,234.50 in
                ' an English culture.
                For temploop As Integer = 0 To (.TimeArray.Length - 1)
                    'Create a new row
                    Dim Row_datagrid As DataRow = dtDataSet.NewRow
                    'Fill in the Row
                    Row_datagrid.Item("Date & Time") = .TimeArray(temploop)
                    Row_datagrid.Item("Temperature") = Format(.TempArray(temploop), "n2")
                    If .HumidArray Is Nothing Then
                        Row_datagrid.Item("Humidity") = ""
                    Else
                        Row_datagrid.Item("Humidity") = Format(.HumidArray(temploop), "n2")
                    End If
                    'add the row to the dataset
                    dtDataSet.Rows.Add(Row_datagrid)
                Next
            Else 'If it is a dataset without temperatures
                ' In this branch TempArray is Nothing, so the temperature check below always gives
                ' an empty Temperature cell and only humidity values are shown.
                For temploop As Integer = 0 To (.TimeArray.Length - 1)
                    'Create a new row    
                    Dim Row_datagrid As DataRow = dtDataSet.NewRow
                    'Fill in the Row
                    Row_datagrid.Item("Date & Time") = .TimeArray(temploop)
                    If .TempArray IsNot Nothing Then
                        Row_datagrid.Item("Temperature") = Format(.TempArray(temploop), "n2")
                    Else
                        Row_datagrid.Item("Temperature") = ""
                    End If
                    If .HumidArray Is Nothing Then
                        Row_datagrid.Item("Humidity") = ""
                    Else
                        Row_datagrid.Item("Humidity") = Format(.HumidArray(temploop), "n2")
                    End If
                    'add the row to the dataset
                    dtDataSet.Rows.Add(Row_datagrid)
                Next
            End If
            ' The grid is bound after all rows are added, so it receives the complete table.
            dgDataReadings.DataSource = dtDataSet
            data_hist()
        End With
    End Sub

    ''' <summary>
    ''' Fills dgHistogram with one row per histogram bin of the selected dataset; when there are no
    ''' counts it exits and leaves that grid as it was.
    ''' </summary>
    Public Sub data_hist()
        With DataArray(SelectedIndex)
            If (.HistCounts Is Nothing) Then
                Exit Sub
            End If
            dgHistogram.Visible = True
            dgHistogram.BackColor = Color.BlanchedAlmond
            dgHistogram.CaptionText = "Temperature Histogram"

            Dim dtDataSet As New DataTable
            ' Create the Tables columns and data types
            dtDataSet.Columns.Add("Temperature")
            dtDataSet.Columns.Add("Count")

            For Y As Integer = 0 To (.HistArray.Length - 1)
                ' The count is converted to Boolean, so only non-zero bins become rows: bins
                ' 20.00, 20.50, 21.00 with counts 3, 0, 5 give two rows, 20.00 with 3 and 21.00
                ' with 5. HistCounts must be at least as long as HistArray.
                If .HistCounts(Y) Then
                    'Create a new row
                    Dim Row_datagrid As DataRow = dtDataSet.NewRow
                    'Fill in the Row
                    Row_datagrid.Item("Temperature") = Format(.HistArray(Y), "n2")
                    Row_datagrid.Item("Count") = .HistCounts(Y)
                    'add the row to the dataset
                    dtDataSet.Rows.Add(Row_datagrid)
                End If
            Next
            dgHistogram.DataSource = dtDataSet
        End With
    End Sub

    ''' <summary>
    ''' Runs the removal directly on the UI thread rather than through a worker, then hides the
    ''' progress bar.
    ''' </summary>
    Private Sub btnRemoveDataSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveDataSet.Click
        removeDataset()
        OsProgressBar1.Visible = False
    End Sub

    Private Sub removeDataset_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf removeDataset))
    End Sub

    Private Sub removeDataset_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Removes the selected dataset: the others are copied in order into a new array, and the
    ''' selected one is kept in graphdata so its chart items can be deleted afterwards. With three
    ''' datasets and SelectedIndex 1, the new array holds the old entries 0 and 2. Removing the last
    ''' dataset leaves DataArray as Nothing.
    ''' </summary>
    Private Sub removeDataset()
        If (DataArray Is Nothing) Then
            Exit Sub
        End If

        Dim i As Integer
        Dim DataArray2() As Common.GraphData = Nothing
        Dim graphdata As Common.GraphData = Nothing
        For i = 0 To (DataArray.Length - 1)
            If (i <> SelectedIndex) Then
                If (DataArray2 Is Nothing) Then
                    ReDim DataArray2(0)
                Else
                    ' The array grows by one per kept entry; ReDim Preserve copies the existing
                    ' elements into the larger array each time.
                    ReDim Preserve DataArray2(DataArray2.GetUpperBound(0) + 1)
                End If
                DataArray2(DataArray2.Length - 1) = DataArray(i)
            Else
                graphdata = DataArray(i)
            End If
        Next
        If (DataArray2 IsNot Nothing) Then
            ' Clone returns an Object holding a copy of the array, which is assigned back to
            ' DataArray.
            DataArray = DataArray2.Clone
        Else
            DataArray = Nothing
        End If

        UpdateGraphs()
        ' Chart visibility follows the histogram checkbox, matching showHistogram.
        tempHumChart.Visible = Not cbHistogram.Checked
        histChart.Visible = cbHistogram.Checked
        ' The items are removed by ButtonId-based names: the "Temp" and "Hum" series in
        ' tempHumChart, the "Hist" series in histChart, and the Y-axis constant lines, which are
        ' looked up by ButtonId alone.
        If (graphdata IsNot Nothing) Then
            'remove the series
            removeChartSeries(tempHumChart, graphdata.ButtonId & "Temp")
            removeChartSeries(tempHumChart, graphdata.ButtonId & "Hum")
            Dim Axis As NAxis = tempHumChart.Axis(StandardAxis.PrimaryY)
            removeAllAxesConstantLines(Axis, graphdata.ButtonId)
            removeChartSeries(histChart, graphdata.ButtonId & "Hist")
        End If
    End Sub
    ''' <summary>
    ''' Runs the load on the UI thread directly; the progress bar is shown only while insertDataset
    ''' runs.
    ''' </summary>
    Private Sub btnInsertDataset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsertDataset.Click
        OsProgressBar1.Visible = True
        insertDataset()
        OsProgressBar1.Visible = False
    End Sub

    Private Sub insertDataset_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf insertDataset))
    End Sub

    Private Sub insertDataset_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Asks for a data file, parses it line by line into arrays and lists, builds a GraphData from
    ''' them, appends it to DataArray and makes it the selected dataset before redrawing. The
    ''' process current directory is saved first and put back both on cancel and after parsing,
    ''' because the file dialog can change it.
    ''' </summary>
    Private Sub insertDataset()
        Dim dia As New OpenFileDialog
        Dim currentdir As String = Directory.GetCurrentDirectory()

        dia.DefaultExt = "SBD"
        dia.AddExtension = True
        dia.Filter = "PelriLio Data Files (*.sbd)|*.sbd|Keyview Data Files (*.kvd)|*.kvd"

        ' Files are browsed from Documents\PelriLio, which is created on first use.
        Dim projectFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\PelriLio"
        If Directory.Exists(projectFolder) = False Then Directory.CreateDirectory(projectFolder)

        dia.InitialDirectory = projectFolder
        Dim result As DialogResult = dia.ShowDialog()
        If result <> Windows.Forms.DialogResult.OK Then
            Directory.SetCurrentDirectory(currentdir)
            Exit Sub
        End If

        ' Each line is "Key,value" or "Key,value,value". Splitting on commas means a value
        ' containing a comma keeps only its first part. Each key test is independent, and lines
        ' with unknown keys are ignored.
        Dim file As Stream = dia.OpenFile
        Dim serial, desc, customDesc, type As String
        serial = String.Empty
        customDesc = String.Empty
        Dim TempAHiflag, TempALoflag, HumidAHiflag, HumidALoflag As Boolean
        Dim i, TempSampleRate As Integer
        Dim TempAHi, TempALo, HumidAHi, HumidALo, Temp(), TempMax As Double
        Dim MissionStart As Date
        Dim HumidRecord(), TempHist() As Double
        Dim TempCount() As Integer
        Dim TempAlarms, HumidAlarms, TempList, HumidList, TempReadings As ArrayList
        Dim HumidTimes(), TempTimes() As DateTime
        Dim TempAEnable, HumidAEnable As Boolean

        HumidTimes = Nothing
        Temp = Nothing
        TempTimes = Nothing
        HumidRecord = Nothing
        TempHist = Nothing
        TempCount = Nothing
        TempAlarms = New ArrayList
        HumidAlarms = New ArrayList
        TempList = New ArrayList
        HumidList = New ArrayList
        TempReadings = New ArrayList

        TempAHiflag = False
        TempALoflag = False
        HumidAHiflag = False
        HumidALoflag = False
        Dim strmReader As New StreamReader(file)
        Dim record As String = strmReader.ReadLine
        type = "NONE"
        ' The Finally closes the reader even when a CDbl, CDate, CInt or CBool conversion throws
        ' on a malformed line; the exception then leaves insertDataset before any dataset is
        ' added.
        Try
            While (Not record Is Nothing)

                Dim recordparse As String() = record.Split(",")

                ' Type is only stored here; its value later decides which summary lists are built.
                If recordparse(0) = "Type" Then ' The datatype will always come first
                    type = recordparse(1)
                End If
                If recordparse(0) = "Description" Then
                    desc = recordparse(1)
                End If
                If recordparse(0) = "Serial" Then
                    serial = recordparse(1)
                End If
                If recordparse(0) = "TempAlarmEnabled" Then
                    TempAEnable = CBool(recordparse(1))
                End If
                If recordparse(0) = "TempAlarmHigh" Then
                    ' Each alarm flag records whether that limit appeared in the file and is
                    ' passed to GraphData alongside the value, which stays 0 when the line is
                    ' absent.
                    TempAHi = CDbl(recordparse(1))
                    TempAHiflag = True
                End If
                If recordparse(0) = "TempAlarmLow" Then
                    TempALo = CDbl(recordparse(1))
                    TempALoflag = True
                End If
                If recordparse(0) = "HumidAlarmEnabled" Then
                    HumidAEnable = CBool(recordparse(1))
                End If
                If recordparse(0) = "HumidAlarmHigh" Then
                    HumidAHi = CDbl(recordparse(1))
                    HumidAHiflag = True
                End If
                If recordparse(0) = "HumidAlarmLow" Then
                    HumidALo = CDbl(recordparse(1))
                    HumidALoflag = True
                End If
                If recordparse(0) = "CustomDesc" Then
                    customDesc = recordparse(1)
                End If
                If recordparse(0) = "TempSampleRate" Then
                    TempSampleRate = CInt(recordparse(1))
                End If
                If recordparse(0) = "MissionStart" Then
                    MissionStart = CDate(recordparse(1))
                End If
                ' A Temp line carries a timestamp in field 1 and the reading in field 2. Both arrays
                ' grow together by one element per line, so Temp(i) belongs to TempTimes(i); three
                ' Temp lines give two arrays of length 3.
                If recordparse(0) = "Temp" Then
                    If TempTimes Is Nothing Then
                        ReDim TempTimes(0)
                    Else
                        ReDim Preserve TempTimes(TempTimes.GetUpperBound(0) + 1)
                    End If
                    TempTimes(TempTimes.Length - 1) = CDate(recordparse(1))
                    If Temp Is Nothing Then
                        ReDim Temp(0)
                    Else
                        ReDim Preserve Temp(Temp.GetUpperBound(0) + 1)
                    End If
                    Temp(Temp.Length - 1) = CDbl(recordparse(2))
                End If
                If recordparse(0) = "Humidity" Then
                    If HumidTimes Is Nothing Then
                        ReDim HumidTimes(0)
                    Else
                        ReDim Preserve HumidTimes(HumidTimes.GetUpperBound(0) + 1)
                    End If
                    HumidTimes(HumidTimes.Length - 1) = CDate(recordparse(1))
                    If HumidRecord Is Nothing Then
                        ReDim HumidRecord(0)
                    Else
                        ReDim Preserve HumidRecord(HumidRecord.GetUpperBound(0) + 1)
                    End If
                    HumidRecord(HumidRecord.Length - 1) = CDbl(recordparse(2))
                End If
                ' A TempHist line gives a bin temperature in field 1 and its count in field 2;
                ' both arrays grow together, so TempCount(i) is the count for TempHist(i).
                If recordparse(0) = "TempHist" Then
                    If TempHist Is Nothing Then
                        ReDim TempHist(0)
                    Else
                        ReDim Preserve TempHist(TempHist.GetUpperBound(0) + 1)
                    End If
                    TempHist(TempHist.Length - 1) = CDbl(recordparse(1))
                    If TempCount Is Nothing Then
                        ReDim TempCount(0)
                    Else
                        ReDim Preserve TempCount(TempCount.GetUpperBound(0) + 1)
                    End If
                    TempCount(TempCount.Length - 1) = CInt(recordparse(2))
                End If
                If recordparse(0) = "TempAlarm" Then
                    TempAlarms.Add(recordparse(1))
                End If
                If recordparse(0) = "HumidityAlarm" Then
                    HumidAlarms.Add(recordparse(1))
                End If
                record = strmReader.ReadLine
            End While
        Finally
            strmReader.Close()
        End Try

        i = 0
        ' For this type TempMax is the spacing of the first two bins: bins 20.0 and 20.5 give 0.5.
        ' Each bin is also listed as its temperature text followed by ": " and its count.
        If type = "DS1921" Then
            TempList.Clear()
            If TempHist IsNot Nothing AndAlso TempHist.Length > 1 Then TempMax = TempHist(1) - TempHist(0)
            If TempHist IsNot Nothing Then
                For i = 0 To (TempHist.Length - 1)
                    TempList.Add(common.TempString(TempHist(i)) & ": " & TempCount(i))
                Next
            End If
        End If
        ' Humidity readings are listed against their own timestamps; HumidTimes and HumidRecord
        ' grow together during parsing, so they have the same length.
        If type = "DS1923" Then
            HumidList.Clear()
            If HumidRecord IsNot Nothing Then
                For i = 0 To (HumidTimes.Length - 1)
                    HumidList.Add(HumidTimes(i).ToString & " - " & HumidRecord(i) & " C")
                Next
            End If
        End If
        TempReadings.Clear()
        If TempTimes IsNot Nothing Then
            For i = 0 To (TempTimes.Length - 1)
                ' TempReadings pairs each timestamp with the TempString text of the reading at the
                ' same index, whatever the type.
                TempReadings.Add(TempTimes(i).ToString & " - " & (common.TempString(Temp(i))))
            Next
        End If

        Directory.SetCurrentDirectory(currentdir)
        ' Store the data
        Dim graph As New Common.GraphData(customDesc, type, MissionStart, _
                                          TempSampleRate, Temp, HumidRecord, TempHist, TempCount, If(TempTimes, HumidTimes), _
                                          TempAlarms, TempALo, TempAHi, HumidALo, HumidAHi, _
                                          serial, TempAHiflag, TempALoflag, HumidAHiflag, HumidALoflag)
        ' The GraphData above receives TempTimes, the temperature timestamps, as its only time
        ' list, or HumidTimes, the humidity timestamps, when the file has no temperatures. The grid
        ' later pairs HumidArray(i) with TimeArray(i) by index, so the humidity readings must line
        ' up with the temperature readings.
        graph.TempAverageDisplay(False)
        ' New datasets start with averages, alarms and histogram hidden, and show temperature or
        ' humidity only when the file held such readings.
        graph.TempAlarmDisplay(False)
        graph.HumidAverageDisplay(False)
        graph.TempAlarmDisplay(False)
        If Temp IsNot Nothing Then
            graph.TempDisplay(True)
        Else
            graph.TempDisplay(False)
        End If
        If HumidRecord IsNot Nothing Then
            graph.HumidDisplay(True)
        Else
            graph.HumidDisplay(False)
        End If
        graph.HistDisplay(False)
        ' SetColors receives nine fixed starting colours; the colour buttons above later overwrite
        ' single fields such as HumidColor.
        graph.SetColors(Color.DarkBlue, Color.DarkGreen, Color.DarkCyan, Color.DarkGreen, Color.DarkBlue, Color.Orange, Color.DarkGreen, Color.DarkRed, Color.DarkViolet)

        ' TempScale is form state; when it is "F" the new dataset is switched to Fahrenheit before
        ' it is stored.
        If TempScale = "F" Then
            graph.SetFahrenheit()
        End If

        ' The new dataset goes at the end and becomes the selection, so the colour and histogram
        ' handlers act on it next.
        If DataArray Is Nothing Then
            ReDim DataArray(0)
        Else
            ReDim Preserve DataArray(DataArray.GetUpperBound(0) + 1)
        End If
        DataArray(DataArray.Length - 1) = graph
        SelectedIndex = DataArray.Length - 1
        ' Setting Checked to False raises CheckedChanged only when the box was checked, which then
        ' starts showHistogram for the new dataset on a worker.
        cbHistogram.Checked = False
        UpdateGraphs()
        setupTempHumChartSeries()
    End Sub

    ''' <summary>
    ''' Unlike the other worker-based handlers, this one does not show the progress bar before
    ''' starting the worker, though its completed handler hides it.
    ''' </summary>
    Private Sub btnAlarmLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlarmLog.Click
        Dim bw As New BackgroundWorker()

        ' Define the events the BackgroundWorker will handle.
        AddHandler bw.DoWork, New DoWorkEventHandler(AddressOf alarmLogReport_DoWork)
        AddHandler bw.RunWorkerCompleted, New RunWorkerCompletedEventHandler(AddressOf alarmLogReport_RunWorkerCompleted)

        ' Start the asynchronous operation.
        bw.RunWorkerAsync()
    End Sub

    Private Sub alarmLogReport_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf alarmLogReport))
    End Sub

    Private Sub alarmLogReport_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub
End Class
