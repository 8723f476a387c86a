''' <summary>
''' Blocks every typed character except the digits 0–9, Backspace (8) and Tab (9) by marking the key
''' press as handled.
''' </summary>
Public Class CControls

    Public Shared Sub keyPress_allowDecimals(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim keyCode As Integer = Asc(e.KeyChar)
        If (keyCode < &H30) OrElse (keyCode > &H39) Then
            If (keyCode <> 8) AndAlso (keyCode <> 9) Then
                e.Handled = True
            End If
        End If
    End Sub


End Class
