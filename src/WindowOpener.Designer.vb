<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WindowOpener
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WindowOpener))
        Me.LBWindows = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BShow = New System.Windows.Forms.Button()
        Me.BHide = New System.Windows.Forms.Button()
        Me.LBLClass = New System.Windows.Forms.Label()
        Me.LBLHandle = New System.Windows.Forms.Label()
        Me.LBLTitle = New System.Windows.Forms.Label()
        Me.LBLVisible = New System.Windows.Forms.Label()
        Me.LBLPID = New System.Windows.Forms.Label()
        Me.BRefresh = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LBWindows
        '
        Me.LBWindows.FormattingEnabled = True
        Me.LBWindows.Location = New System.Drawing.Point(12, 12)
        Me.LBWindows.Name = "LBWindows"
        Me.LBWindows.Size = New System.Drawing.Size(442, 420)
        Me.LBWindows.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 435)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Class:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 448)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Handle:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 461)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Title:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 474)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Visible:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 487)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Process ID:"
        '
        'BShow
        '
        Me.BShow.Location = New System.Drawing.Point(12, 503)
        Me.BShow.Name = "BShow"
        Me.BShow.Size = New System.Drawing.Size(90, 23)
        Me.BShow.TabIndex = 6
        Me.BShow.Text = "Attempt Show"
        Me.BShow.UseVisualStyleBackColor = True
        '
        'BHide
        '
        Me.BHide.Location = New System.Drawing.Point(108, 503)
        Me.BHide.Name = "BHide"
        Me.BHide.Size = New System.Drawing.Size(90, 23)
        Me.BHide.TabIndex = 7
        Me.BHide.Text = "Attempt Hide"
        Me.BHide.UseVisualStyleBackColor = True
        '
        'LBLClass
        '
        Me.LBLClass.AutoSize = True
        Me.LBLClass.Location = New System.Drawing.Point(50, 435)
        Me.LBLClass.Name = "LBLClass"
        Me.LBLClass.Size = New System.Drawing.Size(32, 13)
        Me.LBLClass.TabIndex = 8
        Me.LBLClass.Text = "Class"
        '
        'LBLHandle
        '
        Me.LBLHandle.AutoSize = True
        Me.LBLHandle.Location = New System.Drawing.Point(59, 448)
        Me.LBLHandle.Name = "LBLHandle"
        Me.LBLHandle.Size = New System.Drawing.Size(41, 13)
        Me.LBLHandle.TabIndex = 9
        Me.LBLHandle.Text = "Handle"
        '
        'LBLTitle
        '
        Me.LBLTitle.AutoSize = True
        Me.LBLTitle.Location = New System.Drawing.Point(45, 461)
        Me.LBLTitle.Name = "LBLTitle"
        Me.LBLTitle.Size = New System.Drawing.Size(27, 13)
        Me.LBLTitle.TabIndex = 10
        Me.LBLTitle.Text = "Title"
        '
        'LBLVisible
        '
        Me.LBLVisible.AutoSize = True
        Me.LBLVisible.Location = New System.Drawing.Point(55, 474)
        Me.LBLVisible.Name = "LBLVisible"
        Me.LBLVisible.Size = New System.Drawing.Size(37, 13)
        Me.LBLVisible.TabIndex = 11
        Me.LBLVisible.Text = "Visible"
        '
        'LBLPID
        '
        Me.LBLPID.AutoSize = True
        Me.LBLPID.Location = New System.Drawing.Point(77, 487)
        Me.LBLPID.Name = "LBLPID"
        Me.LBLPID.Size = New System.Drawing.Size(25, 13)
        Me.LBLPID.TabIndex = 12
        Me.LBLPID.Text = "PID"
        '
        'BRefresh
        '
        Me.BRefresh.Location = New System.Drawing.Point(379, 503)
        Me.BRefresh.Name = "BRefresh"
        Me.BRefresh.Size = New System.Drawing.Size(75, 23)
        Me.BRefresh.TabIndex = 13
        Me.BRefresh.Text = "Refresh"
        Me.BRefresh.UseVisualStyleBackColor = True
        '
        'WindowOpener
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 533)
        Me.Controls.Add(Me.BRefresh)
        Me.Controls.Add(Me.LBLPID)
        Me.Controls.Add(Me.LBLVisible)
        Me.Controls.Add(Me.LBLTitle)
        Me.Controls.Add(Me.LBLHandle)
        Me.Controls.Add(Me.LBLClass)
        Me.Controls.Add(Me.BHide)
        Me.Controls.Add(Me.BShow)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBWindows)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WindowOpener"
        Me.Text = "WindowOpener"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LBWindows As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BShow As System.Windows.Forms.Button
    Friend WithEvents BHide As System.Windows.Forms.Button
    Friend WithEvents LBLClass As System.Windows.Forms.Label
    Friend WithEvents LBLHandle As System.Windows.Forms.Label
    Friend WithEvents LBLTitle As System.Windows.Forms.Label
    Friend WithEvents LBLVisible As System.Windows.Forms.Label
    Friend WithEvents LBLPID As System.Windows.Forms.Label
    Friend WithEvents BRefresh As System.Windows.Forms.Button
End Class
