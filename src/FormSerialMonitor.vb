Public Class FormSerialMonitor

    ''' <summary>
    ''' One queued piece of log text and the colour it is shown in.
    ''' </summary>
    Private Structure monString
        Public color As Color
        Public text As String
    End Structure

    Dim m_monQueue As New Queue(Of monString)
    ''' <summary>
    ''' Sent text is blue and everything else is red. The text only appears when the timer drains
    ''' the queue, at most 33 ms later.
    ''' </summary>
    Public Sub Append(strText As String, Optional colorTx As Boolean = False)
        Dim mon As New monString

        mon.color = CType(IIf(colorTx, Color.Blue, Color.Red), Color)
        mon.text = strText

        m_monQueue.Enqueue(mon)

        TimerQueue.Enabled = 1
    End Sub

    Private Sub TextBoxMonitor_DoubleClick(sender As Object, e As EventArgs) Handles TextBoxMonitor.DoubleClick
        TextBoxMonitor.Text = ""
    End Sub

    Dim busyDequeue As Boolean
    ''' <summary>
    ''' Writes at most 50 entries per tick, so a long backlog is spread over several ticks. The
    ''' timer stops itself once the queue is empty.
    ''' </summary>
    Private Sub TimerQueue_Tick(sender As Object, e As EventArgs) Handles TimerQueue.Tick
        If m_monQueue.Count < 1 Then
            TimerQueue.Enabled = 0
            busyDequeue = False
            Exit Sub
        End If

        ' A tick that comes while the previous one is still writing is skipped.
        If busyDequeue = True Then
            Return
        End If

        busyDequeue = True

        Dim SB As New Text.StringBuilder
        Dim Mon As monString
        ' Queued entries are only ever blue or red, so the first entry always sets the selection
        ' colour.
        Dim color As Color = Color.White
        Dim count As Integer = 50

        Do
            Mon = m_monQueue.Dequeue
            ' Runs of the same colour are appended as one block, and the colour is set only when
            ' it changes.
            If Mon.color <> color Then
                If SB.Length > 0 Then
                    TextBoxMonitor.AppendText(SB.ToString)
                    SB.Length = 0
                End If
                color = Mon.color
                TextBoxMonitor.SelectionColor = color
            End If
            SB.Append(Mon.text)
            If m_monQueue.Count < 1 Then Exit Do
            count -= 1
        Loop While count >= 1

        If SB.Length > 0 Then
            TextBoxMonitor.AppendText(SB.ToString)
        End If

        TextBoxMonitor.ScrollToCaret()

        busyDequeue = False
    End Sub

    ''' <summary>
    ''' Stops the timer and drops pending text, so nothing is written while the form closes.
    ''' </summary>
    Private Sub FormSerialMonitor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        TimerQueue.Enabled = 0
        m_monQueue.Clear()
    End Sub

    Private Sub removeColorsExcept(col As Color)
        ' Redrawing is locked while the text is scanned one character at a time through the
        ' selection.
        cLockUpdate.LockWindow(TextBoxMonitor.Handle, True)
        Cursor.Current = Cursors.WaitCursor
        _removeColorsExcept(col)
        Cursor.Current = Cursors.Default
        cLockUpdate.LockWindow(TextBoxMonitor.Handle, False)
    End Sub

    ''' <summary>
    ''' Keeps only characters in colorRemain, plus every line feed whatever its colour, so lines
    ''' stay separated.
    ''' </summary>
    Private Sub _removeColorsExcept(colorRemain As Color)
        Dim SB As New Text.StringBuilder

        If TextBoxMonitor.TextLength < 1 Then
            Return
        End If

        With TextBoxMonitor
            Dim index As Integer

            For index = 0 To .TextLength - 1
                .SelectionStart = index
                .SelectionLength = 1

                If .SelectionLength > 0 AndAlso .SelectionColor = colorRemain Or
                    .SelectedText = vbLf Then
                    SB.Append(.SelectedText)
                End If
            Next
            .Clear()
            .SelectionColor = colorRemain
            .SelectedText = SB.ToString
        End With
    End Sub

    Private Sub TextBoxMonitor_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxMonitor.KeyDown
        Select Case e.KeyCode
            Case Keys.R
                ' Ctrl+Shift+R keeps only the sent (blue) text.
                If e.Control And e.Shift Then
                    removeColorsExcept(Color.Blue)
                End If
        End Select
    End Sub

End Class
