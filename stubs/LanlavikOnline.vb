' Stand-in for the two LANLAVIK Online SOAP web services that ZendaVia and Kolibri call and that
' can't be had here: LicenceService17.asmx (workstation licensing) and PartnerService17.asmx
' (version lists and downloads), both on 127.0.0.1 at the port given as first argument.
' The licence side refuses every licence and every file of its download area. The partner side
' answers from the XML files of its data folder (second argument, default: data beside this
' program), named <kind>_<language>_<version>.xml with kind BKP or eBKP<classificationID>.
Imports System.IO
Imports System.Net
Imports System.Xml

Module LanlavikOnline

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const LicenceNs As String = "http://tempuri.org/"
    Private Const PartnerNs As String = "http://www.crbnet.ch/crbox_partner"

    Private DataDir As String

    Sub Main(args As String())
        Dim port As String = If(args.Length > 0, args(0), "8731")
        DataDir = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("listening on http://127.0.0.1:" & port & "/, data: " & DataDir)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(context As HttpListenerContext)
        If context.Request.HttpMethod <> "POST" Then
            ' Files of the licence download area are for licensed callers only.
            context.Response.StatusCode = 403
            Return
        End If
        Dim doc As New XmlDocument
        doc.Load(context.Request.InputStream)
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("soap", SoapNs)
        Dim request As XmlElement = CType(doc.SelectSingleNode("/soap:Envelope/soap:Body/*", ns), XmlElement)
        Dim service As String = Path.GetFileName(context.Request.Url.AbsolutePath)
        Dim body As String
        Try
            If service = "LicenceService17.asmx" Then
                body = Respond(request.LocalName, LicenceNs, Licence(request))
            ElseIf service = "PartnerService17.asmx" Then
                body = Respond(request.LocalName, PartnerNs, Partner(request))
            Else
                Throw New ArgumentException("no service " & service)
            End If
        Catch ex As Exception
            context.Response.StatusCode = 500
            body = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>" &
                   System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
        End Try
        Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(
            "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs &
            """><soap:Body>" & body & "</soap:Body></soap:Envelope>")
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Function Respond(operation As String, ns As String, content As String) As String
        Return "<" & operation & "Response xmlns=""" & ns & """>" & content & "</" & operation & "Response>"
    End Function

    Private Function Param(request As XmlElement, name As String) As String
        Dim node As XmlNode = request.Item(name, request.NamespaceURI)
        Return If(node Is Nothing, Nothing, node.InnerText)
    End Function

    Private Function Licence(request As XmlElement) As String
        Select Case request.LocalName
            Case "getLicenceUnlockInfo"
                ' 100: unknown customer or licence number. No LUI or signature is ever issued.
                Return "<getLicenceUnlockInfoResult>100</getLicenceUnlockInfoResult>"
            Case "unSubscribeWorkStation"
                Throw New InvalidOperationException("workstation " & Param(request, "workstationID") & " is not subscribed")
            Case Else
                Throw New ArgumentException("no operation " & request.LocalName)
        End Select
    End Function

    Private Function Partner(request As XmlElement) As String
        Dim language As String = Param(request, "language")
        Select Case request.LocalName
            Case "loginWithLicenceUnlockInfo"
                Dim complete As Boolean = Not String.IsNullOrEmpty(Param(request, "lui")) AndAlso
                                          Not String.IsNullOrEmpty(Param(request, "signature"))
                Return "<loginWithLicenceUnlockInfoResult>" & If(complete, "0", "1") & "</loginWithLicenceUnlockInfoResult>"
            Case "logout"
                Return ""
            Case "getBKPVersions"
                Return Versions(request.LocalName, "BKP", language)
            Case "getEBKPVersions"
                Return Versions(request.LocalName, "eBKP" & Param(request, "classificationID"), language)
            Case "downloadBKP"
                Return Download(request.LocalName, "BKP", language, Param(request, "version"))
            Case "downloadEBKP"
                Return Download(request.LocalName, "eBKP" & Param(request, "classificationID"), language, Param(request, "version"))
            Case Else
                Throw New ArgumentException("no operation " & request.LocalName)
        End Select
    End Function

    Private Function Versions(operation As String, kind As String, language As String) As String
        Dim found As New List(Of Integer)
        For Each file As String In Directory.GetFiles(DataDir, kind & "_" & language & "_*.xml")
            Dim name As String = Path.GetFileNameWithoutExtension(file)
            found.Add(CInt(name.Substring(name.LastIndexOf("_"c) + 1)))
        Next
        found.Sort()
        Return "<" & operation & "Result>" & String.Concat(found.Select(Function(v) "<int>" & v & "</int>")) &
               "</" & operation & "Result>"
    End Function

    Private Function Download(operation As String, kind As String, language As String, version As String) As String
        Dim file As String = Path.Combine(DataDir, kind & "_" & language & "_" & version & ".xml")
        If Not IO.File.Exists(file) Then
            Throw New ArgumentException("no " & kind & " version " & version & " in " & language)
        End If
        Dim data As New XmlDocument
        data.Load(file)
        Return "<" & operation & "Result>" & data.DocumentElement.InnerXml & "</" & operation & "Result>"
    End Function

End Module
