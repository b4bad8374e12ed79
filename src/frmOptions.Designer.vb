<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.chkSortByLength = New System.Windows.Forms.CheckBox
        Me.chkShowMessageAfterCopying = New System.Windows.Forms.CheckBox
        Me.grpEnabledShorteners = New System.Windows.Forms.GroupBox
        Me.chkSelectDeselectAll = New System.Windows.Forms.CheckBox
        Me.pnlEnabledURLShorteners = New System.Windows.Forms.Panel
        Me.grpOptions.SuspendLayout()
        Me.grpEnabledShorteners.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.AutoSize = True
        Me.btnOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnOK.Location = New System.Drawing.Point(192, 451)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(32, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.AutoSize = True
        Me.btnCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnCancel.Location = New System.Drawing.Point(230, 451)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpOptions
        '
        Me.grpOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOptions.Controls.Add(Me.chkSortByLength)
        Me.grpOptions.Controls.Add(Me.chkShowMessageAfterCopying)
        Me.grpOptions.Location = New System.Drawing.Point(12, 12)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(268, 70)
        Me.grpOptions.TabIndex = 2
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'chkSortByLength
        '
        Me.chkSortByLength.AutoSize = True
        Me.chkSortByLength.Checked = True
        Me.chkSortByLength.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSortByLength.Location = New System.Drawing.Point(6, 42)
        Me.chkSortByLength.Name = "chkSortByLength"
        Me.chkSortByLength.Size = New System.Drawing.Size(125, 17)
        Me.chkSortByLength.TabIndex = 1
        Me.chkSortByLength.Text = "Sort URLs by Length"
        Me.chkSortByLength.UseVisualStyleBackColor = True
        '
        'chkShowMessageAfterCopying
        '
        Me.chkShowMessageAfterCopying.AutoSize = True
        Me.chkShowMessageAfterCopying.Checked = True
        Me.chkShowMessageAfterCopying.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowMessageAfterCopying.Location = New System.Drawing.Point(6, 19)
        Me.chkShowMessageAfterCopying.Name = "chkShowMessageAfterCopying"
        Me.chkShowMessageAfterCopying.Size = New System.Drawing.Size(242, 17)
        Me.chkShowMessageAfterCopying.TabIndex = 0
        Me.chkShowMessageAfterCopying.Text = "Show Message After Copying Shortened URL"
        Me.chkShowMessageAfterCopying.UseVisualStyleBackColor = True
        '
        'grpEnabledShorteners
        '
        Me.grpEnabledShorteners.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEnabledShorteners.Controls.Add(Me.chkSelectDeselectAll)
        Me.grpEnabledShorteners.Controls.Add(Me.pnlEnabledURLShorteners)
        Me.grpEnabledShorteners.Location = New System.Drawing.Point(12, 88)
        Me.grpEnabledShorteners.Name = "grpEnabledShorteners"
        Me.grpEnabledShorteners.Size = New System.Drawing.Size(268, 353)
        Me.grpEnabledShorteners.TabIndex = 3
        Me.grpEnabledShorteners.TabStop = False
        Me.grpEnabledShorteners.Text = "Enabled URL Shorteners"
        '
        'chkSelectDeselectAll
        '
        Me.chkSelectDeselectAll.AutoSize = True
        Me.chkSelectDeselectAll.Location = New System.Drawing.Point(6, 19)
        Me.chkSelectDeselectAll.Name = "chkSelectDeselectAll"
        Me.chkSelectDeselectAll.Size = New System.Drawing.Size(196, 17)
        Me.chkSelectDeselectAll.TabIndex = 0
        Me.chkSelectDeselectAll.Text = "Select/Deselect All URL Shorteners"
        Me.chkSelectDeselectAll.UseVisualStyleBackColor = True
        '
        'pnlEnabledURLShorteners
        '
        Me.pnlEnabledURLShorteners.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEnabledURLShorteners.AutoScroll = True
        Me.pnlEnabledURLShorteners.Location = New System.Drawing.Point(6, 42)
        Me.pnlEnabledURLShorteners.Name = "pnlEnabledURLShorteners"
        Me.pnlEnabledURLShorteners.Size = New System.Drawing.Size(256, 305)
        Me.pnlEnabledURLShorteners.TabIndex = 1
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 486)
        Me.Controls.Add(Me.grpEnabledShorteners)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.grpEnabledShorteners.ResumeLayout(False)
        Me.grpEnabledShorteners.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowMessageAfterCopying As System.Windows.Forms.CheckBox
    Friend WithEvents grpEnabledShorteners As System.Windows.Forms.GroupBox
    Friend WithEvents chkSortByLength As System.Windows.Forms.CheckBox
    Friend WithEvents pnlEnabledURLShorteners As System.Windows.Forms.Panel
    Friend WithEvents chkSelectDeselectAll As System.Windows.Forms.CheckBox
End Class
