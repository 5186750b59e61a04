<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Windows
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Windows))
        Me.LBLCVW = New System.Windows.Forms.Label
        Me.LBCVW = New System.Windows.Forms.ListBox
        Me.BRefresh = New System.Windows.Forms.Button
        Me.LBLPN = New System.Windows.Forms.Label
        Me.LBLAPN = New System.Windows.Forms.Label
        Me.BAdd = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LBLCVW
        '
        Me.LBLCVW.AutoSize = True
        Me.LBLCVW.Location = New System.Drawing.Point(12, 9)
        Me.LBLCVW.Name = "LBLCVW"
        Me.LBLCVW.Size = New System.Drawing.Size(131, 13)
        Me.LBLCVW.TabIndex = 0
        Me.LBLCVW.Text = "Currently Visible Windows:"
        '
        'LBCVW
        '
        Me.LBCVW.FormattingEnabled = True
        Me.LBCVW.Location = New System.Drawing.Point(15, 33)
        Me.LBCVW.Name = "LBCVW"
        Me.LBCVW.Size = New System.Drawing.Size(293, 134)
        Me.LBCVW.TabIndex = 1
        '
        'BRefresh
        '
        Me.BRefresh.Location = New System.Drawing.Point(233, 4)
        Me.BRefresh.Name = "BRefresh"
        Me.BRefresh.Size = New System.Drawing.Size(75, 23)
        Me.BRefresh.TabIndex = 2
        Me.BRefresh.Text = "Refresh"
        Me.BRefresh.UseVisualStyleBackColor = True
        '
        'LBLPN
        '
        Me.LBLPN.AutoSize = True
        Me.LBLPN.Location = New System.Drawing.Point(12, 170)
        Me.LBLPN.Name = "LBLPN"
        Me.LBLPN.Size = New System.Drawing.Size(80, 13)
        Me.LBLPN.TabIndex = 3
        Me.LBLPN.Text = "Program Name:"
        '
        'LBLAPN
        '
        Me.LBLAPN.AutoSize = True
        Me.LBLAPN.Location = New System.Drawing.Point(98, 170)
        Me.LBLAPN.Name = "LBLAPN"
        Me.LBLAPN.Size = New System.Drawing.Size(35, 13)
        Me.LBLAPN.TabIndex = 4
        Me.LBLAPN.Text = "Name"
        Me.LBLAPN.Visible = False
        '
        'BAdd
        '
        Me.BAdd.Location = New System.Drawing.Point(233, 173)
        Me.BAdd.Name = "BAdd"
        Me.BAdd.Size = New System.Drawing.Size(75, 23)
        Me.BAdd.TabIndex = 5
        Me.BAdd.Text = "Add"
        Me.BAdd.UseVisualStyleBackColor = True
        '
        'Windows
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 208)
        Me.Controls.Add(Me.BAdd)
        Me.Controls.Add(Me.LBLAPN)
        Me.Controls.Add(Me.LBLPN)
        Me.Controls.Add(Me.BRefresh)
        Me.Controls.Add(Me.LBCVW)
        Me.Controls.Add(Me.LBLCVW)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Windows"
        Me.Text = "Windows"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBLCVW As System.Windows.Forms.Label
    Friend WithEvents LBCVW As System.Windows.Forms.ListBox
    Friend WithEvents BRefresh As System.Windows.Forms.Button
    Friend WithEvents LBLPN As System.Windows.Forms.Label
    Friend WithEvents LBLAPN As System.Windows.Forms.Label
    Friend WithEvents BAdd As System.Windows.Forms.Button
End Class
