' Loads a saved logger mission from a comma-separated file into iButton, then fills the form's
' lists, graphs, alarm boxes and sample panels from it. It also handles the graph dialog, the live
' clock label, closing, resetting and the update check. loadMissionData first clears the form
' through ResetAll and clears iButton, then sorts each line by its first field, and finally calls
' ShowMissionData. ShowMissionData rebuilds the string logs held on iButton and binds them to the
' list boxes. ResetListBoxes unbinds every list before any rebinding, so both loading and display
' start from empty controls.
Imports System.IO
Imports System.Timers
Imports PerpetuumSoft.Reporting
Imports PerpetuumSoft.Reporting.Export

Partial Public Class MainFormDesign
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the file chosen in OpenFileDialog1 one line at a time and splits each line on commas.
    ''' Field 0 names the record and the later fields carry its values. Unmatched keys are ignored.
    ''' A repeated key overwrites a single value but adds another entry to an array or log record.
    ''' </summary>
    Private Sub loadMissionData()

        cbButtons.Items.Clear()
        cbButtons.Items.Add("<Please Refresh Button List>")
        cbButtons.SelectedIndex = 0

        ' Device state and the form are cleared before parsing, so an earlier mission or file
        ' cannot mix its values into the new one.
        iButton.ResetInfo()
        iButton.ResetData()
        ResetAll()

        ' A bad value makes CInt, CDbl, CBool or CDate throw out of this block. Using still closes
        ' the reader, but iButton is left partly filled.
        Using sReader As New StreamReader(OpenFileDialog1.OpenFile)
            Dim s As String = sReader.ReadLine()

            ' Stays "NONE" when the file has no Type line, so neither device-specific branch in
            ' ShowMissionData runs for it.
            iButton.ButtonType = "NONE"

            Do While Not s Is Nothing
                Dim sLine() As String = s.Split(",")

                If sLine(0) = "Type" Then
                    iButton.ButtonType = sLine(1)
                End If

                If sLine(0) = "Description" Then
                    iButton.ButtonDesc = sLine(1)
                End If

                If sLine(0) = "Serial" Then
                    iButton.ButtonId = sLine(1)
                End If

                If sLine(0) = "TempAlarmEnabled" Then
                    iButton.isTempAlarmActive = CBool(sLine(1))
                End If

                ' A limit is enabled only by the presence of its line. A limit missing from the
                ' file keeps whatever enabled state the reset left it in.
                If sLine(0) = "TempAlarmHigh" Then
                    iButton.HighTempAlarm = CDbl(sLine(1))
                    iButton.HighTempAlarmEnabled = True
                End If

                If sLine(0) = "TempAlarmLow" Then
                    iButton.LowTempAlarm = CDbl(sLine(1))
                    iButton.LowTempAlarmEnabled = True
                End If

                If sLine(0) = "HumidAlarmEnabled" Then
                    iButton.isHumidityAlarmActive = CBool(sLine(1))
                End If

                If sLine(0) = "HumidAlarmHigh" Then
                    iButton.HighHumidityAlarm = CDbl(sLine(1))
                    iButton.HighHumidAlarmEnabled = True
                End If

                If sLine(0) = "HumidAlarmLow" Then
                    iButton.LowHumidityAlarm = CDbl(sLine(1))
                    iButton.LowHumidAlarmEnabled = True
                End If

                ' The custom description also becomes DataDescription.
                If sLine(0) = "CustomDesc" Then
                    iButton.CustomDesc = sLine(1)
                    iButton.DataDescription = sLine(1)
                End If

                If sLine(0) = "TempSampleRate" Then
                    iButton.TempSampleRate = CInt(sLine(1))
                End If

                If sLine(0) = "MissionStart" Then
                    iButton.TempMissionStartDateTime = CDate(sLine(1))
                End If

                ' A line reads "Temp,time,value". Both arrays grow by one element per line through
                ' ReDim Preserve, so TempTimes(i) and TempReadings(i) stay paired. For example,
                ' after three Temp lines both arrays have length 3 and index 2 holds the third
                ' line.
                If sLine(0) = "Temp" Then
                    'TempTimes
                    If iButton.TempTimes Is Nothing Then
                        ReDim iButton.TempTimes(0)
                    Else
                        ReDim Preserve iButton.TempTimes(iButton.TempTimes.GetUpperBound(0) + 1)
                    End If
                    iButton.TempTimes(iButton.TempTimes.Length - 1) = CDate(sLine(1))

                    If iButton.TempReadings Is Nothing Then
                        ReDim iButton.TempReadings(0)
                    Else
                        ReDim Preserve iButton.TempReadings(iButton.TempReadings.GetUpperBound(0) + 1)
                    End If
                    iButton.TempReadings(iButton.TempReadings.Length - 1) = CDbl(sLine(2))

                End If

                ' Humidity lines keep the same pairing between HumidityTimes and HumidityReadings,
                ' one element added to each per line.
                If sLine(0) = "Humidity" Then
                    If iButton.HumidityTimes Is Nothing Then
                        ReDim iButton.HumidityTimes(0)
                    Else
                        ReDim Preserve iButton.HumidityTimes(iButton.HumidityTimes.GetUpperBound(0) + 1)
                    End If
                    iButton.HumidityTimes(iButton.HumidityTimes.Length - 1) = CDate(sLine(1))

                    If iButton.HumidityReadings Is Nothing Then
                        ReDim iButton.HumidityReadings(0)
                    Else
                        ReDim Preserve iButton.HumidityReadings(iButton.HumidityReadings.GetUpperBound(0) + 1)
                    End If
                    iButton.HumidityReadings(iButton.HumidityReadings.Length - 1) = CDbl(sLine(2))

                End If

                ' A line reads "TempHist,binTemperature,count". HistTemps and HistCount grow
                ' together, so each bin keeps its count at the same index.
                If sLine(0) = "TempHist" Then
                    If iButton.HistTemps Is Nothing Then
                        ReDim iButton.HistTemps(0)
                    Else
                        ReDim Preserve iButton.HistTemps(iButton.HistTemps.GetUpperBound(0) + 1)
                    End If
                    iButton.HistTemps(iButton.HistTemps.Length - 1) = CDbl(sLine(1))
                    If iButton.HistCount Is Nothing Then
                        ReDim iButton.HistCount(0)
                    Else
                        ReDim Preserve iButton.HistCount(iButton.HistCount.GetUpperBound(0) + 1)
                    End If
                    iButton.HistCount(iButton.HistCount.Length - 1) = CInt(sLine(2))
                End If

                ' Only the second field of an alarm line is kept, as raw text, in the matching log
                ' list.
                If sLine(0) = "TempAlarm" Then
                    iButton.TempAlarmLog.Add(sLine(1))
                End If

                If sLine(0) = "HumidityAlarm" Then
                    iButton.HumidityAlarmLog.Add(sLine(1))
                End If

                s = sReader.ReadLine()
            Loop
        End Using

        'now display the info ready for maybe some more user checks and settings
        lblTempRange.Text = ""
        ' For "DS1921" the resolution is the step between the first two histogram bins, so bins at
        ' 20.0 and 20.5 give 0.5. With no TempHist lines it is 1.0. It is set before the display
        ' step below.
        If iButton.ButtonType = "DS1921" Then
            If Not iButton.HistTemps Is Nothing Then
                iButton.TempResolution = iButton.HistTemps(1) - iButton.HistTemps(0)
            Else
                iButton.TempResolution = 1.0
            End If
        End If
        ShowMissionData()

        ' The labels mark the data as coming from a file. The humidity rate label copies the
        ' temperature one, because the file carries a single sample rate.
        gbButton.Text = iButton.ButtonDesc + " (Restored From File)"
        lblMissionStatus.Text = "FILE DATA"
        lblMissionStarted.Visible = True
        lblMissionStarted.Text = "Started: " + CStr(iButton.TempMissionStartDateTime)
        lblCustomDesc.Text = iButton.CustomDesc
        lblSampleRate.Text = iButton.TempSampleRate & " min"
        lblHumiditySampleRate.Text = lblSampleRate.Text

        AddHandler cbButtons.SelectedIndexChanged, AddressOf cbButtons_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows the mission data held in iButton, read from a logger or restored from a file: the
    ''' lists, graphs, alarm boxes and sample counts.
    ''' </summary>
    Private Sub ShowMissionData()
        Dim i As Integer
        ' Unbinds every list first, so the branches below start from empty controls.
        ResetListBoxes()

        If iButton.ButtonType = "DS1921" Then
            panHistogram.Visible = True
            DohistGraph()

            'Let's handle the histogram bits first
            iButton.HistLog.Clear()
            ' Each histogram entry reads "temperature: count", pairing HistTemps(i) with
            ' HistCount(i).
            If Not iButton.HistTemps Is Nothing Then
                For i = 0 To iButton.HistTemps.Length - 1
                    iButton.HistLog.Add(common.TempString(iButton.HistTemps(i)) + ": " + CStr(iButton.HistCount(i)))
                Next
            End If
            lbHistogram.DataSource = iButton.HistLog
            lbHistogram.Refresh()

        ElseIf iButton.ButtonType = "DS1923" Then
            panHumidity.Visible = True
            DoHumidityGraph()

            'Now the humidity bits
            iButton.HumidityLog.Clear()
            ' The check is on the readings but the loop runs over the times, which relies on the
            ' loader growing both arrays together. Entries read "time - 45.2%".
            If Not iButton.HumidityReadings Is Nothing Then
                For i = 0 To iButton.HumidityTimes.Length - 1
                    iButton.HumidityLog.Add(iButton.HumidityTimes(i).ToString() + " - " + CStr(iButton.HumidityReadings(i)) + "%")
                Next
            End If

            ' The humidity alarm list is bound only when a limit is enabled; otherwise it stays
            ' unbound from ResetListBoxes.
            If iButton.HighHumidAlarmEnabled = True Or iButton.LowHumidAlarmEnabled = True Then
                lbHumidityAlarm.DataSource = iButton.HumidityAlarmLog
                lbHumidityAlarm.Refresh()
            End If
            lbHumidityLog.DataSource = iButton.HumidityLog
            lbHumidityLog.Refresh()

        End If

        ' Now the temperature readings and graph
        DoTempGraph()
        iButton.TempLog.Clear()
        ' Each temperature entry is the sample time, then " - ", then the reading formatted by
        ' common.TempString.
        If Not iButton.TempTimes Is Nothing Then
            For i = 0 To iButton.TempTimes.Length - 1
                iButton.TempLog.Add(iButton.TempTimes(i).ToString() + " - " + common.TempString(iButton.TempReadings(i)))
            Next
        End If

        lbTempLog.DataSource = iButton.TempLog
        lbTempLog.Refresh()

        ' The alarm list is left unbound when neither temperature limit is enabled.
        If iButton.HighTempAlarmEnabled = True Or iButton.LowTempAlarmEnabled = True Then
            lbAlarms.DataSource = iButton.TempAlarmLog
            lbAlarms.Refresh()
        End If

        'Temp Alarm Stuff
        ' "ALARM" means at least one "TempAlarm" line was loaded. "ON" means alarms were
        ' enabled but no events were recorded. Only enabled limits are shown, as a file holds no others.
        ShowAlarmBox(gbTempAlarm, lblTempAlarmSet, lblLowTempAlarm, lblHighTempAlarm, iButton.isTempAlarmActive, iButton.TempAlarmLog.Count > 0, _
                     If(iButton.LowTempAlarmEnabled, common.TempString(iButton.LowTempAlarm), ""), If(iButton.HighTempAlarmEnabled, common.TempString(iButton.HighTempAlarm), ""))

        'Humidity Alarm stuff
        If iButton.ButtonType = "DS1923" Then
            ' The same rules for humidity, with its alarm lines.
            ShowAlarmBox(gbHumidityAlarm, lblHumidityAlarmSet, lblLowHumidityAlarm, lblHighHumidityAlarm, iButton.isHumidityAlarmActive, iButton.HumidityAlarmLog.Count > 0, _
                         If(iButton.LowHumidAlarmEnabled, CStr(iButton.LowHumidityAlarm) + "%", ""), If(iButton.HighHumidAlarmEnabled, CStr(iButton.HighHumidityAlarm) + "%", ""))
        End If

        ' ShowSamples gets the panel, the readings, its labels and a formatter. Humidity values
        ' are shown to one decimal place, so 45.26 becomes "45.3%".
        ShowSamples(panTempSamples, iButton.TempReadings, lblTempMissionSamples, lblTempMin, lblTempMax, lblTempAverage, AddressOf common.TempString)
        If iButton.ButtonType = "DS1923" Then
            ShowSamples(panHumiditySamples, iButton.HumidityReadings, lblHumidMissionSamples, lblHumidMin, lblHumidMax, lblHumidAverage, Function(h) Format(h, "0.0") & "%")
        End If
    End Sub

    Private Sub btnGraphDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraphDisplay.Click

        ' The license check runs before the dialog is built.
        If Common.enforceLicense() = False Then Exit Sub 'licensing

        ' The dialog is modal and is given iButton and the current temperature scale.
        Dim gdf As GraphDisplayDesign = New GraphDisplayDesign
        gdf.GraphButton = iButton
        gdf.TemperatureScale = common.Scale
        gdf.ShowDialog()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed

        ' The clock label changes only while both the button and its clock are active; otherwise
        ' it keeps its last text.
        If iButton.ButtonActive = True And iButton.ButtonClockActive = True Then
            lblButtonClock.Text = iButton.ButtonTime.ToString
        End If

    End Sub

    ''' <summary>
    ''' Treats rawtime as milliseconds since 1/1/1970. The last three digits are cut from its text
    ''' and the rest is added as seconds. ToLocalTime treats the unspecified-kind result as UTC. For
    ''' example, 1500000000789 becomes 1500000000 seconds.
    ''' </summary>
    Private Function ConvertToDateTime(ByVal rawtime As Long, Optional ByVal offset As Long = 0) As DateTime
        Dim rawstring As String = CStr(rawtime)
        rawstring = rawstring.Substring(0, rawstring.Length - 3)
        Return DateAdd("s", CDbl(rawstring), #1/1/1970#).ToLocalTime()
    End Function

    Private Sub ResetAll()

        ' Clears the form to its empty state; loadMissionData calls this before reading a file.
        ResetListBoxes()
        lblCustomDesc.Text = ""
        lblMissionStatus.Text = ""
        lblSUTA.Visible = False

        'And clear graphs;
        psTemp.Clear()
        ' Each graph is cleared and refreshed, then the temperature and histogram graphs are
        ' hidden.
        psTemp.Refresh()
        psHumidity.Clear()
        psHumidity.Refresh()
        psHist.Clear()
        psHist.Refresh()

        psHist.Visible = False
        psTemp.Visible = False

        gbHumidityAlarm.Visible = False
        gbTempAlarm.Visible = False

        lblMissionStarted.Visible = False
        ' Every device, histogram, humidity and sample panel is hidden; ShowMissionData shows the
        ' ones that apply again.
        panDS1921.Visible = False
        panDS1923.Visible = False
        panHistogram.Visible = False
        panHumidity.Visible = False
        panTempSamples.Visible = False
        panHumiditySamples.Visible = False
        panLifeTimeSamples.Visible = False
        ' Puts the switch button back to its starting label.
        btnSwitch.Text = "View Histogram"

    End Sub

    Public Sub ResetListBoxes()
        ' Each list's DataSource is removed before it gets a fresh binding context below.
        lbTempLog.DataSource = Nothing
        lbTempLog.Refresh()
        lbAlarms.DataSource = Nothing
        lbAlarms.Refresh()
        lbHistogram.DataSource = Nothing
        lbHistogram.Refresh()
        lbHumidityAlarm.DataSource = Nothing
        lbHumidityAlarm.Refresh()
        lbHumidityLog.DataSource = Nothing
        lbHumidityLog.Refresh()
        ' Fresh binding contexts, so a list refilled shorter is not bound at its old position.
        For Each list As ListBox In New ListBox() {lbTempLog, lbAlarms, lbHistogram, lbHumidityAlarm, lbHumidityLog}
            list.BindingContext = New BindingContext()
        Next
    End Sub

    Private Sub EnableLicensedVersion()


        ' Hides the registration menu entry.
        miRegister.Visible = False

    End Sub

#Region "Service Connection"

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click

        Try
            Dim sbSvc As New SBSvcLive.SBSvc
            Dim result As DialogResult
            ' Sends the running major and minor version. The reply is expected to hold a premium
            ' key at index 0 and a free key at index 1; an empty string means no update of that
            ' kind.
            Dim updateInfo() As String = sbSvc.checkNewVersion(My.Application.Info.Version.Major, _
                                                          My.Application.Info.Version.Minor)

            'updateInfo = ["Premium version number", "Free version number"]

            Dim fullVersionKey As String = updateInfo(0)

            Dim freeVersionKey As String = updateInfo(1)

            ' When both keys are set, the premium offer comes first and defaults to No. Declining
            ' it leads to the free offer, which defaults to Yes.
            If fullVersionKey <> "" AndAlso freeVersionKey <> "" Then

                result = MessageBox.Show(String.Format("There is a new premium version of PelriLio available for download " + _
                                                        "and purchase as well as free fixes and updates for your current " + _
                                                        "version.{0}Would you like to download and purchase the premium verion " + _
                                                        "now?", ControlChars.NewLine), "Updates Available", MessageBoxButtons.YesNo, _
                                                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

                If result = Windows.Forms.DialogResult.Yes Then

                    ' Process.Start with xdg-open hands the download address, with the key as its
                    ' Version value, to the desktop's default handler.
                    Process.Start("xdg-open", String.Format("http://www.updates.example/Download.aspx?Version={0}", fullVersionKey))

                Else

                    result = MessageBox.Show(String.Format("Would you like to download the version containing the free fixes " + _
                                                            "and updates now?", ControlChars.NewLine), "Update Available", _
                                                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If result = Windows.Forms.DialogResult.Yes Then

                        Process.Start("xdg-open", String.Format("http://www.updates.example/Download.aspx?Version={0}", freeVersionKey))

                    End If

                End If

            ElseIf fullVersionKey <> "" OrElse freeVersionKey <> "" Then

                ' When only one key is set, each non-empty key gets its own prompt, defaulting to
                ' Yes.
                If fullVersionKey <> "" Then

                    result = MessageBox.Show(String.Format("There is a new premium version of PelriLio available for download " + _
                                                            "and purchase.{0}Would you like to get it now?", ControlChars.NewLine), _
                                                            "Updates Available", Windows.Forms.MessageBoxButtons.YesNo, _
                                                            Windows.Forms.MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If result = Windows.Forms.DialogResult.Yes Then

                        Process.Start("xdg-open", String.Format("http://www.updates.example/Download.aspx?Version={0}", fullVersionKey))

                    End If

                End If

                If freeVersionKey <> "" Then

                    result = MessageBox.Show(String.Format("There are free fixes and updates available for download in a new " + _
                                                            "version of PelriLio.{0}Download now?", ControlChars.NewLine), _
                                                            "Updates Available", Windows.Forms.MessageBoxButtons.YesNo, _
                                                            Windows.Forms.MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                    If result = Windows.Forms.DialogResult.Yes Then

                        Process.Start("xdg-open", String.Format("http://www.updates.example/Download.aspx?Version={0}", freeVersionKey))

                    End If

                End If

            Else

                ' Reached only when both keys are empty.
                MessageBox.Show("There are no updates available at this time.", "No Updates Available", _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        Catch ex As Exception

            ' Any exception lands here, including a failed service call or a reply with fewer than
            ' two entries.
            MessageBox.Show(String.Format("There was an error checking for updates.{0}Please ensure you are connected to the " + _
                                          "internet and then try again.", ControlChars.NewLine), "Error Checking Update", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

#End Region 'Service Connection

End Class
