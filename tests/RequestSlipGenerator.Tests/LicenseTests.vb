''' <summary>
''' CheckLicense runs against the local service that the test run started, which refuses the name,
''' and against a port where nothing listens; both cases must end unlicensed without an exception.
''' </summary>
Public Class LicenseTests

    <Fact>
    Public Sub StandInRefusesTheRegisteredName()
        ResetState()
        My.Settings.LicensedTo = "Jane Doe"
        My.Settings(UrlSetting) = StubUrl
        CheckLicense()

        Assert.False(Licensed)
        Assert.Equal("Jane Doe", LicensedTo)
    End Sub

    <Fact>
    Public Sub UnreachableServiceLeavesTrialModeWithoutError()
        ResetState()
        My.Settings(UrlSetting) = DeadUrl()
        ' Licensed is set True first, so the assertion shows that a failed call clears it.
        Licensed = True
        CheckLicense()

        Assert.False(Licensed)
    End Sub
End Class
