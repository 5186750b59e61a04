Imports WindowHider

''' <summary>
''' Tests of the main form's window listing and of Exit, run against the default HIDEwin instance
''' that MainForm shows and hides.
''' </summary>
Public Class HIDEwinTests
    ''' <summary>
    ''' VisibleWindows keeps only entries whose visibility field is "True", and GetWindows drops
    ''' empty titles, so a shown form is listed with this test process's name while a form never
    ''' shown is not.
    ''' </summary>
    <Fact>
    Public Sub GetWindowsListsVisibleTitledWindowsWithTheirProcess()
        Dim Target As Form = OpenTarget("Listed target")
        ' Show is never called on this form, so getWindowList cannot report it as visible.
        Dim Hidden As New Form With {.Text = "Unlisted target"}
        Dim Titles As New List(Of String), Names As New List(Of String)
        MainForm().GetWindows(Titles, Names)
        ' GetWindows fills both lists in step, so the index of a title in Titles is also the index
        ' of its process name in Names.
        Dim At As Integer = Titles.IndexOf("Listed target")
        Assert.True(At >= 0)
        Assert.Equal(Process.GetCurrentProcess().ProcessName, Names(At))
        Assert.DoesNotContain("Unlisted target", Titles)
        Assert.DoesNotContain("", Titles)
        Target.Close()
    End Sub

    ''' <summary>
    ''' Exit calls Close, and HIDEwin_FormClosed takes the tray icon down.
    ''' </summary>
    <Fact>
    Public Sub ExitTakesTheTrayIconDownAndClosesTheMainForm()
        Dim Main As HIDEwin = MainForm()
        Main.ExitToolStripMenuItem.PerformClick()
        Assert.False(Main.NI1.Visible)
        ' A form shown without ShowDialog is disposed once it closes, so the next call to MainForm
        ' gets a new default instance whose TMouse is off, which it then shows and hides.
        Assert.True(Main.IsDisposed)
    End Sub
End Class

''' <summary>
''' Each test hides a window through one of the program's paths and then brings it back from the
''' tray.
''' </summary>
Public Class HideAndShowTests
    ''' <summary>
    ''' CM1_Opening is called directly to rebuild the Show submenu, as opening the tray menu would.
    ''' Single throws when no item has this text, or when two hidden windows share a title.
    ''' </summary>
    Private Function TrayShowItem(ByVal Main As HIDEwin, ByVal Text As String) As ToolStripItem
        Invoke(Main, "CM1_Opening", Nothing, Nothing)
        Return Main.ShowToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Single(Function(I) I.Text = Text)
    End Function

    ''' <summary>
    ''' Hide fills LBWindows and ListedWindows in the same order, so selecting a title in the list
    ''' box selects its Window. CONFIRM_Click is private, so it is reached by reflection.
    ''' </summary>
    Private Sub HideByHand(ByVal Main As HIDEwin, ByVal Title As String, ByVal Password As String)
        Main.HideToolStripMenuItem.PerformClick()
        Assert.True(Main.Visible)
        Main.LBWindows.SelectedIndex = Main.LBWindows.Items.IndexOf(Title)
        Main.PasswordTB1.Text = Password
        Invoke(Main, "CONFIRM_Click")
    End Sub

    <Fact>
    Public Sub WindowWithoutPasswordIsHiddenAndShownFromTheTray()
        Dim Target As Form = OpenTarget("Plain target")
        Dim Main As HIDEwin = MainForm()
        HideByHand(Main, "Plain target", "")
        Assert.False(Shown("Plain target"))
        ' With no password, CONFIRM hides the window at once and leaves its Password as "".
        Assert.Equal("", Main.HiddenWinList.Single(Function(W) W.Title = "Plain target").Password)
        ' A window without a password is shown without SHOWwin and leaves HiddenWinList.
        TrayShowItem(Main, "Plain target").PerformClick()
        Assert.True(Shown("Plain target"))
        Assert.DoesNotContain(Main.HiddenWinList, Function(W) W.Title = "Plain target")
        Target.Close()
    End Sub

    ''' <summary>
    ''' When DontRemind is not stored, a password makes CONFIRM only open UsingPasswordWarning.
    ''' Warned hides the window once the warning decides.
    ''' </summary>
    <Fact>
    Public Sub PasswordIsWarnedOfAndAskedForBySHOWwin()
        Dim Target As Form = OpenTarget("Locked target")
        Dim Main As HIDEwin = MainForm()
        HideByHand(Main, "Locked target", "secret")
        ' The window stays on screen until the warning is answered.
        Assert.True(Shown("Locked target"))
        Dim Warning As UsingPasswordWarning = OpenForm(Of UsingPasswordWarning)()
        Warning.BIUnderstand.PerformClick()
        Assert.False(Shown("Locked target"))
        ' Only the hash of the password is kept on the Window.
        Assert.Equal(Services.GenerateHash("secret"), Main.HiddenWinList.Single(Function(W) W.Title = "Locked target").Password)

        TrayShowItem(Main, "Locked target").PerformClick()
        Dim Prompt As SHOWwin = OpenForm(Of SHOWwin)()
        ' This password differs from the stored one only by case, and the window is expected to
        ' stay hidden.
        Prompt.PasswordTB1.Text = "secreT"
        Invoke(Prompt, "CONFIRM_Click")
        Assert.False(Shown("Locked target"))
        Prompt.PasswordTB1.Text = "secret"
        Invoke(Prompt, "CONFIRM_Click")
        Assert.True(Shown("Locked target"))
        Assert.DoesNotContain(Main.HiddenWinList, Function(W) W.Title = "Locked target")
        Target.Close()
    End Sub

    <Fact>
    Public Sub EscapeKeyHidesThePreferredBrowserAndCloseKeyEndsIt()
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\Settings").SetValue("PrefferedBrowser", "Firefox")
        Dim Browser As Process = StartNamed("firefox", "Covert target")
        Dim Other As Form = OpenTarget("Other target")
        Dim Main As HIDEwin = MainForm()
        ' F2 is the default EscapeKey that Load registers. The hotkey comes through the message
        ' loop, so the assertion pumps until the window goes.
        Key("F2")
        Assert.True(PumpUntil(Function() Not Shown("Covert target")))
        Assert.True(Shown("Other target"))
        ' DPH is empty here, so Covert Browsing calls ShowCovert without asking for a password.
        TrayShowItem(Main, "Covert Browsing").PerformClick()
        Assert.True(Shown("Covert target"))
        ' F1, the default CloseKey, kills every process named like the browser and clears
        ' CovertWinList.
        Key("F1")
        Assert.True(PumpUntil(Function() Browser.HasExited))
        Other.Close()
    End Sub

    ''' <summary>
    ''' The custom settings are set up as follows: disabled at first, hide corner TL, show corner
    ''' BR, mute, clear clipboard, password to show, and no window to focus. Ts and Ns are encrypted
    ''' with CustomActions.Pass, which is what CustomList decrypts with.
    ''' </summary>
    <Fact>
    Public Sub MouseCornersHideByTitleAndProcessAndShowBehindThePassword()
        Dim Custom As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\Settings\Custom")
        For Each Setting As String() In {({"E", "F"}), ({"M", "TL"}), ({"M2", "BR"}), ({"Ms", "T"}), ({"CC", "T"}), ({"UP", "T"}), ({"OW", ""})}
            Custom.SetValue(Setting(0), Setting(1))
        Next
        Custom.SetValue("Ts", Services.AES_Encrypt("secret plan", CustomActions.Pass))
        Custom.SetValue("Ns", Services.AES_Encrypt("notepad;launcher", CustomActions.Pass))
        My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\Settings").SetValue("DPH", Services.GenerateHash("pw"))
        ' The lowercased title "my secret plan" contains the stored title "secret plan".
        Dim Titled As Form = OpenTarget("My Secret Plan")
        Dim Named As Process = StartNamed("notepad", "Named target")
        ' The shell named "launcher" starts an xlogo, which is matched only through ParentName.
        Dim Child As Process = StartNamed("launcher", "Child target", "-c ""xlogo -title 'Child target'; true""")
        Dim Kept As Form = OpenTarget("Kept target")
        Dim Main As HIDEwin = MainForm()
        Dim Bounds As Rectangle = Screen.PrimaryScreen.Bounds
        Dim AllHidden = Function() Not Shown("My Secret Plan") And Not Shown("Named target") And Not Shown("Child target")

        ' With E set to "F", TL only becomes LastCorner and nothing is hidden.
        Cursor.Position = New Point(0, 0)
        Assert.False(PumpUntil(AllHidden, 1))
        ' TMouse acts only when the corner changes, so the cursor has to leave TL before TL can
        ' act again.
        Cursor.Position = New Point(Bounds.Width \ 2, Bounds.Height \ 2)
        Custom.SetValue("E", "T")
        ' The pause lets a tick record "" as LastCorner.
        PumpUntil(Function() False, 0.5)
        Cursor.Position = New Point(0, 0)
        Assert.True(PumpUntil(AllHidden))
        Assert.True(Shown("Kept target"))

        ' ScreenCorner counts Right-1 and Bottom-1 as edges, so this is BR. With UP set to "T" and
        ' DPH set, SHOWwin asks for the password.
        Cursor.Position = New Point(Bounds.Right - 1, Bounds.Bottom - 1)
        Assert.True(PumpUntil(Function() OpenForm(Of SHOWwin)() IsNot Nothing))
        Dim Prompt As SHOWwin = OpenForm(Of SHOWwin)()
        Prompt.PasswordTB1.Text = "wrong"
        Invoke(Prompt, "CONFIRM_Click")
        Assert.True(AllHidden())
        Prompt.PasswordTB1.Text = "pw"
        Invoke(Prompt, "CONFIRM_Click")
        Assert.True(Shown("My Secret Plan") And Shown("Named target") And Shown("Child target"))
        ' The settings are put back so that other tests see the feature off and no default
        ' password.
        Cursor.Position = New Point(Bounds.Width \ 2, Bounds.Height \ 2)
        Custom.SetValue("E", "F")
        My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings", True).SetValue("DPH", "")
        ' pkill -P ends the xlogo started by the launcher shell.
        Process.Start("pkill", "-P " & Child.Id).WaitForExit()
        Named.Kill() : Titled.Close() : Kept.Close()
    End Sub
End Class
