<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsingPasswordWarning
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UsingPasswordWarning))
        Me.LBLWarning = New System.Windows.Forms.Label()
        Me.CBDontRemind = New System.Windows.Forms.CheckBox()
        Me.BIUnderstand = New System.Windows.Forms.Button()
        Me.BCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBLWarning
        '
        Me.LBLWarning.AutoSize = True
        Me.LBLWarning.Location = New System.Drawing.Point(37, 9)
        Me.LBLWarning.Name = "LBLWarning"
        Me.LBLWarning.Size = New System.Drawing.Size(203, 91)
        Me.LBLWarning.TabIndex = 0
        Me.LBLWarning.Text = resources.GetString("LBLWarning.Text")
        '
        'CBDontRemind
        '
        Me.CBDontRemind.AutoSize = True
        Me.CBDontRemind.Location = New System.Drawing.Point(85, 103)
        Me.CBDontRemind.Name = "CBDontRemind"
        Me.CBDontRemind.Size = New System.Drawing.Size(108, 17)
        Me.CBDontRemind.TabIndex = 1
        Me.CBDontRemind.Text = "Don't Remind Me"
        Me.CBDontRemind.UseVisualStyleBackColor = True
        '
        'BIUnderstand
        '
        Me.BIUnderstand.Location = New System.Drawing.Point(12, 126)
        Me.BIUnderstand.Name = "BIUnderstand"
        Me.BIUnderstand.Size = New System.Drawing.Size(89, 26)
        Me.BIUnderstand.TabIndex = 2
        Me.BIUnderstand.Text = "I Understand"
        Me.BIUnderstand.UseVisualStyleBackColor = True
        '
        'BCancel
        '
        Me.BCancel.Location = New System.Drawing.Point(177, 128)
        Me.BCancel.Name = "BCancel"
        Me.BCancel.Size = New System.Drawing.Size(89, 26)
        Me.BCancel.TabIndex = 3
        Me.BCancel.Text = "Cancel"
        Me.BCancel.UseVisualStyleBackColor = True
        '
        'UsingPasswordWarning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(278, 166)
        Me.Controls.Add(Me.BCancel)
        Me.Controls.Add(Me.BIUnderstand)
        Me.Controls.Add(Me.CBDontRemind)
        Me.Controls.Add(Me.LBLWarning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "UsingPasswordWarning"
        Me.Text = "Using a Password"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLWarning As System.Windows.Forms.Label
    Friend WithEvents CBDontRemind As System.Windows.Forms.CheckBox
    Friend WithEvents BIUnderstand As System.Windows.Forms.Button
    Friend WithEvents BCancel As System.Windows.Forms.Button
End Class
