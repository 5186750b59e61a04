' Holds one top-level window's handle along with its class name, title and owning process id. It
' also carries app-side data: a password and a menu position. The handle is fixed at construction
' and is used by Show and Hide to call ShowWindow, while the other fields can be changed through
' their properties.
Option Explicit On
Option Strict On
Public Class Window
    Private CN, T As String
    Private Pd As String = ""
    Private HWND As Integer
    ''' <summary>
    ''' Starts at -1 until MenuPosition is set.
    ''' </summary>
    Private Index As Integer = -1
    Private OPID As Integer
    'classname,int handle,string title,int owningprocid
#Region " API "
    Public Declare Function ShowWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
#End Region
    Public Sub New(ByVal ClassName As String, ByVal Handle As Integer, ByVal Title As String, ByVal OwningProcessID As Integer)
        CN = ClassName : HWND = Handle : T = Title : OPID = OwningProcessID
    End Sub
    ''' <summary>
    ''' Auto-implemented and independent of the real window; Show and Hide do not update it.
    ''' </summary>
    Public Property Visible As Boolean
    Public Property ClassName As String
        Get
            Return CN
        End Get
        Set(ByVal value As String)
            CN = value
        End Set
    End Property
    Public Property OwningProcessID As Integer
        Get
            Return OPID
        End Get
        Set(ByVal value As Integer)
            OPID = value
        End Set
    End Property
    Public Function Show() As Boolean
        Try
            ' Command 3 is SW_MAXIMIZE, so the window reappears maximized. ShowWindow's result
            ' says whether the window was visible before, not whether the call succeeded.
            Return ShowWindow(CType(HWND, IntPtr), 3)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function Hide() As Boolean
        Try
            ' Command 0 is SW_HIDE; as with Show, True means the window was visible beforehand.
            Return ShowWindow(CType(HWND, IntPtr), 0)
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Property Password As String
        Get
            Return Pd
        End Get
        Set(ByVal value As String)
            Pd = value
        End Set
    End Property
    Public Property Title As String
        Get
            Return T
        End Get
        Set(ByVal value As String)
            T = value
        End Set
    End Property
    ''' <summary>
    ''' Exposed only as the decimal text of the handle; the integer is used internally for
    ''' ShowWindow.
    ''' </summary>
    Public ReadOnly Property Handle As String
        Get
            Return CStr(HWND)
        End Get
    End Property
    Public Property MenuPosition As Integer
        Get
            Return Index
        End Get
        Set(ByVal value As Integer)
            Index = value
        End Set
    End Property
End Class
