' Holds small shared helpers: converting received bytes to a display string, a "not connected"
' message box that ignores a second call while it is open, and the interface that parameter-bound
' controls implement.
#Region "Option Statements"

#End Region

#Region "Imports"

Imports Selverix.modUtl

#End Region

Module modTodo

    Private alreadyShowing As Boolean

    Public Function rxBytesToString(byteArray() As Byte) As String

        'show message with bitwise error status
        rxBytesToString = byteArrayToString(byteArray, 0, True)

    End Function

    Public Sub msgBoxNotConnected()
        If alreadyShowing Then
            Exit Sub
        End If
        alreadyShowing = True
        MsgBox("not connected", MsgBoxStyle.Exclamation)
        alreadyShowing = False
    End Sub

#Region "Interface"

    Public Interface IParameterControl
        Property Parameter() As CParameter
        Property Key() As String
        Sub updateFromParameter()
    End Interface

#End Region


End Module
