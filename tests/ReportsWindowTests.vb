Imports Nevron.Chart
Imports System.Drawing

''' <summary>
''' The Reports window opened from the main window's Reports button: datasets, range, alarm and
''' average lines, colours, coordinates, tables and the saved chart image.
''' </summary>
Public Class ReportsWindowTests

    ''' <summary>
    ''' Taken from PrintedReportTests, so both classes work on the same bus and saved file.
    ''' </summary>
    Private Const DS1923 As String = PrintedReportTests.DS1923, Saved As String = PrintedReportTests.Saved
    Private Shared ReadOnly SavedFile As String = PrintedReportTests.SavedFile

    ' Reads the mission of the logger at this address in a new main window (Refresh List, select, Load Data), clicks
    ' Reports and works the window with work, then closes it; the further answers go to the dialogs the work opens.
    Friend Shared Sub InReports(ByVal address As String, ByVal work As Action(Of GraphDisplayDesign), ByVal ParamArray answers() As Object)
        ' Set only when the Reports window reaches the window answer, so a window that never opens
        ' fails the final assertion.
        Dim opened As Boolean = False
        ' The window answer goes first in the list given to Dialogs, ahead of the caller's answers
        ' for the dialogs that work opens.
        Dim window As Action(Of Form) =
            Sub(f)
                opened = True
                Try
                    ' Loading work is let finish before work touches the window.
                    Settle(CType(f, GraphDisplayDesign))
                    work(CType(f, GraphDisplayDesign))
                Finally
                    ' The window is closed even when an assertion in work fails.
                    f.Close()
                End Try
            End Sub
        ' The window's work must reach its controls from their own thread: Mono then throws on any other.
        Control.CheckForIllegalCrossThreadCalls = True
        ' The Finally block restores the flag, so later tests run with cross-thread checks off
        ' again.
        Try
            Using m As New MainFormDesign, dialogs As New Dialogs({CObj(window)}.Concat(answers).ToArray())
                m.Show()
                ' The logger list must be refreshed before the address can be selected. Go then
                ' loads its mission, and only after that is Reports clicked.
                m.btnRefresh.PerformClick()
                m.cbButtons.SelectedItem = address
                m.btnGo.PerformClick()
                m.btnGraphDisplay.PerformClick()
            End Using
        Finally
            Control.CheckForIllegalCrossThreadCalls = False
        End Try
        Assert.True(opened)
    End Sub

    ' Lets the window's background work end: handles messages until its progress bar has stayed hidden a while.
    Friend Shared Sub Settle(ByVal g As GraphDisplayDesign)
        ' Counts consecutive checks with the progress bar hidden, and resets to 0 whenever the bar
        ' shows. Eight checks of 25 ms each mean about 200 ms hidden, within at most 800 checks,
        ' about 20 seconds.
        Dim hidden As Integer = 0
        For i As Integer = 1 To 800
            If hidden = 8 Then Exit Sub
            Application.DoEvents()
            Threading.Thread.Sleep(25)
            hidden = If(g.OsProgressBar1.Visible, 0, hidden + 1)
        Next
        Assert.Fail("The Reports window's work did not end")
    End Sub

    ' Takes the user's steps one after the other, each with the window's work it starts.
    Friend Shared Sub Act(ByVal g As GraphDisplayDesign, ByVal ParamArray steps() As Action)
        ' Each step is followed by Settle, so the next step starts only after the work of the
        ' previous one has ended.
        For Each s As Action In steps
            s()
            Settle(g)
        Next
    End Sub

    ' Answers a Mono file dialog with this file: types it into the name box and presses Open or Save.
    Friend Shared Function Choose(ByVal file As String) As Action(Of Form)
        Return Sub(f)
            ' The name box is the first ComboBox whose exact type is ComboBox and whose style lets
            ' text be typed; subclasses are skipped.
            Dialogs.FindAll(Of ComboBox)(f).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
            ' Takes the first button labelled Save or Open, whichever the dialog shows.
            Dialogs.FindAll(Of Button)(f).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
        End Sub
    End Function

    ' How many pixels (of every other column) are clearly bluer than red and green, as the temperature line is.
    Friend Shared Function Bluish(ByVal picture As Bitmap) As Integer
        Bluish = 0
        ' Only every other column is sampled, which halves the work. A pixel counts when blue
        ' exceeds the larger of red and green by more than 30: (0, 0, 255) counts, and (100, 100,
        ' 120) does not.
        For x As Integer = 0 To picture.Width - 1 Step 2
            For y As Integer = 0 To picture.Height - 1
                Dim p As Color = picture.GetPixel(x, y)
                If CInt(p.B) - Math.Max(p.R, p.G) > 30 Then Bluish += 1
            Next
        Next
    End Function

    Private Shared Function Series(ByVal g As GraphDisplayDesign, ByVal name As String) As NSeries
        ' Searches every chart and returns Nothing when no series has the name; the removal tests
        ' rely on that.
        Return g.nccGraph.Charts.SelectMany(Function(c) c.Series).FirstOrDefault(Function(s) s.Name = name)
    End Function

    Private Shared Function Values(ByVal g As GraphDisplayDesign, ByVal name As String) As Double()
        ' Values are rounded to three decimals so they compare exactly with literals. A missing
        ' series throws here.
        Return Series(g, name).Values.Select(Function(v) Math.Round(v, 3)).ToArray()
    End Function

    ' The line chart's constant lines as "tag=value", the saved file's tagged "saved" and the mission's untagged.
    Private Shared Function Lines(ByVal g As GraphDisplayDesign) As String()
        ' The mission's address is stripped from tags, and the saved serial becomes "saved ". A
        ' line of width 0 is marked hidden, so a tag of Saved & "TempAvg" with value 4.75 reads
        ' "saved TempAvg=4.75".
        Return g.nccGraph.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines.Select(
            Function(l) $"{l.Tag}={l.Value:0.###}{If(l.StrokeStyle.Width.Value = 0, " hidden", "")}".Replace(DS1923, "").Replace(Saved, "saved ")).ToArray()
    End Function

    <Fact>
    Public Sub MissionOpensWithItsLinesAndAnInsertedFileShowsItsHistogram()
        PrintedReportTests.Prepare()
        InReports(DS1923, Sub(g)
            Assert.Equal({18.0, 18.5, 19.5, 21, 22, 22.5}, Values(g, DS1923 & "Temp"))
            ' The logged humidities 55, 57 and 61 are charted as 55.2, 57 and 61.2.
            Assert.Equal({55.2, 57, 61.2, 63, 58.2, 52.2}, Values(g, DS1923 & "Hum"))
            Assert.False(g.gbHistogram.Visible Or g.btnAlarmLog.Visible)
            ' The help label must be at least as tall as its text wrapped to a width of 200
            ' pixels.
            Assert.True(g.lblHelp.Height >= TextRenderer.MeasureText(g.lblHelp.Text, g.lblHelp.Font, New Size(200, 0), TextFormatFlags.WordBreak).Height)
            Act(g, Sub() g.btnInsertDataset.PerformClick())
            Assert.Equal({DS1923 & " Currently Loaded", Saved & " Freezer"}, g.cbGraphData.Items.Cast(Of String)())
            ' Index 0 is selected before index 1, so the saved dataset is chosen by a real change
            ' of selection.
            Act(g, Sub() g.cbGraphData.SelectedIndex = 0, Sub() g.cbGraphData.SelectedIndex = 1, Sub() g.cbHistogram.Checked = True)
            Assert.Equal("2026/11/01 08:30:00", g.cbEnd.Text)
            Assert.True(g.gbHistogram.Visible And g.nccGraph.Charts(1).Visible And Not g.nccGraph.Charts(0).Visible)
            ' The 2.75 bin has a count of 0 and gets no point.
            Assert.Equal({0.75, 4.75, 8.75}, Series(g, Saved & "Hist").XValues)
            Assert.Equal({1.0, 2, 1}, Values(g, Saved & "Hist"))
            Act(g, Sub() g.btnReset.PerformClick())
            ' Reset leaves the histogram's bins as they were.
            Assert.Equal({0.75, 4.75, 8.75}, Series(g, Saved & "Hist").XValues)
            Act(g, Sub() g.btnRemoveDataSet.PerformClick())
            Assert.Equal({DS1923 & " Currently Loaded"}, g.cbGraphData.Items.Cast(Of String)())
            Assert.True(g.nccGraph.Charts(0).Visible And Not g.nccGraph.Charts(1).Visible)
            ' Removing the dataset takes both its line series and its histogram series off the
            ' chart.
            Assert.Null(Series(g, Saved & "Temp"))
            Assert.Null(Series(g, Saved & "Hist"))
        End Sub, Choose(SavedFile))
    End Sub

    <Fact>
    Public Sub RangeAlarmsAveragesColourAndResetReachTheChart()
        PrintedReportTests.Prepare()
        InReports(DS1923, Sub(g)
            ' Indices 1 to 4 keep 18.5, 19.5, 21 and 22.
            Act(g, Sub() g.cbStart.SelectedIndex = 1, Sub() g.cbEnd.SelectedIndex = 4)
            Assert.Equal({18.5, 19.5, 21, 22}, Values(g, DS1923 & "Temp"))
            ' The humidity series starts at the same reading as the temperature range, as an OLE
            ' Automation date.
            Assert.Equal(g.DataArray(0).TimeArray(1).ToOADate(), Series(g, DS1923 & "Hum").XValues(0))
            Act(g, Sub() g.cbTempAlarm.Checked = True, Sub() g.cbTempAverage.Checked = True, Sub() g.cbHumidAlarm.Checked = True, Sub() g.cbHumidAverage.Checked = True)
            ' 20.25 is the mean of the four temperatures in the range: 81 ÷ 4.
            Assert.Equal({"TempAvg=20.25", "HumAlarmMin=30", "HumAlarmMax=60", "HumAvg=57.8"}, Lines(g))
            Act(g, Sub() g.cbHumidity.Checked = False)
            Assert.False(Series(g, DS1923 & "Hum").Visible)
            With g.DataArray(0)
                Assert.Equal({True, False, True, True, True, True}, { .ShowTemp, .ShowHumid, .ShowTempAlarms, .ShowHumidAlarms, .ShowTempAverage, .ShowHumidAverage})
            End With
            ' The color is preset and the dialog is answered with OK, so the dialog hands back
            ' orange.
            g.ColorDialog1.Color = Color.Orange
            Act(g, Sub() g.btnHumidAlarmColor.PerformClick())
            ' Index 1 of the constant lines is HumAlarmMin, following the order checked above.
            Assert.Equal(Color.Orange, g.nccGraph.Charts(0).Axis(StandardAxis.PrimaryY).ConstLines(1).StrokeStyle.Color)
            ' Only the humidity alarm color changes; the temperature color stays blue.
            Assert.Equal({Color.Orange, Color.Blue}, {g.DataArray(0).HumidAlarmMinColor, g.DataArray(0).TempColor})
            Act(g, Sub() g.btnReset.PerformClick())
            Assert.Equal(6, Series(g, DS1923 & "Temp").Values.Count)
            ' Reset brings back all six readings and the full range from 0 to 5.
            Assert.Equal({0, 5}, {g.cbStart.SelectedIndex, g.cbEnd.SelectedIndex})
        End Sub, DialogResult.OK)
    End Sub

    <Fact>
    Public Sub CoordinatesFollowTheMouseAndTablesListTheReadings()
        PrintedReportTests.Prepare()
        InReports(DS1923, Sub(g)
            ' Cursor moves to the chart's corner and then to its centre, with the window settling
            ' after each move.
            Act(g, Sub() g.cbCoordinates.Checked = True, Sub() Cursor.Position = g.nccGraph.PointToScreen(New Point(1, 1)),
                Sub() Cursor.Position = g.nccGraph.PointToScreen(New Point(g.nccGraph.Width \ 2, g.nccGraph.Height \ 2)))
            Assert.InRange(CDate(g.txtXAxis.Text), g.DataArray(0).TimeArray.First(), g.DataArray(0).TimeArray.Last())
            ' The range from 18 to 63 covers both the temperatures and the humidities, which share
            ' the Y axis.
            Assert.InRange(CDbl(g.txtYAxis.Text), 18.0, 63.0)
            ' Switching tabs away and back must leave the grid bound to the same readings.
            For Each tab As TabPage In {g.tpTables, g.tpGraphs, g.tpTables}
                g.tcData.SelectedTab = tab
            Next
            Dim table As DataTable = CType(g.dgDataReadings.DataSource, DataTable)
            ' Cells hold text formatted to two decimals.
            Assert.Equal({"18.00", "18.50", "19.50", "21.00", "22.00", "22.50"}, table.Rows.Cast(Of DataRow).Select(Function(r) r("Temperature")))
            Assert.Equal("57.00", table.Rows(1)("Humidity"))
        End Sub)
    End Sub

    <Fact>
    Public Sub SaveGraphWritesTheChartAsJpeg()
        PrintedReportTests.Prepare()
        ' size is filled in inside the window's work and read after the window has closed.
        Dim jpeg As String = Path.Combine(PrintedReportTests.Folder, "graph.jpg"), size As Size
        ' The old file is deleted so that the file read below is the one this run wrote.
        File.Delete(jpeg)
        InReports(DS1923, Sub(g)
            size = g.nccGraph.Size
            g.btnPrintGraph.PerformClick()
        End Sub, Choose(jpeg))
        Using picture As New Bitmap(jpeg)
            ' The format is read from the file's content, not from its name.
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, picture.RawFormat.Guid)
            Assert.Equal(size, picture.Size)
            Assert.InRange(Bluish(picture), 50, 5000)
        End Using
    End Sub

    <Fact>
    Public Sub DatasetListFollowsRemovalsDownToEmptyAndInsertsAgain()
        PrintedReportTests.Prepare()
        ' The saved file again, with a histogram of one bin.
        Dim oneBin As String = Path.Combine(PrintedReportTests.Folder, "onebin.sbd")
        ' Every TempHist line except the 0.75 bin is dropped; all other lines are kept.
        File.WriteAllLines(oneBin, File.ReadAllLines(SavedFile).Where(Function(l) Not l.StartsWith("TempHist,") OrElse l.StartsWith("TempHist,0.75")))
        InReports(DS1923, Sub(g)
            ' The mission is removed while the saved file stays, which leaves one dataset.
            Act(g, Sub() g.btnInsertDataset.PerformClick(), Sub() g.cbGraphData.SelectedIndex = 0, Sub() g.btnRemoveDataSet.PerformClick())
            Assert.Equal({Saved & " Freezer"}, g.cbGraphData.Items.Cast(Of String)())
            ' Both the window's index and the list's index move back to the one remaining dataset.
            Assert.Equal({0, 0}, {g.SelectedIndex, g.cbGraphData.SelectedIndex})
            Assert.Equal("2026/11/01 08:00:00", g.cbStart.Text)
            Act(g, Sub() g.btnRemoveDataSet.PerformClick())
            ' Removing the last dataset clears the array instead of leaving it empty.
            Assert.Null(g.DataArray)
            Assert.Empty(g.cbGraphData.Items)
            Assert.False(g.cbTemperature.Enabled)
            ' This insert receives the second answer, the one-bin file, which carries the same
            ' serial and description.
            Act(g, Sub() g.btnInsertDataset.PerformClick())
            Assert.Equal({Saved & " Freezer"}, g.cbGraphData.Items.Cast(Of String)())
            Assert.True(g.cbTemperature.Enabled)
            Assert.Equal({4.0, 9, 1, 5}, Values(g, Saved & "Temp"))
            Assert.Equal({0.75}, g.DataArray(0).HistArray)
        End Sub, Choose(SavedFile), Choose(oneBin))
    End Sub

    <Fact>
    Public Sub StartAfterEndIsRefusedAndAOneReadingRangeKept()
        PrintedReportTests.Prepare()
        InReports(DS1923, Sub(g)
            Act(g, Sub() g.cbStart.SelectedIndex = 2, Sub() g.cbEnd.SelectedIndex = 1)
            ' An end index before the start is refused: the end goes back to 5, and the range
            ' stays 2 to 5.
            Assert.Equal({5, 2, 5}, {g.cbEnd.SelectedIndex, g.DataArray(0).StartIndex, g.DataArray(0).EndIndex})
            Act(g, Sub() g.cbEnd.SelectedIndex = 3, Sub() g.cbStart.SelectedIndex = 4)
            ' A start index after the end is refused in the same way, and the start goes back to
            ' 2.
            Assert.Equal({2, 2, 3}, {g.cbStart.SelectedIndex, g.DataArray(0).StartIndex, g.DataArray(0).EndIndex})
            Act(g, Sub() g.cbStart.SelectedIndex = 3)
            ' A start equal to the end keeps exactly one reading.
            Assert.Equal({21.0}, Values(g, DS1923 & "Temp"))
            Assert.Equal(g.DataArray(0).TimeArray(3), g.DataArray(0).EndDate)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConstantLinesAreHiddenShownAndRemovedByTheirDatasetsTag()
        PrintedReportTests.Prepare()
        InReports(DS1923, Sub(g)
            Act(g, Sub() g.cbTempAlarm.Checked = True, Sub() g.cbTempAverage.Checked = True, Sub() g.cbHumidAlarm.Checked = True, Sub() g.btnInsertDataset.PerformClick(),
                Sub() g.cbTempAlarm.Checked = True, Sub() g.cbTempAverage.Checked = True, Sub() g.cbTempAlarm.Checked = False)
            ' The saved mean 4.75 is (4 + 9 + 1 + 5) ÷ 4, and the mission's 20.25 is 121.5 ÷ 6.
            ' Unchecking the temperature alarm for the saved dataset sets its lines to width 0
            ' instead of removing them.
            Assert.Equal({"TempAvg=20.25", "HumAlarmMin=30", "HumAlarmMax=60", "saved TempAlarmMin=2 hidden",
                          "saved TempAlarmMax=8 hidden", "saved TempAvg=4.75"}, Lines(g))
            Act(g, Sub() g.cbTempAlarm.Checked = True)
            ' Checking the box again gives the hidden lines back their width.
            Assert.Equal(6, Lines(g).Count(Function(l) Not l.EndsWith("hidden")))
            Act(g, Sub() g.btnRemoveDataSet.PerformClick())
            ' Removal drops only the lines tagged with the saved serial.
            Assert.Equal({"TempAvg=20.25", "HumAlarmMin=30", "HumAlarmMax=60"}, Lines(g))
        End Sub, Choose(SavedFile))
    End Sub

    <Fact>
    Public Sub FahrenheitDatasetsAndTheirMean()
        PrintedReportTests.Prepare("F")
        Try
            InReports(DS1923, Sub(g)
                Assert.Equal("°F", g.lblTempScale.Text)
                ' Readings are converted as °C × 1.8 + 32; for example, 18 becomes 64.4.
                Assert.Equal({64.4, 65.3, 67.1, 69.8, 71.6, 72.5}, g.DataArray(0).TempArray.Select(Function(t) Math.Round(t, 3)))
                ' Temperature limits of 0 and 30 become 32 and 86, while the humidity limits are
                ' unchanged.
                Assert.Equal({32.0, 86, 30, 60}, {g.DataArray(0).TempAlarmMin, g.DataArray(0).TempAlarmMax, g.DataArray(0).HumidAlarmMin, g.DataArray(0).HumidAlarmMax})
                Act(g, Sub() g.btnInsertDataset.PerformClick(), Sub() g.cbTempAverage.Checked = True)
                Assert.Equal({39.2, 48.2, 33.8, 41.0}, g.DataArray(1).TempArray.Select(Function(t) Math.Round(t, 3)))
                ' Only bins with a count above 0 are kept. 0.75, 4.75 and 8.75 convert to 33.35,
                ' 40.55 and 47.75.
                Assert.Equal({33.35, 40.55, 47.75}, g.DataArray(1).HistArray.Where(Function(t, i) g.DataArray(1).HistCounts(i) > 0).Select(Function(t) Math.Round(t, 3)))
                Assert.Equal({"saved TempAvg=40.55"}, Lines(g))
            End Sub, Choose(SavedFile))
        Finally
            ' Celsius is restored even when an assertion fails, so the settings file is not left
            ' in Fahrenheit.
            Call New Common().WriteLogInfo("Settings", "Scale", "C", "PelriLio.xml")
        End Try
    End Sub
End Class
