Imports Eltelix.AppFx.TelteTix.Stubs

''' <summary>
''' The stand-in service, started in this process on a free loopback port, with the lines it writes
''' for the requests it gets.
''' </summary>
Public Class StandIn
    Implements IDisposable

    Public Const Site As String = "site-1"
    Public ReadOnly Prefix As String
    Private ReadOnly _log As New IO.StringWriter()
    Private ReadOnly _service As ServiceStandIn

    Public Sub New()
        Me.New(Site)
    End Sub

    Friend Sub New(ByVal site As String)
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Prefix = "http://127.0.0.1:" & port & "/TelteTixService/additional_services/"
        _service = New ServiceStandIn(Prefix, site) With {.Log = IO.TextWriter.Synchronized(_log)}
        _service.Start()
    End Sub

    ''' <summary>
    ''' The line the stand-in wrote for the last request it got.
    ''' </summary>
    Public ReadOnly Property LastRequest As String
        Get
            Return _log.ToString().TrimEnd().Split(ControlChars.Lf).Last().TrimEnd()
        End Get
    End Property

    ''' <summary>
    ''' What a request line shows when the library sent its version once and no routing header.
    ''' </summary>
    Public Shared ReadOnly Property Headers(ByVal site As String) As String
        Get
            Return "GSLBSiteInfo=" & site & " BBSPProxyVersion=" & GetType(ServiceProxy.EltelixSecurePayments).Assembly.GetName().Version.ToString()
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        _service.Stop()
    End Sub
End Class
