Imports Eltelix.AppFx.TelteTix.ServiceProxy

''' <summary>
''' Jobs 1-16, and 24-26 on this proxy: EltelixSecurePayments as a caller uses it, against the
''' stand-in service.
''' </summary>
Public Class PaymentJobTests
    Implements IClassFixture(Of StandIn)

    ' Accounts of the stand-in's MerchantAccounts.xml.
    Private Shared ReadOnly OnlineDonations As New Guid("a1000000-0000-0000-0000-000000000001")
    ''' <summary>
    ''' MerchantAccountListIsFiltered expects FrontDesk to be the only account that passes both its
    ''' gateway flags and the StandInCards vendor filter.
    ''' </summary>
    Private Shared ReadOnly FrontDesk As New Guid("a1000000-0000-0000-0000-000000000002")
    Private Shared ReadOnly BankDebits As New Guid("a1000000-0000-0000-0000-000000000003")

    Private ReadOnly _standIn As StandIn
    Private ReadOnly _proxy As EltelixSecurePayments

    Public Sub New(ByVal standIn As StandIn)
        _standIn = standIn
        ' xUnit constructs this class again for every test, so each test gets a fresh proxy.
        ' Changes to Url or GslbHeader made in one test never reach another.
        _proxy = New EltelixSecurePayments With {.Url = standIn.Prefix & "PaymentServices.asmx"}
    End Sub

    Private Function ReadBack(ByVal token As Guid) As TransactionResponseReply
        Return _proxy.TransactionResponse(New TransactionResponseRequest With {.Token = token})
    End Function

    <Fact>
    Public Sub PingEchoesTheMessage()
        Dim reply As PingReply = _proxy.Ping(New PingRequest With {.MessageToEcho = "hello"})
        Assert.Equal("hello", reply.EchoedMessage)
        Assert.Equal(0, reply.DBSPID)
        Assert.NotEqual(0, _proxy.Ping(New PingRequest With {.ConnectToDatabase = True}).DBSPID)
    End Sub

    <Fact>
    Public Sub GetPublicKeyIsStable()
        Dim key As Guid = _proxy.GetPublicKey(New GetPublicKeyRequest).PublicKey
        Assert.NotEqual(Guid.Empty, key)
        Assert.Equal(key, _proxy.GetPublicKey(New GetPublicKeyRequest).PublicKey)
    End Sub

    <Fact>
    Public Sub MerchantAccountListIsFiltered()
        ' The test expects four accounts in MerchantAccounts.xml, one of them inactive: 4 come
        ' back without a filter and 3 with ActiveOnly.
        Assert.Equal(4, _proxy.MerchantAccountList(New MerchantAccountListRequest).Details.Length)
        Assert.Equal(3, _proxy.MerchantAccountList(New MerchantAccountListRequest With {.ActiveOnly = True}).Details.Length)
        Dim request As New MerchantAccountListRequest With {.GatewayFilter = GatewayFilterFlag.CardNotPresent Or GatewayFilterFlag.SmartCard, .VendorIDFilter = "StandInCards"}
        ' Assert.Equal compares the sequences element by element, so this also fails if any second
        ' account is returned.
        Assert.Equal({FrontDesk}, _proxy.MerchantAccountList(request).Details.Select(Function(a) a.ID))
    End Sub

    <Fact>
    Public Sub CardNotPresentStartsAPayment()
        Dim reply As CardNotPresentReply = _proxy.CardNotPresent(New CardNotPresentRequest With {.MerchantAccountId = OnlineDonations, .Amount = 25D})
        Assert.True(reply.Success)
        Assert.Equal(_standIn.Prefix & "Process.aspx?token=" & reply.Token.ToString(), reply.ProcessURI)
        Assert.Equal(TransactionSource.CardNotPresent, ReadBack(reply.Token).Source)
    End Sub

    <Fact>
    Public Sub CardPresentStartsAPayment()
        Dim reply As CardPresentReply = _proxy.CardPresent(New CardPresentRequest With {.MerchantAccountId = FrontDesk, .Amount = 10D, .TerminalId = "T-1"})
        Assert.True(reply.Success)
        Assert.Equal(TransactionSource.CardPresent, ReadBack(reply.Token).Source)
    End Sub

    <Fact>
    Public Sub CardPresentKioskStartsAPayment()
        Dim reply As CardPresentKioskReply = _proxy.CardPresentKiosk(New CardPresentKioskRequest With {.MerchantAccountId = FrontDesk, .Amount = 10D, .TerminalId = "K-1"})
        Assert.True(reply.Success)
        Assert.Equal(TransactionSource.CardPresentKiosk, ReadBack(reply.Token).Source)
    End Sub

    <Fact>
    Public Sub MobilePayStartsAPayment()
        Dim reply As MobilePayReply = _proxy.MobilePay(New MobilePayRequest With {.MerchantAccountId = FrontDesk, .Amount = 10D, .Notes = "by phone"})
        Assert.True(reply.Success)
        Assert.Equal("by phone", ReadBack(reply.Token).Note)
    End Sub

    <Fact>
    Public Sub DirectDebitStartsAPayment()
        Dim reply As DirectDebitReply = _proxy.DirectDebit(New DirectDebitRequest With {.MerchantAccountId = BankDebits, .Amount = 40D, .AccountHolder = "Pat Doe"})
        Assert.True(reply.Success)
        ' The AccountHolder of the direct-debit request is read back as DirectDebitHolder.
        Assert.Equal("Pat Doe", ReadBack(reply.Token).DirectDebitHolder)
    End Sub

    <Fact>
    Public Sub SmartCardStartsAPaymentThatCanBeCancelled()
        Dim token As Guid = _proxy.SmartCard(New SmartCardRequest With {.MerchantAccountId = FrontDesk, .Amount = 5D, .SmartPosId = "POS-1"}).Token
        Assert.Equal(TransactionSource.SmartCard, ReadBack(token).Source)
        ' Cancelling needs the same token, a SmartCard source and the same SmartPosId. A wrong
        ' SmartPosId fails and leaves the transaction Pending, so the next call can still succeed.
        Dim other As New CancelSmartCardTransactionRequest With {.Token = token, .SmartPosId = "POS-2"}
        Assert.False(_proxy.CancelSmartCardTransaction(other).Success)
        Assert.True(_proxy.CancelSmartCardTransaction(New CancelSmartCardTransactionRequest With {.Token = token, .SmartPosId = "POS-1"}).Success)
        Assert.Equal(ProcessingResultCode.NotProcessed, ReadBack(token).ResultCode)
    End Sub

    <Fact>
    Public Sub StoreCardInfoStoresACard()
        Dim card As Guid = Guid.NewGuid()
        Dim reply As StoreCardInfoReply = _proxy.StoreCardInfo(New StoreCardInfoRequest With {.MerchantAccountId = OnlineDonations, .CardToken = card})
        Assert.True(reply.Success)
        ' The CardToken sent is read back as CreditCardToken. It would be Guid.Empty if the
        ' request class had no such field.
        Assert.Equal(card, ReadBack(reply.Token).CreditCardToken)
    End Sub

    <Fact>
    Public Sub UpdateCardInfoUpdatesACard()
        Dim token As Guid = Guid.NewGuid()
        Dim reply As UpdateCardInfoReply = _proxy.UpdateCardInfo(New UpdateCardInfoRequest With {.Token = token, .MerchantAccountId = OnlineDonations, .Cardholder = "Pat Doe"})
        Assert.Equal(token, reply.Token)
        Assert.Equal(TransactionSource.UpdateCard, ReadBack(token).Source)
    End Sub

    <Fact>
    Public Sub StoreDirectDebitAccountInfoStoresAnAccount()
        Dim account As Guid = Guid.NewGuid()
        Dim reply As StoreDirectDebitAccountInfoReply = _proxy.StoreDirectDebitAccountInfo(New StoreDirectDebitAccountInfoRequest With {.MerchantAccountId = BankDebits, .AccountToken = account})
        Assert.True(reply.Success)
        Assert.Equal(account, ReadBack(reply.Token).DirectDebitAccountToken)
    End Sub

    <Fact>
    Public Sub UpdateDirectDebitAccountInfoUpdatesAnAccount()
        Dim reply As UpdateDirectDebitAccountInfoReply = _proxy.UpdateDirectDebitAccountInfo(New UpdateDirectDebitAccountInfoRequest With {.MerchantAccountId = BankDebits})
        Assert.True(reply.Success)
        Assert.Equal(TransactionSource.UpdateDirectDebit, ReadBack(reply.Token).Source)
    End Sub

    <Fact>
    Public Sub TransactionResponseReadsBackTheTransaction()
        Dim billing As New Address With {.Line = "1 Main St", .City = "Springfield", .Email = "pat@example.org"}
        ' The amount is formatted with the invariant culture as "0.00", followed by the request's
        ' ISO4217: 12.5 and "USD" give "12.50 USD". TerminalId is read back as TerminalID.
        Dim request As New CardPresentRequest With {.MerchantAccountId = FrontDesk, .Amount = 12.5D, .ISO4217 = "USD", .Cardholder = "Pat Doe", .BillingAddress = billing, .TerminalId = "T-7"}
        Dim reply As TransactionResponseReply = ReadBack(_proxy.CardPresent(request).Token)
        Assert.True(reply.DataLoaded)
        Assert.Equal(12.5D, reply.Amount)
        Assert.Equal("12.50 USD", reply.AmountAsCurrency)
        Assert.Equal("Pat Doe", reply.CreditCardHolder)
        Assert.Equal("Springfield", reply.BillingCity)
        Assert.Equal("T-7", reply.TerminalID)
        ' A transaction that has only been started stays Pending until it is charged or cancelled.
        Assert.Equal(ProcessingResultCode.Pending, reply.ResultCode)
        Assert.False(ReadBack(Guid.NewGuid()).DataLoaded)
    End Sub

    <Fact>
    Public Sub ChargeTransactionTakesNoPayment()
        Dim token As Guid = _proxy.CardNotPresent(New CardNotPresentRequest With {.MerchantAccountId = OnlineDonations, .Amount = 8D}).Token
        ' ChargeTransaction is looked up by TransactionID, which differs from the token, so the ID
        ' is read back first.
        Dim transaction As Guid = ReadBack(token).TransactionID
        Dim reply As ChargeTransactionReply = _proxy.ChargeTransaction(New ChargeTransactionRequest With {.TransactionID = transaction})
        Assert.Equal(transaction, reply.TransactionID)
        Assert.Equal(8D, reply.Amount)
        Assert.Equal(ProcessingResultCode.NotProcessed, reply.ResultCode)
        ' The charge changes the stored transaction itself, so a later read-back also shows
        ' NotProcessed.
        Assert.Equal(ProcessingResultCode.NotProcessed, ReadBack(token).ResultCode)
    End Sub

    <Fact>
    Public Sub RoutingHeaderIsTakenFromEachResponseAndSentBack()
        _proxy.Ping(New PingRequest)
        Assert.EndsWith(StandIn.Headers(""), _standIn.LastRequest)
        Assert.Equal(StandIn.Site, _proxy.GslbHeader)
        _proxy.GslbHeader = "site-2"
        _proxy.Ping(New PingRequest)
        Assert.EndsWith(StandIn.Headers("site-2"), _standIn.LastRequest)
        Assert.Equal("site-2", _proxy.GslbHeader)
        _proxy.Ping(New PingRequest)
        Assert.EndsWith(StandIn.Headers("site-2"), _standIn.LastRequest)
    End Sub

    <Fact>
    Public Sub RoutingHeaderIsClearedByAResponseWithoutOne()
        Using siteless As New StandIn(Nothing)
            ' Only this test's proxy is redirected, because the proxy is rebuilt for every test.
            _proxy.Url = siteless.Prefix & "PaymentServices.asmx"
            _proxy.Ping(New PingRequest)
            ' The test expects a reply without the header to leave GslbHeader empty, not holding
            ' an earlier value.
            Assert.Equal("", _proxy.GslbHeader)
        End Using
    End Sub

    <Fact>
    Public Sub FaultIsThrownWithItsErrorHeader()
        Dim unknown As New ChargeTransactionRequest With {.TransactionID = Guid.NewGuid()}
        ' ThrowsAny also accepts subclasses of SoapException.
        Dim fault As SoapException = Assert.ThrowsAny(Of SoapException)(Sub() _proxy.ChargeTransaction(unknown))
        Assert.Contains(unknown.TransactionID.ToString(), fault.Message)
        Assert.Equal(ServiceErrorCode.InvalidRequest, _proxy.ResponseErrorHeaderValue.ErrorCode)
        Assert.Equal("ChargeTransactionRequest", _proxy.ResponseErrorHeaderValue.RootRequestName)
    End Sub

    <Fact>
    Public Sub AsyncRaisesCompleted()
        Dim completed As PingCompletedEventArgs = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        AddHandler _proxy.PingCompleted, Sub(sender, e)
                                             completed = e
                                             done.Set()
                                         End Sub
        _proxy.PingAsync(New PingRequest With {.MessageToEcho = "async"}, "state-1")
        ' The handler signals done. The ten-second wait keeps a lost event from hanging the test
        ' run.
        Assert.True(done.Wait(10000))
        Assert.Null(completed.Error)
        Assert.Equal("state-1", completed.UserState)
        Assert.Equal("async", completed.Result.EchoedMessage)
        ' The routing header is also taken from a reply received through the async path.
        Assert.Equal(StandIn.Site, _proxy.GslbHeader)
    End Sub

    <Fact>
    Public Sub CancelAsyncReportsCancelled()
        Dim completed As GetPublicKeyCompletedEventArgs = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        AddHandler _proxy.GetPublicKeyCompleted, Sub(sender, e)
                                                     completed = e
                                                     done.Set()
                                                 End Sub
        _proxy.GetPublicKeyAsync(New GetPublicKeyRequest, "state-2")
        ' This cancels with the same user state that was passed to GetPublicKeyAsync. The
        ' Completed event still fires, with Cancelled True.
        _proxy.CancelAsync("state-2")
        Assert.True(done.Wait(10000))
        Assert.True(completed.Cancelled)
        Assert.Equal("state-2", completed.UserState)
    End Sub

    <Fact>
    Public Sub BeginEndReturnsTheReply()
        ' No callback or state is given; EndTransactionResponse waits for the reply itself, and
        ' the token is unknown, so DataLoaded is False.
        Dim pending As IAsyncResult = _proxy.BeginTransactionResponse(New TransactionResponseRequest With {.Token = Guid.NewGuid()}, Nothing, Nothing)
        Assert.False(_proxy.EndTransactionResponse(pending).DataLoaded)
        Assert.Equal(StandIn.Site, _proxy.GslbHeader)
    End Sub
End Class
