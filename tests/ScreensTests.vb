Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices
Imports WindowHider

''' <summary>
''' Tests of the start gate and of the settings forms.
''' </summary>
Public Class ScreensTests
    <Fact>
    Public Sub StartGateShowsRegisterAndEndsWhenStillLocked()
        ' MyApplication_Startup is private, so it is called through reflection on a new
        ' MyApplication with an empty command line.
        Dim App As New WindowHider.My.MyApplication
        Dim Start As New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))
        ' The default Register instance is taken before the gate shows it, so the test can later
        ' check that Startup disposed it.
        Dim Dialog As Register = WindowHider.My.MyProject.Forms.Register
        ' ShowDialog blocks, so the closer is started before the call; its Timer still ticks
        ' inside the modal loop.
        Dim Closer As New DialogCloser("Register")
        Invoke(App, "MyApplication_Startup", App, Start)
        Closer.Stop()
        Assert.Contains("Register", Closer.Closed)
        Assert.True(Dialog.IsDisposed)
        Assert.True(Services.Locked)
        ' The test expects the check to fail with no running trial, so Register closes while the
        ' program is still locked and the start is cancelled.
        Assert.True(Start.Cancel)
    End Sub

    ''' <summary>
    ''' The test expects the key box to uppercase its text and to pass focus on. It also expects
    ''' Trial to be offered when NoTrial is off and the terms are agreed to. The server's refusal
    ''' should come back as a message box, while Register stays open.
    ''' </summary>
    <Fact>
    Public Sub RegisterTrialFailsWithItsMessageWhenTheServerRefuses()
        Dim Dialog As New Register
        Dialog.Show()
        Dialog.TB1.Text = "abcde"
        Assert.Equal("ABCDE", Dialog.TB1.Text)
        ' The Or also accepts a run in which the dialog holds no focus at all.
        Assert.True(Dialog.TB2.Focused Or Not Dialog.ContainsFocus)
        Services.NoTrial = False
        Dialog.CBAgree.Checked = True
        Assert.False(Dialog.BTNREG.Enabled)
        Assert.True(Dialog.BtnTrial.Enabled)
        Dim Closer As New DialogCloser()
        ' BtnTrial runs a message box modally, which the closer answers and records.
        Dialog.BtnTrial.PerformClick()
        Closer.Stop()
        Assert.Contains(Closer.Messages, Function(M) M.Contains("unexpected error"))
        Assert.True(Dialog.Visible)
        Dialog.Close()
    End Sub

    ''' <summary>
    ''' The Run key and the settings are deleted first. With the Run key missing, Settings is
    ''' expected to show an empty Escape key box.
    ''' </summary>
    <Fact>
    Public Sub SettingsStoresAndRegistersTheKeysAndThePassword()
        Dim Run As String = "SOFTWARE\MICROSOFT\WINDOWS\CURRENTVERSION\RUN"
        My.Computer.Registry.CurrentUser.DeleteSubKey(Run, False)
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ALRERIO\WH\Settings", False)
        Dim Broken As New Settings
        Broken.Show()
        Assert.Equal("", Broken.TBEscapeKey.Text)
        Broken.Close()
        ' The Run key is made again so that the next Settings can load fully.
        My.Computer.Registry.CurrentUser.CreateSubKey(Run)

        Dim Main As HIDEwin = MainForm()
        Dim Form As New Settings
        Form.Show()
        ' The test pumps until the form's private Loaded field is True.
        PumpUntil(Function() Field(Form, "Loaded"))
        Assert.Equal("F2", Form.TBEscapeKey.Text)
        Form.CBAutoRun.Checked = True
        ' Ticking AutoRun writes the executable path under the value "WindowHider".
        Assert.Equal(Application.ExecutablePath, My.Computer.Registry.CurrentUser.OpenSubKey(Run).GetValue("WindowHider"))
        ' F1 is the default close key, and it is expected to be refused for Escape, leaving F2.
        Invoke(Form, "TBEscapeKey_KeyUp", Form.TBEscapeKey, New KeyEventArgs(Keys.F1))
        Assert.Equal("F2", Form.TBEscapeKey.Text)
        ' F7 is stored as its key code, 118.
        Invoke(Form, "TBEscapeKey_KeyUp", Form.TBEscapeKey, New KeyEventArgs(Keys.F7))
        Dim Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings")
        Assert.Equal("118", Key.GetValue("EscapeKey"))
        ' F2 is put back, so later tests can rely on the default Escape key.
        Invoke(Form, "TBEscapeKey_KeyUp", Form.TBEscapeKey, New KeyEventArgs(Keys.F2))
        Form.CBDefaultPassword.Checked = True
        Form.TBPassword.Text = "one"
        ' While the two password boxes differ, DPH stays empty. It is written only once they
        ' match.
        Form.TBConfirm.Text = "two"
        Assert.Equal("", Key.GetValue("DPH"))
        Form.TBConfirm.Text = "one"
        Assert.Equal(Services.GenerateHash("one"), Key.GetValue("DPH"))
        Form.Close()
        Key.Close()
        ' DPH is cleared so that the show paths in other tests skip the password.
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings", True).SetValue("DPH", "")
    End Sub

    ''' <summary>
    ''' The keys are sent one by one through xdotool, and Key pauses after each one. ToggleIconMods
    ''' is expected to be 6, MOD_CONTROL 2 plus MOD_SHIFT 4, and the key to be 116, F5.
    ''' </summary>
    <Fact>
    Public Sub SettingsTakesAKeystrokeThatTogglesTheIcon()
        Dim Main As HIDEwin = MainForm()
        Dim Form As New Settings
        Form.Show()
        PumpUntil(Function() Field(Form, "Loaded"))
        ' Unchecking Always Show Icon opens the keystroke box for the hotkey.
        Form.CBAlwaysShowIcon.Checked = False
        For Each Action As String() In {({"keydown", "ctrl"}), ({"keydown", "shift"}), ({"keydown", "F5"}), ({"keyup", "F5"}), ({"keyup", "shift"}), ({"keyup", "ctrl"})}
            Key(Action(1), Action(0))
        Next
        Assert.Equal("Ctrl + Shift + F5", Form.TBKeystrokeToggleIcon.Text)
        Dim Stored As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings")
        Assert.Equal("6", Stored.GetValue("ToggleIconMods"))
        Assert.Equal("116", Stored.GetValue("ToggleIconKeyV"))
        Dim Before As Boolean = Main.NI1.Visible
        ' The combination reaches WndProc as the ToggleIcon hotkey, which flips NI1.Visible.
        Key("ctrl+shift+F5")
        Assert.True(PumpUntil(Function() Main.NI1.Visible <> Before))
        ' Leaving the box with only a modifier held gives up the hotkey and shows the icon always.
        Form.TBKeystrokeToggleIcon.Focus()
        Key("ctrl", "keydown")
        Form.TBEscapeKey.Focus()
        Key("ctrl", "keyup")
        Assert.True(Form.CBAlwaysShowIcon.Checked)
        Assert.Equal("True", Stored.GetValue("ShowIcon"))
        Form.Close()
        Stored.Close()
    End Sub
End Class

''' <summary>
''' Tests of the CustomActions, About, Password and WindowOpener forms.
''' </summary>
Public Class OtherScreensTests
    <Fact>
    Public Sub CustomActionsKeepsItsRulesAndTakesARunningProgram()
        My.Computer.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ALRERIO\WH\Settings\Custom", False)
        Dim Form As New CustomActions
        Form.Show()
        ' CustomList splits the stored list on ";", so a title containing ";" would break into two
        ' entries. Neither the button nor Enter may add it.
        Form.TBTitle.Text = "Bad;Title"
        Assert.False(Form.BAddTitle.Enabled)
        Invoke(Form, "TBTitle_KeyDown", Form.TBTitle, New KeyEventArgs(Keys.Enter))
        Assert.Equal(0, Form.LBTitles.Items.Count)
        ' Nine titles are offered, and the test expects the list to keep eight. They are stored
        ' lowercased, joined by ";" and encrypted.
        For I As Integer = 1 To 9
            Form.TBTitle.Text = "Title" & I
            Invoke(Form, "BAddTitle_Click")
        Next
        Assert.Equal(8, Form.LBTitles.Items.Count)
        Dim Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings\Custom")
        Assert.Equal("title1;title2;title3;title4;title5;title6;title7;title8", Services.AES_Decrypt(Key.GetValue("Ts"), CustomActions.Pass))
        ' Taking TR for hiding while TR is the show corner is expected to move the show corner to
        ' TL.
        Form.RB2TR.Checked = True
        Form.RBTR.Checked = True
        Assert.Equal("TR", Key.GetValue("M"))
        Assert.Equal("TL", Key.GetValue("M2"))
        Form.CBEnabled.Checked = True
        Assert.Equal("T", Key.GetValue("E"))

        Dim Target As Form = OpenTarget("Running program")
        MainForm()
        ' BAddRunProg opens the Windows list. Adding a window from it is expected to put its
        ' lowercased process name into LBNames.
        Form.BAddRunProg.PerformClick()
        Dim List As Windows = OpenForm(Of Windows)()
        List.LBCVW.SelectedIndex = List.LBCVW.Items.IndexOf("Running program")
        List.BAdd.PerformClick()
        Assert.Contains(Process.GetCurrentProcess().ProcessName.ToLower, Form.LBNames.Items.Cast(Of String))
        List.Close()
        ' These changes are saved as they are made, and the test checks them by opening a new
        ' form.
        Form.CBEnabled.Checked = False
        Form.CBSW.Checked = True
        Form.RBTL.Checked = True
        Form.Close()
        Target.Close()
        Form = New CustomActions
        Form.Show()
        Assert.True(Form.CBSW.Checked)
        ' With CBSW on and TL chosen for hiding, the stored show corner is expected to be empty.
        Assert.Equal("", Key.GetValue("M2"))
        Form.Close()
    End Sub

    ''' <summary>
    ''' About is expected to open and show its version without a product key.
    ''' </summary>
    <Fact>
    Public Sub AboutOpensWithoutAProductKey()
        Dim Form As New About
        Form.Show()
        Assert.True(Form.Visible)
        Assert.Equal("1.00", Form.LBLVersionNumber.Text)
        ' Uninstall leaves a batch file in the temp folder that deletes the program once it ends.
        ' Shell cannot run it off Windows and raises, after the file is written.
        Dim Bat As String = IO.Path.Combine(IO.Path.GetTempPath(), "delete.bat")
        ' The old batch file is deleted first, so the read below can only pass if this run wrote
        ' it. File.Delete does not raise when the file is missing.
        IO.File.Delete(Bat)
        ' The closer answers Yes to the confirmation message box.
        Dim Closer As New DialogCloser() With {.Answer = DialogResult.Yes}
        Try
            ' Shell's error reaches the test wrapped in TargetInvocationException, because the
            ' call goes through reflection.
            Invoke(Form, "Uninstall")
        Catch ex As Reflection.TargetInvocationException
        End Try
        Closer.Stop()
        Assert.Contains(Application.ExecutablePath, IO.File.ReadAllText(Bat))
        Form.Close()
    End Sub

    ''' <summary>
    ''' Password is expected to raise Correct as soon as the typed text matches the stored DPH hash,
    ''' without any button being pressed.
    ''' </summary>
    <Fact>
    Public Sub PasswordRaisesCorrectForTheDefaultPassword()
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\Settings").SetValue("DPH", Services.GenerateHash("pass"))
        Dim Form As New Password
        Dim Correct As Boolean = False
        AddHandler Form.Correct, Sub() Correct = True
        Form.Show()
        ' A prefix of the password must not raise Correct.
        Form.TBPassword.Text = "pas"
        Assert.False(Correct)
        Form.TBPassword.Text = "pass"
        Assert.True(Correct)
        ' DPH is cleared so that other tests are not asked for a password.
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings", True).SetValue("DPH", "")
    End Sub

    ''' <summary>
    ''' Double-clicking a title is expected to fill its details, and Hide and Show to act on that
    ''' window.
    ''' </summary>
    <Fact>
    Public Sub WindowOpenerDetailsAndHidesTheChosenWindow()
        Dim Target As Form = OpenTarget("Opened target")
        Dim Form As New WindowOpener
        Form.Show()
        Form.LBWindows.SelectedIndex = Form.LBWindows.Items.IndexOf("Opened target")
        Invoke(Form, "LBWindows_DoubleClick", Form.LBWindows, EventArgs.Empty)
        ' The visibility and process id shown are expected to match the shown form in this test
        ' process.
        Assert.Equal("True", Form.LBLVisible.Text)
        Assert.Equal(CStr(Process.GetCurrentProcess().Id), Form.LBLPID.Text)
        Form.BHide.PerformClick()
        Assert.False(Shown("Opened target"))
        Form.BShow.PerformClick()
        Assert.True(Shown("Opened target"))
        Form.Close()
        Target.Close()
    End Sub
End Class
