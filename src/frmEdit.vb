Public Class frmEdit
    ''' <summary>
    ''' The three fonts are working copies. They are filled from settings on load, changed only by
    ''' the font buttons, and written back only by SaveToSettings, so Cancel discards any font
    ''' changes.
    ''' </summary>
    Private fontTitle As Font
    Private fontLines As Font
    Private fontFooter As Font

    Private Sub frmEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The page fields mirror the settings one-for-one. SaveToSettings writes the same fields
        ' back in the same way, so any field added here needs a matching line there.
        txtPageMarginBottom.Text = My.Settings.PageMarginBottom
        txtPageMarginLeft.Text = My.Settings.PageMarginLeft
        txtPageMarginRight.Text = My.Settings.PageMarginRight
        txtPageMarginTop.Text = My.Settings.PageMarginTop
        txtPageSizeHeight.Text = My.Settings.PageSizeHeight
        txtPageSizeWidth.Text = My.Settings.PageSizeWidth

        ' TrackBar.Value rejects values outside Minimum..Maximum (columns 2–3, rows 4–7 in the
        ' designer), so a stored count outside those ranges makes the form fail to load.
        trackbarColumns.Value = My.Settings.ColumnCount
        trackbarRows.Value = My.Settings.RowCount

        txtTitle.Text = My.Settings.TextTitle
        txtLine1.Text = My.Settings.Text1
        txtLine2.Text = My.Settings.Text2
        txtLine3.Text = My.Settings.Text3
        txtLine4.Text = My.Settings.Text4
        cbShowKeyChange.Checked = My.Settings.ShowKeyChange
        txtFooter.Text = My.Settings.TextFooter

        ' The footer font button is enabled only when Licensed is true. The other text and font
        ' controls are always enabled.
        cmdFooterFont.Enabled = Licensed

        fontTitle = My.Settings.fontTitle
        fontLines = My.Settings.fontLines
        fontFooter = My.Settings.fontFooter

        ' An empty LogoPath is the stored form of "No Logo". Both radio buttons and the preview
        ' panel are set from that one test so they start out consistent.
        rbNoLogo.Checked = (My.Settings.LogoPath = "")
        rbUseLogo.Checked = Not (My.Settings.LogoPath = "")
        panelLogoPreview.Visible = Not (My.Settings.LogoPath = "")
        txtLogoPath.Text = My.Settings.LogoPath

        ' Loads the preview image from the path just placed in the hidden txtLogoPath.
        ShowLogo()

        ' The stored style is a list index into the four designer items, so it must be 0 to 3 or
        ' the assignment fails.
        ddlBorderStyle.SelectedIndex = My.Settings.BorderStyle
        cbSafetyGap.Checked = My.Settings.UseSafetyGap

    End Sub

    Private Sub cmdTitleFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTitleFont.Click
        ' The dialog opens on the current font. Only OK replaces the field, so cancelling the
        ' dialog leaves it untouched.
        FontDialog1.Font = fontTitle
        Dim result As Windows.Forms.DialogResult
        result = FontDialog1.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            fontTitle = FontDialog1.Font
        End If
    End Sub

    Private Sub cmdLinesFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLinesFont.Click
        FontDialog1.Font = fontLines
        Dim result As Windows.Forms.DialogResult
        result = FontDialog1.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            fontLines = FontDialog1.Font
        End If
    End Sub

    Private Sub cmdFooterFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFooterFont.Click
        FontDialog1.Font = fontFooter
        Dim result As Windows.Forms.DialogResult
        result = FontDialog1.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            fontFooter = FontDialog1.Font
        End If
    End Sub

    ''' <summary>
    ''' rbNoLogo and rbUseLogo share one container, so choosing either fires this handler. This
    ''' handler alone shows or hides the logo controls.
    ''' </summary>
    Private Sub rbNoLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNoLogo.CheckedChanged
        If rbNoLogo.Checked = True Then
            panelLogoPreview.Visible = False
        Else
            panelLogoPreview.Visible = True
        End If

    End Sub

    Private Sub rbUseLogo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUseLogo.CheckedChanged
    End Sub

    Private Sub cmdSelectGenericLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectGenericLogo.Click
        ' Generic logos are expected in a folder beside the executable. The custom logo button
        ' starts in the user's Pictures folder instead.
        ofdImage.InitialDirectory = Application.StartupPath & "\Generic Logos"

        Dim result As Windows.Forms.DialogResult
        result = ofdImage.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            ' txtLogoPath is hidden and read-only. It is the only place the chosen path is kept
            ' until SaveToSettings reads it.
            txtLogoPath.Text = ofdImage.FileName
            ShowLogo()
        End If
    End Sub

    Private Sub cmdSelectCustomLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectCustomLogo.Click
        ofdImage.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures

        Dim result As Windows.Forms.DialogResult
        result = ofdImage.ShowDialog(Me)
        If (result = Windows.Forms.DialogResult.OK) Then
            txtLogoPath.Text = ofdImage.FileName
            ShowLogo()
        End If
    End Sub

    Private Sub ShowLogo()
        imgLogo.ImageLocation = txtLogoPath.Text
    End Sub

    Private Sub trackbarColumns_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackbarColumns.Scroll
        LayoutPreview()
    End Sub

    Private Sub trackbarRows_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackbarRows.Scroll
        LayoutPreview()
    End Sub

    ''' <summary>
    ''' Draws a rough grid of the page on the preview panel and shows rows times columns as slips
    ''' per page.
    ''' </summary>
    Private Sub LayoutPreview()
        Dim rowCount As Integer
        Dim colCount As Integer

        rowCount = trackbarRows.Value
        colCount = trackbarColumns.Value

        Dim slipHeight As Integer
        Dim slipWidth As Integer

        ' Int truncates, so the last row or column takes the remainder. For example, a
        ' 259-pixel-high panel with 4 rows gives 64-pixel slips, with lines at 64, 128 and 192. A
        ' 200-pixel-wide panel with 2 columns gives one line at 100, and lblSPP shows 8.
        slipHeight = Int(panelSTFpreview.Height / rowCount)
        slipWidth = Int(panelSTFpreview.Width / colCount)

        ' The grid is drawn straight onto the panel rather than in a Paint handler. That is why it
        ' is redrawn each time a trackbar scrolls or the Layout tab is chosen.
        Using previewGraphics As Graphics = panelSTFpreview.CreateGraphics(), pen1 As New Pen(Color.DarkGray, 1)
            previewGraphics.Clear(Color.White)
            Dim x As Integer


            For x = 1 To rowCount - 1
                previewGraphics.DrawLine(pen1, 0, x * slipHeight, panelSTFpreview.Width, x * slipHeight)
            Next

            For x = 1 To colCount - 1
                previewGraphics.DrawLine(pen1, x * slipWidth, 0, x * slipWidth, panelSTFpreview.Height)
            Next
        End Using

        lblSPP.Text = (rowCount * colCount).ToString

    End Sub

    Private Sub tcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        ' Index 1 is tpLayout, the second page added to tcMain. The grid is first drawn when that
        ' tab is chosen, not when the form loads.
        If tcMain.SelectedIndex = 1 Then
            LayoutPreview()
        End If
    End Sub

    Private Sub cmdRestorePageDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestorePageDefaults.Click
        ' The defaults are 8.5 by 11 inch paper with quarter-inch margins. Only the text boxes
        ' change here; settings change only on OK.
        txtPageSizeWidth.Text = 8.5
        txtPageSizeHeight.Text = 11
        txtPageMarginTop.Text = 0.25
        txtPageMarginBottom.Text = 0.25
        txtPageMarginLeft.Text = 0.25
        txtPageMarginRight.Text = 0.25

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Settings are written before Dispose closes the form.
        SaveToSettings()
        Me.Dispose()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes without calling SaveToSettings, so every edit on every tab is dropped.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every control and font field into My.Settings, mirroring what frmEdit_Load reads.
    ''' </summary>
    Private Sub SaveToSettings()
        My.Settings.PageMarginBottom = txtPageMarginBottom.Text
        My.Settings.PageMarginLeft = txtPageMarginLeft.Text
        My.Settings.PageMarginRight = txtPageMarginRight.Text
        My.Settings.PageMarginTop = txtPageMarginTop.Text
        My.Settings.PageSizeHeight = txtPageSizeHeight.Text
        My.Settings.PageSizeWidth = txtPageSizeWidth.Text

        My.Settings.ColumnCount = trackbarColumns.Value
        My.Settings.RowCount = trackbarRows.Value
        My.Settings.TextTitle = txtTitle.Text
        My.Settings.Text1 = txtLine1.Text
        My.Settings.Text2 = txtLine2.Text
        My.Settings.Text3 = txtLine3.Text
        My.Settings.Text4 = txtLine4.Text
        My.Settings.ShowKeyChange = cbShowKeyChange.Checked
        My.Settings.TextFooter = txtFooter.Text
        My.Settings.fontTitle = fontTitle
        My.Settings.fontLines = fontLines
        My.Settings.fontFooter = fontFooter

        'No Logo
        If (rbNoLogo.Checked = True) Then
            ' Choosing No Logo stores an empty path and drops the previously chosen file. The next
            ' load then selects No Logo again.
            My.Settings.LogoPath = ""
        Else
            My.Settings.LogoPath = txtLogoPath.Text
        End If

        ' The border style is saved as the list position, so reordering the combo items changes
        ' the meaning of saved values.
        My.Settings.BorderStyle = ddlBorderStyle.SelectedIndex
        My.Settings.UseSafetyGap = cbSafetyGap.Checked
    End Sub

End Class
