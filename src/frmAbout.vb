Option Explicit On
Public Class frmAbout
    Private Sub frmAbout_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load


        lblAppTitle.Text = My.Application.Info.Title
        lblVersion.Text = "Version " & Application.ProductVersion

        'if licensed to someone,
        'show their name in the about box
        If Licensed Then
            ' Either branch replaces the designer's placeholder text "UNREGISTERED".
            lblLicensee.Text = LicensedTo
            lblLicensee.ForeColor = Color.DarkBlue
        Else
            lblLicensee.Text = "Trial Mode"
            lblLicensee.ForeColor = Color.Red
        End If

        ' Starting the credits at the panel's height puts them just below its visible bottom edge,
        ' so they scroll up into view.
        txtCredits.Top = panelCredits.Height
        txtCredits.Left = 0
        txtCredits.Width = panelCredits.Width
        ' The fixed height of 100 decides how far the text travels before it wraps, because the
        ' tick handler compares Top against minus this height.
        txtCredits.Height = 100

        txtCredits.Text = _
            "Developed by Martin K. Privitra" & vbNewLine & vbNewLine & vbNewLine & _
            "Additional Thanks to:" & vbNewLine & vbNewLine & _
            "Carl Brennan" & vbNewLine & _
            "Dana Whitfield" & vbNewLine & _
            "Sam Ortega"


    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Disposing closes the form and its component container, which includes the scroll timer.
        Me.Dispose()
    End Sub

    Private Sub hlLSwebsite_LinkClicked _
        (ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
        Handles hlLSwebsite.LinkClicked

        System.Diagnostics.Process.Start("http://www.galriro.example")

    End Sub

    'Process credit scrolling
    Private Sub timerCreditScroll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerCreditScroll.Tick


        ' With a 70-pixel panel and 100-pixel text, each tick moves Top up by one pixel. At -101
        ' it resets to 70, giving a continuous loop of 171 ticks.
        If txtCredits.Top < -txtCredits.Height Then
            txtCredits.Top = panelCredits.Height
        End If

        txtCredits.Top -= 1
        Application.DoEvents()
    End Sub
End Class
