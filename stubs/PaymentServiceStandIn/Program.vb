' Starts the stand-in for the payment and template service: see ServiceStandIn.
Namespace Stubs

    Module Program

        ''' <summary>
        ''' Arguments: the prefix to listen on, then optionally --site NAME.
        ''' </summary>
        Function Main(ByVal args() As String) As Integer
            If args.Length <> 1 AndAlso Not (args.Length = 3 AndAlso args(1) = "--site") Then
                Console.Error.WriteLine("usage: PaymentServiceStandIn.exe http://127.0.0.1:8080/TelteTixService/additional_services/ [--site NAME]")
                Return 2
            End If
            Dim service As New ServiceStandIn(args(0), If(args.Length = 3, args(2), Nothing))
            service.Start()
            Console.WriteLine("stand-in payment and template service listening on {0}", args(0))
            Thread.Sleep(Timeout.Infinite)
            Return 0
        End Function

    End Module

End Namespace
