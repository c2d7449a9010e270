<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ActiveDesktop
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ActiveDesktop))
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.MainListView = New System.Windows.Forms.ListView()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.GroupButton = New System.Windows.Forms.Button()
        Me.DelGroupButton = New System.Windows.Forms.Button()
        Me.DeItemButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DescriptionTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DescriptionTextBox.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.DescriptionTextBox.Location = New System.Drawing.Point(12, 12)
        Me.DescriptionTextBox.Multiline = True
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.ReadOnly = True
        Me.DescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionTextBox.Size = New System.Drawing.Size(570, 90)
        Me.DescriptionTextBox.TabIndex = 10
        Me.DescriptionTextBox.TabStop = False
        '
        'MainListView
        '
        Me.MainListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.MainListView.AutoArrange = False
        Me.MainListView.HideSelection = False
        Me.MainListView.LabelEdit = True
        Me.MainListView.Location = New System.Drawing.Point(12, 108)
        Me.MainListView.MultiSelect = False
        Me.MainListView.Name = "MainListView"
        Me.MainListView.Size = New System.Drawing.Size(570, 398)
        Me.MainListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.MainListView.TabIndex = 11
        Me.MainListView.UseCompatibleStateImageBehavior = False
        Me.MainListView.View = System.Windows.Forms.View.Details
        '
        'ApplyButton
        '
        Me.ApplyButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ApplyButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ApplyButton.Image = CType(resources.GetObject("ApplyButton.Image"), System.Drawing.Image)
        Me.ApplyButton.Location = New System.Drawing.Point(376, 512)
        Me.ApplyButton.Name = "ApplyButton"
        Me.ApplyButton.Size = New System.Drawing.Size(125, 66)
        Me.ApplyButton.TabIndex = 12
        Me.ApplyButton.Text = "Apply changes"
        Me.ApplyButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CloseButton.Location = New System.Drawing.Point(507, 512)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 66)
        Me.CloseButton.TabIndex = 13
        Me.CloseButton.Text = "Cancel"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AddButton.Image = CType(resources.GetObject("AddButton.Image"), System.Drawing.Image)
        Me.AddButton.Location = New System.Drawing.Point(143, 512)
        Me.AddButton.Name = "AddButton"
        Me.AddButton.Size = New System.Drawing.Size(186, 30)
        Me.AddButton.TabIndex = 14
        Me.AddButton.Text = "Add Exclusion..." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.AddButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'GroupButton
        '
        Me.GroupButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupButton.Image = CType(resources.GetObject("GroupButton.Image"), System.Drawing.Image)
        Me.GroupButton.Location = New System.Drawing.Point(12, 512)
        Me.GroupButton.Name = "GroupButton"
        Me.GroupButton.Size = New System.Drawing.Size(125, 30)
        Me.GroupButton.TabIndex = 15
        Me.GroupButton.Text = "Add Group..."
        Me.GroupButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GroupButton.UseVisualStyleBackColor = True
        '
        'DelGroupButton
        '
        Me.DelGroupButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DelGroupButton.Image = CType(resources.GetObject("DelGroupButton.Image"), System.Drawing.Image)
        Me.DelGroupButton.Location = New System.Drawing.Point(12, 548)
        Me.DelGroupButton.Name = "DelGroupButton"
        Me.DelGroupButton.Size = New System.Drawing.Size(125, 30)
        Me.DelGroupButton.TabIndex = 16
        Me.DelGroupButton.Text = "Delete Group..."
        Me.DelGroupButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DelGroupButton.UseVisualStyleBackColor = True
        '
        'DeItemButton
        '
        Me.DeItemButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DeItemButton.Image = CType(resources.GetObject("DeItemButton.Image"), System.Drawing.Image)
        Me.DeItemButton.Location = New System.Drawing.Point(144, 548)
        Me.DeItemButton.Name = "DeItemButton"
        Me.DeItemButton.Size = New System.Drawing.Size(185, 30)
        Me.DeItemButton.TabIndex = 17
        Me.DeItemButton.Text = "Delete Exclusion..."
        Me.DeItemButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.DeItemButton.UseVisualStyleBackColor = True
        '
        'Form_ActiveDesktop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(108.0!, 108.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(594, 583)
        Me.Controls.Add(Me.DeItemButton)
        Me.Controls.Add(Me.DelGroupButton)
        Me.Controls.Add(Me.GroupButton)
        Me.Controls.Add(Me.AddButton)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.MainListView)
        Me.Controls.Add(Me.DescriptionTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ActiveDesktop"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " VSS Backup Service Exclusions List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents GroupButton As System.Windows.Forms.Button
    Friend WithEvents DelGroupButton As System.Windows.Forms.Button
    Friend WithEvents DeItemButton As System.Windows.Forms.Button
    Public WithEvents MainListView As System.Windows.Forms.ListView
End Class
