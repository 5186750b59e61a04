<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Register))
        Me.TB1 = New System.Windows.Forms.TextBox()
        Me.LBLD1 = New System.Windows.Forms.Label()
        Me.LBLD2 = New System.Windows.Forms.Label()
        Me.TB2 = New System.Windows.Forms.TextBox()
        Me.LBLD3 = New System.Windows.Forms.Label()
        Me.TB3 = New System.Windows.Forms.TextBox()
        Me.LBLD4 = New System.Windows.Forms.Label()
        Me.TB4 = New System.Windows.Forms.TextBox()
        Me.TB5 = New System.Windows.Forms.TextBox()
        Me.C1 = New System.Windows.Forms.Panel()
        Me.BTNREG = New System.Windows.Forms.Button()
        Me.LBLMSG = New System.Windows.Forms.Label()
        Me.BtnTrial = New System.Windows.Forms.Button()
        Me.CBAgree = New System.Windows.Forms.CheckBox()
        Me.LblEULA = New System.Windows.Forms.LinkLabel()
        Me.TT1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'TB1
        '
        Me.TB1.Location = New System.Drawing.Point(12, 12)
        Me.TB1.MaxLength = 5
        Me.TB1.Name = "TB1"
        Me.TB1.Size = New System.Drawing.Size(48, 20)
        Me.TB1.TabIndex = 0
        '
        'LBLD1
        '
        Me.LBLD1.AutoSize = True
        Me.LBLD1.Location = New System.Drawing.Point(66, 15)
        Me.LBLD1.Name = "LBLD1"
        Me.LBLD1.Size = New System.Drawing.Size(10, 13)
        Me.LBLD1.TabIndex = 1
        Me.LBLD1.Text = "-"
        '
        'LBLD2
        '
        Me.LBLD2.AutoSize = True
        Me.LBLD2.Location = New System.Drawing.Point(133, 15)
        Me.LBLD2.Name = "LBLD2"
        Me.LBLD2.Size = New System.Drawing.Size(10, 13)
        Me.LBLD2.TabIndex = 3
        Me.LBLD2.Text = "-"
        '
        'TB2
        '
        Me.TB2.Location = New System.Drawing.Point(82, 12)
        Me.TB2.MaxLength = 5
        Me.TB2.Name = "TB2"
        Me.TB2.Size = New System.Drawing.Size(48, 20)
        Me.TB2.TabIndex = 2
        '
        'LBLD3
        '
        Me.LBLD3.AutoSize = True
        Me.LBLD3.Location = New System.Drawing.Point(200, 15)
        Me.LBLD3.Name = "LBLD3"
        Me.LBLD3.Size = New System.Drawing.Size(10, 13)
        Me.LBLD3.TabIndex = 5
        Me.LBLD3.Text = "-"
        '
        'TB3
        '
        Me.TB3.Location = New System.Drawing.Point(149, 12)
        Me.TB3.MaxLength = 5
        Me.TB3.Name = "TB3"
        Me.TB3.Size = New System.Drawing.Size(45, 20)
        Me.TB3.TabIndex = 4
        '
        'LBLD4
        '
        Me.LBLD4.AutoSize = True
        Me.LBLD4.Location = New System.Drawing.Point(270, 15)
        Me.LBLD4.Name = "LBLD4"
        Me.LBLD4.Size = New System.Drawing.Size(10, 13)
        Me.LBLD4.TabIndex = 7
        Me.LBLD4.Text = "-"
        '
        'TB4
        '
        Me.TB4.Location = New System.Drawing.Point(216, 12)
        Me.TB4.MaxLength = 5
        Me.TB4.Name = "TB4"
        Me.TB4.Size = New System.Drawing.Size(48, 20)
        Me.TB4.TabIndex = 6
        '
        'TB5
        '
        Me.TB5.Location = New System.Drawing.Point(286, 12)
        Me.TB5.MaxLength = 5
        Me.TB5.Name = "TB5"
        Me.TB5.Size = New System.Drawing.Size(45, 20)
        Me.TB5.TabIndex = 8
        '
        'C1
        '
        Me.C1.BackgroundImage = My.Resources.Resources.RC
        Me.C1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.C1.Location = New System.Drawing.Point(337, 12)
        Me.C1.Name = "C1"
        Me.C1.Size = New System.Drawing.Size(22, 20)
        Me.C1.TabIndex = 9
        '
        'BTNREG
        '
        Me.BTNREG.Enabled = False
        Me.BTNREG.Location = New System.Drawing.Point(232, 38)
        Me.BTNREG.Name = "BTNREG"
        Me.BTNREG.Size = New System.Drawing.Size(57, 27)
        Me.BTNREG.TabIndex = 10
        Me.BTNREG.Text = "Register"
        Me.BTNREG.UseVisualStyleBackColor = True
        '
        'LBLMSG
        '
        Me.LBLMSG.AutoSize = True
        Me.LBLMSG.Location = New System.Drawing.Point(9, 39)
        Me.LBLMSG.Name = "LBLMSG"
        Me.LBLMSG.Size = New System.Drawing.Size(217, 26)
        Me.LBLMSG.TabIndex = 11
        Me.LBLMSG.Text = "Thank you for downloading Window Hider" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please use your product key to register here."
        '
        'BtnTrial
        '
        Me.BtnTrial.Enabled = False
        Me.BtnTrial.Location = New System.Drawing.Point(302, 38)
        Me.BtnTrial.Name = "BtnTrial"
        Me.BtnTrial.Size = New System.Drawing.Size(57, 27)
        Me.BtnTrial.TabIndex = 13
        Me.BtnTrial.Text = "Trial"
        Me.BtnTrial.UseVisualStyleBackColor = True
        '
        'CBAgree
        '
        Me.CBAgree.AutoSize = True
        Me.CBAgree.Location = New System.Drawing.Point(12, 68)
        Me.CBAgree.Name = "CBAgree"
        Me.CBAgree.Size = New System.Drawing.Size(281, 17)
        Me.CBAgree.TabIndex = 14
        Me.CBAgree.Text = "I agree to the terms and conditions provided within the"
        Me.CBAgree.UseVisualStyleBackColor = True
        '
        'LblEULA
        '
        Me.LblEULA.AutoSize = True
        Me.LblEULA.Location = New System.Drawing.Point(286, 69)
        Me.LblEULA.Name = "LblEULA"
        Me.LblEULA.Size = New System.Drawing.Size(35, 13)
        Me.LblEULA.TabIndex = 15
        Me.LblEULA.TabStop = True
        Me.LblEULA.Text = "EULA"
        '
        'Register
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 89)
        Me.Controls.Add(Me.LblEULA)
        Me.Controls.Add(Me.CBAgree)
        Me.Controls.Add(Me.BtnTrial)
        Me.Controls.Add(Me.LBLMSG)
        Me.Controls.Add(Me.C1)
        Me.Controls.Add(Me.BTNREG)
        Me.Controls.Add(Me.TB5)
        Me.Controls.Add(Me.LBLD4)
        Me.Controls.Add(Me.TB4)
        Me.Controls.Add(Me.LBLD3)
        Me.Controls.Add(Me.TB3)
        Me.Controls.Add(Me.LBLD2)
        Me.Controls.Add(Me.TB2)
        Me.Controls.Add(Me.LBLD1)
        Me.Controls.Add(Me.TB1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Register"
        Me.Text = "Register Window Hider"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TB1 As System.Windows.Forms.TextBox
    Friend WithEvents LBLD1 As System.Windows.Forms.Label
    Friend WithEvents LBLD2 As System.Windows.Forms.Label
    Friend WithEvents TB2 As System.Windows.Forms.TextBox
    Friend WithEvents LBLD3 As System.Windows.Forms.Label
    Friend WithEvents TB3 As System.Windows.Forms.TextBox
    Friend WithEvents LBLD4 As System.Windows.Forms.Label
    Friend WithEvents TB4 As System.Windows.Forms.TextBox
    Friend WithEvents TB5 As System.Windows.Forms.TextBox
    Friend WithEvents C1 As System.Windows.Forms.Panel
    Friend WithEvents BTNREG As System.Windows.Forms.Button
    Friend WithEvents LBLMSG As System.Windows.Forms.Label
    Friend WithEvents BtnTrial As System.Windows.Forms.Button
    Friend WithEvents CBAgree As System.Windows.Forms.CheckBox
    Friend WithEvents LblEULA As System.Windows.Forms.LinkLabel
    Friend WithEvents TT1 As System.Windows.Forms.ToolTip

End Class
