' Keeps a per-user set of hiding rules in the Custom settings subkey under the current user's
' SOFTWARE registry key. Load reads each stored value into the form's controls, and each control's
' change handler then writes its own value straight back, so there is no save step. Title and name
' lists and the OW text are stored encrypted through Services with Pass as the key. ReEvaluate
' runs after each change that affects the rules and turns CBEnabled off while no title or name is
' listed, or while the CBOWTHTT option has no text. RegKey is shared by every handler and stays
' Nothing until Load opens it, so most handlers ignore events raised before then.
Imports Microsoft.Win32

Public Class CustomActions

    ''' <summary>
    ''' Opened writable in Load and shared by all handlers; handlers that test it for Nothing ignore
    ''' control events raised before Load, such as designer initialisation.
    ''' </summary>
    Dim RegKey As RegistryKey
    ''' <summary>
    ''' Each allowed character is followed by "|", so CheckString tests character &amp; "|"; a "|"
    ''' itself would need "||", which is absent, so it is rejected, as are ";", spaces and
    ''' uppercase.
    ''' </summary>
    Private Const AllowableChars As String = "a|b|c|d|e|f|g|h|i|j|k|l|m|n|o|p|q|r|s|t|u|v|w|x|y|z|1|2|3|4|5|6|7|8|9|0|.|/|\|-|_|"
    ''' <summary>
    ''' Key passed to Services.AES_Encrypt and AES_Decrypt for the OW, Ts and Ns values.
    ''' </summary>
    Friend Const Pass As String = "<ENCRYPTION_KEY>"

    Private Sub CustomActions_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' Centres the form in the primary screen's working area; for example a width of 1920 and a
        ' form of 500 gives Left = 710.
        Me.Left = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        If Me.Visible Then
            SHOWwin.Close()
            HIDEwin.Visible = False
            Settings.Close()
            About.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns False at the first character not in AllowableChars; "note.exe" passes, "a b" fails
    ''' on the space. An empty string returns True, so callers test length separately.
    ''' </summary>
    Private Function CheckString(ByVal Str As String) As Boolean
        Dim chars() As Char = Str.ToCharArray
        For Each character As Char In chars
            If Not AllowableChars.Contains(character & "|") Then Return False
        Next
        Return True
    End Function

    Private Sub CustomActions_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' A failure to open is swallowed and leaves RegKey Nothing, which sends Load into the
            ' create branch below.
            RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings\Custom", True)
        Catch ex As Exception

        End Try

        If RegKey Is Nothing Then

            ' The key returned by CreateSubKey is closed and reopened writable, so RegKey always
            ' ends up as a writable handle.
            My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\ALRERIO\WH\Settings\Custom").Close()
            RegKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\Settings\Custom", True)
            ' First run only writes defaults; the controls keep their designer state, since none
            ' of the Select Case blocks below run.
            RegKey.SetValue("M", "TL")
            RegKey.SetValue("M2", "TR")
            RegKey.SetValue("Ms", "T")
            RegKey.SetValue("CC", "T")
            RegKey.SetValue("UP", "T")
            RegKey.SetValue("OW", "")
            RegKey.SetValue("E", "F")
        Else
            ' GetValue gives Nothing for a missing value, and VB compares a Nothing string as
            ' equal to "", so Nothing falls to Case Else, and the empty test below also checks
            ' IsNot Nothing.
            Dim MethodC As String = RegKey.GetValue("M2")
            Select Case MethodC
                Case "TL"
                    RB2TL.Checked = True
                Case "BL"
                    RB2BL.Checked = True
                Case "TR"
                    RB2TR.Checked = True
                Case "BR"
                    RB2BR.Checked = True
                Case Else
                    RegKey.SetValue("M2", "TR")
            End Select

            ' M is read after M2, so checking an M button runs RB_CheckedChanged, which can move
            ' the M2 choice: with both stored as "TL", RB2TL is unchecked in favour of RB2TR and
            ' M2 becomes "TR".
            Dim Method As String = RegKey.GetValue("M")
            Select Case Method
                Case "TL"
                    RBTL.Checked = True
                Case "BL"
                    RBBL.Checked = True
                Case "TR"
                    RBTR.Checked = True
                Case "BR"
                    RBBR.Checked = True
                Case Else
                    RegKey.SetValue("M", "TL")
            End Select
            ' An empty M2 is showing from the icon only. Checking CBSW writes it back over the default.
            If MethodC IsNot Nothing AndAlso MethodC = "" Then CBSW.Checked = True

            Dim Mute As String = RegKey.GetValue("Ms")
            Select Case Mute
                Case "T"
                    CBMute.Checked = True
                Case "F"
                    CBMute.Checked = False
                Case Else
                    RegKey.SetValue("Ms", "T")
            End Select

            Dim Clear As String = RegKey.GetValue("CC")
            Select Case Clear
                Case "T"
                    CBClear.Checked = True
                Case "F"
                    CBClear.Checked = False
                Case Else
                    RegKey.SetValue("CC", "T")
            End Select

            Dim UP As String = RegKey.GetValue("UP")
            Select Case UP
                Case "T"
                    CBPassword.Checked = True
                Case "F"
                    CBPassword.Checked = False
                Case Else
                    RegKey.SetValue("UP", "T")
            End Select

            Dim OWTT As String = RegKey.GetValue("OW")

            ' A missing OW value also counts as empty here. Checking CBOWTHTT enables the text
            ' box, and setting its text fires TBOWTHTT_TextChanged, which encrypts and writes OW
            ' again.
            If OWTT = "" Then
                CBOWTHTT.Checked = False
            Else
                CBOWTHTT.Checked = True
                TBOWTHTT.Text = Services.AES_Decrypt(OWTT, Pass)
            End If

            Dim Enabled As String = RegKey.GetValue("E")
            Select Case Enabled
                Case "T"
                    CBEnabled.Checked = True
                Case "F"
                    CBEnabled.Checked = False
                Case Else
                    RegKey.SetValue("E", "F")
            End Select

            ' The stored list is one encrypted string joined by ";"; empty pieces are skipped, so
            ' an emptied list stored as "" adds nothing.
            Dim sr() As String = Split(Services.AES_Decrypt(RegKey.GetValue("Ts"), Pass), ";", -1, CompareMethod.Text)
            For Each Entry As String In sr
                If Not Entry = "" Then
                    LBTitles.Items.Add(Entry)
                End If
            Next

            Dim sr2() As String = Split(Services.AES_Decrypt(RegKey.GetValue("Ns"), Pass), ";", -1, CompareMethod.Text)
            For Each Entry As String In sr2
                If Not Entry = "" Then
                    LBNames.Items.Add(Entry)
                End If
            Next

            If Not LBTitles.Items.Count = 0 Then BRemTitle.Enabled = True
            If Not LBNames.Items.Count = 0 Then BRemName.Enabled = True

        End If

        ' Runs on both branches, so a stored E of "T" with no titles or names is unchecked and
        ' written back as "F".
        ReEvaluate()

    End Sub

    Private Sub TBTitle_TextChanged(sender As System.Object, e As System.EventArgs) Handles TBTitle.TextChanged
        ' Replacing Text fires TextChanged again, but the second pass finds the text already
        ' lowercase and sets the same value. The caret then goes back to the end, clamped to the
        ' text length when shorter than 32.
        TBTitle.Text = TBTitle.Text.ToLower
        TBTitle.SelectionStart = 32
        ' The button is enabled only for non-empty text made of allowed characters that is not
        ' already listed; ";" is never allowed, so an entry cannot break the stored list.
        BAddTitle.Enabled = Not TBTitle.Text.Length = 0 And CheckString(TBTitle.Text) And Not LBTitles.Items.Contains(TBTitle.Text.ToLower)
    End Sub

    Private Sub TBName_TextChanged(sender As System.Object, e As System.EventArgs) Handles TBName.TextChanged
        TBName.Text = TBName.Text.ToLower
        TBName.SelectionStart = 32
        BAddName.Enabled = Not TBName.Text.Length = 0 And CheckString(TBName.Text) And Not LBNames.Items.Contains(TBName.Text.ToLower)
    End Sub

    Private Sub BAddTitle_Click() Handles BAddTitle.Click
        ' The list is capped at 8 entries.
        If LBTitles.Items.Count = 8 Then
            Exit Sub
        End If
        LBTitles.Items.Add(TBTitle.Text.ToLower)
        TBTitle.Text = ""
        ' Joins the items with ";" and no trailing separator, for example "a" and "b" give "a;b",
        ' then stores the whole list encrypted.
        Dim sr As String = ""
        For i = 0 To LBTitles.Items.Count - 1
            sr &= LBTitles.Items(i)
            If Not i = LBTitles.Items.Count - 1 Then sr &= ";"
        Next
        RegKey.SetValue("Ts", Services.AES_Encrypt(sr, Pass))
        BRemTitle.Enabled = Not LBTitles.Items.Count = 0
        ReEvaluate()
        TBTitle.Focus()
    End Sub

    Private Sub BAddName_Click() Handles BAddName.Click
        If LBNames.Items.Count = 8 Then
            Exit Sub
        End If
        LBNames.Items.Add(TBName.Text.ToLower)
        TBName.Text = ""
        Dim sr As String = ""
        For i = 0 To LBNames.Items.Count - 1
            sr &= LBNames.Items(i)
            If Not i = LBNames.Items.Count - 1 Then sr &= ";"
        Next
        RegKey.SetValue("Ns", Services.AES_Encrypt(sr, Pass))
        BRemName.Enabled = Not LBNames.Items.Count = 0
        ReEvaluate()
        TBName.Focus()
    End Sub

    Private Sub BRemTitle_Click(sender As System.Object, e As System.EventArgs) Handles BRemTitle.Click
        ' Clicks with no selection do nothing.
        If LBTitles.Items.Count = 0 Then
            Exit Sub
        End If
        If LBTitles.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim Index As Integer = LBTitles.SelectedIndex
        LBTitles.Items.RemoveAt(LBTitles.SelectedIndex)
        Dim sr As String = ""
        For i = 0 To LBTitles.Items.Count - 1
            sr &= LBTitles.Items(i)
            If Not i = LBTitles.Items.Count - 1 Then sr &= ";"
        Next
        RegKey.SetValue("Ts", Services.AES_Encrypt(sr, Pass))
        BRemTitle.Enabled = Not LBTitles.Items.Count = 0
        ' Keeps the selection at the removed position, or on the new last item: removing index 2
        ' of 3 leaves 2 items, so index 1 is selected.
        If Not LBTitles.Items.Count = 0 Then
            If LBTitles.Items.Count > Index Then
                LBTitles.SelectedIndex = Index
            Else
                LBTitles.SelectedIndex = Index - 1
            End If
        End If
        ReEvaluate()
    End Sub

    Private Sub BRemName_Click(sender As System.Object, e As System.EventArgs) Handles BRemName.Click
        If LBNames.Items.Count = 0 Then
            Exit Sub
        End If
        If LBNames.SelectedIndex = -1 Then
            Exit Sub
        End If
        Dim Index As Integer = LBNames.SelectedIndex
        LBNames.Items.RemoveAt(LBNames.SelectedIndex)
        Dim sr As String = ""
        For i = 0 To LBNames.Items.Count - 1
            sr &= LBNames.Items(i)
            If Not i = LBNames.Items.Count - 1 Then sr &= ";"
        Next
        RegKey.SetValue("Ns", Services.AES_Encrypt(sr, Pass))
        BRemName.Enabled = Not LBNames.Items.Count = 0
        If Not LBNames.Items.Count = 0 Then
            If LBNames.Items.Count > Index Then
                LBNames.SelectedIndex = Index
            Else
                LBNames.SelectedIndex = Index - 1
            End If
        End If
        ReEvaluate()
    End Sub

    Private Sub TBTitle_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TBTitle.KeyDown
        ' Enter reuses the button's enabled state, so the same validation applies as for a click.
        If e.KeyCode = Keys.Enter And BAddTitle.Enabled Then
            BAddTitle_Click()
        End If
    End Sub

    Private Sub TBName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TBName.KeyDown
        If e.KeyCode = Keys.Enter And BAddName.Enabled Then
            BAddName_Click()
        End If
    End Sub

    Private Sub CBOWTHTT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBOWTHTT.CheckedChanged
        If RegKey Is Nothing Then

        Else
            ' Unchecking clears both the text and OW, so no override text stays stored while the
            ' option is off.
            TBOWTHTT.Enabled = CBOWTHTT.Checked
            If Not TBOWTHTT.Enabled Then
                TBOWTHTT.Text = ""
                RegKey.SetValue("OW", "")
            End If
            ReEvaluate()
        End If
    End Sub

    Private Sub TBOWTHTT_TextChanged(sender As System.Object, e As System.EventArgs) Handles TBOWTHTT.TextChanged
        If RegKey Is Nothing Then
        Else
            ' Every keystroke rewrites OW, encrypted and lowercased.
            RegKey.SetValue("OW", Services.AES_Encrypt(TBOWTHTT.Text.ToLower, Pass))
            ReEvaluate()
        End If
    End Sub

    ''' <summary>
    ''' Resets all highlight colours, then checks the rules in order, so only the first failing one
    ''' is shown. On a failure CBEnabled is unchecked, which writes E as "F" through its handler,
    ''' and it stays disabled until the rules pass.
    ''' </summary>
    Private Sub ReEvaluate()
        CBEnabled.Enabled = False
        LBLTitles.ForeColor = Color.Black
        LBLNames.ForeColor = Color.Black
        LBLOWTHTT.ForeColor = Color.Black
        CBOWTHTT.ForeColor = Color.Black
        LBLITT.ForeColor = Color.Black
        If LBNames.Items.Count = 0 And LBTitles.Items.Count = 0 Then
            LBLUsrMsg.Visible = True
            LBLUsrMsg.Text = "Must choose some type of window to hide"
            LBLTitles.ForeColor = Color.Red
            LBLNames.ForeColor = Color.Red
            CBEnabled.Checked = False
        ElseIf CBOWTHTT.Checked And TBOWTHTT.Text.Length = 0 Then
            LBLUsrMsg.Visible = True
            LBLUsrMsg.Text = "Must add text to the highlighted option"
            LBLOWTHTT.ForeColor = Color.Red
            CBOWTHTT.ForeColor = Color.Red
            LBLITT.ForeColor = Color.Red
            CBEnabled.Checked = False
        Else
            LBLUsrMsg.Visible = False
            LBLUsrMsg.Text = ""
            CBEnabled.Enabled = True
        End If
    End Sub

    Private Sub CBMute_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBMute.CheckedChanged
        If RegKey Is Nothing Then
            Exit Sub
        End If
        If CBMute.Checked Then
            RegKey.SetValue("Ms", "T")
        Else
            RegKey.SetValue("Ms", "F")
        End If
    End Sub

    Private Sub CBClear_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBClear.CheckedChanged
        If RegKey Is Nothing Then
            Exit Sub
        End If
        If CBClear.Checked Then
            RegKey.SetValue("CC", "T")
        Else
            RegKey.SetValue("CC", "F")
        End If
    End Sub

    Private Sub CBPassword_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBPassword.CheckedChanged
        If RegKey Is Nothing Then
            Exit Sub
        End If
        If CBPassword.Checked Then
            RegKey.SetValue("UP", "T")
        Else
            RegKey.SetValue("UP", "F")
        End If
    End Sub

    Private Sub CBEnabled_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBEnabled.CheckedChanged
        If RegKey Is Nothing Then
            Exit Sub
        End If
        ' Writes E and updates the status label to match.
        If CBEnabled.Checked Then
            RegKey.SetValue("E", "T")
            LBLBigStat.ForeColor = Color.Green
            LBLBigStat.Text = "ENABLED"
        Else
            RegKey.SetValue("E", "F")
            LBLBigStat.ForeColor = Color.Red
            LBLBigStat.Text = "DISABLED"
        End If
    End Sub

    ''' <summary>
    ''' Fires for both the button losing and the one gaining the check; each call reads the current
    ''' state, so the result is the same. The M2 button at the M corner is disabled and, if checked,
    ''' moved to TR, or to TL when M is TR.
    ''' </summary>
    Private Sub RB_CheckedChanged() Handles RBTL.CheckedChanged, RBBL.CheckedChanged, RBTR.CheckedChanged, RBBR.CheckedChanged
        If RegKey Is Nothing Then
            Exit Sub
        End If
        If RBTL.Checked Then
            RegKey.SetValue("M", "TL")
            If RB2TL.Checked Then
                RB2TR.Checked = True
            End If
            RB2TL.Enabled = False
            RB2TR.Enabled = True
            RB2BL.Enabled = True
            RB2BR.Enabled = True
        ElseIf RBBL.Checked Then
            RegKey.SetValue("M", "BL")
            If RB2BL.Checked Then
                RB2TR.Checked = True
            End If
            RB2TL.Enabled = True
            RB2TR.Enabled = True
            RB2BL.Enabled = False
            RB2BR.Enabled = True
        ElseIf RBBR.Checked Then
            RegKey.SetValue("M", "BR")
            If RB2BR.Checked Then
                RB2TR.Checked = True
            End If
            RB2TL.Enabled = True
            RB2TR.Enabled = True
            RB2BL.Enabled = True
            RB2BR.Enabled = False
        ElseIf RBTR.Checked Then
            RegKey.SetValue("M", "TR")
            If RB2TR.Checked Then
                RB2TL.Checked = True
            End If
            RB2TL.Enabled = True
            RB2TR.Enabled = False
            RB2BL.Enabled = True
            RB2BR.Enabled = True
        Else
            ' With no M button checked it falls back to TL; checking RBTL runs this handler again
            ' through the first branch.
            RegKey.SetValue("M", "TL")
            RBTL.Checked = True
        End If
    End Sub

    Private Sub RB2_CheckedChanged() Handles RB2TL.CheckedChanged, RB2BL.CheckedChanged, RB2TR.CheckedChanged, RB2BR.CheckedChanged
        ' While CBSW is checked, M2 stays empty; unchecking it writes the show corner again.
        If RegKey Is Nothing Or CBSW.Checked Then
            Exit Sub
        End If
        ' With no M2 button checked it falls back to TL, and checking RB2TL runs this handler
        ' again.
        If RB2TL.Checked Then
            RegKey.SetValue("M2", "TL")
        ElseIf RB2BL.Checked Then
            RegKey.SetValue("M2", "BL")
        ElseIf RB2BR.Checked Then
            RegKey.SetValue("M2", "BR")
        ElseIf RB2TR.Checked Then
            RegKey.SetValue("M2", "TR")
        Else
            RegKey.SetValue("M2", "TL")
            RB2TL.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Raised through the Windows form's Add event with a process name. It skips names already
    ''' listed (compared in lowercase) and stops at 8, then stores the list like BAddName_Click.
    ''' </summary>
    Private Sub AddFromWindows(ProcessName As String)
        If LBNames.Items.Count = 8 OrElse LBNames.Items.Contains(ProcessName.ToLower) Then
            Exit Sub
        End If
        LBNames.Items.Add(ProcessName.ToLower)
        TBName.Text = ""
        Dim sr As String = ""
        For i = 0 To LBNames.Items.Count - 1
            sr &= LBNames.Items(i)
            If Not i = LBNames.Items.Count - 1 Then sr &= ";"
        Next
        RegKey.SetValue("Ns", Services.AES_Encrypt(sr, Pass))
        BRemName.Enabled = Not LBNames.Items.Count = 0
        ReEvaluate()
        TBName.Focus()
    End Sub

    ''' <summary>
    ''' VB relaxed delegate conversion lets this parameterless sub handle FormClosing; it detaches
    ''' AddFromWindows so Add events after closing no longer reach this form.
    ''' </summary>
    Private Sub RemoveHandlers()
        RemoveHandler Windows.Add, AddressOf AddFromWindows
    End Sub

    Private Sub BAddRunProg_Click(sender As System.Object, e As System.EventArgs) Handles BAddRunProg.Click
        Windows.Visible = True
        ' Places the Windows form 10 pixels to the right of this form, level with its top.
        Windows.SetPos(Me.Location.X + Me.Width + 10, Me.Location.Y)
        AddHandler Windows.Add, AddressOf AddFromWindows
        AddHandler Windows.FormClosing, AddressOf RemoveHandlers
    End Sub

    Private Sub CBSW_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CBSW.CheckedChanged
        If CBSW.Checked Then
            RB2TL.Enabled = False
            RB2TR.Enabled = False
            RB2BL.Enabled = False
            RB2BR.Enabled = False
            ' Empty M2 stands for showing from the icon only; RB2_CheckedChanged stops writing
            ' while CBSW is checked.
            RegKey.SetValue("M2", "")
        Else
            RB2TL.Enabled = True
            RB2TR.Enabled = True
            RB2BL.Enabled = True
            RB2BR.Enabled = True
            ' RB_CheckedChanged runs first to disable the M2 button at the M corner and move a
            ' clashing choice; RB2_CheckedChanged then writes the resulting corner to M2.
            RB_CheckedChanged()
            RB2_CheckedChanged()
        End If
    End Sub

    Private Sub LBLSettings_Click(sender As System.Object, e As System.EventArgs) Handles LBLSettings.Click
        Settings.Visible = True
    End Sub
End Class
