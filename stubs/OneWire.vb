' Stand-in for OneWireAPI.NET (com.dalsemi.onewire, its adapter and container namespaces, and the
' java.util helpers it uses): a 1-Wire adapter whose bus of DS1921, DS1923 and DS1922L loggers is
' simulated from a text file. The file format and the simulation are described in OneWireBus.vb.
'
' readDevice returns the register page, at these offsets (multi-byte numbers little-endian, times as
' BCD bytes of the logger's clock in UTC). The getters that take the page read from it; the setters
' that take it change only the page, and writeDevice stores its writable parts in the logger.
'   DS1921 (32 bytes, register n at n - 512): 0-5 clock (second, minute, hour, day, month, year),
'     7-10 clock alarm, 11 low and 12 high temperature alarm (0.5 °C steps from -40 °C; a limit at the
'     range end is a disabled alarm), 13 sample rate (minutes), 14 control (bit 2 clock alarm enable,
'     bit 3 rollover, bit 7 clock stopped), 18-19 start delay (minutes), 20 status (bit 1 high and
'     bit 2 low alarm seen, bit 5 mission in progress), 21-25 mission start (minute to year),
'     26-28 mission samples, 29-31 lifetime samples.
'   DS1923/DS1922L (64 bytes): 0-5 clock, 6-7 sample rate (minutes, or seconds when 18 bit 1 is set),
'     8/9 low/high temperature alarm (as above), 10/11 low/high humidity alarm (0.5 %RH steps),
'     16 temperature alarm enables (bit 0 low, bit 1 high), 17 humidity alarm enables (the same, upper
'     six bits set), 18 bit 0 clock running, 19 mission control (bit 0 temperature and bit 1 humidity
'     logged, bit 2 temperature and bit 3 humidity high resolution, bit 4 rollover, bit 5 start upon
'     temperature alarm), 20 alarms seen (bit 0 low and 1 high temperature, 2 low and 3 high humidity),
'     22-24 start delay (minutes), 25-30 mission start, 32-34 mission samples, 35-37 lifetime samples.

Namespace com.dalsemi.onewire

    Public Class OneWireException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OneWireAccessProvider
        Public Shared Function getDefaultAdapter() As adapter.DSPortAdapter
            Return New adapter.DSPortAdapter()
        End Function
    End Class

End Namespace

Namespace com.dalsemi.onewire.adapter

    Public Class DSPortAdapter

        ''' <summary>
        ''' A container for each device in the bus file (the adapter's ID chip first); throws without a bus file.
        ''' </summary>
        Public Function getAllDeviceContainers() As java.util.Enumeration
            Dim found As New List(Of Object)
            For Each a As String In container.Logger.Addresses()
                If a.EndsWith("21") Then
                    found.Add(New container.OneWireContainer21(Me, a))
                ElseIf a.EndsWith("41") Then
                    found.Add(New container.OneWireContainer41(Me, a))
                Else
                    found.Add(New container.OneWireContainer(Me, a))
                End If
            Next
            Return New java.util.Enumeration(found)
        End Function

        ''' <summary>
        ''' The simulated bus has this program as its only user, so access is always granted.
        ''' </summary>
        Public Function beginExclusive(ByVal blocking As Boolean) As Boolean
            Return True
        End Function

        Public Sub endExclusive()
        End Sub
    End Class

End Namespace

Namespace com.dalsemi.onewire.container

    Public Class OneWireContainer
        Protected adapter As com.dalsemi.onewire.adapter.DSPortAdapter
        Protected address As String
        ' The logger as read by the last readDevice or loadMissionResults.
        Friend snap As Logger

        Public Sub New(ByVal adapter As com.dalsemi.onewire.adapter.DSPortAdapter, ByVal address As String)
            setupContainer(adapter, address)
        End Sub

        Public Sub setupContainer(ByVal adapter As com.dalsemi.onewire.adapter.DSPortAdapter, ByVal address As String)
            Me.adapter = adapter
            Me.address = address.Trim().ToUpper()
            snap = Nothing
        End Sub

        Public Function getAddressAsString() As String
            Return address
        End Function

        Public Overridable Function getName() As String
            Return "Device type: " & address.Substring(address.Length - 2)
        End Function

        ''' <summary>
        ''' The simulated bus has a single speed, so there is nothing to set.
        ''' </summary>
        Public Sub setSpeed(ByVal speed As Integer, ByVal fallback As Boolean)
        End Sub

        Public Sub doSpeed()
            isPresent()
        End Sub

        ''' <summary>
        ''' True for a device on the bus; for one taken off it, this throws OneWireException as every call does.
        ''' </summary>
        Public Function isPresent() As Boolean
            If Not Logger.Addresses().Contains(address) Then Throw New OneWireException("Device " & address & " not found on the 1-Wire bus")
            Return True
        End Function

        Friend Function Snapshot() As Logger
            If snap Is Nothing Then snap = Logger.Open(address)
            Return snap
        End Function

        ''' <summary>
        ''' Reads the logger, applies the change and writes it back.
        ''' </summary>
        Friend Sub Change(ByVal action As Action(Of Logger))
            Dim L As Logger = Logger.Open(address)
            action(L)
            L.Save()
            snap = Nothing
        End Sub

        Protected Function Banks(ByVal description As String) As java.util.Enumeration
            Return New java.util.Enumeration(New List(Of Object) From {New MemoryBank(address, description, 512)})
        End Function
    End Class

    ''' <summary>
    ''' A memory bank holding a logger's description.
    ''' </summary>
    Public Class MemoryBank
        Private ReadOnly address, description As String
        Private ReadOnly size As Integer
        Private verify As Boolean

        Friend Sub New(ByVal address As String, ByVal description As String, ByVal size As Integer)
            Me.address = address
            Me.description = description
            Me.size = size
        End Sub

        Public Function getBankDescription() As String
            Return description
        End Function

        Public Function getSize() As Integer
            Return size
        End Function

        Public Sub setWriteVerification(ByVal doReadVerify As Boolean)
            verify = doReadVerify
        End Sub

        Public Sub read(ByVal startAddr As Integer, ByVal readContinue As Boolean, ByVal readBuf As SByte(), ByVal offset As Integer, ByVal len As Integer)
            Array.Copy(Logger.Open(address).Memory(size), startAddr, readBuf, offset, len)
        End Sub

        Public Sub write(ByVal startAddr As Integer, ByVal writeBuf As SByte(), ByVal offset As Integer, ByVal len As Integer)
            Dim L As Logger = Logger.Open(address)
            Dim m() As SByte = L.Memory(size)
            Array.Copy(writeBuf, offset, m, startAddr, len)
            L.SetMemory(m)
            L.Save()
            If verify Then
                Dim back() As SByte = Logger.Open(address).Memory(size)
                For i As Integer = 0 To len - 1
                    If back(startAddr + i) <> writeBuf(offset + i) Then Throw New OneWireException("Write verification failed at byte " & (startAddr + i))
                Next
            End If
        End Sub
    End Class

    ''' <summary>
    ''' DS1921 temperature logger. Alarm kinds: 0 low, 1 high; in getAlarmHistory 4 low, 2 high.
    ''' </summary>
    Public Class OneWireContainer21
        Inherits OneWireContainer
        ' A clock set in the page since the last writeDevice (milliseconds since 1970 UTC), else -1.
        Private newClock As Long = -1

        Public Sub New(ByVal adapter As com.dalsemi.onewire.adapter.DSPortAdapter, ByVal address As String)
            MyBase.New(adapter, address)
        End Sub

        Public Function readDevice() As SByte()
            snap = Logger.Open(address)
            Return Page(snap)
        End Function

        Private Shared Function Page(ByVal L As Logger) As SByte()
            Dim r(31) As SByte
            Logger.PutTime(r, 0, L.Clock(), True)
            r(11) = Logger.EncodeTemp(If(L.Flag("temp_low_enabled"), L.Num("temp_low_alarm"), -40))
            r(12) = Logger.EncodeTemp(If(L.Flag("temp_high_enabled"), L.Num("temp_high_alarm"), 85))
            r(13) = Logger.ToS(CInt(Math.Min(255, L.Rate() \ 60)))
            r(14) = Logger.ToS(Logger.Bit(L.Flag("rollover"), 8) Or Logger.Bit(Not L.Flag("clock_running", True), 128))
            Logger.PutNum(r, 18, CLng(L.Num("start_delay")), 2)
            r(20) = Logger.ToS(Logger.Bit(L.Alarmed(0, 1), 2) Or Logger.Bit(L.Alarmed(0, 0), 4) Or Logger.Bit(L.Flag("mission_running"), 32))
            Logger.PutTime(r, 21, L.Start(), False)
            Logger.PutNum(r, 26, L.Total(), 3)
            Logger.PutNum(r, 29, L.LifeTime(), 3)
            Return r
        End Function

        ''' <summary>
        ''' Stores the page's clock (if set), clock run, rollover, start delay and alarm limits.
        ''' </summary>
        Public Sub writeDevice(ByVal state As SByte())
            Dim clock As Long = newClock
            newClock = -1
            Change(Sub(L)
                       If clock >= 0 Then L.Put("clock_offset", (clock - Logger.MsOf(L.AsOf)) / 1000)
                       L.Put("clock_running", (state(14) And 128) = 0)
                       L.Put("rollover", (state(14) And 8) <> 0)
                       L.Put("start_delay", Logger.GetNum(state, 18, 2))
                       L.Put("temp_low_alarm", decodeTemperature(state(11)))
                       L.Put("temp_low_enabled", decodeTemperature(state(11)) > getMinTemperature())
                       L.Put("temp_high_alarm", decodeTemperature(state(12)))
                       L.Put("temp_high_enabled", decodeTemperature(state(12)) < getMaxTemperature())
                   End Sub)
        End Sub

        Public Function getFlag(ByVal register As Integer, ByVal bitMask As Integer) As Boolean
            Return (Page(Logger.Open(address))(register - 512) And bitMask) <> 0
        End Function

        Public Sub setFlag(ByVal register As Integer, ByVal bitMask As Integer, ByVal flagValue As Boolean, ByVal state As SByte())
            Dim b As Integer = state(register - 512) And &HFF
            state(register - 512) = Logger.ToS(If(flagValue, b Or bitMask, b And Not bitMask))
        End Sub

        Public Function getDeviceSamplesCounter(ByVal state As SByte()) As Integer
            Return Logger.GetNum(state, 29, 3)
        End Function

        Public Function getMissionSamplesCounter(ByVal state As SByte()) As Integer
            Return Logger.GetNum(state, 26, 3)
        End Function

        Public Function getMissionTimeStamp(ByVal state As SByte()) As java.util.Calendar
            Return New java.util.Calendar(Logger.MsOf(Logger.GetTime(state, 21, False)))
        End Function

        ''' <summary>
        ''' Milliseconds from the mission time stamp to the first sample in the log.
        ''' </summary>
        Public Function getFirstLogOffset(ByVal state As SByte()) As Long
            Dim L As Logger = Snapshot()
            Return Logger.MsOf(L.SampleTime(L.First())) - getMissionTimeStamp(state).getTimeInMillis()
        End Function

        Public Function isClockRunning(ByVal state As SByte()) As Boolean
            Return (state(14) And 128) = 0
        End Function

        Public Function getClock(ByVal state As SByte()) As Long
            Return Logger.MsOf(Logger.GetTime(state, 0, True))
        End Function

        Public Sub setClock(ByVal time As Long, ByVal state As SByte())
            Logger.PutTime(state, 0, Logger.FromMs(time), True)
            newClock = time
        End Sub

        Public Sub setClockRunEnable(ByVal runEnable As Boolean, ByVal state As SByte())
            setFlag(526, 128, Not runEnable, state)
        End Sub

        Public Sub setClockAlarm(ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Integer, ByVal day As Integer, ByVal alarmFrequency As Integer, ByVal state As SByte())
            state(7) = Logger.ToS(seconds)
            state(8) = Logger.ToS(minutes)
            state(9) = Logger.ToS(hours)
            state(10) = Logger.ToS(day)
        End Sub

        Public Sub setClockAlarmEnable(ByVal alarmEnable As Boolean, ByVal state As SByte())
            setFlag(526, 4, alarmEnable, state)
        End Sub

        Public Sub setMissionStartDelay(ByVal delay As Integer, ByVal state As SByte())
            Logger.PutNum(state, 18, delay, 2)
        End Sub

        Public Function getSampleRate(ByVal state As SByte()) As Integer
            Return state(13) And &HFF
        End Function

        Public Function getTemperatureAlarm(ByVal alarmType As Integer, ByVal state As SByte()) As Double
            Return decodeTemperature(state(11 + alarmType))
        End Function

        Public Sub setTemperatureAlarm(ByVal alarmType As Integer, ByVal alarmValue As Double, ByVal state As SByte())
            state(11 + alarmType) = Logger.EncodeTemp(alarmValue)
        End Sub

        Public Function getAlarmStatus(ByVal alarmType As Integer, ByVal state As SByte()) As Boolean
            Return (state(20) And If(alarmType = 0, 4, 2)) <> 0
        End Function

        Public Function getMinTemperature() As Double
            Return -40
        End Function

        Public Function getMaxTemperature() As Double
            Return 85
        End Function

        Public Function getTemperatureResolution() As Double
            Return 0.5
        End Function

        Public Function getHistogramLowTemperature() As Double
            Return getMinTemperature()
        End Function

        Public Function getHistogramBinWidth() As Double
            Return 4 * getTemperatureResolution()
        End Function

        Public Function decodeTemperature(ByVal tempByte As SByte) As Double
            Return Logger.DecodeTemp(tempByte)
        End Function

        ''' <summary>
        ''' The samples in memory, oldest first, one byte each.
        ''' </summary>
        Public Function getTemperatureLog(ByVal state As SByte()) As SByte()
            Dim L As Logger = Snapshot()
            Dim f As Integer = L.First()
            Dim r(L.Total() - f - 1) As SByte
            For k As Integer = f To L.Total() - 1
                r(k - f) = Logger.EncodeTemp(L.Raw(k, 0))
            Next
            Return r
        End Function

        ''' <summary>
        ''' Counts of the samples in memory in 63 bins of four readings from the low temperature.
        ''' </summary>
        Public Function getTemperatureHistogram() As Integer()
            Dim L As Logger = Snapshot()
            Dim h(62) As Integer
            For k As Integer = L.First() To L.Total() - 1
                h(Math.Min(62, (Logger.EncodeTemp(L.Raw(k, 0)) And &HFF) \ 4)) += 1
            Next
            Return h
        End Function

        ''' <summary>
        ''' One 4-byte entry per run of samples beyond the limit (2 high, 4 low): the run's first sample
        ''' number counted from 1 in the mission (3 bytes), then its length in sample periods (runs over
        ''' 255 periods take more entries).
        ''' </summary>
        Public Function getAlarmHistory(ByVal alarmType As Integer) As SByte()
            Dim L As Logger = Snapshot()
            Dim kind As Integer = If(alarmType = 4, 0, 1)
            Dim n As Integer = L.Total(), k As Integer = L.First()
            Dim r As New List(Of SByte)
            Do While k < n
                Dim run As Integer = 0
                Do While k + run < n AndAlso run < 255 AndAlso L.Beyond(L.Value(k + run, 0), 0, kind)
                    run += 1
                Loop
                If run > 0 Then
                    Dim entry(3) As SByte
                    Logger.PutNum(entry, 0, k + 1, 3)
                    entry(3) = Logger.ToS(run)
                    r.AddRange(entry)
                End If
                k += Math.Max(run, 1)
            Loop
            Return r.ToArray()
        End Function

        Public Sub disableMission()
            Change(Sub(L) L.StopMission())
        End Sub

        Public Sub clearMemory()
            Change(Sub(L) L.ClearLog())
        End Sub

        ''' <summary>
        ''' Starts a new mission now, logging every sampleRate minutes after the start delay in the logger.
        ''' </summary>
        Public Sub enableMission(ByVal sampleRate As Integer)
            Change(Sub(L)
                       L.ClearLog()
                       L.Begin(sampleRate * 60)
                   End Sub)
        End Sub

        Public Function getMemoryBanks() As java.util.Enumeration
            Return Banks("Main Memory")
        End Function
    End Class

    ''' <summary>
    ''' DS1923 temperature/humidity logger, or DS1922L temperature logger. Channel 0 is temperature and
    ''' 1 humidity; alarm kind 0 is low and 1 high. The getMission* members read what loadMissionResults
    ''' (or the last readDevice) loaded.
    ''' </summary>
    Public Class OneWireContainer41
        Inherits OneWireContainer

        Public Sub New(ByVal adapter As com.dalsemi.onewire.adapter.DSPortAdapter, ByVal address As String)
            MyBase.New(adapter, address)
        End Sub

        Public Overrides Function getName() As String
            Return If(Logger.Open(address).Type() = "DS1922L", "DS1922L", "DS1923")
        End Function

        Public Function readDevice() As SByte()
            snap = Logger.Open(address)
            Dim L As Logger = snap
            Dim r(63) As SByte
            Dim rate As Integer = CInt(L.Rate())
            Logger.PutTime(r, 0, L.Clock(), True)
            Logger.PutNum(r, 6, If(rate Mod 60 = 0, rate \ 60, rate), 2)
            r(8) = Logger.EncodeTemp(L.Num("temp_low_alarm"))
            r(9) = Logger.EncodeTemp(L.Num("temp_high_alarm"))
            r(10) = Logger.ToS(CInt(Math.Max(0, Math.Min(255, Math.Round(L.Num("humidity_low_alarm") * 2)))))
            r(11) = Logger.ToS(CInt(Math.Max(0, Math.Min(255, Math.Round(L.Num("humidity_high_alarm") * 2)))))
            r(16) = Logger.ToS(Logger.Bit(L.Flag("temp_low_enabled"), 1) Or Logger.Bit(L.Flag("temp_high_enabled"), 2))
            r(17) = Logger.ToS(&HFC Or Logger.Bit(L.Flag("humidity_low_enabled"), 1) Or Logger.Bit(L.Flag("humidity_high_enabled"), 2))
            r(18) = Logger.ToS(Logger.Bit(L.Flag("clock_running", True), 1) Or Logger.Bit(rate Mod 60 <> 0, 2))
            r(19) = Logger.ToS(Logger.Bit(L.Channel(0), 1) Or Logger.Bit(L.Channel(1), 2) _
                               Or Logger.Bit(L.Resolution(0) < Logger.Resolutions(0)(0), 4) Or Logger.Bit(L.Resolution(1) < Logger.Resolutions(1)(0), 8) _
                               Or Logger.Bit(L.Flag("rollover"), 16) Or Logger.Bit(L.Flag("start_on_temp_alarm"), 32))
            r(20) = Logger.ToS(Logger.Bit(L.Alarmed(0, 0), 1) Or Logger.Bit(L.Alarmed(0, 1), 2) Or Logger.Bit(L.Alarmed(1, 0), 4) Or Logger.Bit(L.Alarmed(1, 1), 8))
            Logger.PutNum(r, 22, CLng(L.Num("start_delay")), 3)
            Logger.PutTime(r, 25, L.Start(), True)
            Logger.PutNum(r, 32, L.Total(), 3)
            Logger.PutNum(r, 35, L.LifeTime(), 3)
            Return r
        End Function

        ''' <summary>
        ''' Stores the page's clock-run bit (the only part of it the setters here change).
        ''' </summary>
        Public Sub writeDevice(ByVal state As SByte())
            Change(Sub(L) L.Put("clock_running", (state(18) And 1) <> 0))
        End Sub

        Public Sub setClockRunEnable(ByVal runEnable As Boolean, ByVal state As SByte())
            state(18) = Logger.ToS(If(runEnable, state(18) Or 1, state(18) And &HFE))
        End Sub

        Public Function isClockRunning(ByVal state As SByte()) As Boolean
            Return (state(18) And 1) <> 0
        End Function

        Public Function getClock(ByVal state As SByte()) As Long
            Return Logger.MsOf(Logger.GetTime(state, 0, True))
        End Function

        Public Function getTemperatureAlarm(ByVal alarmType As Integer, ByVal state As SByte()) As Double
            Return Logger.DecodeTemp(state(8 + alarmType))
        End Function

        Public Function getHumidityAlarm(ByVal alarmType As Integer, ByVal state As SByte()) As Double
            Return (state(10 + alarmType) And &HFF) / 2
        End Function

        Public Function getDeviceSampleCount(ByVal state As SByte()) As Integer
            Return Logger.GetNum(state, 35, 3)
        End Function

        Public Function isStartUponTemperatureAlarmEnabled(ByVal state As SByte()) As Boolean
            Return (state(19) And 32) <> 0
        End Function

        Public Function getMinTemperature() As Double
            Return -40
        End Function

        Public Function getMaxTemperature() As Double
            Return 85
        End Function

        ''' <summary>
        ''' The channel's resolutions: low, then high.
        ''' </summary>
        Public Function getMissionResolutions(ByVal channel As Integer) As Double()
            Return Logger.Resolutions(channel)
        End Function

        Public Function getNumberMissionChannels() As Integer
            Return If(Logger.Open(address).Type() = "DS1923", 2, 1)
        End Function

        Public Function isMissionRunning() As Boolean
            Return Logger.Open(address).Flag("mission_running")
        End Function

        ''' <summary>
        ''' Whether the running mission still waits for a temperature alarm to start logging.
        ''' </summary>
        Public Function isMissionWFTA() As Boolean
            Return Logger.Open(address).Waiting()
        End Function

        Public Sub loadMissionResults()
            snap = Logger.Open(address)
        End Sub

        Public Function isMissionRolloverEnabled() As Boolean
            Return Snapshot().Flag("rollover")
        End Function

        Public Function getMissionChannelEnable(ByVal channel As Integer) As Boolean
            Return Snapshot().Channel(channel)
        End Function

        ''' <summary>
        ''' The number of the mission's samples in memory, whichever channels are logged.
        ''' </summary>
        Public Function getMissionSampleCount(ByVal channel As Integer) As Integer
            Dim L As Logger = Snapshot()
            Return L.Total() - L.First()
        End Function

        Public Function getMissionSample(ByVal channel As Integer, ByVal index As Integer) As Double
            Dim L As Logger = Snapshot()
            Return L.Value(L.First() + index, channel)
        End Function

        Public Function getMissionSampleTimeStamp(ByVal channel As Integer, ByVal index As Integer) As Long
            Dim L As Logger = Snapshot()
            Return Logger.MsOf(L.SampleTime(L.First() + index))
        End Function

        Public Function getMissionTimeStamp(ByVal channel As Integer) As Long
            Return Logger.MsOf(Snapshot().Start())
        End Function

        ''' <summary>
        ''' Seconds between samples.
        ''' </summary>
        Public Function getMissionSampleRate(ByVal channel As Integer) As Integer
            Return CInt(Snapshot().Rate())
        End Function

        Public Function getMissionResolution(ByVal channel As Integer) As Double
            Return Snapshot().Resolution(channel)
        End Function

        Private Shared Function AlarmKey(ByVal channel As Integer, ByVal alarmType As Integer) As String
            Return If(channel = 0, "temp_", "humidity_") & If(alarmType = 0, "low", "high")
        End Function

        Public Function getMissionAlarm(ByVal channel As Integer, ByVal alarmType As Integer) As Double
            Return Snapshot().Num(AlarmKey(channel, alarmType) & "_alarm")
        End Function

        Public Function getMissionAlarmEnable(ByVal channel As Integer, ByVal alarmType As Integer) As Boolean
            Return Snapshot().Flag(AlarmKey(channel, alarmType) & "_enabled")
        End Function

        Public Function hasMissionAlarmed(ByVal channel As Integer, ByVal alarmType As Integer) As Boolean
            Return Snapshot().Alarmed(channel, alarmType)
        End Function

        Public Sub setMissionAlarm(ByVal channel As Integer, ByVal alarmType As Integer, ByVal threshold As Double)
            Change(Sub(L) L.Put(AlarmKey(channel, alarmType) & "_alarm", threshold))
        End Sub

        Public Sub setMissionAlarmEnable(ByVal channel As Integer, ByVal alarmType As Integer, ByVal enable As Boolean)
            Change(Sub(L) L.Put(AlarmKey(channel, alarmType) & "_enabled", enable))
        End Sub

        Public Sub setMissionResolution(ByVal channel As Integer, ByVal resolution As Double)
            Change(Sub(L) L.Put(If(channel = 0, "temp_resolution", "humidity_resolution"), resolution))
        End Sub

        Public Sub setStartUponTemperatureAlarmEnable(ByVal enable As Boolean)
            Change(Sub(L) L.Put("start_on_temp_alarm", enable))
        End Sub

        Public Sub stopMission()
            Change(Sub(L) L.StopMission())
        End Sub

        ''' <summary>
        ''' Ends any mission and empties the log; start upon temperature alarm is switched off.
        ''' </summary>
        Public Sub clearMemory()
            Change(Sub(L)
                       L.ClearLog()
                       L.Put("start_on_temp_alarm", False)
                   End Sub)
        End Sub

        ''' <summary>
        ''' Starts a new mission now (sampleRate in seconds, startDelay in minutes), setting the logger's
        ''' clock to PC time first when syncClock is set. enableChannels(0) is temperature, (1) humidity.
        ''' </summary>
        Public Sub startNewMission(ByVal sampleRate As Integer, ByVal missionStartDelay As Integer, ByVal rolloverEnabled As Boolean, ByVal syncClock As Boolean, ByVal enableChannels As Boolean())
            Change(Sub(L)
                       L.ClearLog()
                       If syncClock Then L.Put("clock_offset", 0)
                       L.Put("clock_running", True)
                       L.Put("rollover", rolloverEnabled)
                       L.Put("start_delay", missionStartDelay)
                       L.Put("temp_channel", enableChannels(0))
                       If L.Type() = "DS1923" AndAlso enableChannels.Length > 1 Then L.Put("humidity_channel", enableChannels(1))
                       L.Begin(sampleRate)
                   End Sub)
        End Sub

        Public Function getMemoryBanks() As java.util.Enumeration
            Return Banks("User Data Memory")
        End Function
    End Class

End Namespace

Namespace java.util

    Public Class Enumeration
        Private ReadOnly items As List(Of Object)
        Private position As Integer

        Friend Sub New(ByVal items As List(Of Object))
            Me.items = items
        End Sub

        Public Function hasMoreElements() As Boolean
            Return position < items.Count
        End Function

        Public Function nextElement() As Object
            position += 1
            Return items(position - 1)
        End Function
    End Class

    ''' <summary>
    ''' A point in time, in milliseconds since 1970 UTC.
    ''' </summary>
    Public Class Calendar
        Private ReadOnly millis As Long

        Friend Sub New(ByVal millis As Long)
            Me.millis = millis
        End Sub

        Public Function getTimeInMillis() As Long
            Return millis
        End Function
    End Class

    Public Class [Date]
        Private ReadOnly millis As Long

        Public Sub New(ByVal millis As Long)
            Me.millis = millis
        End Sub

        Public Function getTime() As Long
            Return millis
        End Function
    End Class

End Namespace
