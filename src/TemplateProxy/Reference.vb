' Client for a SOAP web service that manages templates, with seven operations: create, delete, get
' information, get an information list, publish, rename and update. Each operation can be called
' three ways: blocking, Begin/End with an IAsyncResult, or Async with a Completed event. Every
' outgoing request passes through GetWebRequest, which adds a proxy-version header and, if one is
' held, a site-info header. Every response passes through one of the GetWebResponse overrides,
' which store that response's site-info header so the next request sends it back. This makes the
' GslbHeader value instance state shared by all operations, and each reply also fills
' ResponseErrorHeaderValue from a SOAP header.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace TemplateProxy
    
    ''' <summary>
    ''' The binding namespace here is the prefix of every SOAP action string below. XmlInclude lets
    ''' the serializer write ServiceRequest when it appears where a base or object type is declared
    ''' in a message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Eltelix Secure Payment TemplatesSoap", [Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceRequest))>  _
    Public Class EltelixSecurePaymentTemplates
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts as Nothing, so the first request from a new instance carries no site-info header
        ''' unless the caller sets GslbHeader first.
        ''' </summary>
        Private _gslbHeader As String = Nothing
        ''' <summary>
        ''' The same header name is read from responses and written to requests, so the client
        ''' echoes back whatever site value the server last returned.
        ''' </summary>
        Private Const GSLBHEADERKEY As String = "GSLBSiteInfo"
        ''' <summary>
        ''' Header name for the proxy assembly version, which is sent with every request.
        ''' </summary>
        Private Const PROXYVERSIONHEADERKEY As String = "BBSPProxyVersion"
        
        ''' <summary>
        ''' The framework fills this public field from the reply's SOAP header because each
        ''' operation's SoapHeaderAttribute names it by the string "ResponseErrorHeaderValue".
        ''' Renaming the field without changing those strings breaks that link.
        ''' </summary>
        Public ResponseErrorHeaderValue As ResponseErrorHeader
        
        ''' <summary>
        ''' Each of these callback fields is created on the first event-based call of its operation
        ''' and reused for later calls.
        ''' </summary>
        Private CreateTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTemplateInformationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTemplateInformationListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PublishTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RenameTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTemplateOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lets the caller seed or inspect the site value; any assignment lasts only until the next
        ''' response arrives, because TakeGslbHeader overwrites it every time.
        ''' </summary>
        Public Property GslbHeader() As String
            Get
                Return _gslbHeader
            End Get
            Set(ByVal value As String)
                _gslbHeader = Value
            End Set
        End Property
        
        ''' <summary>
        ''' Builds the request through the base class, then adds headers to it. The same object is
        ''' returned, so header changes made through httpRequest apply to the request that is sent.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim webRequest As System.Net.WebRequest = MyBase.GetWebRequest(uri)
            Dim httpRequest As System.Net.HttpWebRequest = TryCast(webRequest, System.Net.HttpWebRequest)
            ' Len returns 0 for both Nothing and an empty string, so both the initial state and
            ' the state after a response without the header skip adding it.
            If Len(_gslbHeader) > 0 Then
                httpRequest.Headers.Add(GSLBHEADERKEY, _gslbHeader)
            End If  
            ' WebHeaderCollection.Add appends a comma-joined second value when the name is already
            ' present, so removing the header first keeps exactly one version value.
            httpRequest.Headers.Remove(PROXYVERSIONHEADERKEY)
            httpRequest.Headers.Add(PROXYVERSIONHEADERKEY, GetVersion())  
            Return webRequest
        End Function 
        
        ''' <summary>
        ''' Blocking calls receive their response here; the response is returned unchanged once its
        ''' site header has been recorded.
        ''' </summary>
        Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
            Return TakeGslbHeader(MyBase.GetWebResponse(request))
        End Function

        ''' <summary>
        ''' Begin/End and event-based calls get their response through this form, so the site header
        ''' is captured here too.
        ''' </summary>
        Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest, ByVal result As System.IAsyncResult) As System.Net.WebResponse
            Return TakeGslbHeader(MyBase.GetWebResponse(request, result))
        End Function

        ''' <summary>
        ''' Overwrites the stored site value on every response. For example, a reply carrying
        ''' "siteB" makes the next request send "siteB", and a later reply without the header sets
        ''' it to empty, so the request after that sends no site header.
        ''' </summary>
        Private Function TakeGslbHeader(ByVal webResponse As System.Net.WebResponse) As System.Net.WebResponse
            Dim siteInfo As String = webResponse.Headers(GSLBHEADERKEY)
            ' Both a missing header and an empty one give a length of 0, so both clear the stored
            ' value rather than keeping the old one.
            If Len(siteInfo) > 0 Then
                _gslbHeader = siteInfo
            Else  
                _gslbHeader = String.Empty
            End If  
            Return webResponse
        End Function  
        
        Private Function GetVersion() As String
            ' Reads the version of the executing assembly, which is the assembly holding this
            ' proxy, not the calling application.
            Dim assemblyVersion As System.Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            Return assemblyVersion.Major & "." & assemblyVersion.Minor & "." & assemblyVersion.Build & "." & assemblyVersion.Revision
        End Function  
        
        ''' <summary>
        ''' Sets a default endpoint; the caller can assign Url before the first call to point the
        ''' same client elsewhere.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "https://payments.example/TelteTixService/additional_services/TemplateServices.asmx"
        End Sub
        
        ''' <summary>
        ''' These events fire only for calls started through the Async overloads. The framework runs
        ''' the completion callback through the synchronization context that was current when the
        ''' Async call began.
        ''' </summary>
        Public Event CreateTemplateCompleted As CreateTemplateCompletedEventHandler
        
        Public Event DeleteTemplateCompleted As DeleteTemplateCompletedEventHandler
        
        Public Event GetTemplateInformationCompleted As GetTemplateInformationCompletedEventHandler
        
        Public Event GetTemplateInformationListCompleted As GetTemplateInformationListCompletedEventHandler
        
        Public Event PublishTemplateCompleted As PublishTemplateCompletedEventHandler
        
        Public Event RenameTemplateCompleted As RenameTemplateCompletedEventHandler
        
        Public Event UpdateTemplateCompleted As UpdateTemplateCompletedEventHandler
        
        ''' <summary>
        ''' Literal use with the Bare parameter style makes the request object itself the whole SOAP
        ''' body element. The Out header direction means ResponseErrorHeaderValue is only read from
        ''' replies and never sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/CreateTemplate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateTemplate(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal CreateTemplateRequest As CreateTemplateRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateTemplateReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> CreateTemplateReply
            ' Invoke finds the SOAP metadata by the method name given as a string, so that string
            ' must match this method's name. Its result array holds the return value first, which
            ' is the reply object.
            Dim results() As Object = Me.Invoke("CreateTemplate", New Object() {CreateTemplateRequest})
            Return CType(results(0),CreateTemplateReply)
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking; the caller must pass the returned IAsyncResult to
        ''' EndCreateTemplate to get the reply.
        ''' </summary>
        Public Function BeginCreateTemplate(ByVal CreateTemplateRequest As CreateTemplateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateTemplate", New Object() {CreateTemplateRequest}, callback, asyncState)
        End Function
        
        Public Function EndCreateTemplate(ByVal asyncResult As System.IAsyncResult) As CreateTemplateReply
            ' EndInvoke waits if the call has not finished yet, and it rethrows any failure,
            ' including SOAP faults, at this point rather than at Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CreateTemplateReply)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the call has no token the caller could later give to
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub CreateTemplateAsync(ByVal CreateTemplateRequest As CreateTemplateRequest)
            Me.CreateTemplateAsync(CreateTemplateRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreateTemplateAsync(ByVal CreateTemplateRequest As CreateTemplateRequest, ByVal userState As Object)
            ' The callback is built only once; later calls reuse the same delegate instead of
            ' creating a new one each time.
            If (Me.CreateTemplateOperationCompleted Is Nothing) Then
                Me.CreateTemplateOperationCompleted = AddressOf Me.OnCreateTemplateOperationCompleted
            End If
            ' The userState is passed back in the completed event and is also the key CancelAsync
            ' uses to find this call.
            Me.InvokeAsync("CreateTemplate", New Object() {CreateTemplateRequest}, Me.CreateTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateTemplateOperationCompleted(ByVal arg As Object)
            ' CreateTemplateCompletedEvent is the backing field Visual Basic creates for the
            ' event. With no handler attached, the reply and any error are dropped without notice.
            If (Not (Me.CreateTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies the results, error, cancelled flag and userState from the framework's
                ' arguments into operation-specific arguments, so handlers receive a type tied to
                ' this operation.
                RaiseEvent CreateTemplateCompleted(Me, New CreateTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/DeleteTemplate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteTemplate(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal DeleteTemplateRequest As DeleteTemplateRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteTemplateReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> DeleteTemplateReply
            ' As with CreateTemplate, the string must match the method name for Invoke to find the
            ' attributes that define the SOAP action and message shape.
            Dim results() As Object = Me.Invoke("DeleteTemplate", New Object() {DeleteTemplateRequest})
            Return CType(results(0),DeleteTemplateReply)
        End Function
        
        Public Function BeginDeleteTemplate(ByVal DeleteTemplateRequest As DeleteTemplateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback given here runs when the call finishes; it receives the IAsyncResult to
            ' pass to EndDeleteTemplate along with asyncState.
            Return Me.BeginInvoke("DeleteTemplate", New Object() {DeleteTemplateRequest}, callback, asyncState)
        End Function
        
        Public Function EndDeleteTemplate(ByVal asyncResult As System.IAsyncResult) As DeleteTemplateReply
            ' Any failure during the call is raised here, so callers of the Begin/End form must
            ' handle exceptions around the End call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DeleteTemplateReply)
        End Function
        
        Public Overloads Sub DeleteTemplateAsync(ByVal DeleteTemplateRequest As DeleteTemplateRequest)
            Me.DeleteTemplateAsync(DeleteTemplateRequest, Nothing)
        End Sub
        
        Public Overloads Sub DeleteTemplateAsync(ByVal DeleteTemplateRequest As DeleteTemplateRequest, ByVal userState As Object)
            ' Same lazy, one-time delegate setup as the other Async methods, here bound to the
            ' delete completion handler.
            If (Me.DeleteTemplateOperationCompleted Is Nothing) Then
                Me.DeleteTemplateOperationCompleted = AddressOf Me.OnDeleteTemplateOperationCompleted
            End If
            Me.InvokeAsync("DeleteTemplate", New Object() {DeleteTemplateRequest}, Me.DeleteTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTemplateOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the arguments are never cast or wrapped, so a failed delete
            ' started this way goes unreported.
            If (Not (Me.DeleteTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteTemplateCompleted(Me, New DeleteTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/GetTemplateInformation", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTemplateInformation(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal GetTemplateInformationRequest As GetTemplateInformationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTemplateInformationReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> GetTemplateInformationReply
            ' Reply extraction works the same way as for the other operations: element 0 of the
            ' result array, cast to the operation's reply type.
            Dim results() As Object = Me.Invoke("GetTemplateInformation", New Object() {GetTemplateInformationRequest})
            Return CType(results(0),GetTemplateInformationReply)
        End Function
        
        Public Function BeginGetTemplateInformation(ByVal GetTemplateInformationRequest As GetTemplateInformationRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTemplateInformation", New Object() {GetTemplateInformationRequest}, callback, asyncState)
        End Function
        
        Public Function EndGetTemplateInformation(ByVal asyncResult As System.IAsyncResult) As GetTemplateInformationReply
            ' The cast uses CType; if the framework returned something other than this reply type,
            ' it would throw InvalidCastException here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GetTemplateInformationReply)
        End Function
        
        Public Overloads Sub GetTemplateInformationAsync(ByVal GetTemplateInformationRequest As GetTemplateInformationRequest)
            Me.GetTemplateInformationAsync(GetTemplateInformationRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetTemplateInformationAsync(ByVal GetTemplateInformationRequest As GetTemplateInformationRequest, ByVal userState As Object)
            ' The delegate is stored in a field, so every GetTemplateInformationAsync call on this
            ' instance reports through the same handler.
            If (Me.GetTemplateInformationOperationCompleted Is Nothing) Then
                Me.GetTemplateInformationOperationCompleted = AddressOf Me.OnGetTemplateInformationOperationCompleted
            End If
            Me.InvokeAsync("GetTemplateInformation", New Object() {GetTemplateInformationRequest}, Me.GetTemplateInformationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTemplateInformationOperationCompleted(ByVal arg As Object)
            ' Completion of a GetTemplateInformationAsync call raises
            ' GetTemplateInformationCompleted only when at least one handler is attached.
            If (Not (Me.GetTemplateInformationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTemplateInformationCompleted(Me, New GetTemplateInformationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' These attributes are listed in a different order from the other operations, which has no
        ''' effect; the action string and header binding work the same way.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/GetTemplateInformationList", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function GetTemplateInformationList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal GetTemplateInformationListRequest As GetTemplateInformationListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTemplateInformationListReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> GetTemplateInformationListReply
            ' Like every other operation, this call also goes through GetWebRequest and
            ' GetWebResponse, so it sends and refreshes the shared site value.
            Dim results() As Object = Me.Invoke("GetTemplateInformationList", New Object() {GetTemplateInformationListRequest})
            Return CType(results(0),GetTemplateInformationListReply)
        End Function
        
        Public Function BeginGetTemplateInformationList(ByVal GetTemplateInformationListRequest As GetTemplateInformationListRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin/End overload of GetWebResponse captures the site header for this path, so
            ' the async form refreshes GslbHeader just as the blocking one does.
            Return Me.BeginInvoke("GetTemplateInformationList", New Object() {GetTemplateInformationListRequest}, callback, asyncState)
        End Function
        
        Public Function EndGetTemplateInformationList(ByVal asyncResult As System.IAsyncResult) As GetTemplateInformationListReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GetTemplateInformationListReply)
        End Function
        
        Public Overloads Sub GetTemplateInformationListAsync(ByVal GetTemplateInformationListRequest As GetTemplateInformationListRequest)
            Me.GetTemplateInformationListAsync(GetTemplateInformationListRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetTemplateInformationListAsync(ByVal GetTemplateInformationListRequest As GetTemplateInformationListRequest, ByVal userState As Object)
            ' Lazy setup of the list-operation callback, following the same pattern as the other
            ' operations.
            If (Me.GetTemplateInformationListOperationCompleted Is Nothing) Then
                Me.GetTemplateInformationListOperationCompleted = AddressOf Me.OnGetTemplateInformationListOperationCompleted
            End If
            Me.InvokeAsync("GetTemplateInformationList", New Object() {GetTemplateInformationListRequest}, Me.GetTemplateInformationListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTemplateInformationListOperationCompleted(ByVal arg As Object)
            ' The completed event for the list call carries the same four values as the other
            ' operations, wrapped in a list-specific argument type.
            If (Not (Me.GetTemplateInformationListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTemplateInformationListCompleted(Me, New GetTemplateInformationListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/PublishTemplate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function PublishTemplate(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal PublishTemplateRequest As PublishTemplateRequest) As <System.Xml.Serialization.XmlElementAttribute("PublishTemplateReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> PublishTemplateReply
            ' Publishing follows the same blocking request-and-reply path;
            ' ResponseErrorHeaderValue is replaced from this reply's header.
            Dim results() As Object = Me.Invoke("PublishTemplate", New Object() {PublishTemplateRequest})
            Return CType(results(0),PublishTemplateReply)
        End Function
        
        Public Function BeginPublishTemplate(ByVal PublishTemplateRequest As PublishTemplateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginPublishTemplate returns at once; the reply and any error are available only
            ' through EndPublishTemplate.
            Return Me.BeginInvoke("PublishTemplate", New Object() {PublishTemplateRequest}, callback, asyncState)
        End Function
        
        Public Function EndPublishTemplate(ByVal asyncResult As System.IAsyncResult) As PublishTemplateReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PublishTemplateReply)
        End Function
        
        Public Overloads Sub PublishTemplateAsync(ByVal PublishTemplateRequest As PublishTemplateRequest)
            Me.PublishTemplateAsync(PublishTemplateRequest, Nothing)
        End Sub
        
        Public Overloads Sub PublishTemplateAsync(ByVal PublishTemplateRequest As PublishTemplateRequest, ByVal userState As Object)
            ' The publish callback is created on the first PublishTemplateAsync call on this
            ' instance and kept for the rest of its lifetime.
            If (Me.PublishTemplateOperationCompleted Is Nothing) Then
                Me.PublishTemplateOperationCompleted = AddressOf Me.OnPublishTemplateOperationCompleted
            End If
            Me.InvokeAsync("PublishTemplate", New Object() {PublishTemplateRequest}, Me.PublishTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnPublishTemplateOperationCompleted(ByVal arg As Object)
            ' The publish completion handler only forwards results; it does not touch GslbHeader,
            ' which was already updated when the response was read.
            If (Not (Me.PublishTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PublishTemplateCompleted(Me, New PublishTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/RenameTemplate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function RenameTemplate(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal RenameTemplateRequest As RenameTemplateRequest) As <System.Xml.Serialization.XmlElementAttribute("RenameTemplateReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> RenameTemplateReply
            ' RenameTemplate wraps its single request object in an array, since the Bare parameter
            ' style sends it as the only body element.
            Dim results() As Object = Me.Invoke("RenameTemplate", New Object() {RenameTemplateRequest})
            Return CType(results(0),RenameTemplateReply)
        End Function
        
        Public Function BeginRenameTemplate(ByVal RenameTemplateRequest As RenameTemplateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The rename request travels through the same header-adding path as the blocking call
            ' before it is sent.
            Return Me.BeginInvoke("RenameTemplate", New Object() {RenameTemplateRequest}, callback, asyncState)
        End Function
        
        Public Function EndRenameTemplate(ByVal asyncResult As System.IAsyncResult) As RenameTemplateReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),RenameTemplateReply)
        End Function
        
        Public Overloads Sub RenameTemplateAsync(ByVal RenameTemplateRequest As RenameTemplateRequest)
            Me.RenameTemplateAsync(RenameTemplateRequest, Nothing)
        End Sub
        
        Public Overloads Sub RenameTemplateAsync(ByVal RenameTemplateRequest As RenameTemplateRequest, ByVal userState As Object)
            ' One delegate per operation is kept, so the rename and update callbacks never share a
            ' field.
            If (Me.RenameTemplateOperationCompleted Is Nothing) Then
                Me.RenameTemplateOperationCompleted = AddressOf Me.OnRenameTemplateOperationCompleted
            End If
            Me.InvokeAsync("RenameTemplate", New Object() {RenameTemplateRequest}, Me.RenameTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnRenameTemplateOperationCompleted(ByVal arg As Object)
            ' The cancelled flag copied into the event arguments is set when CancelAsync was
            ' called with this call's userState.
            If (Not (Me.RenameTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RenameTemplateCompleted(Me, New RenameTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/UpdateTemplate", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function UpdateTemplate(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal UpdateTemplateRequest As UpdateTemplateRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateTemplateReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> UpdateTemplateReply
            ' The update call blocks the calling thread until the reply is read and deserialized.
            Dim results() As Object = Me.Invoke("UpdateTemplate", New Object() {UpdateTemplateRequest})
            Return CType(results(0),UpdateTemplateReply)
        End Function
        
        Public Function BeginUpdateTemplate(ByVal UpdateTemplateRequest As UpdateTemplateRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The state passed to BeginUpdateTemplate is returned through the IAsyncResult so the
            ' callback can match the reply to its request.
            Return Me.BeginInvoke("UpdateTemplate", New Object() {UpdateTemplateRequest}, callback, asyncState)
        End Function
        
        Public Function EndUpdateTemplate(ByVal asyncResult As System.IAsyncResult) As UpdateTemplateReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),UpdateTemplateReply)
        End Function
        
        Public Overloads Sub UpdateTemplateAsync(ByVal UpdateTemplateRequest As UpdateTemplateRequest)
            Me.UpdateTemplateAsync(UpdateTemplateRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateTemplateAsync(ByVal UpdateTemplateRequest As UpdateTemplateRequest, ByVal userState As Object)
            ' Lazy setup of the update callback, the last of the seven operations that follow this
            ' pattern.
            If (Me.UpdateTemplateOperationCompleted Is Nothing) Then
                Me.UpdateTemplateOperationCompleted = AddressOf Me.OnUpdateTemplateOperationCompleted
            End If
            Me.InvokeAsync("UpdateTemplate", New Object() {UpdateTemplateRequest}, Me.UpdateTemplateOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTemplateOperationCompleted(ByVal arg As Object)
            ' The update result reaches callers only through UpdateTemplateCompleted when the call
            ' was started with UpdateTemplateAsync.
            If (Not (Me.UpdateTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateTemplateCompleted(Me, New UpdateTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base method with one of the same signature that just forwards to it.
        ''' It cancels the pending event-based call started with this userState, whose completed
        ''' event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes the SOAP reply header that every operation reads into ResponseErrorHeaderValue.
    ''' The root namespace must match the header element's namespace, or the element is not bound to
    ''' this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1", IsNullable:=false),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Serializable()>  _
    Public Class ResponseErrorHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        Public Name As String
        
        ''' <summary>
        ''' The ServiceErrorCode and DataFormErrorCode types are defined outside this file; their
        ''' values are read exactly as the reply gives them.
        ''' </summary>
        Public ErrorCode As ServiceErrorCode
        
        Public ErrorText As String
        
        Public ExceptionDetails As String
        
        Public RootRequestName As String
        
        Public RequestProcessorName As String
        
        Public DataFormErrorInfo As DataFormErrorInfo
        
        ''' <summary>
        ''' Collects any attributes on the header element that have no matching field, so unknown
        ''' attributes are kept instead of being dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public AnyAttr() As System.Xml.XmlAttribute
    End Class
    
    ''' <summary>
    ''' Appears only nested inside ResponseErrorHeader, so it has an XML type but no root element of
    ''' its own.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.Serializable()>  _
    Public Class DataFormErrorInfo
        
        Public ErrorCode As DataFormErrorCode
        
        Public ErrorMsg As String
        
        Public InvalidFieldID As String
        
        Public InvalidFieldReason As DataFormInvalidFieldReason
        
        ''' <summary>
        ''' Guid is a value type, so InvalidFormID holds Guid.Empty when the element is missing
        ''' rather than Nothing.
        ''' </summary>
        Public InvalidFormID As System.Guid
        
        Public InvalidFieldCollectionFieldID As String
        
        Public InvalidFieldPath As String
        
        ''' <summary>
        ''' Another nested type, filled from XML when the reply includes it and left Nothing
        ''' otherwise.
        ''' </summary>
        Public SQLErrorInfo As SQLErrorInfo
    End Class
End Namespace
