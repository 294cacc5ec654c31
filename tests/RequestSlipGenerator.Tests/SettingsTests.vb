''' <summary>
''' Settings, including a Font, are saved; then one value is changed without saving and the settings
''' are reloaded. The saved text, count and font name, size and bold must come back, and values
''' still at their defaults must read back as those defaults, not as empty.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub SavedSettingsAndFontsComeBackAfterReload()
        ResetState()
        Dim title As New Font(FontFamily.GenericSerif, 14, FontStyle.Bold)
        My.Settings.TextTitle = "Saved Title"
        My.Settings.RowCount = 6
        My.Settings.fontTitle = title
        My.Settings.Save()
        My.Settings.TextTitle = "Not saved"
        My.Settings.Reload()

        Assert.Equal("Saved Title", My.Settings.TextTitle)
        Assert.Equal(6, My.Settings.RowCount)
        Assert.Equal(title.Name, My.Settings.fontTitle.Name)
        Assert.Equal(14.0F, My.Settings.fontTitle.Size)
        Assert.True(My.Settings.fontTitle.Bold)
        ' Settings still at their defaults keep them through a save.
        Assert.Equal("Name", My.Settings.Text1)
        Assert.Equal(0.25F, My.Settings.PageMarginTop)
    End Sub
End Class
