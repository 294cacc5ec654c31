''' <summary>
''' Each test gets a new frmEdit, built and shown by the constructor after ResetState clears
''' My.Settings and the licence state, and disposed afterwards through IDisposable. The tests set
''' the dialog's controls directly, then check what OK, Cancel and the restore button write to
''' My.Settings or show on the form. Because the settings start from a reset, Cancel must leave the
''' reset values in place: title "Song Request Slip", two columns and width 8.5.
''' </summary>
Public Class EditFormTests
    Implements IDisposable

    Private ReadOnly form As frmEdit

    ''' <summary>
    ''' xUnit makes a new instance of the class for every Fact, so this runs once per test. The
    ''' reset has to come before New frmEdit because the form shows the stored settings as soon as
    ''' it is made.
    ''' </summary>
    Public Sub New()
        ResetState()
        form = New frmEdit()
        form.Show()
    End Sub

    ''' <summary>
    ''' This runs after every test, including those where OK or Cancel has already disposed the
    ''' form; calling Dispose a second time on a Form does nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ShowsStoredSettingsAndOKSavesEveryTab()
        ' The test first checks that the form shows the stored values. It then changes a control
        ' on every tab, and OK must close the form and save each value.
        Assert.Equal(My.Settings.TextTitle, form.txtTitle.Text)
        Assert.Equal(My.Settings.RowCount, form.trackbarRows.Value)

        form.txtTitle.Text = "Club Night"
        form.txtLine1.Text = "Your name"
        form.txtLine2.Text = "Song"
        form.txtLine3.Text = "Band"
        form.txtLine4.Text = "Mix"
        form.txtFooter.Text = "Thanks"
        form.cbShowKeyChange.Checked = False
        form.ddlBorderStyle.SelectedIndex = 3
        form.cbSafetyGap.Checked = False
        form.trackbarRows.Value = 7
        form.trackbarColumns.Value = 3
        ' The page boxes take text but the settings are Single, so the text must be parsed: "8.25"
        ' has to come back as 8.25F and "1" as 1.0F.
        form.txtPageSizeWidth.Text = "8.25"
        form.txtPageSizeHeight.Text = "11.75"
        form.txtPageMarginTop.Text = "0.5"
        form.txtPageMarginBottom.Text = "0.75"
        form.txtPageMarginLeft.Text = "1"
        form.txtPageMarginRight.Text = "1.25"
        form.cmdOK.PerformClick()

        Assert.True(form.IsDisposed)
        Assert.Equal("Club Night", My.Settings.TextTitle)
        Assert.Equal(New String() {"Your name", "Song", "Band", "Mix", "Thanks"}, _
            New String() {My.Settings.Text1, My.Settings.Text2, My.Settings.Text3, My.Settings.Text4, My.Settings.TextFooter})
        Assert.False(My.Settings.ShowKeyChange)
        Assert.Equal(3, My.Settings.BorderStyle)
        Assert.False(My.Settings.UseSafetyGap)
        Assert.Equal(7, My.Settings.RowCount)
        Assert.Equal(3, My.Settings.ColumnCount)
        Assert.Equal(New Single() {8.25F, 11.75F, 0.5F, 0.75F, 1.0F, 1.25F}, _
            New Single() {My.Settings.PageSizeWidth, My.Settings.PageSizeHeight, My.Settings.PageMarginTop, _
                          My.Settings.PageMarginBottom, My.Settings.PageMarginLeft, My.Settings.PageMarginRight})
    End Sub

    <Fact>
    Public Sub CancelLeavesSettingsAsTheyWere()
        form.txtTitle.Text = "Dropped"
        form.trackbarColumns.Value = 3
        form.txtPageSizeWidth.Text = "4"
        ' Cancel after edits on two tabs must dispose the form and change no setting.
        form.cmdCancel.PerformClick()

        Assert.True(form.IsDisposed)
        Assert.Equal("Song Request Slip", My.Settings.TextTitle)
        Assert.Equal(2, My.Settings.ColumnCount)
        Assert.Equal(8.5F, My.Settings.PageSizeWidth)
    End Sub

    <Fact>
    Public Sub LayoutTabShowsRowsTimesColumns()
        ' Here lblSPP must read 18, which is 6 rows times 3 columns. The height check asserts that
        ' the label is at least as tall as its text needs.
        form.trackbarRows.Value = 6
        form.trackbarColumns.Value = 3
        form.tcMain.SelectedIndex = 1

        Assert.Equal("18", form.lblSPP.Text)
        Assert.True(form.lblSPP.Height >= form.lblSPP.PreferredHeight)
    End Sub

    <Fact>
    Public Sub RestorePageDefaultsRefillsThePageBoxes()
        form.txtPageSizeWidth.Text = "5"
        form.txtPageMarginLeft.Text = "2"
        form.tcMain.SelectedTab = form.tpPage
        ' The restore button must replace the typed 5 and 2 and refill all six boxes with the
        ' default text: 8.5 by 11, and 0.25 for each margin.
        form.cmdRestorePageDefaults.PerformClick()

        Assert.Equal(New String() {"8.5", "11", "0.25", "0.25", "0.25", "0.25"}, _
            New String() {form.txtPageSizeWidth.Text, form.txtPageSizeHeight.Text, form.txtPageMarginTop.Text, _
                          form.txtPageMarginBottom.Text, form.txtPageMarginLeft.Text, form.txtPageMarginRight.Text})
    End Sub

    <Fact>
    Public Sub UseSelectedImageStoresTheChosenPath()
        ' The test uses Blank.png from the Generic Logos folder beside the program. The preview
        ' must be visible once Use Logo is checked and the path is set, and OK must store that
        ' exact path.
        Dim logo As String = IO.Path.Combine(Application.StartupPath, "Generic Logos", "Blank.png")
        form.tcEffects.SelectedTab = form.tpLogo
        form.rbUseLogo.Checked = True
        form.txtLogoPath.Text = logo
        Assert.True(form.panelLogoPreview.Visible)
        form.cmdOK.PerformClick()

        Assert.Equal(logo, My.Settings.LogoPath)
    End Sub

    <Fact>
    Public Sub NoLogoStoresAnEmptyPathAndHidesThePreview()
        ' The stored path must be set before a form is made, so the fixture's form is disposed and
        ' a second one is built. That form must open with Use Logo checked. Switching to No Logo
        ' must hide the preview, and OK must store "".
        My.Settings.LogoPath = "/tmp/old.png"
        form.Dispose()
        Dim withLogo As New frmEdit()
        withLogo.Show()
        withLogo.tcEffects.SelectedTab = withLogo.tpLogo
        Assert.True(withLogo.rbUseLogo.Checked)

        withLogo.rbNoLogo.Checked = True
        Assert.False(withLogo.panelLogoPreview.Visible)
        withLogo.cmdOK.PerformClick()

        Assert.Equal("", My.Settings.LogoPath)
    End Sub

    <Fact>
    Public Sub TrialModeDisablesTheFooterFont()
        ' ResetState leaves Licensed False, so only the footer font button is disabled; the title
        ' font button stays enabled.
        Assert.False(form.cmdFooterFont.Enabled)
        Assert.True(form.cmdTitleFont.Enabled)
    End Sub
End Class
