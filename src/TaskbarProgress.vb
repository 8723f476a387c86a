' Shows progress and status on the application's taskbar button through the shell's ITaskbarList3
' COM interface. The COM object is created on first use by SetState or SetValue, and calls go
' through only when the OS version is 6.1 or later and creation succeeded; otherwise they do
' nothing. init with a window handle stores the main window for the overloads without a handle,
' and those skip while no handle is stored. The interface redeclares its inherited methods first
' because COM calls go by declaration order, and PreserveSig leaves failure codes unreported.
Partial Public Class TaskbarProgress

    Public Enum TaskbarStates
        NoProgress = 0
        Indeterminate = 1
        Normal = 2
        [Error] = 4
        Paused = 8
    End Enum

    <System.Runtime.InteropServices.ComImportAttribute()> _
    <System.Runtime.InteropServices.GuidAttribute("ea1afb91-9e28-4b86-90e9-9e9f8a5eefaf")> _
    <System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)> _
    Private Interface ITaskbarList3
        ' ITaskbarList
        <System.Runtime.InteropServices.PreserveSig()> _
        Sub HrInit()
        <System.Runtime.InteropServices.PreserveSig()> _
        Sub AddTab(ByVal hwnd As IntPtr)
        <System.Runtime.InteropServices.PreserveSig()> _
        Sub DeleteTab(ByVal hwnd As IntPtr)
        <System.Runtime.InteropServices.PreserveSig()> _
        Sub ActivateTab(ByVal hwnd As IntPtr)
        <System.Runtime.InteropServices.PreserveSig()> _
        Sub SetActiveAlt(ByVal hwnd As IntPtr)
        ' ITaskbarList2
        <System.Runtime.InteropServices.PreserveSig()> _
            Sub MarkFullscreenWindow(ByVal hwnd As IntPtr, ByVal fFullscreen As Boolean)
        ' ITaskbarList3
        <System.Runtime.InteropServices.PreserveSig()> _
            Sub SetProgressValue(ByVal hwnd As IntPtr, ByVal ullCompleted As UInt64, ByVal ullTotal As UInt64)
        <System.Runtime.InteropServices.PreserveSig()> _
            Sub SetProgressState(ByVal hwnd As IntPtr, ByVal state As TaskbarProgress.TaskbarStates)
    End Interface

    Private Shared _taskbarInstance As ITaskbarList3
    Private Shared taskbarSupported As Boolean = (Environment.OSVersion.Version >= New Version(6, 1))
    Private Shared myWindowHandle As IntPtr

    Public Shared Sub SetState(ByVal windowHandle As IntPtr, ByVal taskbarState As TaskbarStates)
        If _taskbarInstance Is Nothing Then init()
        If taskbarSupported Then _taskbarInstance.SetProgressState(windowHandle, taskbarState)
    End Sub

    Public Shared Sub SetValue(ByVal windowHandle As IntPtr, ByVal progressValue As Double, ByVal progressMax As Double)
        If _taskbarInstance Is Nothing Then init()
        If taskbarSupported Then _taskbarInstance.SetProgressValue(windowHandle, CType(progressValue, UInt64), CType(progressMax, UInt64))
    End Sub

    'Create the taskbar instance
    Public Shared Sub init()
        Try

            _taskbarInstance = DirectCast(New TaskbarInstance(), TaskbarProgress.ITaskbarList3)
        Catch ex As Exception
            taskbarSupported = False
        End Try
    End Sub

    'Set the Main window
    Public Shared Sub init(ByVal windowHandle As IntPtr)
        myWindowHandle = windowHandle
    End Sub

    Public Shared Sub SetValue(ByVal progressValue As Double, ByVal progressMax As Double)
        If myWindowHandle <> Nothing Then SetValue(myWindowHandle, progressValue, progressMax)
    End Sub

    Public Shared Sub SetState(ByVal taskbarState As TaskbarStates)
        If myWindowHandle <> Nothing Then SetState(myWindowHandle, taskbarState)
    End Sub

    'Reset the state
    Public Shared Sub SetStateReset()
        SetState(myWindowHandle, TaskbarStates.NoProgress)
    End Sub

    'Set Taskbar progress to error state
    Public Shared Sub SetStateError()
        SetState(myWindowHandle, TaskbarStates.Error)
    End Sub

    'Set Taskbar progress to marquee (intermediate) state
    Public Shared Sub SetStateMarquee()
        SetState(TaskbarStates.Indeterminate)
    End Sub

    'Set Taskbar progress to Pause state
    Public Shared Sub SetStatePause()
        SetState(TaskbarStates.Paused)
    End Sub

    'Set Taskbar progress to Normal state
    Public Shared Sub SetStateNormal()
        SetState(TaskbarStates.Normal)
    End Sub


End Class
