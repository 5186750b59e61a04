Public Class Windows
    Dim WindowTitles As New List(Of String)
    Dim ProcessNames As New List(Of String)
    Public Event Add(ByVal ProcessName As String)

    Private Sub Windows_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BRefresh_Click()
    End Sub

    Public Sub SetPos(ByVal X As Integer, ByVal Y As Integer)
        Me.Left = X
        Me.Top = Y
    End Sub

    ''' <summary>
    ''' Declared without parameters so Load and DoubleClick can call it directly.
    ''' </summary>
    Private Sub BRefresh_Click() Handles BRefresh.Click
        WindowTitles.Clear()
        ProcessNames.Clear()
        LBCVW.Items.Clear()
        HIDEwin.GetWindows(WindowTitles, ProcessNames)
        ' Items are added in list order, so a list box index is also an index into ProcessNames;
        ' selection and Add rely on this.
        For I As Integer = 0 To WindowTitles.Count - 1
            LBCVW.Items.Add(WindowTitles(I))
        Next
    End Sub

    Private Sub LBCVW_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBCVW.SelectedIndexChanged
        If LBCVW.Items.Count = 0 Or LBCVW.SelectedIndex = -1 Then
            LBLAPN.Visible = False
        Else
            LBLAPN.Visible = True
            LBLAPN.Text = ProcessNames(LBCVW.SelectedIndex)
        End If
    End Sub

    Private Sub LBCVW_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBCVW.DoubleClick
        BAdd_Click()
    End Sub
    Private Sub BAdd_Click() Handles BAdd.Click
        ' With nothing selected, no Add event is raised.
        If Not LBCVW.SelectedIndex = -1 Then
            RaiseEvent Add(ProcessNames(LBCVW.SelectedIndex))
        End If
    End Sub
End Class
