' Backs a settings window that reads and writes preferences under a per-user registry key, and
' re-registers global hotkeys on the HIDEwin window whenever a key choice changes. Load does three
' things: it disables browser options whose executables are absent, seeds defaults when the key is
' missing, and copies stored values into the controls. A one-shot timer then sets Loaded, so the
' password handlers ignore that first filling of the controls. The toggle-icon hotkey is captured
' across the Enter, KeyDown, KeyUp and Leave handlers, which share the Box flag and the Shift,
' Control and Alt flags; ReEvaluate redraws the modifier prefix from those flags. The escape and
' close keys each take a single function key, and closing the form reverts unfinished hotkey or
' password input.
Imports System.Management
Imports Microsoft.Win32
Public Class Settings
#Region "SETVar"
    ''' <summary>
    ''' Only 1 is ever assigned here; 0 means no capture is in progress, and KeyDown, KeyUp and
    ''' ReEvaluate do nothing while it is 0.
    ''' </summary>
    Dim Box As Integer = 0 'Box 1 = ToggleIcon ;Box 2 = Escape Key ; Box 3 = Close Key
    ''' <summary>
    ''' Modifier flags are set on KeyDown and cleared on KeyUp of the toggle-icon box. They last
    ''' between events, so a combination built over several presses can be read when the function
    ''' key is released, and they are reset after a hotkey is accepted.
    ''' </summary>
    Dim Shift As Boolean = False
    Dim Control As Boolean = False
    Dim Alt As Boolean = False
    ''' <summary>
    ''' Stays False until the first TLoaded tick, so the password handlers skip the changes Load
    ''' makes to the controls.
    ''' </summary>
    Dim Loaded As Boolean = False
    ''' <summary>
    ''' Writable handle to the settings key, opened in Load and shared by every handler that saves a
    ''' preference.
    ''' </summary>
    Dim RegKey As RegistryKey
#End Region

    Private Sub Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The per-user install path is built by stripping "Roaming" from the roaming
        ' application-data folder and appending "Local\...", e.g. C:\Users\<user>\AppData\Roaming
        ' becomes C:\Users\<user>\AppData\Local\...; the button is disabled only when this path
        ' and both Program Files paths lack the executable.
        If Not My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Replace("Roaming", "") + "Local\Google\Chrome\Application\chrome.exe") Then
            If Not My.Computer.FileSystem.FileExists("C:\Program Files (x86)\Google\Chrome\Application\chrome.exe") Then
                If Not My.Computer.FileSystem.FileExists("C:\Program Files\Google\Chrome\Application\chrome.exe") Then
                    RBChrome.Enabled = False
                End If
            End If
        End If
        If Not My.Computer.FileSystem.FileExists("C:\Program Files (x86)\Internet Explorer\iexplore.exe") Then
            If Not My.Computer.FileSystem.FileExists("C:\Program Files\Internet Explorer\iexplore.exe") Then
                RBInternet.Enabled = False
            End If
        End If
        If Not My.Computer.FileSystem.FileExists("C:\Program Files (x86)\Mozilla Firefox\firefox.exe") Then
            If Not My.Computer.FileSystem.FileExists("C:\Program Files\Mozilla Firefox\firefox.exe") Then
                RBFirefox.Enabled = False
            End If
        End If
        Try
            ' A missing key is created, closed and reopened writable, then seeded with defaults;
            ' 112 and 113 are the Keys codes of F1 and F2, stored as strings that later reads pass
            ' through Val.
            RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings", True)
            If RegKey Is Nothing Then
                My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\Settings").Close()
                RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings", True)
                RegKey.SetValue("PrefferedBrowser", "Chrome")
                RegKey.SetValue("CloseKey", "112")
                RegKey.SetValue("EscapeKey", "113")
                RegKey.SetValue("ShowIcon", "True")
                RegKey.SetValue("DPH", "")
            End If
            ' A missing value reads as Nothing, which VB compares equal to "", so only a non-empty
            ' stored hash shows the password fields. They are filled with a fixed mask rather than
            ' the password, and since Loaded is still False, checking the box and setting the text
            ' here neither clears nor rehashes the stored value.
            If RegKey.GetValue("DPH") = "" Then
            Else
                CBDefaultPassword.Checked = True
                LBLPassword.Visible = True
                LBLConfirm.Visible = True
                TBPassword.Visible = True
                TBConfirm.Visible = True
                TBPassword.Text = "****************"
                TBConfirm.Text = "****************"
                C1.Visible = True
                C2.Visible = True
                C1.BackgroundImage = My.Resources.GC
                C2.BackgroundImage = My.Resources.GC
            End If
            ' Reads the per-user Run value that CBAutoRun writes; an absent value reads as
            ' Nothing, compares equal to "" and leaves the box unchecked.
            If My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\RUN").GetValue("WindowHider") <> "" Then
                CBAutoRun.Checked = True
            Else
                CBAutoRun.Checked = False
            End If
            Dim ShowIcon As String = RegKey.GetValue("ShowIcon")
            If ShowIcon = "False" Then
                CBAlwaysShowIcon.Checked = False
                LblKeystrokeToggleIcon.Visible = True
                TBKeystrokeToggleIcon.Visible = True
                Dim Mods = RegKey.GetValue("ToggleIconMods")
                Dim KeyV = RegKey.GetValue("ToggleIconKeyV")
                ' Mods is the sum of the RegisterHotKey modifier flags Alt 1, Ctrl 2 and Shift 4,
                ' as saved by the KeyUp handler, e.g. "6" is Ctrl + Shift. A value with no case,
                ' such as "0", leaves the prefix empty.
                Select Case Mods
                    Case "1"
                        TBKeystrokeToggleIcon.Text = "Alt + "
                    Case "2"
                        TBKeystrokeToggleIcon.Text = "Ctrl + "
                    Case "4"
                        TBKeystrokeToggleIcon.Text = "Shift + "
                    Case "5"
                        TBKeystrokeToggleIcon.Text = "Alt + Shift + "
                    Case "6"
                        TBKeystrokeToggleIcon.Text = "Ctrl + Shift + "
                    Case "7"
                        TBKeystrokeToggleIcon.Text = "Ctrl + Alt + Shift + "
                End Select
                ' Val of a missing value gives 0, for which GetFKeyString returns "", so only the
                ' prefix is shown.
                TBKeystrokeToggleIcon.Text += GetFKeyString(Val(CStr(KeyV)))
            Else
                CBAlwaysShowIcon.Checked = True
            End If
            Dim EKey As String = RegKey.GetValue("EscapeKey")
            TBEscapeKey.Text = GetFKeyString(Val(EKey))
            Dim CKey As String = RegKey.GetValue("CloseKey")
            TBCloseKey.Text = GetFKeyString(Val(CKey))
            Dim PPB As String = RegKey.GetValue("PrefferedBrowser")
            ' Each case tries the stored browser first, then falls back through the other enabled
            ' buttons in a fixed order; an unknown value is handled like the first case. Checking
            ' a button fires its CheckedChanged handler, so a fallback choice is written back as
            ' the new preference.
            Select Case PPB
                Case "Chrome"
                    If RBChrome.Enabled = True Then
                        RBChrome.Checked = True
                    Else
                        RBChrome.Checked = False
                        If RBFirefox.Enabled = True Then
                            RBFirefox.Checked = True
                        Else
                            RBFirefox.Checked = False
                            If RBInternet.Enabled = True Then
                                RBInternet.Checked = True
                            Else
                                RBInternet.Checked = False
                            End If
                        End If
                    End If
                Case "Firefox"
                    If RBFirefox.Enabled = True Then
                        RBFirefox.Checked = True
                    Else
                        RBFirefox.Checked = False
                        If RBChrome.Enabled = True Then
                            RBChrome.Checked = True
                        Else
                            RBChrome.Checked = False
                            If RBInternet.Enabled = True Then
                                RBInternet.Checked = True
                            Else
                                RBInternet.Checked = False
                            End If
                        End If
                    End If
                Case "Internet"
                    If RBInternet.Enabled = True Then
                        RBInternet.Checked = True
                    Else
                        RBInternet.Checked = False
                        If RBChrome.Enabled = True Then
                            RBChrome.Checked = True
                        Else
                            RBChrome.Checked = False
                            If RBFirefox.Enabled = True Then
                                RBFirefox.Checked = True
                            Else
                                RBFirefox.Checked = False
                            End If
                        End If
                    End If
                Case Else
                    If RBChrome.Enabled = True Then
                        RBChrome.Checked = True
                    Else
                        RBChrome.Checked = False
                        If RBFirefox.Enabled = True Then
                            RBFirefox.Checked = True
                        Else
                            RBFirefox.Checked = False
                            If RBInternet.Enabled = True Then
                                RBInternet.Checked = True
                            Else
                                RBInternet.Checked = False
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception

        End Try
        ' Any exception in the block above is swallowed, so the timer still starts. Its first tick
        ' comes after the controls above are filled, and only then do the Loaded-guarded handlers
        ' act.
        TLoaded.Start()
    End Sub

    Private Sub CBAlwaysShowIcon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAlwaysShowIcon.CheckedChanged
        ' Unchecking shows the capture box and moves focus into it, and its Enter handler clears
        ' the text and sets Box to 1. Checking unregisters the toggle-icon hotkey and clears the
        ' shown combination.
        If CBAlwaysShowIcon.Checked = False Then
            LblKeystrokeToggleIcon.Visible = True
            TBKeystrokeToggleIcon.Visible = True
            RegKey.SetValue("ShowIcon", "False")
            TBKeystrokeToggleIcon.Focus()
        Else
            LblKeystrokeToggleIcon.Visible = False
            TBKeystrokeToggleIcon.Visible = False
            RegKey.SetValue("ShowIcon", "True")
            HIDEwin.UnregisterHotKey(HIDEwin.Handle, HKID.ToggleIcon)
            TBKeystrokeToggleIcon.Text = ""
        End If
    End Sub

    Private Sub TBKeystrokeToggleIcon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBKeystrokeToggleIcon.KeyDown
        ' KeyDown records only modifiers; function keys are handled on release in KeyUp. For
        ' example, pressing Ctrl then Shift sets both flags, and ReEvaluate shows "Ctrl + Shift +
        ' ".
        If Box = 0 Then Exit Sub
        If e.KeyCode = Keys.ShiftKey Then Shift = True
        If e.KeyCode = Keys.ControlKey Then Control = True
        If e.KeyCode = Keys.Menu Then Alt = True
        ReEvaluate()
    End Sub

    Private Sub TBKeystrokeToggleIcon_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBKeystrokeToggleIcon.Enter
        TBKeystrokeToggleIcon.Text = ""
        ' Clearing the text and setting Box to 1 starts a fresh capture each time the box gains
        ' focus.
        Box = 1
    End Sub

    Private Sub TBKeystrokeToggleIcon_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBKeystrokeToggleIcon.KeyUp
        If Box = 0 Then Exit Sub
        ' The mask is built from the flags still held when a key is released, before that key's
        ' own flag is cleared. Ctrl + Alt without Shift has no case and leaves 0; the text check
        ' below refuses it. Example: Ctrl and Shift held while F5 (116) is released gives 6.
        Dim modkeyv As Integer = 0
        If Control = True And Alt = True And Shift = True Then modkeyv = 7
        If Control = True And Alt = False And Shift = True Then modkeyv = 6
        If Control = False And Alt = True And Shift = True Then modkeyv = 5
        If Control = False And Alt = False And Shift = True Then modkeyv = 4
        If Control = True And Alt = False And Shift = False Then modkeyv = 2
        If Control = False And Alt = True And Shift = False Then modkeyv = 1
        If e.KeyCode = Keys.ShiftKey Then Shift = False
        If e.KeyCode = Keys.ControlKey Then Control = False
        If e.KeyCode = Keys.Menu Then Alt = False
        ' ReEvaluate runs after the flags are cleared, so with no modifier held the text becomes
        ' "" and a bare function key is refused; a toggle-icon hotkey needs at least one modifier.
        ReEvaluate()
        ' Codes 112 to 135 are Keys.F1 through Keys.F24. Box is cleared before focus moves to
        ' TBEscapeKey, because the Leave that follows would otherwise blank the text and re-check
        ' CBAlwaysShowIcon. The key name is appended after the move, e.g. "Ctrl + Shift + " plus
        ' "F5".
        If CInt(e.KeyCode) > 111 And CInt(e.KeyCode) < 136 And TBKeystrokeToggleIcon.Text <> "" And TBKeystrokeToggleIcon.Text <> "Ctrl + Alt + " Then
            Box = 0
            TBEscapeKey.Focus()
            TBKeystrokeToggleIcon.Text += GetFKeyString(CInt(e.KeyCode))
            RegKey.SetValue("ToggleIconMods", modkeyv.ToString)
            RegKey.SetValue("ToggleIconKeyV", CInt(e.KeyCode).ToString)
            ' The old registration is removed before registering under the same id. RegisterHotKey
            ' returns 0 when the combination can't be registered; the choice is still saved and
            ' shown, and only a warning is raised.
            HIDEwin.UnregisterHotKey(HIDEwin.Handle, HKID.ToggleIcon)
            If HIDEwin.RegisterHotKey(HIDEwin.Handle, HKID.ToggleIcon, modkeyv, CInt(e.KeyCode)) = 0 Then
                MsgBox("Warning: This keystroke is already registered with another program" + vbNewLine + "We recomend choosing another")
            End If
            Shift = False
            Control = False
            Alt = False
        End If
    End Sub
    ''' <summary>
    ''' Maps Keys.F1 through Keys.F24 to their names and any other code to "". Callers use the
    ''' result for display, and the escape and close handlers also compare it with the other box's
    ''' text.
    ''' </summary>
    Public Shared Function GetFKeyString(ByVal KeyCode As Integer) As String
        Select Case KeyCode
            Case Keys.F1
                Return "F1"
            Case Keys.F2
                Return "F2"
            Case Keys.F3
                Return "F3"
            Case Keys.F4
                Return "F4"
            Case Keys.F5
                Return "F5"
            Case Keys.F6
                Return "F6"
            Case Keys.F7
                Return "F7"
            Case Keys.F8
                Return "F8"
            Case Keys.F9
                Return "F9"
            Case Keys.F10
                Return "F10"
            Case Keys.F11
                Return "F11"
            Case Keys.F12
                Return "F12"
            Case Keys.F13
                Return "F13"
            Case Keys.F14
                Return "F14"
            Case Keys.F15
                Return "F15"
            Case Keys.F16
                Return "F16"
            Case Keys.F17
                Return "F17"
            Case Keys.F18
                Return "F18"
            Case Keys.F19
                Return "F19"
            Case Keys.F20
                Return "F20"
            Case Keys.F21
                Return "F21"
            Case Keys.F22
                Return "F22"
            Case Keys.F23
                Return "F23"
            Case Keys.F24
                Return "F24"
            Case Else
                Return ""
        End Select
    End Function


    Private Sub TBKeystrokeToggleIcon_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBKeystrokeToggleIcon.Leave
        ' Leaving before an F key is taken (Box still 1) drops the modifiers typed so far.
        If Box = 1 Then TBKeystrokeToggleIcon.Text = ""
        Box = 0
        ReEvaluate()
        ' An empty box means no hotkey was captured, so the form goes back to always showing the
        ' icon; the CheckedChanged handler then saves that and unregisters the toggle-icon hotkey.
        If TBKeystrokeToggleIcon.Text = "" Then CBAlwaysShowIcon.Checked = True
    End Sub


    ''' <summary>
    ''' Rebuilds the toggle-icon prefix from the three flags while Box is 1, always in Ctrl, Alt,
    ''' Shift order, and clears the text when no flag is set. Example: Alt and Shift held gives "Alt
    ''' + Shift + ".
    ''' </summary>
    Private Sub ReEvaluate()
        Select Case Box
            Case 1
                If Control = True Then
                    TBKeystrokeToggleIcon.Text = "Ctrl + " 'Ctrl
                    If Alt = True Then
                        TBKeystrokeToggleIcon.Text += "Alt + " 'Ctrl+Alt
                        If Shift = True Then
                            TBKeystrokeToggleIcon.Text += "Shift + " 'Ctrl+Alt+Shift
                        End If
                    Else
                        If Shift = True Then
                            TBKeystrokeToggleIcon.Text += "Shift + " 'Ctrl+Shift
                        Else
                            ' Ctrl alone keeps "Ctrl + " and returns early.
                            Exit Sub
                        End If
                    End If
                Else
                    If Alt = True Then
                        TBKeystrokeToggleIcon.Text = "Alt + " 'Alt
                        If Shift = True Then
                            TBKeystrokeToggleIcon.Text += "Shift + " 'Alt+Shift
                        End If
                    Else
                        If Shift = True Then
                            TBKeystrokeToggleIcon.Text = "Shift + " 'Shift
                        Else
                            TBKeystrokeToggleIcon.Text = ""
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub TBEscapeKey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBEscapeKey.KeyUp
        ' Only F1 to F24 are accepted, and they are registered with no modifiers (0). A key
        ' already shown in TBCloseKey is ignored, which keeps the two keys distinct when chosen
        ' here. Focus() moves focus to the form itself, ending input in the box.
        If e.KeyValue > 111 And e.KeyValue < 136 And TBCloseKey.Text <> GetFKeyString(e.KeyValue) Then
            Box = 0
            Focus()
            TBEscapeKey.Text = GetFKeyString(e.KeyValue)
            Shift = False
            Control = False
            Alt = False
            RegKey.SetValue("EscapeKey", e.KeyValue.ToString)
            HIDEwin.UnregisterHotKey(HIDEwin.Handle, HKID.EscapeKey)
            If HIDEwin.RegisterHotKey(HIDEwin.Handle, HKID.EscapeKey, 0, e.KeyValue) = 0 Then
                MsgBox("Warning: This keystroke is already registered with another program" + vbNewLine + "We recomend choosing another")
            End If


        End If
    End Sub


    ''' <summary>
    ''' Same steps as TBEscapeKey_KeyUp, for the close key, refusing the key shown in TBEscapeKey.
    ''' </summary>
    Private Sub TBCloseKey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBCloseKey.KeyUp
        If e.KeyValue > 111 And e.KeyValue < 136 And TBEscapeKey.Text <> GetFKeyString(e.KeyValue) Then
            Box = 0
            Focus()
            TBCloseKey.Text = GetFKeyString(e.KeyValue)
            Shift = False
            Control = False
            Alt = False
            RegKey.SetValue("CloseKey", e.KeyValue.ToString)
            HIDEwin.UnregisterHotKey(HIDEwin.Handle, HKID.CloseKey)
            If HIDEwin.RegisterHotKey(HIDEwin.Handle, HKID.CloseKey, 0, e.KeyValue) = 0 Then
                MsgBox("Warning: This keystroke is already registered with another program" + vbNewLine + "We recomend choosing another")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Only the newly checked button writes, so switching between radio buttons saves once, not
    ''' again when the other button is unchecked.
    ''' </summary>
    Private Sub RBChrome_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBChrome.CheckedChanged
        If RBChrome.Checked = True Then
            RegKey.SetValue("PrefferedBrowser", "Chrome")
        End If
    End Sub

    Private Sub RBInternet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBInternet.CheckedChanged
        If RBInternet.Checked = True Then
            RegKey.SetValue("PrefferedBrowser", "Internet")
        End If
    End Sub

    Private Sub RBFirefox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBFirefox.CheckedChanged
        If RBFirefox.Checked = True Then
            RegKey.SetValue("PrefferedBrowser", "Firefox")
        End If
    End Sub
    Private Sub CBAutoRun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAutoRun.CheckedChanged
        ' Adds or removes a value under the per-user Run key, which Windows reads at logon to
        ' start the listed executable. Removal is wrapped in Try so that a missing value raises no
        ' error.
        If CBAutoRun.Checked = True Then
            Dim runKey As RegistryKey
            runKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\RUN", True)
            runKey.SetValue("WindowHider", Application.ExecutablePath)
            runKey.Close()
        Else
            Try
                Dim runKey As RegistryKey
                runKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\RUN", True)
                runKey.DeleteValue("WindowHider")
                runKey.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub Settings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Box still at 1 means capture was left unfinished, so closing falls back to always
        ' showing the icon, as an empty combination does.
        If TBKeystrokeToggleIcon.Text = "" Or Box = 1 Then CBAlwaysShowIcon.Checked = True
        ' Empty or unmatched password boxes uncheck the default-password option; Loaded is True by
        ' now, so its handler clears DPH and hides the fields. Two unchanged load-time masks match
        ' and are kept.
        If ValidatePasswords() = False Then CBDefaultPassword.Checked = False
    End Sub

    ''' <summary>
    ''' Both branches clear the stored DPH value and reset the boxes. A new hash is written later,
    ''' by TBConfirm_TextChanged, once both boxes match.
    ''' </summary>
    Private Sub CBDefaultPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDefaultPassword.CheckedChanged
        If Loaded = False Then Exit Sub
        If CBDefaultPassword.Checked = True Then
            LBLPassword.Visible = True
            LBLConfirm.Visible = True
            TBPassword.Visible = True
            TBConfirm.Visible = True
            C1.Visible = True
            C2.Visible = True
            C1.BackgroundImage = My.Resources.RC
            C2.BackgroundImage = My.Resources.RC
            TBPassword.Text = ""
            TBConfirm.Text = ""
            RegKey.SetValue("DPH", "")
        Else
            LBLPassword.Visible = False
            LBLConfirm.Visible = False
            TBPassword.Visible = False
            TBConfirm.Visible = False
            C1.Visible = False
            C2.Visible = False
            C1.BackgroundImage = My.Resources.RC
            C2.BackgroundImage = My.Resources.RC
            TBPassword.Text = ""
            TBConfirm.Text = ""
            RegKey.SetValue("DPH", "")
        End If
    End Sub
    Private Function ValidatePasswords() As Boolean
        ' Both boxes must be non-empty and equal.
        If Not TBPassword.Text.Length = 0 And Not TBConfirm.Text.Length = 0 And TBPassword.Text = TBConfirm.Text Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub TBPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBPassword.TextChanged
        If Loaded = False Then Exit Sub
        ' The first box's indicator depends only on that box being non-empty. The confirm check is
        ' then run again, so editing the password also updates the match state.
        If TBPassword.Text.Length <> 0 Then
            C1.BackgroundImage = My.Resources.GC
        Else
            C1.BackgroundImage = My.Resources.RC
        End If
        TBConfirm_TextChanged()
    End Sub


    Private Sub TBConfirm_TextChanged() Handles TBConfirm.TextChanged
        If Loaded = False Then Exit Sub
        ' On every change that makes the boxes match, DPH is overwritten with the value
        ' Services.GenerateHash returns for the password, and focus moves to TBEscapeKey. An empty
        ' confirm box never matches.
        If Not TBConfirm.Text.Length = 0 And TBConfirm.Text = TBPassword.Text Then
            C2.BackgroundImage = My.Resources.GC
            TBEscapeKey.Focus()
            RegKey.SetValue("DPH", Services.GenerateHash(TBPassword.Text))
        Else
            C2.BackgroundImage = My.Resources.RC
        End If
    End Sub

    ''' <summary>
    ''' Runs once: it sets Loaded, then stops and disposes the timer.
    ''' </summary>
    Private Sub TLoaded_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLoaded.Tick
        TLoaded.Stop()
        Loaded = True
        TLoaded.Dispose()
    End Sub

    Private Sub TBPassword_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBPassword.Enter
        ' Entering either box clears it, and clears the other only if that box still holds the
        ' load-time mask, so the mask isn't mixed with typed text.
        TBPassword.Text = ""
        If TBConfirm.Text = "****************" Then TBConfirm.Text = ""
    End Sub

    Private Sub TBConfirm_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBConfirm.Enter
        TBConfirm.Text = ""
        If TBPassword.Text = "****************" Then TBPassword.Text = ""
    End Sub

    Private Sub Settings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Centres the form in the primary screen's working area each time visibility changes.
        Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        ' When the form is shown, the other forms named here are closed and HIDEwin is hidden.
        If Me.Visible Then
            SHOWwin.Close()
            HIDEwin.Visible = False
            CustomActions.Close()
            About.Close()
        End If
    End Sub

    Private Sub LBLCustomActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLCustomActions.Click
        ' Shows CustomActions; showing this form again closes it through VisibleChanged.
        CustomActions.Visible = True
    End Sub
End Class
