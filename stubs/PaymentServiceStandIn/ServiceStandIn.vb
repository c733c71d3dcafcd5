' Stand-in for the payment and template service (PaymentServices.asmx and TemplateServices.asmx) that
' the library's proxies call. It is not that service: it keeps all it is told in memory, approves
' nothing and takes no payment. It lets the library's code run against something on this machine.
Namespace Stubs

    ''' <summary>
    ''' Serves SOAP 1.1 posts on an HttpListener prefix. The SOAPAction header names the operation,
    ''' which runs as the public method of that name on the operations of the .asmx posted to: its one
    ''' parameter is the library's request class, its result the library's reply class.
    ''' </summary>
    Public Class ServiceStandIn
        Friend Const ApiNamespace As String = "Eltelix.AppFx.WebService.API.1"
        Private Const SoapNamespace As String = "http://schemas.xmlsoap.org/soap/envelope/"
        Private Const GSLBHEADERKEY As String = "GSLBSiteInfo"
        Private Const PROXYVERSIONHEADERKEY As String = "BBSPProxyVersion"

        Private ReadOnly _listener As New HttpListener()
        Private ReadOnly _site As String
        Private ReadOnly _services As New Dictionary(Of String, Operations)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Where the line for each request goes.
        ''' </summary>
        Public Property Log As TextWriter = Console.Out

        ''' <summary>
        ''' prefix ends with "/", e.g. http://127.0.0.1:8080/TelteTixService/additional_services/.
        ''' site, when not empty, is sent as GSLBSiteInfo on replies to requests that carry none.
        ''' </summary>
        Public Sub New(ByVal prefix As String, ByVal site As String)
            _listener.Prefixes.Add(prefix)
            _site = site
            _services("PaymentServices.asmx") = New PaymentOperations(prefix)
            _services("TemplateServices.asmx") = New TemplateOperations(prefix)
        End Sub

        Public Sub Start()
            _listener.Start()
            Dim listening As New Thread(AddressOf Listen) With {.IsBackground = True}
            listening.Start()
        End Sub

        Public Sub [Stop]()
            _listener.Close()
        End Sub

        ' Requests are served one at a time, so the operations need no locks.
        Private Sub Listen()
            Do
                Dim context As HttpListenerContext
                Try
                    context = _listener.GetContext()
                Catch ex As Exception When Not _listener.IsListening
                    Return
                End Try
                Try
                    Serve(context)
                Catch ex As Exception
                    Log.WriteLine("{0}: {1}", context.Request.Url.AbsolutePath, ex.Message)
                    context.Response.Abort()
                End Try
            Loop
        End Sub

        Private Sub Serve(ByVal context As HttpListenerContext)
            Dim request As HttpListenerRequest = context.Request
            Dim action As String = If(request.Headers("SOAPAction"), "").Trim(""""c)
            Dim op As String = action.Substring(action.LastIndexOf("/"c) + 1)
            Dim site As String = request.Headers(GSLBHEADERKEY)
            Log.WriteLine("{0} {1} GSLBSiteInfo={2} BBSPProxyVersion={3}", request.Url.AbsolutePath, op, site, request.Headers(PROXYVERSIONHEADERKEY))
            If String.IsNullOrEmpty(site) Then site = _site
            If Not String.IsNullOrEmpty(site) Then context.Response.Headers(GSLBHEADERKEY) = site

            Dim service As Operations = Nothing
            If request.HttpMethod <> "POST" OrElse Not _services.TryGetValue(Path.GetFileName(request.Url.AbsolutePath), service) Then
                context.Response.StatusCode = 404
                context.Response.Close()
                Return
            End If

            Dim body As XmlElement = Nothing
            Dim reply As Object = Nothing
            Dim fault As StandInFault = Nothing
            Try
                Dim envelope As New XmlDocument()
                envelope.Load(request.InputStream)
                body = envelope.SelectSingleNode("/*[local-name()='Envelope']/*[local-name()='Body']/*")
                Dim method As MethodInfo = service.GetType().GetMethod(op, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If method Is Nothing Then Throw service.Fault("InvalidRequest", "Unknown operation: " & op)
                Dim root As New XmlRootAttribute(op & "Request") With {.Namespace = ApiNamespace}
                Dim serializer As New XmlSerializer(method.GetParameters()(0).ParameterType, root)
                reply = method.Invoke(service, New Object() {serializer.Deserialize(New XmlNodeReader(body))})
            Catch ex As Exception
                If TypeOf ex Is TargetInvocationException Then ex = ex.InnerException
                fault = If(TryCast(ex, StandInFault), service.Fault("InvalidRequest", ex.Message))
                fault.Header.Name = op
                fault.Header.RootRequestName = If(body Is Nothing, Nothing, body.LocalName)
            End Try
            Write(context.Response, op & "Reply", reply, fault)
        End Sub

        Private Shared Sub Write(ByVal response As HttpListenerResponse, ByVal replyName As String, ByVal reply As Object, ByVal fault As StandInFault)
            response.ContentType = "text/xml; charset=utf-8"
            If fault IsNot Nothing Then response.StatusCode = 500
            Using writer As XmlWriter = XmlWriter.Create(response.OutputStream, New XmlWriterSettings With {.Encoding = New System.Text.UTF8Encoding(False)})
                writer.WriteStartElement("soap", "Envelope", SoapNamespace)
                If fault Is Nothing Then
                    writer.WriteStartElement("Body", SoapNamespace)
                    Dim serializer As New XmlSerializer(reply.GetType(), New XmlRootAttribute(replyName) With {.Namespace = ApiNamespace})
                    serializer.Serialize(writer, reply)
                Else
                    writer.WriteStartElement("Header", SoapNamespace)
                    Dim serializer As New XmlSerializer(fault.Header.GetType())
                    serializer.Serialize(writer, fault.Header)
                    writer.WriteEndElement()
                    writer.WriteStartElement("Body", SoapNamespace)
                    writer.WriteStartElement("Fault", SoapNamespace)
                    writer.WriteElementString("faultcode", "soap:Server")
                    writer.WriteElementString("faultstring", fault.Message)
                    writer.WriteEndElement()
                End If
                writer.WriteEndElement()
                writer.WriteEndElement()
            End Using
            response.Close()
        End Sub
    End Class

    ''' <summary>
    ''' The operations of one .asmx: each public method is an operation of the same name.
    ''' </summary>
    Public MustInherit Class Operations
        ''' <summary>
        ''' The stand-in's prefix, under which its payment and preview pages would stand.
        ''' </summary>
        Protected ReadOnly Prefix As String

        Protected Sub New(ByVal prefix As String)
            Me.Prefix = prefix
        End Sub

        ''' <summary>
        ''' A fault whose ResponseErrorHeader, of this service's proxy, carries the ServiceErrorCode
        ''' named by code.
        ''' </summary>
        Friend MustOverride Function Fault(ByVal code As String, ByVal text As String) As StandInFault
    End Class

    ''' <summary>
    ''' Thrown by an operation to answer with a SOAP fault and this ResponseErrorHeader.
    ''' </summary>
    Public Class StandInFault
        Inherits Exception

        Public ReadOnly Header As Object

        Public Sub New(ByVal header As Object)
            MyBase.New(header.ErrorText)
            Me.Header = header
        End Sub
    End Class

End Namespace
