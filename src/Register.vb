''' <summary>
''' Collects a 25-character product key typed as five 5-character groups, keeps every group
''' upper-cased, and moves focus forward as each group fills and back when Backspace empties one.
''' Every text change rechecks all five groups: when each holds exactly five characters, the joined
''' key goes to ValidatePK, otherwise to NotValid. Both paths end in CBAgree_CheckedChanged, which
''' sets whether the register and trial buttons are enabled, so the agreement box and the key state
''' together decide what can be clicked. Registering or starting a trial updates flags on Services
''' and closes the form.
''' </summary>
Public Class Register
    ''' <summary>
    ''' All five boxes are upper-cased on any change, not only this one. The caret is then put at
    ''' position 5, the end of a full group, because reassigning Text resets it.
    ''' </summary>
    Private Sub TB1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB1.TextChanged
        TB1.Text = TB1.Text.ToUpper
        TB2.Text = TB2.Text.ToUpper
        TB3.Text = TB3.Text.ToUpper
        TB4.Text = TB4.Text.ToUpper
        TB5.Text = TB5.Text.ToUpper
        TB1.SelectionStart = 5
        ' Reaching five characters hands focus to the next group, so typing flows from box to box.
        If Linq.Enumerable.Count(TB1.Text) = 5 Then TB2.Focus()
        ' The non-short-circuit And evaluates all five counts: groups of 5,5,5,5,4 characters go
        ' to NotValid, and only 5,5,5,5,5 reaches ValidatePK.
        If Linq.Enumerable.Count(TB1.Text) = 5 And Linq.Enumerable.Count(TB2.Text) = 5 And Linq.Enumerable.Count(TB3.Text) = 5 And Linq.Enumerable.Count(TB4.Text) = 5 And Linq.Enumerable.Count(TB5.Text) = 5 Then
            ValidatePK()
        Else
            NotValid()
        End If
    End Sub
    ''' <summary>
    ''' Same steps as TB1's handler, shifted one box: a full TB2 passes focus to TB3.
    ''' </summary>
    Private Sub TB2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB2.TextChanged
        TB1.Text = TB1.Text.ToUpper
        TB2.Text = TB2.Text.ToUpper
        TB3.Text = TB3.Text.ToUpper
        TB4.Text = TB4.Text.ToUpper
        TB5.Text = TB5.Text.ToUpper
        TB2.SelectionStart = 5
        If Linq.Enumerable.Count(TB2.Text) = 5 Then TB3.Focus()
        If Linq.Enumerable.Count(TB1.Text) = 5 And Linq.Enumerable.Count(TB2.Text) = 5 And Linq.Enumerable.Count(TB3.Text) = 5 And Linq.Enumerable.Count(TB4.Text) = 5 And Linq.Enumerable.Count(TB5.Text) = 5 Then
            ValidatePK()
        Else
            NotValid()
        End If
    End Sub
    Private Sub TB3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB3.TextChanged
        TB1.Text = TB1.Text.ToUpper
        TB2.Text = TB2.Text.ToUpper
        TB3.Text = TB3.Text.ToUpper
        TB4.Text = TB4.Text.ToUpper
        TB5.Text = TB5.Text.ToUpper
        TB3.SelectionStart = 5
        If Linq.Enumerable.Count(TB3.Text) = 5 Then TB4.Focus()
        If Linq.Enumerable.Count(TB1.Text) = 5 And Linq.Enumerable.Count(TB2.Text) = 5 And Linq.Enumerable.Count(TB3.Text) = 5 And Linq.Enumerable.Count(TB4.Text) = 5 And Linq.Enumerable.Count(TB5.Text) = 5 Then
            ValidatePK()
        Else
            NotValid()
        End If
    End Sub
    Private Sub TB4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB4.TextChanged
        TB1.Text = TB1.Text.ToUpper
        TB2.Text = TB2.Text.ToUpper
        TB3.Text = TB3.Text.ToUpper
        TB4.Text = TB4.Text.ToUpper
        TB5.Text = TB5.Text.ToUpper
        TB4.SelectionStart = 5
        If Linq.Enumerable.Count(TB4.Text) = 5 Then TB5.Focus()
        If Linq.Enumerable.Count(TB1.Text) = 5 And Linq.Enumerable.Count(TB2.Text) = 5 And Linq.Enumerable.Count(TB3.Text) = 5 And Linq.Enumerable.Count(TB4.Text) = 5 And Linq.Enumerable.Count(TB5.Text) = 5 Then
            ValidatePK()
        Else
            NotValid()
        End If
    End Sub
    ''' <summary>
    ''' The last group has no box to advance to, so only the full-key check runs.
    ''' </summary>
    Private Sub TB5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB5.TextChanged
        TB1.Text = TB1.Text.ToUpper
        TB2.Text = TB2.Text.ToUpper
        TB3.Text = TB3.Text.ToUpper
        TB4.Text = TB4.Text.ToUpper
        TB5.Text = TB5.Text.ToUpper
        TB5.SelectionStart = 5
        If Linq.Enumerable.Count(TB1.Text) = 5 And Linq.Enumerable.Count(TB2.Text) = 5 And Linq.Enumerable.Count(TB3.Text) = 5 And Linq.Enumerable.Count(TB4.Text) = 5 And Linq.Enumerable.Count(TB5.Text) = 5 Then
            ValidatePK()
        Else
            NotValid()
        End If
    End Sub
    ''' <summary>
    ''' KeyUp fires after the Backspace has removed its character, so an empty box means the group
    ''' was just cleared, and focus steps back to the end of the previous group.
    ''' </summary>
    Private Sub TB2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB2.KeyUp
        If e.KeyCode = Keys.Back Then
            If Linq.Enumerable.Count(TB2.Text) = 0 Then
                TB1.Focus()
                TB1.SelectionStart = 5
            End If
        End If
    End Sub
    Private Sub TB3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB3.KeyUp
        If e.KeyCode = Keys.Back Then
            If Linq.Enumerable.Count(TB3.Text) = 0 Then
                TB2.Focus()
                TB2.SelectionStart = 5
            End If
        End If
    End Sub
    Private Sub TB4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB4.KeyUp
        If e.KeyCode = Keys.Back Then
            If Linq.Enumerable.Count(TB4.Text) = 0 Then
                TB3.Focus()
                TB3.SelectionStart = 5
            End If
        End If
    End Sub
    Private Sub TB5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB5.KeyUp
        If e.KeyCode = Keys.Back Then
            If Linq.Enumerable.Count(TB5.Text) = 0 Then
                TB4.Focus()
                TB4.SelectionStart = 5
            End If
        End If
    End Sub
    ''' <summary>
    ''' A group that already holds five characters when a key goes down passes focus on; TB5 has no
    ''' such handler.
    ''' </summary>
    Private Sub TB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB1.KeyDown
        If Linq.Enumerable.Count(TB1.Text) = 5 Then TB2.Focus()
    End Sub
    Private Sub TB2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB2.KeyDown
        If Linq.Enumerable.Count(TB2.Text) = 5 Then TB3.Focus()
    End Sub
    Private Sub TB3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB3.KeyDown
        If Linq.Enumerable.Count(TB3.Text) = 5 Then TB4.Focus()
    End Sub
    Private Sub TB4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB4.KeyDown
        If Linq.Enumerable.Count(TB4.Text) = 5 Then TB5.Focus()
    End Sub
    ''' <summary>
    ''' Joins the groups in order (5 × 5 = 25 characters) and sets C1's image from the result: GC
    ''' when Services accepts the key, RC when not. Either way the buttons are recomputed.
    ''' </summary>
    Private Sub ValidatePK()
        Dim ValidPK As Boolean = Services.ValidateProductKeyForRegistration(TB1.Text & TB2.Text & TB3.Text & TB4.Text & TB5.Text)
        If ValidPK = True Then
            C1.BackgroundImage = My.Resources.GC
            CBAgree_CheckedChanged()
        Else
            C1.BackgroundImage = My.Resources.RC
            CBAgree_CheckedChanged()
        End If
    End Sub
    ''' <summary>
    ''' Disables registration at once, then lets CBAgree_CheckedChanged recompute the trial button.
    ''' </summary>
    Private Sub NotValid()
        BTNREG.Enabled = False
        C1.BackgroundImage = My.Resources.RC
        CBAgree_CheckedChanged()
    End Sub
    ''' <summary>
    ''' The key is not rechecked here; this relies on CBAgree_CheckedChanged enabling the button
    ''' only for a valid key with agreement checked.
    ''' </summary>
    Private Sub BTNREG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNREG.Click
        Dim HDSN As String = Services.GetHDSerialNumber
        Dim BIOSSN As String = Services.GetBIOSSerialNumber
        Dim KEY As String = TB1.Text & TB2.Text & TB3.Text & TB4.Text & TB5.Text
        ' The hard-disk and BIOS serial numbers are joined into one string and sent with the key.
        Services.SetServerSerialNumber(HDSN & BIOSSN, KEY)
        Services.SetLocalProductKey(TB1.Text & TB2.Text & TB3.Text & TB4.Text & TB5.Text)
        Services.Locked = False
        Services.NoTrial = False
        Services.ShowReg = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' The link opens in the default browser only while Ctrl is held, as the tooltip from
    ''' Register_Load says; a plain click does nothing.
    ''' </summary>
    Private Sub LblEULA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LblEULA.LinkClicked
        If My.Computer.Keyboard.CtrlKeyDown = True Then
            System.Diagnostics.Process.Start("http://wh.vendor.example/EULA.aspx")
        End If
    End Sub
    ''' <summary>
    ''' Takes no parameters, so ValidatePK and NotValid can call it directly. Without agreement,
    ''' both buttons stay off. With agreement, a valid key enables only Register, while an invalid
    ''' key enables Trial only when Services.NoTrial is False.
    ''' </summary>
    Private Sub CBAgree_CheckedChanged() Handles CBAgree.CheckedChanged
        If CBAgree.Checked = True Then
            Dim ValidPK As Boolean = Services.ValidateProductKeyForRegistration(TB1.Text & TB2.Text & TB3.Text & TB4.Text & TB5.Text)
            If ValidPK = True Then
                BTNREG.Enabled = True
                BtnTrial.Enabled = False
            Else
                BTNREG.Enabled = False
                ' Parsed as Enabled = (Services.NoTrial = False); the second = is a comparison.
                BtnTrial.Enabled = Services.NoTrial = False
            End If
        Else
            BTNREG.Enabled = False
            BtnTrial.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Chr(13) &amp; Chr(10) breaks the tooltip onto two lines.
    ''' </summary>
    Private Sub Register_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TT1.SetToolTip(LblEULA, "wh.vendor.example/EULA.aspx" & Chr(13) & Chr(10) & "Ctrl + Click to follow")
    End Sub

    ''' <summary>
    ''' After a successful trial, NoTrial is True, so CBAgree_CheckedChanged keeps the trial button
    ''' disabled while that flag stays set. On failure the form stays open for another try.
    ''' </summary>
    Private Sub BtnTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTrial.Click
        If Services.RegisterTrial = True Then
            Services.Locked = False
            Services.NoTrial = True
            Me.Close()
        Else
            MsgBox("An unexpected error has occured, please check your internet connection and try again")
        End If
    End Sub

    ''' <summary>
    ''' Re-centers on the primary screen's working area each time visibility changes. For example, a
    ''' 1920-pixel-wide area and a 400-pixel form give Left = (1920 - 400) / 2 = 760.
    ''' </summary>
    Private Sub Register_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
    End Sub
End Class
