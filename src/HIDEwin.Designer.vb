<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HIDEwin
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
        Me.components = New System.ComponentModel.Container()
        Me.CONFIRM = New System.Windows.Forms.Label()
        Me.CANCEL = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBWindows = New System.Windows.Forms.ListBox()
        Me.PasswordTB1 = New System.Windows.Forms.TextBox()
        Me.NI1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CM1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowOpenerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMouse = New System.Windows.Forms.Timer(Me.components)
        Me.CM1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CONFIRM
        '
        Me.CONFIRM.AutoSize = True
        Me.CONFIRM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CONFIRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CONFIRM.ForeColor = System.Drawing.Color.Blue
        Me.CONFIRM.Location = New System.Drawing.Point(12, 213)
        Me.CONFIRM.Name = "CONFIRM"
        Me.CONFIRM.Size = New System.Drawing.Size(29, 13)
        Me.CONFIRM.TabIndex = 4
        Me.CONFIRM.Text = "Hide"
        '
        'CANCEL
        '
        Me.CANCEL.AutoSize = True
        Me.CANCEL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CANCEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CANCEL.ForeColor = System.Drawing.Color.Blue
        Me.CANCEL.Location = New System.Drawing.Point(226, 213)
        Me.CANCEL.Name = "CANCEL"
        Me.CANCEL.Size = New System.Drawing.Size(40, 13)
        Me.CANCEL.TabIndex = 5
        Me.CANCEL.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(68, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Window Hider"
        '
        'LBWindows
        '
        Me.LBWindows.FormattingEnabled = True
        Me.LBWindows.Location = New System.Drawing.Point(12, 42)
        Me.LBWindows.Name = "LBWindows"
        Me.LBWindows.Size = New System.Drawing.Size(254, 134)
        Me.LBWindows.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Password:"
        '
        'PasswordTB1
        '
        Me.PasswordTB1.Location = New System.Drawing.Point(69, 185)
        Me.PasswordTB1.Name = "PasswordTB1"
        Me.PasswordTB1.Size = New System.Drawing.Size(197, 20)
        Me.PasswordTB1.TabIndex = 3
        Me.PasswordTB1.UseSystemPasswordChar = True
        '
        'NI1
        '
        Me.NI1.ContextMenuStrip = Me.CM1
        Me.NI1.Text = "Window Hider"
        '
        'CM1
        '
        Me.CM1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HideToolStripMenuItem, Me.ShowToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.WindowOpenerToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.CM1.Name = "CM1"
        Me.CM1.Size = New System.Drawing.Size(155, 136)
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        Me.HideToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.HideToolStripMenuItem.Text = "Hide"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'WindowOpenerToolStripMenuItem
        '
        Me.WindowOpenerToolStripMenuItem.Name = "WindowOpenerToolStripMenuItem"
        Me.WindowOpenerToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.WindowOpenerToolStripMenuItem.Text = "Window Opener"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'TMouse
        '
        Me.TMouse.Interval = 250
        '
        'HIDEwin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 234)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBWindows)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PasswordTB1)
        Me.Controls.Add(Me.CONFIRM)
        Me.Controls.Add(Me.CANCEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "HIDEwin"
        Me.ShowInTaskbar = False
        Me.Text = "//909//Hide//909//"
        Me.CM1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CONFIRM As System.Windows.Forms.Label
    Friend WithEvents CANCEL As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LBWindows As System.Windows.Forms.ListBox
    Friend WithEvents PasswordTB1 As System.Windows.Forms.TextBox
    Friend WithEvents NI1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents CM1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowOpenerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMouse As System.Windows.Forms.Timer
End Class
