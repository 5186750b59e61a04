Imports System.Reflection
Imports WindowHider

''' <summary>
''' What the tests share: the message loop, a window to hide, what the window list says of it, and
''' the program's private handlers (as the forms' own clicks reach them).
''' </summary>
Module Gui
    Function PumpUntil(ByVal Done As Func(Of Boolean), Optional ByVal Seconds As Double = 5) As Boolean
        Dim Limit As Date = Now.AddSeconds(Seconds)
        Do
            Application.DoEvents()
            If Done() Then Return True
            Threading.Thread.Sleep(20)
        Loop While Now < Limit
        Return False
    End Function

    Function OpenTarget(ByVal Title As String) As Form
        Dim Target As New Form With {.Text = Title}
        Target.Show()
        PumpUntil(Function() Shown(Title))
        Return Target
    End Function

    ''' <summary>True when getWindowList lists a visible window with this title.</summary>
    Function Shown(ByVal Title As String) As Boolean
        Dim Entries As New ArrayList
        getWindowList(Entries)
        For Each Entry As String In Entries
            Dim arr() As String = Split(Entry, "//909//")
            If arr(2) = Title And arr(3) = "True" Then Return True
        Next
        Return False
    End Function

    Function Invoke(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Dim Method As MethodInfo = Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return Method.Invoke(Target, Args)
    End Function

    Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Target)
    End Function

    ''' <summary>The program's main form, started as the program starts it (behind the gate).</summary>
    Function MainForm() As HIDEwin
        Dim Main As HIDEwin = WindowHider.My.MyProject.Forms.HIDEwin
        ' Other forms hide HIDEwin before it is ever shown; its Load starts TMouse.
        If Not Main.TMouse.Enabled Then
            Main.Show()
            PumpUntil(Function() Not Main.Visible)
        End If
        Return Main
    End Function

    Function OpenForm(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T).FirstOrDefault()
    End Function
End Module

Module Programs
    ''' <summary>
    ''' Starts xlogo under another name, so that its process is named like the program a job looks
    ''' for, and waits for its window.
    ''' </summary>
    Function StartNamed(ByVal Name As String, ByVal Title As String, Optional ByVal Arguments As String = "") As Process
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "wh-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Folder)
        Dim Program As String = IO.Path.Combine(Folder, Name)
        If Arguments = "" Then
            IO.File.Copy("/usr/bin/xlogo", Program)
            Arguments = "-title """ & Title & """"
        Else
            IO.File.Copy("/bin/sh", Program)
        End If
        Process.Start("chmod", "+x " & Program).WaitForExit()
        Dim Started As Process = Process.Start(Program, Arguments)
        PumpUntil(Function() Shown(Title))
        Return Started
    End Function

    ''' <summary>
    ''' A key through xdotool ("key", "keydown" or "keyup"), then a pause with the loop running, since
    ''' Mono reorders a key-up that comes in the same instant as the next key.
    ''' </summary>
    Sub Key(ByVal Name As String, Optional ByVal Action As String = "key")
        Process.Start("xdotool", Action & " " & Name).WaitForExit()
        PumpUntil(Function() False, 0.2)
    End Sub
End Module

''' <summary>
''' Closes each dialog a Timer finds open while a modal loop runs (Register, a message box), keeping
''' the message box texts.
''' </summary>
Class DialogCloser
    Public Messages As New List(Of String)
    Public Closed As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Private WithEvents Ticker As New Timer With {.Interval = 200}

    Sub New(ByVal ParamArray FormNames() As String)
        Names = FormNames
        Ticker.Start()
    End Sub

    Private Names() As String

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open.Visible And (Names.Contains(Open.Name) Or Open.GetType().Name = "MessageBoxForm") Then
                If Open.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(Field(Open, "msgbox_text"))
                    Open.DialogResult = Answer
                End If
                Closed.Add(Open.Name)
                Open.Close()
            End If
        Next
    End Sub

    Sub [Stop]()
        Ticker.Stop()
    End Sub
End Class
