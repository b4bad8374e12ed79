<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.lblURL = New System.Windows.Forms.Label
        Me.lstShortenedURLs = New System.Windows.Forms.ListBox
        Me.btnShortenURL = New System.Windows.Forms.Button
        Me.mnuMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelpDialog = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuAboutURLShortener = New System.Windows.Forms.ToolStripMenuItem
        Me.stsStatusBar = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.EmptySpace = New System.Windows.Forms.ToolStripStatusLabel
        Me.pgsProgressBar = New System.Windows.Forms.ToolStripProgressBar
        Me.cntxtCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cntxtmnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMenu.SuspendLayout()
        Me.stsStatusBar.SuspendLayout()
        Me.cntxtCopy.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtURL
        '
        Me.txtURL.AllowDrop = True
        Me.txtURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtURL.Location = New System.Drawing.Point(47, 27)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(210, 20)
        Me.txtURL.TabIndex = 0
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(12, 30)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(29, 13)
        Me.lblURL.TabIndex = 3
        Me.lblURL.Text = "URL"
        '
        'lstShortenedURLs
        '
        Me.lstShortenedURLs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstShortenedURLs.FormattingEnabled = True
        Me.lstShortenedURLs.HorizontalScrollbar = True
        Me.lstShortenedURLs.Location = New System.Drawing.Point(15, 58)
        Me.lstShortenedURLs.Name = "lstShortenedURLs"
        Me.lstShortenedURLs.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstShortenedURLs.Size = New System.Drawing.Size(327, 264)
        Me.lstShortenedURLs.TabIndex = 2
        '
        'btnShortenURL
        '
        Me.btnShortenURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShortenURL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnShortenURL.Location = New System.Drawing.Point(263, 25)
        Me.btnShortenURL.Name = "btnShortenURL"
        Me.btnShortenURL.Size = New System.Drawing.Size(79, 23)
        Me.btnShortenURL.TabIndex = 1
        Me.btnShortenURL.Text = "Shorten URL"
        Me.btnShortenURL.UseVisualStyleBackColor = True
        '
        'mnuMenu
        '
        Me.mnuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuHelp})
        Me.mnuMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Size = New System.Drawing.Size(354, 24)
        Me.mnuMenu.TabIndex = 4
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(44, 20)
        Me.mnuTools.Text = "&Tools"
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(123, 22)
        Me.mnuOptions.Text = "&Options..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpDialog, Me.ToolStripSeparator2, Me.mnuCheckForUpdates, Me.ToolStripSeparator1, Me.mnuAboutURLShortener})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpDialog
        '
        Me.mnuHelpDialog.Name = "mnuHelpDialog"
        Me.mnuHelpDialog.Size = New System.Drawing.Size(175, 22)
        Me.mnuHelpDialog.Text = "H&elp..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Size = New System.Drawing.Size(175, 22)
        Me.mnuCheckForUpdates.Text = "&Check for Updates..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(172, 6)
        '
        'mnuAboutURLShortener
        '
        Me.mnuAboutURLShortener.Name = "mnuAboutURLShortener"
        Me.mnuAboutURLShortener.Size = New System.Drawing.Size(175, 22)
        Me.mnuAboutURLShortener.Text = "&About MURLS"
        '
        'stsStatusBar
        '
        Me.stsStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus, Me.EmptySpace, Me.pgsProgressBar})
        Me.stsStatusBar.Location = New System.Drawing.Point(0, 327)
        Me.stsStatusBar.Name = "stsStatusBar"
        Me.stsStatusBar.Size = New System.Drawing.Size(354, 22)
        Me.stsStatusBar.SizingGrip = False
        Me.stsStatusBar.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 17)
        Me.lblStatus.Text = "Ready"
        '
        'EmptySpace
        '
        Me.EmptySpace.Name = "EmptySpace"
        Me.EmptySpace.Size = New System.Drawing.Size(301, 17)
        Me.EmptySpace.Spring = True
        '
        'pgsProgressBar
        '
        Me.pgsProgressBar.Name = "pgsProgressBar"
        Me.pgsProgressBar.Size = New System.Drawing.Size(100, 16)
        Me.pgsProgressBar.Step = 1
        Me.pgsProgressBar.Visible = False
        '
        'cntxtCopy
        '
        Me.cntxtCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cntxtmnuCopy})
        Me.cntxtCopy.Name = "cntxtCopy"
        Me.cntxtCopy.Size = New System.Drawing.Size(100, 26)
        '
        'cntxtmnuCopy
        '
        Me.cntxtmnuCopy.Name = "cntxtmnuCopy"
        Me.cntxtmnuCopy.Size = New System.Drawing.Size(99, 22)
        Me.cntxtmnuCopy.Text = "Copy"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 349)
        Me.Controls.Add(Me.stsStatusBar)
        Me.Controls.Add(Me.btnShortenURL)
        Me.Controls.Add(Me.lstShortenedURLs)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.mnuMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMenu
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MURLS"
        Me.mnuMenu.ResumeLayout(False)
        Me.mnuMenu.PerformLayout()
        Me.stsStatusBar.ResumeLayout(False)
        Me.stsStatusBar.PerformLayout()
        Me.cntxtCopy.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents lstShortenedURLs As System.Windows.Forms.ListBox
    Friend WithEvents btnShortenURL As System.Windows.Forms.Button
    Friend WithEvents mnuMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpDialog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAboutURLShortener As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stsStatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents EmptySpace As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pgsProgressBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cntxtCopy As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cntxtmnuCopy As System.Windows.Forms.ToolStripMenuItem

End Class
