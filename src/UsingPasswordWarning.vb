''' <summary>
''' Warning form whose buttons set Confirmed before raising Decided with the form itself, so
''' listeners read the choice from it.
''' </summary>
Public Class UsingPasswordWarning

    Public Confirmed As Boolean = False

    Public Event Decided(ByVal form As UsingPasswordWarning)

    Private Sub BCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BCancel.Click
        Confirmed = False
        RaiseEvent Decided(Me)
    End Sub

    Private Sub BIUnderstand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BIUnderstand.Click
        If CBDontRemind.Checked = True Then
            Try
                ' A missing key makes OpenSubKey return Nothing; the resulting exception is
                ' swallowed, and the flag is not saved.
                My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\SETTINGS", True).SetValue("DontRemind", "True")
            Catch ex As Exception

            End Try
        End If
        Confirmed = True
        RaiseEvent Decided(Me)
    End Sub

    Private Sub UsingPasswordWarning_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Centers the form on the primary screen's working area, e.g. width 1920 and form width
        ' 400 give 760.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
    End Sub

End Class
