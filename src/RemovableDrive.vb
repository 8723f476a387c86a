''' <summary>
''' Ejects removable media by opening the volume behind a drive letter through its Win32 device path
''' and sending the storage eject control code.
''' </summary>
Public Class RemovableDrive

    Private Const INVALID_HANDLE_VALUE As Integer = -1



    Private Const OPEN_EXISTING As Integer = 3
    Private Const GENERIC_READ As Integer = &H80000000
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const IOCTL_STORAGE_EJECT_MEDIA As Integer = &H2D4808
    Private Const FILE_SHARE_READ As Integer = 1
    Private Const FILE_SHARE_WRITE As Integer = 2
    Private Const FILE_ATTRIBUTE_NORMAL As Integer = &H80

    Public Shared Function EjectDrive(ByVal driveletter As String) As Boolean
        ' Only the first character is kept, so E, E: and E:\ all become \\.\E:; an empty string
        ' makes Substring throw.
        driveletter = driveletter.Substring(0, 1)
        Dim DriveHandle As IntPtr
        Dim returned As Integer
        Dim drive As String = "\\.\" & driveletter
        If Not drive.EndsWith(":") Then drive &= ":"
        DriveHandle = CreateFile(drive, RemovableDrive.GENERIC_READ, RemovableDrive.FILE_SHARE_WRITE Or RemovableDrive.FILE_SHARE_READ, _
                                 IntPtr.Zero, RemovableDrive.OPEN_EXISTING, _
                                  RemovableDrive.FILE_ATTRIBUTE_NORMAL, IntPtr.Zero)
        If (DriveHandle = RemovableDrive.INVALID_HANDLE_VALUE) Then
            Return False
        End If
        ' The outcome of the eject request is not examined, so a True result means only that the
        ' volume could be opened.
        DeviceIoControl(DriveHandle, RemovableDrive.IOCTL_STORAGE_EJECT_MEDIA, _
              IntPtr.Zero, 0, IntPtr.Zero, 0, returned, IntPtr.Zero)
        CloseHandle(DriveHandle)
        Return True
    End Function

End Class
