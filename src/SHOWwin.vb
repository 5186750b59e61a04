''' <summary>
''' Password prompt for bringing hidden windows back. The prompt runs in one of three modes: covert,
''' custom, or the default single window, which is HIDEwin.CurrentWindow. StartForCovert and
''' StartForCustom store the expected hash and set their mode flag, and neither flag is ever
''' cleared. Each edit hashes the typed text and compares it with the expected hash; on a match it
''' shows CONFIRM. CONFIRM then calls the matching HIDEwin routine, or re-shows the current window,
''' and closes the form.
''' </summary>
Public Class SHOWwin
    Dim Covert As Boolean = False
    Dim Custom As Boolean = False
    ''' <summary>
    ''' Expected hash for both covert and custom modes; default mode reads the current window's
    ''' Password instead.
    ''' </summary>
    Dim CovertHash As String = ""
    Private Sub PasswordTB1_TextChanged(sender As Object, e As EventArgs) Handles PasswordTB1.TextChanged
        ' Covert is checked before Custom, so covert wins if both flags are set.
        If Covert = True Then
            If Services.GenerateHash(PasswordTB1.Text) = CovertHash Then
                C1.BackgroundImage = My.Resources.GC
                CONFIRM.Visible = True
            Else
                C1.BackgroundImage = My.Resources.RC
                CONFIRM.Visible = False
            End If
        Else
            If Custom = True Then
                If Services.GenerateHash(PasswordTB1.Text) = CovertHash Then
                    C1.BackgroundImage = My.Resources.GC
                    CONFIRM.Visible = True
                Else
                    C1.BackgroundImage = My.Resources.RC
                    CONFIRM.Visible = False
                End If
            Else
                If Services.GenerateHash(PasswordTB1.Text) = HIDEwin.CurrentWindow.Password Then
                    C1.BackgroundImage = My.Resources.GC
                    CONFIRM.Visible = True
                Else
                    C1.BackgroundImage = My.Resources.RC
                    CONFIRM.Visible = False
                End If
            End If
        End If

    End Sub
    Private Sub CONFIRM_Click() Handles CONFIRM.Click
        ' Needed because pressing Enter calls this handler directly, so Enter with a non-matching
        ' password does nothing.
        If CONFIRM.Visible = False Then Exit Sub
        If Covert = True Then
            HIDEwin.ShowCovert()
            Me.Close()
            Exit Sub
        End If
        If Custom = True Then
            HIDEwin.ShowCustomHiddenWindows()
            Me.Close()
            Exit Sub
        End If

        HIDEwin.CurrentWindow.Show()
        ' Removed from HiddenWinList only after Show, so the list keeps just windows that are
        ' still hidden.
        HIDEwin.HiddenWinList.Remove(HIDEwin.CurrentWindow)
        Me.Close()
    End Sub
    Private Sub CANCEL_Click(sender As Object, e As EventArgs) Handles CANCEL.Click
        Me.Close()
    End Sub
    Private Sub SHOWwin_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Centers on the primary screen; for example, a width of 1920 and a form width of 300
        ' gives Left = 810.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
    End Sub
    Private Sub PasswordTB1_KeyUp(sender As Object, e As KeyEventArgs) Handles PasswordTB1.KeyUp
        If e.KeyCode = Keys.Enter Then
            CONFIRM_Click()
        End If
    End Sub
    Sub StartForCovert(ByVal PH As String)
        Me.Visible = True
        WindowTitle.Text = ""
        Covert = True
        CovertHash = PH
        PasswordTB1.Focus()

    End Sub
    Sub StartForCustom(ByVal PH As String)
        Me.Visible = True
        WindowTitle.Text = ""
        Custom = True
        CovertHash = PH
        PasswordTB1.Focus()

    End Sub
    Private Sub SHOWwin_Load(sender As Object, e As EventArgs) Handles Me.Load
        If HIDEwin.CurrentWindow IsNot Nothing Then
            WindowTitle.Text = HIDEwin.CurrentWindow.Title
        End If
        PasswordTB1.Focus()
    End Sub

    Private Sub CANCEL_VisibleChanged(sender As Object, e As EventArgs) Handles CANCEL.VisibleChanged
        ' Hides HIDEwin while this prompt shows, then brings the prompt to the foreground.
        If HIDEwin.Visible = True Then
            HIDEwin.Visible = False
        End If
        HIDEwin.SetForegroundWindow(Me.Handle)
    End Sub

End Class
