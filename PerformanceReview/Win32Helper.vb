''' <summary>
''' Finds another running copy of the program and brings a window forward, in managed code only (under
''' Mono there is no user32). Control.FromHandle reaches only this process's windows: for another
''' process's window (whose handle Mono reports as zero, so the caller skips these) nothing happens.
''' </summary>
Public NotInheritable Class Win32Helper

    ''' <summary>
    ''' Another process running the program named processName, not counting this one; Nothing if none.
    ''' Under Mono another copy is a "mono" process whose command line names processName.exe.
    ''' </summary>
    Public Shared Function GetRunningInstance(ByVal processName As String) As Process
        Dim currentId As Integer = Process.GetCurrentProcess().Id
        For Each p As Process In Process.GetProcesses()
            If p.Id <> currentId AndAlso (String.Equals(p.ProcessName, processName, StringComparison.OrdinalIgnoreCase) OrElse
                                          (p.ProcessName.StartsWith("mono") AndAlso CommandLineRuns(p.Id, processName))) Then Return p
        Next
        Return Nothing
    End Function

    Private Shared Function CommandLineRuns(ByVal pid As Integer, ByVal processName As String) As Boolean
        Try
            Return IO.File.ReadAllText("/proc/" & pid & "/cmdline").Split(ChrW(0)).Any(
                Function(arg) arg.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) AndAlso
                              String.Equals(IO.Path.GetFileNameWithoutExtension(arg), processName, StringComparison.OrdinalIgnoreCase))
        Catch ex As Exception
            Return False    ' no /proc, or the process has ended
        End Try
    End Function

    ''' <summary>Shows the form whose handle is hWnd; nCmdShow 9 (SW_RESTORE) also restores it if minimised.</summary>
    Public Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
        Dim f As Form = TryCast(Control.FromHandle(hWnd), Form)
        If f Is Nothing Then Return False
        If nCmdShow = 9 AndAlso f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
        f.Show()
        Return True
    End Function

    ''' <summary>Activates the form whose handle is hWnd.</summary>
    Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim f As Form = TryCast(Control.FromHandle(hWnd), Form)
        If f Is Nothing Then Return False
        f.Activate()
        Return True
    End Function
End Class
