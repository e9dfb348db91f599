' Stand-in for the update web service (SBSvc, SOAP, namespace http://tempuri.org/) that
' Help > Check for updates calls through src/SBSvcLive/Reference.vb. Answers only
' checkNewVersion(majorVersion, minorVersion) with {premium key, free key}: the newest
' version given on the command line when it is newer than the caller's, else "".
' Usage: UpdateService.exe <port> [premium=X.Y] [free=X.Y]   (listens on http://127.0.0.1:<port>/)
Imports System.Linq
Imports System.Net
Imports System.Text
Imports System.Xml

Module UpdateService

    Sub Main(args() As String)
        Dim newest As New Dictionary(Of String, String)
        For Each a In args.Skip(1)
            Dim kv = a.Split("="c)
            newest(kv(0).ToLowerInvariant()) = kv(1)
        Next

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("UpdateService listening on http://127.0.0.1:{0}/ premium={1} free={2}", args(0), Lookup(newest, "premium"), Lookup(newest, "free"))

        Do
            Dim ctx = listener.GetContext()
            Dim action = If(ctx.Request.Headers("SOAPAction"), "").Trim(""""c)
            If action <> "http://tempuri.org/checkNewVersion" Then
                ctx.Response.StatusCode = 404
                ctx.Response.Close()
                Continue Do
            End If

            Dim doc As New XmlDocument()
            doc.Load(ctx.Request.InputStream)
            Dim caller As New Version(CInt(doc.GetElementsByTagName("majorVersion", "http://tempuri.org/")(0).InnerText),
                                      CInt(doc.GetElementsByTagName("minorVersion", "http://tempuri.org/")(0).InnerText))
            Dim premium = NewerThan(Lookup(newest, "premium"), caller)
            Dim free = NewerThan(Lookup(newest, "free"), caller)
            Console.WriteLine("checkNewVersion({0}) -> premium=""{1}"" free=""{2}""", caller, premium, free)

            Dim body = "<?xml version=""1.0"" encoding=""utf-8""?>" &
                "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" &
                "<checkNewVersionResponse xmlns=""http://tempuri.org/""><checkNewVersionResult>" &
                "<string>" & premium & "</string><string>" & free & "</string>" &
                "</checkNewVersionResult></checkNewVersionResponse></soap:Body></soap:Envelope>"
            Dim bytes = Encoding.UTF8.GetBytes(body)
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Private Function Lookup(newest As Dictionary(Of String, String), key As String) As String
        Return If(newest.ContainsKey(key), newest(key), "")
    End Function

    ' The given version string when it is newer than the caller's major.minor, else "".
    Private Function NewerThan(given As String, caller As Version) As String
        If given = "" Then Return ""
        Dim v = New Version(given)
        Return If(New Version(v.Major, v.Minor) > caller, given, "")
    End Function

End Module
