' Lists every top-level window through the Win32 EnumWindows callback. For each window it builds
' one string joining class name, handle, title, visibility and owning process id with "//909//"
' separators. getWindowList clears the module-level list, runs the enumeration, then points the
' caller's ByRef variable at that same list. An exception inside the callback is kept in
' errMessage and stops the enumeration.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Management
Module modEnumWindows
    Public Delegate Function MyDelegateCallBack(ByVal hwnd As Integer, ByVal lParam As Integer) As Boolean

    Public Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As MyDelegateCallBack, ByVal lParam As Integer) As Integer
    Public Declare Auto Function GetClassName Lib "user32" Alias "GetClassName" (ByVal hWnd As IntPtr, ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As Int32
    Public Declare Auto Function GetWindowText Lib "user32" Alias "GetWindowText" (ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Int32
#Region "Advanced"
    Dim errMessage As String
    ''' <summary>
    ''' Shared across calls: each getWindowList call clears it first, so a list a caller received
    ''' earlier is emptied by the next call.
    ''' </summary>
    Dim windowList As New ArrayList
    Private Declare Function IsWindowVisible Lib "User32.dll" (ByVal hwnd As System.IntPtr) As Boolean
    <DllImport("user32.dll", SetLastError:=True)> _
    Private Function GetWindowThreadProcessId(ByVal hwnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function
    Public Function WindowToProcessId(ByVal hWnd As Long) As Long
        Dim ProcessID As Long
        GetWindowThreadProcessId(CType(hWnd, IntPtr), ProcessID)
        Return ProcessID
    End Function
    Private Function EnumWindowProc(ByVal hwnd As Integer, ByVal lParam As Integer) As Boolean
        ' 255 is also the nMaxCount passed below, so longer class names or titles come back
        ' truncated.
        Dim sb As New StringBuilder(255)
        Dim cb As New StringBuilder(255)
        Try
            GetClassName(hwnd, cb, 255)
            GetWindowText(hwnd, sb, 255)
            Dim isVisible As Boolean = IsWindowVisible(hwnd)
            ' For example: "Notepad//909//132456//909//Untitled//909//True//909//4812", split on
            ' "//909//" into five fields.
            windowList.Add(cb.ToString & "//909//" & CStr(hwnd) & "//909//" & sb.ToString & "//909//" & isVisible.ToString & "//909//" & WindowToProcessId(hwnd).ToString)
        Catch ex As Exception
            errMessage = ex.Message
            ' Returning False from the callback tells EnumWindows to stop visiting further
            ' windows.
            Return False
        End Try
        Return True
    End Function
    Public Function getWindowList(ByRef wList As ArrayList, Optional ByRef errorMessage As String = "") As Boolean
        windowList.Clear()
        Try
            Dim m As New MyDelegateCallBack(AddressOf EnumWindowProc)
            EnumWindows(m, 0)
        Catch ex As Exception
            errorMessage = errMessage
            Return False
        End Try
        ' Clears whatever list the caller passed in before its variable is redirected to the
        ' shared windowList.
        wList.Clear()
        wList = windowList
        Return True
    End Function
#End Region
End Module
