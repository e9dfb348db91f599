''' <summary>
''' Saving and loading mission files (.sbd) and the temperature scale, through the main window.
''' </summary>
Public Class MissionFileTests

    ''' <summary>
    ''' At is a timestamp with its commas, spliced between a Temp or Humidity key and its reading.
    ''' </summary>
    Private Const DS1921 As String = "3C0000001F2E4D21", DS1923 As String = "E50000000A6B7C41", At As String = ",2026/12/01 10:00:00,"
    ''' <summary>
    ''' Keys every saved file opens with, one line each, in the form Layout gives them.
    ''' </summary>
    Private Const Header As String = "Serial|Type|Description|MissionStart|TempSamples|TempAlarmEnabled|TempAlarmHigh|TempAlarmLow|CustomDesc|TempSampleRate|"
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "MissionFileTests")

    ' Writes the bus (ended missions of a DS1921 and a DS1923, both alarmed), scale °C and evaluation day 1.
    Private Shared Sub Prepare()
        ' The DS1921's readings include 9 and 9.5 above its high limit of 8, and 1.5 and 1 below
        ' its low limit of 2. The DS1923's low humidity limit is disabled.
        Directory.CreateDirectory(Folder)
        Dim bus As String = Path.Combine(Folder, "bus.txt")
        File.WriteAllLines(bus, {"adapter=D9000000139A2781",
            "[logger]", "type=DS1921", "address=" & DS1921, "description=Cold room", "mission_running=0", "mission_start=2026-11-30 08:00:00",
            "sample_rate=600", "temp_low_alarm=2", "temp_low_enabled=1", "temp_high_alarm=8", "temp_high_enabled=1", "samples=4.5 9 9.5 5 1.5 1 4",
            "[logger]", "type=DS1923", "address=" & DS1923, "mission_running=0", "mission_start=2026-12-14 06:00:00",
            "sample_rate=900", "temp_low_alarm=10", "temp_low_enabled=1", "temp_high_alarm=30", "temp_high_enabled=1", "humidity_low_alarm=30",
            "humidity_low_enabled=0", "humidity_high_alarm=60", "humidity_high_enabled=1", "samples=18/55 19.5/61 22/58 -1.5/40"})
        Environment.SetEnvironmentVariable("PELRILIO_BUS", bus)
        Dim c As New Common
        c.WriteLogInfo("Settings", "Scale", "C", "PelriLio.xml")
        ' A first run of today keeps Save and Load working. The refusal test moves it back and
        ' then restores it.
        c.WriteLogInfo("Evaluation", "FirstRun", Today.ToString("yyyy-MM-dd"), "PelriLio.xml")
    End Sub

    ' A new main window, with the mission of the logger at this address read (Refresh List, select, Load Data).
    Private Shared Function NewMain(Optional ByVal address As String = Nothing) As MainFormDesign
        Dim m As New MainFormDesign
        m.Show()
        ' Without an address the window is only shown, with no mission read.
        If address Is Nothing Then Return m
        m.btnRefresh.PerformClick()
        m.cbButtons.SelectedItem = address
        m.btnGo.PerformClick()
        Return m
    End Function

    ''' <summary>
    ''' Set from inside the dialog answer, which runs on a poll, and read once the save has
    ''' returned.
    ''' </summary>
    Private Shared shownFolder As String

    ' Clicks Save Current Mission (save = True) or Load Mission Data, answers Mono's file dialog (types the file into its
    ' name box, presses Save or Open, notes the folder shown) and the message; returns the dialogs' texts.
    Private Shared Function SaveOrLoad(ByVal m As MainFormDesign, ByVal save As Boolean, ByVal sbd As String) As List(Of String)
        ' Deleting first makes the file read afterwards the one this save wrote.
        If save Then File.Delete(sbd)
        Dim choose As Action(Of Form) =
            Sub(f)
                Dim boxes = Dialogs.FindAll(Of ComboBox)(f)
                ' The dialog's boxes are found by type: the folder box by its DirComboBox type
                ' name, and the name box as a plain drop-down ComboBox. The exact type check keeps
                ' DirComboBox, which FindAll(Of ComboBox) also returns, from matching.
                shownFolder = boxes.First(Function(c) c.GetType().Name = "DirComboBox").Text
                boxes.First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = sbd
                Dialogs.FindAll(Of Button)(f).First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            End Sub
        ' The first dialog is the file dialog, the second the Saved or Loaded message. The texts
        ' are returned after disposal, which waits for the poll timer and throws any error from
        ' either answer.
        Using dialogs As New Dialogs(choose, DialogResult.OK)
            If save Then m.btnSaveMission.PerformClick() Else m.btnLoadMission.PerformClick()
            Return dialogs.Texts
        End Using
    End Function

    ' Writes a mission file (over the one loaded before, which must have been closed) and loads it.
    Private Shared Sub LoadFile(ByVal m As MainFormDesign, ByVal ParamArray lines() As String)
        Dim sbd As String = Path.Combine(Folder, "written.sbd")
        File.WriteAllLines(sbd, lines)
        SaveOrLoad(m, False, sbd)
    End Sub

    Private Shared Function Picture(ByVal c As Control) As String
        ' Renders the control to PNG and returns it as base64, so two graphs can be compared as
        ' strings.
        Using b As New Drawing.Bitmap(c.Width, c.Height), m As New MemoryStream
            c.DrawToBitmap(b, New Drawing.Rectangle(0, 0, c.Width, c.Height))
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            Return Convert.ToBase64String(m.ToArray())
        End Using
    End Function

    ' What the main window shows of a mission: lists, alarm boxes, sample figures, details and graphs.
    Private Shared Function Shown(ByVal m As MainFormDesign) As String()
        Dim labels As IEnumerable(Of Label) = {m.lblTempAlarmSet, m.lblLowTempAlarm, m.lblHighTempAlarm, m.lblTempMissionSamples, m.lblTempMin, m.lblTempMax,
                                               m.lblTempAverage, m.lblHumidityAlarmSet, m.lblLowHumidityAlarm, m.lblHighHumidityAlarm, m.lblMissionStarted, m.lblCustomDesc, m.lblSampleRate}
        ' The humidity figures count only while their panel is visible, so a DS1921 mission is
        ' compared without them.
        If m.panHumiditySamples.Visible Then labels = labels.Concat({m.lblHumidMissionSamples, m.lblHumidMin, m.lblHumidMax, m.lblHumidAverage, m.lblHumiditySampleRate})
        ' Lists, labels, panel visibility and the three graph pictures form one array, so a single
        ' equality check covers what the window shows.
        Return {m.lbTempLog, m.lbAlarms, m.lbHistogram, m.lbHumidityLog, m.lbHumidityAlarm}.Select(Function(l) String.Join("|", l.Items.Cast(Of String))).Concat(
            labels.Select(Function(l) l.Text)).Concat({Joined(m.gbHumidityAlarm.Visible, m.panHistogram.Visible, m.panHumidity.Visible, m.panHumiditySamples.Visible),
            Picture(m.psTemp), Picture(m.psHist), Picture(m.psHumidity)}).ToArray()
    End Function

    ' Each line's key, a run of one key as key*count, separators as -.
    Private Shared Function Layout(ByVal sbd As String) As String
        Dim keys As New List(Of String), count As Integer
        For Each line As String In File.ReadAllLines(sbd)
            ' Separator lines start with ---. Any other line's key is the text before its first
            ' comma.
            Dim key As String = If(line.StartsWith("---"), "-", line.Split(","c)(0))
            ' Example: Temp, Temp, Temp gives Temp, then Temp*2, then Temp*3. The last key is
            ' compared without its *count, and count restarts at 1 on a new key.
            count = If(keys.Count > 0 AndAlso keys.Last().Split("*"c)(0) = key, count + 1, 1)
            If count > 1 Then keys(keys.Count - 1) = key & "*" & count Else keys.Add(key)
        Next
        Return String.Join("|", keys)
    End Function

    Private Shared Function Joined(ByVal ParamArray parts() As Object) As String
        ' Booleans and numbers join by their ToString, so flags read True and False.
        Return String.Join(" ", parts)
    End Function

    Private Shared Function LastWord(ByVal item As Object) As String
        Return CStr(item).Split(" "c).Last()
    End Function

    <Fact>
    Public Sub SaveWritesEachLoggersMission()
        Prepare()
        Using m = NewMain(), dialogs As New Dialogs(DialogResult.OK)
            m.btnSaveMission.PerformClick()
            ' With no mission read, Save refuses with this message.
            Assert.Equal({"PelriLio: Please Load Mission First!"}, dialogs.Texts)
        End Using
        Dim sbd As String = Path.Combine(Folder, "ds1921.sbd")
        Using m = NewMain(DS1921)
            ' The Save dialog has no message field, so only its title is recorded. The folder it
            ' starts in is asserted next.
            Assert.Equal({"Save As: ", "PelriLio: " & sbd & " Saved"}, SaveOrLoad(m, True, sbd))
            Assert.Equal("PelriLio", shownFolder)
            ' Seven readings give Temp*7, then 63 histogram lines and 4 alarm lines, each section
            ' closed by separators.
            Assert.Equal(Header & "SampleRate|-|""Type""|Temp*7|-*2|TempHist*63|-|TempAlarm*4|-", Layout(sbd))
            ' Except leaves nothing only if every listed line is in the file. For example, 1.5 and
            ' 1 share the 0.75 bin, and the seventh reading is 4.
            Assert.Empty({"Type,DS1921", "TempAlarmLow,2", "CustomDesc,Cold room", "TempHist,0.75,2", "Temp," & m.iButton.TempTimes(6).ToString("yyyy/MM/dd HH:mm:ss") & ",4"}.Except(File.ReadAllLines(sbd)))
        End Using
        sbd = Path.Combine(Folder, "ds1923.sbd")
        Using m = NewMain(DS1923)
            Assert.Equal(2, SaveOrLoad(m, True, sbd).Count)
            ' The disabled low humidity alarm has no line.
            Assert.Equal(Header & "HumidAlarmEnabled|HumidAlarmHigh|HumiditySamples|SampleRate|-|""Type""|Temp*4|-|Humidity*4|-*2|TempAlarm|-|HumidityAlarm", Layout(sbd))
            ' The humidity alarm and the second humidity reading, stamped with its sample time,
            ' each get a line of their own.
            Assert.Empty({"HumidAlarmHigh,60", "HumidityAlarm,High Alarm Has Triggered", "Humidity," & m.iButton.HumidityTimes(1).ToString("yyyy/MM/dd HH:mm:ss") & ",61.2"}.Except(File.ReadAllLines(sbd)))
        End Using
    End Sub

    <Fact>
    Public Sub LoadShowsTheMissionAsReadFromTheLogger()
        Prepare()
        ' For each logger, what the window shows after reading it is saved, loaded into a new
        ' window, and must be shown identically, graphs included.
        For Each address As String In {DS1921, DS1923}
            Dim sbd As String = Path.Combine(Folder, address & ".sbd")
            Dim read() As String
            Using m = NewMain(address)
                read = Shown(m)
                SaveOrLoad(m, True, sbd)
            End Using
            Using m = NewMain()
                Dim emptyGraph As String = Picture(m.psTemp)
                Assert.Equal({"Open: ", "PelriLio: " & sbd & " Loaded"}, SaveOrLoad(m, False, sbd))
                Assert.Equal(read, Shown(m))
                ' The loaded temperature graph must differ from the new window's empty one.
                Assert.NotEqual(emptyGraph, Picture(m.psTemp))
                ' After a load, Load Data is disabled, and the status and group box mark the data
                ' as coming from a file.
                Assert.Equal("False FILE DATA " & m.iButton.ButtonDesc & " (Restored From File)", Joined(m.btnGo.Enabled, m.lblMissionStatus.Text, m.gbButton.Text))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub FahrenheitIsShownEverywhereAndKept()
        Prepare()
        ' A Freezer preset in °C, written straight into the preset file.
        For Each kv As String() In {({"SampleRate", "10"}), ({"HighTempAlarm", "-18"}), ({"LowTempAlarm", "-25"})}
            Call New Common().WriteLogInfo("Freezer", kv(0), kv(1), "DS1921Presets.xml")
        Next
        Using m = NewMain(DS1921)
            m.nmDS1921HighTempSetting.Value = 8
            m.miFahrenheit.PerformClick()
            Assert.Equal("True False °F -40.0°F to 185.0°F", Joined(m.miFahrenheit.Checked, m.miCelsius.Checked, m.lblScale.Text, m.lblTempRange.Text))
            ' 4.5°C is 4.5 × 1.8 + 32 = 40.1°F, and the limits 2 and 8 become 35.6 and 46.4.
            Assert.Equal("40.1°F 35.6°F 46.4°F 46.4", Joined(LastWord(m.lbTempLog.Items(0)), m.lblLowTempAlarm.Text, m.lblHighTempAlarm.Text, m.nmDS1921HighTempSetting.Value))
            m.tabMain.SelectedTab = m.tpMissionControl
            m.cbDS1921Presets.SelectedItem = "Freezer"
            m.btnDS1921LoadPreset.PerformClick()
            ' The preset's -18 and -25 °C load as -18 × 1.8 + 32 = -0.4 and -13.0 °F.
            Assert.Equal("-0.4 -13.0", Joined(m.nmDS1921HighTempSetting.Text, m.nmDS1921LowTempSetting.Text))
            Dim report As GraphDisplayDesign = Nothing
            Using dialogs As New Dialogs(DialogResult.Cancel)
                ' Watch runs on each poll before dialogs are answered, so it catches the open
                ' report form before Cancel closes it, and keeps the first one found.
                dialogs.Watch = Sub() report = If(report, Application.OpenForms.OfType(Of GraphDisplayDesign)().FirstOrDefault())
                m.btnGraphDisplay.PerformClick()
            End Using
            Assert.Equal("°F 40.1", Joined(report.lblTempScale.Text, report.DataArray(0).TempArray(0)))
        End Using
        Using m = NewMain(DS1921)
            ' The new window reads F back from PelriLio.xml. Switching to Celsius then writes C.
            Assert.Equal("True False °F F 40.1°F", Joined(m.miFahrenheit.Checked, m.miCelsius.Checked, m.lblScale.Text, New Common().Scale, LastWord(m.lbTempLog.Items(0))))
            m.miCelsius.PerformClick()
            Assert.Equal("False True °C C 4.5°C 2.0°C", Joined(m.miFahrenheit.Checked, m.miCelsius.Checked, m.lblScale.Text, New Common().Scale,
                                                                    LastWord(m.lbTempLog.Items(0)), m.lblLowTempAlarm.Text))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndLoadRefuseAfterTheEvaluation()
        Prepare()
        Try
            ' A first run 40 days back is past the 30-day evaluation.
            Call New Common().WriteLogInfo("Evaluation", "FirstRun", Today.AddDays(-40).ToString("yyyy-MM-dd"), "PelriLio.xml")
            Using m = NewMain(DS1921), dialogs As New Dialogs(DialogResult.OK, DialogResult.OK)
                m.btnSaveMission.PerformClick()
                m.btnLoadMission.PerformClick()
                Assert.Equal(2, dialogs.Texts.FindAll(Function(t) t.StartsWith("Evaluation Ended: Your 30 day evaluation of PelriLio has ended.")).Count)
                Assert.True(m.btnGo.Enabled)
            End Using
        Finally
            ' Restored whatever happens, so later tests can still save and load.
            Call New Common().WriteLogInfo("Evaluation", "FirstRun", Today.ToString("yyyy-MM-dd"), "PelriLio.xml")
        End Try
    End Sub

    <Fact>
    Public Sub FilesShowOnlyTheSectionsTheyHold()
        Prepare()
        Using m = NewMain()
            ' A value that is no number stops the load; the file is closed all the same, so the next one can be written over it.
            Assert.Throws(Of InvalidCastException)(Sub() LoadFile(m, "Type,DS1921", "TempAlarmHigh,warm"))
            ' Alarms off: no limits, no alarm list.
            LoadFile(m, "Type,DS1921", "TempAlarmEnabled,False", "---", "Temp" & At & "3", "---", "---", "TempHist,2.75,1", "TempHist,4.75,0", "---", "---")
            Assert.Equal("OFF 0 2", Joined(m.lblTempAlarmSet.Text & m.lblLowTempAlarm.Text & m.lblHighTempAlarm.Text, m.lbAlarms.Items.Count, m.lbHistogram.Items.Count))

            ' No Type line: only the temperatures are shown, whatever else the file holds.
            LoadFile(m, "Serial,1", "TempAlarmEnabled,True", "TempAlarmHigh,25", "---", "Temp" & At & "20.5", "Temp,2026/12/01 10:10:00,26",
                     "---", "Humidity" & At & "50", "---", "TempHist,20.75,1", "TempHist,22.75,1", "---", "TempAlarm,High alarm", "---")
            ' Without a Type line, the alarm setting, limit and alarm list still load, while the
            ' humidity and histogram lines are ignored.
            Assert.Equal("2 High alarm ALARM 25.0°C", Joined(m.lbTempLog.Items.Count, m.lbAlarms.Items(0), m.lblTempAlarmSet.Text & m.lblLowTempAlarm.Text, m.lblHighTempAlarm.Text))
            Assert.False(m.panHistogram.Visible Or m.panHumidity.Visible Or m.gbHumidityAlarm.Visible Or m.lbHistogram.Items.Count > 0 Or m.lbHumidityLog.Items.Count > 0)

            ' DS1921 without histogram lines: none shown, 1 degree resolution; the lists shown before are emptied.
            LoadFile(m, "Type,DS1921", "TempAlarmEnabled,True", "TempAlarmLow,0", "---", "Temp" & At & "3", "---", "---", "---", "---")
            ' With no histogram lines, the DS1921 panel shows an empty list. The resolution falls
            ' to 1, and the previous file's alarm list is emptied.
            Assert.Equal("True 0 0 1 ON 3.0°C", Joined(m.panHistogram.Visible, m.lbHistogram.Items.Count, m.lbAlarms.Items.Count,
                                                            m.iButton.TempResolution, m.lblTempAlarmSet.Text, m.lblTempMax.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ListsAndAlarmLabelsFollowTheScale()
        Prepare()
        Using m = NewMain()
            m.miFahrenheit.PerformClick()
            ' 85°C and -50°C, the DS1923 range, in Fahrenheit.
            Assert.Equal("185 -58", Joined(m.nmDS1923HighTempSetting.Maximum, m.nmDS1923LowTempSetting.Minimum))
            LoadFile(m, "Type,DS1923", "TempAlarmEnabled,True", "TempAlarmLow,-40", "TempAlarmHigh,100", "HumidAlarmEnabled,True", "HumidAlarmHigh,70", "---",
                     "Temp" & At & "-40", "Temp,2026/12/01 10:10:00,100", "---", "Humidity" & At & "40.5", "---", "---", "---")
            Dim shown As Func(Of String) = Function() String.Join(" ", m.lbTempLog.Items.Cast(Of Object).Concat(m.lbHumidityLog.Items.Cast(Of Object)).Select(AddressOf LastWord).Concat(
                {m.lblLowTempAlarm.Text, m.lblHighTempAlarm.Text, m.lblHighHumidityAlarm.Text, m.lblTempMin.Text, m.lblTempMax.Text, m.lblTempAverage.Text, m.psTemp.Title}))
            ' -40 is the same in both scales, 100°C is 212°F, and the average of the two readings,
            ' 30°C, is 86°F. Humidity figures are unaffected.
            Assert.Equal("-40.0°F 212.0°F 40.5% -40.0°F 212.0°F 70% -40.0°F 212.0°F 86.0°F Temperature (°F)", shown())
            m.miCelsius.PerformClick()
            Assert.Equal("-40.0°C 100.0°C 40.5% -40.0°C 100.0°C 70% -40.0°C 100.0°C 30.0°C Temperature (°C)", shown())
            m.miFahrenheit.PerformClick()
            ' 20°C is 68.0°F and 20.5°C is 68.9°F.
            LoadFile(m, "Type,DS1921", "---", "---", "---", "TempHist,20,1", "TempHist,20.5,2", "---", "---")
            Assert.Equal("68.0°F: 1|68.9°F: 2 Histogram (°F)", String.Join("|", m.lbHistogram.Items.Cast(Of String)) & " " & m.psHist.Title)
        End Using
    End Sub
End Class
