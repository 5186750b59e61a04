<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.CBAutoRun = New System.Windows.Forms.CheckBox()
        Me.CBAlwaysShowIcon = New System.Windows.Forms.CheckBox()
        Me.LblKeystrokeToggleIcon = New System.Windows.Forms.Label()
        Me.TBKeystrokeToggleIcon = New System.Windows.Forms.TextBox()
        Me.LBLCovertBrowsing = New System.Windows.Forms.Label()
        Me.LBLPrefferedBrowser = New System.Windows.Forms.Label()
        Me.PPrefferedBrowser = New System.Windows.Forms.Panel()
        Me.RBFirefox = New System.Windows.Forms.RadioButton()
        Me.RBChrome = New System.Windows.Forms.RadioButton()
        Me.RBInternet = New System.Windows.Forms.RadioButton()
        Me.LBLEscapeKey = New System.Windows.Forms.Label()
        Me.TBEscapeKey = New System.Windows.Forms.TextBox()
        Me.TBCloseKey = New System.Windows.Forms.TextBox()
        Me.LBLCLoseKey = New System.Windows.Forms.Label()
        Me.CBDefaultPassword = New System.Windows.Forms.CheckBox()
        Me.LBLPassword = New System.Windows.Forms.Label()
        Me.LBLConfirm = New System.Windows.Forms.Label()
        Me.TBPassword = New System.Windows.Forms.TextBox()
        Me.TBConfirm = New System.Windows.Forms.TextBox()
        Me.C1 = New System.Windows.Forms.Panel()
        Me.C2 = New System.Windows.Forms.Panel()
        Me.TLoaded = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBLCustomActions = New System.Windows.Forms.Label()
        Me.PPrefferedBrowser.SuspendLayout()
        Me.SuspendLayout()
        '
        'CBAutoRun
        '
        Me.CBAutoRun.AutoSize = True
        Me.CBAutoRun.Location = New System.Drawing.Point(12, 12)
        Me.CBAutoRun.Name = "CBAutoRun"
        Me.CBAutoRun.Size = New System.Drawing.Size(111, 17)
        Me.CBAutoRun.TabIndex = 0
        Me.CBAutoRun.Text = "Start when I log in"
        Me.CBAutoRun.UseVisualStyleBackColor = True
        '
        'CBAlwaysShowIcon
        '
        Me.CBAlwaysShowIcon.AutoSize = True
        Me.CBAlwaysShowIcon.Location = New System.Drawing.Point(12, 36)
        Me.CBAlwaysShowIcon.Name = "CBAlwaysShowIcon"
        Me.CBAlwaysShowIcon.Size = New System.Drawing.Size(110, 17)
        Me.CBAlwaysShowIcon.TabIndex = 1
        Me.CBAlwaysShowIcon.Text = "Always show icon"
        Me.CBAlwaysShowIcon.UseVisualStyleBackColor = True
        '
        'LblKeystrokeToggleIcon
        '
        Me.LblKeystrokeToggleIcon.AutoSize = True
        Me.LblKeystrokeToggleIcon.Location = New System.Drawing.Point(45, 56)
        Me.LblKeystrokeToggleIcon.Name = "LblKeystrokeToggleIcon"
        Me.LblKeystrokeToggleIcon.Size = New System.Drawing.Size(124, 13)
        Me.LblKeystrokeToggleIcon.TabIndex = 2
        Me.LblKeystrokeToggleIcon.Text = "Keystroke to toggle icon:"
        Me.LblKeystrokeToggleIcon.Visible = False
        '
        'TBKeystrokeToggleIcon
        '
        Me.TBKeystrokeToggleIcon.Location = New System.Drawing.Point(175, 53)
        Me.TBKeystrokeToggleIcon.Name = "TBKeystrokeToggleIcon"
        Me.TBKeystrokeToggleIcon.ReadOnly = True
        Me.TBKeystrokeToggleIcon.Size = New System.Drawing.Size(145, 20)
        Me.TBKeystrokeToggleIcon.TabIndex = 3
        Me.TBKeystrokeToggleIcon.Visible = False
        '
        'LBLCovertBrowsing
        '
        Me.LBLCovertBrowsing.AutoSize = True
        Me.LBLCovertBrowsing.Location = New System.Drawing.Point(12, 82)
        Me.LBLCovertBrowsing.Name = "LBLCovertBrowsing"
        Me.LBLCovertBrowsing.Size = New System.Drawing.Size(87, 13)
        Me.LBLCovertBrowsing.TabIndex = 4
        Me.LBLCovertBrowsing.Text = "Covert Browsing:"
        '
        'LBLPrefferedBrowser
        '
        Me.LBLPrefferedBrowser.AutoSize = True
        Me.LBLPrefferedBrowser.Location = New System.Drawing.Point(45, 95)
        Me.LBLPrefferedBrowser.Name = "LBLPrefferedBrowser"
        Me.LBLPrefferedBrowser.Size = New System.Drawing.Size(94, 13)
        Me.LBLPrefferedBrowser.TabIndex = 5
        Me.LBLPrefferedBrowser.Text = "Preffered Browser:"
        '
        'PPrefferedBrowser
        '
        Me.PPrefferedBrowser.Controls.Add(Me.RBFirefox)
        Me.PPrefferedBrowser.Controls.Add(Me.RBChrome)
        Me.PPrefferedBrowser.Controls.Add(Me.RBInternet)
        Me.PPrefferedBrowser.Location = New System.Drawing.Point(48, 111)
        Me.PPrefferedBrowser.Name = "PPrefferedBrowser"
        Me.PPrefferedBrowser.Size = New System.Drawing.Size(272, 27)
        Me.PPrefferedBrowser.TabIndex = 6
        '
        'RBFirefox
        '
        Me.RBFirefox.AutoSize = True
        Me.RBFirefox.Location = New System.Drawing.Point(178, 3)
        Me.RBFirefox.Name = "RBFirefox"
        Me.RBFirefox.Size = New System.Drawing.Size(56, 17)
        Me.RBFirefox.TabIndex = 2
        Me.RBFirefox.Text = "Firefox"
        Me.RBFirefox.UseVisualStyleBackColor = True
        '
        'RBChrome
        '
        Me.RBChrome.AutoSize = True
        Me.RBChrome.Location = New System.Drawing.Point(3, 3)
        Me.RBChrome.Name = "RBChrome"
        Me.RBChrome.Size = New System.Drawing.Size(61, 17)
        Me.RBChrome.TabIndex = 1
        Me.RBChrome.Text = "Chrome"
        Me.RBChrome.UseVisualStyleBackColor = True
        '
        'RBInternet
        '
        Me.RBInternet.AutoSize = True
        Me.RBInternet.Location = New System.Drawing.Point(70, 3)
        Me.RBInternet.Name = "RBInternet"
        Me.RBInternet.Size = New System.Drawing.Size(102, 17)
        Me.RBInternet.TabIndex = 0
        Me.RBInternet.Text = "Internet Explorer"
        Me.RBInternet.UseVisualStyleBackColor = True
        '
        'LBLEscapeKey
        '
        Me.LBLEscapeKey.AutoSize = True
        Me.LBLEscapeKey.Location = New System.Drawing.Point(102, 147)
        Me.LBLEscapeKey.Name = "LBLEscapeKey"
        Me.LBLEscapeKey.Size = New System.Drawing.Size(67, 13)
        Me.LBLEscapeKey.TabIndex = 7
        Me.LBLEscapeKey.Text = "Escape Key:"
        '
        'TBEscapeKey
        '
        Me.TBEscapeKey.Location = New System.Drawing.Point(175, 144)
        Me.TBEscapeKey.Name = "TBEscapeKey"
        Me.TBEscapeKey.ReadOnly = True
        Me.TBEscapeKey.Size = New System.Drawing.Size(45, 20)
        Me.TBEscapeKey.TabIndex = 8
        '
        'TBCloseKey
        '
        Me.TBCloseKey.Location = New System.Drawing.Point(175, 170)
        Me.TBCloseKey.Name = "TBCloseKey"
        Me.TBCloseKey.ReadOnly = True
        Me.TBCloseKey.Size = New System.Drawing.Size(45, 20)
        Me.TBCloseKey.TabIndex = 10
        '
        'LBLCLoseKey
        '
        Me.LBLCLoseKey.AutoSize = True
        Me.LBLCLoseKey.Location = New System.Drawing.Point(112, 173)
        Me.LBLCLoseKey.Name = "LBLCLoseKey"
        Me.LBLCLoseKey.Size = New System.Drawing.Size(57, 13)
        Me.LBLCLoseKey.TabIndex = 9
        Me.LBLCLoseKey.Text = "Close Key:"
        '
        'CBDefaultPassword
        '
        Me.CBDefaultPassword.AutoSize = True
        Me.CBDefaultPassword.Location = New System.Drawing.Point(15, 189)
        Me.CBDefaultPassword.Name = "CBDefaultPassword"
        Me.CBDefaultPassword.Size = New System.Drawing.Size(137, 17)
        Me.CBDefaultPassword.TabIndex = 11
        Me.CBDefaultPassword.Text = "Allow Default Password"
        Me.CBDefaultPassword.UseVisualStyleBackColor = True
        '
        'LBLPassword
        '
        Me.LBLPassword.AutoSize = True
        Me.LBLPassword.Location = New System.Drawing.Point(45, 215)
        Me.LBLPassword.Name = "LBLPassword"
        Me.LBLPassword.Size = New System.Drawing.Size(56, 13)
        Me.LBLPassword.TabIndex = 12
        Me.LBLPassword.Text = "Password:"
        Me.LBLPassword.Visible = False
        '
        'LBLConfirm
        '
        Me.LBLConfirm.AutoSize = True
        Me.LBLConfirm.Location = New System.Drawing.Point(56, 241)
        Me.LBLConfirm.Name = "LBLConfirm"
        Me.LBLConfirm.Size = New System.Drawing.Size(45, 13)
        Me.LBLConfirm.TabIndex = 13
        Me.LBLConfirm.Text = "Confirm:"
        Me.LBLConfirm.Visible = False
        '
        'TBPassword
        '
        Me.TBPassword.Location = New System.Drawing.Point(107, 212)
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBPassword.Size = New System.Drawing.Size(213, 20)
        Me.TBPassword.TabIndex = 14
        Me.TBPassword.Visible = False
        '
        'TBConfirm
        '
        Me.TBConfirm.Location = New System.Drawing.Point(107, 238)
        Me.TBConfirm.Name = "TBConfirm"
        Me.TBConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBConfirm.Size = New System.Drawing.Size(213, 20)
        Me.TBConfirm.TabIndex = 15
        Me.TBConfirm.Visible = False
        '
        'C1
        '
        Me.C1.BackgroundImage = My.Resources.Resources.RC
        Me.C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C1.Location = New System.Drawing.Point(326, 212)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(22, 20)
        Me.C1.TabIndex = 16
        Me.C1.Visible = False
        '
        'C2
        '
        Me.C2.BackgroundImage = My.Resources.Resources.RC
        Me.C2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C2.Location = New System.Drawing.Point(326, 238)
        Me.C2.Name = "C2"
        Me.C2.Size = New System.Drawing.Size(22, 20)
        Me.C2.TabIndex = 1
        Me.C2.Visible = False
        '
        'TLoaded
        '
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 265)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Other Settings:"
        '
        'LBLCustomActions
        '
        Me.LBLCustomActions.AutoSize = True
        Me.LBLCustomActions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBLCustomActions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLCustomActions.ForeColor = System.Drawing.Color.Blue
        Me.LBLCustomActions.Location = New System.Drawing.Point(45, 278)
        Me.LBLCustomActions.Name = "LBLCustomActions"
        Me.LBLCustomActions.Size = New System.Drawing.Size(80, 13)
        Me.LBLCustomActions.TabIndex = 18
        Me.LBLCustomActions.Text = "Custom Actions"
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 298)
        Me.Controls.Add(Me.LBLCustomActions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.C2)
        Me.Controls.Add(Me.C1)
        Me.Controls.Add(Me.TBConfirm)
        Me.Controls.Add(Me.TBPassword)
        Me.Controls.Add(Me.LBLConfirm)
        Me.Controls.Add(Me.LBLPassword)
        Me.Controls.Add(Me.CBDefaultPassword)
        Me.Controls.Add(Me.TBCloseKey)
        Me.Controls.Add(Me.LBLCLoseKey)
        Me.Controls.Add(Me.TBEscapeKey)
        Me.Controls.Add(Me.LBLEscapeKey)
        Me.Controls.Add(Me.PPrefferedBrowser)
        Me.Controls.Add(Me.LBLPrefferedBrowser)
        Me.Controls.Add(Me.LBLCovertBrowsing)
        Me.Controls.Add(Me.TBKeystrokeToggleIcon)
        Me.Controls.Add(Me.LblKeystrokeToggleIcon)
        Me.Controls.Add(Me.CBAlwaysShowIcon)
        Me.Controls.Add(Me.CBAutoRun)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.Text = "Settings"
        Me.TopMost = True
        Me.PPrefferedBrowser.ResumeLayout(False)
        Me.PPrefferedBrowser.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents CBAlwaysShowIcon As System.Windows.Forms.CheckBox
    Friend WithEvents LblKeystrokeToggleIcon As System.Windows.Forms.Label
    Friend WithEvents TBKeystrokeToggleIcon As System.Windows.Forms.TextBox
    Friend WithEvents LBLCovertBrowsing As System.Windows.Forms.Label
    Friend WithEvents LBLPrefferedBrowser As System.Windows.Forms.Label
    Friend WithEvents PPrefferedBrowser As System.Windows.Forms.Panel
    Friend WithEvents RBChrome As System.Windows.Forms.RadioButton
    Friend WithEvents RBInternet As System.Windows.Forms.RadioButton
    Friend WithEvents RBFirefox As System.Windows.Forms.RadioButton
    Friend WithEvents LBLEscapeKey As System.Windows.Forms.Label
    Friend WithEvents TBEscapeKey As System.Windows.Forms.TextBox
    Friend WithEvents TBCloseKey As System.Windows.Forms.TextBox
    Friend WithEvents LBLCLoseKey As System.Windows.Forms.Label
    Friend WithEvents CBDefaultPassword As System.Windows.Forms.CheckBox
    Friend WithEvents LBLPassword As System.Windows.Forms.Label
    Friend WithEvents LBLConfirm As System.Windows.Forms.Label
    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    Friend WithEvents TBConfirm As System.Windows.Forms.TextBox
    Friend WithEvents C1 As System.Windows.Forms.Panel
    Friend WithEvents C2 As System.Windows.Forms.Panel
    Friend WithEvents TLoaded As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LBLCustomActions As System.Windows.Forms.Label
End Class
