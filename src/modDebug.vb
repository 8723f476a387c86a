''' <summary>
''' Provides tracing calls that do nothing: the enable checks always report False, and show, clear
''' and traceX have no effect.
''' </summary>
Module modDebug

    Public Function traceEnabled() As Boolean
        traceEnabled = False
    End Function

    ''' <summary>
    ''' The enable argument is ignored, so callers never see tracing turned on.
    ''' </summary>
    Public Function traceSetEnable(ByVal enable As Boolean) As Boolean
        traceSetEnable = False
    End Function

    Public Sub traceShow()
    End Sub

    Public Sub traceClear()
    End Sub

    Public Sub traceX(ByVal number As Integer)
    End Sub

    Public Sub traceX(ByVal text As String)
    End Sub
End Module
