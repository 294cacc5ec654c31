''' <summary>
''' With the licence state reset to trial mode, the About box must show Trial Mode in red as
''' licensee, next to the fixed title and version text.
''' </summary>
Public Class AboutFormTests

    <Fact>
    Public Sub TrialModeShowsInRedWithTitleAndVersion()
        ResetState()
        Using form As New frmAbout()
            form.Show()

            Assert.Equal("Trial Mode", form.lblLicensee.Text)
            Assert.Equal(Color.Red, form.lblLicensee.ForeColor)
            Assert.Equal("Request Slip Generator", form.lblAppTitle.Text)
            Assert.Equal("Version 1.0.0", form.lblVersion.Text)
        End Using
    End Sub
End Class
