' Acts as an HTTP client for a SOAP payment service. Each remote operation comes in three forms: a
' blocking call, a Begin/End pair and an event-based Async call. All three pass through the base
' protocol class, which serializes the request object as the bare body element, posts it to Url
' and deserializes the reply. Around every exchange, GetWebRequest adds two HTTP headers and the
' GetWebResponse overloads read one header back, so a site value returned by one call is echoed on
' the next call from the same instance. That value lives in _gslbHeader, which every call on the
' instance shares, so it reflects whichever response was processed last; after each operation the
' base class also fills ResponseErrorHeaderValue from the reply's SOAP header.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace ServiceProxy
    
    ''' <summary>
    ''' The binding name and namespace here, together with the SOAP action string on each operation,
    ''' form the wire contract with the service. The XmlInclude entry registers ServiceRequest with
    ''' the XML serializer, so an instance can be written, tagged with its type, where a more
    ''' general type is declared. DebuggerStepThrough makes the debugger step over these members
    ''' instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Eltelix Secure PaymentsSoap", [Namespace]:="Eltelix.AppFx.WebService.API.1"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ServiceRequest))>  _
    Public Class EltelixSecurePayments
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the site value to send with the next request. It starts as Nothing, is overwritten
        ''' by TakeGslbHeader after every response with either the server's value or String.Empty,
        ''' and callers can set it through GslbHeader. Both Nothing and an empty string mean the
        ''' header is left off.
        ''' </summary>
        Private _gslbHeader As String = Nothing
        
        ''' <summary>
        ''' The same header name is read from responses and written to requests, which is what lets
        ''' the server's site value round-trip; changing it for only one direction stops the echo.
        ''' </summary>
        Const GSLBHEADERKEY As String = "GSLBSiteInfo"
        
        ''' <summary>
        ''' Names the header that carries this assembly's version on every request; GetWebRequest
        ''' removes any value already under this name before adding its own, so exactly one value is
        ''' sent.
        ''' </summary>
        Const PROXYVERSIONHEADERKEY As String = "BBSPProxyVersion"
        
        ''' <summary>
        ''' The base class fills this from the reply's SOAP header for every operation whose
        ''' SoapHeaderAttribute names it with Direction Out, which all sixteen operations here do.
        ''' The attributes refer to it by its string name, so it must keep this exact name. It is
        ''' shared by the whole instance, so read it straight after the call it belongs to.
        ''' </summary>
        Public ResponseErrorHeaderValue As ResponseErrorHeader
        
        ''' <summary>
        ''' Each of these sixteen fields caches the delegate handed to InvokeAsync for one
        ''' operation. The matching Async method creates it on first use and reuses it afterwards,
        ''' so the base class always calls back into the matching On...OperationCompleted method.
        ''' </summary>
        Private CancelSmartCardTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ChargeTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPublicKeyOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateCardInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MerchantAccountListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private PingOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CardPresentKioskOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CardPresentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DirectDebitOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MobilePayOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SmartCardOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StoreCardInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StoreDirectDebitAccountInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CardNotPresentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TransactionResponseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateDirectDebitAccountInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Lets a caller read the site value captured from the last response, or seed one before
        ''' the first call, for example by carrying it over from another instance. Assigning Nothing
        ''' or an empty string stops the header being sent until a response supplies a new value.
        ''' </summary>
        Public Property GslbHeader() As String
            Get
                Return _gslbHeader
            End Get
            Set(ByVal value As String)
                _gslbHeader = value
            End Set
        End Property

        ''' <summary>
        ''' The base class calls this once per outgoing call, in all three calling styles, after it
        ''' has built the request for the current Url; the headers added here go out with the SOAP
        ''' envelope.
        ''' </summary>
        Protected Overrides Function GetWebRequest(ByVal uri As System.Uri) As System.Net.WebRequest
            Dim webRequest As System.Net.WebRequest = MyBase.GetWebRequest(uri)

            ' The header lines below expect an HttpWebRequest, which the base class creates for
            ' http and https addresses.
            Dim request As System.Net.HttpWebRequest = TryCast(webRequest, System.Net.HttpWebRequest)

            ' Len treats Nothing as length 0, so an unset value and one cleared to String.Empty by
            ' TakeGslbHeader both skip the header.
            If Len(_gslbHeader) > 0 Then

                request.Headers.Add(GSLBHEADERKEY, _gslbHeader)

            End If
            ' WebHeaderCollection.Add appends to an existing value under the same name, so
            ' removing first keeps a single version value even if the request already carried one.
            request.Headers.Remove(PROXYVERSIONHEADERKEY)
            request.Headers.Add(PROXYVERSIONHEADERKEY, GetVersion())
            Return webRequest
        End Function

        ''' <summary>
        ''' Blocking calls receive their HTTP response through this overload; routing it through
        ''' TakeGslbHeader records the site value before the base class reads the SOAP reply from
        ''' the response.
        ''' </summary>
        Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
            Return TakeGslbHeader(MyBase.GetWebResponse(request))
        End Function

        ''' <summary>
        ''' Begin/End and Async calls get their response through this form, so it reads the
        ''' site-routing header too.
        ''' </summary>
        Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest, ByVal result As System.IAsyncResult) As System.Net.WebResponse
            Return TakeGslbHeader(MyBase.GetWebResponse(request, result))
        End Function

        ''' <summary>
        ''' Copies the site header from a response into _gslbHeader and returns the response
        ''' untouched. The header indexer gives Nothing for an absent header, and Len of Nothing is
        ''' 0, so a response without the header clears the stored value to String.Empty and the next
        ''' request goes out without it. Example: a reply carrying "A" makes the next request send
        ''' "A"; if the following reply lacks the header, the request after that sends none.
        ''' </summary>
        Private Function TakeGslbHeader(ByVal webResponse As System.Net.WebResponse) As System.Net.WebResponse
            Dim siteInfo As String = webResponse.Headers(GSLBHEADERKEY)
            If Len(siteInfo) > 0 Then
                _gslbHeader = siteInfo
            Else
                _gslbHeader = String.Empty
            End If
            Return webResponse
        End Function


        ''' <summary>
        ''' Reads the version of the assembly that contains this class, not that of the calling
        ''' application, and formats all four parts.
        ''' </summary>
        Private Function GetVersion() As String
            Dim assemblyVersion As System.Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
            Return assemblyVersion.Major & "." & assemblyVersion.Minor & "." & assemblyVersion.Build & "." & assemblyVersion.Revision
        End Function

        ''' <summary>
        ''' The base constructor sets the protocol defaults. The address assigned next is only a
        ''' starting point: Url is a public property, and each call uses whatever it holds at that
        ''' moment.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = "https://payments.example/TelteTixService/additional_services/PaymentServices.asmx"
        End Sub
        
        ''' <summary>
        ''' Each of these sixteen events is raised only for calls started with the matching Async
        ''' method, from its On...OperationCompleted handler; blocking calls and Begin/End pairs
        ''' never raise them. The base class posts the completion through the synchronization
        ''' context captured when the Async call was made, so a handler attached on a UI thread runs
        ''' on that thread.
        ''' </summary>
        Public Event CancelSmartCardTransactionCompleted As CancelSmartCardTransactionCompletedEventHandler
        
        Public Event ChargeTransactionCompleted As ChargeTransactionCompletedEventHandler
        
        Public Event GetPublicKeyCompleted As GetPublicKeyCompletedEventHandler
        
        Public Event UpdateCardInfoCompleted As UpdateCardInfoCompletedEventHandler
        
        Public Event MerchantAccountListCompleted As MerchantAccountListCompletedEventHandler
        
        Public Event PingCompleted As PingCompletedEventHandler
        
        Public Event CardPresentKioskCompleted As CardPresentKioskCompletedEventHandler
        
        Public Event CardPresentCompleted As CardPresentCompletedEventHandler
        
        Public Event DirectDebitCompleted As DirectDebitCompletedEventHandler
        
        Public Event MobilePayCompleted As MobilePayCompletedEventHandler
        
        Public Event SmartCardCompleted As SmartCardCompletedEventHandler
        
        Public Event StoreCardInfoCompleted As StoreCardInfoCompletedEventHandler
        
        Public Event StoreDirectDebitAccountInfoCompleted As StoreDirectDebitAccountInfoCompletedEventHandler
        
        Public Event CardNotPresentCompleted As CardNotPresentCompletedEventHandler
        
        Public Event TransactionResponseCompleted As TransactionResponseCompletedEventHandler
        
        Public Event UpdateDirectDebitAccountInfoCompleted As UpdateDirectDebitAccountInfoCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/CancelSmartCardTransaction", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function CancelSmartCardTransaction(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal CancelSmartCardTransactionRequest As CancelSmartCardTransactionRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelSmartCardTransactionReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> CancelSmartCardTransactionReply
            ' Invoke finds this method's SOAP settings by the name string, so the string must
            ' equal the method name. It sends the request as the bare body element, blocks until
            ' the reply arrives and returns the result in slot 0. A SOAP fault from the server is
            ' thrown as a SoapException instead of being returned.
            Dim results() As Object = Me.Invoke("CancelSmartCardTransaction", New Object() {CancelSmartCardTransactionRequest})
            ' The cast relies on the reply element deserializing as
            ' CancelSmartCardTransactionReply, which the name and namespace in the return
            ' XmlElementAttribute select.
            Return CType(results(0),CancelSmartCardTransactionReply)
        End Function
        
        '''<remarks/>
        Public Function BeginCancelSmartCardTransaction(ByVal CancelSmartCardTransactionRequest As CancelSmartCardTransactionRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same exchange without blocking. The reply can only be had by passing the
            ' returned IAsyncResult to EndCancelSmartCardTransaction, and this path raises no
            ' completion event.
            Return Me.BeginInvoke("CancelSmartCardTransaction", New Object() {CancelSmartCardTransactionRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCancelSmartCardTransaction(ByVal asyncResult As System.IAsyncResult) As CancelSmartCardTransactionReply
            ' EndInvoke waits if the call is still running and rethrows any failure it hit, so
            ' errors from a Begin call surface here rather than in
            ' BeginCancelSmartCardTransaction.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CancelSmartCardTransactionReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CancelSmartCardTransactionAsync(ByVal CancelSmartCardTransactionRequest As CancelSmartCardTransactionRequest)
            ' Delegates with Nothing as userState, so the completion arguments carry Nothing in
            ' UserState.
            Me.CancelSmartCardTransactionAsync(CancelSmartCardTransactionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CancelSmartCardTransactionAsync(ByVal CancelSmartCardTransactionRequest As CancelSmartCardTransactionRequest, ByVal userState As Object)
            ' The callback delegate is built once per instance and then reused for every later
            ' CancelSmartCardTransactionAsync call.
            If (Me.CancelSmartCardTransactionOperationCompleted Is Nothing) Then
                Me.CancelSmartCardTransactionOperationCompleted = AddressOf Me.OnCancelSmartCardTransactionOperationCompleted
            End If
            ' InvokeAsync returns at once. When the exchange finishes, the base class calls the
            ' cached delegate with an InvokeCompletedEventArgs that holds the results, any error,
            ' the cancelled flag and userState. The base class rejects a userState already used by
            ' a pending call on this instance, so give each concurrent call its own.
            Me.InvokeAsync("CancelSmartCardTransaction", New Object() {CancelSmartCardTransactionRequest}, Me.CancelSmartCardTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the completion as Object because SendOrPostCallback passes one argument; the cast
        ''' below relies on the base class passing InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnCancelSmartCardTransactionOperationCompleted(ByVal arg As Object)
            ' CancelSmartCardTransactionCompletedEvent is the backing delegate Visual Basic
            ' creates for the event. When no handler is attached, the completion, including any
            ' error, is dropped without notice.
            If (Not (Me.CancelSmartCardTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the raw results array, error, cancelled flag and state into the
                ' event's own argument type, then raises the event with this proxy as sender.
                RaiseEvent CancelSmartCardTransactionCompleted(Me, New CancelSmartCardTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/ChargeTransaction", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function ChargeTransaction(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal ChargeTransactionRequest As ChargeTransactionRequest) As <System.Xml.Serialization.XmlElementAttribute("ChargeTransactionReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> ChargeTransactionReply
            ' The name string lets the base class find this method's SOAP action and its Out
            ' header binding; afterwards ResponseErrorHeaderValue holds whatever error header the
            ' reply carried.
            Dim results() As Object = Me.Invoke("ChargeTransaction", New Object() {ChargeTransactionRequest})
            ' With the Bare parameter style the results array has one element, the deserialized
            ' ChargeTransactionReply.
            Return CType(results(0),ChargeTransactionReply)
        End Function
        
        '''<remarks/>
        Public Function BeginChargeTransaction(ByVal ChargeTransactionRequest As ChargeTransactionRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' If a callback is given, it runs when the exchange completes and is where
            ' EndChargeTransaction is normally called; asyncState comes back as the AsyncState of
            ' the IAsyncResult.
            Return Me.BeginInvoke("ChargeTransaction", New Object() {ChargeTransactionRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndChargeTransaction(ByVal asyncResult As System.IAsyncResult) As ChargeTransactionReply
            ' Must receive the IAsyncResult that BeginChargeTransaction returned on this same
            ' instance; any transport or SOAP error from the call is thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ChargeTransactionReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ChargeTransactionAsync(ByVal ChargeTransactionRequest As ChargeTransactionRequest)
            ' Convenience overload for callers that don't need to tell concurrent
            ' ChargeTransaction calls apart in the completion handler.
            Me.ChargeTransactionAsync(ChargeTransactionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ChargeTransactionAsync(ByVal ChargeTransactionRequest As ChargeTransactionRequest, ByVal userState As Object)
            ' If two threads race past this check, both build a delegate to the same handler, so
            ' the outcome is the same either way.
            If (Me.ChargeTransactionOperationCompleted Is Nothing) Then
                Me.ChargeTransactionOperationCompleted = AddressOf Me.OnChargeTransactionOperationCompleted
            End If
            ' Errors from the exchange are not thrown here; they arrive in the completion
            ' arguments passed to OnChargeTransactionOperationCompleted.
            Me.InvokeAsync("ChargeTransaction", New Object() {ChargeTransactionRequest}, Me.ChargeTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the context captured by ChargeTransactionAsync, after the response headers have
        ''' been read through the asynchronous GetWebResponse overload.
        ''' </summary>
        Private Sub OnChargeTransactionOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to ChargeTransactionCompleted, nothing else reports how an
            ' asynchronous ChargeTransaction call ended.
            If (Not (Me.ChargeTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments carry the error and cancelled flag alongside the results, so a
                ' handler sees failures here instead of as exceptions.
                RaiseEvent ChargeTransactionCompleted(Me, New ChargeTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/GetPublicKey", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPublicKey(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal GetPublicKeyRequest As GetPublicKeyRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPublicKeyReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> GetPublicKeyReply
            ' On this method the two attributes are listed in the reverse order, which has no
            ' effect; Invoke still finds them through the name "GetPublicKey".
            Dim results() As Object = Me.Invoke("GetPublicKey", New Object() {GetPublicKeyRequest})
            ' Returns the deserialized GetPublicKeyReply from slot 0.
            Return CType(results(0),GetPublicKeyReply)
        End Function
        
        '''<remarks/>
        Public Function BeginGetPublicKey(ByVal GetPublicKeyRequest As GetPublicKeyRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Even on this non-blocking path, the site header in the reply still updates
            ' _gslbHeader.
            Return Me.BeginInvoke("GetPublicKey", New Object() {GetPublicKeyRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetPublicKey(ByVal asyncResult As System.IAsyncResult) As GetPublicKeyReply
            ' Give it the IAsyncResult that its own BeginGetPublicKey returned; it blocks until
            ' that call has finished.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GetPublicKeyReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPublicKeyAsync(ByVal GetPublicKeyRequest As GetPublicKeyRequest)
            ' Starts the request with Nothing as userState.
            Me.GetPublicKeyAsync(GetPublicKeyRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPublicKeyAsync(ByVal GetPublicKeyRequest As GetPublicKeyRequest, ByVal userState As Object)
            ' The first GetPublicKeyAsync on this instance creates the callback, and every later
            ' call shares it.
            If (Me.GetPublicKeyOperationCompleted Is Nothing) Then
                Me.GetPublicKeyOperationCompleted = AddressOf Me.OnGetPublicKeyOperationCompleted
            End If
            Me.InvokeAsync("GetPublicKey", New Object() {GetPublicKeyRequest}, Me.GetPublicKeyOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPublicKeyOperationCompleted(ByVal arg As Object)
            ' The handler runs only if GetPublicKeyCompleted has at least one subscriber.
            If (Not (Me.GetPublicKeyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the context captured when GetPublicKeyAsync was called.
                RaiseEvent GetPublicKeyCompleted(Me, New GetPublicKeyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/UpdateCardInfo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateCardInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal UpdateCardInfoRequest As UpdateCardInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateCardInfoReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> UpdateCardInfoReply
            ' Like every blocking operation here, this holds the calling thread for the whole HTTP
            ' exchange, up to the base class Timeout.
            Dim results() As Object = Me.Invoke("UpdateCardInfo", New Object() {UpdateCardInfoRequest})
            ' A reply that fails to deserialize throws before this cast is reached.
            Return CType(results(0),UpdateCardInfoReply)
        End Function
        
        '''<remarks/>
        Public Function BeginUpdateCardInfo(ByVal UpdateCardInfoRequest As UpdateCardInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The HTTP work runs in the background; BeginUpdateCardInfo returns as soon as the
            ' request is under way.
            Return Me.BeginInvoke("UpdateCardInfo", New Object() {UpdateCardInfoRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUpdateCardInfo(ByVal asyncResult As System.IAsyncResult) As UpdateCardInfoReply
            ' Calling this before the operation completes blocks until it does.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),UpdateCardInfoReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateCardInfoAsync(ByVal UpdateCardInfoRequest As UpdateCardInfoRequest)
            Me.UpdateCardInfoAsync(UpdateCardInfoRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateCardInfoAsync(ByVal UpdateCardInfoRequest As UpdateCardInfoRequest, ByVal userState As Object)
            ' The delegate stays cached in UpdateCardInfoOperationCompleted for the life of the
            ' instance.
            If (Me.UpdateCardInfoOperationCompleted Is Nothing) Then
                Me.UpdateCardInfoOperationCompleted = AddressOf Me.OnUpdateCardInfoOperationCompleted
            End If
            ' Each call wraps the request in a new one-element array, the parameter shape the Bare
            ' style expects.
            Me.InvokeAsync("UpdateCardInfo", New Object() {UpdateCardInfoRequest}, Me.UpdateCardInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateCardInfoOperationCompleted(ByVal arg As Object)
            ' Checks the event's backing field, so raising is skipped when nobody listens.
            If (Not (Me.UpdateCardInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive this proxy as sender, so one handler can serve several
                ' instances.
                RaiseEvent UpdateCardInfoCompleted(Me, New UpdateCardInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/MerchantAccountList", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function MerchantAccountList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal MerchantAccountListRequest As MerchantAccountListRequest) As <System.Xml.Serialization.XmlElementAttribute("MerchantAccountListReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> MerchantAccountListReply
            ' Blocking call; the request is written in the service namespace given by the
            ' parameter's XmlElementAttribute.
            Dim results() As Object = Me.Invoke("MerchantAccountList", New Object() {MerchantAccountListRequest})
            Return CType(results(0),MerchantAccountListReply)
        End Function
        
        '''<remarks/>
        Public Function BeginMerchantAccountList(ByVal MerchantAccountListRequest As MerchantAccountListRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns an IAsyncResult that must later go to EndMerchantAccountList to obtain the
            ' reply or the error.
            Return Me.BeginInvoke("MerchantAccountList", New Object() {MerchantAccountListRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMerchantAccountList(ByVal asyncResult As System.IAsyncResult) As MerchantAccountListReply
            ' Rethrows the failure, if any, from the background MerchantAccountList exchange.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),MerchantAccountListReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MerchantAccountListAsync(ByVal MerchantAccountListRequest As MerchantAccountListRequest)
            Me.MerchantAccountListAsync(MerchantAccountListRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MerchantAccountListAsync(ByVal MerchantAccountListRequest As MerchantAccountListRequest, ByVal userState As Object)
            ' Created lazily so that instances that never call MerchantAccountListAsync never
            ' allocate this delegate.
            If (Me.MerchantAccountListOperationCompleted Is Nothing) Then
                Me.MerchantAccountListOperationCompleted = AddressOf Me.OnMerchantAccountListOperationCompleted
            End If
            Me.InvokeAsync("MerchantAccountList", New Object() {MerchantAccountListRequest}, Me.MerchantAccountListOperationCompleted, userState)
        End Sub
        
        Private Sub OnMerchantAccountListOperationCompleted(ByVal arg As Object)
            ' A completion with no subscriber to MerchantAccountListCompleted is discarded, reply
            ' included.
            If (Not (Me.MerchantAccountListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MerchantAccountListCompleted(Me, New MerchantAccountListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/Ping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function Ping(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal PingRequest As PingRequest) As <System.Xml.Serialization.XmlElementAttribute("PingReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> PingReply
            ' Even this call goes through GetWebRequest, so it too sends the version header and
            ' any stored site value, and its reply refreshes _gslbHeader.
            Dim results() As Object = Me.Invoke("Ping", New Object() {PingRequest})
            Return CType(results(0),PingReply)
        End Function
        
        '''<remarks/>
        Public Function BeginPing(ByVal PingRequest As PingRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form of Ping; pair it with EndPing.
            Return Me.BeginInvoke("Ping", New Object() {PingRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndPing(ByVal asyncResult As System.IAsyncResult) As PingReply
            ' Because this uses EndInvoke, a fault in the Ping reply is thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),PingReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PingAsync(ByVal PingRequest As PingRequest)
            ' Delegates with Nothing as userState.
            Me.PingAsync(PingRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PingAsync(ByVal PingRequest As PingRequest, ByVal userState As Object)
            If (Me.PingOperationCompleted Is Nothing) Then
                Me.PingOperationCompleted = AddressOf Me.OnPingOperationCompleted
            End If
            ' With a distinct userState, this Ping call can later be cancelled through
            ' CancelAsync.
            Me.InvokeAsync("Ping", New Object() {PingRequest}, Me.PingOperationCompleted, userState)
        End Sub
        
        Private Sub OnPingOperationCompleted(ByVal arg As Object)
            ' Without a PingCompleted subscriber, the outcome of an asynchronous Ping is never
            ' seen.
            If (Not (Me.PingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PingCompleted(Me, New PingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/CardPresentKiosk", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CardPresentKiosk(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal CardPresentKioskRequest As CardPresentKioskRequest) As <System.Xml.Serialization.XmlElementAttribute("CardPresentKioskReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> CardPresentKioskReply
            ' The CardPresentKiosk request goes out under its own SOAP action string, and the
            ' service tells operations apart by that string.
            Dim results() As Object = Me.Invoke("CardPresentKiosk", New Object() {CardPresentKioskRequest})
            Return CType(results(0),CardPresentKioskReply)
        End Function
        
        '''<remarks/>
        Public Function BeginCardPresentKiosk(ByVal CardPresentKioskRequest As CardPresentKioskRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form; the same site-header handling runs when the reply arrives.
            Return Me.BeginInvoke("CardPresentKiosk", New Object() {CardPresentKioskRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCardPresentKiosk(ByVal asyncResult As System.IAsyncResult) As CardPresentKioskReply
            ' Returns the CardPresentKioskReply or throws the error the exchange hit.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CardPresentKioskReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CardPresentKioskAsync(ByVal CardPresentKioskRequest As CardPresentKioskRequest)
            Me.CardPresentKioskAsync(CardPresentKioskRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CardPresentKioskAsync(ByVal CardPresentKioskRequest As CardPresentKioskRequest, ByVal userState As Object)
            ' Builds the CardPresentKiosk callback once and reuses it.
            If (Me.CardPresentKioskOperationCompleted Is Nothing) Then
                Me.CardPresentKioskOperationCompleted = AddressOf Me.OnCardPresentKioskOperationCompleted
            End If
            Me.InvokeAsync("CardPresentKiosk", New Object() {CardPresentKioskRequest}, Me.CardPresentKioskOperationCompleted, userState)
        End Sub
        
        Private Sub OnCardPresentKioskOperationCompleted(ByVal arg As Object)
            If (Not (Me.CardPresentKioskCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the results array still raw; the argument type decides how the reply
                ' is exposed.
                RaiseEvent CardPresentKioskCompleted(Me, New CardPresentKioskCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/CardPresent", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function CardPresent(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal CardPresentRequest As CardPresentRequest) As <System.Xml.Serialization.XmlElementAttribute("CardPresentReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> CardPresentReply
            ' The reply element must be named CardPresentReply in the service namespace, or
            ' deserialization will not match this return.
            Dim results() As Object = Me.Invoke("CardPresent", New Object() {CardPresentRequest})
            Return CType(results(0),CardPresentReply)
        End Function
        
        '''<remarks/>
        Public Function BeginCardPresent(ByVal CardPresentRequest As CardPresentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking CardPresent; nothing is returned until EndCardPresent is called.
            Return Me.BeginInvoke("CardPresent", New Object() {CardPresentRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCardPresent(ByVal asyncResult As System.IAsyncResult) As CardPresentReply
            ' Pair each EndCardPresent with the IAsyncResult from its own BeginCardPresent.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CardPresentReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CardPresentAsync(ByVal CardPresentRequest As CardPresentRequest)
            Me.CardPresentAsync(CardPresentRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CardPresentAsync(ByVal CardPresentRequest As CardPresentRequest, ByVal userState As Object)
            ' Shares one callback across all CardPresentAsync calls on the instance.
            If (Me.CardPresentOperationCompleted Is Nothing) Then
                Me.CardPresentOperationCompleted = AddressOf Me.OnCardPresentOperationCompleted
            End If
            Me.InvokeAsync("CardPresent", New Object() {CardPresentRequest}, Me.CardPresentOperationCompleted, userState)
        End Sub
        
        Private Sub OnCardPresentOperationCompleted(ByVal arg As Object)
            ' CardPresentCompletedEvent is Nothing while no handler is attached.
            If (Not (Me.CardPresentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CardPresentCompleted(Me, New CardPresentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/DirectDebit", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function DirectDebit(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal DirectDebitRequest As DirectDebitRequest) As <System.Xml.Serialization.XmlElementAttribute("DirectDebitReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> DirectDebitReply
            ' Blocking DirectDebit call; ResponseErrorHeaderValue is refreshed from this reply's
            ' SOAP header.
            Dim results() As Object = Me.Invoke("DirectDebit", New Object() {DirectDebitRequest})
            Return CType(results(0),DirectDebitReply)
        End Function
        
        '''<remarks/>
        Public Function BeginDirectDebit(ByVal DirectDebitRequest As DirectDebitRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts DirectDebit in the background and returns at once.
            Return Me.BeginInvoke("DirectDebit", New Object() {DirectDebitRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDirectDebit(ByVal asyncResult As System.IAsyncResult) As DirectDebitReply
            ' Blocks until the DirectDebit exchange ends, then returns its reply or throws.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DirectDebitReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DirectDebitAsync(ByVal DirectDebitRequest As DirectDebitRequest)
            Me.DirectDebitAsync(DirectDebitRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DirectDebitAsync(ByVal DirectDebitRequest As DirectDebitRequest, ByVal userState As Object)
            ' Lazily creates the DirectDebit completion delegate.
            If (Me.DirectDebitOperationCompleted Is Nothing) Then
                Me.DirectDebitOperationCompleted = AddressOf Me.OnDirectDebitOperationCompleted
            End If
            Me.InvokeAsync("DirectDebit", New Object() {DirectDebitRequest}, Me.DirectDebitOperationCompleted, userState)
        End Sub
        
        Private Sub OnDirectDebitOperationCompleted(ByVal arg As Object)
            If (Not (Me.DirectDebitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with the captured userState, so a handler can match the completion to its
                ' request.
                RaiseEvent DirectDebitCompleted(Me, New DirectDebitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/MobilePay", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function MobilePay(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal MobilePayRequest As MobilePayRequest) As <System.Xml.Serialization.XmlElementAttribute("MobilePayReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> MobilePayReply
            ' Same request and reply pattern as the other operations; only the action string and
            ' types differ.
            Dim results() As Object = Me.Invoke("MobilePay", New Object() {MobilePayRequest})
            Return CType(results(0),MobilePayReply)
        End Function
        
        '''<remarks/>
        Public Function BeginMobilePay(ByVal MobilePayRequest As MobilePayRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback receives an IAsyncResult, and EndMobilePay turns it into the reply.
            Return Me.BeginInvoke("MobilePay", New Object() {MobilePayRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndMobilePay(ByVal asyncResult As System.IAsyncResult) As MobilePayReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result slot 0 holds the MobilePayReply.
            Return CType(results(0),MobilePayReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub MobilePayAsync(ByVal MobilePayRequest As MobilePayRequest)
            Me.MobilePayAsync(MobilePayRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub MobilePayAsync(ByVal MobilePayRequest As MobilePayRequest, ByVal userState As Object)
            ' Reused for every MobilePayAsync call on this instance.
            If (Me.MobilePayOperationCompleted Is Nothing) Then
                Me.MobilePayOperationCompleted = AddressOf Me.OnMobilePayOperationCompleted
            End If
            Me.InvokeAsync("MobilePay", New Object() {MobilePayRequest}, Me.MobilePayOperationCompleted, userState)
        End Sub
        
        Private Sub OnMobilePayOperationCompleted(ByVal arg As Object)
            ' Completions arrive through the context captured at the MobilePayAsync call.
            If (Not (Me.MobilePayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent MobilePayCompleted(Me, New MobilePayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/SmartCard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SmartCard(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal SmartCardRequest As SmartCardRequest) As <System.Xml.Serialization.XmlElementAttribute("SmartCardReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> SmartCardReply
            ' The header attribute comes first in this method's attribute list, which makes no
            ' difference to how the call is sent.
            Dim results() As Object = Me.Invoke("SmartCard", New Object() {SmartCardRequest})
            Return CType(results(0),SmartCardReply)
        End Function
        
        '''<remarks/>
        Public Function BeginSmartCard(ByVal SmartCardRequest As SmartCardRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginSmartCard shares the instance's site value with any other calls in flight.
            Return Me.BeginInvoke("SmartCard", New Object() {SmartCardRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndSmartCard(ByVal asyncResult As System.IAsyncResult) As SmartCardReply
            ' Throws here if the SmartCard exchange failed.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SmartCardReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SmartCardAsync(ByVal SmartCardRequest As SmartCardRequest)
            Me.SmartCardAsync(SmartCardRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SmartCardAsync(ByVal SmartCardRequest As SmartCardRequest, ByVal userState As Object)
            ' Creates the SmartCard callback on first use.
            If (Me.SmartCardOperationCompleted Is Nothing) Then
                Me.SmartCardOperationCompleted = AddressOf Me.OnSmartCardOperationCompleted
            End If
            Me.InvokeAsync("SmartCard", New Object() {SmartCardRequest}, Me.SmartCardOperationCompleted, userState)
        End Sub
        
        Private Sub OnSmartCardOperationCompleted(ByVal arg As Object)
            If (Not (Me.SmartCardCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SmartCardCompleted handlers receive both the results and any error.
                RaiseEvent SmartCardCompleted(Me, New SmartCardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/StoreCardInfo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function StoreCardInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal StoreCardInfoRequest As StoreCardInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("StoreCardInfoReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> StoreCardInfoReply
            ' A SOAP fault from StoreCardInfo is thrown as an exception, so there is no reply to
            ' inspect in that case.
            Dim results() As Object = Me.Invoke("StoreCardInfo", New Object() {StoreCardInfoRequest})
            Return CType(results(0),StoreCardInfoReply)
        End Function
        
        '''<remarks/>
        Public Function BeginStoreCardInfo(ByVal StoreCardInfoRequest As StoreCardInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Non-blocking StoreCardInfo; asyncState travels unchanged to the IAsyncResult.
            Return Me.BeginInvoke("StoreCardInfo", New Object() {StoreCardInfoRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndStoreCardInfo(ByVal asyncResult As System.IAsyncResult) As StoreCardInfoReply
            ' Converts the finished exchange into a StoreCardInfoReply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),StoreCardInfoReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StoreCardInfoAsync(ByVal StoreCardInfoRequest As StoreCardInfoRequest)
            Me.StoreCardInfoAsync(StoreCardInfoRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StoreCardInfoAsync(ByVal StoreCardInfoRequest As StoreCardInfoRequest, ByVal userState As Object)
            If (Me.StoreCardInfoOperationCompleted Is Nothing) Then
                Me.StoreCardInfoOperationCompleted = AddressOf Me.OnStoreCardInfoOperationCompleted
            End If
            ' Returns before the request is sent; the result comes back only through
            ' StoreCardInfoCompleted.
            Me.InvokeAsync("StoreCardInfo", New Object() {StoreCardInfoRequest}, Me.StoreCardInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnStoreCardInfoOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is subscribed.
            If (Not (Me.StoreCardInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StoreCardInfoCompleted(Me, New StoreCardInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/StoreDirectDebitAccountInfo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function StoreDirectDebitAccountInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal StoreDirectDebitAccountInfoRequest As StoreDirectDebitAccountInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("StoreDirectDebitAccountInfoReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> StoreDirectDebitAccountInfoReply
            ' Blocking call under the StoreDirectDebitAccountInfo action; the method name and the
            ' string must stay identical.
            Dim results() As Object = Me.Invoke("StoreDirectDebitAccountInfo", New Object() {StoreDirectDebitAccountInfoRequest})
            Return CType(results(0),StoreDirectDebitAccountInfoReply)
        End Function
        
        '''<remarks/>
        Public Function BeginStoreDirectDebitAccountInfo(ByVal StoreDirectDebitAccountInfoRequest As StoreDirectDebitAccountInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form; the reply is collected by EndStoreDirectDebitAccountInfo.
            Return Me.BeginInvoke("StoreDirectDebitAccountInfo", New Object() {StoreDirectDebitAccountInfoRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndStoreDirectDebitAccountInfo(ByVal asyncResult As System.IAsyncResult) As StoreDirectDebitAccountInfoReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Casts slot 0 to StoreDirectDebitAccountInfoReply once the call is done.
            Return CType(results(0),StoreDirectDebitAccountInfoReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StoreDirectDebitAccountInfoAsync(ByVal StoreDirectDebitAccountInfoRequest As StoreDirectDebitAccountInfoRequest)
            Me.StoreDirectDebitAccountInfoAsync(StoreDirectDebitAccountInfoRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StoreDirectDebitAccountInfoAsync(ByVal StoreDirectDebitAccountInfoRequest As StoreDirectDebitAccountInfoRequest, ByVal userState As Object)
            ' Builds the callback for this operation the first time it is used.
            If (Me.StoreDirectDebitAccountInfoOperationCompleted Is Nothing) Then
                Me.StoreDirectDebitAccountInfoOperationCompleted = AddressOf Me.OnStoreDirectDebitAccountInfoOperationCompleted
            End If
            Me.InvokeAsync("StoreDirectDebitAccountInfo", New Object() {StoreDirectDebitAccountInfoRequest}, Me.StoreDirectDebitAccountInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnStoreDirectDebitAccountInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.StoreDirectDebitAccountInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raised arguments hold the error, the cancelled flag and the state alongside
                ' the results.
                RaiseEvent StoreDirectDebitAccountInfoCompleted(Me, New StoreDirectDebitAccountInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/CardNotPresent", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function CardNotPresent(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal CardNotPresentRequest As CardNotPresentRequest) As <System.Xml.Serialization.XmlElementAttribute("CardNotPresentReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> CardNotPresentReply
            ' Blocking CardNotPresent call; ResponseErrorHeaderValue is updated from the reply's
            ' header.
            Dim results() As Object = Me.Invoke("CardNotPresent", New Object() {CardNotPresentRequest})
            Return CType(results(0),CardNotPresentReply)
        End Function
        
        '''<remarks/>
        Public Function BeginCardNotPresent(ByVal CardNotPresentRequest As CardNotPresentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts CardNotPresent without waiting for the reply.
            Return Me.BeginInvoke("CardNotPresent", New Object() {CardNotPresentRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndCardNotPresent(ByVal asyncResult As System.IAsyncResult) As CardNotPresentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Blocks until done, then returns the reply or rethrows the error.
            Return CType(results(0),CardNotPresentReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CardNotPresentAsync(ByVal CardNotPresentRequest As CardNotPresentRequest)
            Me.CardNotPresentAsync(CardNotPresentRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CardNotPresentAsync(ByVal CardNotPresentRequest As CardNotPresentRequest, ByVal userState As Object)
            ' Caches the CardNotPresent callback on the instance.
            If (Me.CardNotPresentOperationCompleted Is Nothing) Then
                Me.CardNotPresentOperationCompleted = AddressOf Me.OnCardNotPresentOperationCompleted
            End If
            Me.InvokeAsync("CardNotPresent", New Object() {CardNotPresentRequest}, Me.CardNotPresentOperationCompleted, userState)
        End Sub
        
        Private Sub OnCardNotPresentOperationCompleted(ByVal arg As Object)
            ' Nothing is raised if CardNotPresentCompleted has no subscriber.
            If (Not (Me.CardNotPresentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CardNotPresentCompleted(Me, New CardNotPresentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/TransactionResponse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function TransactionResponse(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal TransactionResponseRequest As TransactionResponseRequest) As <System.Xml.Serialization.XmlElementAttribute("TransactionResponseReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> TransactionResponseReply
            ' Invoke is keyed by the "TransactionResponse" string; renaming the method means
            ' changing that string as well.
            Dim results() As Object = Me.Invoke("TransactionResponse", New Object() {TransactionResponseRequest})
            Return CType(results(0),TransactionResponseReply)
        End Function
        
        '''<remarks/>
        Public Function BeginTransactionResponse(ByVal TransactionResponseRequest As TransactionResponseRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begin form of TransactionResponse; EndTransactionResponse completes it.
            Return Me.BeginInvoke("TransactionResponse", New Object() {TransactionResponseRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndTransactionResponse(ByVal asyncResult As System.IAsyncResult) As TransactionResponseReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result slot 0 holds the TransactionResponseReply.
            Return CType(results(0),TransactionResponseReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub TransactionResponseAsync(ByVal TransactionResponseRequest As TransactionResponseRequest)
            Me.TransactionResponseAsync(TransactionResponseRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub TransactionResponseAsync(ByVal TransactionResponseRequest As TransactionResponseRequest, ByVal userState As Object)
            If (Me.TransactionResponseOperationCompleted Is Nothing) Then
                Me.TransactionResponseOperationCompleted = AddressOf Me.OnTransactionResponseOperationCompleted
            End If
            ' The reply comes back through OnTransactionResponseOperationCompleted on the captured
            ' context.
            Me.InvokeAsync("TransactionResponse", New Object() {TransactionResponseRequest}, Me.TransactionResponseOperationCompleted, userState)
        End Sub
        
        Private Sub OnTransactionResponseOperationCompleted(ByVal arg As Object)
            ' Drops the completion when TransactionResponseCompleted has no handlers.
            If (Not (Me.TransactionResponseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TransactionResponseCompleted(Me, New TransactionResponseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("Eltelix.AppFx.WebService.API.1/UpdateDirectDebitAccountInfo", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("ResponseErrorHeaderValue", Direction:=System.Web.Services.Protocols.SoapHeaderDirection.Out)>  _
        Public Function UpdateDirectDebitAccountInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="Eltelix.AppFx.WebService.API.1")> ByVal UpdateDirectDebitAccountInfoRequest As UpdateDirectDebitAccountInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateDirectDebitAccountInfoReply", [Namespace]:="Eltelix.AppFx.WebService.API.1")> UpdateDirectDebitAccountInfoReply
            ' Blocking call for the UpdateDirectDebitAccountInfo action, with the same Out header
            ' binding as every other operation.
            Dim results() As Object = Me.Invoke("UpdateDirectDebitAccountInfo", New Object() {UpdateDirectDebitAccountInfoRequest})
            Return CType(results(0),UpdateDirectDebitAccountInfoReply)
        End Function
        
        '''<remarks/>
        Public Function BeginUpdateDirectDebitAccountInfo(ByVal UpdateDirectDebitAccountInfoRequest As UpdateDirectDebitAccountInfoRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts UpdateDirectDebitAccountInfo in the background.
            Return Me.BeginInvoke("UpdateDirectDebitAccountInfo", New Object() {UpdateDirectDebitAccountInfoRequest}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndUpdateDirectDebitAccountInfo(ByVal asyncResult As System.IAsyncResult) As UpdateDirectDebitAccountInfoReply
            ' Waits for completion and returns the UpdateDirectDebitAccountInfoReply or throws.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),UpdateDirectDebitAccountInfoReply)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateDirectDebitAccountInfoAsync(ByVal UpdateDirectDebitAccountInfoRequest As UpdateDirectDebitAccountInfoRequest)
            Me.UpdateDirectDebitAccountInfoAsync(UpdateDirectDebitAccountInfoRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateDirectDebitAccountInfoAsync(ByVal UpdateDirectDebitAccountInfoRequest As UpdateDirectDebitAccountInfoRequest, ByVal userState As Object)
            ' Creates this operation's callback once per instance.
            If (Me.UpdateDirectDebitAccountInfoOperationCompleted Is Nothing) Then
                Me.UpdateDirectDebitAccountInfoOperationCompleted = AddressOf Me.OnUpdateDirectDebitAccountInfoOperationCompleted
            End If
            Me.InvokeAsync("UpdateDirectDebitAccountInfo", New Object() {UpdateDirectDebitAccountInfoRequest}, Me.UpdateDirectDebitAccountInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateDirectDebitAccountInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateDirectDebitAccountInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised with this proxy as sender and the caller's userState.
                RaiseEvent UpdateDirectDebitAccountInfoCompleted(Me, New UpdateDirectDebitAccountInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Passes straight to the base class, which cancels the pending Async call started with
            ' this userState. That call's completion event then reports it as cancelled instead of
            ' returning a reply. Begin/End and blocking calls are not affected.
            MyBase.CancelAsync(userState)
        End Sub
    End Class
    
End Namespace
