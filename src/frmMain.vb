Public Class frmMain

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' A new dialog each time, so it always loads from the current settings.
        Using dialog As New frmEdit()
            dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub cmdAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
        Using dialog As New frmAbout()
            dialog.ShowDialog(Me)
        End Using
    End Sub
End Class
