' Password prompt form that hashes the typed text on every keystroke and compares it with the hash
' stored in the registry, raising Correct and closing on a match. The registry key is opened in
' Load and closed in FormClosed, so the text check depends on Load having run first.
Imports Microsoft.Win32
Public Class Password
    Public Event Correct()
    Public Event Canceled()
    Private RegKey As RegistryKey
#Region " Validation "
    Private Sub TBPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBPassword.TextChanged
        ' There is no submit button, so each keystroke is compared in full against the "DPH"
        ' value. The prompt reacts as soon as the text matches.
        If RegKey.GetValue("DPH") = Services.GenerateHash(TBPassword.Text) Then
            Me.Visible = False
            RaiseEvent Correct()
            Me.Close()
        End If
    End Sub
#End Region

    Private Sub Password_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings")
    End Sub

    Private Sub Password_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RegKey.Close()
    End Sub

    Private Sub Password_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Recentred on each visibility change from the primary screen's working area; for example,
        ' a 1920-wide area and a 400-wide form give Left = 760.
        Me.Left = CInt((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2)
        Me.Top = CInt((Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        If Me.Visible = True Then
            SHOWwin.Close() : HIDEwin.Visible = False
            Settings.Close() : CustomActions.Close() : About.Close()
        End If
    End Sub
End Class
