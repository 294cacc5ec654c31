<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblLicensee = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.hlLSwebsite = New System.Windows.Forms.LinkLabel
        Me.cmdOK = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblAppTitle = New System.Windows.Forms.Label
        Me.panelCredits = New System.Windows.Forms.Panel
        Me.txtCredits = New System.Windows.Forms.TextBox
        Me.timerCreditScroll = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.panelCredits.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, -1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(284, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Licensed to"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLicensee
        '
        Me.lblLicensee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicensee.ForeColor = System.Drawing.Color.Black
        Me.lblLicensee.Location = New System.Drawing.Point(15, 16)
        Me.lblLicensee.Name = "lblLicensee"
        Me.lblLicensee.Size = New System.Drawing.Size(281, 22)
        Me.lblLicensee.TabIndex = 8
        Me.lblLicensee.Text = "UNREGISTERED"
        Me.lblLicensee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(100, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'hlLSwebsite
        '
        Me.hlLSwebsite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.hlLSwebsite.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.hlLSwebsite.Location = New System.Drawing.Point(72, 178)
        Me.hlLSwebsite.Margin = New System.Windows.Forms.Padding(0)
        Me.hlLSwebsite.Name = "hlLSwebsite"
        Me.hlLSwebsite.Size = New System.Drawing.Size(120, 19)
        Me.hlLSwebsite.TabIndex = 19
        Me.hlLSwebsite.TabStop = True
        Me.hlLSwebsite.Text = "Privitra Systems"
        Me.hlLSwebsite.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOK.Location = New System.Drawing.Point(243, 175)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 15
        Me.cmdOK.Text = "OK"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblLicensee)
        Me.Panel1.Location = New System.Drawing.Point(12, 124)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(311, 40)
        Me.Panel1.TabIndex = 20
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(9, 178)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 18)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "©Copyright"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(118, 33)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(205, 16)
        Me.lblVersion.TabIndex = 13
        Me.lblVersion.Text = "Version"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAppTitle
        '
        Me.lblAppTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblAppTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAppTitle.Location = New System.Drawing.Point(118, 7)
        Me.lblAppTitle.Name = "lblAppTitle"
        Me.lblAppTitle.Size = New System.Drawing.Size(205, 24)
        Me.lblAppTitle.TabIndex = 12
        Me.lblAppTitle.Text = "App Title"
        Me.lblAppTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'panelCredits
        '
        Me.panelCredits.Controls.Add(Me.txtCredits)
        Me.panelCredits.Location = New System.Drawing.Point(118, 52)
        Me.panelCredits.Name = "panelCredits"
        Me.panelCredits.Size = New System.Drawing.Size(205, 70)
        Me.panelCredits.TabIndex = 23
        '
        'txtCredits
        '
        Me.txtCredits.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtCredits.BackColor = System.Drawing.Color.White
        Me.txtCredits.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCredits.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCredits.ForeColor = System.Drawing.Color.DimGray
        Me.txtCredits.Location = New System.Drawing.Point(14, 19)
        Me.txtCredits.Multiline = True
        Me.txtCredits.Name = "txtCredits"
        Me.txtCredits.ReadOnly = True
        Me.txtCredits.ShortcutsEnabled = False
        Me.txtCredits.Size = New System.Drawing.Size(151, 28)
        Me.txtCredits.TabIndex = 0
        Me.txtCredits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'timerCreditScroll
        '
        Me.timerCreditScroll.Enabled = True
        '
        'frmAbout
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(335, 211)
        Me.Controls.Add(Me.panelCredits)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.hlLSwebsite)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblAppTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.panelCredits.ResumeLayout(False)
        Me.panelCredits.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblLicensee As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents hlLSwebsite As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblAppTitle As System.Windows.Forms.Label
    Friend WithEvents panelCredits As System.Windows.Forms.Panel
    Friend WithEvents txtCredits As System.Windows.Forms.TextBox
    Friend WithEvents timerCreditScroll As System.Windows.Forms.Timer
End Class
