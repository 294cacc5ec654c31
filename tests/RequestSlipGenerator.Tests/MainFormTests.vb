Public Class MainFormTests

    ''' <summary>
    ''' Each button opens its dialog modally; a timer reads the dialog that is open and closes it
    ''' with its own button, so the click returns only once the dialog has ended.
    ''' </summary>
    <Fact>
    Public Sub ButtonsOpenTheEditDialogAndTheAboutBox()
        ResetState()
        Dim seen As New List(Of String)
        Using main As New frmMain(), closer As New Timer()
            AddHandler closer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms
                                            If TypeOf open Is frmEdit Then
                                                seen.Add(CType(open, frmEdit).txtTitle.Text)
                                                CType(open, frmEdit).cmdCancel.PerformClick()
                                                Exit For
                                            ElseIf TypeOf open Is frmAbout Then
                                                seen.Add(CType(open, frmAbout).lblLicensee.Text)
                                                CType(open, frmAbout).cmdOK.PerformClick()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            main.Show()
            closer.Interval = 200
            closer.Start()
            main.cmdEdit.PerformClick()
            main.cmdAbout.PerformClick()
            Assert.True(main.cmdEdit.Enabled AndAlso main.Enabled)
        End Using

        Assert.Equal(New String() {"Song Request Slip", "Trial Mode"}, seen.ToArray())
    End Sub
End Class
