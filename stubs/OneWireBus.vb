' Stand-in for OneWireAPI.NET: the simulated 1-Wire bus behind the containers in OneWire.vb.
'
' The bus is a plain text file: the environment variable PELRILIO_BUS names it, else it is PelriLio/bus.txt
' in the application-data folder (~/.config/PelriLio/bus.txt). It is read again on every access (a logger
' removed from it is gone at once), and what the program changes is written back into it, keeping the
' other lines and comments. No file means no adapter: the device calls throw OneWireException.
' Lines starting with # or ; are comments. Before the first logger:
'   adapter=<16 hex digits>   the adapter's own ID chip; its last two digits are its family code, 81
' Then one block per logger, started by a line [logger], of key=value lines (values are taken as written):
'   type=DS1921 | DS1923 | DS1922L
'   address=<16 hex digits>   64-bit address; the low byte (last two digits) is the family code:
'                             21 for a DS1921, 41 for a DS1923 or DS1922L
'   clock_offset=<seconds>    the logger's clock minus the PC clock (may be negative or fractional)
'   clock_running=1|0         oscillator flag (the simulated clock always reads PC time + clock_offset)
'   description=<text>        the text in the logger's user memory
'   mission_running=1|0
'   mission_start=yyyy-MM-dd HH:mm:ss   when the mission started, on the logger's clock, in UTC
'   sample_rate=<seconds>     (a DS1921 logs in whole minutes: 600 is 10 minutes)
'   start_delay=<minutes>
'   rollover=1|0              when memory is full, overwrite the oldest samples (else logging stops)
'   temp_low_alarm=, temp_high_alarm=  (°C)   temp_low_enabled=1|0, temp_high_enabled=1|0
'   humidity_low_alarm=, humidity_high_alarm=  (%RH)   humidity_low_enabled=1|0, humidity_high_enabled=1|0
'   temp_resolution=0.5|0.0625, humidity_resolution=0.6|0.04   (DS1923/DS1922L; a DS1921 logs at 0.5)
'   temp_channel=1|0, humidity_channel=1|0   channels logged (default 1; a DS1922L has no humidity)
'   start_on_temp_alarm=1|0   logging waits until ambient_temperature is beyond an enabled temperature limit
'   lifetime_samples=<n>      samples taken by earlier missions
'   samples_rolled=<n>        samples of this mission already overwritten by rollover
'   samples=<t>[/<h>] <t>[/<h>] ...   the samples logged so far, oldest first: temperature, and
'                             humidity on a DS1923 (a missing humidity reads as ambient_humidity)
'   ambient_temperature=, ambient_humidity=   the values logged while the mission runs
' Sample k (from 0) of a mission is taken at mission_start + start_delay + k * sample_rate on the logger's
' clock; while the mission runs, the samples due after those listed take the ambient values. Memory holds
' 2048 samples on a DS1921 and 8192 bytes on a DS1923/DS1922L (1 byte per value at low resolution, 2 at
' high). Alarms count a sample strictly beyond an enabled limit.

Imports System.Globalization

Namespace com.dalsemi.onewire.container

    ''' <summary>
    ''' The bus file as read at one moment (AsOf, PC time in UTC), with one logger's block selected in D.
    ''' </summary>
    Friend Class Logger
        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
        Private Shared ReadOnly Epoch As New DateTime(1970, 1, 1)
        Private FilePath As String
        ' Each block's lines as written, and its keys and values; block 0 is the part before the first logger.
        Private Lines As New List(Of List(Of String))
        Friend Blocks As New List(Of Dictionary(Of String, String))
        Friend D As Dictionary(Of String, String)
        Friend AsOf As DateTime = DateTime.UtcNow
        Friend Logged As New List(Of Double())
        Friend Rolled As Integer

#Region "The file"
        Private Shared Function ReadBus() As Logger
            Dim p As String = Environment.GetEnvironmentVariable("PELRILIO_BUS")
            If String.IsNullOrEmpty(p) Then p = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "PelriLio", "bus.txt")
            If Not File.Exists(p) Then Return Nothing
            Dim bus As New Logger With {.FilePath = p}
            bus.Lines.Add(New List(Of String))
            bus.Blocks.Add(New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase))
            For Each line As String In File.ReadAllLines(p)
                Dim t As String = line.Trim()
                If t.ToLower() = "[logger]" Then
                    bus.Lines.Add(New List(Of String))
                    bus.Blocks.Add(New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase))
                ElseIf KeyOf(t) IsNot Nothing Then
                    bus.Blocks(bus.Blocks.Count - 1)(KeyOf(t)) = line.Substring(line.IndexOf("="c) + 1)
                End If
                bus.Lines(bus.Lines.Count - 1).Add(line)
            Next
            Return bus
        End Function

        Private Shared Function KeyOf(ByVal t As String) As String
            If t.StartsWith("#") OrElse t.StartsWith(";") OrElse Not t.Contains("=") Then Return Nothing
            Return t.Substring(0, t.IndexOf("="c)).Trim()
        End Function

        ''' <summary>
        ''' The addresses on the bus, the adapter's ID chip first; throws OneWireException when there is no bus file.
        ''' </summary>
        Friend Shared Function Addresses() As List(Of String)
            Dim found As New List(Of String)
            Dim bus As Logger = ReadBus()
            If bus Is Nothing Then Throw New OneWireException("No 1-Wire adapter: the bus file does not exist")
            For Each b As Dictionary(Of String, String) In bus.Blocks
                If b.ContainsKey("adapter") Then found.Add(b("adapter").Trim().ToUpper())
                If b.ContainsKey("address") Then found.Add(b("address").Trim().ToUpper())
            Next
            Return found
        End Function

        ''' <summary>
        ''' The logger with this address, read now; throws OneWireException when it or the bus file is missing.
        ''' </summary>
        Friend Shared Function Open(ByVal address As String) As Logger
            Dim bus As Logger = ReadBus()
            If bus Is Nothing Then Throw New OneWireException("No 1-Wire adapter: the bus file does not exist")
            For Each b As Dictionary(Of String, String) In bus.Blocks
                If b.ContainsKey("address") AndAlso b("address").Trim().ToUpper() = address.Trim().ToUpper() Then
                    bus.D = b
                    For Each s As String In bus.Text("samples").Split(New Char() {" "c, ","c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                        Dim parts() As String = (s & "/").Split("/"c)
                        bus.Logged.Add(New Double() {ToNum(parts(0), Double.NaN), ToNum(parts(1), Double.NaN)})
                    Next
                    bus.Rolled = CInt(bus.Num("samples_rolled"))
                    Return bus
                End If
            Next
            Throw New OneWireException("Device " & address & " not found on the 1-Wire bus")
        End Function

        ''' <summary>
        ''' Writes the file back: changed values in place, new keys at the end of their block.
        ''' </summary>
        Friend Sub Save()
            Dim s As New List(Of String)
            For Each v As Double() In Logged
                s.Add(v(0).ToString(Inv) & If(Double.IsNaN(v(1)), "", "/" & v(1).ToString(Inv)))
            Next
            D("samples") = String.Join(" ", s.ToArray())
            If Rolled > 0 OrElse D.ContainsKey("samples_rolled") Then Put("samples_rolled", Rolled)
            Dim out As New List(Of String)
            For i As Integer = 0 To Lines.Count - 1
                Dim written As New List(Of String)
                Dim after As Integer = out.Count + Math.Min(1, Lines(i).Count)
                For Each line As String In Lines(i)
                    Dim k As String = KeyOf(line.Trim())
                    If k IsNot Nothing AndAlso Blocks(i).ContainsKey(k) Then
                        out.Add(k & "=" & Blocks(i)(k))
                        written.Add(k.ToLower())
                        after = out.Count
                    Else
                        out.Add(line)
                    End If
                Next
                For Each kv As KeyValuePair(Of String, String) In Blocks(i)
                    If Not written.Contains(kv.Key.ToLower()) Then
                        out.Insert(after, kv.Key & "=" & kv.Value)
                        after += 1
                    End If
                Next
            Next
            File.WriteAllLines(FilePath, out.ToArray())
        End Sub

        Private Shared Function ToNum(ByVal s As String, ByVal def As Double) As Double
            Dim v As Double
            If Double.TryParse(s, NumberStyles.Float, Inv, v) Then Return v
            Return def
        End Function

        Friend Function Text(ByVal key As String) As String
            If D.ContainsKey(key) Then Return D(key)
            Return ""
        End Function

        Friend Function Num(ByVal key As String, Optional ByVal def As Double = 0) As Double
            Return ToNum(Text(key), def)
        End Function

        Friend Function Flag(ByVal key As String, Optional ByVal def As Boolean = False) As Boolean
            Return Num(key, If(def, 1, 0)) <> 0
        End Function

        Friend Sub Put(ByVal key As String, ByVal value As Object)
            If TypeOf value Is Boolean Then value = If(CBool(value), 1, 0)
            D(key) = Convert.ToString(value, Inv)
        End Sub

        Friend Function Type() As String
            Return Text("type").Trim().ToUpper()
        End Function
#End Region

#Region "Mission"
        Friend Function Clock() As DateTime
            Return AsOf.AddSeconds(Num("clock_offset"))
        End Function

        Friend Function Start() As DateTime
            Dim t As DateTime
            If DateTime.TryParseExact(Text("mission_start").Trim(), "yyyy-MM-dd HH:mm:ss", Inv, DateTimeStyles.None, t) Then Return t
            Return New DateTime(2000, 1, 1)
        End Function

        Friend Function Rate() As Double
            Return Math.Max(1, Num("sample_rate", 600))
        End Function

        Friend Function SampleTime(ByVal k As Integer) As DateTime
            Return Start().AddMinutes(Num("start_delay")).AddSeconds(k * Rate())
        End Function

        Friend Function Channel(ByVal ch As Integer) As Boolean
            If ch = 0 Then Return Type() = "DS1921" OrElse Flag("temp_channel", True)
            Return Type() = "DS1923" AndAlso Flag("humidity_channel", True)
        End Function

        Friend Shared Function Resolutions(ByVal ch As Integer) As Double()
            If ch = 0 Then Return New Double() {0.5, 0.0625}
            Return New Double() {0.6, 0.04}
        End Function

        Friend Function Resolution(ByVal ch As Integer) As Double
            If Type() = "DS1921" Then Return 0.5
            Return Num(If(ch = 0, "temp_resolution", "humidity_resolution"), Resolutions(ch)(0))
        End Function

        Friend Function Capacity() As Integer
            If Type() = "DS1921" Then Return 2048
            Dim bytes As Integer = 0
            For ch As Integer = 0 To 1
                If Channel(ch) Then bytes += If(Resolution(ch) < Resolutions(ch)(0), 2, 1)
            Next
            Return 8192 \ Math.Max(1, bytes)
        End Function

        ''' <summary>
        ''' True while a running mission waits for a temperature alarm before it logs.
        ''' </summary>
        Friend Function Waiting() As Boolean
            Dim t As Double = Num("ambient_temperature")
            Return Flag("mission_running") AndAlso Flag("start_on_temp_alarm") AndAlso Not (Beyond(t, 0, 0) OrElse Beyond(t, 0, 1))
        End Function

        ''' <summary>
        ''' Samples taken by this mission up to the logger's clock, rolled-over ones included.
        ''' </summary>
        Friend Function Total() As Integer
            Dim n As Double = Rolled + Logged.Count
            If Flag("mission_running") AndAlso Not Waiting() AndAlso Clock() >= SampleTime(0) Then
                n = Math.Max(n, Math.Floor((Clock() - SampleTime(0)).TotalSeconds / Rate()) + 1)
            End If
            If Not Flag("rollover") Then n = Math.Min(n, Capacity())
            Return CInt(Math.Min(n, &HFFFFFF))
        End Function

        ''' <summary>
        ''' The number of the oldest sample still in memory.
        ''' </summary>
        Friend Function First() As Integer
            Return Math.Max(Rolled, Total() - Capacity())
        End Function

        Friend Function Raw(ByVal k As Integer, ByVal ch As Integer) As Double
            Dim i As Integer = k - Rolled
            If i >= 0 AndAlso i < Logged.Count AndAlso Not Double.IsNaN(Logged(i)(ch)) Then Return Logged(i)(ch)
            Return Num(If(ch = 0, "ambient_temperature", "ambient_humidity"))
        End Function

        ''' <summary>
        ''' Sample k as the logger stores it, at the channel's resolution.
        ''' </summary>
        Friend Function Value(ByVal k As Integer, ByVal ch As Integer) As Double
            Return Math.Round(Raw(k, ch) / Resolution(ch)) * Resolution(ch)
        End Function

        ''' <summary>
        ''' Whether value v is beyond the channel's low (kind 0) or high (kind 1) limit, if that alarm is enabled.
        ''' </summary>
        Friend Function Beyond(ByVal v As Double, ByVal ch As Integer, ByVal kind As Integer) As Boolean
            Dim k As String = If(ch = 0, "temp_", "humidity_") & If(kind = 0, "low", "high")
            If Not Flag(k & "_enabled") Then Return False
            Return If(kind = 0, v < Num(k & "_alarm"), v > Num(k & "_alarm"))
        End Function

        Friend Function Alarmed(ByVal ch As Integer, ByVal kind As Integer) As Boolean
            If Not Channel(ch) Then Return False
            For k As Integer = First() To Total() - 1
                If Beyond(Value(k, ch), ch, kind) Then Return True
            Next
            Return False
        End Function

        Friend Function LifeTime() As Integer
            Return CInt(Num("lifetime_samples")) + Total()
        End Function

        ''' <summary>
        ''' Ends the mission, keeping the samples in memory in the file.
        ''' </summary>
        Friend Sub StopMission()
            Dim n As Integer = Total(), f As Integer = First()
            Dim kept As New List(Of Double())
            For k As Integer = f To n - 1
                kept.Add(New Double() {Raw(k, 0), If(Type() = "DS1923", Raw(k, 1), Double.NaN)})
            Next
            Logged = kept
            Rolled = f
            Put("mission_running", False)
        End Sub

        ''' <summary>
        ''' Ends any mission and empties the log; its samples go to the lifetime count.
        ''' </summary>
        Friend Sub ClearLog()
            Put("lifetime_samples", LifeTime())
            Logged.Clear()
            Rolled = 0
            Put("mission_running", False)
        End Sub

        ''' <summary>
        ''' Starts a mission now on the logger's clock; the log must have been cleared.
        ''' </summary>
        Friend Sub Begin(ByVal rateSeconds As Integer)
            Put("sample_rate", rateSeconds)
            Put("mission_start", Clock().ToString("yyyy-MM-dd HH:mm:ss", Inv))
            Put("mission_running", True)
        End Sub

        ''' <summary>
        ''' The user memory: the description's characters, then zeros.
        ''' </summary>
        Friend Function Memory(ByVal size As Integer) As SByte()
            Dim m(size - 1) As SByte
            Dim s As String = Text("description")
            For i As Integer = 0 To Math.Min(size, s.Length) - 1
                m(i) = ToS(AscW(s(i)) And &HFF)
            Next
            Return m
        End Function

        Friend Sub SetMemory(ByVal m As SByte())
            Dim s As New System.Text.StringBuilder
            For Each b As SByte In m
                s.Append(ChrW(b And &HFF))
            Next
            D("description") = s.ToString().TrimEnd(ChrW(0))
        End Sub
#End Region

#Region "Register helpers"
        Friend Shared Function MsOf(ByVal t As DateTime) As Long
            Return CLng((t - Epoch).TotalMilliseconds)
        End Function

        Friend Shared Function FromMs(ByVal ms As Long) As DateTime
            Return Epoch.AddMilliseconds(ms)
        End Function

        Friend Shared Function ToS(ByVal v As Integer) As SByte
            Return CSByte(If(v > 127, v - 256, v))
        End Function

        Friend Shared Function Bit(ByVal isSet As Boolean, ByVal mask As Integer) As Integer
            Return If(isSet, mask, 0)
        End Function

        Friend Shared Sub PutNum(ByVal buf As SByte(), ByVal at As Integer, ByVal value As Long, ByVal n As Integer)
            For i As Integer = 0 To n - 1
                buf(at + i) = ToS(CInt((value >> (8 * i)) And &HFF))
            Next
        End Sub

        Friend Shared Function GetNum(ByVal buf As SByte(), ByVal at As Integer, ByVal n As Integer) As Integer
            Dim v As Integer = 0
            For i As Integer = 0 To n - 1
                v = v Or ((buf(at + i) And &HFF) << (8 * i))
            Next
            Return v
        End Function

        ''' <summary>
        ''' A time as BCD bytes: seconds (if withSeconds), minutes, hours (24-hour), day, month, two-digit year.
        ''' </summary>
        Friend Shared Sub PutTime(ByVal buf As SByte(), ByVal at As Integer, ByVal t As DateTime, ByVal withSeconds As Boolean)
            Dim f() As Integer = {t.Second, t.Minute, t.Hour, t.Day, t.Month, t.Year Mod 100}
            Dim s As Integer = If(withSeconds, 0, 1)
            For i As Integer = s To 5
                buf(at + i - s) = ToS((f(i) \ 10) * 16 + f(i) Mod 10)
            Next
        End Sub

        ''' <summary>
        ''' Reads PutTime's bytes; all zeros read as 2000-01-01 00:00:00.
        ''' </summary>
        Friend Shared Function GetTime(ByVal buf As SByte(), ByVal at As Integer, ByVal withSeconds As Boolean) As DateTime
            Dim f(5) As Integer
            Dim s As Integer = If(withSeconds, 0, 1)
            For i As Integer = s To 5
                Dim b As Integer = buf(at + i - s) And &HFF
                f(i) = (b >> 4) * 10 + (b And 15)
            Next
            Return New DateTime(2000 + f(5), Math.Max(1, f(4)), Math.Max(1, f(3)), f(2), f(1), f(0))
        End Function

        ''' <summary>
        ''' A temperature as one byte in 0.5 °C steps from -40 °C, limited to -40 to 85 °C.
        ''' </summary>
        Friend Shared Function EncodeTemp(ByVal t As Double) As SByte
            Return ToS(CInt(Math.Max(0, Math.Min(250, Math.Round((t + 40) * 2)))))
        End Function

        Friend Shared Function DecodeTemp(ByVal b As SByte) As Double
            Return (b And &HFF) / 2 - 40
        End Function
#End Region

    End Class

End Namespace
