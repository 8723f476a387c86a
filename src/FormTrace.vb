''' <summary>
''' A trace window that shows timestamped text lines in a list box. Trace only queues a line stamped
''' to the millisecond and enables Timer1. On each tick, all queued lines are moved into the list,
''' which avoids redrawing the list on every single Trace call. When auto-scroll is checked, the
''' newest line is selected so it stays in view. The user can clear the list with F7 or a button.
''' The list can be copied with Ctrl+C, with a double-click, or with the copy button, which is the
''' only path that uses the local copy routine.
''' </summary>
Public Class FormTrace

    ''' <summary>
    ''' Holds lines added by Trace that are not yet shown, until the next timer tick.
    ''' </summary>
    Private m_messageQueue As New Queue(Of String)

    Public Sub Clear()
        ListBoxTrace.Items.Clear()
    End Sub

    Public Sub Trace(ByVal text As String)
        'anti flickering
        m_messageQueue.Enqueue(String.Format("{0}: {1}", Now.ToString("HH:mm:ss.fff"), text))

        Timer1.Enabled = True
    End Sub

    Private Sub ListBoxTrace_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxTrace.DoubleClick
        lb_copyToClipBoard(ListBoxTrace)


    End Sub

    Private Sub ListBoxTrace_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBoxTrace.KeyDown
        ' F7 clears the list, and C copies it only while Control is held.
        Select Case e.KeyCode
            Case Keys.F7
                Me.Clear()
            Case Keys.C
                If (e.Control) Then
                    lb_copyToClipBoard(ListBoxTrace)
                End If

        End Select
    End Sub

    Private Sub ButtonClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        Me.Clear()
    End Sub

    Private Sub copy()
        Dim sb As New System.Text.StringBuilder
        For Each t As String In ListBoxTrace.Items
            sb.AppendLine(t)
        Next
        ' Joins all list items, one per line, and replaces the clipboard contents with them.
        System.Windows.Forms.Clipboard.Clear()
        System.Windows.Forms.Clipboard.SetText(sb.ToString)
    End Sub

    Private Sub ButtonCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        Try
            copy()
        Catch ex As Exception
            ' Clipboard errors are shown to the user in a message box instead of propagating.
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim i As Integer
        While m_messageQueue.Count > 0
            With Me.ListBoxTrace
                ' Add returns the index of the new item, and selecting that index scrolls it into
                ' view.
                i = .Items.Add(m_messageQueue.Dequeue)
                If Me.CheckBoxAutoScroll.Checked Then
                    .SelectedIndex = i
                End If
            End With
        End While
    End Sub

    Private Sub ListBoxTrace_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxTrace.SelectedIndexChanged

    End Sub
End Class
