' Wraps one 1-Wire temperature or temperature/humidity logger on a chosen adapter. Load identifies
' the device from its reported name and calls SetInfo, which fills the public status fields
' (alarms, clock, sample counts, resolutions, mission state) from a register read; Read then fills
' the reading arrays, the text logs and, for the DS1921, a histogram. SetMission and StopMission
' write mission settings back after asking the user through message boxes. Every public operation
' branches on ButtonType, and each family path uses its own container field created in the
' matching SetInfo routine, so Load must run before Read, SetMission, StopMission or the user-data
' calls. Bus errors are caught per operation and passed to HandleError, which logs them and shows
' a modal form while leaving any fields already assigned in place.
Imports com.dalsemi.onewire.container
Imports com.dalsemi.onewire.adapter

''' <summary>
''' One instance describes one logger at a time: ResetInfo and ResetData clear it for reuse, and
''' Load points it at a new address.
''' </summary>
Public Class iButton

    ''' <summary>
    ''' Address string handed to every container constructor and setupContainer call; Load sets it
    ''' and nothing else in the class changes it.
    ''' </summary>
    Public ButtonId As String
    ''' <summary>
    ''' Raw name string from the generic container; Load compares it against fixed "Device type: nn"
    ''' texts to choose ButtonType.
    ''' </summary>
    Public DeviceType As String = ""
    Public ButtonDesc As String = ""
    ''' <summary>
    ''' Routing key checked by SetInfo, Read, StopMission and the user-data methods: DS1921, DS1923
    ''' or DS1922 select a device path, while DS2401, UNKNOWN or an empty value fall through with no
    ''' device access.
    ''' </summary>
    Public ButtonType As String = ""
    ''' <summary>
    ''' ButtonActive is set True by either SetInfo routine once its reads succeed; ButtonClockActive
    ''' and isClockRunning both take the container's clock-running state.
    ''' </summary>
    Public ButtonActive, ButtonClockActive As Boolean
    ''' <summary>
    ''' Device measuring limits read in SetInfo; for the DS1921 they also decide whether an alarm
    ''' counts as enabled.
    ''' </summary>
    Public MinTemp, MaxTemp As Double
    Public MinHumidity As Double = 0
    Public MaxHumidity As Double = 100
    ''' <summary>
    ''' True when at least one of the low or high alarms for that quantity is enabled.
    ''' </summary>
    Public isTempAlarmActive, isHumidityAlarmActive As Boolean
    Public LowTempAlarmEnabled, HighTempAlarmEnabled As Boolean
    Public LowHumidAlarmEnabled, HighHumidAlarmEnabled As Boolean
    ''' <summary>
    ''' Whether an alarm has actually fired during the mission, as opposed to merely being enabled.
    ''' </summary>
    Public LowTempAlarmed, HighTempAlarmed As Boolean
    Public LowHumidityAlarmed, HighHumidityAlarmed As Boolean
    ''' <summary>
    ''' Alarm thresholds as returned by the containers; on DS1923 loggers they are only refreshed
    ''' while the matching alarm is enabled.
    ''' </summary>
    Public LowTempAlarm, HighTempAlarm As Double
    Public LowHumidityAlarm, HighHumidityAlarm As Double
    Public MissionActive As Boolean = False
    ''' <summary>
    ''' Temperature rate in minutes on the DS1921 and after DS1923Read; DS1923SetInfo briefly stores
    ''' the raw two-byte register value here instead.
    ''' </summary>
    Public TempSampleRate, HumiditySampleRate As Integer
    Public RolloverEnabled As Boolean
    Public DefaultAdapter As DSPortAdapter
    ''' <summary>
    ''' TempReadings and TempTimes are parallel: the same index holds a reading and its timestamp,
    ''' and both grow one element at a time while reading.
    ''' </summary>
    Public TempReadings() As Double
    Public TempTimes() As DateTime
    Public HumidityReadings() As Double
    Public HumidityTimes() As DateTime
    ''' <summary>
    ''' ThisLoadTime is the PC time at which the device clock was read and ButtonStartTime is that
    ''' device clock value; ButtonTime combines the two.
    ''' </summary>
    Private ThisLoadTime, ButtonStartTime As DateTime
    Public TempMissionStartDateTime As DateTime
    ''' <summary>
    ''' Containers for the two logger families, created by DS1921SetInfo and DS1923SetInfo; the
    ''' mission, stop and user-data methods use them without creating them, so SetInfo must have run
    ''' first.
    ''' </summary>
    Dim ds1921 As OneWireContainer21
    Dim ds1923 As OneWireContainer41
    ''' <summary>
    ''' Resolutions default to 0.5 and ResetInfo restores that; SetInfo replaces them with the
    ''' values the device reports.
    ''' </summary>
    Public TempResolution As Double = 0.5
    Public HumidResolution As Double = 0.5
    ''' <summary>
    ''' Histogram layout for DS1921 loggers: the width of each bin and the low edge of the first
    ''' bin, both set by SetInfo and used by DS1921Read.
    ''' </summary>
    Public HistBinWidth As Double = 0
    Public HistogramLowTemp As Double = 0
    ''' <summary>
    ''' HistTemps holds one midpoint per histogram bin and HistCount the matching count at the same
    ''' index.
    ''' </summary>
    Public HistTemps() As Double
    Public HistCount() As Integer
    ''' <summary>
    ''' Text lines for display; Read empties them through ResetData before refilling.
    ''' </summary>
    Public TempAlarmLog As New ArrayList
    Public HumidityAlarmLog As New ArrayList
    Public TempLog As New ArrayList
    Public HumidityLog As New ArrayList
    Public HistLog As New ArrayList
    ''' <summary>
    ''' Set only by DS1923Read, each equal to the number of entries put into the matching reading
    ''' arrays.
    ''' </summary>
    Public TempSampleCount As Integer = 0
    Public HumiditySampleCount As Integer = 0
    Public LifeTimeSamples As Integer = 0
    Public TempMissionSamples As Integer = 0
    Public HumidMissionSamples As Integer = 0
    ''' <summary>
    ''' Channel enable flags set by DS1923SetInfo; DS1923Read reads a channel only when its flag is
    ''' True.
    ''' </summary>
    Public TempEnabled As Boolean = False
    Public HumidEnabled As Boolean = False
    Public isClockRunning As Boolean = False
    ''' <summary>
    ''' Text read from the device's user-data bank by SetInfo through ReadUserData.
    ''' </summary>
    Public CustomDesc As String = ""
    Public DataDescription As String = ""
    ''' <summary>
    ''' Mirror the container's start-upon-temperature-alarm setting and its isMissionWFTA status for
    ''' DS1923 and DS1922 loggers.
    ''' </summary>
    Public SUTAEnabled As Boolean = False
    Public WaitingSUTA As Boolean = False
    ''' <summary>
    ''' Start delay decoded straight from register bytes in SetInfo: two bytes on the DS1921, three
    ''' on the DS1923.
    ''' </summary>
    Public MissionDelay As Integer = 0
    ''' <summary>
    ''' Shared helper used for temperature formatting, scale checks, binary-string conversion,
    ''' byte/text conversion and error logging.
    ''' </summary>
    Public common As New Common

    ''' <summary>
    ''' Estimates the device clock now without another bus read: the clock value captured in SetInfo
    ''' plus the PC time elapsed since it was captured. A device clock read as 10:00:00 gives
    ''' 10:01:30 ninety seconds later. With both times unset it returns the current PC time, because
    ''' the two DateTime.MinValue terms cancel.
    ''' </summary>
    Public ReadOnly Property ButtonTime()
        Get
            Return ButtonStartTime.Add(DateTime.Now.Subtract(ThisLoadTime))
        End Get
    End Property

    ''' <summary>
    ''' Returns every status field to its declared default so the object can be reused for another
    ''' logger. Readings, logs, the adapter, both containers, MissionDelay and DataDescription are
    ''' left alone; ResetData clears the readings and logs.
    ''' </summary>
    Public Sub ResetInfo()
        Me.ButtonId = ""
        Me.DeviceType = ""
        Me.ButtonDesc = ""
        Me.ButtonType = ""
        Me.ButtonActive = False
        Me.ButtonClockActive = False
        Me.MinTemp = 0
        Me.MaxTemp = 0
        Me.isTempAlarmActive = False
        Me.isHumidityAlarmActive = False
        Me.LowTempAlarmEnabled = False
        Me.HighTempAlarmEnabled = False
        Me.LowHumidAlarmEnabled = False
        Me.HighHumidAlarmEnabled = False
        Me.LowTempAlarmed = False
        Me.HighTempAlarmed = False
        Me.LowHumidityAlarmed = False
        Me.HighHumidityAlarmed = False
        Me.LowTempAlarm = 0
        Me.HighTempAlarm = 0
        Me.LowHumidityAlarm = 0
        Me.HighHumidityAlarm = 0
        Me.MissionActive = False
        Me.TempSampleRate = 0
        Me.HumiditySampleRate = 0
        Me.RolloverEnabled = False
        ' Nothing on a DateTime gives DateTime.MinValue.
        Me.TempMissionStartDateTime = Nothing
        Me.TempResolution = 0.5
        Me.HumidResolution = 0.5
        Me.HistBinWidth = 0
        Me.HistogramLowTemp = 0
        Me.TempSampleCount = 0
        Me.HumiditySampleCount = 0
        Me.LifeTimeSamples = 0
        Me.TempMissionSamples = 0
        Me.HumidMissionSamples = 0
        Me.TempEnabled = False
        Me.HumidEnabled = False
        Me.isClockRunning = False
        Me.CustomDesc = ""
        Me.SUTAEnabled = False
        Me.WaitingSUTA = False
        ' With both times cleared, ButtonTime returns the current PC time until SetInfo runs
        ' again.
        Me.ThisLoadTime = Nothing
        Me.ButtonStartTime = Nothing
    End Sub

    ''' <summary>
    ''' Drops all reading and histogram arrays and empties every text log ahead of a new Read, after
    ''' calling CheckScale on the helper.
    ''' </summary>
    Public Sub ResetData()
        Me.common.CheckScale()
        ' Setting the arrays to Nothing matters: the read loops test for Nothing to start a fresh
        ' array instead of appending to old data.
        Me.TempReadings = Nothing
        Me.TempTimes = Nothing
        Me.HumidityReadings = Nothing
        Me.HumidityTimes = Nothing
        Me.HistTemps = Nothing
        Me.HistCount = Nothing
        Me.TempAlarmLog.Clear()
        Me.HumidityAlarmLog.Clear()
        Me.TempLog.Clear()
        Me.HumidityLog.Clear()
        Me.HistLog.Clear()
    End Sub

#Region "General Functions"
    ''' <summary>
    ''' Points the object at a device address on the given adapter, identifies its family and fills
    ''' status fields through SetInfo. On a bus error the handler runs and SetInfo is skipped, so
    ''' ButtonType keeps whatever value it had before the call.
    ''' </summary>
    Public Sub Load(ByVal adapter As DSPortAdapter, ByVal address As String)
        'Quick procedure for loading button information (Address and Description)
        Dim device As com.dalsemi.onewire.container.OneWireContainer
        Me.ButtonId = address
        Me.DefaultAdapter = adapter
        Me.DataDescription = "Currently Loaded"
        Try
            ' A generic container is enough to read the device name; the family container is
            ' created later in SetInfo.
            device = New com.dalsemi.onewire.container.OneWireContainer(Me.DefaultAdapter, Me.ButtonId)
            ' Speed 0 is selected and applied with doSpeed before the name is read.
            device.setSpeed(0, False)
            device.doSpeed()
            Me.DeviceType = device.getName()
        Catch ex As com.dalsemi.onewire.OneWireException
            Me.HandleError(ex, "Error Reading the OneWire Device - Please Refresh Button List.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Sub
        End Try
        ' Only these three exact names are recognised; any other name becomes UNKNOWN, which
        ' SetInfo and Read then ignore. Load never assigns DS1922 itself; DS1923SetInfo renames
        ' the type when the device reports the DS1922L name.
        If Me.DeviceType = "Device type: 21" Then
            Me.ButtonDesc = "DS1921 Thermochron Temperature Recorder"
            Me.ButtonType = "DS1921"
        ElseIf Me.DeviceType = "Device type: 41" Then
            Me.ButtonDesc = "DS1923 Hygrochron Temperature/Humidity Recorder"
            Me.ButtonType = "DS1923"
        ElseIf Me.DeviceType = "Device type: 81" Then
            Me.ButtonDesc = "USB Adapter"
            Me.ButtonType = "DS2401"
        Else
            Me.ButtonDesc = "Unknown Button Type"
            Me.ButtonType = "UNKNOWN"
        End If
        ' Also runs for the USB Adapter and UNKNOWN types, where it does nothing.
        Me.SetInfo()
    End Sub

    ''' <summary>
    ''' Dispatches to the family routine; DS1922 shares the DS1923 path and container.
    ''' </summary>
    Public Sub SetInfo()
        If Me.ButtonType = "DS1921" Then
            Me.DS1921SetInfo()
        ElseIf Me.ButtonType = "DS1923" Or Me.ButtonType = "DS1922" Then
            Me.DS1923SetInfo()
        End If
    End Sub

    ''' <summary>
    ''' Must follow SetInfo for the same device: DS1921Read uses the container, sample rate and
    ''' histogram layout SetInfo stored, and DS1923Read uses its channel enable flags.
    ''' </summary>
    Public Sub Read()
        '******************************************************************************************************
        'Procedure for reading in all MissionData for selected button
        '******************************************************************************************************
        Me.ResetData()
        ' ResetData has already run, so an unknown type or an early exit leaves empty arrays and
        ' logs rather than the previous device's data.
        If Me.ButtonType = "DS1921" Then
            Me.DS1921Read()
        ElseIf Me.ButtonType = "DS1923" Or Me.ButtonType = "DS1922" Then
            Me.DS1923Read()
        End If
    End Sub

    ''' <summary>
    ''' Returns True only after the stop was written and announced; a declined prompt, an
    ''' unrecognised type or a handled bus error returns False, the last through Exit Function
    ''' leaving the default result.
    ''' </summary>
    Public Function StopMission() As Boolean
        If Me.ButtonType = "DS1921" Then
            '******************************************************************************************************
            'Stops the current mission for DS1921
            '******************************************************************************************************
            Dim missionResponse As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
            ' The user is asked only when SetInfo recorded a running mission; otherwise the stop
            ' is written without a prompt. Button2 makes No the default choice.
            If Me.MissionActive = True Then
                missionResponse = MessageBox.Show("A mission is currently active. Stop the current mission?", "Stop Currently Active Mission?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If missionResponse <> Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If
            Dim ButtonInfo() As SByte
            Try
                Me.ds1921.setSpeed(0, False)
                Me.ds1921.doSpeed()
                ' The register image is read first, the clock-run setting is changed in that
                ' buffer, and writeDevice commits it; without the write the change would exist
                ' only in memory.
                ButtonInfo = Me.ds1921.readDevice()
                ' disableMission takes no buffer and acts between the read and the write of the
                ' register image.
                Me.ds1921.disableMission()
                Me.ds1921.setClockRunEnable(False, ButtonInfo)
                Me.ds1921.writeDevice(ButtonInfo)
            Catch ex As com.dalsemi.onewire.OneWireException
                Me.HandleError(ex, "Error Stopping the Mission - Please Refresh Button List And Try Again.", ex.GetBaseException.ToString, ex.StackTrace)
                Exit Function
            End Try
            MsgBox("Mission Stopped!")
            Return True
        ElseIf Me.ButtonType = "DS1923" Or Me.ButtonType = "DS1922" Then
            '******************************************************************************************************
            'Stops the current mission for DS1923 and DS1922
            '******************************************************************************************************
            Dim missionResponse As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
            If Me.MissionActive = True Then
                missionResponse = MessageBox.Show("A mission is currently active. Stop the current mission?", "Stop Currently Active Mission?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                If missionResponse <> Windows.Forms.DialogResult.Yes Then
                    Return False
                End If
            End If
            Dim ButtonInfo() As SByte
            Try
                Me.ds1923.setSpeed(0, False)
                Me.ds1923.doSpeed()
                ButtonInfo = Me.ds1923.readDevice()
                ' Same order as the DS1921 branch: buffer read, mission stopped, clock-run cleared
                ' in the buffer, buffer written back.
                Me.ds1923.stopMission()
                Me.ds1923.setClockRunEnable(False, ButtonInfo)
                Me.ds1923.writeDevice(ButtonInfo)
            Catch ex As com.dalsemi.onewire.OneWireException
                Me.HandleError(ex, "Error Reading the OneWire Device - Please Refresh Button List.", ex.GetBaseException.ToString, ex.StackTrace)
                Exit Function
            End Try
            MsgBox("Mission Stopped!")
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Turns a millisecond count since the Unix epoch into local time by dropping the last three
    ''' decimal digits, adding the remaining whole seconds to the epoch start and converting. For
    ''' example, 90500 becomes the text 90, so 90 seconds past the epoch; the 500 milliseconds are
    ''' discarded rather than rounded.
    ''' </summary>
    Private Function ConvertToDateTime(ByVal rawtime As Long, Optional ByVal offset As Long = 0) As DateTime
        'Converts a time in milliseconds since 1/1/1970 to local time
        Dim result As DateTime
        Dim timeString As String = CStr(rawtime)
        timeString = timeString.Substring(0, timeString.Length - 3)
        Dim seconds As Double = CDbl(timeString)
        Dim epochStart As New DateTime(1970, 1, 1, 0, 0, 0)
        result = DateAdd("s", seconds, epochStart)
        ' ToLocalTime treats the unspecified-kind result as UTC, so the epoch arithmetic stays in
        ' UTC and is shifted to local time once here.
        result = result.ToLocalTime
        Return result
    End Function

#End Region

#Region "DS1921 specific functions"

    ''' <summary>
    ''' Reads the DS1921 register image once and derives the status fields from that buffer or from
    ''' container queries, creating the ds1921 container that later DS1921 calls rely on.
    ''' </summary>
    Private Sub DS1921SetInfo()
        Dim buttonStats() As SByte
        Dim ButtonInfo() As SByte
        Me.ds1921 = New OneWireContainer21(Me.DefaultAdapter, Me.ButtonId)
        Try
            ButtonInfo = Me.ds1921.readDevice
            ' Buffer.BlockCopy copies raw bytes into the integer, so on a little-endian machine
            ' byte 18 is the low byte and byte 19 the high byte: 0x10 and 0x01 give 272, and a
            ' negative SByte contributes its unsigned bit pattern.
            buttonStats = New SByte() {ButtonInfo(18), ButtonInfo(19)}
            Dim buttonInt(1) As Integer
            Buffer.BlockCopy(buttonStats, 0, buttonInt, 0, 2)
            Me.MissionDelay = buttonInt(0)
            Me.ButtonActive = True
            Me.LifeTimeSamples = Me.ds1921.getDeviceSamplesCounter(ButtonInfo)
            Me.TempMissionSamples = ds1921.getMissionSamplesCounter(ButtonInfo)
            Me.HumidMissionSamples = 0
            ' The mission timestamp goes through ConvertToDateTime, so its sub-second part is
            ' dropped.
            Me.TempMissionStartDateTime = Me.ConvertToDateTime(Me.ds1921.getMissionTimeStamp(ButtonInfo).getTimeInMillis)
            Me.isClockRunning = Me.ds1921.isClockRunning(ButtonInfo)
            Me.HumidMissionSamples = 0
            ' The device clock and the PC time are captured back to back so ButtonTime can add
            ' elapsed PC time to the device value.
            Dim unixTime As Long = ds1921.getClock(ButtonInfo)
            Me.ThisLoadTime = DateTime.Now
            Me.ButtonStartTime = Me.ConvertToDateTime(unixTime)
            Me.ButtonClockActive = ds1921.isClockRunning(ButtonInfo)
            Me.MinTemp = ds1921.getMinTemperature
            Me.MaxTemp = ds1921.getMaxTemperature
            Me.LowTempAlarm = ds1921.getTemperatureAlarm(0, ButtonInfo)
            Me.HighTempAlarm = ds1921.getTemperatureAlarm(1, ButtonInfo)
            ' No separate enable bit is read here: an alarm counts as enabled only when its
            ' threshold lies strictly inside the device range. SetMission writes the device
            ' minimum or maximum for a disabled alarm, which this test reads back as disabled;
            ' with MinTemp of −10, a low alarm of −10 is disabled and −9.5 enabled.
            If LowTempAlarm > MinTemp Then
                Me.LowTempAlarmEnabled = True
            Else
                Me.LowTempAlarmEnabled = False
            End If
            If HighTempAlarm < MaxTemp Then
                Me.HighTempAlarmEnabled = True
            Else
                Me.HighTempAlarmEnabled = False
            End If
            Me.isTempAlarmActive = Me.LowTempAlarmEnabled Or Me.HighTempAlarmEnabled
            ' Alarmed flags are reset first and queried only for enabled alarms, so a disabled
            ' alarm shows as not triggered.
            Me.LowTempAlarmed = False
            Me.HighTempAlarmed = False
            If Me.LowTempAlarmEnabled = True Then
                Me.LowTempAlarmed = ds1921.getAlarmStatus(0, ButtonInfo)
            End If
            If Me.HighTempAlarmEnabled = True Then
                Me.HighTempAlarmed = ds1921.getAlarmStatus(1, ButtonInfo)
            End If
            ' Mission and rollover state come from register flags; the rollover location and mask
            ' are the same ones SetMission writes.
            Me.MissionActive = ds1921.getFlag(532, 32)
            Me.TempSampleRate = ds1921.getSampleRate(ButtonInfo)
            Me.RolloverEnabled = ds1921.getFlag(526, 8)
            Me.TempMissionStartDateTime = Me.ConvertToDateTime(Me.ds1921.getMissionTimeStamp(ButtonInfo).getTimeInMillis)
            ' Resolution and histogram layout are stored for DS1921Read, which builds bin ranges
            ' from them.
            Me.TempResolution = Me.ds1921.getTemperatureResolution
            Me.HistBinWidth = Me.ds1921.getHistogramBinWidth
            Me.HistogramLowTemp = Me.ds1921.getHistogramLowTemperature
            ' ReadUserData branches on ButtonType, which Load has already set.
            Me.CustomDesc = Me.ReadUserData
        Catch ex As com.dalsemi.onewire.OneWireException
            Me.HandleError(ex, "Error Reading the OneWire Device - Please Refresh Button List.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the temperature log, histogram and alarm history of a DS1921 into the reading arrays
    ''' and text logs. Timestamps are computed from the mission start and TempSampleRate, so the
    ''' rate and histogram layout stored by SetInfo must still match the device.
    ''' </summary>
    Private Sub DS1921Read()
        '**************************************************************************************
        'Procedure for reading in all data from DS1921
        '**************************************************************************************
        Dim AlarmHighData(), AlarmLowData(), EncodedTempData() As SByte
        Dim HistogramData() As Integer
        Dim a, SampleOffset, count, alarmLoc As Integer
        Dim ButtonInfo() As SByte
        Dim LogDateTime As DateTime
        Dim tempC, histLowC As Double
        Try
            ' A missing device only produces a message; the arrays stay as ResetData left them.
            If Not Me.ds1921.isPresent Then
                MsgBox("Error - The Button Is No Longer Present!")
                Exit Sub
            End If
            Me.TempReadings = Nothing
            Me.TempTimes = Nothing
            ButtonInfo = Me.ds1921.readDevice()
            EncodedTempData = Me.ds1921.getTemperatureLog(ButtonInfo)
            Me.TempMissionStartDateTime = Me.ConvertToDateTime(Me.ds1921.getMissionTimeStamp(ButtonInfo).getTimeInMillis)
            'However many milliseconds after the start of the mission, get the time of the first data point.
            LogDateTime = Me.ConvertToDateTime(Me.ds1921.getMissionTimeStamp(ButtonInfo).getTimeInMillis + Me.ds1921.getFirstLogOffset(ButtonInfo))
            Me.TempLog.Clear()
            a = 0
            ' Each sample appends one reading and one time, and the time then advances by
            ' TempSampleRate minutes, so with a rate of 5 the entries fall 0, 5 and 10 minutes
            ' after the first log time.
            For a = 0 To EncodedTempData.Length - 1
                'Iterate through each of the encoded temperature data points and decode them
                tempC = Me.ds1921.decodeTemperature(EncodedTempData(a))
                If Me.TempReadings Is Nothing Then
                    ReDim Me.TempReadings(0)
                Else
                    ' ReDim Preserve copies the array on each append; both arrays end exactly as
                    ' long as the decoded log.
                    ReDim Preserve Me.TempReadings(Me.TempReadings.GetUpperBound(0) + 1)
                End If
                Me.TempReadings(Me.TempReadings.Length - 1) = tempC
                If Me.TempTimes Is Nothing Then
                    ReDim Me.TempTimes(0)
                Else
                    ReDim Preserve Me.TempTimes(Me.TempTimes.GetUpperBound(0) + 1)
                End If
                Me.TempTimes(Me.TempTimes.Length - 1) = LogDateTime
                Me.TempLog.Add(LogDateTime.ToString & " - " & Me.common.TempString(tempC))
                LogDateTime = LogDateTime.AddSeconds(Me.TempSampleRate * 60)
            Next
            Me.HistTemps = Nothing
            Me.HistCount = Nothing
            Me.ds1921.setSpeed(0, False)
            Me.ds1921.doSpeed()
            HistogramData = Me.ds1921.getTemperatureHistogram
            histLowC = Me.HistogramLowTemp
            Me.HistLog.Clear()
            a = 0
            For a = 0 To HistogramData.Length - 1
                If Me.HistTemps Is Nothing Then
                    ReDim Me.HistTemps(0)
                Else
                    ReDim Preserve Me.HistTemps(Me.HistTemps.GetUpperBound(0) + 1)
                End If
                ' Each bin stores the midpoint of the range printed for it, which runs from its
                ' low edge to low edge plus width minus one resolution step. With a low edge of 0,
                ' width 2 and resolution 0.5, the bin is listed as 0 to 1.5 and stored as 0.75,
                ' and the next bin starts at 2.
                Me.HistTemps(Me.HistTemps.Length - 1) = histLowC + (Me.HistBinWidth - Me.TempResolution) / 2
                If Me.HistCount Is Nothing Then
                    ReDim Me.HistCount(0)
                Else
                    ReDim Preserve Me.HistCount(Me.HistCount.GetUpperBound(0) + 1)
                End If
                Me.HistCount(Me.HistCount.Length - 1) = HistogramData(a)
                ' Every bin goes into the arrays, but only bins with a non-zero count are added to
                ' the text log.
                If HistogramData(a) <> 0 Then
                    Me.HistLog.Add(Me.common.TempString(histLowC) & " - " & Me.common.TempString(histLowC + (Me.HistBinWidth - Me.TempResolution)) & ": " & HistogramData(a))
                End If
                histLowC = histLowC + Me.HistBinWidth
            Next
            a = 0
            AlarmHighData = Me.ds1921.getAlarmHistory(2)
            AlarmLowData = Me.ds1921.getAlarmHistory(4)
            ' When the mission counter is past 2048 the offset is the excess, otherwise 0;
            ' subtracting it maps an alarm position onto TempTimes. With 2100 mission samples the
            ' offset is 52.
            SampleOffset = Math.Max(0, Me.ds1921.getMissionSamplesCounter(ButtonInfo) - 2048)
            Me.TempAlarmLog.Clear()
            ' Each history entry is four bytes: three little-endian bytes of sample position and
            ' one byte of sample count. Masking with &HFF turns each signed SByte into 0–255, so
            ' bytes 0x05, 0x01, 0x00, 0x03 give position 261 and a duration of three sample
            ' periods.
            For a = 0 To AlarmLowData.Length / 4 - 1
                alarmLoc = (Convert.ToInt32(AlarmLowData(a * 4)) And &HFF) _
                           Or ((Convert.ToInt32(AlarmLowData(a * 4 + 1)) << 8) _
                               And (&HFF << 8)) _
                           Or ((Convert.ToInt32(AlarmLowData(a * 4 + 2)) << 16) _
                               And (&HFF << 16))
                count = (&HFF And Convert.ToInt32(AlarmLowData(a * 4 + 3)))
                ' The extra minus one treats the position as one-based, and the clamp at 0 sends
                ' early positions to the first sample; with an offset of 52, position 60 shows
                ' TempTimes(7).
                Me.TempAlarmLog.Add("Low alarm:  " & Me.TempTimes(Math.Max(0, alarmLoc - SampleOffset - 1)))
                Me.TempAlarmLog.Add("Duration:   " & (count * Me.TempSampleRate).ToString & " minutes")
            Next
            ' High alarms are decoded the same way and listed after all low alarms.
            For a = 0 To AlarmHighData.Length / 4 - 1
                alarmLoc = (Convert.ToInt32(AlarmHighData(a * 4)) And &HFF) _
                           Or ((Convert.ToInt32(AlarmHighData(a * 4 + 1)) << 8) _
                               And (&HFF << 8)) _
                           Or ((Convert.ToInt32(AlarmHighData(a * 4 + 2)) << 16) _
                               And (&HFF << 16))
                count = (&HFF And Convert.ToInt32(AlarmHighData(a * 4 + 3)))
                Me.TempAlarmLog.Add("High alarm: " & Me.TempTimes(Math.Max(0, alarmLoc - SampleOffset - 1)))
                Me.TempAlarmLog.Add("Duration:   " & (count * Me.TempSampleRate).ToString & " minutes")
            Next
        Catch ex As com.dalsemi.onewire.OneWireException
            Me.HandleError(ex, "Error Reading the OneWire Device - Please Refresh Button List.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "DS1923 specific functions"

    ''' <summary>
    ''' Reads the DS1923/DS1922 register image and loaded mission results to fill the status fields,
    ''' decoding several values directly from register bytes and creating the ds1923 container that
    ''' later DS1923 calls use.
    ''' </summary>
    Private Sub DS1923SetInfo()
        Dim buttonStats() As SByte
        Dim buttonInfo() As SByte
        Dim buttonInt() As Integer
        Dim bitLogState As String
        Dim second, minute As Integer
        Dim hour As Integer
        Dim dayOfMonth As Integer
        Dim month As Integer
        Dim year As Integer
        Dim TempAlarmFlagValue As Integer
        Dim HumidityAlarmFlagValue As Integer
        Try
            Me.ds1923 = New OneWireContainer41(Me.DefaultAdapter, Me.ButtonId)
            buttonInfo = Me.ds1923.readDevice
            ' Three bytes copied into a freshly zeroed integer form a 24-bit little-endian count;
            ' the fourth byte stays 0.
            buttonStats = New SByte() {buttonInfo(22), buttonInfo(23), buttonInfo(24)}
            ReDim buttonInt(2)
            Buffer.BlockCopy(buttonStats, 0, buttonInt, 0, 3)
            Me.MissionDelay = buttonInt(0)
            ' Mission results are loaded here, before the rollover, resolution and channel queries
            ' further down.
            Me.ds1923.loadMissionResults()
            Me.RolloverEnabled = Me.ds1923.isMissionRolloverEnabled
            ' A DS1922L is relabelled here, which is why later dispatches accept DS1922 as well as
            ' DS1923 and why the humidity block below is skipped for it.
            If Me.ds1923.getName = "DS1922L" Then
                Me.ButtonDesc = "DS1922 High Resolution Temperature Recorder"
                Me.ButtonType = "DS1922"
            End If
            buttonStats = New SByte() {buttonInfo(32), buttonInfo(33), buttonInfo(34)}
            Buffer.BlockCopy(buttonStats, 0, buttonInt, 0, 3)
            Me.TempMissionSamples = buttonInt(0)
            Me.HumidMissionSamples = 0
            ' Values 3, 2, 1 and 0 map to both alarms, high only, low only and neither; any other
            ' value leaves the previous enable flags in place.
            TempAlarmFlagValue = System.Convert.ToInt16(buttonInfo(16))
            If TempAlarmFlagValue = 3 Then
                Me.HighTempAlarmEnabled = True
                Me.LowTempAlarmEnabled = True
            ElseIf TempAlarmFlagValue = 2 Then
                Me.HighTempAlarmEnabled = True
                Me.LowTempAlarmEnabled = False
            ElseIf TempAlarmFlagValue = 1 Then
                Me.HighTempAlarmEnabled = False
                Me.LowTempAlarmEnabled = True
            ElseIf TempAlarmFlagValue = 0 Then
                Me.HighTempAlarmEnabled = False
                Me.LowTempAlarmEnabled = False
            End If
            Me.isTempAlarmActive = Me.LowTempAlarmEnabled Or Me.HighTempAlarmEnabled
            Dim bitStatuses() As SByte = New SByte() {buttonInfo(20)}
            Dim bitStatusesBaseTen(0) As Integer
            Buffer.BlockCopy(bitStatuses, 0, bitStatusesBaseTen, 0, 1)
            ' Only the last eight characters of the binary text are kept; this one string later
            ' supplies both the temperature and the humidity alarmed flags.
            Dim bitStateBaseTwo As String = Microsoft.VisualBasic.Right(Me.common.LongToBinary(bitStatusesBaseTen(0), True), 8)
            ' Thresholds and alarmed flags are read only while an alarm is enabled; otherwise they
            ' keep their earlier values.
            If Me.isTempAlarmActive = True Then
                Me.LowTempAlarm = Me.ds1923.getTemperatureAlarm(0, buttonInfo)
                Me.HighTempAlarm = Me.ds1923.getTemperatureAlarm(1, buttonInfo)
                ' The last of the eight characters gives the low temperature alarm and the one
                ' before it the high alarm; characters 5 and 4 serve humidity below.
                If bitStateBaseTwo.Substring(7, 1) = "1" Then
                    Me.LowTempAlarmed = True
                Else
                    Me.LowTempAlarmed = False
                End If
                If bitStateBaseTwo.Substring(6, 1) = "1" Then
                    Me.HighTempAlarmed = True
                Else
                    Me.HighTempAlarmed = False
                End If
            End If
            buttonStats = New SByte() {buttonInfo(6), buttonInfo(7)}
            ' ReDim zeroes the array again so the third byte left by the previous three-byte copy
            ' cannot leak into this two-byte value.
            ReDim buttonInt(2)
            Buffer.BlockCopy(buttonStats, 0, buttonInt, 0, 2)
            ' Raw register value; DS1923Read later overwrites it with the library sample rate
            ' divided by 60.
            Me.TempSampleRate = buttonInt(0)
            ' Bytes 25 to 30 are decoded in turn as second, minute, hour, day, month and year,
            ' each as a tens part times 10 plus a units part. The tens part comes from a few
            ' characters just left of the last four, the units from the last four, so tens bits
            ' 011 and units bits 0101 give 35.
            Dim TimeStats() As SByte = New SByte() {buttonInfo(25)}
            Dim TimeStatsBase10(0) As Long
            Buffer.BlockCopy(TimeStats, 0, TimeStatsBase10, 0, 1)
            second = Me.common.BinaryToLong(Me.common.LongToBinary(TimeStatsBase10(0), True).Substring(28, 3)) * 10
            second = second + Me.common.BinaryToLong(Microsoft.VisualBasic.Right(Me.common.LongToBinary(TimeStatsBase10(0), True), 4))
            TimeStats(0) = buttonInfo(26)
            Buffer.BlockCopy(TimeStats, 0, TimeStatsBase10, 0, 1)
            minute = Me.common.BinaryToLong(Me.common.LongToBinary(TimeStatsBase10(0), True).Substring(28, 3)) * 10
            minute = minute + Me.common.BinaryToLong(Microsoft.VisualBasic.Right(Me.common.LongToBinary(TimeStatsBase10(0), True), 4))
            TimeStats(0) = buttonInfo(27)
            Buffer.BlockCopy(TimeStats, 0, TimeStatsBase10, 0, 1)
            hour = Me.common.BinaryToLong(Me.common.LongToBinary(TimeStatsBase10(0), True).Substring(29, 2)) * 10
            hour = hour + Me.common.BinaryToLong(Microsoft.VisualBasic.Right(Me.common.LongToBinary(TimeStatsBase10(0), True), 4))
            TimeStats(0) = buttonInfo(28)
            Buffer.BlockCopy(TimeStats, 0, TimeStatsBase10, 0, 1)
            dayOfMonth = Me.common.BinaryToLong(Me.common.LongToBinary(TimeStatsBase10(0), True).Substring(29, 2)) * 10
            dayOfMonth = dayOfMonth + Me.common.BinaryToLong(Microsoft.VisualBasic.Right(Me.common.LongToBinary(TimeStatsBase10(0), True), 4))
            TimeStats(0) = buttonInfo(29)
            Buffer.BlockCopy(TimeStats, 0, TimeStatsBase10, 0, 1)
            month = Me.common.BinaryToLong(Me.common.LongToBinary(TimeStatsBase10(0), True).Substring(30, 1)) * 10
            month = month + Me.common.BinaryToLong(Microsoft.VisualBasic.Right(Me.common.LongToBinary(TimeStatsBase10(0), True), 4))
            TimeStats(0) = buttonInfo(30)
            Buffer.BlockCopy(TimeStats, 0, TimeStatsBase10, 0, 1)
            ' The year field holds only two digits; 2000 is added when the date text is built.
            year = Me.common.BinaryToLong(Me.common.LongToBinary(TimeStatsBase10(0), True).Substring(27, 4)) * 10
            year = year + Me.common.BinaryToLong(Microsoft.VisualBasic.Right(Me.common.LongToBinary(TimeStatsBase10(0), True), 4))
            ' Every field is non-negative, so a zero sum means all are zero, which would not parse
            ' as a date; the fixed value on the next line is used instead.
            If second + minute + hour + dayOfMonth + month + year = 0 Then
                Me.TempMissionStartDateTime = Date.Parse("1999/01/01 00:00:00")
            Else
                Me.TempMissionStartDateTime = Date.Parse((2000 + year).ToString & "/" & month.ToString & "/" & dayOfMonth.ToString & " " & hour.ToString & ":" & minute.ToString & ":" & second.ToString)
            End If
            Dim tempBitLogState() As SByte = New SByte() {buttonInfo(19)}
            ' Only the low byte of buttonInt(0) is replaced; Right(..., 8) keeps just that byte's
            ' bits, so the byte still left from the sample-rate copy has no effect.
            Buffer.BlockCopy(tempBitLogState, 0, buttonInt, 0, 1)
            bitLogState = Microsoft.VisualBasic.Right(Me.common.LongToBinary(buttonInt(0), True), 8)
            ' Character 5 of the eight picks the high (index 1) or low (index 0) entry of the
            ' temperature resolution list; character 4 does the same for humidity below.
            If bitLogState.Substring(5, 1) = "1" Then
                Me.TempResolution = Me.ds1923.getMissionResolutions(0)(1)
            Else
                Me.TempResolution = Me.ds1923.getMissionResolutions(0)(0)
            End If
            ' Humidity settings are read only while the type is still DS1923, so a device renamed
            ' to DS1922 above keeps its humidity fields unchanged.
            If Me.ButtonType = "DS1923" Then
                ' SbyteToInt yields 252 to 255 for the expected values; as with temperature, each
                ' picks which humidity alarms are enabled, and any other value leaves the flags as
                ' they were.
                HumidityAlarmFlagValue = Me.common.SbyteToInt(buttonInfo(17))
                If HumidityAlarmFlagValue = 255 Then
                    Me.HighHumidAlarmEnabled = True
                    Me.LowHumidAlarmEnabled = True
                ElseIf HumidityAlarmFlagValue = 254 Then
                    Me.HighHumidAlarmEnabled = True
                    Me.LowHumidAlarmEnabled = False
                ElseIf HumidityAlarmFlagValue = 253 Then
                    Me.HighHumidAlarmEnabled = False
                    Me.LowHumidAlarmEnabled = True
                ElseIf HumidityAlarmFlagValue = 252 Then
                    Me.HighHumidAlarmEnabled = False
                    Me.LowHumidAlarmEnabled = False
                End If
                Me.isHumidityAlarmActive = Me.HighHumidAlarmEnabled Or Me.LowHumidAlarmEnabled
                If bitLogState.Substring(4, 1) = "1" Then
                    Me.HumidResolution = Me.ds1923.getMissionResolutions(1)(1)
                Else
                    Me.HumidResolution = Me.ds1923.getMissionResolutions(1)(0)
                End If
                If Me.isHumidityAlarmActive = True Then
                    Me.LowHumidityAlarm = Me.ds1923.getHumidityAlarm(0, buttonInfo)
                    Me.HighHumidityAlarm = Me.ds1923.getHumidityAlarm(1, buttonInfo)
                    If bitStateBaseTwo.Substring(5, 1) = "1" Then
                        Me.LowHumidityAlarmed = True
                    Else
                        Me.LowHumidityAlarmed = False
                    End If
                    If bitStateBaseTwo.Substring(4, 1) = "1" Then
                        Me.HighHumidityAlarmed = True
                    Else
                        Me.HighHumidityAlarmed = False
                    End If
                End If
            End If
            Me.ButtonActive = True
            ' Counts, start-on-alarm state, channel enables, clock and mission state come from
            ' library calls rather than raw bytes.
            Me.LifeTimeSamples = Me.ds1923.getDeviceSampleCount(buttonInfo)
            Me.SUTAEnabled = Me.ds1923.isStartUponTemperatureAlarmEnabled(buttonInfo)
            Me.WaitingSUTA = Me.ds1923.isMissionWFTA()
            Me.isClockRunning = Me.ds1923.isClockRunning(buttonInfo)
            Me.TempEnabled = Me.ds1923.getMissionChannelEnable(0)
            Me.HumidEnabled = Me.ds1923.getMissionChannelEnable(1)
            Dim unixTime As Long = Me.ds1923.getClock(buttonInfo)
            Me.ThisLoadTime = DateTime.Now
            Me.ButtonStartTime = Me.ConvertToDateTime(unixTime)
            Me.ButtonClockActive = Me.ds1923.isClockRunning(buttonInfo)
            Me.MinTemp = Me.ds1923.getMinTemperature
            Me.MaxTemp = Me.ds1923.getMaxTemperature
            Me.MissionActive = Me.ds1923.isMissionRunning()
            Me.CustomDesc = ReadUserData()
        Catch ex As com.dalsemi.onewire.OneWireException
            Me.HandleError(ex, "Error Reading the OneWire Device - Please Refresh Button List.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Fetches every logged sample of each enabled channel, converting each library timestamp to
    ''' local time, and fills the reading arrays and logs. Which channels are read depends on
    ''' TempEnabled and HumidEnabled from SetInfo.
    ''' </summary>
    Private Sub DS1923Read()
        '**************************************************************************************
        'Procedure for reading in all data from DS1923
        '**************************************************************************************
        Dim Temp As Double
        Dim Humid As Double
        Dim javaDateTempHumid As java.util.Date
        Dim LogDateTempHumid As DateTime
        Dim sampleIndex As Integer
        Try
            ' Replaces the ds1923 container created by SetInfo with a new one for the same
            ' address.
            Me.ds1923 = New OneWireContainer41(Me.DefaultAdapter, Me.ButtonId)
            If Not Me.ds1923.isPresent Then
                MsgBox("Error - The Button Is No Longer Present!")
                Exit Sub
            End If
            sampleIndex = 0
            Me.TempAlarmLog.Clear()
            Me.HumidityAlarmLog.Clear()
            ' HumidityLog is not cleared here; Read relies on ResetData having emptied it.
            Me.TempLog.Clear()
            ' Mission results are loaded before any getMission call below.
            Me.ds1923.loadMissionResults()
            Me.RolloverEnabled = Me.ds1923.isMissionRolloverEnabled()
            If Me.TempEnabled = True Then
                Dim ButtonInfo() As SByte = Me.ds1923.readDevice
                ' TempMissionSamples and, further down, TempSampleCount both take the channel-0
                ' sample count.
                Me.TempMissionSamples = Me.ds1923.getMissionSampleCount(0)
                Me.LowTempAlarmEnabled = Me.ds1923.getMissionAlarmEnable(0, 0)
                Me.HighTempAlarmEnabled = Me.ds1923.getMissionAlarmEnable(0, 1)
                Me.TempResolution = Me.ds1923.getMissionResolution(0)
                ' Assigning the quotient to an Integer rounds it, so 600 seconds give 10 and 90
                ' seconds give 2, because VB rounds 1.5 to the even value.
                Me.TempSampleRate = Me.ds1923.getMissionSampleRate(0) / 60
                Me.TempMissionStartDateTime = Me.ConvertToDateTime(Me.ds1923.getMissionTimeStamp(0))
                Me.isTempAlarmActive = Me.LowTempAlarmEnabled Or Me.HighTempAlarmEnabled
                If Me.isTempAlarmActive = True Then
                    ' Alarm log entries record only that an alarm fired, without a time or
                    ' duration.
                    Me.LowTempAlarmed = ds1923.hasMissionAlarmed(0, 0)
                    Me.HighTempAlarmed = ds1923.hasMissionAlarmed(0, 1)
                    If Me.LowTempAlarmed = True Then
                        Me.TempAlarmLog.Add("Low Alarm Triggered")
                    End If
                    If Me.HighTempAlarmed = True Then
                        Me.TempAlarmLog.Add("High Alarm Triggered")
                    End If
                    ' Temperature thresholds come from the raw register buffer, while the humidity
                    ' thresholds below come from getMissionAlarm.
                    Me.LowTempAlarm = Me.ds1923.getTemperatureAlarm(0, ButtonInfo)
                    Me.HighTempAlarm = Me.ds1923.getTemperatureAlarm(1, ButtonInfo)
                End If
                Me.TempReadings = Nothing
                Me.TempTimes = Nothing
                Me.TempSampleCount = Me.ds1923.getMissionSampleCount(0)
                Me.TempSampleRate = Me.ds1923.getMissionSampleRate(0) / 60
                sampleIndex = 0
                ' Each sample gets its own library timestamp, so TempTimes reflects the device's
                ' actual timing instead of being computed from the rate.
                If Me.TempSampleCount > 0 Then
                    For sampleIndex = 0 To Me.TempSampleCount - 1
                        ' The library timestamp goes through java.util.Date and back to
                        ' milliseconds before ConvertToDateTime.
                        javaDateTempHumid = New java.util.Date(Me.ds1923.getMissionSampleTimeStamp(0, sampleIndex))
                        LogDateTempHumid = Me.ConvertToDateTime(javaDateTempHumid.getTime)
                        Temp = Me.ds1923.getMissionSample(0, sampleIndex)
                        If Me.TempReadings Is Nothing Then
                            ReDim Me.TempReadings(0)
                        Else
                            ReDim Preserve Me.TempReadings(Me.TempReadings.GetUpperBound(0) + 1)
                        End If
                        Me.TempReadings(Me.TempReadings.Length - 1) = Temp
                        If Me.TempTimes Is Nothing Then
                            ReDim Me.TempTimes(0)
                        Else
                            ReDim Preserve Me.TempTimes(Me.TempTimes.GetUpperBound(0) + 1)
                        End If
                        Me.TempTimes(Me.TempTimes.Length - 1) = LogDateTempHumid
                        Me.TempLog.Add(LogDateTempHumid & ": " & Me.common.TempString(Temp))
                    Next
                End If
            End If
            ' Mirrors the temperature block with channel index 1, formatting readings as
            ' fixed-point numbers with a percent sign.
            If Me.HumidEnabled = True Then
                Me.LowHumidAlarmEnabled = Me.ds1923.getMissionAlarmEnable(1, 0)
                Me.HighHumidAlarmEnabled = Me.ds1923.getMissionAlarmEnable(1, 1)
                Me.isHumidityAlarmActive = Me.LowHumidAlarmEnabled Or Me.HighHumidAlarmEnabled
                Me.HumidMissionSamples = Me.ds1923.getMissionSampleCount(1)
                Me.HumidResolution = Me.ds1923.getMissionResolution(1)
                Me.HumiditySampleRate = Me.ds1923.getMissionSampleRate(1)
                If Me.isHumidityAlarmActive = True Then
                    Me.LowHumidityAlarmed = Me.ds1923.hasMissionAlarmed(1, 0)
                    Me.HighHumidityAlarmed = Me.ds1923.hasMissionAlarmed(1, 1)
                    If Me.LowHumidityAlarmed = True Then
                        Me.HumidityAlarmLog.Add("Low Alarm Has Triggered")
                    End If
                    If Me.HighHumidityAlarmed = True Then
                        Me.HumidityAlarmLog.Add("High Alarm Has Triggered")
                    End If
                    ' Thresholds are taken only while a humidity alarm is enabled; otherwise the
                    ' earlier values remain.
                    Me.LowHumidityAlarm = Me.ds1923.getMissionAlarm(1, 0)
                    Me.HighHumidityAlarm = Me.ds1923.getMissionAlarm(1, 1)
                End If
                Me.HumiditySampleCount = Me.ds1923.getMissionSampleCount(1)
                Me.HumiditySampleRate = Me.ds1923.getMissionSampleRate(1)
                Me.HumidityReadings = Nothing
                Me.HumidityTimes = Nothing
                sampleIndex = 0
                If Me.HumiditySampleCount > 0 Then
                    For sampleIndex = 0 To Me.HumiditySampleCount - 1
                        javaDateTempHumid = New java.util.Date(Me.ds1923.getMissionSampleTimeStamp(1, sampleIndex))
                        LogDateTempHumid = Me.ConvertToDateTime(javaDateTempHumid.getTime)
                        Humid = Me.ds1923.getMissionSample(1, sampleIndex)
                        If Me.HumidityReadings Is Nothing Then
                            ReDim Me.HumidityReadings(0)
                        Else
                            ReDim Preserve Me.HumidityReadings(Me.HumidityReadings.GetUpperBound(0) + 1)
                        End If
                        Me.HumidityReadings(Me.HumidityReadings.Length - 1) = Humid
                        If Me.HumidityTimes Is Nothing Then
                            ReDim Me.HumidityTimes(0)
                        Else
                            ReDim Preserve Me.HumidityTimes(Me.HumidityTimes.GetUpperBound(0) + 1)
                        End If
                        Me.HumidityTimes(Me.HumidityTimes.Length - 1) = LogDateTempHumid
                        Me.HumidityLog.Add(LogDateTempHumid & ": " & Humid.ToString("F") & "%")
                    Next
                End If
            End If
        Catch ex As com.dalsemi.onewire.OneWireException
            Me.HandleError(ex, "Error Reading the OneWire Device - Please Refresh Button List.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Sub
        End Try
    End Sub
#End Region

#Region "Button Mission Control"
    ''' <summary>
    ''' Programs a new DS1921 mission after a confirmation prompt: optionally clears memory, edits
    ''' the register buffer for rollover, clock, start delay and alarms, writes it back, then
    ''' enables the mission at SampleRate. Returns True on success and False when declined or after
    ''' a handled bus error.
    ''' </summary>
    Public Function SetMission(ByVal EnableRollover As Boolean, _
                               ByVal EnableHighTempAlarm As Boolean, _
                               ByVal HighTempAlarm As Double, _
                               ByVal EnableLowTempAlarm As Boolean, _
                               ByVal LowTempAlarm As Double, _
                               ByVal SyncTime As Boolean, _
                               ByVal StartDelay As Integer, _
                               ByVal SampleRate As Integer, _
                               ByVal ClearMemory As Boolean, _
                               ByVal Description As String) As Boolean
        Dim missionResponse As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
        ' The prompt text depends on MissionActive as stored by SetInfo; Button2 makes No the
        ' default.
        If Me.MissionActive = True Then
            missionResponse = MessageBox.Show("A mission is currently active. If you continue, the current mission will be erased. Do you want to continue and erase the current mission?", "Erase Currently Active Mission?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        Else
            missionResponse = MessageBox.Show("Start new mission?", "New Mission", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        End If
        If missionResponse <> Windows.Forms.DialogResult.Yes Then
            Return False
        End If
        Try
            ' A running mission is disabled before the container is set up and memory is
            ' optionally cleared.
            If Me.MissionActive = True Then
                Me.ds1921.disableMission()
            End If
            Me.ds1921.setupContainer(Me.DefaultAdapter, Me.ButtonId)
            If ClearMemory = True Then
                Me.ds1921.clearMemory()
            End If
            ' Every setting below goes into this one buffer and takes effect only at writeDevice;
            ' enableMission comes after the write.
            Dim ButtonInfo() As SByte = Me.ds1921.readDevice
            ' Same flag location and mask that DS1921SetInfo reads back as RolloverEnabled.
            Me.ds1921.setFlag(526, 8, EnableRollover, ButtonInfo)
            If SyncTime = True Then
                ' GetEpochTime supplies the PC's UTC time in milliseconds since the epoch.
                Me.ds1921.setClock(Me.GetEpochTime(), ButtonInfo)
            End If
            ' A delay of 0 or less leaves the delay value already in the buffer untouched.
            If StartDelay > 0 Then
                Me.ds1921.setMissionStartDelay(StartDelay, ButtonInfo)
            End If
            Me.ds1921.setClockRunEnable(True, ButtonInfo)
            Me.ds1921.setClockAlarm(1, 1, 1, 1, 23, ButtonInfo)
            Me.ds1921.setClockAlarmEnable(True, ButtonInfo)
            ' A disabled alarm gets the device limit as its threshold, which the strict comparison
            ' in DS1921SetInfo reads as disabled.
            If EnableHighTempAlarm = True Then
                Me.ds1921.setTemperatureAlarm(1, HighTempAlarm, ButtonInfo)
            Else
                Me.ds1921.setTemperatureAlarm(1, Me.ds1921.getMaxTemperature(), ButtonInfo)
            End If
            If EnableLowTempAlarm = True Then
                Me.ds1921.setTemperatureAlarm(0, LowTempAlarm, ButtonInfo)
            Else
                Me.ds1921.setTemperatureAlarm(0, Me.ds1921.getMinTemperature(), ButtonInfo)
            End If
            Me.ds1921.writeDevice(ButtonInfo)
            Me.ds1921.enableMission(SampleRate)
            ' The description is stored in the Main Memory bank through WriteToUserData after the
            ' mission is enabled.
            Me.WriteToUserData(Description)
            MessageBox.Show("New Mission Started")
        Catch ex As com.dalsemi.onewire.OneWireException
            Me.HandleError(ex, "Error Setting The Mission - Please Refresh Button List And Try Again.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Function
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Programs a DS1923 or DS1922 mission: after a prompt based on a fresh running-state check, it
    ''' stops any mission, clears memory, runs a short mission until one sample appears, stops it,
    ''' applies start-on-alarm, alarms and resolutions, and starts the real mission. Returns True on
    ''' success; on a bus error it tries to stop any running mission, reports the error and returns
    ''' False.
    ''' </summary>
    Public Function SetMission(ByVal EnableRollover As Boolean, _
                               ByVal EnableHighTempAlarm As Boolean, _
                               ByVal HighTempAlarm As Double, _
                               ByVal EnableLowTempAlarm As Boolean, _
                               ByVal LowTempAlarm As Double, _
                               ByVal EnableHighHumidAlarm As Boolean, _
                               ByVal HighHumidAlarm As Double, _
                               ByVal EnableLowHumidAlarm As Boolean, _
                               ByVal LowHumidAlarm As Double, _
                               ByVal SyncTime As Boolean, _
                               ByVal StartDelay As Integer, _
                               ByVal SampleRate As Integer, _
                               ByVal StartOnTemp As Boolean, _
                               ByVal TempResolution As String, _
                               ByVal HumidResolution As String, _
                               ByVal EnableTemp As Boolean, _
                               ByVal EnableHumid As Boolean, _
                               ByVal ClearMemory As Boolean, _
                               ByVal Description As String) As Boolean
        Dim missionResponse As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.No
        ' Unlike the DS1921 overload, the running state is asked of the device here and stored in
        ' MissionActive.
        MissionActive = Me.ds1923.isMissionRunning
        If MissionActive = True Then
            missionResponse = MessageBox.Show("A mission is currently active. If you continue, the current mission will be erased. Do you want to continue and erase the current mission?", "Erase Currently Active Mission?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        Else
            missionResponse = MessageBox.Show("Start new mission?", "New Mission", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        End If
        If missionResponse <> Windows.Forms.DialogResult.Yes Then
            Return False
        End If
        Try
            If Me.MissionActive = True Then
                Me.ds1923.stopMission()
            End If
            Me.ds1923.setupContainer(Me.DefaultAdapter, Me.ButtonId)
            ' Memory is cleared unconditionally in this overload.
            Me.ds1923.clearMemory()
            ' VB array bounds are upper indices, so this allocates one slot more than
            ' getNumberMissionChannels; only indices 0 and 1 are set.
            Dim channelEnable(Me.ds1923.getNumberMissionChannels) As Boolean
            channelEnable(0) = EnableTemp
            ' Only a DS1923 gets a humidity channel; for a DS1922 index 1 stays False.
            If Me.ButtonType = "DS1923" Then
                channelEnable(1) = EnableHumid
            End If
            Dim sampleCount As Integer
            'Quick mission start, wait for the first sample, then stop
            Me.ds1923.startNewMission(1, 0, True, False, channelEnable)
            ' Polls once a second, reloading results each pass, on the temperature channel when
            ' EnableTemp is True and on humidity otherwise, until that channel's sample count is
            ' positive; a further three seconds pass before the stop.
            Do
                Me.ds1923.loadMissionResults()
                sampleCount = Me.ds1923.getMissionSampleCount(If(EnableTemp, 0, 1))
                If sampleCount > 0 Then
                    Exit Do
                End If
                System.Threading.Thread.Sleep(1000)
            Loop
            System.Threading.Thread.Sleep(3000)
            Me.ds1923.stopMission()
            ' enable/disable temperature alarm SUTA
            If StartOnTemp = True Then
                Me.ds1923.setStartUponTemperatureAlarmEnable(True)
            Else
                Me.ds1923.setStartUponTemperatureAlarmEnable(False)
            End If
            'Try to set Alarms
            If EnableHighTempAlarm = True Then
                ' Each threshold is set before its enable bit; a disabled alarm only has its
                ' enable cleared and keeps its old threshold.
                Me.ds1923.setMissionAlarm(0, 1, HighTempAlarm)
                Me.ds1923.setMissionAlarmEnable(0, 1, True)
            Else
                Me.ds1923.setMissionAlarmEnable(0, 1, False)
            End If
            If EnableLowTempAlarm = True Then
                Me.ds1923.setMissionAlarm(0, 0, LowTempAlarm)
                Me.ds1923.setMissionAlarmEnable(0, 0, True)
            Else
                Me.ds1923.setMissionAlarmEnable(0, 0, False)
            End If
            If Me.ButtonType = "DS1923" Then
                If EnableHighHumidAlarm = True Then
                    Me.ds1923.setMissionAlarm(1, 1, HighHumidAlarm)
                    Me.ds1923.setMissionAlarmEnable(1, 1, True)
                Else
                    Me.ds1923.setMissionAlarmEnable(1, 1, False)
                End If
                If EnableLowHumidAlarm = True Then
                    Me.ds1923.setMissionAlarm(1, 0, LowHumidAlarm)
                    Me.ds1923.setMissionAlarmEnable(1, 0, True)
                Else
                    Me.ds1923.setMissionAlarmEnable(1, 0, False)
                End If
                ' Strings other than High or Low leave the resolution unchanged; High uses index 1
                ' of the resolution list and Low index 0, matching how DS1923SetInfo reads them
                ' back.
                If HumidResolution = "High" Then
                    Me.ds1923.setMissionResolution(1, Me.ds1923.getMissionResolutions(1)(1))
                ElseIf HumidResolution = "Low" Then
                    Me.ds1923.setMissionResolution(1, Me.ds1923.getMissionResolutions(1)(0))
                End If
            End If
            If TempResolution = "High" Then
                Me.ds1923.setMissionResolution(0, Me.ds1923.getMissionResolutions(0)(1))
            ElseIf TempResolution = "Low" Then
                Me.ds1923.setMissionResolution(0, Me.ds1923.getMissionResolutions(0)(0))
            End If
            channelEnable(0) = EnableTemp

            If Me.ButtonType = "DS1923" Then
                channelEnable(1) = EnableHumid
            End If
            If StartOnTemp = True Then
                Me.ds1923.setStartUponTemperatureAlarmEnable(True)
            Else
                Me.ds1923.setStartUponTemperatureAlarmEnable(False)
            End If
            ' The caller's rate is in minutes and the library takes seconds, so 10 becomes 600;
            ' DS1923Read divides by 60 to get back to 10.
            SampleRate = SampleRate * 60
            ' Start delay, rollover and clock sync are passed straight through, with channelEnable
            ' holding the same channel choices as the short mission.
            Me.ds1923.startNewMission(SampleRate, StartDelay, EnableRollover, SyncTime, channelEnable)
            Me.WriteToUserData(Description)
            MessageBox.Show("New Mission Started")
        Catch ex As com.dalsemi.onewire.OneWireException
            ' Stops any mission started above before the error is shown; a logger no longer on the
            ' bus has none to stop.
            Try
                Me.ds1923.stopMission()
            Catch stopEx As com.dalsemi.onewire.OneWireException
            End Try
            Me.HandleError(ex, "Error Setting The Mission - Please Refresh Button List And Try Again.", ex.GetBaseException.ToString, ex.StackTrace)
            Exit Function
        End Try
        Return True
    End Function

#End Region


#Region "Epoch Time"
    ''' <summary>
    ''' Counts whole seconds from the days, hours, minutes and seconds of the span since the epoch,
    ''' then appends the millisecond part of the current UTC time. A span of 1 day, 2 hours, 3
    ''' minutes and 4 seconds with 500 ms gives (26 × 60 + 3) × 60 + 4 = 93784 seconds, returned as
    ''' 93784500.
    ''' </summary>
    Private Function GetEpochTime() As Long
        ' returns the Epoch time - the number of milliseconds since 1/1/1970
        Dim Epoch As Long
        Dim UtcNow As DateTime = DateTime.UtcNow
        Dim Start As DateTime = Convert.ToDateTime("1/1/1970 0:00:00 AM")
        Dim SpanOut As TimeSpan = UtcNow.Subtract(Start)

        ' convert the time span to seconds
        Epoch = ((SpanOut.Days * 24 + SpanOut.Hours) * 60 + SpanOut.Minutes) * 60 + SpanOut.Seconds

        ' pad with milliseconds from date and return result
        Epoch = (Epoch * 1000) + UtcNow.Millisecond
        Return Epoch
    End Function

#End Region

#Region "User Mission Information"
    ''' <summary>
    ''' Stores a description in the first bank named Main Memory on a DS1921, or User Data Memory on
    ''' a DS1923 or DS1922. Text is cut to the bank size, converted to bytes and written at offset 0
    ''' with write verification on; if no bank matches nothing is written, and other types do
    ''' nothing.
    ''' </summary>
    Public Sub WriteToUserData(ByVal CustomText As String)
        Dim bankEnumeration As java.util.Enumeration
        ' Banks are held as Object, so getBankDescription, getsize and write are resolved late at
        ' run time.
        Dim bank As Object
        Dim ValueWanted As SByte()
        Dim bankDescription As String
        If Me.ButtonType = "DS1921" Then
            '***************************************************************************************************************************************************************
            'DS1921 on-button information file
            '***************************************************************************************************************************************************************
            'Exclusive access on 1-Wire
            Me.DefaultAdapter.beginExclusive(True)

            Try
                'get the list of memory banks that this iButton supports
                bankEnumeration = Me.ds1921.getMemoryBanks()
                bankDescription = ""
                Do While (bankEnumeration.hasMoreElements())

                    'get next bank
                    bank = bankEnumeration.nextElement()
                    bankDescription = bank.getBankDescription()
                    If bankDescription = "Main Memory" Then
                        ' Only the local copy of CustomText is shortened, since it is passed
                        ' ByVal.
                        CustomText = Left(CustomText, bank.getsize)
                        ValueWanted = Common.AscStringToSByte(CustomText)
                        bank.setWriteVerification(True)
                        ' write some values
                        bank.write(0, ValueWanted, 0, ValueWanted.Length)
                        ' Only the first matching bank is written.
                        Exit Do
                    End If
                Loop
            Finally
                ' End of critical section
                Me.DefaultAdapter.endExclusive()
            End Try
        ElseIf Me.ButtonType = "DS1923" Or Me.ButtonType = "DS1922" Then
            '***************************************************************************************************************************************************************
            'DS1923 on-button information file
            '***************************************************************************************************************************************************************
            'Exclusive access on 1-Wire
            DefaultAdapter.beginExclusive(True)

            Try
                'get the list of memory banks that this iButton supports
                Dim memBanks As java.util.Enumeration = Me.ds1923.getMemoryBanks()
                Dim bDescription As String = ""
                ' While loop through numbands
                While (memBanks.hasMoreElements())

                    'get next bank
                    Dim nextBank As Object = memBanks.nextElement()
                    bDescription = nextBank.getBankDescription()

                    ' The text is cut to this bank's size before conversion; CustomText itself is kept.
                    Dim ValWanted As SByte() = Common.AscStringToSByte(Left(CustomText, nextBank.getSize))
                    If bDescription = "User Data Memory" Then
                        ' write the values to bank with write verification on
                        nextBank.setWriteVerification(True)
                        nextBank.write(0, ValWanted, 0, ValWanted.Length)

                        Exit While
                    End If
                End While
                'end of loop through membanks

            Finally
                'end of critical section
                DefaultAdapter.endExclusive()
            End Try

        End If
        Return
    End Sub

    ''' <summary>
    ''' Reads the same bank WriteToUserData writes and turns its bytes into text with BytesToAscii.
    ''' Returns an empty string for other types or when no bank matches; the local CustomDesc hides
    ''' the field of the same name, and callers assign the result to that field.
    ''' </summary>
    Public Function ReadUserData() As String
        Dim CustomDesc As String = ""
        Dim bankEnumeration As java.util.Enumeration
        Dim bankDescription As String
        Dim ValueRead As SByte()
        If Me.ButtonType = "DS1921" Then
            '***************************************************************************************************************************************************************
            'DS1921 on-button information file
            '***************************************************************************************************************************************************************
            'Exclusive access on 1-Wire
            Me.DefaultAdapter.beginExclusive(True)
            Try
                ' get the list of memory banks that this iButton supports

                bankEnumeration = Me.ds1921.getMemoryBanks()
                While (bankEnumeration.hasMoreElements())


                    'get next bank
                    Dim bank As com.dalsemi.onewire.container.MemoryBank = bankEnumeration.nextElement()
                    bankDescription = bank.getBankDescription()

                    If bankDescription = "Main Memory" Then
                        ' With getSize as the upper bound the array has getSize + 1 elements; read
                        ' fills the first getSize and the last stays 0 before conversion.
                        ReDim ValueRead(bank.getSize)
                        bank.read(0, False, ValueRead, 0, bank.getSize)
                        CustomDesc = Common.BytesToAscii(ValueRead)
                        Exit While
                    End If

                End While

            Finally
                'end of critical section
                DefaultAdapter.endExclusive()
            End Try

        ElseIf Me.ButtonType = "DS1923" Or Me.ButtonType = "DS1922" Then
            '***************************************************************************************************************************************************************
            'DS1923 on-button information file
            '***************************************************************************************************************************************************************
            'Exclusive access on 1-Wire
            DefaultAdapter.beginExclusive(True)
            Try
                'get the list of memory banks that this iButton supports
                Dim memBanks As java.util.Enumeration = ds1923.getMemoryBanks()
                Dim bDescription As String = ""
                ' While loop through numbands
                While (memBanks.hasMoreElements())

                    'get next bank
                    Dim nextBank As com.dalsemi.onewire.container.MemoryBank = memBanks.nextElement()
                    bDescription = nextBank.getBankDescription()

                    If bDescription = "User Data Memory" Then
                        ' As in the DS1921 branch, the array holds one element more than is read,
                        ' and that last element stays 0.
                        Dim bankData(nextBank.getSize) As SByte
                        ' read the bank
                        nextBank.read(0, False, bankData, 0, nextBank.getSize)
                        CustomDesc = Common.BytesToAscii(bankData)

                        Exit While
                    End If
                End While
                'end of loop through membanks
            Finally
                'end of critical section
                DefaultAdapter.endExclusive()
            End Try

        End If
        Return CustomDesc
    End Function

#End Region

    ''' <summary>
    ''' Writes the base exception text and stack trace to ErrorLog.xml under one key, then shows
    ''' both in a modal, topmost ErrorForm with the friendly message as its label. Callers return
    ''' right after it, so fields assigned before the failure keep their new values.
    ''' </summary>
    Private Sub HandleError(ByVal ex As Exception, ByVal Message As String, ByVal BaseException As String, ByVal StackTrace As String)
        ' The key is D followed by the date and time to the second, so both entries for one error
        ' share it, and two errors in the same second get the same key.
        Dim logKey As String = "D" & Format(Now(), "yyyyMMdd") & Format(Now(), "HHmmss")
        Me.common.WriteLogInfo(logKey, "BaseException", BaseException, "ErrorLog.xml")
        Me.common.WriteLogInfo(logKey, "StackTrace", StackTrace, "ErrorLog.xml")
        Dim ef As New ErrorForm
        ef.TopMost = True
        ef.ex = ex
        ef.txtError.Text = BaseException & StackTrace
        ef.lblError.Text = Message
        ' The caret is moved to the start of the text and focus is placed on Close before the
        ' dialog opens.
        ef.txtError.Select(0, 0)
        ef.btnClose.Focus()
        ef.ShowDialog()
        ' A form shown with ShowDialog is hidden rather than disposed when closed, so it is
        ' disposed explicitly here.
        ef.Dispose()
    End Sub

End Class
