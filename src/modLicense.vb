''' <summary>
''' The licence state that frmEdit and frmAbout read. CheckLicense sets it once at start-up from
''' the licence service; until then, and whenever the service does not confirm the key, the
''' program runs in trial mode.
''' </summary>
Public Module modLicense
    Public Const ProductCode As String = "RequestSlipGenerator"

    Public Licensed As Boolean = False
    Public LicensedTo As String

    Public Sub CheckLicense()
        LicensedTo = My.Settings.LicensedTo
        Try
            ' Only an answer above 0 from the service counts as a licence.
            Licensed = (New com.galriro.www.WebServices().CheckKey(ProductCode, LicensedTo, My.Computer.Name) > 0)
        Catch ex As Exception
            ' An unreachable service or a fault leaves the program in trial mode.
            Licensed = False
        End Try
    End Sub
End Module
