Public Class WindowOpener
    Dim Windows As New List(Of Window)
    Private Sub WindowOpener_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Windows As New ArrayList
        getWindowList(Windows, "")

        Dim int As Integer = 0
        For Each win As String In Windows
            Dim arr() As String = Split(win, "//909//", , CompareMethod.Text)

            Dim pro As Integer = -1
            Integer.TryParse(arr(4), pro)
            Dim Window_Object As New Window(arr(0), CInt(arr(1)), arr(2), pro)
            Dim Boo As Boolean = False
            Boolean.TryParse(arr(3), Boo)
            Window_Object.Visible = Boolean.Parse(CStr(Boo))
            ' MenuPosition equals this entry's ListBox index, because both lists are filled in the
            ' same order; the double-click lookup depends on that.
            Window_Object.MenuPosition = int
            Me.Windows.Add(Window_Object)
            ListBox1.Items.Add(arr(2))
            int += 1
        Next
    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        For Each wnd As Window In Me.Windows
            ' SelectedIndex is -1 when nothing is selected, so no window matches and the labels
            ' stay as they are.
            If wnd.MenuPosition = ListBox1.SelectedIndex Then
                LBLClass.Text = wnd.ClassName
                LBLHandle.Text = wnd.Handle
                LBLTitle.Text = wnd.Title
                LBLVisible.Text = wnd.Visible.ToString
                LBLPID.Text = CStr(wnd.OwningProcessID)
            End If
        Next
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' "Handle" is the placeholder text until a window is picked, so this does nothing before a
        ' double-click or after Refresh.
        If LBLHandle.Text <> "Handle" Then
            Window.ShowWindow(CType(CLng(LBLHandle.Text), IntPtr), 3)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If LBLHandle.Text <> "Handle" Then
            Window.ShowWindow(CType(CLng(LBLHandle.Text), IntPtr), 0)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Both lists are cleared together so positions restart at 0 and stay in step.
        Me.Windows.Clear()
        ListBox1.Items.Clear()
        Dim Windows As New ArrayList
        getWindowList(Windows, "")

        Dim int As Integer = 0
        For Each win As String In Windows
            Dim arr() As String = Split(win, "//909//", , CompareMethod.Text)

            Dim pro As Integer = -1
            Integer.TryParse(arr(4), pro)
            Dim Window_Object As New Window(arr(0), CInt(arr(1)), arr(2), pro)
            Dim Boo As Boolean = False
            Boolean.TryParse(arr(3), Boo)
            Window_Object.Visible = Boolean.Parse(CStr(Boo))
            Window_Object.MenuPosition = int
            Me.Windows.Add(Window_Object)
            ListBox1.Items.Add(arr(2))
            int += 1
        Next


        ' Restoring the placeholders stops the buttons from acting on a handle from the old list.
        LBLClass.Text = "Class"
        LBLHandle.Text = "Handle"
        LBLTitle.Text = "Title"
        LBLVisible.Text = "Visible"
        LBLPID.Text = "PID"
    End Sub
End Class
