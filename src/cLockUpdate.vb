Imports System.Runtime.InteropServices
''' <summary>
''' Provides facility to pause the drawing functionality of a window.
''' This is used to hold back drawing while a time consuming process
''' is being performed, and then releases it once the drawing functionality
''' is to continue.
''' </summary>
Public Class cLockUpdate

#Region "Private constants"

    ''' <summary>
    ''' Win32 flag values, OR-ed together for RedrawWindow below.
    ''' </summary>
    Private Const RDW_INVALIDATE As Integer = &H1
    Private Const WM_SETREDRAW As Integer = &HB
    Private Const RDW_ALLCHILDREN As Integer = &H80
    Private Const RDW_UPDATENOW As Integer = &H100
    Private Const RDW_ERASE As Integer = &H4

#End Region

#Region "WIN32 GDI Type Declaration"
    ' Define WIN32 API Type RECT..
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

#End Region

#Region "API Function Declarations"




#End Region

#Region "Public methods"

    ''' <summary>
    ''' Prevents the Drawing of the passed control and all its child controls.
    ''' </summary>
    ''' <param name="hWnd">Handle to the control for which to prevent drawing</param>
    ''' <param name="wLock">Set to true to exclude drawing, and false otherwise</param>
    Public Shared Sub LockWindow(ByVal hWnd As IntPtr, ByVal wLock As Boolean)

        ' A rectangular structure.
        Dim rcClient As New RECT

        ' Set the paint to false
        If wLock Then
            ' A zero wParam turns painting off for this window until WM_SETREDRAW is sent
            ' again with a nonzero value, so every lock needs a matching unlock.
            SendMessage(hWnd, WM_SETREDRAW, New IntPtr(0), New IntPtr(0))
        Else
            ' Enable paint and redraw all the control
            SendMessage(hWnd, WM_SETREDRAW, New IntPtr(-1), New IntPtr(0))
            GetClientRect(hWnd, rcClient)
            ' Erases and invalidates the whole client area including child windows, and paints
            ' at once instead of waiting for a later WM_PAINT.
            RedrawWindow(hWnd, rcClient, New IntPtr(0), RDW_ERASE Or RDW_INVALIDATE Or RDW_ALLCHILDREN Or RDW_UPDATENOW)
        End If

    End Sub

#End Region

End Class
