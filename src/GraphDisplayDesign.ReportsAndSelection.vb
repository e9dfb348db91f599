' Builds printable reports from the currently selected logger dataset and reacts to the form's
' dataset, date-range and data-cursor controls. Each click or selection handler shows the progress
' bar and starts a BackgroundWorker. That worker's DoWork only marshals the real work back onto
' the UI thread with Invoke, and its completion handler hides the bar and forwards any exception.
' The report builders read DataArray(SelectedIndex), fill DataTables, register them with
' ReportManager1, load an .rst template through FileReportSlot1 and show it in a modal preview.
' The date handlers keep the start no later than the end, store the range on the selected dataset
' and rebind the chart series, so SelectedIndex must already point at a loaded entry of DataArray.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Data
Imports PerpetuumSoft.Reporting.Components
Imports System.IO

Partial Public Class GraphDisplayDesign
    Inherits System.Windows.Forms.Form

#Region "GLOBALS"

#End Region

#Region "REPORTING"
    ''' <summary>
    ''' Builds the alarm-only report from one alarm row per description/duration pair and a
    ''' single-row General table with mission details and both logos, then previews the AlarmLog.rst
    ''' template modally. DataArray must already hold a dataset at SelectedIndex.
    ''' </summary>
    Private Sub alarmLogReport()
        Dim db As DataRow
        Dim graphData As Common.GraphData
        Dim i As Integer = 0

        'ALARM DATA
        Dim alarmLog = New DataTable
        ' Columns added without a type hold strings, so descriptions and durations reach the
        ' report as text.
        alarmLog.Columns.Add("AlarmDesc")
        alarmLog.Columns.Add("Duration")

        graphData = DataArray(SelectedIndex)

        If graphData.TempAlarmLog IsNot Nothing Then
            ' TempAlarmLog holds pairs: an even index is the description and the next index is its
            ' duration. Four entries therefore give two rows; a last line without a duration
            ' (one line per alarm on a DS1923/DS1922) leaves its duration blank.
            For i = 0 To graphData.TempAlarmLog.Count - 1 Step 2
                Dim rowAlarmLog As DataRow = alarmLog.NewRow
                rowAlarmLog("AlarmDesc") = graphData.TempAlarmLog(i)
                If i + 1 < graphData.TempAlarmLog.Count Then rowAlarmLog("Duration") = graphData.TempAlarmLog(i + 1)
                alarmLog.Rows.Add(rowAlarmLog)
            Next
        End If

        'OTHER DATA
        Dim ds = New DataSet("DataSet1")
        ds.Tables.Add(alarmLog)

        ' General always holds exactly one row, which carries the header fields the report prints
        ' once.
        Dim general = New DataTable
        general.Columns.Add("ButtonDescription")
        general.Columns.Add("ButtonID")
        general.Columns.Add("ButtonType")
        general.Columns.Add("HighAlarm")
        general.Columns.Add("LowAlarm")
        general.Columns.Add("MissionStart")
        general.Columns.Add("SampleRate")
        ' The logo columns are typed Byte() so the encoded images are stored as binary data
        ' instead of being converted to strings.
        general.Columns.Add("ReportLogo", GetType(Byte()))
        general.Columns.Add("DraveviaLogo", GetType(Byte()))

        db = general.NewRow
        db("ButtonDescription") = graphData.Desc
        db("ButtonID") = graphData.ButtonId
        db("ButtonType") = graphData.ButtonType

        ' "n2" gives two decimals with group separators in the current culture, e.g. 1234.5
        ' becomes "1,234.50" in en-US, so the alarm limits print with a fixed precision.
        db("HighAlarm") = Format(graphData.TempAlarmMax, "n2")
        db("LowAlarm") = Format(graphData.TempAlarmMin, "n2")

        db("MissionStart") = graphData.MissionStart
        db("SampleRate") = graphData.SampleRate

        db("ReportLogo") = getReportLogo()
        db("DraveviaLogo") = getDraveviaLogo()

        general.Rows.Add(db)

        ' All report builders share ReportManager1 and reuse the same source names, so clearing
        ' first drops tables left over from a previously built report.
        ReportManager1.DataSources.Clear()
        ReportManager1.DataSources.Add("General", general)
        ReportManager1.DataSources.Add("AlarmData", alarmLog)

        ' The template path is built under the current user's application-data folder, so each
        ' Windows user reads their own copy of the report layouts.
        FileReportSlot1.FilePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Dravevia\PelriLio\Reports\AlarmLog.rst"

        Dim doc As PerpetuumSoft.Reporting.DOM.Document = FileReportSlot1.LoadReport()
        FileReportSlot1.SaveReport(doc)

        Dim previewForm As New PerpetuumSoft.Reporting.View.PreviewForm

        ' the previewForm displays the FileReportSlot1's content
        previewForm.ReportViewer.Source = FileReportSlot1

        ' render the document
        FileReportSlot1.RenderDocument()

        ' hide toolbar elements
        previewForm.ReportViewer.ShowContent = False
        previewForm.ReportViewer.ShowDesigner = False
        previewForm.ReportViewer.ShowOpen = False
        previewForm.ReportViewer.ShowRefresh = False
        previewForm.ReportViewer.ShowSave = False

        ' show the preview window maximized
        previewForm.WindowState = FormWindowState.Maximized

        ' ShowDialog blocks until the preview is closed, so this method does not return while the
        ' report is on screen.
        previewForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The report is built while the progress bar is shown: a BackgroundWorker hands the work to
    ''' the UI thread, which alone may read the controls and show the preview.
    ''' </summary>
    Private Sub btnPrintTabularReport_Click(sender As Object, e As EventArgs) Handles btnPrintTabularReport.Click
        OsProgressBar1.Visible = True

        ' A new worker is created for every click, and both handlers are attached before
        ' RunWorkerAsync starts it.
        Dim worker As New System.ComponentModel.BackgroundWorker

        AddHandler worker.DoWork, AddressOf tabularReport_DoWork
        AddHandler worker.RunWorkerCompleted, AddressOf tabularReport_RunWorkerCompleted

        worker.RunWorkerAsync()
    End Sub

    Private Sub tabularReport_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Invoke runs tabularReport on the UI thread and waits for it, so DoWork lasts as long as
        ' the report work, including the open preview. An exception thrown there is rethrown by
        ' Invoke on this thread and ends up in e.Error.
        Invoke(New MethodInvoker(AddressOf tabularReport))
    End Sub

    ''' <summary>
    ''' This runs whether tabularReport finished or threw. The bar is hidden either way, and an
    ''' error is handed to the program's error window.
    ''' </summary>
    Private Sub tabularReport_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        ' GetBaseException strips wrapper exceptions down to the innermost one, so the original
        ' cause is reported. OnThreadException raises Application.ThreadException, or shows the
        ' default error dialog when nothing handles it.
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Builds the tabular report from every reading whose time lies within the selected start and
    ''' end dates, plus the alarm pairs and the General row, then previews TabularReport.rst.
    ''' </summary>
    Private Sub tabularReport()
        Dim dbAlarmLog As DataRow
        Dim dbReading As DataRow
        Dim dbGeneral As DataRow
        Dim graphData As Common.GraphData
        Dim i As Integer

        graphData = DataArray(SelectedIndex)

        'READING DATA
        Dim readingTable = New DataTable
        readingTable.Columns.Add("ReadingDate")
        readingTable.Columns.Add("Temperature")
        readingTable.Columns.Add("Humidity")

        If graphData.TempArray IsNot Nothing Then
            For i = 0 To graphData.TimeArray.Length - 1
                ' Both bounds are inclusive: with start 01:00 and end 03:00, readings at 01:00,
                ' 02:00 and 03:00 are all kept. The combo items are converted with CDate on every
                ' pass, so they must hold dates.
                If ((graphData.TimeArray(i) >= CDate(cbStart.SelectedItem)) And (graphData.TimeArray(i) <= CDate(cbEnd.SelectedItem))) Then
                    dbReading = readingTable.NewRow
                    dbReading("ReadingDate") = graphData.TimeArray(i)
                    ' TempArray, and HumidArray below, are read with the same index i as
                    ' TimeArray, so each needs at least as many entries as TimeArray.
                    dbReading("Temperature") = Format(graphData.TempArray(i), "n2")

                    If graphData.HumidArray Is Nothing Then
                        ' A logger without humidity gets an empty cell instead of a missing
                        ' column, so the report always receives the same three columns.
                        dbReading("Humidity") = ""
                    Else
                        dbReading("Humidity") = Format(graphData.HumidArray(i), "n2")
                    End If

                    readingTable.Rows.Add(dbReading)
                End If
            Next
        Else
            For i = 0 To graphData.TimeArray.Length - 1

                If (graphData.TimeArray(i) >= CDate(cbStart.SelectedItem)) And (graphData.TimeArray(i) <= CDate(cbEnd.SelectedItem)) Then
                    dbReading = readingTable.NewRow
                    dbReading("ReadingDate") = graphData.TimeArray(i)


                    If graphData.TempArray IsNot Nothing Then
                        dbReading("Temperature") = Format(graphData.TempArray(i), "n2")
                    Else
                        dbReading("Temperature") = ""
                    End If

                    If graphData.HumidArray Is Nothing Then
                        dbReading("Humidity") = ""
                    Else
                        dbReading("Humidity") = Format(graphData.HumidArray(i), "n2")
                    End If

                    readingTable.Rows.Add(dbReading)
                End If
            Next
        End If

        'ALARM DATA
        Dim alarmLog = New DataTable
        alarmLog.Columns.Add("AlarmDesc")
        alarmLog.Columns.Add("Duration")
        ' The pairing is the same as in alarmLogReport: even indexes are descriptions, the
        ' following index holds their duration, and a missing last duration stays blank.
        If graphData.TempAlarmLog IsNot Nothing Then
            For i = 0 To graphData.TempAlarmLog.Count - 1 Step 2
                dbAlarmLog = alarmLog.NewRow
                dbAlarmLog("AlarmDesc") = graphData.TempAlarmLog(i)
                If i + 1 < graphData.TempAlarmLog.Count Then dbAlarmLog("Duration") = graphData.TempAlarmLog(i + 1)
                alarmLog.Rows.Add(dbAlarmLog)
            Next
        End If

        'OTHER DATA
        Dim general = New DataTable
        general.Columns.Add("ButtonDescription")
        general.Columns.Add("ButtonID")
        general.Columns.Add("ButtonType")
        general.Columns.Add("HighAlarm")
        general.Columns.Add("LowAlarm")
        general.Columns.Add("MissionStart")
        general.Columns.Add("SampleRate")
        general.Columns.Add("ReportLogo", GetType(Byte()))
        general.Columns.Add("DraveviaLogo", GetType(Byte()))

        dbGeneral = general.NewRow
        dbGeneral("ButtonDescription") = graphData.Desc
        dbGeneral("ButtonID") = graphData.ButtonId
        dbGeneral("ButtonType") = graphData.ButtonType

        dbGeneral("HighAlarm") = Format(graphData.TempAlarmMax, "n2")
        dbGeneral("LowAlarm") = Format(graphData.TempAlarmMin, "n2")

        dbGeneral("MissionStart") = graphData.MissionStart
        dbGeneral("SampleRate") = graphData.SampleRate

        dbGeneral("ReportLogo") = getReportLogo()
        dbGeneral("DraveviaLogo") = getDraveviaLogo()

        general.Rows.Add(dbGeneral)

        ReportManager1.DataSources.Clear()
        ReportManager1.DataSources.Add("General", general)
        ReportManager1.DataSources.Add("AlarmData", alarmLog)
        ' Only the tabular report registers ReadingData, and the other builders clear it again
        ' before showing their own template.
        ReportManager1.DataSources.Add("ReadingData", readingTable)

        FileReportSlot1.FilePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Dravevia\PelriLio\Reports\TabularReport.rst"

        Dim doc As PerpetuumSoft.Reporting.DOM.Document = FileReportSlot1.LoadReport()
        FileReportSlot1.SaveReport(doc)

        Dim previewForm As New PerpetuumSoft.Reporting.View.PreviewForm

        ' the previewForm displays the FileReportSlot1's content
        previewForm.ReportViewer.Source = FileReportSlot1

        ' render the document
        FileReportSlot1.RenderDocument()

        ' hide toolbar elements
        previewForm.ReportViewer.ShowContent = False
        previewForm.ReportViewer.ShowDesigner = False
        previewForm.ReportViewer.ShowOpen = False
        previewForm.ReportViewer.ShowRefresh = False
        previewForm.ReportViewer.ShowSave = False

        ' show the preview window maximized
        previewForm.WindowState = FormWindowState.Maximized

        previewForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Uses the same worker pattern as the tabular report: graphReport runs on the UI thread
    ''' through Invoke, and the bar is hidden once the preview closes or an error is reported.
    ''' </summary>
    Private Sub btnPrintGraphReport_Click(sender As Object, e As EventArgs) Handles btnPrintGraphReport.Click
        OsProgressBar1.Visible = True

        Dim worker As New System.ComponentModel.BackgroundWorker

        AddHandler worker.DoWork, AddressOf graphReport_DoWork
        AddHandler worker.RunWorkerCompleted, AddressOf graphReport_RunWorkerCompleted

        worker.RunWorkerAsync()
    End Sub

    Private Sub graphReport_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf graphReport))
    End Sub

    Private Sub graphReport_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Builds the graph report from a single General row carrying mission details, both logos and a
    ''' JPEG snapshot of nccGraph, then previews GraphReport.rst. It returns without doing anything
    ''' when no data has been loaded.
    ''' </summary>
    Private Sub graphReport()
        'Exit if there is no data yet
        If DataArray Is Nothing Then Exit Sub

        Dim db As DataRow
        Dim graphData As Common.GraphData
        graphData = DataArray(SelectedIndex)

        'OTHER DATA
        Dim general = New DataTable
        general.Columns.Add("ButtonDescription")
        general.Columns.Add("ButtonID")
        general.Columns.Add("ButtonType")
        general.Columns.Add("HighAlarm")
        general.Columns.Add("LowAlarm")
        general.Columns.Add("MissionStart")
        general.Columns.Add("SampleRate")
        general.Columns.Add("ReportLogo", GetType(Byte()))
        general.Columns.Add("Graph", GetType(Byte()))
        general.Columns.Add("DraveviaLogo", GetType(Byte()))

        db = general.NewRow
        db("ButtonDescription") = graphData.Desc
        db("ButtonID") = graphData.ButtonId
        db("ButtonType") = graphData.ButtonType

        db("HighAlarm") = Format(graphData.TempAlarmMax, "n2")
        db("LowAlarm") = Format(graphData.TempAlarmMin, "n2")

        db("MissionStart") = graphData.MissionStart
        db("SampleRate") = graphData.SampleRate

        db("ReportLogo") = getReportLogo()
        ' The chart is captured at this moment, so the image reflects whatever date range and
        ' chart choice are currently applied.
        db("Graph") = getChartImage()
        db("DraveviaLogo") = getDraveviaLogo()

        general.Rows.Add(db)

        ReportManager1.DataSources.Clear()
        ReportManager1.DataSources.Add("General", general)

        FileReportSlot1.FilePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\Dravevia\PelriLio\Reports\GraphReport.rst"

        Dim doc As PerpetuumSoft.Reporting.DOM.Document = FileReportSlot1.LoadReport()
        FileReportSlot1.SaveReport(doc)

        Dim previewForm As New PerpetuumSoft.Reporting.View.PreviewForm

        ' the previewForm displays the FileReportSlot1's content
        previewForm.ReportViewer.Source = FileReportSlot1

        ' render the document
        FileReportSlot1.RenderDocument()

        ' hide toolbar elements
        previewForm.ReportViewer.ShowContent = False
        previewForm.ReportViewer.ShowDesigner = False
        previewForm.ReportViewer.ShowOpen = False
        previewForm.ReportViewer.ShowRefresh = False
        previewForm.ReportViewer.ShowSave = False

        ' show the preview window maximized
        previewForm.WindowState = FormWindowState.Maximized

        previewForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Saves the chart as a JPEG file chosen by the user, and cancelling the dialog writes nothing.
    ''' </summary>
    Private Sub btnPrintGraph_Click(sender As Object, e As EventArgs) Handles btnPrintGraph.Click
        Dim result As DialogResult
        Dim sfd As New SaveFileDialog
        sfd.DefaultExt = "jpg"
        ' With AddExtension on, a file name typed without an extension gets ".jpg" from
        ' DefaultExt.
        sfd.AddExtension = True
        sfd.Filter = "jpeg image (*.jpg)|*.jpg"
        result = sfd.ShowDialog()

        If result = DialogResult.OK Then
            ' The exporter's output format is chosen by its MIME type.
            nccGraph.ImageExporter.SaveToFile(sfd.FileName, NImageFormat.CreateImageFormat("image/jpeg"))
        End If
    End Sub
#End Region

#Region "SELECT GRAPH DATA"
    ''' <summary>
    ''' Switching datasets follows the same worker pattern, so the change itself runs on the UI
    ''' thread in changeDataset.
    ''' </summary>
    Private Sub cbGraphData_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbGraphData.SelectedIndexChanged
        OsProgressBar1.Visible = True

        Dim worker As New System.ComponentModel.BackgroundWorker

        AddHandler worker.DoWork, AddressOf changeDataset_DoWork
        AddHandler worker.RunWorkerCompleted, AddressOf changeDataset_RunWorkerCompleted

        worker.RunWorkerAsync()
    End Sub

    Private Sub changeDataset_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeDataset))
    End Sub

    Private Sub changeDataset_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Makes the combo's choice the current dataset and then refreshes everything that depends on
    ''' it: the dataset controls, the table grid if its tab is open, and which of the two charts is
    ''' visible.
    ''' </summary>
    Private Sub changeDataset()
        ' SelectedIndex is set first because the report and date handlers in this class all read
        ' DataArray(SelectedIndex).
        SelectedIndex = cbGraphData.SelectedIndex

        UpdateDatasetControl()

        ' The grid is refilled only while the tables tab is showing, through a nested worker of
        ' its own. On any other tab the grid is left as it was.
        If tcData.SelectedTab Is tpTables Then
            Dim worker As New System.ComponentModel.BackgroundWorker

            AddHandler worker.DoWork, AddressOf datagrid_display_DoWork
            AddHandler worker.RunWorkerCompleted, AddressOf datagrid_display_RunWorkerCompleted

            worker.RunWorkerAsync()
        End If

        ' Exactly one of the histogram and the temperature/humidity chart is made visible,
        ' depending on the checkbox.
        If cbHistogram.Checked Then
            tempHumChart.Visible = False
            histChart.Visible = True
        Else
            tempHumChart.Visible = True
            histChart.Visible = False
        End If

        nccGraph.Refresh()
    End Sub
#End Region

#Region "SELECT START DATE"
    Private Sub cbStart_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbStart.SelectedIndexChanged
        OsProgressBar1.Visible = True

        Dim worker As New System.ComponentModel.BackgroundWorker

        AddHandler worker.DoWork, AddressOf changeStartDate_DoWork
        AddHandler worker.RunWorkerCompleted, AddressOf changeStartDate_RunWorkerCompleted

        worker.RunWorkerAsync()
    End Sub

    Private Sub changeStartDate_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeStartDate))
    End Sub

    Private Sub changeStartDate_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Applies a new start date to the selected dataset and rebinds its chart series to the new
    ''' range.
    ''' </summary>
    Private Sub changeStartDate()
        ' A start later than the end is refused, and the combo is set back to the index stored on
        ' the dataset. This raises SelectedIndexChanged again and re-applies the last accepted
        ' start. For example, with the end at 10:00, picking 11:00 snaps the combo back.
        If CDate(cbStart.SelectedItem) > CDate(cbEnd.SelectedItem) Then
            cbStart.SelectedIndex = DataArray(SelectedIndex).StartIndex
            Exit Sub
        End If

        ' The dataset stores both the date and the combo index, so a later rejection can restore
        ' the index.
        DataArray(SelectedIndex).SetStartDate(CDate(cbStart.SelectedItem), cbStart.SelectedIndex)

        Dim s1 As NSeries = Nothing

        ' Series are found by name, which is the button ID plus "Temp", "Hum" or "Hist"; e.g. ID
        ' "A1" gives "A1Temp". A series not found on the chart is skipped, so a dataset without
        ' humidity simply has no "Hum" rebind.
        s1 = getChartSeries(tempHumChart, DataArray(SelectedIndex).ButtonId & "Temp")
        If s1 IsNot Nothing Then rebindLineSeries(CType(s1, Nevron.Chart.NLineSeries), DataArray(SelectedIndex), "Temp")
        s1 = getChartSeries(tempHumChart, DataArray(SelectedIndex).ButtonId & "Hum")
        If s1 IsNot Nothing Then rebindLineSeries(CType(s1, Nevron.Chart.NLineSeries), DataArray(SelectedIndex), "Hum")
        s1 = getChartSeries(histChart, DataArray(SelectedIndex).ButtonId & "Hist")
        If s1 IsNot Nothing Then rebindBarSeries(CType(s1, Nevron.Chart.NBarSeries), DataArray(SelectedIndex), "Hist")

        ' The rebinds change only the bound data, and UpdateChartControl makes the chart control
        ' pick up the new range.
        nccGraph.DataBindingManager.UpdateChartControl()
    End Sub
#End Region

#Region "SELECT END DATE"
    Private Sub cbEnd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbEnd.SelectedIndexChanged
        OsProgressBar1.Visible = True

        Dim worker As New System.ComponentModel.BackgroundWorker

        AddHandler worker.DoWork, AddressOf changeEndDate_DoWork
        AddHandler worker.RunWorkerCompleted, AddressOf changeEndDate_RunWorkerCompleted

        worker.RunWorkerAsync()
    End Sub

    Private Sub changeEndDate_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Invoke(New MethodInvoker(AddressOf changeEndDate))
    End Sub

    Private Sub changeEndDate_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        If e.Error IsNot Nothing Then Application.OnThreadException(e.Error.GetBaseException)
    End Sub

    ''' <summary>
    ''' Mirrors changeStartDate for the end date. An end earlier than the start is rolled back to
    ''' the stored EndIndex; otherwise the end is stored and the three series are rebound.
    ''' </summary>
    Private Sub changeEndDate()
        If CDate(cbEnd.SelectedItem) < CDate(cbStart.SelectedItem) Then
            cbEnd.SelectedIndex = DataArray(SelectedIndex).EndIndex
            Exit Sub
        End If

        DataArray(SelectedIndex).SetEndDate(CDate(cbEnd.SelectedItem), cbEnd.SelectedIndex)

        Dim s1 As NSeries = Nothing

        s1 = getChartSeries(tempHumChart, DataArray(SelectedIndex).ButtonId & "Temp")
        If s1 IsNot Nothing Then rebindLineSeries(CType(s1, Nevron.Chart.NLineSeries), DataArray(SelectedIndex), "Temp")
        s1 = getChartSeries(tempHumChart, DataArray(SelectedIndex).ButtonId & "Hum")
        If s1 IsNot Nothing Then rebindLineSeries(CType(s1, Nevron.Chart.NLineSeries), DataArray(SelectedIndex), "Hum")
        s1 = getChartSeries(histChart, DataArray(SelectedIndex).ButtonId & "Hist")
        If s1 IsNot Nothing Then rebindBarSeries(CType(s1, Nevron.Chart.NBarSeries), DataArray(SelectedIndex), "Hist")

        nccGraph.DataBindingManager.UpdateChartControl()
    End Sub
#End Region

#Region "SHOW DATA LABELS"
    Private Sub cbShowLabels_CheckedChanged(sender As Object, e As EventArgs) Handles cbShowLabels.CheckedChanged
    End Sub

#End Region

#Region "DATA CURSOR"
    ''' <summary>
    ''' Checking the box switches the chart to the data cursor, and unchecking detaches the cursor
    ''' handlers and returns the chart to zoom mode.
    ''' </summary>
    Private Sub cbCoordinates_CheckedChanged(sender As Object, e As EventArgs) Handles cbCoordinates.CheckedChanged
        If cbCoordinates.Checked Then
            setupTempHumDataCursor()
        Else
            ' Detaching stops these two cursors from calling OnDataCursorChange while zoom mode is
            ' active.
            RemoveHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnDataCursorChange
            RemoveHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnDataCursorChange

            setupTempHumDataZoom()
        End If

    End Sub

    ''' <summary>
    ''' Shows the cursor position in the two text boxes. On the histogram the X axis is a plain
    ''' number; otherwise it holds dates as OLE Automation day counts.
    ''' </summary>
    Private Sub OnDataCursorChange(ByVal sender As Object, ByVal eventargs As EventArgs)
        Dim tempDate As Date
        If cbHistogram.Checked Then
            ' "0.00" always shows two decimals, e.g. 7.5 becomes "7.50".
            txtXAxis.Text = m_HorizontalAxisCursor.Value.ToString("0.00")
            txtYAxis.Text = m_VerticalAxisCursor.Value.ToString("0.00")
        Else
            ' FromOADate counts days from 30 December 1899, with the fraction giving the time of
            ' day; e.g. 1.5 becomes noon on 31 December 1899.
            tempDate = Date.FromOADate(m_HorizontalAxisCursor.Value)
            txtXAxis.Text = tempDate.ToString
            txtYAxis.Text = m_VerticalAxisCursor.Value.ToString("0.00")
        End If
    End Sub
#End Region

#Region "UTILITIES"
    ''' <summary>
    ''' Encodes the ReportLogo resource as JPEG bytes for a Byte() report column.
    ''' </summary>
    Private Function getReportLogo() As Byte()
        Dim ms As MemoryStream
        ' Each read of a My.Resources property builds a new Bitmap, so disposing it below frees
        ' only this copy.
        Dim bm = My.Resources.ReportLogo
        ms = New MemoryStream
        bm.Save(ms, Imaging.ImageFormat.Jpeg)
        Dim temp() As Byte
        temp = ms.ToArray
        bm.Dispose()
        ms.Close()
        Return temp
    End Function

    ''' <summary>
    ''' Works like getReportLogo but encodes as PNG, which keeps the transparent background that
    ''' JPEG would lose.
    ''' </summary>
    Private Function getDraveviaLogo() As Byte()
        Dim ms As MemoryStream
        Dim bm = My.Resources.DraveviaMiniLogoTransparent
        ms = New MemoryStream
        bm.Save(ms, Imaging.ImageFormat.Png)
        Dim temp() As Byte
        temp = ms.ToArray
        bm.Dispose()
        ms.Close()
        Return temp
    End Function

    ''' <summary>
    ''' Snapshots the chart as JPEG bytes for the graph report's Graph column. ToArray copies the
    ''' bytes out before the stream is closed.
    ''' </summary>
    Private Function getChartImage() As Byte()
        Dim ms As New MemoryStream
        nccGraph.ImageExporter.SaveToStream(ms, NImageFormat.CreateImageFormat("image/jpeg"))
        Dim temp() As Byte
        temp = ms.ToArray
        ms.Close()
        Return temp
    End Function
#End Region

End Class
