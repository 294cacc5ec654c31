<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the address of the web service stand-in that the test command started,
''' a localhost address where nothing listens, and a clean start for My.Settings.
''' </summary>
Friend Module TestSupport
    Friend Const UrlSetting As String = "Request_Slip_Generator_com_galriro_www_WebServices"

    Friend ReadOnly Property StubUrl() As String
        Get
            Return Environment.GetEnvironmentVariable("RSG_STUB_URL")
        End Get
    End Property

    Friend Function DeadUrl() As String
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Return "http://localhost:" & port & "/webservices/webservices.asmx"
    End Function

    ''' <summary>
    ''' Drops what the last test left in My.Settings, saved or not, and the licence state.
    ''' </summary>
    Friend Sub ResetState()
        My.Settings.Reset()
        Licensed = False
        LicensedTo = Nothing
    End Sub
End Module
