<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomActions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomActions))
        Me.LBLTitles = New System.Windows.Forms.Label()
        Me.LBTitles = New System.Windows.Forms.ListBox()
        Me.TBTitle = New System.Windows.Forms.TextBox()
        Me.BAddTitle = New System.Windows.Forms.Button()
        Me.CBEnabled = New System.Windows.Forms.CheckBox()
        Me.BRemTitle = New System.Windows.Forms.Button()
        Me.LBLNames = New System.Windows.Forms.Label()
        Me.LBNames = New System.Windows.Forms.ListBox()
        Me.BRemName = New System.Windows.Forms.Button()
        Me.BAddName = New System.Windows.Forms.Button()
        Me.TBName = New System.Windows.Forms.TextBox()
        Me.BAddRunProg = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RBBR = New System.Windows.Forms.RadioButton()
        Me.RBBL = New System.Windows.Forms.RadioButton()
        Me.RBTR = New System.Windows.Forms.RadioButton()
        Me.RBTL = New System.Windows.Forms.RadioButton()
        Me.CBMute = New System.Windows.Forms.CheckBox()
        Me.CBClear = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LBLOWTHTT = New System.Windows.Forms.Label()
        Me.TBOWTHTT = New System.Windows.Forms.TextBox()
        Me.LBLITT = New System.Windows.Forms.Label()
        Me.CBOWTHTT = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LBLUsrMsg = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CBPassword = New System.Windows.Forms.CheckBox()
        Me.LBLBigStat = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RB2BR = New System.Windows.Forms.RadioButton()
        Me.RB2BL = New System.Windows.Forms.RadioButton()
        Me.RB2TR = New System.Windows.Forms.RadioButton()
        Me.RB2TL = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CBSW = New System.Windows.Forms.CheckBox()
        Me.LBLSettings = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LBLTitles
        '
        Me.LBLTitles.AutoSize = True
        Me.LBLTitles.ForeColor = System.Drawing.Color.Red
        Me.LBLTitles.Location = New System.Drawing.Point(50, 207)
        Me.LBLTitles.Name = "LBLTitles"
        Me.LBLTitles.Size = New System.Drawing.Size(174, 13)
        Me.LBLTitles.TabIndex = 5
        Me.LBLTitles.Text = "Hide windows with titles containing:"
        '
        'LBTitles
        '
        Me.LBTitles.FormattingEnabled = True
        Me.LBTitles.Location = New System.Drawing.Point(53, 223)
        Me.LBTitles.Name = "LBTitles"
        Me.LBTitles.Size = New System.Drawing.Size(196, 108)
        Me.LBTitles.TabIndex = 6
        '
        'TBTitle
        '
        Me.TBTitle.Location = New System.Drawing.Point(255, 223)
        Me.TBTitle.MaxLength = 15
        Me.TBTitle.Name = "TBTitle"
        Me.TBTitle.Size = New System.Drawing.Size(115, 20)
        Me.TBTitle.TabIndex = 7
        '
        'BAddTitle
        '
        Me.BAddTitle.Enabled = False
        Me.BAddTitle.Location = New System.Drawing.Point(329, 249)
        Me.BAddTitle.Name = "BAddTitle"
        Me.BAddTitle.Size = New System.Drawing.Size(41, 23)
        Me.BAddTitle.TabIndex = 8
        Me.BAddTitle.Text = "ADD"
        Me.BAddTitle.UseVisualStyleBackColor = True
        '
        'CBEnabled
        '
        Me.CBEnabled.AutoSize = True
        Me.CBEnabled.Enabled = False
        Me.CBEnabled.Location = New System.Drawing.Point(53, 599)
        Me.CBEnabled.Name = "CBEnabled"
        Me.CBEnabled.Size = New System.Drawing.Size(65, 17)
        Me.CBEnabled.TabIndex = 9
        Me.CBEnabled.Text = "Enabled"
        Me.CBEnabled.UseVisualStyleBackColor = True
        '
        'BRemTitle
        '
        Me.BRemTitle.Enabled = False
        Me.BRemTitle.Location = New System.Drawing.Point(255, 308)
        Me.BRemTitle.Name = "BRemTitle"
        Me.BRemTitle.Size = New System.Drawing.Size(68, 23)
        Me.BRemTitle.TabIndex = 10
        Me.BRemTitle.Text = "Remove"
        Me.BRemTitle.UseVisualStyleBackColor = True
        '
        'LBLNames
        '
        Me.LBLNames.AutoSize = True
        Me.LBLNames.ForeColor = System.Drawing.Color.Red
        Me.LBLNames.Location = New System.Drawing.Point(50, 334)
        Me.LBLNames.Name = "LBLNames"
        Me.LBLNames.Size = New System.Drawing.Size(226, 13)
        Me.LBLNames.TabIndex = 11
        Me.LBLNames.Text = "Hide windows related to these process names:"
        '
        'LBNames
        '
        Me.LBNames.FormattingEnabled = True
        Me.LBNames.Location = New System.Drawing.Point(53, 350)
        Me.LBNames.Name = "LBNames"
        Me.LBNames.Size = New System.Drawing.Size(196, 108)
        Me.LBNames.TabIndex = 12
        '
        'BRemName
        '
        Me.BRemName.Enabled = False
        Me.BRemName.Location = New System.Drawing.Point(255, 435)
        Me.BRemName.Name = "BRemName"
        Me.BRemName.Size = New System.Drawing.Size(68, 23)
        Me.BRemName.TabIndex = 15
        Me.BRemName.Text = "Remove"
        Me.BRemName.UseVisualStyleBackColor = True
        '
        'BAddName
        '
        Me.BAddName.Enabled = False
        Me.BAddName.Location = New System.Drawing.Point(329, 376)
        Me.BAddName.Name = "BAddName"
        Me.BAddName.Size = New System.Drawing.Size(41, 23)
        Me.BAddName.TabIndex = 14
        Me.BAddName.Text = "ADD"
        Me.BAddName.UseVisualStyleBackColor = True
        '
        'TBName
        '
        Me.TBName.Location = New System.Drawing.Point(255, 350)
        Me.TBName.MaxLength = 30
        Me.TBName.Name = "TBName"
        Me.TBName.Size = New System.Drawing.Size(115, 20)
        Me.TBName.TabIndex = 13
        '
        'BAddRunProg
        '
        Me.BAddRunProg.Location = New System.Drawing.Point(255, 405)
        Me.BAddRunProg.Name = "BAddRunProg"
        Me.BAddRunProg.Size = New System.Drawing.Size(115, 23)
        Me.BAddRunProg.TabIndex = 16
        Me.BAddRunProg.Text = "Add running program"
        Me.BAddRunProg.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Hide when:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RBBR)
        Me.Panel1.Controls.Add(Me.RBBL)
        Me.Panel1.Controls.Add(Me.RBTR)
        Me.Panel1.Controls.Add(Me.RBTL)
        Me.Panel1.Location = New System.Drawing.Point(75, 38)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(248, 59)
        Me.Panel1.TabIndex = 19
        '
        'RBBR
        '
        Me.RBBR.AutoSize = True
        Me.RBBR.Location = New System.Drawing.Point(119, 26)
        Me.RBBR.Name = "RBBR"
        Me.RBBR.Size = New System.Drawing.Size(120, 17)
        Me.RBBR.TabIndex = 3
        Me.RBBR.Text = "Bottom Right Corner"
        Me.RBBR.UseVisualStyleBackColor = True
        '
        'RBBL
        '
        Me.RBBL.AutoSize = True
        Me.RBBL.Location = New System.Drawing.Point(0, 26)
        Me.RBBL.Name = "RBBL"
        Me.RBBL.Size = New System.Drawing.Size(113, 17)
        Me.RBBL.TabIndex = 2
        Me.RBBL.Text = "Bottom Left Corner"
        Me.RBBL.UseVisualStyleBackColor = True
        '
        'RBTR
        '
        Me.RBTR.AutoSize = True
        Me.RBTR.Location = New System.Drawing.Point(119, 3)
        Me.RBTR.Name = "RBTR"
        Me.RBTR.Size = New System.Drawing.Size(106, 17)
        Me.RBTR.TabIndex = 1
        Me.RBTR.Text = "Top Right Corner"
        Me.RBTR.UseVisualStyleBackColor = True
        '
        'RBTL
        '
        Me.RBTL.AutoSize = True
        Me.RBTL.Checked = True
        Me.RBTL.Location = New System.Drawing.Point(0, 3)
        Me.RBTL.Name = "RBTL"
        Me.RBTL.Size = New System.Drawing.Size(99, 17)
        Me.RBTL.TabIndex = 0
        Me.RBTL.TabStop = True
        Me.RBTL.Text = "Top Left Corner"
        Me.RBTL.UseVisualStyleBackColor = True
        '
        'CBMute
        '
        Me.CBMute.AutoSize = True
        Me.CBMute.Checked = True
        Me.CBMute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBMute.Location = New System.Drawing.Point(53, 477)
        Me.CBMute.Name = "CBMute"
        Me.CBMute.Size = New System.Drawing.Size(114, 17)
        Me.CBMute.TabIndex = 21
        Me.CBMute.Text = "Mute the speakers"
        Me.CBMute.UseVisualStyleBackColor = True
        '
        'CBClear
        '
        Me.CBClear.AutoSize = True
        Me.CBClear.Checked = True
        Me.CBClear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBClear.Location = New System.Drawing.Point(53, 500)
        Me.CBClear.Name = "CBClear"
        Me.CBClear.Size = New System.Drawing.Size(114, 17)
        Me.CBClear.TabIndex = 22
        Me.CBClear.Text = "Clear the clipboard"
        Me.CBClear.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(12, 194)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Hide these windows:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(12, 461)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "When hiding:"
        '
        'LBLOWTHTT
        '
        Me.LBLOWTHTT.AutoSize = True
        Me.LBLOWTHTT.Location = New System.Drawing.Point(50, 543)
        Me.LBLOWTHTT.Name = "LBLOWTHTT"
        Me.LBLOWTHTT.Size = New System.Drawing.Size(123, 13)
        Me.LBLOWTHTT.TabIndex = 25
        Me.LBLOWTHTT.Text = "Switch to a window that:"
        '
        'TBOWTHTT
        '
        Me.TBOWTHTT.Enabled = False
        Me.TBOWTHTT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TBOWTHTT.Location = New System.Drawing.Point(165, 557)
        Me.TBOWTHTT.MaxLength = 15
        Me.TBOWTHTT.Name = "TBOWTHTT"
        Me.TBOWTHTT.Size = New System.Drawing.Size(106, 20)
        Me.TBOWTHTT.TabIndex = 27
        '
        'LBLITT
        '
        Me.LBLITT.AutoSize = True
        Me.LBLITT.Location = New System.Drawing.Point(277, 560)
        Me.LBLITT.Name = "LBLITT"
        Me.LBLITT.Size = New System.Drawing.Size(55, 13)
        Me.LBLITT.TabIndex = 28
        Me.LBLITT.Text = "in the title."
        '
        'CBOWTHTT
        '
        Me.CBOWTHTT.AutoSize = True
        Me.CBOWTHTT.Location = New System.Drawing.Point(75, 559)
        Me.CBOWTHTT.Name = "CBOWTHTT"
        Me.CBOWTHTT.Size = New System.Drawing.Size(84, 17)
        Me.CBOWTHTT.TabIndex = 29
        Me.CBOWTHTT.Text = "has the text:"
        Me.CBOWTHTT.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(12, 579)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Status:"
        '
        'LBLUsrMsg
        '
        Me.LBLUsrMsg.AutoSize = True
        Me.LBLUsrMsg.ForeColor = System.Drawing.Color.Red
        Me.LBLUsrMsg.Location = New System.Drawing.Point(124, 600)
        Me.LBLUsrMsg.Name = "LBLUsrMsg"
        Me.LBLUsrMsg.Size = New System.Drawing.Size(205, 13)
        Me.LBLUsrMsg.TabIndex = 31
        Me.LBLUsrMsg.Text = "Must choose some type of window to hide"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(36, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "the mouse is in the:"
        '
        'CBPassword
        '
        Me.CBPassword.AutoSize = True
        Me.CBPassword.Checked = True
        Me.CBPassword.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBPassword.Location = New System.Drawing.Point(53, 523)
        Me.CBPassword.Name = "CBPassword"
        Me.CBPassword.Size = New System.Drawing.Size(203, 17)
        Me.CBPassword.TabIndex = 33
        Me.CBPassword.Text = "Use default password  (if there is one)"
        Me.CBPassword.UseVisualStyleBackColor = True
        '
        'LBLBigStat
        '
        Me.LBLBigStat.AutoSize = True
        Me.LBLBigStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLBigStat.ForeColor = System.Drawing.Color.Red
        Me.LBLBigStat.Location = New System.Drawing.Point(275, 9)
        Me.LBLBigStat.Name = "LBLBigStat"
        Me.LBLBigStat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LBLBigStat.Size = New System.Drawing.Size(99, 20)
        Me.LBLBigStat.TabIndex = 34
        Me.LBLBigStat.Text = "DISABLED"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 116)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "the mouse is in the:"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RB2BR)
        Me.Panel2.Controls.Add(Me.RB2BL)
        Me.Panel2.Controls.Add(Me.RB2TR)
        Me.Panel2.Controls.Add(Me.RB2TL)
        Me.Panel2.Location = New System.Drawing.Point(75, 132)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(248, 59)
        Me.Panel2.TabIndex = 36
        '
        'RB2BR
        '
        Me.RB2BR.AutoSize = True
        Me.RB2BR.Location = New System.Drawing.Point(119, 26)
        Me.RB2BR.Name = "RB2BR"
        Me.RB2BR.Size = New System.Drawing.Size(120, 17)
        Me.RB2BR.TabIndex = 3
        Me.RB2BR.Text = "Bottom Right Corner"
        Me.RB2BR.UseVisualStyleBackColor = True
        '
        'RB2BL
        '
        Me.RB2BL.AutoSize = True
        Me.RB2BL.Location = New System.Drawing.Point(0, 26)
        Me.RB2BL.Name = "RB2BL"
        Me.RB2BL.Size = New System.Drawing.Size(113, 17)
        Me.RB2BL.TabIndex = 2
        Me.RB2BL.Text = "Bottom Left Corner"
        Me.RB2BL.UseVisualStyleBackColor = True
        '
        'RB2TR
        '
        Me.RB2TR.AutoSize = True
        Me.RB2TR.Checked = True
        Me.RB2TR.Location = New System.Drawing.Point(119, 3)
        Me.RB2TR.Name = "RB2TR"
        Me.RB2TR.Size = New System.Drawing.Size(106, 17)
        Me.RB2TR.TabIndex = 1
        Me.RB2TR.TabStop = True
        Me.RB2TR.Text = "Top Right Corner"
        Me.RB2TR.UseVisualStyleBackColor = True
        '
        'RB2TL
        '
        Me.RB2TL.AutoSize = True
        Me.RB2TL.Enabled = False
        Me.RB2TL.Location = New System.Drawing.Point(0, 3)
        Me.RB2TL.Name = "RB2TL"
        Me.RB2TL.Size = New System.Drawing.Size(99, 17)
        Me.RB2TL.TabIndex = 0
        Me.RB2TL.Text = "Top Left Corner"
        Me.RB2TL.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(12, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Show when:"
        '
        'CBSW
        '
        Me.CBSW.AutoSize = True
        Me.CBSW.Location = New System.Drawing.Point(140, 102)
        Me.CBSW.Name = "CBSW"
        Me.CBSW.Size = New System.Drawing.Size(129, 17)
        Me.CBSW.TabIndex = 38
        Me.CBSW.Text = "Only reopen from icon"
        Me.CBSW.UseVisualStyleBackColor = True
        '
        'LBLSettings
        '
        Me.LBLSettings.AutoSize = True
        Me.LBLSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBLSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSettings.ForeColor = System.Drawing.Color.Blue
        Me.LBLSettings.Location = New System.Drawing.Point(327, 613)
        Me.LBLSettings.Name = "LBLSettings"
        Me.LBLSettings.Size = New System.Drawing.Size(45, 13)
        Me.LBLSettings.TabIndex = 39
        Me.LBLSettings.Text = "Settings"
        '
        'CustomActions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 633)
        Me.Controls.Add(Me.LBLSettings)
        Me.Controls.Add(Me.CBSW)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LBLBigStat)
        Me.Controls.Add(Me.CBPassword)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LBLUsrMsg)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.CBOWTHTT)
        Me.Controls.Add(Me.LBLITT)
        Me.Controls.Add(Me.TBOWTHTT)
        Me.Controls.Add(Me.LBLOWTHTT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CBClear)
        Me.Controls.Add(Me.CBMute)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BAddRunProg)
        Me.Controls.Add(Me.BRemName)
        Me.Controls.Add(Me.BAddName)
        Me.Controls.Add(Me.TBName)
        Me.Controls.Add(Me.LBNames)
        Me.Controls.Add(Me.LBLNames)
        Me.Controls.Add(Me.BRemTitle)
        Me.Controls.Add(Me.CBEnabled)
        Me.Controls.Add(Me.BAddTitle)
        Me.Controls.Add(Me.TBTitle)
        Me.Controls.Add(Me.LBTitles)
        Me.Controls.Add(Me.LBLTitles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CustomActions"
        Me.Text = "Custom Actions"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLTitles As System.Windows.Forms.Label
    Friend WithEvents LBTitles As System.Windows.Forms.ListBox
    Friend WithEvents TBTitle As System.Windows.Forms.TextBox
    Friend WithEvents BAddTitle As System.Windows.Forms.Button
    Friend WithEvents CBEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents BRemTitle As System.Windows.Forms.Button
    Friend WithEvents LBLNames As System.Windows.Forms.Label
    Friend WithEvents LBNames As System.Windows.Forms.ListBox
    Friend WithEvents BRemName As System.Windows.Forms.Button
    Friend WithEvents BAddName As System.Windows.Forms.Button
    Friend WithEvents TBName As System.Windows.Forms.TextBox
    Friend WithEvents BAddRunProg As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents RBBR As System.Windows.Forms.RadioButton
    Friend WithEvents RBBL As System.Windows.Forms.RadioButton
    Friend WithEvents RBTR As System.Windows.Forms.RadioButton
    Friend WithEvents RBTL As System.Windows.Forms.RadioButton
    Friend WithEvents CBMute As System.Windows.Forms.CheckBox
    Friend WithEvents CBClear As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LBLOWTHTT As System.Windows.Forms.Label
    Friend WithEvents TBOWTHTT As System.Windows.Forms.TextBox
    Friend WithEvents LBLITT As System.Windows.Forms.Label
    Friend WithEvents CBOWTHTT As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LBLUsrMsg As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CBPassword As System.Windows.Forms.CheckBox
    Friend WithEvents LBLBigStat As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents RB2BR As System.Windows.Forms.RadioButton
    Friend WithEvents RB2BL As System.Windows.Forms.RadioButton
    Friend WithEvents RB2TR As System.Windows.Forms.RadioButton
    Friend WithEvents RB2TL As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBSW As System.Windows.Forms.CheckBox
    Friend WithEvents LBLSettings As System.Windows.Forms.Label
End Class
