Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32

Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The minor version is padded to two digits, so major 1 with minor 5 shows as "1.05".
        LBLVersionNumber.Text = HIDEwin.MajorVersion.ToString & "." & HIDEwin.MinorVersion.ToString.PadLeft(2, "0")
        Dim ProductKey = Services.GetLocalProductKey()
        ' When a key comes back, its first 25 characters are shown as five dash-separated groups
        ' of five.
        If ProductKey <> "" Then LBLProductKey.Text = ProductKey.Substring(0, 5) & " - " & ProductKey.Substring(5, 5) & " - " & ProductKey.Substring(10, 5) & " - " & ProductKey.Substring(15, 5) & " - " & ProductKey.Substring(20, 5)
    End Sub

    Private Sub FAQsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FAQsToolStripMenuItem.Click
        Process.Start("http://wh.vendor.example/FAQs.aspx")
        Me.Close()
    End Sub

    Private Sub SuggestionsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SuggestionsToolStripMenuItem.Click
        Process.Start("http://wh.vendor.example/Suggestion.aspx")
        Me.Close()
    End Sub

    Private Sub EULAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EULAToolStripMenuItem.Click
        Process.Start("http://wh.vendor.example/EULA.aspx")
        Me.Close()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem1.Click
        Process.Start("http://wh.vendor.example/Help.aspx")
        Me.Close()
    End Sub

    ''' <summary>
    ''' The handler is detached after running so that a later correct password does not start
    ''' another uninstall.
    ''' </summary>
    Private Sub PasswordConfirmed()
        Uninstall()
        RemoveHandler Password.Correct, AddressOf PasswordConfirmed
    End Sub

    ''' <summary>
    ''' Runs when the password form closes, so a cancelled prompt does not leave the uninstall
    ''' attached to the next correct password.
    ''' </summary>
    Private Sub RemoveUninstallH()
        RemoveHandler Password.Correct, AddressOf PasswordConfirmed
    End Sub
    Private Sub UninstallToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UninstallToolStripMenuItem.Click
        ' A non-empty DPH setting means a password is required, so uninstalling waits for the
        ' Password form's Correct event instead of running at once.
        If My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\ALRERIO\WH\SETTINGS").GetValue("DPH") <> "" Then
            Password.Visible = True
            AddHandler Password.Correct, AddressOf PasswordConfirmed
            AddHandler Password.FormClosing, AddressOf RemoveUninstallH
        Else
            Uninstall()
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the settings key, the data folder and finally the
    ''' executable itself.
    ''' </summary>
    Private Sub Uninstall()
        If (MsgBox("Really uninstall Window Hider?", MsgBoxStyle.YesNo, "UNINSTALL") = vbYes) Then
            ' Declining this second prompt leaves before anything is deleted.
            If HIDEwin.HiddenWinList.Count <> 0 Then
                If MsgBox("You have windows hidden still" & vbCrLf & "Any data will be lost" & vbCrLf & "We recommend you close them before uninstalling" & vbCrLf & "Confirm you still wish to uninstall", MsgBoxStyle.YesNo, "CONFIRM") = vbYes Then
                Else
                    Exit Sub
                End If
            End If


            'do uninstall
            'Delete registry subkey
            Try
                ' Failures here and in the folder deletion are ignored so the remaining steps
                ' still run.
                My.Computer.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ALRERIO\WH")
            Catch ex As Exception

            End Try

            'Delete WindowHider Folder
            Try
                My.Computer.FileSystem.DeleteDirectory("C:\ALRERIO\WH\", DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception

            End Try

            'Delete executable after close
            Dim delbat As String = ""
            Dim NewLine As String = vbCrLf
            ' The batch file loops on deleting the executable until it is gone, because the file
            ' stays locked while this process runs, then deletes itself through %0.
            delbat = delbat & "echo off" & NewLine
            delbat = delbat & ":Begin" & NewLine
            delbat = delbat & "del """ & Application.ExecutablePath & """" & NewLine
            delbat = delbat & "if exist """ & Application.ExecutablePath & """ goto Begin" & NewLine
            delbat = delbat & "del %0" & NewLine
            Dim delpath As String = IO.Path.Combine(IO.Path.GetTempPath(), "delete.bat")
            My.Computer.FileSystem.WriteAllText(delpath, delbat, False)
            ' The batch file is started without waiting, and the main form is closed so the
            ' executable can be released.
            Shell("""" & delpath & """", AppWinStyle.MinimizedFocus, False)

            HIDEwin.Close()
        End If
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Dim v As String = Services.GetCurrentVersionNumber()
        ' The server version is read as "major.minor" and compared as numbers: with "2.10" against
        ' a local 2.9, the majors are equal and 10 > 9, so an update is offered.
        Dim maj As Integer = Integer.Parse(Split(v, ".", , CompareMethod.Text)(0))
        Dim MIN As Integer = Integer.Parse(Split(v, ".", , CompareMethod.Text)(1))
        If maj > HIDEwin.MajorVersion Or (maj = HIDEwin.MajorVersion And MIN > HIDEwin.MinorVersion) Then
            If MsgBox("Your current version of Window Hider is out of date." & vbCrLf & "Update Now?", MsgBoxStyle.YesNo, "UPDATE AVAILABLE") = vbYes Then
                Dim Updater As String = Services.GetUpdaterLink()
                ' Shows download progress, uses a 100000 ms timeout and overwrites any earlier
                ' updater.
                My.Computer.Network.DownloadFile(Updater, "C:\ALRERIO\WH\TEMP\UPDATER.exe", "", "", True, 100000, True)
                Dim ExePath As String = Application.ExecutablePath
                ' The updater receives the quoted path of the running executable, and the app
                ' exits so that file can be replaced.
                Process.Start("C:\ALRERIO\WH\TEMP\UPDATER.exe", """" & ExePath & """")
                Application.Exit()
            End If
        Else
            MsgBox("Window Hider is up to date", , "Window Hider")
        End If
    End Sub

    Private Sub About_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' The form is re-centred on the primary screen's working area on every visibility change.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2
        ' Showing this form closes or hides the other windows, so it is the only one left open.
        If Me.Visible Then
            SHOWwin.Close()
            HIDEwin.Visible = False
            Settings.Close()
            CustomActions.Close()
        End If
    End Sub
End Class
