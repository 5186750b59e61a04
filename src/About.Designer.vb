<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.LBLVersion = New System.Windows.Forms.Label()
        Me.LBLVersionNumber = New System.Windows.Forms.Label()
        Me.LBLProduct = New System.Windows.Forms.Label()
        Me.LBLProductKey = New System.Windows.Forms.Label()
        Me.MS1 = New System.Windows.Forms.MenuStrip()
        Me.ActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UninstallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FAQsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuggestionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EULAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.MS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBLVersion
        '
        Me.LBLVersion.AutoSize = True
        Me.LBLVersion.Location = New System.Drawing.Point(61, 103)
        Me.LBLVersion.Name = "LBLVersion"
        Me.LBLVersion.Size = New System.Drawing.Size(85, 13)
        Me.LBLVersion.TabIndex = 0
        Me.LBLVersion.Text = "Version Number:"
        '
        'LBLVersionNumber
        '
        Me.LBLVersionNumber.AutoSize = True
        Me.LBLVersionNumber.Location = New System.Drawing.Point(152, 103)
        Me.LBLVersionNumber.Name = "LBLVersionNumber"
        Me.LBLVersionNumber.Size = New System.Drawing.Size(82, 13)
        Me.LBLVersionNumber.TabIndex = 1
        Me.LBLVersionNumber.Text = "Version Number"
        '
        'LBLProduct
        '
        Me.LBLProduct.AutoSize = True
        Me.LBLProduct.Location = New System.Drawing.Point(78, 116)
        Me.LBLProduct.Name = "LBLProduct"
        Me.LBLProduct.Size = New System.Drawing.Size(68, 13)
        Me.LBLProduct.TabIndex = 2
        Me.LBLProduct.Text = "Product Key:"
        '
        'LBLProductKey
        '
        Me.LBLProductKey.AutoSize = True
        Me.LBLProductKey.Location = New System.Drawing.Point(152, 116)
        Me.LBLProductKey.Name = "LBLProductKey"
        Me.LBLProductKey.Size = New System.Drawing.Size(121, 13)
        Me.LBLProductKey.TabIndex = 3
        Me.LBLProductKey.Text = "TRIAL SUBSCRIBTION"
        '
        'MS1
        '
        Me.MS1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MS1.Location = New System.Drawing.Point(0, 0)
        Me.MS1.Name = "MS1"
        Me.MS1.Size = New System.Drawing.Size(440, 24)
        Me.MS1.TabIndex = 5
        Me.MS1.Text = "MenuStrip1"
        '
        'ActionsToolStripMenuItem
        '
        Me.ActionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdatesToolStripMenuItem, Me.UninstallToolStripMenuItem})
        Me.ActionsToolStripMenuItem.Name = "ActionsToolStripMenuItem"
        Me.ActionsToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.ActionsToolStripMenuItem.Text = "Actions"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'UninstallToolStripMenuItem
        '
        Me.UninstallToolStripMenuItem.Name = "UninstallToolStripMenuItem"
        Me.UninstallToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.UninstallToolStripMenuItem.Text = "Uninstall"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FAQsToolStripMenuItem, Me.SuggestionsToolStripMenuItem, Me.EULAToolStripMenuItem, Me.HelpToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'FAQsToolStripMenuItem
        '
        Me.FAQsToolStripMenuItem.Name = "FAQsToolStripMenuItem"
        Me.FAQsToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.FAQsToolStripMenuItem.Text = "FAQs"
        '
        'SuggestionsToolStripMenuItem
        '
        Me.SuggestionsToolStripMenuItem.Name = "SuggestionsToolStripMenuItem"
        Me.SuggestionsToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.SuggestionsToolStripMenuItem.Text = "Suggestions"
        '
        'EULAToolStripMenuItem
        '
        Me.EULAToolStripMenuItem.Name = "EULAToolStripMenuItem"
        Me.EULAToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.EULAToolStripMenuItem.Text = "EULA"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(138, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'LblMsg
        '
        Me.LblMsg.AutoSize = True
        Me.LblMsg.Location = New System.Drawing.Point(12, 176)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.Size = New System.Drawing.Size(410, 65)
        Me.LblMsg.TabIndex = 6
        Me.LblMsg.Text = resources.GetString("LblMsg.Text")
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 250)
        Me.Controls.Add(Me.LblMsg)
        Me.Controls.Add(Me.MS1)
        Me.Controls.Add(Me.LBLProductKey)
        Me.Controls.Add(Me.LBLProduct)
        Me.Controls.Add(Me.LBLVersionNumber)
        Me.Controls.Add(Me.LBLVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MS1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.Text = "About Window Hider"
        Me.TopMost = True
        Me.MS1.ResumeLayout(False)
        Me.MS1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLVersion As System.Windows.Forms.Label
    Friend WithEvents LBLVersionNumber As System.Windows.Forms.Label
    Friend WithEvents LBLProduct As System.Windows.Forms.Label
    Friend WithEvents LBLProductKey As System.Windows.Forms.Label
    Friend WithEvents MS1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UninstallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FAQsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuggestionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EULAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LblMsg As System.Windows.Forms.Label
End Class
