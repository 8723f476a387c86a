Module modAnimateWindow

    ''' <summary>
    ''' Flag values for the Win32 AnimateWindow call. Combine them with Or.
    ''' </summary>
    Public Const AW_ACTIVATE = &H20000
    Public Const AW_BLEND = &H80000
    Public Const AW_CENTER = &H10
    Public Const AW_HIDE = &H10000
    Public Const AW_HOR_POSITIVE = &H1
    Public Const AW_HOR_NEGATIVE = &H2
    Public Const AW_SLIDE = &H40000
    Public Const AW_VER_POSITIVE = &H4
    Public Const AW_VER_NEGATIVE = &H8

    Sub window_fade_in(hWnd As Integer, Optional dwTime As Integer = 200)
        ' .. $hWnd is window Handle, This is expected to be the current forms handled 
        AnimateWindow(hWnd, dwTime, AW_BLEND)
    End Sub

    ''' <summary>
    ''' AW_BLEND together with AW_HIDE fades the window out and leaves it hidden.
    ''' </summary>
    Sub window_fade_out(hWnd As Integer, Optional dwTime As Integer = 200)
        ' .. $hWnd is window Handle, This is expected to be the current forms handled 
        AnimateWindow(hWnd, dwTime, AW_BLEND Or AW_HIDE)
    End Sub

End Module
