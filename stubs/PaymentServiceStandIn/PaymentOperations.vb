' Part of the stand-in for the payment service (see ServiceStandIn): it starts, stores and reads back
' transactions in memory, and charges none of them.
Imports System.Globalization
Imports Eltelix.AppFx.TelteTix.ServiceProxy

Namespace Stubs

    ''' <summary>
    ''' The operations of PaymentServices.asmx.
    ''' </summary>
    Public Class PaymentOperations
        Inherits Operations

        Private ReadOnly _publicKey As Guid = Guid.NewGuid()
        Private ReadOnly _accounts() As MerchantAccountListDetail
        Private ReadOnly _transactions As New Dictionary(Of Guid, StoredTransaction)

        ''' <summary>
        ''' A started transaction: the request that started it, kept under its Token.
        ''' </summary>
        Private Class StoredTransaction
            Public Request As Object
            Public Account As MerchantAccountListDetail
            Public TransactionID As Guid
            Public Source As TransactionSource
            Public ResultCode As ProcessingResultCode
            Public TransactionDate As Date
        End Class

        Public Sub New(ByVal prefix As String)
            MyBase.New(prefix)
            Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MerchantAccounts.xml")
            Using reader As Stream = System.IO.File.OpenRead(file)
                Dim root As New XmlRootAttribute("MerchantAccountListReply") With {.Namespace = ServiceStandIn.ApiNamespace}
                _accounts = CType(New XmlSerializer(GetType(MerchantAccountListReply), root).Deserialize(reader), MerchantAccountListReply).Details
            End Using
        End Sub

        Friend Overrides Function Fault(ByVal code As String, ByVal text As String) As StandInFault
            Return New StandInFault(New ResponseErrorHeader With {.ErrorCode = [Enum].Parse(GetType(ServiceErrorCode), code), .ErrorText = text})
        End Function

        Public Function Ping(ByVal request As PingRequest) As PingReply
            Return New PingReply With {.EchoedMessage = request.MessageToEcho, .DBSPID = If(request.ConnectToDatabase, Process.GetCurrentProcess().Id, 0)}
        End Function

        Public Function GetPublicKey(ByVal request As GetPublicKeyRequest) As GetPublicKeyReply
            Return New GetPublicKeyReply With {.PublicKey = _publicKey}
        End Function

        Public Function MerchantAccountList(ByVal request As MerchantAccountListRequest) As MerchantAccountListReply
            Dim found As IEnumerable(Of MerchantAccountListDetail) = _accounts
            If request.ActiveOnly Then found = found.Where(Function(a) Not a.Inactive)
            If (request.GatewayFilter And GatewayFilterFlag.All) = 0 Then
                For Each flag As GatewayFilterFlag In [Enum].GetValues(GetType(GatewayFilterFlag))
                    If (request.GatewayFilter And flag) <> 0 Then
                        Dim supports As FieldInfo = GetType(MerchantAccountListDetail).GetField("Supports" & flag.ToString())
                        found = found.Where(Function(a) CBool(supports.GetValue(a)))
                    End If
                Next
            End If
            If Not String.IsNullOrEmpty(request.VendorIDFilter) Then found = found.Where(Function(a) a.Gateway = request.VendorIDFilter)
            Return New MerchantAccountListReply With {.Details = found.ToArray()}
        End Function

        Public Function CardNotPresent(ByVal request As CardNotPresentRequest) As CardNotPresentReply
            Return Start(request, TransactionSource.CardNotPresent, New CardNotPresentReply)
        End Function

        Public Function CardPresent(ByVal request As CardPresentRequest) As CardPresentReply
            Return Start(request, TransactionSource.CardPresent, New CardPresentReply)
        End Function

        Public Function CardPresentKiosk(ByVal request As CardPresentKioskRequest) As CardPresentKioskReply
            Return Start(request, TransactionSource.CardPresentKiosk, New CardPresentKioskReply)
        End Function

        Public Function MobilePay(ByVal request As MobilePayRequest) As MobilePayReply
            Return Start(request, TransactionSource.Mobile, New MobilePayReply)
        End Function

        Public Function DirectDebit(ByVal request As DirectDebitRequest) As DirectDebitReply
            Return Start(request, TransactionSource.DirectDebit, New DirectDebitReply)
        End Function

        Public Function SmartCard(ByVal request As SmartCardRequest) As SmartCardReply
            Return Start(request, TransactionSource.SmartCard, New SmartCardReply)
        End Function

        Public Function StoreCardInfo(ByVal request As StoreCardInfoRequest) As StoreCardInfoReply
            Return Start(request, TransactionSource.StoreCard, New StoreCardInfoReply)
        End Function

        Public Function UpdateCardInfo(ByVal request As UpdateCardInfoRequest) As UpdateCardInfoReply
            Return Start(request, TransactionSource.UpdateCard, New UpdateCardInfoReply)
        End Function

        Public Function StoreDirectDebitAccountInfo(ByVal request As StoreDirectDebitAccountInfoRequest) As StoreDirectDebitAccountInfoReply
            Return Start(request, TransactionSource.StoreDirectDebit, New StoreDirectDebitAccountInfoReply)
        End Function

        Public Function UpdateDirectDebitAccountInfo(ByVal request As UpdateDirectDebitAccountInfoRequest) As UpdateDirectDebitAccountInfoReply
            Return Start(request, TransactionSource.UpdateDirectDebit, New UpdateDirectDebitAccountInfoReply)
        End Function

        Public Function TransactionResponse(ByVal request As TransactionResponseRequest) As TransactionResponseReply
            Dim reply As New TransactionResponseReply
            Dim stored As StoredTransaction = Nothing
            If _transactions.TryGetValue(request.Token, stored) Then
                reply.DataLoaded = True
                Describe(stored, reply)
                reply.DirectDebitHolder = FieldOf(stored.Request, "AccountHolder")
                reply.DirectDebitAccountToken = If(FieldOf(stored.Request, "AccountToken"), Guid.Empty)
                reply.TerminalID = If(FieldOf(stored.Request, "TerminalId"), FieldOf(stored.Request, "SmartPosId"))
            End If
            Return reply
        End Function

        ''' <summary>
        ''' Takes no payment: the transaction, when known, becomes NotProcessed.
        ''' </summary>
        Public Function ChargeTransaction(ByVal request As ChargeTransactionRequest) As ChargeTransactionReply
            Dim stored As StoredTransaction = _transactions.Values.FirstOrDefault(Function(t) t.TransactionID = request.TransactionID)
            If stored Is Nothing Then Throw Fault("InvalidRequest", "No transaction has the TransactionID " & request.TransactionID.ToString())
            stored.ResultCode = ProcessingResultCode.NotProcessed
            Dim reply As New ChargeTransactionReply With {.ResultText = "Not processed: the stand-in service takes no payment."}
            Describe(stored, reply)
            Return reply
        End Function

        Public Function CancelSmartCardTransaction(ByVal request As CancelSmartCardTransactionRequest) As CancelSmartCardTransactionReply
            Dim reply As New CancelSmartCardTransactionReply With {.Token = request.Token}
            Dim stored As StoredTransaction = Nothing
            If _transactions.TryGetValue(request.Token, stored) AndAlso stored.Source = TransactionSource.SmartCard AndAlso stored.Request.SmartPosId = request.SmartPosId Then
                stored.ResultCode = ProcessingResultCode.NotProcessed
                reply.Success = True
            Else
                reply.Message = "No smart-card transaction has this Token and SmartPosId."
            End If
            Return reply
        End Function

        ''' <summary>
        ''' Stores a started transaction under the request's Token, or a new one, when its merchant
        ''' account is active and, for a payment (a request with an Amount), the amount is above 0.
        ''' reply is the operation's reply class: Token, Success, ProcessURI and Message.
        ''' </summary>
        Private Function Start(ByVal request As Object, ByVal source As TransactionSource, ByVal reply As Object) As Object
            Dim accountId As Guid = request.MerchantAccountId
            Dim account As MerchantAccountListDetail = _accounts.FirstOrDefault(Function(a) a.ID = accountId AndAlso Not a.Inactive)
            Dim amount As Object = FieldOf(request, "Amount")
            If account Is Nothing Then
                reply.Message = "MerchantAccountId names no active merchant account."
            ElseIf amount IsNot Nothing AndAlso amount <= 0 Then
                reply.Message = "Amount must be above 0."
            Else
                Dim token As Guid = request.Token
                If token = Guid.Empty Then token = Guid.NewGuid()
                _transactions(token) = New StoredTransaction With {.Request = request, .Account = account, .TransactionID = Guid.NewGuid(), .Source = source, .ResultCode = ProcessingResultCode.Pending, .TransactionDate = Date.Now}
                reply.Token = token
                reply.Success = True
                reply.ProcessURI = Prefix & "Process.aspx?token=" & token.ToString()
            End If
            Return reply
        End Function

        ''' <summary>
        ''' Fills what TransactionResponseReply and ChargeTransactionReply share from a stored
        ''' transaction.
        ''' </summary>
        Private Shared Sub Describe(ByVal stored As StoredTransaction, ByVal reply As Object)
            Dim request As Object = stored.Request
            Dim amount As Object = FieldOf(request, "Amount")
            Dim billing As Address = If(FieldOf(request, "BillingAddress"), New Address)
            reply.Amount = If(amount, 0D)
            If amount IsNot Nothing Then
                reply.AmountAsCurrency = String.Format(CultureInfo.InvariantCulture, "{0:0.00} {1}", amount, If(FieldOf(request, "ISO4217"), stored.Account.ISO4217))
            End If
            reply.TransactionID = stored.TransactionID
            reply.Source = stored.Source
            reply.ResultCode = stored.ResultCode
            reply.TransactionDate = stored.TransactionDate
            reply.Note = If(FieldOf(request, "Note"), FieldOf(request, "Notes"))
            reply.BillingAddress = billing.Line
            reply.BillingCity = billing.City
            reply.BillingState = billing.State
            reply.BillingPostCode = billing.PostCode
            reply.BillingCountry = billing.Country
            reply.BillingPhone = billing.Phone
            reply.BillingEmail = billing.Email
            reply.CreditCardHolder = FieldOf(request, "Cardholder")
            reply.CreditCardToken = If(FieldOf(request, "CardToken"), Guid.Empty)
        End Sub

        ''' <summary>
        ''' The request's field of that name, or Nothing where its class has none.
        ''' </summary>
        Private Shared Function FieldOf(ByVal request As Object, ByVal name As String) As Object
            Dim field As FieldInfo = request.GetType().GetField(name)
            Return If(field Is Nothing, Nothing, field.GetValue(request))
        End Function
    End Class

End Namespace
