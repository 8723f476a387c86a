' Holds a command name with its arguments, renders them as bracketed, pipe-separated text such as
' [CSV|a|b], and passes them to sendCommand. SendCommands sends a list in order, updating
' myProgress with the count of finished steps.
Imports System.Text
Public Class CGesCommand

    Private m_command As String
    Private m_args As String()
    Public Sub New(ByVal strCommand As String, ByVal ParamArray args() As String)
        m_command = strCommand
        m_args = args
    End Sub

    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder
        sb.Append("[")
        sb.Append(m_command)
        For Each arg As String In m_args
            sb.Append("|" & arg)
        Next
        sb.Append("]")
        Return sb.ToString
    End Function
    Friend Function Send() As enumCommandResult
        Return sendCommand(m_command, m_args)
    End Function

    Friend Shared Function SendCommands(gesCommands As List(Of CGesCommand)) As enumCommandResult
        Dim cmdResult As enumCommandResult
        Dim step_number As Integer = 0
        For Each gesCommand As CGesCommand In gesCommands
            cmdResult = gesCommand.Send()
            ' A negative result stops the batch so later commands are not sent; an empty list
            ' sends nothing and returns the enum's zero default.
            If cmdResult < 0 Then
                Return cmdResult
            End If
            step_number += 1
            myProgress.Update(step_number)
        Next
        Return cmdResult
    End Function
End Class
