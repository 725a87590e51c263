' Keeps one running copy per executable name through a named mutex. When a second copy starts, it
' brings the first copy's main window forward instead of running the form.
' IsAnotherInstanceRunning keeps the mutex in a shared field, so the name stays open while the
' process runs. Run that check once per process: a second call opens the same name, gets
' createdNew False and reports another instance.
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading

Public NotInheritable Class SingleInstanceGuard

    Private Shared instanceMutex As Mutex

    <DllImport("user32.dll", EntryPoint:="ShowWindow")>
    Private Shared Function ShowWindow(hWnd As IntPtr, nCmdShow As Integer) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="SetForegroundWindow")>
    Private Shared Function SetForegroundWindow(hWnd As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="IsIconic")>
    Private Shared Function IsIconic(hWnd As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Matches other processes by name and full exe path, skipping any without a main window or
    ''' whose module can't be read.
    ''' Returns Zero when none matches.
    ''' </summary>
    Friend Shared Function FindExistingWindowHandle() As IntPtr
        Dim proc, current As Process
        Dim handle As IntPtr = IntPtr.Zero

        current = Process.GetCurrentProcess()

        For Each proc In Process.GetProcessesByName(current.ProcessName)
            Try
                If proc.Id <> current.Id AndAlso proc.MainModule.FileName = current.MainModule.FileName AndAlso proc.MainWindowHandle <> IntPtr.Zero Then
                    handle = proc.MainWindowHandle
                    Exit For
                End If
            Catch ex As System.ComponentModel.Win32Exception
                ' Another user's or another bitness's process: its module can't be read, so it isn't this copy.
            End Try
        Next

        Return handle
    End Function

    Friend Shared Sub ActivateExistingInstance()
        Dim hWnd As IntPtr = FindExistingWindowHandle()

        If hWnd <> IntPtr.Zero Then
            ' Only a minimized window gets ShowWindow before being brought to the foreground.
            If IsIconic(hWnd) <> 0 Then
                ShowWindow(hWnd, 9)
            End If

            SetForegroundWindow(hWnd)
        End If
    End Sub

    Private Shared Function IsAnotherInstanceRunning() As Boolean
        ' Only the file name goes into the mutex name, so same-named copies in different folders
        ' block each other. FindExistingWindowHandle, though, activates only a copy with the same
        ' full path.
        Dim exeName As String = New FileInfo(Assembly.GetExecutingAssembly().Location).Name
        Dim createdNew As Boolean = False

        instanceMutex = New Mutex(True, ResourceStrings.dy(2005386672) & exeName, createdNew)

        If createdNew Then
            ' Ownership is released at once; only the open named handle matters to later launches.
            instanceMutex.ReleaseMutex()
        End If

        Return Not createdNew
    End Function

    Public Shared Function RunWithForm(mainForm As Form) As Boolean
        Dim started As Boolean

        If IsAnotherInstanceRunning() Then
            ActivateExistingInstance()
            started = False
        Else
            ' Blocks until the main form closes, so True comes back only afterwards.
            Application.Run(mainForm)
            started = True
        End If

        Return started
    End Function

    Public Shared Function IsFirstInstance() As Boolean
        Dim first As Boolean

        If IsAnotherInstanceRunning() Then
            first = False
        Else
            first = True
        End If

        Return first
    End Function

End Class
