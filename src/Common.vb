Imports System.IO
Imports System.Xml

''' <summary>
''' Shared helpers: licensing and evaluation, the temperature scale, the XML settings files in the
''' program's data folder, bit strings for the device registers and the datasets of the Reports
''' window.
''' </summary>
Public Class Common

    Public Shared license As Infralution.Licensing.EncryptedLicense
    Public Shared licenseFile As String = Path.Combine(DataFolder, "PelriLio.lic")

    Public Scale As String = "C"

    Public Sub New()
        CheckScale()
    End Sub

    ''' <summary>
    ''' The folder that holds the settings, presets, error log and licence files.
    ''' </summary>
    Public Shared ReadOnly Property DataFolder() As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Dravevia", "PelriLio")
        End Get
    End Property

#Region "Licensing"
    ''' <summary>
    ''' This PC's registration ID: a hash of the machine and user names, the same on every call.
    ''' </summary>
    Public ReadOnly Property SBId() As String
        Get
            Dim hash() As Byte = System.Security.Cryptography.MD5.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(Environment.MachineName & "\" & Environment.UserName))
            Dim id As String = BitConverter.ToString(hash, 0, 8).Replace("-", "")
            Return id.Substring(0, 4) & "-" & id.Substring(4, 4) & "-" & id.Substring(8, 4) & "-" & id.Substring(12, 4)
        End Get
    End Property

    Public Shared Function isValidLicense() As Boolean
        Return license IsNot Nothing AndAlso license.Validate(New Common().SBId)
    End Function

    ''' <summary>
    ''' 0 when licensed, else the day of the evaluation counted from the first run (day 1 on the
    ''' first day), kept per user in PelriLio.xml.
    ''' </summary>
    Public Shared Function checkEvaluationDays() As Integer
        If isValidLicense() Then Return 0
        Dim c As New Common
        Dim firstRun As String = c.GetConfigInfo("Evaluation", "FirstRun", "", "PelriLio.xml")(1)
        If firstRun = "" Then
            firstRun = Today.ToString("yyyy-MM-dd")
            c.WriteLogInfo("Evaluation", "FirstRun", firstRun, "PelriLio.xml")
        End If
        Return CInt(Today.Subtract(Date.ParseExact(firstRun, "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)).TotalDays) + 1
    End Function

    ''' <summary>
    ''' True when licensed or within the 30 day evaluation; afterwards the user is told and the
    ''' guarded job does not run.
    ''' </summary>
    Public Shared Function enforceLicense() As Boolean
        If checkEvaluationDays() <= 30 Then Return True
        MsgBox("Your 30 day evaluation of PelriLio has ended." & vbNewLine & "Please go to the 'Help' menu, select 'Register' and then click 'Get License Key Online' to purchase a license.", MsgBoxStyle.Exclamation, "Evaluation Ended")
        Return False
    End Function
#End Region

#Region "Temperature scale"
    ''' <summary>
    ''' Reads the saved scale, "C" unless "F" was chosen.
    ''' </summary>
    Public Sub CheckScale()
        Scale = GetConfigInfo("Settings", "Scale", "C", "PelriLio.xml")(1)
    End Sub

    Public Function TempForDisplay(ByVal celsius As Double) As Double
        If Scale = "F" Then Return celsius * 9 / 5 + 32
        Return celsius
    End Function

    ''' <summary>
    ''' The reverse of TempForDisplay: a temperature in the current scale as °C.
    ''' </summary>
    Public Function TempFromDisplay(ByVal value As Double) As Double
        If Scale = "F" Then Return (value - 32) * 5 / 9
        Return value
    End Function

    Public Function TempString(ByVal celsius As Double) As String
        Return Format(TempForDisplay(celsius), "0.0##") & "°" & Scale
    End Function
#End Region

#Region "Settings files"
    ''' <summary>
    ''' Returns {key, value}: the value stored under section/key in the XML file, or the default
    ''' when the file, section or key is missing.
    ''' </summary>
    Public Function GetConfigInfo(ByVal section As String, ByVal key As String, ByVal defaultValue As String, ByVal file As String) As String()
        Dim result() As String = {key, defaultValue}
        Dim filePath As String = Path.Combine(DataFolder, file)
        If System.IO.File.Exists(filePath) Then
            Dim doc As New XmlDocument
            doc.Load(filePath)
            Dim node As XmlNode = doc.DocumentElement.SelectSingleNode(XmlConvert.EncodeLocalName(section) & "/" & key)
            If node IsNot Nothing Then result(1) = node.InnerText
        End If
        Return result
    End Function

    Public Sub WriteLogInfo(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String)
        Dim filePath As String = Path.Combine(DataFolder, file)
        Dim doc As New XmlDocument
        If System.IO.File.Exists(filePath) Then
            doc.Load(filePath)
        Else
            Directory.CreateDirectory(DataFolder)
            doc.AppendChild(doc.CreateElement("PelriLio"))
        End If
        Dim sectionName As String = XmlConvert.EncodeLocalName(section)
        Dim sectionNode As XmlNode = doc.DocumentElement.SelectSingleNode(sectionName)
        If sectionNode Is Nothing Then sectionNode = doc.DocumentElement.AppendChild(doc.CreateElement(sectionName))
        Dim keyNode As XmlNode = sectionNode.SelectSingleNode(key)
        If keyNode Is Nothing Then keyNode = sectionNode.AppendChild(doc.CreateElement(key))
        keyNode.InnerText = value
        doc.Save(filePath)
    End Sub

    ''' <summary>
    ''' The section names of an XML file (the preset names), decoded from the element names that
    ''' GetConfigInfo and WriteLogInfo encode them into, with underscores shown as spaces.
    ''' </summary>
    Public Function GetSections(ByVal file As String) As String()
        Dim filePath As String = Path.Combine(DataFolder, file)
        If Not System.IO.File.Exists(filePath) Then Return New String() {}
        Dim doc As New XmlDocument
        doc.Load(filePath)
        Return (From n As XmlNode In doc.DocumentElement.ChildNodes Select XmlConvert.DecodeName(n.Name).Replace("_", " ")).ToArray()
    End Function
#End Region

#Region "Conversions"
    ''' <summary>
    ''' The low 32 bits as binary digits, with spaced = True in four groups of eight separated by
    ''' single spaces (35 characters, the low byte at 27-34).
    ''' </summary>
    Public Function LongToBinary(ByVal value As Long, ByVal spaced As Boolean) As String
        Dim digits As String = Convert.ToString(value And &HFFFFFFFFL, 2).PadLeft(32, "0"c)
        If Not spaced Then Return digits
        Return digits.Substring(0, 8) & " " & digits.Substring(8, 8) & " " & digits.Substring(16, 8) & " " & digits.Substring(24, 8)
    End Function

    Public Function BinaryToLong(ByVal digits As String) As Long
        Return Convert.ToInt64(digits.Replace(" ", ""), 2)
    End Function

    Public Function SbyteToInt(ByVal value As SByte) As Integer
        Return CInt(value) And &HFF
    End Function

    ''' <summary>
    ''' The text as ASCII bytes ending in a zero, so a shorter description does not keep the tail of
    ''' a longer one.
    ''' </summary>
    Public Shared Function AscStringToSByte(ByVal text As String) As SByte()
        Return (From ch As Char In text & ChrW(0) Select CSByte(AscW(ch) And &H7F)).ToArray()
    End Function

    ''' <summary>
    ''' The text up to the first zero byte.
    ''' </summary>
    Public Shared Function BytesToAscii(ByVal bytes As SByte()) As String
        Dim text As New System.Text.StringBuilder
        For Each b As SByte In bytes
            If b = 0 Then Exit For
            text.Append(ChrW(b And &HFF))
        Next
        Return text.ToString()
    End Function

    Public Shared Function Mean(ByVal values As Double()) As Double
        Return values.Average()
    End Function
#End Region

    ''' <summary>
    ''' One dataset of the Reports window: a logger's readings with what is shown of them, in which
    ''' colours and over which range.
    ''' </summary>
    Public Class GraphData
        Public Desc, ButtonType, ButtonId As String
        Public MissionStart As DateTime
        Public SampleRate As Integer
        Public TempArray(), HumidArray(), HistArray() As Double
        Public HistCounts() As Integer
        Public TimeArray() As DateTime
        Public TempAlarmLog As ArrayList
        Public TempAlarmMin, TempAlarmMax, HumidAlarmMin, HumidAlarmMax As Double
        Public TempAlarmMaxEnabled, TempAlarmMinEnabled, HumidAlarmMaxEnabled, HumidAlarmMinEnabled As Boolean
        Public ShowTemp, ShowHumid, ShowHist, ShowTempAlarms, ShowHumidAlarms, ShowTempAverage, ShowHumidAverage As Boolean
        Public TempColor, HumidColor, HistColor, TempAlarmMinColor, HumidAlarmMinColor, TempAlarmMaxColor, HumidAlarmMaxColor, TempAverageColor, HumidAverageColor As Color
        Public StartIndex, EndIndex As Integer
        Public StartDate, EndDate As DateTime

        Public Sub New(ByVal desc As String, ByVal buttonType As String, ByVal missionStart As DateTime, ByVal sampleRate As Integer, _
                       ByVal temps() As Double, ByVal humids() As Double, ByVal histTemps() As Double, ByVal histCounts() As Integer, _
                       ByVal times() As DateTime, ByVal tempAlarmLog As ArrayList, ByVal tempAlarmLow As Double, ByVal tempAlarmHigh As Double, _
                       ByVal humidAlarmLow As Double, ByVal humidAlarmHigh As Double, ByVal buttonId As String, _
                       ByVal tempHighEnabled As Boolean, ByVal tempLowEnabled As Boolean, ByVal humidHighEnabled As Boolean, ByVal humidLowEnabled As Boolean)
            Me.Desc = desc
            Me.ButtonType = buttonType
            Me.MissionStart = missionStart
            Me.SampleRate = sampleRate
            Me.TempArray = temps
            Me.HumidArray = humids
            Me.HistArray = histTemps
            Me.HistCounts = histCounts
            Me.TimeArray = times
            Me.TempAlarmLog = tempAlarmLog
            Me.TempAlarmMin = tempAlarmLow
            Me.TempAlarmMax = tempAlarmHigh
            Me.HumidAlarmMin = humidAlarmLow
            Me.HumidAlarmMax = humidAlarmHigh
            Me.ButtonId = buttonId
            Me.TempAlarmMaxEnabled = tempHighEnabled
            Me.TempAlarmMinEnabled = tempLowEnabled
            Me.HumidAlarmMaxEnabled = humidHighEnabled
            Me.HumidAlarmMinEnabled = humidLowEnabled
            Reset()
        End Sub

        ''' <summary>
        ''' The full range of readings again.
        ''' </summary>
        Public Sub Reset()
            StartIndex = 0
            EndIndex = -1
            If TimeArray Is Nothing OrElse TimeArray.Length = 0 Then Exit Sub
            EndIndex = TimeArray.Length - 1
            StartDate = TimeArray(0)
            EndDate = TimeArray(EndIndex)
        End Sub

        Public Sub SetStartDate(ByVal startDate As DateTime, ByVal index As Integer)
            Me.StartDate = startDate
            StartIndex = index
        End Sub

        Public Sub SetEndDate(ByVal endDate As DateTime, ByVal index As Integer)
            Me.EndDate = endDate
            EndIndex = index
        End Sub

        Public ReadOnly Property HasHist() As Boolean
            Get
                Return HistCounts IsNot Nothing AndAlso HistCounts.Length > 0
            End Get
        End Property

        Public Sub TempDisplay(ByVal show As Boolean)
            ShowTemp = show
        End Sub

        Public Sub HumidDisplay(ByVal show As Boolean)
            ShowHumid = show
        End Sub

        Public Sub HistDisplay(ByVal show As Boolean)
            ShowHist = show
        End Sub

        Public Sub TempAlarmDisplay(ByVal show As Boolean)
            ShowTempAlarms = show
        End Sub

        Public Sub HumidAlarmDisplay(ByVal show As Boolean)
            ShowHumidAlarms = show
        End Sub

        Public Sub TempAverageDisplay(ByVal show As Boolean)
            ShowTempAverage = show
        End Sub

        Public Sub HumidAverageDisplay(ByVal show As Boolean)
            ShowHumidAverage = show
        End Sub

        ''' <summary>
        ''' Colours in the order the window shows them: temperature, humidity, histogram, low
        ''' temperature alarm, low humidity alarm, high temperature alarm, high humidity alarm,
        ''' temperature average, humidity average.
        ''' </summary>
        Public Sub SetColors(ByVal temp As Color, ByVal humid As Color, ByVal hist As Color, ByVal tempAlarmMin As Color, ByVal humidAlarmMin As Color, _
                             ByVal tempAlarmMax As Color, ByVal humidAlarmMax As Color, ByVal tempAverage As Color, ByVal humidAverage As Color)
            TempColor = temp
            HumidColor = humid
            HistColor = hist
            TempAlarmMinColor = tempAlarmMin
            HumidAlarmMinColor = humidAlarmMin
            TempAlarmMaxColor = tempAlarmMax
            HumidAlarmMaxColor = humidAlarmMax
            TempAverageColor = tempAverage
            HumidAverageColor = humidAverage
        End Sub

        ''' <summary>
        ''' Turns the temperatures, histogram bins and temperature alarm limits from °C to °F.
        ''' </summary>
        Public Sub SetFahrenheit()
            If TempArray IsNot Nothing Then TempArray = (From t In TempArray Select t * 9 / 5 + 32).ToArray()
            If HistArray IsNot Nothing Then HistArray = (From t In HistArray Select t * 9 / 5 + 32).ToArray()
            TempAlarmMin = TempAlarmMin * 9 / 5 + 32
            TempAlarmMax = TempAlarmMax * 9 / 5 + 32
        End Sub
    End Class

End Class
