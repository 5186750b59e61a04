''' <summary>
''' Finds the parent process id of a given process. It takes a Toolhelp snapshot of all processes
''' and walks the entries with Process32First and Process32Next until one has the same id. The
''' private structure, flag enum and kernel32 imports are used only by that walk. The result is
''' Nothing when the snapshot cannot be created or no entry matches. When the snapshot was created,
''' its handle is closed after the walk whether or not a match was found.
''' </summary>
Public Module ProcessExtension
    Private Structure PROCESSENTRY32
        Dim dwSize As UInteger
        Dim cntUsage As UInteger
        Dim th32ProcessID As UInteger
        Dim th32DefaultHeapID As IntPtr
        Dim th32ModuleID As UInteger
        Dim cntThreads As UInteger
        Dim th32ParentProcessID As UInteger
        Dim pcPriClassBase As Integer
        Dim dwFlags As UInteger
        ''' <summary>
        ''' The executable name is stored inline as 260 characters (MAX_PATH), so marshalling needs
        ''' the fixed size to lay out the native structure correctly.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> _
        <VBFixedString(260)> _
        Dim szExeFile As String
    End Structure
    <Flags()> _
    Private Enum SnapshotFlags As Integer
        HeapList = &H1
        Process = &H2
        Thread = &H4
        [Module] = &H8
        Module32 = &H10
        Inherit = &H80000000
        All = &H1F
    End Enum
    <System.Runtime.InteropServices.DllImportAttribute("kernel32.dll", _
    EntryPoint:="CreateToolhelp32Snapshot", SetLastError:=True)> _
    Private Function CreateToolhelp32Snapshot(ByVal dwFlags As SnapshotFlags, ByVal th32ProcessID As UInteger) As IntPtr
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("kernel32.dll", _
            EntryPoint:="Process32First")> _
    Private Function Process32First(ByVal hSnapshot As IntPtr, ByRef lppe As PROCESSENTRY32) As Boolean
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("kernel32.dll", _
            EntryPoint:="Process32Next")> _
    Private Function Process32Next(ByVal hSnapshot As IntPtr, ByRef lppe As PROCESSENTRY32) As Boolean
    End Function
    <System.Runtime.InteropServices.DllImportAttribute("kernel32.dll", _
            EntryPoint:="CloseHandle", SetLastError:=True)> _
    Private Function CloseHandle(ByVal hObject As IntPtr) As Boolean
    End Function
    Public Function GetParentProcessID(ByVal process As System.Diagnostics.Process) As UInteger?
        If process Is Nothing Then
            Throw New NullReferenceException
        End If

        Dim ppid As UInteger? = Nothing
        ' With only the Process flag, the snapshot covers every process and the process id
        ' argument of 0 is ignored.
        Dim processes As IntPtr = CreateToolhelp32Snapshot(SnapshotFlags.Process, 0UI)

        If processes <> IntPtr.Zero Then
            Dim info As New PROCESSENTRY32
            ' The native API requires dwSize to hold the structure size before Process32First,
            ' otherwise the call fails and the loop never runs.
            info.dwSize = CType(System.Runtime.InteropServices.Marshal.SizeOf(GetType(PROCESSENTRY32)), UInteger)
            Dim next_process As Boolean = Process32First(processes, info)

            ' Ends at the first matching id or when Process32Next returns False past the last
            ' entry. For example, an entry with id 1234 and parent 500 yields 500 for process
            ' 1234.
            Do While next_process = True
                If process.Id = info.th32ProcessID Then
                    ppid = info.th32ParentProcessID
                    Exit Do
                End If
                next_process = Process32Next(processes, info)
            Loop
            CloseHandle(processes)
        End If

        Return ppid
    End Function
End Module
