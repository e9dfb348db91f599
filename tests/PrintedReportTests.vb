Imports System.Drawing
Imports PerpetuumSoft.Reporting.DOM

''' <summary>
''' The printed reports of the Reports window (Alarm Log, Tabular Report, Graph Report), as their
''' previews show them.
''' </summary>
Public Class PrintedReportTests

    ''' <summary>
    ''' Addresses of the loggers written to the bus file by Prepare, used to pick each mission in
    ''' the main window; Saved is the serial inside the saved file, so it appears in Logger ID lines
    ''' and in series names only after that file is inserted.
    ''' </summary>
    Friend Const DS1923 As String = "E50000000A6B7C41", Saved As String = "1A0000004E5F6021", DS1921 As String = "3C0000001F2E4D21", Quiet1921 As String = "5A0000002B3C4D21", Lab1922 As String = "7100000004D3C241", Humid1923 As String = "2B0000000C1D2E41"
    ''' <summary>
    ''' Shared with ReportsWindowTests, which writes its own JPEG and one-bin file into the same
    ''' folder.
    ''' </summary>
    Friend Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "ReportsTests")
    Friend Shared ReadOnly SavedFile As String = Path.Combine(Folder, "saved1921.sbd")
    ''' <summary>
    ''' Set by Keep when a preview appears and polled by Print; Print clears it before each click so
    ''' a document from an earlier report is never returned.
    ''' </summary>
    Private Shared shown As Document

    ' Writes the bus (ended missions: a DS1923 whose low temperature limit is 0, two DS1921 at 10 minutes with limits
    ' 2 and 8 °C, one with a high and a low alarm of two samples each, one without alarms, a DS1922L with one low alarm and a DS1923 that logged
    ' only humidity), a saved DS1921 file with two
    ' alarms, the scale, evaluation day 1 and the report templates, for these tests and ReportsWindowTests.
    Friend Shared Sub Prepare(Optional ByVal scale As String = "C")
        Directory.CreateDirectory(Folder)
        ' Both DS1921 records append this same text, so a change here alters both loggers and the
        ' "8.00" and "2.00" limits the alarm tests expect.
        Dim bus As String = Path.Combine(Folder, "bus.txt"), ended As String = "|sample_rate=600|temp_low_alarm=2|temp_low_enabled=1|temp_high_alarm=8|temp_high_enabled=1"
        ' The whole text is split on "|", so each key=value pair and each [logger] marker becomes
        ' its own line. With limits 2 and 8, the first DS1921 has 8.5 and 9 above the high limit
        ' at samples 3 and 4, and 1.5 and 1 below the low limit at samples 8 and 9. Each pair
        ' spans two 10-minute samples, which gives the 20-minute durations. The DS1922L has only
        ' 1.875 under its limit of 2.
        File.WriteAllLines(bus, ("adapter=D9000000139A2781|[logger]|type=DS1923|address=" & DS1923 & "|mission_start=2026-12-14 06:00:00|sample_rate=900" &
            "|temp_low_alarm=0|temp_low_enabled=1|temp_high_alarm=30|temp_high_enabled=1|humidity_low_alarm=30|humidity_low_enabled=1|humidity_high_alarm=60" &
            "|humidity_high_enabled=1|samples=18/55 18.5/57 19.5/61 21/63 22/58 22.5/52|[logger]|type=DS1921|address=" & DS1921 & ended &
            "|mission_start=2026-11-30 08:00:00|samples=4.5 5 6 8.5 9 7 5 3 1.5 1 2.5 4|[logger]|type=DS1921|address=" & Quiet1921 & ended &
            "|mission_start=2026-12-01 09:00:00|samples=4 5 5 6|[logger]|type=DS1922L|address=" & Lab1922 & "|mission_start=2026-12-10 14:30:00|sample_rate=300" &
            "|temp_low_alarm=2|temp_low_enabled=1|temp_resolution=0.0625|samples=4.125 1.875 2.0625|[logger]|type=DS1923|address=" & Humid1923 &
            "|mission_start=2026-12-12 06:00:00|sample_rate=900|temp_channel=0|samples=20/55 20/57 20/61").Split("|"c))
        ' Set before any main window is created, so the window reads this bus; the setting lasts
        ' for the process, and each later Prepare rewrites the same file.
        Environment.SetEnvironmentVariable("PELRILIO_BUS", bus)
        ' Readings 4, 9, 1 and 5 at 10-minute steps put 9 over the high limit of 8 and 1 under the
        ' low limit of 2, which matches the two TempAlarm pairs. The 2.75 histogram bin has a
        ' count of 0, so the graph tests expect only the three bins 0.75, 4.75 and 8.75.
        File.WriteAllLines(SavedFile, ("Serial," & Saved & "|Type,DS1921|MissionStart,2026/11/01 08:00:00|TempAlarmHigh,8|TempAlarmLow,2" &
            "|CustomDesc,Freezer|TempSampleRate,10|Temp,2026/11/01 08:00:00,4|Temp,2026/11/01 08:10:00,9|Temp,2026/11/01 08:20:00,1" &
            "|Temp,2026/11/01 08:30:00,5|TempHist,0.75,1|TempHist,2.75,0|TempHist,4.75,2|TempHist,8.75,1|TempAlarm,High alarm: 11/01/2026 08:10:00" &
            "|TempAlarm,Duration:   10 minutes|TempAlarm,Low alarm:  11/01/2026 08:20:00|TempAlarm,Duration:   10 minutes").Split("|"c))
        Dim c As New Common
        ' The scale is rewritten on every call, so a test that passes "F" must put "C" back
        ' itself.
        c.WriteLogInfo("Settings", "Scale", scale, "PelriLio.xml")
        c.WriteLogInfo("Evaluation", "FirstRun", Today.ToString("yyyy-MM-dd"), "PelriLio.xml")
        Dim reports As String = Path.Combine(Common.DataFolder, "Reports")
        Directory.CreateDirectory(reports)
        ' Templates are copied from the test output's Reports folder, and the copy overwrites any
        ' older template already in the data folder.
        For Each template As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Reports"), "*.rst")
            File.Copy(template, Path.Combine(reports, Path.GetFileName(template)), True)
        Next
    End Sub

    ' Answers a report preview: keeps the document it shows and closes it on the thread it runs on.
    Private Shared ReadOnly Keep As Action(Of Form) = Sub(f)
                                                          ' The form is cast to the preview type, so this
                                                          ' answer fits only a report preview; any other form
                                                          ' throws here.
                                                          shown = CType(f, PerpetuumSoft.Reporting.View.PreviewForm).ReportViewer.Source.RenderedDocument
                                                          ' Closing is posted rather than done at once, so the
                                                          ' close runs after this answer returns, on the
                                                          ' preview's own thread.
                                                          f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                                                      End Sub

    ' Clicks a report button and waits until its preview has been shown and closed; returns what it showed.
    Private Shared Function Print(ByVal g As GraphDisplayDesign, ByVal button As Button) As Document
        shown = Nothing
        button.PerformClick()
        ' Waits at most 400 × 25 ms, about 10 seconds, pumping messages so the preview can open
        ' and Keep can run.
        For i As Integer = 1 To 400
            If shown IsNot Nothing Then Exit For
            Application.DoEvents()
            Threading.Thread.Sleep(25)
        Next
        ' The window's background work is allowed to end before the caller asserts anything about
        ' it.
        ReportsWindowTests.Settle(g)
        ' Fails here if the wait ran out before any preview was kept.
        Assert.NotNull(shown)
        Return shown
    End Function

    ' The text of the document's title, fields and headings.
    Private Shared Function Texts(ByVal doc As Document) As String()
        ' Items come back in document order, so callers compare against Details in the same order
        ' the report lays them out.
        Return doc.Items.Where(Function(i) i.Text IsNot Nothing).Select(Function(i) i.Text).ToArray()
    End Function

    ' The rows of the document's n-th table, cells joined by "|".
    Private Shared Function Rows(ByVal doc As Document, ByVal n As Integer) As String()
        ' n counts only table items, from zero. An empty cell still adds its separator, which is
        ' why tabular rows end in "|".
        Return doc.Items.Where(Function(i) i.Kind = "Table").ElementAt(n).Table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray()
    End Function

    ''' <summary>
    ''' Sizes of the image items in document order, compared with Logos and the chart size.
    ''' </summary>
    Private Shared Function Pictures(ByVal doc As Document) As Size()
        Return doc.Items.Where(Function(i) i.Kind = "Image").Select(Function(i) i.Picture.Size).ToArray()
    End Function

    ' Title, description, ID, type, mission start, sample rate and alarm limits of the dataset shown.
    Private Shared Function Details(ByVal title As String, ByVal d As Common.GraphData, ByVal high As String, ByVal low As String) As String()
        ' MissionStart goes through the current culture's ToString, as the report does. The limits
        ' arrive as preformatted text, such as "8.00".
        Return {title, "Description: " & d.Desc, "Logger ID: " & d.ButtonId, "Logger type: " & d.ButtonType, "Mission start: " & d.MissionStart.ToString(),
                "Sample rate: " & d.SampleRate, "High alarm: " & high, "Low alarm: " & low}
    End Function

    ''' <summary>
    ''' Report logo first and mini logo second; the graph report puts its chart between them.
    ''' </summary>
    Private Shared ReadOnly Logos As Size() = {PelriLio.My.Resources.ReportLogo.Size, PelriLio.My.Resources.DraveviaMiniLogoTransparent.Size}

    <Fact>
    Public Sub AlarmLogShowsTheLoggerLogosAndEachAlarmWithItsDuration()
        Prepare()
        ReportsWindowTests.InReports(DS1921, Sub(g)
            Assert.True(g.btnAlarmLog.Visible)
            Dim doc As Document = Print(g, g.btnAlarmLog)
            Dim t() As Date = g.DataArray(0).TimeArray
            Assert.Equal(Details("Alarm Log", g.DataArray(0), "8.00", "2.00").Concat({"Alarms"}), Texts(doc))
            ' The low alarm row comes before the high alarm row. Each has two 10-minute samples,
            ' which gives 20 minutes, and times are taken from TimeArray so they format the same
            ' way as the report.
            Assert.Equal({"Low alarm:  " & t(8) & "|Duration:   20 minutes", "High alarm: " & t(3) & "|Duration:   20 minutes"}, Rows(doc, 0))
            Assert.Equal(Logos, Pictures(doc))
        End Sub, Keep)
    End Sub

    <Fact>
    Public Sub TabularReportShowsTheAlarmsAndTheReadingsOfTheChosenRange()
        Prepare()
        ReportsWindowTests.InReports(DS1921, Sub(g)
            ' Start index 2 and end index 5 keep four readings, 6, 8.5, 9 and 7, with both ends
            ' included.
            ReportsWindowTests.Act(g, Sub() g.cbStart.SelectedIndex = 2, Sub() g.cbEnd.SelectedIndex = 5)
            Dim doc As Document = Print(g, g.btnPrintTabularReport)
            Dim t() As Date = g.DataArray(0).TimeArray
            Assert.Equal(Details("Tabular Report", g.DataArray(0), "8.00", "2.00").Concat({"Alarms", "Readings"}), Texts(doc))
            ' The alarm table still has two rows even though the chosen range holds only the high
            ' alarm's samples.
            Assert.Equal(2, Rows(doc, 0).Length)
            ' The third cell is empty because the DS1921 records have no humidity.
            Assert.Equal({t(2) & "|6.00|", t(3) & "|8.50|", t(4) & "|9.00|", t(5) & "|7.00|"}, Rows(doc, 1))
            Assert.Equal(Logos, Pictures(doc))
        End Sub, Keep)
    End Sub

    <Fact>
    Public Sub GraphReportShowsTheDetailsAndTheChart()
        Prepare()
        ReportsWindowTests.InReports(DS1923, Sub(g)
            Dim doc As Document = Print(g, g.btnPrintGraphReport)
            ' A low limit of 0 still prints as "0.00".
            Assert.Equal(Details("Graph Report", g.DataArray(0), "30.00", "0.00"), Texts(doc))
            ' The chart image has the same size as the chart control on screen.
            Assert.Equal({Logos(0), g.nccGraph.Size, Logos(1)}, Pictures(doc))
            ' The second image is the chart; a blue pixel count between 50 and 5000 shows that a
            ' temperature line was drawn.
            Assert.InRange(ReportsWindowTests.Bluish(CType(doc.Items.Where(Function(i) i.Kind = "Image").ElementAt(1).Picture, Bitmap)), 50, 5000)
        End Sub, Keep)
    End Sub

    <Fact>
    Public Sub AlarmLogOfAMissionWithoutAlarmsHasAnEmptyAlarmTable()
        Prepare()
        ReportsWindowTests.InReports(Quiet1921, Sub(g)
            Dim doc As Document = Print(g, g.btnAlarmLog)
            Assert.Equal(Details("Alarm Log", g.DataArray(0), "8.00", "2.00").Concat({"Alarms"}), Texts(doc))
            Assert.Empty(Rows(doc, 0))
            ' Single also checks that the alarm log holds exactly one table, which keeps its two
            ' columns even with no rows.
            Assert.Equal({"Alarm", "Duration"}, doc.Items.Single(Function(i) i.Kind = "Table").Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        End Sub, Keep)
    End Sub

    <Fact>
    Public Sub TabularReportShowsALoneAlarmLineWithABlankDuration()
        Prepare()
        ' The one reading under 2 °C yields a single line, and its duration cell is empty.
        ReportsWindowTests.InReports(Lab1922, Sub(g) Assert.Equal({"Low Alarm Triggered|"}, Rows(Print(g, g.btnPrintTabularReport), 0)), Keep)
    End Sub

    <Fact>
    Public Sub ALoggerThatLoggedOnlyHumidityShowsItsLineTableAndTabularReport()
        Prepare()
        ReportsWindowTests.InReports(Humid1923, Sub(g)
            Dim t() As Date = g.DataArray(0).TimeArray
            ' Only one series is drawn, holding the three humidity readings.
            Assert.Equal(3, g.nccGraph.Charts(0).Series.Single().Values.Count)
            g.tcData.SelectedTab = g.tpTables
            ' The logged 55, 57 and 61 are listed as 55.20, 57.00 and 61.20, with the temperature
            ' cell empty.
            Dim expected() As String = {t(0) & "||55.20", t(1) & "||57.00", t(2) & "||61.20"}
            Assert.Equal(expected, CType(g.dgDataReadings.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            ' The printed readings table matches the window's grid row for row.
            Assert.Equal(expected, Rows(Print(g, g.btnPrintTabularReport), 1))
        End Sub, Keep)
    End Sub

    <Fact>
    Public Sub TabularRangeIncludesBothEndsAndSavedAlarmsPairUp()
        Prepare()
        ReportsWindowTests.InReports(Quiet1921, Sub(g)
            ' The inserted saved file becomes the selected dataset; start and end both at index 1
            ' keep only its 08:10 reading.
            ReportsWindowTests.Act(g, Sub() g.btnInsertDataset.PerformClick(), Sub() g.cbStart.SelectedIndex = 1, Sub() g.cbEnd.SelectedIndex = 1)
            Dim doc As Document = Print(g, g.btnPrintTabularReport)
            ' Index 2 of Texts is the Logger ID line, following the order of Details.
            Assert.Equal("Logger ID: " & Saved, Texts(doc)(2))
            Assert.Equal({New Date(2026, 11, 1, 8, 10, 0) & "|9.00|"}, Rows(doc, 1))
            ' Each saved alarm line and the duration line after it become one row, keeping the
            ' file's text as written.
            Assert.Equal({"High alarm: 11/01/2026 08:10:00|Duration:   10 minutes", "Low alarm:  11/01/2026 08:20:00|Duration:   10 minutes"}, Rows(doc, 0))
        End Sub, ReportsWindowTests.Choose(SavedFile), Keep)
    End Sub
End Class
