' Mirrors a remote reader's 320x240 screen into a picture box and forwards key codes to it. While
' the timer runs and the connection is up, each tick sends queued keys, requests the screen with
' XGSCREEN, decodes the received rows into the bitmap, then sends any keys again. Keys arriving
' while the timer is enabled are queued and sent only from the tick. Each repaint or clear raises
' DisplayUpdated with the current image.
Imports System.Windows.Forms.SystemInformation
Imports System.Drawing

Public Class FormRemoteControl

#Region "Private Member Variables"
    ''' <summary>
    ''' Bound to the shared broadcaster so this form's BroadcastReceived handler runs for its
    ''' messages.
    ''' </summary>
    Private WithEvents broadCastReceiver As CBroadCaster = modGlobal.myBroadCaster
    ''' <summary>
    ''' Key codes queued by sendkey while Timer1 is enabled, drained in FIFO order by
    ''' sendQueuedKeyCodes.
    ''' </summary>
    Private keyQueue As New Queue(Of Integer)
    ''' <summary>
    ''' Last seen connection state; each tick compares it with the live state so icons refresh only
    ''' on a change.
    ''' </summary>
    Private bConnectionState As Boolean
#End Region

#Region "Constants"
    ''' <summary>
    ''' Bitmap size; paintRow drops any pixel whose row or column falls outside it.
    ''' </summary>
    Const GDISPW As Integer = 320
    Const GDISPH As Integer = 240
#End Region

#Region "Public Event Registry"
    'Create an EventHandler delegate type
    Public Delegate Sub DisplayUpdatedEventHandler(ByVal newImage As Image)
    'based on the EventHandler delegate type, create an event object
    Public Event DisplayUpdated As DisplayUpdatedEventHandler
#End Region

    Public Function getPictureBox_display() As PictureBox
        Return PictureBox_display
    End Function

    Private Function send_getScreen() As Integer
        Return sendCommand2("XGSCREEN")
    End Function

    Public Delegate Sub SetPixelFunc(ByVal x As Integer, ByVal y As Integer, ByVal color As color)
    ''' <summary>
    ''' The first field is the row number; each hex field is an RGB565 color placed at the next
    ''' column, and "*n" repeats the last color n times. Example: "5|F800|*2" paints (248,0,0) at
    ''' columns 0, 1 and 2 of row 5. r, g and b start at 0, so a leading "*n" paints black.
    ''' </summary>
    Public Sub paintRow(ByVal SetPixel As SetPixelFunc, ByVal sHexPixel As String)
        Dim cTemp As Char
        Dim dblHexValue As Integer
        Dim intRow As Integer, intCol As Integer
        Dim uFollowers As Integer
        Dim intLoop As Integer
        Dim r As Integer, g As Integer, b As Integer

        ' stream data sample: XGTAB|F800|001F|FFFF|FFE0|*2|07E0||*4|
        '                        0    1    2    3    4   5   6   7
        sHexPixel = sHexPixel.Replace("[", "")
        sHexPixel = sHexPixel.Replace("]", "")
        sHexPixel = sHexPixel.Replace(vbCr, "")
        sHexPixel = sHexPixel.Replace(vbLf, "")
        ' Brackets and line breaks are removed first so they do not end up inside the split
        ' fields.
        Dim arPixels() As String = Split(sHexPixel, "|")
        intRow = Val(arPixels(0))
        intCol = 0
        For intLoop = 1 To UBound(arPixels)
            ' Empty fields, such as the one between "||", are skipped and do not advance the
            ' column.
            If arPixels(intLoop).Length = 0 Then Continue For
            cTemp = arPixels(intLoop)(0)
            Select Case cTemp
                Case "*"
                    uFollowers = Val(Mid(arPixels(intLoop), 2))  ' number of times to add the same color
                    Do While uFollowers
                        If intRow < GDISPH And intCol < GDISPW Then
                            SetPixel.Invoke(intCol, intRow, System.Drawing.Color.FromArgb(r, g, b))
                            intCol = intCol + 1
                        End If
                        uFollowers = uFollowers - 1
                    Loop
                Case Else
                    ' Expands RGB565 to 8-bit channels by shifting; for example, 07E0 gives g = 63
                    ' << 2 = 252, with r = b = 0.
                    dblHexValue = Val("&h" & arPixels(intLoop))
                    b = dblHexValue And &H1F          ' blue
                    b = b << 3
                    g = (dblHexValue >> 5) And &H3F   ' green
                    g = g << 2
                    r = (dblHexValue >> 11) And &H1F  ' red
                    r = r << 3
                    If intRow < GDISPH And intCol < GDISPW Then
                        SetPixel.Invoke(intCol, intRow, System.Drawing.Color.FromArgb(r, g, b))
                        intCol = intCol + 1
                    End If
            End Select
        Next
    End Sub

    Private Sub paintDisplay()
        Dim cRow As Integer

        ' Pixels are written through the locked bitmap, and UnlockBits must run before the image
        ' is raised to listeners.
        Dim abc As New LockBitmap(PictureBox_display.Image)
        abc.LockBits()

        ' stream data sample: CSTR|1| [xCSTR|1|38 33 31 7c 31 |CF00|001F|FFFF|FFE0|*2|07E0||*4|

        ' Note: colors are arranged as "F800"=blue, "001F"=red. but this zebra reader shows "F800"=red, "001F"=blue
        Dim maxrows As Integer = myRxMachine.Count - 2
        For cRow = 1 To maxrows
            paintRow(AddressOf abc.SetPixel, myRxMachine.Item(cRow))
        Next

        abc.UnlockBits()
        updateReaderDisplays()
    End Sub

    Public Sub clearDisplay()
        ' Replaces the image with a blank bitmap of the display size and notifies listeners.
        PictureBox_display.Image = New Bitmap(GDISPW, GDISPH)
        updateReaderDisplays()
    End Sub

    Private Sub updateReaderDisplays()
        RaiseEvent DisplayUpdated(PictureBox_display.Image)
    End Sub

    Private Sub sendQueuedKeyCodes()
        ' Once remote control is cancelled, queued keys stay in the queue.
        If bCancelRemoteControl Then Exit Sub
        Do While keyQueue.Count > 0
            key_send(keyQueue.Dequeue)
        Loop
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Static flag that survives between ticks; it makes a tick return at once while an earlier
        ' one is still running.
        Static w As Boolean = False
        Dim startTime As Integer
        Dim result As Integer
        Dim ticks As Integer

        If bCancelRemoteControl Then
            Me.Timer1.Enabled = False
            Exit Sub
        End If

        If myConnection.Connected <> bConnectionState Then
            updateReaderFormIcons()
            bConnectionState = myConnection.Connected()
        End If

        If Not myConnection.Connected Then
            Exit Sub
        End If

        ' prevent Tick events before an earlier one has complete.  It probably won't occur, but just in case.
        If w Then
            Exit Sub
        End If

        w = True

        sendQueuedKeyCodes()

        startTime = Environment.TickCount
        result = send_getScreen()
        ticks = Environment.TickCount - startTime

        If result >= 0 Then
            startTime = Environment.TickCount
            paintDisplay()
            ticks = Environment.TickCount - startTime
        End If

        ' Sends any keys queued while the fetch and paint were running.
        sendQueuedKeyCodes()

        w = False
    End Sub

    Private Sub FormRemoteControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox_display.Image = New Bitmap(GDISPW, GDISPH)
        ' Polling starts as soon as the form loads, so keys from then on are queued rather than
        ' sent directly.
        Timer1.Enabled = True
    End Sub

    Private Sub FormRemoteControl_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Timer1.Enabled = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim startTime As Integer
        Dim result As enumCommandResult
        Dim ticks As Integer

        startTime = Environment.TickCount
        ' Performs one screen fetch and paint on demand, without the tick's connection check or
        ' key flushing.
        result = sendCommand2("XGSCREEN")
        ticks = Environment.TickCount - startTime

        startTime = Environment.TickCount
        If result >= 0 Then
            paintDisplay()
        End If

        ticks = Environment.TickCount - startTime

    End Sub


    ''' <summary>
    ''' Returns result_PortError without sending when the key code is zero or there is no
    ''' connection; otherwise returns the result of XSKEY with the decimal key code.
    ''' </summary>
    Private Function key_send(ByVal keyCode As Integer)
        Dim result As enumCommandResult = enumCommandResult.result_PortError
        If keyCode <> 0 And myConnection.Connected Then
            result = sendCommand2("XSKEY", keyCode.ToString)
        End If

        Return result
    End Function

    Private Sub sendkey(ByVal keyCode As Integer)
        If keyCode <> 0 And myConnection.Connected Then
            ' Note:  toolstripkeyreceived also accessses timer.enabled from Istxxxx functions.
            If Timer1.Enabled Then
                keyQueue.Enqueue(keyCode)
            Else  ' send key now
                key_send(keyCode)
            End If
        End If

    End Sub

    Private Sub FormRemoteControl_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The form hides itself on first show; its image reaches other code through DisplayUpdated
        ' and getPictureBox_display.
        Me.Visible = False
        bConnectionState = myConnection.Connected
    End Sub

    Public Sub sendKeyCode(ByVal keyCode As Integer)
        sendkey(keyCode)
    End Sub

    ''' <summary>
    ''' Only the reader-version message is acted on, by refreshing the reader icons.
    ''' </summary>
    Private Sub broadCastReceiver_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadCastReceiver.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.MSG_READER_VERSION_RECEIVED
                updateReaderFormIcons()
        End Select
    End Sub

End Class
