<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox))
        Me.TextBoxDescription = New System.Windows.Forms.TextBox()
        Me.LabelCompanyName = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelProductName = New System.Windows.Forms.Label()
        Me.HomeButton = New System.Windows.Forms.Button()
        Me.DesrcLabel = New System.Windows.Forms.Label()
        Me.BetaLabel = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.VersionButton = New System.Windows.Forms.Button()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.LicButton = New System.Windows.Forms.Button()
        Me.RegLabel = New System.Windows.Forms.Label()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBoxDescription
        '
        Me.TextBoxDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxDescription.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxDescription.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBoxDescription.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBoxDescription.Location = New System.Drawing.Point(12, 201)
        Me.TextBoxDescription.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.TextBoxDescription.Multiline = True
        Me.TextBoxDescription.Name = "TextBoxDescription"
        Me.TextBoxDescription.ReadOnly = True
        Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxDescription.Size = New System.Drawing.Size(575, 166)
        Me.TextBoxDescription.TabIndex = 0
        Me.TextBoxDescription.TabStop = False
        Me.TextBoxDescription.Text = resources.GetString("TextBoxDescription.Text")
        '
        'LabelCompanyName
        '
        Me.LabelCompanyName.AutoSize = True
        Me.LabelCompanyName.BackColor = System.Drawing.Color.White
        Me.LabelCompanyName.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LabelCompanyName.Location = New System.Drawing.Point(172, 120)
        Me.LabelCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCompanyName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelCompanyName.Name = "LabelCompanyName"
        Me.LabelCompanyName.Size = New System.Drawing.Size(118, 17)
        Me.LabelCompanyName.TabIndex = 0
        Me.LabelCompanyName.Text = "Company Name"
        Me.LabelCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCopyright
        '
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.BackColor = System.Drawing.Color.White
        Me.LabelCopyright.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LabelCopyright.Location = New System.Drawing.Point(172, 145)
        Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelCopyright.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(77, 17)
        Me.LabelCopyright.TabIndex = 0
        Me.LabelCopyright.Text = "Copyright"
        Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.BackColor = System.Drawing.Color.White
        Me.LabelVersion.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(172, 95)
        Me.LabelVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelVersion.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(61, 17)
        Me.LabelVersion.TabIndex = 0
        Me.LabelVersion.Text = "Version"
        Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelProductName
        '
        Me.LabelProductName.AutoSize = True
        Me.LabelProductName.BackColor = System.Drawing.Color.White
        Me.LabelProductName.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LabelProductName.Location = New System.Drawing.Point(172, 12)
        Me.LabelProductName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.LabelProductName.MaximumSize = New System.Drawing.Size(0, 17)
        Me.LabelProductName.Name = "LabelProductName"
        Me.LabelProductName.Size = New System.Drawing.Size(127, 17)
        Me.LabelProductName.TabIndex = 0
        Me.LabelProductName.Text = "Product Name"
        Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'HomeButton
        '
        Me.HomeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.HomeButton.Image = CType(resources.GetObject("HomeButton.Image"), System.Drawing.Image)
        Me.HomeButton.Location = New System.Drawing.Point(12, 373)
        Me.HomeButton.Name = "HomeButton"
        Me.HomeButton.Size = New System.Drawing.Size(98, 39)
        Me.HomeButton.TabIndex = 2
        Me.HomeButton.Text = "Homepage"
        Me.HomeButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HomeButton.UseVisualStyleBackColor = True
        '
        'DesrcLabel
        '
        Me.DesrcLabel.AutoEllipsis = True
        Me.DesrcLabel.AutoSize = True
        Me.DesrcLabel.BackColor = System.Drawing.Color.White
        Me.DesrcLabel.Font = New System.Drawing.Font("Bookman Old Style", 10.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.DesrcLabel.ForeColor = System.Drawing.Color.DimGray
        Me.DesrcLabel.Location = New System.Drawing.Point(228, 38)
        Me.DesrcLabel.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.DesrcLabel.MaximumSize = New System.Drawing.Size(0, 17)
        Me.DesrcLabel.Name = "DesrcLabel"
        Me.DesrcLabel.Size = New System.Drawing.Size(86, 17)
        Me.DesrcLabel.TabIndex = 3
        Me.DesrcLabel.Text = "Description"
        Me.DesrcLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BetaLabel
        '
        Me.BetaLabel.AutoSize = True
        Me.BetaLabel.BackColor = System.Drawing.Color.White
        Me.BetaLabel.Location = New System.Drawing.Point(285, 85)
        Me.BetaLabel.Name = "BetaLabel"
        Me.BetaLabel.Size = New System.Drawing.Size(37, 15)
        Me.BetaLabel.TabIndex = 5
        Me.BetaLabel.Text = "BETA"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TextBox1.Location = New System.Drawing.Point(-7, -72)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(612, 267)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.TabStop = False
        '
        'OKButton
        '
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.BackColor = System.Drawing.Color.White
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Image = My.Resources.Resources.OK16
        Me.OKButton.Location = New System.Drawing.Point(504, 373)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(83, 39)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&OK"
        Me.OKButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'VersionButton
        '
        Me.VersionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.VersionButton.Image = CType(resources.GetObject("VersionButton.Image"), System.Drawing.Image)
        Me.VersionButton.Location = New System.Drawing.Point(220, 373)
        Me.VersionButton.Name = "VersionButton"
        Me.VersionButton.Size = New System.Drawing.Size(98, 39)
        Me.VersionButton.TabIndex = 7
        Me.VersionButton.Text = "Version History"
        Me.VersionButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.VersionButton.UseVisualStyleBackColor = True
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.BackColor = System.Drawing.Color.White
        Me.LogoPictureBox.Image = My.Resources.Resources.Console256
        Me.LogoPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(133, 137)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'LicButton
        '
        Me.LicButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LicButton.Image = My.Resources.Resources.StackOfFinancialPapers16
        Me.LicButton.Location = New System.Drawing.Point(116, 373)
        Me.LicButton.Name = "LicButton"
        Me.LicButton.Size = New System.Drawing.Size(98, 39)
        Me.LicButton.TabIndex = 1
        Me.LicButton.Text = "License"
        Me.LicButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.LicButton.UseVisualStyleBackColor = True
        '
        'RegLabel
        '
        Me.RegLabel.AutoSize = True
        Me.RegLabel.BackColor = System.Drawing.Color.White
        Me.RegLabel.Font = New System.Drawing.Font("MS Reference Sans Serif", 9.333333!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RegLabel.Location = New System.Drawing.Point(173, 170)
        Me.RegLabel.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
        Me.RegLabel.MaximumSize = New System.Drawing.Size(0, 17)
        Me.RegLabel.Name = "RegLabel"
        Me.RegLabel.Size = New System.Drawing.Size(204, 17)
        Me.RegLabel.TabIndex = 8
        Me.RegLabel.Text = "Registration status: loading"
        Me.RegLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(599, 424)
        Me.Controls.Add(Me.RegLabel)
        Me.Controls.Add(Me.VersionButton)
        Me.Controls.Add(Me.BetaLabel)
        Me.Controls.Add(Me.LabelProductName)
        Me.Controls.Add(Me.DesrcLabel)
        Me.Controls.Add(Me.HomeButton)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.LicButton)
        Me.Controls.Add(Me.LabelCompanyName)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.TextBoxDescription)
        Me.Controls.Add(Me.TextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AboutBox"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents LabelCompanyName As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LicButton As System.Windows.Forms.Button
    Friend WithEvents HomeButton As System.Windows.Forms.Button
    Friend WithEvents DesrcLabel As System.Windows.Forms.Label
    Friend WithEvents BetaLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents VersionButton As System.Windows.Forms.Button
    Friend WithEvents RegLabel As System.Windows.Forms.Label

End Class
