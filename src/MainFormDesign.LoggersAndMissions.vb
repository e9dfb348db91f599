Partial Class MainFormDesign
    Inherits System.Windows.Forms.Form

    Private Sub MainFormDesign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        common = appCommon
        cbButtons.Items.Clear()
        cbButtons.Items.Add("<Please Refresh Button List>")
        cbButtons.SelectedIndex = 0
        ' The handler is attached only after the placeholder is selected, so setting SelectedIndex
        ' above loads no device. It is attached in code rather than through Handles, so
        ' btnRefresh_Click can detach and reattach it while it refills the list.
        AddHandler cbButtons.SelectedIndexChanged, AddressOf cbButtons_SelectedIndexChanged
        ' ShowScale runs before any alarm setting holds a value, so the inputs' Minimum and
        ' Maximum are already in the saved scale.
        ShowScale()
        ' Mono lays the temperature graph out larger than its tab page, draws no text in the
        ' temperature alarm limits at their height and hides the average under its caption.
        psTemp.Bounds = psHumidity.Bounds
        For Each limit As Label In New Label() {lblLowTempAlarm, lblHighTempAlarm}
            limit.SetBounds(limit.Left, limit.Top, limit.Width, limit.Height + 4)
        Next
        lblTempAverage.BringToFront()
        CheckDS1923SettingsEnabled()
        ' Each section name found in a preset file becomes a list entry. SavePreset later adds a
        ' name only when the list does not already hold it.
        cbDS1921Presets.Items.AddRange(common.GetSections("DS1921Presets.xml"))
        cbDS1923Presets.Items.AddRange(common.GetSections("DS1923Presets.xml"))
        ' EnableLicensedVersion hides the Register menu item, so that item stays visible only
        ' while the license check fails.
        If Common.isValidLicense() Then EnableLicensedVersion()
        lblSUTA.Text = "Logging waits for a temperature alarm"
        lblSUTA.BringToFront()
        ' The notice starts hidden. ShowButtonInfo shows it only for a logger that reports
        ' WaitingSUTA, and ResetAll hides it again.
        lblSUTA.Visible = False
        lblHelp.Text = String.Format("Click Refresh List to find the loggers on the 1-Wire adapter, then pick one from the list to see its details.{0}{0}" & _
            "Click Load Data to read its samples, alarms and graphs.{0}{0}" & _
            "Start or stop a mission on the Mission Control tab; its settings can be saved and loaded as presets.{0}{0}" & _
            "Save Current Mission keeps the data read in a file, and Load Mission Data shows such a file again.{0}{0}" & _
            "Click Reports to graph, compare, print or export the data.", vbCrLf)
        ' Mono sizes a wrapping label to one line per paragraph, which would cut the help short.
        lblHelp.AutoSize = False
        ' With AutoSize off, the size is worked out once, here, from the text wrapped at
        ' MaximumSize's width, and does not follow later text changes.
        lblHelp.Size = lblHelp.GetPreferredSize(New Size(lblHelp.MaximumSize.Width, 0))
    End Sub

#Region "Read loggers"
    ''' <summary>
    ''' Lists every device on the default adapter's bus by its address.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ' A new default adapter is fetched on each refresh and kept in the field.
        ' cbButtons_SelectedIndexChanged needs it before it can load any device.
        adapter = com.dalsemi.onewire.OneWireAccessProvider.getDefaultAdapter()
        Dim containers As java.util.Enumeration = adapter.getAllDeviceContainers()
        ' Detaching keeps Items.Clear and each Add from loading a device while the list changes.
        RemoveHandler cbButtons.SelectedIndexChanged, AddressOf cbButtons_SelectedIndexChanged
        cbButtons.Items.Clear()
        Do While containers.hasMoreElements()
            ' Each entry is a device address string, and cbButtons_SelectedIndexChanged passes the
            ' selected one to iButton.Load.
            cbButtons.Items.Add(containers.nextElement().getAddressAsString())
        Loop
        ' Setting Text shows a prompt without selecting an item, so no device is loaded until the
        ' user picks one.
        cbButtons.Text = "<Select Button>"
        AddHandler cbButtons.SelectedIndexChanged, AddressOf cbButtons_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Runs when the user picks an entry, and is also called directly after a mission starts or
    ''' ends, so the screen re-reads the device. It exits while no adapter is known, for example
    ''' when the placeholder from the Load handler is active. The screen and both parts of iButton's
    ''' state are cleared before Load reads the new device.
    ''' </summary>
    Private Sub cbButtons_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If adapter Is Nothing Then Exit Sub
        ResetAll()
        iButton.ResetInfo()
        iButton.ResetData()
        iButton.Load(adapter, cbButtons.SelectedItem)
        btnGo.Enabled = True
        ShowButtonInfo()
    End Sub

    ''' <summary>
    ''' Shows what SetInfo read from the selected logger.
    ''' </summary>
    Private Sub ShowButtonInfo()
        gbButton.Text = iButton.ButtonDesc
        lblButtonClock.Text = iButton.ButtonTime.ToString
        If iButton.MissionActive Then
            lblMissionStatus.Text = "ACTIVE"
        Else
            lblMissionStatus.Text = "ENDED"
        End If
        lblMissionStarted.Visible = True
        lblMissionStarted.Text = "Started: " + CStr(iButton.TempMissionStartDateTime)
        ' MinTemp and MaxTemp pass through TempString, so the range follows the current scale.
        ' SetScale calls this method again after the scale changes.
        lblTempRange.Text = common.TempString(iButton.MinTemp) & " to " & common.TempString(iButton.MaxTemp)
        lblCustomDesc.Text = iButton.CustomDesc
        lblSampleRate.Text = iButton.TempSampleRate & " min"
        lblHumiditySampleRate.Text = lblSampleRate.Text
        lblSUTA.Visible = iButton.WaitingSUTA

        ' Here ALARM comes from the device's own low and high alarmed flags. ShowMissionData
        ' instead uses whether any alarm lines were loaded. A disabled limit gets empty text.
        ShowAlarmBox(gbTempAlarm, lblTempAlarmSet, lblLowTempAlarm, lblHighTempAlarm, iButton.isTempAlarmActive, iButton.LowTempAlarmed Or iButton.HighTempAlarmed, _
                     If(iButton.LowTempAlarmEnabled, common.TempString(iButton.LowTempAlarm), ""), If(iButton.HighTempAlarmEnabled, common.TempString(iButton.HighTempAlarm), ""))
        If iButton.ButtonType = "DS1923" Then
            ' Only a DS1923 fills the humidity box. ShowAlarmBox is what makes a box visible, so
            ' for other types the box stays hidden from ResetAll.
            ShowAlarmBox(gbHumidityAlarm, lblHumidityAlarmSet, lblLowHumidityAlarm, lblHighHumidityAlarm, iButton.isHumidityAlarmActive, iButton.LowHumidityAlarmed Or iButton.HighHumidityAlarmed, _
                         If(iButton.LowHumidAlarmEnabled, iButton.LowHumidityAlarm & "%", ""), If(iButton.HighHumidAlarmEnabled, iButton.HighHumidityAlarm & "%", ""))
        End If

        panLifeTimeSamples.Visible = True
        lblLifeTimeSamples.Text = CStr(iButton.LifeTimeSamples)
        ' Passing Nothing for readings shows each panel with a count of 0 and blank statistics.
        ' asText is never called on that path, so Nothing is passed for it.
        ShowSamples(panTempSamples, Nothing, lblTempMissionSamples, lblTempMin, lblTempMax, lblTempAverage, Nothing)
        ' The 0 count set by ShowSamples is replaced with the device's own mission sample count.
        lblTempMissionSamples.Text = CStr(iButton.TempMissionSamples)
        ShowSamples(panHumiditySamples, Nothing, lblHumidMissionSamples, lblHumidMin, lblHumidMax, lblHumidAverage, Nothing)
        ' ShowSamples made the humidity panel visible, and this hides it again unless the device
        ' is a DS1923.
        panHumiditySamples.Visible = iButton.ButtonType = "DS1923"
        ' The humidity count reuses TempMissionSamples and is set only when humidity logging is
        ' enabled. Otherwise it stays 0.
        If iButton.HumidEnabled Then lblHumidMissionSamples.Text = CStr(iButton.TempMissionSamples)

        panDS1921.Visible = iButton.ButtonType = "DS1921"
        ' The DS1923 settings panel serves both DS1923 and DS1922 devices. Any other type shows
        ' neither settings panel.
        panDS1923.Visible = iButton.ButtonType = "DS1923" Or iButton.ButtonType = "DS1922"
    End Sub

    ''' <summary>
    ''' The box is always made visible. When the alarm is not active, the status is a gray OFF and
    ''' both limit labels are cleared, whatever lowText and highText hold. When it is active,
    ''' alarmed picks a red ALARM over a green ON, and the given limit texts are shown as passed.
    ''' </summary>
    Private Sub ShowAlarmBox(ByVal box As GroupBox, ByVal status As Label, ByVal low As Label, ByVal high As Label, _
                             ByVal active As Boolean, ByVal alarmed As Boolean, ByVal lowText As String, ByVal highText As String)
        box.Visible = True
        If Not active Then
            status.ForeColor = Color.DarkGray
            status.Text = "OFF"
            low.Text = ""
            high.Text = ""
            Exit Sub
        End If
        If alarmed Then
            status.ForeColor = Color.Red
            status.Text = "ALARM"
        Else
            status.ForeColor = Color.DarkGreen
            status.Text = "ON"
        End If
        low.Text = lowText
        high.Text = highText
    End Sub

    ''' <summary>
    ''' Read runs synchronously inside the click handler. The bar is hidden again only after
    ''' ShowMissionData has filled the lists and graphs, and then the Temperature tab is selected.
    ''' </summary>
    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        OsProgressBar1.Visible = True
        OsProgressBar1.BringToFront()
        iButton.Read()
        ShowMissionData()
        OsProgressBar1.Visible = False
        Me.tabMain.SelectedTab = Me.tpTemperature
    End Sub

    ''' <summary>
    ''' Count, minimum, maximum and average of a mission's readings.
    ''' </summary>
    Private Sub ShowSamples(ByVal box As GroupBox, ByVal readings() As Double, ByVal count As Label, ByVal min As Label, ByVal max As Label, ByVal average As Label, ByVal asText As Func(Of Double, String))
        ' Labels are cleared before the Nothing check, so a panel without readings never keeps
        ' values from an earlier device. Min, Max and Mean work on the raw readings, and only
        ' their results pass through asText. For temperature, asText is TempString, which applies
        ' the scale.
        box.Visible = True
        count.Text = "0"
        min.Text = ""
        max.Text = ""
        average.Text = ""
        If readings Is Nothing Then Exit Sub
        count.Text = CStr(readings.Length)
        min.Text = asText(readings.Min())
        max.Text = asText(readings.Max())
        average.Text = asText(Common.Mean(readings))
    End Sub

    ''' <summary>
    ''' Each value passes through TempForDisplay, so a graph plots in the scale its title names
    ''' while iButton's arrays keep their stored values.
    ''' </summary>
    Private Function PlotTemps(ByVal celsius() As Double) As Double()
        Return (From t In celsius Select common.TempForDisplay(t)).ToArray()
    End Function

    ''' <summary>
    ''' Clear runs first, so redrawing after a scale change does not stack lines. The line pairs
    ''' TempTimes with TempReadings by index. Showing this graph hides the histogram and puts the
    ''' switch button's text back.
    ''' </summary>
    Private Sub DoTempGraph()
        psTemp.Clear()
        If iButton.TempTimes IsNot Nothing Then
            psTemp.Add(New NPlot.LinePlot() With {.AbscissaData = iButton.TempTimes, .OrdinateData = PlotTemps(iButton.TempReadings), .Color = Color.Blue})
        End If
        psTemp.Title = "Temperature (°" & common.Scale & ")"
        psTemp.Refresh()
        psTemp.Visible = True
        psHist.Visible = False
        btnSwitch.Text = "View Histogram"
    End Sub

    ''' <summary>
    ''' Unlike DoTempGraph, this changes no visibility. HistTemps give the bin positions, converted
    ''' to the display scale, and HistCount gives their heights.
    ''' </summary>
    Private Sub DohistGraph()
        psHist.Clear()
        If iButton.HistTemps IsNot Nothing Then
            psHist.Add(New NPlot.HistogramPlot() With {.AbscissaData = PlotTemps(iButton.HistTemps), .OrdinateData = iButton.HistCount, .Color = Color.Red})
        End If
        psHist.Title = "Histogram (°" & common.Scale & ")"
        psHist.Refresh()
    End Sub

    Private Sub DoHumidityGraph()
        psHumidity.Clear()
        ' Humidity is plotted as stored, in percent, with no scale conversion.
        If iButton.HumidityTimes IsNot Nothing Then
            psHumidity.Add(New NPlot.LinePlot() With {.AbscissaData = iButton.HumidityTimes, .OrdinateData = iButton.HumidityReadings, .Color = Color.Green})
        End If
        psHumidity.Title = "Humidity (%)"
        psHumidity.Refresh()
        psHumidity.Visible = True
    End Sub
#End Region

#Region "Missions"
    ''' <summary>
    ''' The delay is days × 1440 + hours × 60 + minutes. For example, 1 day, 2 hours and 30 minutes
    ''' gives 1440 + 120 + 30 = 1590 minutes.
    ''' </summary>
    Private Function StartDelayMinutes(ByVal days As NumericUpDown, ByVal hours As NumericUpDown, ByVal minutes As NumericUpDown) As Integer
        Return CInt(days.Value) * 1440 + CInt(hours.Value) * 60 + CInt(minutes.Value)
    End Function

    Private Sub btnDS1921StartMission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1921StartMission.Click
        ' Limits are entered in the display scale and pass through TempFromDisplay before
        ' SetMission. A True result reruns the selection handler, which reloads and redisplays the
        ' device with its new mission.
        If iButton.SetMission(cbDS1921Rollover.Checked, cbDS1921HighTemp.Checked, common.TempFromDisplay(nmDS1921HighTempSetting.Value), _
                              cbDS1921LowTemp.Checked, common.TempFromDisplay(nmDS1921LowTempSetting.Value), cbDS1921SyncTime.Checked, _
                              StartDelayMinutes(nmDS1921Days, nmDS1921Hours, nmDS1921Minutes), nmDS1921SampleRate.Value, _
                              cbDS1921ClearMemory.Checked, txtDS1921Description.Text) Then
            cbButtons_SelectedIndexChanged(cbButtons, EventArgs.Empty)
        End If
    End Sub

    Private Sub btnDS1923StartMission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1923StartMission.Click
        ' The start-on-temperature option is sent only when its box is both checked and enabled.
        ' The resolutions are sent as the combo text, while presets store them as indexes.
        If iButton.SetMission(cbDS1923Rollover.Checked, cbDS1923HighTemp.Checked, common.TempFromDisplay(nmDS1923HighTempSetting.Value), _
                              cbDS1923LowTemp.Checked, common.TempFromDisplay(nmDS1923LowTempSetting.Value), _
                              cbDS1923HighHumid.Checked, nmDS1923HighHumidSetting.Value, cbDS1923LowHumid.Checked, nmDS1923LowHumidSetting.Value, _
                              cbDS1923SyncTime.Checked, StartDelayMinutes(nmDS1923Days, nmDS1923Hours, nmDS1923Minutes), nmDS1923SampleRate.Value, _
                              cbDS1923StartOnTemp.Checked And cbDS1923StartOnTemp.Enabled, cbDS1923TempResolution.Text, cbDS1923HumidResolution.Text, _
                              cbDS1923EnableTemp.Checked, cbDS1923EnableHumid.Checked, cbDS1923ClearMemory.Checked, txtDS1923Description.Text) Then
            cbButtons_SelectedIndexChanged(cbButtons, EventArgs.Empty)
        End If
    End Sub

    Private Sub btnEndMission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1921EndMission.Click, btnDS1923EndMission.Click
        ' One handler serves both end-mission buttons. A True result reloads the device, the same
        ' as after starting a mission.
        If iButton.StopMission() Then cbButtons_SelectedIndexChanged(cbButtons, EventArgs.Empty)
    End Sub
#End Region

#Region "Presets"
    ''' <summary>
    ''' Writes each key/value pair under the preset name, spaces turned into underscores as the
    ''' load routines expect, and lists the preset.
    ''' </summary>
    Private Sub SavePreset(ByVal file As String, ByVal presetName As String, ByVal list As ComboBox, ByVal ParamArray settings() As Object)
        ' Settings alternate key and value, so i steps by 2. For example, the pair "SampleRate",
        ' 10 in preset "My Preset" writes key SampleRate with text "10" under section My_Preset.
        ' Booleans become "True" or "False" through CStr.
        For i As Integer = 0 To settings.Length - 1 Step 2
            common.WriteLogInfo(presetName.Replace(" ", "_"), settings(i), CStr(settings(i + 1)), file)
        Next
        ' The list shows the name with spaces, while the file section uses underscores. Saving a
        ' name already listed adds no second entry.
        If Not list.Items.Contains(presetName) Then list.Items.Add(presetName)
    End Sub

    Private Sub btnDS1921SavePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1921SavePreset.Click
        ' Temperature limits are written after TempFromDisplay, so the file holds the value
        ' TempFromDisplay returns rather than the number on screen.
        SavePreset("DS1921Presets.xml", txtDS1921Preset.Text, cbDS1921Presets, _
                   "StartDelayDays", nmDS1921Days.Value, "StartDelayHours", nmDS1921Hours.Value, "StartDelayMinutes", nmDS1921Minutes.Value, _
                   "SampleRate", nmDS1921SampleRate.Value, "RollOver", cbDS1921Rollover.Checked, _
                   "EnableHighTempAlarm", cbDS1921HighTemp.Checked, "HighTempAlarm", common.TempFromDisplay(nmDS1921HighTempSetting.Value), _
                   "EnableLowTempAlarm", cbDS1921LowTemp.Checked, "LowTempAlarm", common.TempFromDisplay(nmDS1921LowTempSetting.Value), _
                   "SyncTime", cbDS1921SyncTime.Checked, "ClearMemory", cbDS1921ClearMemory.Checked, "Description", txtDS1921Description.Text)
    End Sub

    Private Sub btnDS1923SavePreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1923SavePreset.Click
        ' The DS1923 preset adds humidity alarms, channel switches, start-on-temperature and
        ' resolutions. Resolutions are saved as SelectedIndex values.
        SavePreset("DS1923Presets.xml", txtDS1923Preset.Text, cbDS1923Presets, _
                   "StartDelayDays", nmDS1923Days.Value, "StartDelayHours", nmDS1923Hours.Value, "StartDelayMinutes", nmDS1923Minutes.Value, _
                   "SampleRate", nmDS1923SampleRate.Value, "RollOver", cbDS1923Rollover.Checked, _
                   "EnableHighTempAlarm", cbDS1923HighTemp.Checked, "HighTempAlarm", common.TempFromDisplay(nmDS1923HighTempSetting.Value), _
                   "EnableLowTempAlarm", cbDS1923LowTemp.Checked, "LowTempAlarm", common.TempFromDisplay(nmDS1923LowTempSetting.Value), _
                   "SyncTime", cbDS1923SyncTime.Checked, "ClearMemory", cbDS1923ClearMemory.Checked, "Description", txtDS1923Description.Text, _
                   "EnableHighHumidAlarm", cbDS1923HighHumid.Checked, "HighHumidAlarm", nmDS1923HighHumidSetting.Value, _
                   "EnableLowHumidAlarm", cbDS1923LowHumid.Checked, "LowHumidAlarm", nmDS1923LowHumidSetting.Value, _
                   "EnableTemp", cbDS1923EnableTemp.Checked, "EnableHumid", cbDS1923EnableHumid.Checked, "StartOnTemp", cbDS1923StartOnTemp.Checked, _
                   "TempResolution", cbDS1923TempResolution.SelectedIndex, "HumidResolution", cbDS1923HumidResolution.SelectedIndex)
    End Sub

    Private Sub btnDS1921LoadPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1921LoadPreset.Click
        loadPreset1921()
    End Sub

    Private Sub btnDS1923PresetLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDS1923PresetLoad.Click
        loadPreset1923()
    End Sub
#End Region

#Region "Temperature scale"
    Private Sub miCelsius_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCelsius.Click
        SetScale("C")
    End Sub

    Private Sub miFahrenheit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFahrenheit.Click
        SetScale("F")
    End Sub

    Private Function TempAlarmSettings() As NumericUpDown()
        ' The order is fixed. SetScale reads values from this array and writes them back by index
        ' into a second copy, so both calls must list the same controls in the same order.
        Return New NumericUpDown() {nmDS1921LowTempSetting, nmDS1921HighTempSetting, nmDS1923LowTempSetting, nmDS1923HighTempSetting}
    End Function

    ''' <summary>
    ''' Saves the scale, so every Common finds it, keeps the alarm settings at the same temperature
    ''' and shows the data on screen again in the new scale.
    ''' </summary>
    Private Sub SetScale(ByVal scale As String)
        Dim settings() As NumericUpDown = TempAlarmSettings()
        ' Values are read while the old scale is still in force, because TempFromDisplay uses the
        ' new scale once CheckScale has run.
        Dim celsius() As Double = (From nm In settings Select common.TempFromDisplay(nm.Value)).ToArray()
        common.WriteLogInfo("Settings", "Scale", scale, "PelriLio.xml")
        common.CheckScale()
        ' iButton holds its own common, so it is told to reread the scale too.
        iButton.common.CheckScale()
        ' ShowScale resets Minimum and Maximum for the new scale, and the control can pull a value
        ' into the new range. Saving the values first and setting them back afterwards keeps each
        ' limit at the same temperature.
        ShowScale()
        For i As Integer = 0 To settings.Length - 1
            settings(i).Value = common.TempForDisplay(celsius(i))
        Next
        ' Device info and mission data are redrawn only when there is something to show, so their
        ' labels and graphs take the new scale.
        If iButton.ButtonActive Then ShowButtonInfo()
        If iButton.TempReadings IsNot Nothing Or iButton.HumidityReadings IsNot Nothing Then ShowMissionData()
    End Sub

    ''' <summary>
    ''' Ticks the scale's menu item, shows it in lblScale and sets the alarm settings' ranges (-50
    ''' to 85 °C) in it.
    ''' </summary>
    Private Sub ShowScale()
        miCelsius.Checked = common.Scale = "C"
        miFahrenheit.Checked = common.Scale = "F"
        lblScale.Text = "°" & common.Scale
        ' Mono draws no text in a label lower than its font.
        lblScale.AutoSize = True
        For Each nm As NumericUpDown In TempAlarmSettings()
            ' The limits are recomputed through TempForDisplay on each call, so they follow
            ' whichever scale common holds now.
            nm.Maximum = common.TempForDisplay(85)
            nm.Minimum = common.TempForDisplay(-50)
        Next
    End Sub
#End Region

#Region "Menu"
    Private Sub miExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExit.Click
        Me.Close()
    End Sub

    Private Sub miAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAbout.Click
        ' A new splash form is created on each click, and its close button is made visible.
        ' ShowDialog keeps this form waiting until it closes.
        Dim about As New PelriLioSplash
        about.btnClose.Visible = True
        about.ShowDialog(Me)
    End Sub

    Private Sub miRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miRegister.Click
        Dim registration As New RegistrationFormDesign
        registration.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The Help button and the Contents menu item share this handler and open the same help file.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click, miContents.Click
        Help.ShowHelp(Me, "PelriLio.chm")
    End Sub
#End Region

End Class
