Imports WindowHider

Public Class HIDEwinTests
    <Fact>
    Public Sub GetWindowsListsVisibleTitledWindowsWithTheirProcess()
        Dim Target As Form = OpenTarget("Listed target")
        Dim Hidden As New Form With {.Text = "Unlisted target"}
        Dim Titles As New List(Of String), Names As New List(Of String)
        MainForm().GetWindows(Titles, Names)
        Dim At As Integer = Titles.IndexOf("Listed target")
        Assert.True(At >= 0)
        Assert.Equal(Process.GetCurrentProcess().ProcessName, Names(At))
        Assert.DoesNotContain("Unlisted target", Titles)
        Assert.DoesNotContain("", Titles)
        Target.Close()
    End Sub
End Class
