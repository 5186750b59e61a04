<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Password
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Password))
        Me.LBLPass = New System.Windows.Forms.Label()
        Me.TBPassword = New System.Windows.Forms.TextBox()
        Me.C1 = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'LBLPass
        '
        Me.LBLPass.AutoSize = True
        Me.LBLPass.Location = New System.Drawing.Point(12, 9)
        Me.LBLPass.Name = "LBLPass"
        Me.LBLPass.Size = New System.Drawing.Size(139, 13)
        Me.LBLPass.TabIndex = 0
        Me.LBLPass.Text = "Enter password to continue:"
        '
        'TBPassword
        '
        Me.TBPassword.Location = New System.Drawing.Point(15, 25)
        Me.TBPassword.Name = "TBPassword"
        Me.TBPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TBPassword.Size = New System.Drawing.Size(213, 20)
        Me.TBPassword.TabIndex = 15
        '
        'C1
        '
        Me.C1.BackgroundImage = Global.WindowHider.My.Resources.Resources.RC
        Me.C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C1.Location = New System.Drawing.Point(234, 25)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(22, 20)
        Me.C1.TabIndex = 17
        '
        'Password
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(269, 55)
        Me.Controls.Add(Me.C1)
        Me.Controls.Add(Me.TBPassword)
        Me.Controls.Add(Me.LBLPass)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Password"
        Me.Text = "Password"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLPass As System.Windows.Forms.Label
    Friend WithEvents TBPassword As System.Windows.Forms.TextBox
    Friend WithEvents C1 As System.Windows.Forms.Panel
End Class
