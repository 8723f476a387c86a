Partial Public Class TaskbarProgress
    ''' <summary>
    ''' The Windows taskbar object (CLSID_TaskbarList) that init casts to ITaskbarList3.
    ''' </summary>
    <System.Runtime.InteropServices.ComImport()>
    <System.Runtime.InteropServices.Guid("56FDF344-FD6D-11d0-958A-006097C9A090")>
    <System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)>
    Private Class TaskbarInstance
    End Class
End Class
