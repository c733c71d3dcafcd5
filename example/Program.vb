Imports Eltelix.AppFx.TelteTix.ServiceProxy
Imports Eltelix.AppFx.TelteTix.TemplateProxy

''' <summary>
''' Uses both proxies against the service whose prefix is given, e.g.
''' http://127.0.0.1:8080/TelteTixService/additional_services/
''' </summary>
Module Program

    Function Main(ByVal args() As String) As Integer
        ' Exactly one argument, the service prefix, is accepted. It must end with "/" because the
        ' .asmx file names are appended to it directly: ".../additional_services/" gives
        ' ".../additional_services/PaymentServices.asmx". Exit code 2 means a usage error, 1 a
        ' failed call and 0 success.
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: Example.exe SERVICE-PREFIX")
            Return 2
        End If
        Dim payments As New EltelixSecurePayments With {.Url = args(0) & "PaymentServices.asmx"}
        Dim templates As New EltelixSecurePaymentTemplates With {.Url = args(0) & "TemplateServices.asmx"}
        Try
            Console.WriteLine("Ping: {0}", payments.Ping(New PingRequest With {.MessageToEcho = "hello"}).EchoedMessage)

            ' The payment below uses the first listed account and its currency, so at least one
            ' active merchant account has to be returned.
            Dim accounts() As MerchantAccountListDetail = payments.MerchantAccountList(New MerchantAccountListRequest With {.ActiveOnly = True}).Details
            For Each account As MerchantAccountListDetail In accounts
                Console.WriteLine("Merchant account: {0} ({1}, {2})", account.Name, account.Gateway, account.ISO4217)
            Next

            Dim payment As New CardNotPresentRequest With {.MerchantAccountId = accounts(0).ID, .Amount = 25D, .ISO4217 = accounts(0).ISO4217, .Cardholder = "Pat Doe"}
            Dim started As CardNotPresentReply = payments.CardNotPresent(payment)
            ' The process URI is printed when the reply has one; otherwise the reply's Message is
            ' printed, such as the reason the start was refused.
            Console.WriteLine("CardNotPresent: success {0}, token {1}, {2}", started.Success, started.Token, If(started.ProcessURI, started.Message))

            ' The Token from the start call is the key for reading the transaction back.
            ' ChargeTransaction below takes the TransactionID from this reply, not the token.
            Dim transaction As TransactionResponseReply = payments.TransactionResponse(New TransactionResponseRequest With {.Token = started.Token})
            Console.WriteLine("TransactionResponse: {0}, {1}, transaction {2}", transaction.AmountAsCurrency, transaction.ResultCode, transaction.TransactionID)

            Dim charge As ChargeTransactionReply = payments.ChargeTransaction(New ChargeTransactionRequest With {.TransactionID = transaction.TransactionID})
            Console.WriteLine("ChargeTransaction: {0}, {1}", charge.ResultCode, charge.ResultText)

            templates.CreateTemplate(New CreateTemplateRequest With {.Name = "Example page", .Html = "<form></form>"})
            For Each template As TemplateInformation In templates.GetTemplateInformationList(New GetTemplateInformationListRequest).InformationList
                Console.WriteLine("Template: {0}, version {1}, {2}", template.Name, template.Version, template.PreviewUrl)
            Next

            ' Each proxy holds its own GslbHeader value, so the two printed values can differ.
            Console.WriteLine("GslbHeader: payments {0}, templates {1}", payments.GslbHeader, templates.GslbHeader)
            Return 0
        Catch ex As SoapException
            ' Only the call that failed carries the error header.
            Dim errorText As String = If(payments.ResponseErrorHeaderValue?.ErrorText, templates.ResponseErrorHeaderValue?.ErrorText)
            ' The exception's own message is used when neither proxy holds error text.
            Console.WriteLine("Service error: {0}", If(errorText, ex.Message))
        Catch ex As WebException
            ' This handles failures where no SOAP reply came back, for example when nothing is
            ' listening at the prefix.
            Console.WriteLine("Service not reached: {0}", ex.Message)
        End Try
        ' This line is reached only after one of the two Catch blocks has run.
        Return 1
    End Function

End Module
