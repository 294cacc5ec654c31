' Calls each operation of the SOAP client against the local service whose address the test run
' puts in RSG_STUB_URL. It checks version data from the data file, 0 from both key checks,
' refusals that name the key and computer, and a successful connection test. An asynchronous call
' is checked for both its result and its error. A last test checks how the client sets
' UseDefaultCredentials from its URL. The constructor resets settings before each test because
' that last test writes the URL setting.
Imports Request_Slip_Generator.com.galriro.www

''' <summary>
''' The SOAP client against the stand-in service that the test command started.
''' </summary>
Public Class WebServicesTests

    Public Sub New()
        ResetState()
    End Sub

    Private Function Client() As WebServices
        Dim service As New WebServices()
        ' Each call gets a new client, pointed here at the service address rather than at whatever
        ' URL the setting holds.
        service.Url = StubUrl
        Return service
    End Function

    Private Function Request() As objActivateLicenseV3
        Dim oAL As New objActivateLicenseV3()
        oAL.KeyName = "KEY-1234"
        oAL.ProductID = ProductCode
        oAL.ComputerName = "slip-pc"
        Return oAL
    End Function

    <Fact>
    Public Sub VersionCheckAnswersFromTheDataFile()
        Dim version As VersionInfo = Client().VersionCheck(ProductCode)

        Assert.Equal("1.0.0", version.VersionString)
        Assert.Equal("http://www.galriro.example/downloads/RequestSlipGenerator.zip", version.DownloadURL)
        Assert.Equal("First release.", version.UpdateInfo)
        ' The service sends an empty response for a product that the data file lacks, and the
        ' client turns it into Nothing.
        Assert.Null(Client().VersionCheck("NoSuchProduct"))
    End Sub

    <Fact>
    Public Sub LicenceChecksAnswerZero()
        Assert.Equal(0L, Client().CheckKey(ProductCode, "Jane Doe", "slip-pc"))
        Assert.Equal(0L, Client().KeyCheckV3(Request()))
    End Sub

    <Fact>
    Public Sub ActivationConfirmationAndDeactivationAreRefused()
        Dim answers() As ReturnMessageV3 = { _
            Client().ActivateLicenseV3(Request()), _
            Client().ActivateLicenseConfirmV3(ProductCode, "KEY-1234", "slip-pc"), _
            Client().DeActivateLicenseV3(ProductCode, "KEY-1234", "slip-pc")}

        For Each answer As ReturnMessageV3 In answers
            Assert.False(answer.Succeeded)
            Assert.Contains("KEY-1234", answer.Message)
            Assert.Contains("slip-pc", answer.Message)
            Assert.Equal(0L, answer.ExpDateBin)
        Next
    End Sub

    <Fact>
    Public Sub ConnectionTestSucceeds()
        Assert.True(Client().ConnectionTestV3().Succeeded)
    End Sub

    <Fact>
    Public Sub AsyncCallRaisesCompletedWithResultOrError()
        Dim service As WebServices = Client()
        Dim done As New Threading.AutoResetEvent(False)
        Dim args As ConnectionTestV3CompletedEventArgs = Nothing
        AddHandler service.ConnectionTestV3Completed, Sub(sender As Object, e As ConnectionTestV3CompletedEventArgs)
                                                          args = e
                                                          done.Set()
                                                      End Sub

        ' Both calls share one handler, and done is an AutoResetEvent, so each WaitOne uses up one
        ' Set and the second wait needs the second completion. The 30-second limit keeps a lost
        ' callback from hanging the run.
        service.ConnectionTestV3Async("first")
        Assert.True(done.WaitOne(30000))
        Assert.Null(args.Error)
        Assert.Equal("first", args.UserState)
        Assert.True(args.Result.Succeeded)

        ' With no listener on this port the second call fails, and the failure arrives as a
        ' WebException in the event args instead of being thrown.
        service.Url = DeadUrl()
        service.ConnectionTestV3Async("second")
        Assert.True(done.WaitOne(30000))
        Assert.IsType(Of Net.WebException)(args.Error)
    End Sub

    <Fact>
    Public Sub LocalhostUrlTurnsDefaultCredentialsOnUntilTheUrlMovesAway()
        ' A client made with New takes its URL from this setting. A localhost URL there turns
        ' UseDefaultCredentials on, and moving Url elsewhere turns it off again, unless it was set
        ' True by hand, as the second client shows.
        My.Settings(UrlSetting) = "http://localhost:8080/webservices/webservices.asmx"
        Dim implicit As New WebServices()
        Assert.True(implicit.UseDefaultCredentials)
        implicit.Url = "http://www.galriro.example/webservices/webservices.asmx"
        Assert.False(implicit.UseDefaultCredentials)

        Dim explicit As New WebServices()
        explicit.UseDefaultCredentials = True
        explicit.Url = "http://www.galriro.example/webservices/webservices.asmx"
        Assert.True(explicit.UseDefaultCredentials)
    End Sub
End Class
