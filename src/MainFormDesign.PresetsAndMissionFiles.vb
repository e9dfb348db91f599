' Fills the DS1921 and DS1923 mission-settings controls from named presets stored in per-model XML
' files. It keeps the DS1923 temperature and humidity controls enabled only when their parent
' options allow. It also saves or loads a mission through file dialogs that open in a folder under
' the user's documents. Presets are read key by key through the shared common helper, and changing
' DS1923 check boxes during a load fires their CheckedChanged handlers, which re-run the enable
' logic. Saving needs a passed license check and readings already held by iButton; the CSV writer
' then walks iButton's header values, readings, histogram and alarm logs in a fixed order.
Imports PerpetuumSoft.Reporting.Parsing
Imports PerpetuumSoft.Reporting.Preview
Imports PerpetuumSoft.Reporting.Rendering
Imports PerpetuumSoft.Reporting.DOM
Imports PerpetuumSoft.Reporting.Export.Pdf
Imports PerpetuumSoft.Reporting.Interop
Imports Infralution.Licensing
Imports System.Xml
Imports OneWireAPI.NET
Imports System.ComponentModel

Partial Public Class MainFormDesign
    Inherits System.Windows.Forms.Form
#Region " Fields "

    ''' <summary>
    ''' Shared helper used here to read preset values from the XML files and to convert stored alarm
    ''' temperatures for display; it must be assigned before any preset is loaded.
    ''' </summary>
    Private common As Common

#End Region
#Region "Preset loading"
    Private Sub loadPreset1923()
        ' An index of -1 means nothing is selected, so there is no preset name to look up and the
        ' controls keep their current values.
        If Me.cbDS1923Presets.SelectedIndex < 0 Then
            Exit Sub
        Else
            ' Each lookup uses the selected item with spaces turned into underscores as the key,
            ' so "Cold Store" is read as "Cold_Store". SelectedItem is an Object, so Replace is
            ' resolved at run time. Element 1 of the result is taken, with "0" passed as the
            ' fallback, and converted implicitly to the control's property type; a value outside a
            ' NumericUpDown's Minimum to Maximum range throws.
            Me.nmDS1923Days.Value = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "StartDelayDays", "0", "DS1923Presets.xml")(1)
            Me.nmDS1923Hours.Value = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "StartDelayHours", "0", "DS1923Presets.xml")(1)
            Me.nmDS1923Minutes.Value = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "StartDelayMinutes", "0", "DS1923Presets.xml")(1)
            Me.nmDS1923SampleRate.Value = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "SampleRate", "0", "DS1923Presets.xml")(1)
            ' Boolean keys go through Visual Basic's string-to-Boolean conversion, so a stored "0"
            ' becomes False and a nonzero number becomes True.
            Me.cbDS1923Rollover.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "RollOver", "0", "DS1923Presets.xml")(1)
            Me.cbDS1923HighTemp.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "EnableHighTempAlarm", "0", "DS1923Presets.xml")(1)
            ' Alarm temperatures pass through common.TempForDisplay before reaching the control,
            ' while the humidity alarm values below are used as stored.
            Me.nmDS1923HighTempSetting.Value = common.TempForDisplay(common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "HighTempAlarm", "0", "DS1923Presets.xml")(1))
            Me.cbDS1923LowTemp.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "EnableLowTempAlarm", "0", "DS1923Presets.xml")(1)
            Me.nmDS1923LowTempSetting.Value = common.TempForDisplay(common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "LowTempAlarm", "0", "DS1923Presets.xml")(1))
            Me.cbDS1923SyncTime.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "SyncTime", "0", "DS1923Presets.xml")(1)
            Me.cbDS1923ClearMemory.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "ClearMemory", "0", "DS1923Presets.xml")(1)
            ' Description is the only key with an empty fallback rather than "0".
            Me.txtDS1923Description.Text = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "Description", "", "DS1923Presets.xml")(1)
            Me.cbDS1923HighHumid.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "EnableHighHumidAlarm", "0", "DS1923Presets.xml")(1)
            Me.nmDS1923HighHumidSetting.Value = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "HighHumidAlarm", "0", "DS1923Presets.xml")(1)
            Me.cbDS1923LowHumid.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "EnableLowHumidAlarm", "0", "DS1923Presets.xml")(1)
            Me.nmDS1923LowHumidSetting.Value = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "LowHumidAlarm", "0", "DS1923Presets.xml")(1)
            ' When a loaded value differs from the current state, EnableTemp, EnableHumid and the
            ' alarm check boxes raise CheckedChanged, so CheckDS1923SettingsEnabled runs again
            ' during the load and the dependent controls follow the preset.
            Me.cbDS1923EnableTemp.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "EnableTemp", "0", "DS1923Presets.xml")(1)
            Me.cbDS1923EnableHumid.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "EnableHumid", "0", "DS1923Presets.xml")(1)
            Me.cbDS1923StartOnTemp.Checked = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "StartOnTemp", "0", "DS1923Presets.xml")(1)
            ' The stored resolution is used as a list position, so it must be -1 or below the
            ' combo box's item count, or the assignment throws.
            Me.cbDS1923TempResolution.SelectedIndex = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "TempResolution", "0", "DS1923Presets.xml")(1)
            Me.cbDS1923HumidResolution.SelectedIndex = common.GetConfigInfo(cbDS1923Presets.SelectedItem.replace(" ", "_"), "HumidResolution", "0", "DS1923Presets.xml")(1)
        End If
    End Sub
    ''' <summary>
    ''' The DS1921 twin of loadPreset1923: the same keys for the DS1921 controls, from DS1921Presets.xml.
    ''' </summary>
    Private Sub loadPreset1921()
        If Me.cbDS1921Presets.SelectedIndex < 0 Then Exit Sub
        ' The preset key is computed once here, with spaces replaced by underscores as in the
        ' DS1923 loader; no humidity, start-on-temperature or resolution keys are read for this
        ' model.
        Dim preset As String = cbDS1921Presets.SelectedItem.replace(" ", "_")
        Me.nmDS1921Days.Value = common.GetConfigInfo(preset, "StartDelayDays", "0", "DS1921Presets.xml")(1)
        Me.nmDS1921Hours.Value = common.GetConfigInfo(preset, "StartDelayHours", "0", "DS1921Presets.xml")(1)
        Me.nmDS1921Minutes.Value = common.GetConfigInfo(preset, "StartDelayMinutes", "0", "DS1921Presets.xml")(1)
        Me.nmDS1921SampleRate.Value = common.GetConfigInfo(preset, "SampleRate", "0", "DS1921Presets.xml")(1)
        Me.cbDS1921Rollover.Checked = common.GetConfigInfo(preset, "RollOver", "0", "DS1921Presets.xml")(1)
        Me.cbDS1921HighTemp.Checked = common.GetConfigInfo(preset, "EnableHighTempAlarm", "0", "DS1921Presets.xml")(1)
        ' The same TempForDisplay conversion applies to both DS1921 alarm temperatures.
        Me.nmDS1921HighTempSetting.Value = common.TempForDisplay(common.GetConfigInfo(preset, "HighTempAlarm", "0", "DS1921Presets.xml")(1))
        Me.cbDS1921LowTemp.Checked = common.GetConfigInfo(preset, "EnableLowTempAlarm", "0", "DS1921Presets.xml")(1)
        Me.nmDS1921LowTempSetting.Value = common.TempForDisplay(common.GetConfigInfo(preset, "LowTempAlarm", "0", "DS1921Presets.xml")(1))
        Me.cbDS1921SyncTime.Checked = common.GetConfigInfo(preset, "SyncTime", "0", "DS1921Presets.xml")(1)
        Me.cbDS1921ClearMemory.Checked = common.GetConfigInfo(preset, "ClearMemory", "0", "DS1921Presets.xml")(1)
        Me.txtDS1921Description.Text = common.GetConfigInfo(preset, "Description", "", "DS1921Presets.xml")(1)
    End Sub
#End Region
    ''' <summary>
    ''' Each of the six DS1923 option check boxes routes to the same enable check, so any single
    ''' change re-evaluates the whole set.
    ''' </summary>
    Private Sub cbDS1923EnableTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923EnableTemp.CheckedChanged
        CheckDS1923SettingsEnabled()
    End Sub
    Private Sub cbDS1923HighTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923HighTemp.CheckedChanged
        CheckDS1923SettingsEnabled()
    End Sub
    Private Sub cbDS1923LowTemp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923LowTemp.CheckedChanged
        CheckDS1923SettingsEnabled()
    End Sub
    Private Sub cbDS1923EnableHumid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923EnableHumid.CheckedChanged
        CheckDS1923SettingsEnabled()
    End Sub
    Private Sub cbDS1923HighHumid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923HighHumid.CheckedChanged
        CheckDS1923SettingsEnabled()
    End Sub
    Private Sub cbDS1923LowHumid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923LowHumid.CheckedChanged
        CheckDS1923SettingsEnabled()
    End Sub
    ''' <summary>
    ''' Derives which DS1923 controls can be edited from the current check box states. Unchecking
    ''' EnableTemp or EnableHumid disables that group's alarm check boxes, alarm values and
    ''' resolution list, but leaves their values and checked states untouched.
    ''' </summary>
    Private Sub CheckDS1923SettingsEnabled()
        If cbDS1923EnableTemp.Checked = False Then
            cbDS1923LowTemp.Enabled = False 
            cbDS1923HighTemp.Enabled = False 
            cbDS1923TempResolution.Enabled = False 
            nmDS1923LowTempSetting.Enabled = False
            nmDS1923HighTempSetting.Enabled = False
        Else 
            cbDS1923LowTemp.Enabled = True 
            cbDS1923HighTemp.Enabled = True 
            cbDS1923TempResolution.Enabled = True 
            nmDS1923LowTempSetting.Enabled = True
            nmDS1923HighTempSetting.Enabled = True
        End If

        If cbDS1923EnableHumid.Checked = False Then
            cbDS1923LowHumid.Enabled = False 
            cbDS1923HighHumid.Enabled = False 
            cbDS1923HumidResolution.Enabled = False 
            nmDS1923LowHumidSetting.Enabled = False
            nmDS1923HighHumidSetting.Enabled = False            
        Else 
            cbDS1923LowHumid.Enabled = True 
            cbDS1923HighHumid.Enabled = True 
            cbDS1923HumidResolution.Enabled = True
            nmDS1923LowHumidSetting.Enabled = True
            nmDS1923HighHumidSetting.Enabled = True
        End If

        ' Start-on-temperature needs temperature logging plus at least one temperature alarm. With
        ' EnableTemp checked, HighTemp unchecked and LowTemp checked, the ElseIf test is False and
        ' the box is enabled; with both alarms unchecked, it is disabled.
        If cbDS1923EnableTemp.Checked = False Then
            cbDS1923StartOnTemp.Enabled = False           
        ElseIf cbDS1923HighTemp.Checked = False And cbDS1923LowTemp.Checked = False Then
            cbDS1923StartOnTemp.Enabled = False
        Else
            cbDS1923StartOnTemp.Enabled = True
        End If
    End Sub
    Private Sub btnSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitch.Click
        ' The button caption doubles as the view state, so the two captions must match these
        ' literals exactly; any other caption leaves both panels unchanged.
        If btnSwitch.Text = "View Histogram" Then  'Switch Histogram and Temp Log
            btnSwitch.Text = "View Temp Log"
            Me.psHist.Visible = True
            Me.psTemp.Visible = False
        ElseIf btnSwitch.Text = "View Temp Log" Then
            btnSwitch.Text = "View Histogram"
            Me.psHist.Visible = False
            Me.psTemp.Visible = True
        End If
    End Sub
    Private Sub cbDS1921Presets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1921Presets.SelectedIndexChanged
        ' Copies the chosen preset name into the text box; this handler does not apply the
        ' preset's values, which loadPreset1921 does.
        Me.txtDS1921Preset.Text = Me.cbDS1921Presets.SelectedItem
    End Sub
    Private Sub cbDS1923Presets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDS1923Presets.SelectedIndexChanged
            Me.txtDS1923Preset.Text = Me.cbDS1923Presets.SelectedItem
    End Sub

    Private Sub btnSaveMission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveMission.Click
            ' A failed license check ends the save before any dialog is shown.
            If Common.enforceLicense() = False Then
                Exit Sub
            End If
            ' Ensure a mission has been loaded
            If iButton.ButtonType = "DS1921" Then
                ' DS1921 missions need temperature readings; DS1923 and DS1922 pass if either
                ' temperature or humidity readings exist; any other type needs temperature
                ' readings.
                If iButton.TempReadings Is Nothing Then
                    MsgBox("Please Load Mission First!")
                    Exit Sub
                End If      
            ElseIf iButton.ButtonType = "DS1923" Or iButton.ButtonType = "DS1922" Then
                If iButton.TempReadings Is Nothing And iButton.HumidityReadings Is Nothing Then
                    MsgBox("Please Load Mission First!")
                    Exit Sub
                End If      
            Else
                If iButton.TempReadings Is Nothing Then
                    MsgBox("Please Load Mission First!")
                    Exit Sub
                End If           
            End If
            
            'find current directory                
            Dim sCurrDir As String
            Dim sRecordsDir As String
            ' The working directory is captured so it can be put back if the dialog is cancelled,
            ' since a file dialog can change it while browsing.
            sCurrDir = System.IO.Directory.GetCurrentDirectory  
            ' Missions are kept in a PelriLio folder under the user's documents. It is created
            ' first so the dialog can open there.
            sRecordsDir = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\PelriLio"
         
            'Ensure Records directory exists
            If Not System.IO.Directory.Exists(sRecordsDir) Then
                System.IO.Directory.CreateDirectory(sRecordsDir)
            End If
                        
            SaveFileDialog1.InitialDirectory = sRecordsDir
            ' Cancelling restores the captured directory and writes nothing.
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                System.IO.Directory.SetCurrentDirectory(sCurrDir)
                Exit Sub
            End If
            OsProgressBar1.Visible = True
            OsProgressBar1.BringToFront()
            
            ' The write runs on the UI thread here, between showing and hiding the progress bar.
            saveMissionData() 
                            
            OsProgressBar1.Visible = False 
            MsgBox(SaveFileDialog1.FileName & " Saved")
    End Sub

    
    '' <summary>
    '' Save Mission Data to CSV file
    '' </summary>
    '' <remarks>
    '' Opens the file name stored by the file selection dialog box.
    '' Writes mission information at the beginning of the file.
    '' For each iButton Start by writing Serial, Type and Description
    '' Next dump Time and Temp or Humidity Data
    '' Close out file
    '' </remarks>
    Private Sub saveMissionData_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Has the DoWork signature of a BackgroundWorker and performs the same save; the matching
        ' completion handler below repeats the closing steps of btnSaveMission_Click.
        saveMissionData() 

    End Sub
    Private Sub saveMissionData_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False 
        MsgBox(SaveFileDialog1.FileName & " Saved")
    End Sub
    ''' <summary>
    ''' Writes key,value header lines, then five dashed lines. The first dashed line ends the
    ''' header, and the others separate the temperature readings, humidity readings, histogram,
    ''' temperature alarms and humidity alarms. The separators are written even when a section is
    ''' empty, so a reader can locate sections by position.
    ''' </summary>
    Private Sub saveMissionData()     
            Dim oWrite As System.IO.StreamWriter
            ' OpenFile on the save dialog opens the chosen file for writing and replaces any
            ' earlier contents.
            oWrite = New System.IO.StreamWriter(SaveFileDialog1.OpenFile)

            oWrite.WriteLine("Serial," & iButton.ButtonId)
            oWrite.WriteLine("Type," & iButton.ButtonType)
            oWrite.WriteLine("Description," & iButton.ButtonDesc)
            oWrite.WriteLine("MissionStart," & iButton.TempMissionStartDateTime)
            oWrite.WriteLine("TempSamples," & iButton.TempMissionSamples)
            oWrite.WriteLine("TempAlarmEnabled," & iButton.isTempAlarmActive)
            ' Alarm limits appear in the header only for alarms that are enabled, so the number of
            ' header lines varies from mission to mission.
            If iButton.HighTempAlarmEnabled Then oWrite.WriteLine("TempAlarmHigh," & iButton.HighTempAlarm)
            If iButton.LowTempAlarmEnabled Then oWrite.WriteLine("TempAlarmLow," & iButton.LowTempAlarm)            
            oWrite.WriteLine("CustomDesc," & iButton.CustomDesc)          
            oWrite.WriteLine("TempSampleRate," & iButton.TempSampleRate)
            
            ' Humidity header values, like the humidity log further down, are written only for
            ' DS1923.
            If iButton.ButtonType = "DS1923" Then
                oWrite.WriteLine("HumidAlarmEnabled," & iButton.isHumidityAlarmActive)
                If iButton.HighHumidAlarmEnabled Then oWrite.WriteLine("HumidAlarmHigh," & iButton.HighHumidityAlarm)
                If iButton.LowHumidAlarmEnabled Then oWrite.WriteLine("HumidAlarmLow," & iButton.LowHumidityAlarm)                  
                oWrite.WriteLine("HumiditySamples," & iButton.HumidMissionSamples)             
            End If
    
            oWrite.WriteLine("SampleRate," & iButton.TempSampleRate)        
            oWrite.WriteLine("---------------------")
            ' Column heading for the rows below; its quoted names are the only quoted fields the
            ' file contains.
            oWrite.WriteLine("""Type"", ""DateTime"", ""Reading""")
            Dim i As Integer = 0
            If Not iButton.TempReadings Is Nothing Then
                For i = 0 To iButton.TempReadings.Length - 1
                    ' TempTimes must have at least as many entries as TempReadings. In a custom
                    ' format, "/" stands for the current culture's date separator, so the date
                    ' part matches yyyy/MM/dd only where that separator is a slash.
                    oWrite.WriteLine("Temp," & iButton.TempTimes(i).ToString("yyyy/MM/dd HH:mm:ss") & "," & iButton.TempReadings(i))
                Next
            End If
            oWrite.WriteLine("---------------------")
            'output humidity log
            If iButton.ButtonType = "DS1923" Then
                If Not iButton.HumidityReadings Is Nothing Then
                    For i = 0 To iButton.HumidityReadings.Length - 1
                        oWrite.WriteLine("Humidity," & iButton.HumidityTimes(i).ToString("yyyy/MM/dd HH:mm:ss") & "," & iButton.HumidityReadings(i))
                    Next
                End If
            End If
            oWrite.WriteLine("---------------------")
            ' Histogram rows pair HistTemps(i) with HistCount(i), so HistTemps needs at least as
            ' many entries as HistCount; only DS1921 missions write them.
            If iButton.ButtonType = "DS1921" Then
                If Not iButton.HistCount Is Nothing Then
                    For i = 0 To iButton.HistCount.Length - 1
                        oWrite.WriteLine("TempHist," & iButton.HistTemps(i) & "," & iButton.HistCount(i))
                    Next
                End If
            End If
            oWrite.WriteLine("---------------------")               
            ' Alarm logs are read through Count and Item, so each row holds whatever the log item
            ' converts to as text.
            If Not iButton.TempAlarmLog Is Nothing Then
                For i = 0 To iButton.TempAlarmLog.Count - 1
                    oWrite.WriteLine("TempAlarm," & iButton.TempAlarmLog.Item(i))
                Next            
            End If
            oWrite.WriteLine("---------------------")               
            If Not iButton.HumidityAlarmLog Is Nothing Then
                For i = 0 To iButton.HumidityAlarmLog.Count - 1
                    oWrite.WriteLine("HumidityAlarm," & iButton.HumidityAlarmLog.Item(i))
                Next            
            End If
            ' Flush then Close pushes buffered text to the file and releases it, so it can be
            ' opened again.
            oWrite.Flush()
            oWrite.Close()

    End Sub

    Private Sub btnLoadMission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadMission.Click
        ' A license failure exits before the selection handler is detached, so there is nothing to
        ' restore.
        If Common.enforceLicense() = False Then
            Exit Sub
        End If
        'disable changing button
        RemoveHandler Me.cbButtons.SelectedIndexChanged, AddressOf cbButtons_SelectedIndexChanged

        'find current directory                
        Dim sCurrDir As String
        ' Detaching cbButtons' SelectedIndexChanged handler above keeps selection changes from
        ' reacting during the load; the cancel path below attaches it again before leaving.
        Dim sRecordsDir As String
        sCurrDir = System.IO.Directory.GetCurrentDirectory  
        ' Uses the same documents subfolder as saving, creating it if absent so the dialog opens
        ' there.
        sRecordsDir = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\PelriLio"
        
        If Not System.IO.Directory.Exists(sRecordsDir) Then
            System.IO.Directory.CreateDirectory(sRecordsDir)
        End If
        
        Me.OpenFileDialog1.InitialDirectory = sRecordsDir
        ' Cancelling restores the working directory and re-attaches the handler, leaving the form
        ' as it was.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            System.IO.Directory.SetCurrentDirectory(sCurrDir)
            AddHandler Me.cbButtons.SelectedIndexChanged, AddressOf cbButtons_SelectedIndexChanged
            Exit Sub
        End If
        ' btnGo is disabled before loadMissionData runs.
        btnGo.Enabled = False
        OsProgressBar1.Visible = True
        OsProgressBar1.BringToFront()
        
        loadMissionData()
        
        OsProgressBar1.Visible = False
        MsgBox(OpenFileDialog1.FileName & " Loaded")
        ' After a load, the temperature tab is shown and the tab control takes focus.
        Me.tabMain.SelectedTab = Me.tpTemperature
        Me.tabMain.Select()
        
    End Sub
    ''' <summary>
    ''' DoWork-shaped wrapper around loadMissionData; the completion handler below performs the same
    ''' closing steps as the end of btnLoadMission_Click.
    ''' </summary>
    Private Sub loadMissionData_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)    
        loadMissionData()
    End Sub
    Private Sub loadMissionData_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        OsProgressBar1.Visible = False
        MsgBox(OpenFileDialog1.FileName & " Loaded")
        Me.tabMain.SelectedTab = Me.tpTemperature
        Me.tabMain.Select()
    End Sub
End Class
