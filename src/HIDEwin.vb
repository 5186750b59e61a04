''' <summary>
''' Ids of the hotkeys registered to HIDEwin's handle; WndProc tells them apart by these.
''' </summary>
Public Enum HKID
    ToggleIcon = 1
    EscapeKey = 2
    CloseKey = 3
End Enum

''' <summary>
''' The main form and owner of the tray icon. It stays hidden until the tray's Hide shows it as
''' the list of windows to hide. It keeps the windows hidden by hand, by the Escape key (covert
''' browsing) and by the custom actions, each in its own list.
''' </summary>
Public Class HIDEwin
    Public MajorVersion As Integer = GetType(HIDEwin).Assembly.GetName().Version.Major
    Public MinorVersion As Integer = GetType(HIDEwin).Assembly.GetName().Version.Minor
    Public HiddenWinList As New List(Of Window)
    Public CurrentWindow As Window
    Dim CovertWinList As New List(Of Window)
    Dim CustomWinList As New List(Of Window)
    Dim ListedWindows As New List(Of Window)
    Dim LastCorner As String = ""
    Const SettingsKey As String = "HKEY_CURRENT_USER\SOFTWARE\ALRERIO\WH\Settings"
    Const CustomKey As String = SettingsKey & "\Custom"
    Const WM_HOTKEY As Integer = &H312
    Const VK_VOLUME_MUTE As Byte = &HAD
    Const KEYEVENTF_KEYUP As Integer = 2

#Region " API "
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hWnd As IntPtr, ByVal id As Integer) As Integer
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    Private Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
#End Region

    ''' <summary>
    ''' A stored setting, or DefaultValue when it or its key is missing (Settings writes the key
    ''' only when it first opens).
    ''' </summary>
    Private Function Setting(ByVal Name As String, ByVal DefaultValue As String, Optional ByVal Key As String = SettingsKey) As String
        Return If(My.Computer.Registry.GetValue(Key, Name, DefaultValue), DefaultValue)
    End Function

    Private Sub HIDEwin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        NI1.Icon = Icon.FromHandle(My.Resources.ICO.GetHicon())
        NI1.Visible = Setting("ShowIcon", "True") <> "False"
        ' The defaults are the ones Settings writes: F2 (113) escapes and F1 (112) closes.
        RegisterHotKey(Handle, HKID.EscapeKey, 0, Val(Setting("EscapeKey", "113")))
        RegisterHotKey(Handle, HKID.CloseKey, 0, Val(Setting("CloseKey", "112")))
        If Not NI1.Visible Then RegisterHotKey(Handle, HKID.ToggleIcon, Val(Setting("ToggleIconMods", "0")), Val(Setting("ToggleIconKeyV", "0")))
        TMouse.Start()
    End Sub

    Private Sub HIDEwin_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' The program starts in the tray, so the form hides as soon as it is first shown.
        Visible = False
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_HOTKEY Then
            Select Case CInt(m.WParam)
                Case HKID.ToggleIcon
                    NI1.Visible = Not NI1.Visible
                Case HKID.EscapeKey
                    HideBrowser()
                Case HKID.CloseKey
                    For Each Browser As Process In Process.GetProcessesByName(BrowserProcess())
                        Browser.Kill()
                    Next
                    CovertWinList.Clear()
            End Select
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Every visible window, from the entries of getWindowList (class, handle, title, visibility
    ''' and process id).
    ''' </summary>
    Private Function VisibleWindows() As List(Of Window)
        Dim Entries As New ArrayList
        Dim Found As New List(Of Window)
        getWindowList(Entries)
        For Each Entry As String In Entries
            Dim arr() As String = Split(Entry, "//909//")
            If arr(3) = "True" Then Found.Add(New Window(arr(0), CInt(arr(1)), arr(2), CInt(arr(4))))
        Next
        Return Found
    End Function

    Private Function ProcessName(ByVal Id As Integer) As String
        Try
            Return Process.GetProcessById(Id).ProcessName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Fills the two lists with the title and the owning process's name of each visible window
    ''' that has a title, in the same order.
    ''' </summary>
    Public Sub GetWindows(ByVal Titles As List(Of String), ByVal ProcessNames As List(Of String))
        For Each Win As Window In VisibleWindows()
            If Win.Title <> "" Then
                Titles.Add(Win.Title)
                ProcessNames.Add(ProcessName(Win.OwningProcessID))
            End If
        Next
    End Sub

#Region " Hide and show by hand "
    Private Sub HideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HideToolStripMenuItem.Click
        ListedWindows.Clear()
        LBWindows.Items.Clear()
        For Each Win As Window In VisibleWindows()
            If Win.Title <> "" Then
                ListedWindows.Add(Win)
                LBWindows.Items.Add(Win.Title)
            End If
        Next
        PasswordTB1.Text = ""
        Left = (Screen.PrimaryScreen.WorkingArea.Width - Width) / 2
        Top = (Screen.PrimaryScreen.WorkingArea.Height - Height) / 2
        Visible = True
        SetForegroundWindow(Handle)
    End Sub

    ''' <summary>
    ''' With a password, UsingPasswordWarning asks first unless "Don't Remind Me" was stored.
    ''' </summary>
    Private Sub CONFIRM_Click() Handles CONFIRM.Click
        If LBWindows.SelectedIndex = -1 Then Exit Sub
        If PasswordTB1.Text <> "" And Setting("DontRemind", "") <> "True" Then
            Dim Warning As New UsingPasswordWarning
            AddHandler Warning.Decided, AddressOf Warned
            Warning.Show()
        Else
            HideSelected()
        End If
    End Sub

    Private Sub Warned(ByVal Form As UsingPasswordWarning)
        Form.Close()
        If Form.Confirmed Then HideSelected()
    End Sub

    Private Sub HideSelected()
        Dim Win As Window = ListedWindows(LBWindows.SelectedIndex)
        If PasswordTB1.Text <> "" Then Win.Password = Services.GenerateHash(PasswordTB1.Text)
        Win.Hide()
        HiddenWinList.Add(Win)
        Visible = False
    End Sub

    Private Sub CANCEL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CANCEL.Click
        Visible = False
    End Sub

    ''' <summary>
    ''' Show lists the windows hidden by hand, then the covert and custom sets while any are hidden.
    ''' </summary>
    Private Sub CM1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CM1.Opening
        ShowToolStripMenuItem.DropDownItems.Clear()
        For Each Win As Window In HiddenWinList
            ShowToolStripMenuItem.DropDownItems.Add(Win.Title, Nothing, AddressOf ShowHidden).Tag = Win
        Next
        If CovertWinList.Count > 0 Then ShowToolStripMenuItem.DropDownItems.Add("Covert Browsing", Nothing, AddressOf ShowCovertItem_Click)
        If CustomWinList.Count > 0 Then ShowToolStripMenuItem.DropDownItems.Add("Custom Actions", Nothing, AddressOf ShowCustomItem_Click)
        ShowToolStripMenuItem.Enabled = ShowToolStripMenuItem.DropDownItems.Count > 0
    End Sub

    ''' <summary>
    ''' A window without a password is shown at once; SHOWwin asks for the others.
    ''' </summary>
    Private Sub ShowHidden(ByVal sender As Object, ByVal e As EventArgs)
        CurrentWindow = CType(sender, ToolStripItem).Tag
        If CurrentWindow.Password = "" Then
            CurrentWindow.Show()
            HiddenWinList.Remove(CurrentWindow)
        Else
            SHOWwin.Visible = True
        End If
    End Sub
#End Region

#Region " Covert browsing "
    Private Function BrowserProcess() As String
        Select Case Setting("PrefferedBrowser", "Chrome")
            Case "Firefox"
                Return "firefox"
            Case "Internet"
                Return "iexplore"
            Case Else
                Return "chrome"
        End Select
    End Function

    Private Sub HideBrowser()
        Dim Browser As String = BrowserProcess()
        For Each Win As Window In VisibleWindows()
            If ProcessName(Win.OwningProcessID).ToLower = Browser Then
                Win.Hide()
                CovertWinList.Add(Win)
            End If
        Next
    End Sub

    Public Sub ShowCovert()
        For Each Win As Window In CovertWinList
            Win.Show()
        Next
        CovertWinList.Clear()
    End Sub

    Private Sub ShowCovertItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim DPH As String = Setting("DPH", "")
        If DPH <> "" Then
            SHOWwin.StartForCovert(DPH)
        Else
            ShowCovert()
        End If
    End Sub
#End Region

#Region " Custom actions "
    ''' <summary>
    ''' Acts once each time the mouse reaches a corner of the primary screen: the hide corner M, or
    ''' the show corner M2.
    ''' </summary>
    Private Sub TMouse_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TMouse.Tick
        Dim Corner As String = ScreenCorner(Cursor.Position)
        If Corner = LastCorner Then Exit Sub
        LastCorner = Corner
        If Corner = "" Or Setting("E", "", CustomKey) <> "T" Then Exit Sub
        If Corner = Setting("M", "", CustomKey) And CustomWinList.Count = 0 Then
            HideCustom()
        ElseIf Corner = Setting("M2", "", CustomKey) And CustomWinList.Count > 0 Then
            ShowCustomItem_Click(Nothing, Nothing)
        End If
    End Sub

    Private Function ScreenCorner(ByVal P As Point) As String
        Dim B As Rectangle = Screen.PrimaryScreen.Bounds
        Dim V As String = If(P.Y <= B.Top, "T", If(P.Y >= B.Bottom - 1, "B", ""))
        Dim H As String = If(P.X <= B.Left, "L", If(P.X >= B.Right - 1, "R", ""))
        If V = "" Or H = "" Then Return ""
        Return V & H
    End Function

    ''' <summary>
    ''' The entries of a list that CustomActions stores encrypted and joined by ";".
    ''' </summary>
    Private Function CustomList(ByVal Name As String) As String()
        Return Split(Services.AES_Decrypt(Setting(Name, "", CustomKey), CustomActions.Pass), ";").Where(Function(S) S <> "").ToArray
    End Function

    Private Function ParentName(ByVal Id As Integer) As String
        Try
            Return ProcessName(CInt(ProcessExtension.GetParentProcessID(Process.GetProcessById(Id))))
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub HideCustom()
        Dim Titles() As String = CustomList("Ts")
        Dim Names() As String = CustomList("Ns")
        For Each Win As Window In VisibleWindows()
            If Win.Title <> "" Then
                ' The parent is looked up (a whole process snapshot) only when title and name miss.
                If Titles.Any(Function(T) Win.Title.ToLower.Contains(T)) OrElse Names.Contains(ProcessName(Win.OwningProcessID).ToLower) OrElse Names.Contains(ParentName(Win.OwningProcessID).ToLower) Then
                    Win.Hide()
                    CustomWinList.Add(Win)
                End If
            End If
        Next
        If Setting("Ms", "", CustomKey) = "T" Then
            keybd_event(VK_VOLUME_MUTE, 0, 0, 0)
            keybd_event(VK_VOLUME_MUTE, 0, KEYEVENTF_KEYUP, 0)
        End If
        If Setting("CC", "", CustomKey) = "T" Then Clipboard.Clear()
        Dim OW As String = Services.AES_Decrypt(Setting("OW", "", CustomKey), CustomActions.Pass)
        If OW <> "" Then
            Dim Target As Window = VisibleWindows().FirstOrDefault(Function(W) W.Title.ToLower.Contains(OW))
            If Target IsNot Nothing Then SetForegroundWindow(New IntPtr(CInt(Target.Handle)))
        End If
    End Sub

    Public Sub ShowCustomHiddenWindows()
        For Each Win As Window In CustomWinList
            Win.Show()
        Next
        CustomWinList.Clear()
    End Sub

    Private Sub ShowCustomItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim DPH As String = Setting("DPH", "")
        If Setting("UP", "", CustomKey) = "T" And DPH <> "" Then
            SHOWwin.StartForCustom(DPH)
        Else
            ShowCustomHiddenWindows()
        End If
    End Sub
#End Region

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsToolStripMenuItem.Click
        Settings.Visible = True
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        About.Visible = True
    End Sub

    Private Sub WindowOpenerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WindowOpenerToolStripMenuItem.Click
        WindowOpener.Visible = True
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' The tray icon goes with the form (Exit, or Uninstall from About), so the program ends at once.
    ''' </summary>
    Private Sub HIDEwin_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        NI1.Visible = False
    End Sub
End Class
