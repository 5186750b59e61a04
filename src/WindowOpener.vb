''' <summary>
''' Lists the current windows and lets the user inspect, show or hide one. getWindowList fills rows
''' of text, each split into fields that become Window objects in the Windows field, with each row's
''' third field shown in LBWindows. Double-clicking an entry copies that window's details into the
''' labels, and the Show and Hide buttons act on the handle held in LBLHandle. Refresh rebuilds the
''' list and resets the labels.
''' </summary>
Public Class WindowOpener
    Dim Windows As New List(Of Window)
    Private Sub WindowOpener_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This local ArrayList shadows the Windows field, so the field is reached only through
        ' Me.Windows.
        Dim Windows As New ArrayList
        getWindowList(Windows, "")

        Dim Position As Integer = 0
        For Each win As String In Windows
            ' Fields are split on "//909//" with case-insensitive matching; index 3 holds
            ' visibility and index 4 the process id.
            Dim arr() As String = Split(win, "//909//", , CompareMethod.Text)

            Dim pro As Integer = -1
            ' On failure Integer.TryParse writes 0, so the starting -1 does not survive an
            ' unparsable id.
            Integer.TryParse(arr(4), pro)
            Dim Window_Object As New Window(arr(0), CInt(arr(1)), arr(2), pro)
            Dim IsVisible As Boolean = False
            Boolean.TryParse(arr(3), IsVisible)
            Window_Object.Visible = IsVisible
            ' MenuPosition equals the entry's ListBox index because both grow in the same order;
            ' the double-click lookup depends on this.
            Window_Object.MenuPosition = Position
            Me.Windows.Add(Window_Object)
            LBWindows.Items.Add(arr(2))
            Position += 1
        Next
    End Sub

    Private Sub LBWindows_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBWindows.DoubleClick
        For Each wnd As Window In Me.Windows
            ' SelectedIndex is -1 with nothing selected, which matches no window and leaves the
            ' labels unchanged.
            If wnd.MenuPosition = LBWindows.SelectedIndex Then
                LBLClass.Text = wnd.ClassName
                LBLHandle.Text = wnd.Handle
                LBLTitle.Text = wnd.Title
                LBLVisible.Text = wnd.Visible.ToString
                LBLPID.Text = CStr(wnd.OwningProcessID)
            End If
        Next
    End Sub

    Private Sub BShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BShow.Click
        ' The placeholder "Handle" means no window is chosen, so CLng is never run on it.
        If LBLHandle.Text <> "Handle" Then
            Window.ShowWindow(CType(CLng(LBLHandle.Text), IntPtr), 3)
        End If
    End Sub

    Private Sub BHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BHide.Click
        If LBLHandle.Text <> "Handle" Then
            Window.ShowWindow(CType(CLng(LBLHandle.Text), IntPtr), 0)
        End If
    End Sub

    Private Sub BRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BRefresh.Click
        Me.Windows.Clear()
        LBWindows.Items.Clear()
        Dim Windows As New ArrayList
        getWindowList(Windows, "")

        Dim Position As Integer = 0
        For Each win As String In Windows
            Dim arr() As String = Split(win, "//909//", , CompareMethod.Text)

            Dim pro As Integer = -1
            Integer.TryParse(arr(4), pro)
            Dim Window_Object As New Window(arr(0), CInt(arr(1)), arr(2), pro)
            Dim IsVisible As Boolean = False
            Boolean.TryParse(arr(3), IsVisible)
            Window_Object.Visible = IsVisible
            Window_Object.MenuPosition = Position
            Me.Windows.Add(Window_Object)
            LBWindows.Items.Add(arr(2))
            Position += 1
        Next


        ' Placeholders are restored so Show and Hide cannot use a handle from the old list.
        LBLClass.Text = "Class"
        LBLHandle.Text = "Handle"
        LBLTitle.Text = "Title"
        LBLVisible.Text = "Visible"
        LBLPID.Text = "PID"
    End Sub
End Class
