Imports PelriLio

''' <summary>
''' Drives the main window, and iButton objects directly, against a bus described in a text file
''' that the PELRILIO_BUS variable names. Each test first rewrites that file with WriteBus, so it
''' does not depend on what an earlier test left on the bus or in the scale setting.
''' </summary>
Public Class LoggerTests

    ''' <summary>
    ''' The same address strings appear in the bus file, in the device list, and in what Pick
    ''' selects.
    ''' </summary>
    Private Const T21 As String = "3C0000001F2E4D21", T23 As String = "E50000000A6B7C41", T22 As String = "7100000004D3C241"
    Private Shared ReadOnly Bus As String = Path.Combine(Path.GetTempPath(), "pelrilio-loggers.txt")
    ''' <summary>
    ''' Keys in each entry are separated by |. With the DS1921 limits of 2 and 8, three readings lie
    ''' above the high limit and two below the low one. The DS1923 temperatures stay within 10 to
    ''' 30, while its humidity readings of 61 and 63 pass the limit of 60.
    ''' </summary>
    Private Shared ReadOnly Loggers() As String = {
        "type=DS1921|address=" & T21 & "|description=Cold room 2|temp_low_alarm=2|temp_low_enabled=1|temp_high_alarm=8|temp_high_enabled=1|ambient_temperature=5|samples=4.5 5 8.5 9 9.5 6 1.5 1 3 4",
        "type=DS1923|address=" & T23 & "|temp_low_alarm=10|temp_low_enabled=1|temp_high_alarm=30|temp_high_enabled=1|humidity_high_alarm=60|humidity_high_enabled=1|ambient_temperature=20|ambient_humidity=51|samples=18/55 19.5/61 21/63 22/58",
        "type=DS1922L|address=" & T22 & "|temp_resolution=0.0625|samples=4.125 4.25 4.3125"}

    ' Writes a bus of these loggers (keys separated by |) and sets the Celsius scale.
    Private Shared Sub WriteBus(ByVal ParamArray loggers() As String)
        ' The file gets an adapter line, then, for each entry, a [logger] header and one key per
        ' line. The scale is reset to Celsius every time, because the scale chosen in any window
        ' is kept in PelriLio.xml and the texts expected here are in °C.
        File.WriteAllText(Bus, "adapter=D9000000139A2781" & vbLf & String.Concat(loggers.Select(Function(l) "[logger]" & vbLf & l.Replace("|", vbLf) & vbLf)))
        Environment.SetEnvironmentVariable("PELRILIO_BUS", Bus)
        Call New Common().WriteLogInfo("Settings", "Scale", "C", "PelriLio.xml")
    End Sub

    ' Moves a logger's clock on, as time passing would.
    Private Shared Sub ClockAhead(ByVal address As String, ByVal seconds As Integer)
        ' blockEnd is the next [logger] header after this address, so the clock_offset line lands
        ' at the end of this logger's own block. For the last logger there is no such header and
        ' the end of the text is used. The address must be on the bus, since an IndexOf of -1 is
        ' not a valid start for the second search.
        Dim text As String = File.ReadAllText(Bus), blockEnd As Integer = text.IndexOf("[logger]", text.IndexOf(address))
        File.WriteAllText(Bus, text.Insert(If(blockEnd < 0, text.Length, blockEnd), "clock_offset=" & seconds & vbLf))
    End Sub

    ''' <summary>
    ''' Reads the logger afresh through the default adapter, apart from the window's own iButton, so
    ''' the assertions see what the logger itself holds after the window acted on it.
    ''' </summary>
    Private Shared Function Device(ByVal address As String) As iButton
        Dim b As New iButton
        b.Load(com.dalsemi.onewire.OneWireAccessProvider.getDefaultAdapter(), address)
        Return b
    End Function

    ''' <summary>
    ''' The window is shown before the click because PerformClick does nothing on a button that
    ''' cannot be selected, which includes the buttons of a hidden form. Refresh List then fills
    ''' cbButtons from the bus.
    ''' </summary>
    Private Shared Function Shown() As MainFormDesign
        Dim m As New MainFormDesign
        m.Show()
        m.btnRefresh.PerformClick()
        Return m
    End Function

    ''' <summary>
    ''' Selecting the address makes the window show that logger's details. The Mission Control tab
    ''' is brought forward for the settings and the start and stop buttons used next.
    ''' </summary>
    Private Shared Sub Pick(ByVal m As MainFormDesign, ByVal address As String)
        m.cbButtons.SelectedItem = address
        m.tabMain.SelectedTab = m.tpMissionControl
    End Sub

    Private Shared Function Texts(ByVal ParamArray controls() As Control) As String()
        Return controls.Select(Function(c) c.Text).ToArray()
    End Function

    <Fact>
    Public Sub RefreshListsTheLoggers()
        WriteBus(Loggers)
        Using m = Shown()
            ' The adapter is listed first, then the loggers in the order of the bus file. With no
            ' logger picked, lblSUTA stays hidden.
            Assert.Equal({"D9000000139A2781", T21, T23, T22}, m.cbButtons.Items.Cast(Of String)())
            Assert.Contains("Click Refresh List", m.lblHelp.Text)
            Assert.False(m.lblSUTA.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EachLoggerShowsDetailsClockReadingsAndGraphs()
        WriteBus(Loggers)
        Using m = Shown(), dialogs As New Dialogs()
            Pick(m, T21)
            ' The DS1921 block has no mission_running key and reads as ENDED. lblTempMax stays
            ' empty until Load Data is clicked.
            Assert.Equal({"ENDED", "Cold room 2", "ALARM", "8.0°C", ""}, Texts(m.lblMissionStatus, m.lblCustomDesc, m.lblTempAlarmSet, m.lblHighTempAlarm, m.lblTempMax))
            ' The clock label must change within 3 seconds. DoEvents lets the window's timer run,
            ' since the test holds the UI thread.
            Dim clock As String = m.lblButtonClock.Text, until As DateTime = Now.AddSeconds(3)
            Do While Now < until And clock = m.lblButtonClock.Text
                Application.DoEvents()
            Loop
            Assert.NotEqual(clock, m.lblButtonClock.Text)
            m.btnGo.PerformClick()
            ' Load Data reads all ten readings: the largest is 9.5, and their sum of 52 over 10
            ' gives the average 5.2.
            Assert.Equal({"10", "9.5°C", "5.2°C"}, Texts(m.lblTempMissionSamples, m.lblTempMax, m.lblTempAverage))
            Assert.Equal({10, 4}, {m.lbTempLog.Items.Count, m.lbAlarms.Items.Count})
            Assert.InRange(m.psTemp.Bottom, 1, m.tpTemperature.Height)
            ' The item 4.75°C: 3 means three readings fall in that histogram bin. btnSwitch then
            ' flips from the sample graph to the histogram and back.
            Assert.True(m.panHistogram.Visible And m.lbHistogram.Items.Contains("4.75°C: 3") And m.psTemp.Visible And Not m.psHist.Visible)
            m.btnSwitch.PerformClick()
            Assert.True(m.psHist.Visible And Not m.psTemp.Visible)
            m.btnSwitch.PerformClick()
            Assert.True(m.psTemp.Visible)

            Pick(m, T23)
            ' Before Load Data, lblTempMax is empty again for the new logger, and only the high
            ' humidity limit of 60% is shown.
            Assert.Equal({"ON", "ALARM", "", "60%", "4", "", "10 min"}, Texts(m.lblTempAlarmSet, m.lblHumidityAlarmSet, m.lblLowHumidityAlarm, m.lblHighHumidityAlarm, m.lblHumidMissionSamples, m.lblTempMax, m.lblHumiditySampleRate))
            m.btnGo.PerformClick()
            Assert.Equal({"22.0°C", "55.2%", "63.0%"}, Texts(m.lblTempMax, m.lblHumidMin, m.lblHumidMax))
            m.tabMain.SelectedTab = m.tpHumidity
            Assert.True(m.panHumidity.Visible And m.psHumidity.Visible)
            ' The readings above 60% make one entry in the humidity alarm list. The temperature
            ' alarm list is empty, since 18 to 22 lie within 10 and 30.
            Assert.Equal({4, 1, 0}, {m.lbHumidityLog.Items.Count, m.lbHumidityAlarm.Items.Count, m.lbAlarms.Items.Count})

            Pick(m, T22)
            Assert.Equal("DS1922 High Resolution Temperature Recorder", m.gbButton.Text)
            m.btnGo.PerformClick()
            ' The third reading, 4.3125, must show as 4.31 with at most one more digit, so a
            ' resolution finer than a tenth is kept.
            Assert.Matches(" - 4\.31\d?°C$", CStr(m.lbTempLog.Items(2)))
        End Using
    End Sub

    <Fact>
    Public Sub LoggerTakenOutOfTheBusIsReportedAndLogged()
        WriteBus(Loggers)
        ' The error log is deleted first, so its text afterwards comes only from this failure.
        Dim errorLog As String = Path.Combine(Common.DataFolder, "ErrorLog.xml"), errorText As String = Nothing
        File.Delete(errorLog)
        Using m = Shown(), dialogs As New Dialogs(Sub(f)
            errorText = String.Join("|", Texts(Dialogs.FindAll(Of Control)(f).ToArray()))
            Dialogs.Click("Close")(f)
        End Sub)
            Pick(m, T21)
            ' Rewriting the bus without the DS1921, after it was picked, makes the next read fail
            ' as though it had been unplugged.
            WriteBus(Loggers(1), Loggers(2))
            m.btnGo.PerformClick()
            Assert.Contains("Error Reading the OneWire Device", errorText)
        End Using
        Assert.Contains("not found on the 1-Wire bus", File.ReadAllText(errorLog))
        ' Taken out while a mission is being set up: the error is shown, and no second one escapes.
        WriteBus(Loggers)
        ' The first answer removes every logger but the DS1921 before confirming the start with
        ' Yes, so the DS1923 start itself fails. The second answer takes the error dialog. Any
        ' further dialog would be cancelled and recorded.
        Using m = Shown(), dialogs As New Dialogs(Sub(f)
            WriteBus(Loggers(0))
            f.DialogResult = DialogResult.Yes
        End Sub, Sub(f)
            errorText = String.Join("|", Texts(Dialogs.FindAll(Of Control)(f).ToArray()))
            Dialogs.Click("Close")(f)
        End Sub)
            Pick(m, T23)
            m.btnDS1923StartMission.PerformClick()
            Assert.Contains("Error Setting The Mission", errorText)
        End Using
    End Sub

    <Fact>
    Public Sub MissionsStartWithTheirSettingsAndLog()
        WriteBus(Loggers)
        Using m = Shown()
            Pick(m, T21)
            m.nmDS1921Days.Value = 1
            m.nmDS1921Hours.Value = 2
            m.nmDS1921Minutes.Value = 3
            m.nmDS1921SampleRate.Value = 1
            m.nmDS1921LowTempSetting.Value = -5
            m.txtDS1921Description.Text = "Vaccine fridge"
            ' Yes confirms the start and OK takes the message that follows. Disposing the Dialogs
            ' waits for its timer to stop before the asserts run.
            Using New Dialogs(DialogResult.Yes, DialogResult.OK)
                m.btnDS1921StartMission.PerformClick()
            End Using
            Assert.Equal({"ACTIVE", "Vaccine fridge", "-5.0°C", "1 min", "0"}, Texts(m.lblMissionStatus, m.lblCustomDesc, m.lblLowTempAlarm, m.lblSampleRate, m.lblTempMissionSamples))
            ' 1 day, 2 hours and 3 minutes give 1440 + 120 + 3 = 1563 minutes of delay.
            Assert.Equal(1563, m.iButton.MissionDelay)
            ' (1563 + 5) × 60 = 94080 seconds puts the clock five minutes past the delayed start.
            ' At one sample a minute, that gives the six samples asserted next, each at the bus's
            ' ambient_temperature of 5.
            ClockAhead(T21, (1563 + 5) * 60)
            m.btnGo.PerformClick()
            Assert.Equal({"6", "5.0°C"}, Texts(m.lblTempMissionSamples, m.lblTempMax))

            Pick(m, T23)
            m.cbDS1923EnableTemp.Checked = True
            m.cbDS1923EnableHumid.Checked = True
            m.cbDS1923HighTemp.Checked = True
            m.nmDS1923HighTempSetting.Value = 25
            m.nmDS1923Minutes.Value = 2
            m.nmDS1923SampleRate.Value = 1
            m.txtDS1923Description.Text = "Seed trays"
            Using New Dialogs(DialogResult.Yes, DialogResult.OK)
                m.btnDS1923StartMission.PerformClick()
            End Using
            Assert.Equal({"ACTIVE", "Seed trays", "25.0°C"}, Texts(m.lblMissionStatus, m.lblCustomDesc, m.lblHighTempAlarm))
            Assert.Equal(2, m.iButton.MissionDelay)
            ' 600 seconds is 10 minutes. Sampling once a minute from the 2-minute delay to minute
            ' 10 gives 9 temperature and 9 humidity samples, at the ambient 20 and 51.
            ClockAhead(T23, 600)
            m.btnGo.PerformClick()
            Assert.Equal({"9", "9", "20.0°C", "51.0%"}, Texts(m.lblTempMissionSamples, m.lblHumidMissionSamples, m.lblTempMax, m.lblHumidMax))
        End Using
    End Sub

    <Fact>
    Public Sub DS1923MissionWithoutTemperatureStartsAndSendsNoGreyedStartOnAlarm()
        WriteBus(Loggers)
        Using m = Shown()
            Pick(m, T23)
            ' Low temperature and start on temperature are ticked while temperature is on, then
            ' temperature is switched off, leaving that box checked but greyed.
            m.cbDS1923EnableTemp.Checked = True
            m.cbDS1923LowTemp.Checked = True
            m.cbDS1923StartOnTemp.Checked = True
            m.cbDS1923EnableTemp.Checked = False
            m.cbDS1923EnableHumid.Checked = True
            ' Should the start wait for a temperature sample for ever, the logger leaves the bus after 20 s and the wait ends in an error.
            Using limit As New Threading.Timer(Sub() File.Delete(Bus), Nothing, 20000, Threading.Timeout.Infinite), dialogs As New Dialogs(DialogResult.Yes, DialogResult.OK)
                m.btnDS1923StartMission.PerformClick()
            End Using
            Assert.Equal("ACTIVE", m.lblMissionStatus.Text)
            ' The window writes the mission back into the bus file. These three lines must be
            ' among its lines, showing the temperature channel off and the greyed start option not
            ' sent.
            Assert.Subset(File.ReadAllLines(Bus).ToHashSet(), New HashSet(Of String)({"temp_channel=0", "humidity_channel=1", "start_on_temp_alarm=0"}))
        End Using
    End Sub

    <Fact>
    Public Sub StopEndsTheMissionUnlessCancelled()
        ' Both loggers start with a running mission. Only the DS1923 also has start_on_temp_alarm
        ' set, so only it shows lblSUTA.
        WriteBus(Loggers(0) & "|mission_running=1", Loggers(1) & "|mission_running=1|start_on_temp_alarm=1")
        Using m = Shown()
            For Each logger In {Tuple.Create(T21, m.btnDS1921EndMission), Tuple.Create(T23, m.btnDS1923EndMission)}
                Pick(m, logger.Item1)
                Assert.Equal(logger.Item1 = T23, m.lblSUTA.Visible And m.lblSUTA.Text.Contains("temperature alarm"))
                ' Answering No must leave the mission running on the logger itself. Then Yes and
                ' OK stop it, and the second recorded text is the confirmation.
                Using dialogs As New Dialogs(DialogResult.No)
                    logger.Item2.PerformClick()
                    Assert.Contains("Stop the current mission?", dialogs.Texts.Single())
                End Using
                Assert.True(Device(logger.Item1).MissionActive)
                Using dialogs As New Dialogs(DialogResult.Yes, DialogResult.OK)
                    logger.Item2.PerformClick()
                    Assert.Contains("Mission Stopped!", dialogs.Texts(1))
                End Using
                Assert.Equal("ENDED", m.lblMissionStatus.Text)
                Assert.False(Device(logger.Item1).MissionActive)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PresetsAndAlarmSettingsKeepTheirTemperatureInEitherScale()
        WriteBus(Loggers)
        ' Deleting both preset files means the lists in the new window at the end hold only the
        ' two presets saved here.
        File.Delete(Path.Combine(Common.DataFolder, "DS1921Presets.xml"))
        File.Delete(Path.Combine(Common.DataFolder, "DS1923Presets.xml"))
        Using m = Shown()
            Pick(m, T21)
            m.nmDS1921HighTempSetting.Value = 8
            ' The DS1923 field is set while the DS1921 is picked, so the scale switch is seen to
            ' convert both. 8°C becomes 8 × 1.8 + 32 = 46.4°F, -50°C becomes -58°F, and the 85°C
            ' maximum becomes 185°F.
            m.nmDS1923LowTempSetting.Value = -50
            m.miFahrenheit.PerformClick()
            Assert.Equal({46.4D, -58D, 185D}, {m.nmDS1921HighTempSetting.Value, m.nmDS1923LowTempSetting.Value, m.nmDS1923LowTempSetting.Maximum})
            Assert.Equal({"°F", "46.4°F"}, Texts(m.lblScale, m.lblHighTempAlarm))
            m.txtDS1921Description.Text = "Milk"
            m.txtDS1921Preset.Text = "Cold Room A"
            m.btnDS1921SavePreset.PerformClick()
            m.nmDS1921HighTempSetting.Value = 50
            m.txtDS1921Description.Text = ""
            ' Load with no preset chosen leaves the field at 50. Choosing the saved preset then
            ' restores 46.4 and the description.
            m.btnDS1921LoadPreset.PerformClick()
            Assert.Equal(50D, m.nmDS1921HighTempSetting.Value)
            m.cbDS1921Presets.SelectedItem = "Cold Room A"
            m.btnDS1921LoadPreset.PerformClick()
            Assert.True(m.nmDS1921HighTempSetting.Value = 46.4D And m.txtDS1921Description.Text = "Milk")

            Pick(m, T23)
            m.cbDS1923EnableHumid.Checked = True
            m.nmDS1923LowTempSetting.Value = 14
            ' The name carries &, / and °, which must pass through the preset file unchanged.
            m.txtDS1923Preset.Text = "2 Seed Trays & Co/°C"
            m.btnDS1923SavePreset.PerformClick()
            m.cbDS1923EnableHumid.Checked = False
            m.nmDS1923LowTempSetting.Value = 50
            m.cbDS1923Presets.SelectedItem = "2 Seed Trays & Co/°C"
            m.btnDS1923PresetLoad.PerformClick()
            Assert.True(m.nmDS1923LowTempSetting.Value = 14 And m.cbDS1923EnableHumid.Checked And m.nmDS1923LowHumidSetting.Enabled)
            ' Back in Celsius, 46.4°F returns to 8, and the preset's 14°F becomes (14 − 32) / 1.8
            ' = −10.
            m.miCelsius.PerformClick()
            Assert.Equal({8D, -10D}, {m.nmDS1921HighTempSetting.Value, m.nmDS1923LowTempSetting.Value})
        End Using
        Using m As New MainFormDesign
            m.Show()
            Assert.Equal({"Cold Room A", "2 Seed Trays & Co/°C"}, m.cbDS1921Presets.Items.Cast(Of String)().Concat(m.cbDS1923Presets.Items.Cast(Of String)()))
        End Using
    End Sub

    <Fact>
    Public Sub DS1923SettingsFollowTheirCheckBoxes()
        WriteBus(Loggers)
        Using m = Shown()
            Pick(m, T23)
            ' With both channels off, their alarm boxes are greyed. Enabling temperature enables
            ' its settings, but start on temperature stays greyed until a low temperature alarm is
            ' ticked.
            Assert.False(m.cbDS1923HighTemp.Enabled Or m.cbDS1923LowHumid.Enabled)
            m.cbDS1923EnableTemp.Checked = True
            Assert.True(m.nmDS1923HighTempSetting.Enabled And Not m.cbDS1923StartOnTemp.Enabled)
            m.cbDS1923LowTemp.Checked = True
            Assert.True(m.cbDS1923StartOnTemp.Enabled)
            m.cbDS1923EnableTemp.Checked = False
            m.cbDS1923EnableHumid.Checked = True
            Assert.False(m.cbDS1923StartOnTemp.Enabled Or m.nmDS1923LowTempSetting.Enabled)
            Assert.True(m.nmDS1923LowHumidSetting.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Order: the four alarm-enabled flags, then the four alarmed flags, each low before high and
    ''' temperature before humidity.
    ''' </summary>
    Private Shared Function Flags(ByVal b As iButton) As Boolean()
        Return {b.LowTempAlarmEnabled, b.HighTempAlarmEnabled, b.LowHumidAlarmEnabled, b.HighHumidAlarmEnabled, b.LowTempAlarmed, b.HighTempAlarmed, b.LowHumidityAlarmed, b.HighHumidityAlarmed}
    End Function

    <Fact>
    Public Sub DS1923RegistersDecode()
        ' Shared by both loggers: high temperature and low humidity are enabled here, and the
        ' other two only where a logger's own keys enable them.
        Const Limits As String = "|temp_low_alarm=10|temp_high_alarm=30|humidity_low_alarm=30|humidity_high_alarm=60|temp_high_enabled=1|humidity_low_enabled=1"
        WriteBus("type=DS1923|address=" & T23 & "|mission_start=2026-12-14 21:37:45|temp_low_enabled=1|humidity_high_enabled=1|temp_resolution=0.0625|humidity_resolution=0.04|samples=9/55 20/65 31/50" & Limits,
                 "type=DS1923|address=A10000000A6B7C41|mission_start=2025-03-09 23:05:09|samples=35/20 36/25" & Limits)
        Using New Dialogs()
            Dim b As iButton = Device(T23)
            ' The readings 9, 20, 31 and humidity 55, 65, 50 go below 10, above 30 and above 60,
            ' but never below 30. So the low humidity alarmed flag is the only false one.
            Assert.Equal({True, True, True, True, True, True, False, True}, Flags(b))
            Assert.Equal({0.0625, 0.04, 10, 30, 30, 60, 3}, {b.TempResolution, b.HumidResolution, b.LowTempAlarm, b.HighTempAlarm, b.LowHumidityAlarm, b.HighHumidityAlarm, b.TempMissionSamples})
            Assert.Equal(#12/14/2026 9:37:45 PM#, b.TempMissionStartDateTime)
            b = Device("A10000000A6B7C41")
            ' 35 and 36 exceed 30, and humidity 20 and 25 fall below 30. Only the shared limits
            ' are enabled. Without resolution keys, the resolutions read as 0.5 and 0.6.
            Assert.Equal({False, True, True, False, False, True, True, False}, Flags(b))
            Assert.Equal({0.5, 0.6, 2}, {b.TempResolution, b.HumidResolution, b.TempMissionSamples})
            Assert.Equal(#3/9/2025 11:05:09 PM#, b.TempMissionStartDateTime)
        End Using
    End Sub

    <Fact>
    Public Sub DS1921AlarmsHistogramAndRangeLimits()
        Dim samples() As String = Enumerable.Repeat("5", 2500).ToArray()
        samples(499) = "9" : samples(500) = "9" : samples(501) = "9"
        WriteBus("type=DS1921|address=" & T21 & "|rollover=1|temp_low_alarm=-40|temp_low_enabled=1|temp_high_alarm=8|temp_high_enabled=1|samples=" & String.Join(" ", samples),
                 "type=DS1921|address=1B0000001F2E4D21|temp_low_alarm=-39.5|temp_low_enabled=1|temp_high_alarm=85|temp_high_enabled=1")
        Using New Dialogs()
            Dim b As iButton = Device(T21)
            ' A low limit of -40 reads as disabled although enabled on the bus. On the second
            ' logger, -39.5 stays enabled, while its high limit of 85 reads as disabled.
            Assert.Equal({False, True}, {b.LowTempAlarmEnabled, b.HighTempAlarmEnabled})
            b.Read()
            ' The three 9s at indices 499 to 501, one every 10 minutes, start at 499 × 10 = 4990
            ' minutes past the base time built here and last 30 minutes.
            Dim at As Date = New DateTime(2000, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddMinutes(4990).ToLocalTime()
            Assert.Equal({"High alarm: " & at, "Duration:   30 minutes"}, b.TempAlarmLog.Cast(Of String)())
            ' The bins are 63 steps of 2 degrees from -39.25, so bin 22 is -39.25 + 44 = 4.75 and
            ' bin 24 is 8.75. Their counts, 2045 fives and the three 9s, add to 2048 of the 2500
            ' readings written.
            Assert.Equal({63.0, -39.25, 4.75, 8.75, 2045, 3}, {b.HistTemps.Length, b.HistTemps(0), b.HistTemps(22), b.HistTemps(24), b.HistCount(22), b.HistCount(24)})
            b = Device("1B0000001F2E4D21")
            Assert.Equal({True, False}, {b.LowTempAlarmEnabled, b.HighTempAlarmEnabled})
        End Using
    End Sub
End Class
