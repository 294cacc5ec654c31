' Stand-in for the maker's licence and version web service, which cannot be reached here. It
' answers the seven operations of src/com/galriro/www/WebServices.vb (SOAP 1.1,
' document/literal, wrapped) on 127.0.0.1 under /webservices/webservices.asmx. Like any
' stand-in for a licence server it refuses every licence; VersionCheck answers from
' versions.txt beside the program. Start it with the port as its only argument.
Module WebServicesStub
    Private Const ServiceNamespace As String = "http://www.galriro.com/webservices"
    Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Sub Main(ByVal args() As String)
        Dim address As String = "http://127.0.0.1:" & args(0) & "/webservices/webservices.asmx"
        Dim listener As New HttpListener()
        listener.Prefixes.Add(address & "/")
        listener.Start()
        Console.WriteLine("Listening on " & address)
        Do
            Answer(listener.GetContext())
        Loop
    End Sub

    ''' <summary>
    ''' Picks the operation from the SOAPAction header, reads its parameters from the body and
    ''' writes the response envelope. A request it cannot read gets a SOAP fault with status 500.
    ''' </summary>
    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim body As String
        Try
            Dim operation As String = context.Request.Headers("SOAPAction").Trim(""""c)
            operation = operation.Substring(operation.LastIndexOf("/"c) + 1)
            Dim request As New XmlDocument()
            request.Load(context.Request.InputStream)
            Dim names As New XmlNamespaceManager(request.NameTable)
            names.AddNamespace("soap", SoapNamespace)
            names.AddNamespace("ws", ServiceNamespace)
            Dim operationCall As XmlNode = request.SelectSingleNode("/soap:Envelope/soap:Body/ws:" & operation, names)
            If operationCall Is Nothing Then
                Throw New InvalidDataException("The body holds no " & operation & " element.")
            End If

            Dim parameters As New List(Of String)
            For Each parameter As XmlNode In operationCall.SelectNodes(".//*[not(*)]")
                parameters.Add(parameter.LocalName & "=" & parameter.InnerText)
            Next
            Console.WriteLine(operation & " " & String.Join(" ", parameters.ToArray()))

            body = "<" & operation & "Response xmlns=""" & ServiceNamespace & """>" & _
                Result(operation, operationCall) & "</" & operation & "Response>"
            context.Response.StatusCode = 200
        Catch ex As Exception
            Console.WriteLine("Fault: " & ex.Message)
            body = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>" & _
                Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
            context.Response.StatusCode = 500
        End Try

        Dim envelope As Byte() = Text.Encoding.UTF8.GetBytes( _
            "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNamespace & """><soap:Body>" & _
            body & "</soap:Body></soap:Envelope>")
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = envelope.Length
        context.Response.OutputStream.Write(envelope, 0, envelope.Length)
        context.Response.Close()
    End Sub

    ''' <summary>
    ''' The OperationResult element for one call, or nothing for a product that versions.txt lacks.
    ''' </summary>
    Private Function Result(ByVal operation As String, ByVal operationCall As XmlNode) As String
        Dim value As String
        Select Case operation
            Case "CheckKey", "KeyCheckV3"
                value = "0"
            Case "ActivateLicenseV3", "ActivateLicenseConfirmV3", "DeActivateLicenseV3"
                value = Message(False, "The key " & Parameter(operationCall, "KeyName") & _
                    " is not licensed for the computer " & Parameter(operationCall, "ComputerName") & ".")
            Case "ConnectionTestV3"
                value = Message(True, "The connection works.")
            Case "VersionCheck"
                value = Version(Parameter(operationCall, "ProductID"))
                If value Is Nothing Then Return ""
            Case Else
                Throw New InvalidDataException("Unknown operation: " & operation)
        End Select
        Return "<" & operation & "Result>" & value & "</" & operation & "Result>"
    End Function

    Private Function Parameter(ByVal operationCall As XmlNode, ByVal name As String) As String
        Dim node As XmlNode = operationCall.SelectSingleNode(".//*[local-name()='" & name & "']")
        If node Is Nothing Then Return ""
        Return node.InnerText
    End Function

    Private Function Message(ByVal succeeded As Boolean, ByVal text As String) As String
        Return "<Succeeded>" & succeeded.ToString().ToLowerInvariant() & "</Succeeded><Message>" & _
            Security.SecurityElement.Escape(text) & "</Message><ExpDateBin>0</ExpDateBin>"
    End Function

    Private Function Version(ByVal productID As String) As String
        Dim elements() As String = {"ProductID", "VersionString", "ProductPageURL", "DownloadURL", "ClickOnceURL", "UpdateInfo"}
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "versions.txt"))
            Dim fields() As String = line.Split(ControlChars.Tab)
            If Not line.StartsWith("#") AndAlso fields(0) = productID Then
                Dim value As String = ""
                For i As Integer = 1 To elements.Length - 1
                    value &= "<" & elements(i) & ">" & Security.SecurityElement.Escape(fields(i)) & "</" & elements(i) & ">"
                Next
                Return value
            End If
        Next
        Return Nothing
    End Function
End Module
