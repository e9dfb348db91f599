<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The start behind the licence check, the licence and evaluation rules, the settings files and
''' the conversions that the device code and the Reports window rest on.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Records the evaluation's first run as a yyyy-MM-dd date daysAgo days before today, under
    ''' Evaluation/FirstRun in the main settings file. The day count starts from this date, so 0
    ''' gives day 1 and 29 gives day 30, as EvaluationRunsThirtyDays checks.
    ''' </summary>
    Private Shared Sub StartEvaluation(ByVal daysAgo As Integer)
        Call New PelriLio.Common().WriteLogInfo("Evaluation", "FirstRun", Today.AddDays(-daysAgo).ToString("yyyy-MM-dd"), "PelriLio.xml")
    End Sub

    ''' <summary>
    ''' Shared because TypeKey is handed to Dialogs as a delegate. It is read by the test only after
    ''' the dialog has closed.
    ''' </summary>
    Private Shared keyRefused As Boolean

    ''' <summary>
    ''' Types a key into the licence dialog, presses OK and cancels it if it stays open.
    ''' </summary>
    Private Shared Sub TypeKey(ByVal f As Form)
        Dialogs.FindAll(Of TextBox)(f).First().Text = "AAAA-BBBB-CCCC-DDDD"
        Dialogs.Click("OK")(f)
        ' The dialog stays visible after OK only when the key is refused, so its visibility at
        ' this point is the test's evidence of refusal.
        keyRefused = f.Visible
        ' Cancel closes the still-open modal dialog so the code that opened it goes on.
        f.DialogResult = DialogResult.Cancel
    End Sub

    <Fact>
    Public Sub ProgramStartsBehindTheLicenceCheckAndSurvivesAnError()
        StartEvaluation(0)
        ' Points the bus variable at a temp file that does not exist. The Refresh click below is
        ' expected to end in the error dialog checked as Texts(4).
        Environment.SetEnvironmentVariable("PELRILIO_BUS", Path.Combine(Path.GetTempPath(), "no-such-bus.txt"))
        Dim splashText As String = Nothing, evaluationText As String = Nothing
        Dim evaluation As Action(Of Form) = Sub(f)
                                                evaluationText = String.Join("|", Dialogs.FindAll(Of Label)(f).Select(Function(l) l.Text))
                                                Dialogs.Click("Install License")(f)
                                            End Sub
        Dim mainShown As Boolean = False
        ' Handlers answer the dialogs in the order they appear. Texts(0) is the evaluation dialog,
        ' where Install License is clicked. Texts(1) is the key dialog. Texts(2) is the message
        ' about the refused key, answered OK. Texts(3) is the evaluation dialog again, where
        ' Continue Evaluation is clicked. Texts(4) is the error dialog, where Close is clicked.
        Using dialogs As New Dialogs(evaluation, New Action(Of Form)(AddressOf TypeKey), DialogResult.OK, Dialogs.Click("Continue Evaluation"), Dialogs.Click("Close"))
            dialogs.Watch = Sub()
                                ' ToArray takes a copy, so closing the main form inside the loop
                                ' does not change the collection being walked.
                                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                    If TypeOf f Is PelriLio.PelriLioSplash AndAlso splashText Is Nothing Then splashText = String.Join("|", Dialogs.FindAll(Of Label)(f).Select(Function(l) l.Text))
                                    If TypeOf f Is PelriLio.MainFormDesign AndAlso f.Visible Then
                                        If Not mainShown Then
                                            ' An error in a click reaches the program as the message loop hands it on.
                                            mainShown = True
                                            ' A 10 ms timer defers the click so it runs from the
                                            ' message loop instead of inside the watch routine.
                                            Dim later As New Timer With {.Interval = 10}
                                            AddHandler later.Tick, Sub()
                                                                       ' Disposing on the first tick makes the click happen
                                                                       ' once.
                                                                       later.Dispose()
                                                                       Try
                                                                           CType(f, PelriLio.MainFormDesign).btnRefresh.PerformClick()
                                                                       Catch ex As Exception
                                                                           ' Passes the exception to the application's
                                                                           ' thread-exception handling, the route an unhandled
                                                                           ' click error takes, which is what raises the error
                                                                           ' dialog.
                                                                           Application.OnThreadException(ex)
                                                                       End Try
                                                                   End Sub
                                            later.Start()
                                        ElseIf dialogs.Texts.Count >= 5 Then
                                            f.Close()
                                        End If
                                    End If
                                Next
                            End Sub
            ' Run returns only after the start sequence has ended, so every assertion below sees
            ' the finished run.
            Call New PelriLio.My.MyApplication().Run(New String() {})
            Assert.Contains("Day 1 of 30 day evaluation", splashText)
            Assert.Contains("1.0", splashText)
            Assert.Contains("Day 1 of 30 day evaluation", evaluationText)
            Assert.Contains(New PelriLio.Common().SBId, evaluationText)
            Assert.True(keyRefused)
            ' Index 2 is the message shown after the typed key is refused.
            Assert.Contains("not valid for this PC", dialogs.Texts(2))
            Assert.True(mainShown)
            Assert.StartsWith("PelriLio Error", dialogs.Texts(4))
        End Using
    End Sub

    <Fact>
    Public Sub CloseOnTheEvaluationDialogEndsTheProgram()
        StartEvaluation(0)
        ' A single handler closes the evaluation dialog, so no other dialog may appear and the
        ' main form must never open.
        Using dialogs As New Dialogs(Dialogs.Click("Close"))
            Call New PelriLio.My.MyApplication().Run(New String() {})
            Assert.Single(dialogs.Texts)
        End Using
        Assert.Empty(Application.OpenForms.OfType(Of PelriLio.MainFormDesign)())
    End Sub

    <Fact>
    Public Sub RegisterShowsTheIdAndRefusesTheKey()
        Dim registrationId As String = Nothing
        Using main As New PelriLio.MainFormDesign, dialogs As New Dialogs(
            Sub(f)
                ' The registration dialog shows the same id that Common.SBId gives.
                registrationId = Dialogs.FindAll(Of Label)(f).First(Function(l) l.Name = "lblRegistration").Text
                Dialogs.Click("Get License Key Online")(f)
                ' Reset so the assertion reflects the key dialog opened here, not an earlier test.
                keyRefused = False
                Dialogs.Click("Enter License Key")(f)
                ' Runs after the key dialog has returned, closing the registration dialog.
                f.DialogResult = DialogResult.Cancel
            End Sub, New Action(Of Form)(AddressOf TypeKey))
            main.Show()
            main.miRegister.PerformClick()
            Assert.Equal(2, dialogs.Texts.Count)
            Assert.True(keyRefused)
            Assert.Equal(New PelriLio.Common().SBId, registrationId)
            ' A refused key leaves no licence stored.
            Assert.Null(PelriLio.Common.license)
        End Using
    End Sub

    <Fact>
    Public Sub AboutExitMenuAndExitButtonWork()
        Dim closeVisible As Boolean = False
        Using main As New PelriLio.MainFormDesign, dialogs As New Dialogs(
            Sub(f)
                closeVisible = Dialogs.FindAll(Of Button)(f).First(Function(b) b.Text = "Close").Visible
                Dialogs.Click("Close")(f)
            End Sub)
            main.Show()
            main.miAbout.PerformClick()
            Assert.Single(dialogs.Texts)
            Assert.True(closeVisible)
            ' The Exit menu must dispose the form. The second block checks the same for the Close
            ' button.
            main.miExit.PerformClick()
            Assert.True(main.IsDisposed)
        End Using
        Using main As New PelriLio.MainFormDesign
            main.Show()
            main.btnClose.PerformClick()
            Assert.True(main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub EvaluationRunsThirtyDays()
        ' No licence is installed, so only the evaluation period keeps enforceLicense True.
        Assert.False(PelriLio.Common.isValidLicense())
        StartEvaluation(0)
        Assert.Equal(1, PelriLio.Common.checkEvaluationDays())
        Assert.True(PelriLio.Common.enforceLicense())
        StartEvaluation(29)
        Assert.Equal(30, PelriLio.Common.checkEvaluationDays())
        Assert.True(PelriLio.Common.enforceLicense())
        ' Thirty days back is day 31, past the limit. enforceLicense shows one message, answered
        ' OK, and returns False.
        StartEvaluation(30)
        Using dialogs As New Dialogs(DialogResult.OK)
            Assert.False(PelriLio.Common.enforceLicense())
            Assert.Contains("evaluation of PelriLio has ended", dialogs.Texts.Single())
        End Using
        ' Puts the evaluation back on day 1 so later tests that start the program stay within the
        ' period.
        StartEvaluation(0)
    End Sub

    <Fact>
    Public Sub SettingsFilesKeepValuesAndGiveDefaults()
        Dim c As New PelriLio.Common
        ' Deleting the file first makes the first read return the default.
        File.Delete(Path.Combine(PelriLio.Common.DataFolder, "TestSettings.xml"))
        ' The value is at index 1 of the returned array; a missing key yields the default passed
        ' in.
        Assert.Equal("fallback", c.GetConfigInfo("Cold_Room", "SampleRate", "fallback", "TestSettings.xml")(1))
        c.WriteLogInfo("Cold_Room", "SampleRate", "10", "TestSettings.xml")
        ' A second write to the same key replaces the value rather than adding one.
        c.WriteLogInfo("Cold_Room", "SampleRate", "15", "TestSettings.xml")
        Assert.Equal("15", c.GetConfigInfo("Cold_Room", "SampleRate", "0", "TestSettings.xml")(1))
        Assert.Equal("0", c.GetConfigInfo("Cold_Room", "Description", "0", "TestSettings.xml")(1))
        ' The section written as Cold_Room is listed with a space in place of the underscore.
        Assert.Equal({"Cold Room"}, c.GetSections("TestSettings.xml"))
    End Sub

    <Fact>
    Public Sub RegisterBitsConvertAsTheDeviceCodeReadsThem()
        Dim c As New PelriLio.Common
        ' &H12345678 + 2^31 is &H92345678. With True the result is four 8-bit groups separated by
        ' spaces (35 characters), so the last byte starts at offset 27 (3 × 9).
        Dim bits As String = c.LongToBinary(&H12345678L + 2 ^ 31, True)
        Assert.Equal("10010010 00110100 01010110 01111000", bits)
        Assert.Equal("01111000", bits.Substring(27, 8))
        Assert.Equal(&H78L, c.BinaryToLong(bits.Substring(27, 8)))
        ' &H59 ends in 01011001. Offsets 28 to 30 of that group hold 101, which is 5.
        Assert.Equal(5L, c.BinaryToLong(c.LongToBinary(&H59, True).Substring(28, 3)))
        ' -2 is read as the unsigned byte 254.
        Assert.Equal(254, c.SbyteToInt(CSByte(-2)))
        ' Decoding stops at the zero byte, so the 65 after it is dropped.
        Assert.Equal("Cold room", PelriLio.Common.BytesToAscii(PelriLio.Common.AscStringToSByte("Cold room").Concat({CSByte(0), CSByte(65)}).ToArray()))
    End Sub

    <Fact>
    Public Sub TemperaturesFollowTheScale()
        Dim c As New PelriLio.Common With {.Scale = "C"}
        Assert.Equal("21.5°C", c.TempString(21.5))
        Assert.Equal(-40.0, c.TempForDisplay(-40))
        c.Scale = "F"
        ' 21.5 × 9/5 + 32 = 70.7, shown to one decimal with the scale's suffix.
        Assert.Equal("70.7°F", c.TempString(21.5))
        Assert.Equal(212.0, c.TempForDisplay(100))
        ' Compared to 6 decimals, since the round trip through Fahrenheit may not be exact.
        Assert.Equal(100.0, c.TempFromDisplay(212), 6)
    End Sub

    <Fact>
    Public Sub GraphDataRangeAndFahrenheit()
        Dim times() As DateTime = {#1/1/2026 10:00:00 AM#, #1/1/2026 10:10:00 AM#, #1/1/2026 10:20:00 AM#}
        ' Three readings at 10-minute steps, temperatures 0, 10 and 100. The converted values
        ' below show that the single history value is 20 and the alarm limits are -10 and 30.
        Dim gd As New PelriLio.Common.GraphData("Cold room", "DS1921", times(0), 10, {0.0, 10.0, 100.0}, Nothing, {20.0}, {3}, times, New ArrayList,
                                                -10, 30, 0, 0, "1A00000012345621", True, True, False, False)
        Assert.Equal(0, gd.StartIndex)
        Assert.Equal(2, gd.EndIndex)
        ' Narrowing both ends to the middle reading gives StartIndex and EndIndex 1. Reset
        ' restores the full range 0 to 2.
        gd.SetStartDate(times(1), 1)
        gd.SetEndDate(times(1), 1)
        Assert.Equal(times(1), gd.StartDate)
        Assert.Equal(1, gd.EndIndex)
        gd.Reset()
        Assert.Equal(0, gd.StartIndex)
        Assert.Equal(2, gd.EndIndex)
        ' Converts the readings, the history and both alarm limits: -10 becomes 14, 30 becomes 86
        ' and 20 becomes 68.
        gd.SetFahrenheit()
        Assert.Equal({32.0, 50.0, 212.0}, gd.TempArray)
        Assert.Equal({68.0}, gd.HistArray)
        Assert.Equal(14.0, gd.TempAlarmMin)
        Assert.Equal(86.0, gd.TempAlarmMax)
        Assert.True(gd.HasHist)
        Assert.Equal(40.0, PelriLio.Common.Mean({20.0, 60.0}))
    End Sub
End Class
