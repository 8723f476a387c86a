' The reader stand-in's 320x240 screen (XGSCREEN) and keys (XSKEY): a plain menu drawn from its state, not the firmware's screens.

Partial Public Class ReaderState
    Public Const ScreenWidth As Integer = 320
    Public Const ScreenHeight As Integer = 240
    ''' <summary>Bytes of row data sent per XGSCREEN at most: the program reads about 25 kB/s and allows 2 s.</summary>
    Public ScreenBudget As Integer = 6000

    Private Shared ReadOnly MenuItems As String() = {"Read tag", "Data", "Tasks", "Link list", "Info"}
    Public View As String = "Main"
    Public Cursor As Integer
    Public Input As String = ""
    Public LastKey As Integer
    Public LastRead As MemoryRead

    Private Const Black As UShort = 0, White As UShort = &HFFFF, Blue As UShort = &H1F, Grey As UShort = &HC618
    Private ReadOnly pixels(ScreenHeight - 1, ScreenWidth - 1) As UShort
    Private ReadOnly lastSent(ScreenHeight - 1) As String
    Private refreshRow As Integer

    ''' <summary>5x7 glyphs: the character, then 7 rows of 5 bits in hex (bit 4 is the left column).</summary>
    Private Shared ReadOnly Font As Dictionary(Of Char, Byte()) = BuildFont(
        "A0E11111F111111 B1E11111E11111E C0E11101010110E D1E11111111111E E1F10101E10101F F1F10101E101010 " &
        "G0E11101711110F H1111111F111111 I0E04040404040E J0702020202120C K11121418141211 L1010101010101F " &
        "M111B1515111111 N11111915131111 O0E11111111110E P1E11111E101010 Q0E11111115120D R1E11111E141211 " &
        "S0F10100E01011E T1F040404040404 U1111111111110E V11111111110A04 W1111111515150A X11110A040A1111 " &
        "Y1111110A040404 Z1F01020408101F 00E11131519110E 1040C040404040E 20E11010204081F 31F02040201110E " &
        "402060A121F0202 51F101E0101110E 60608101E11110E 71F010204080808 80E11110E11110E 90E11110F01020C " &
        ":000C0C000C0C00 .00000000000C0C -0000001F000000 /00010204081000 >08040201020408 <02040810080402 " &
        "#0A0A1F0A1F0A0A *0004150E150400 (02040808080402 )08040202020408 +0004041F040400 ,000000000C0408 " &
        "=00001F001F0000 ?0E110102040004 _0000000000001F !04040404040004")

    Private Shared Function BuildFont(spec As String) As Dictionary(Of Char, Byte())
        Dim d As New Dictionary(Of Char, Byte())
        d(" "c) = New Byte(6) {}
        For Each e In spec.Split(" "c)
            d(e(0)) = Enumerable.Range(0, 7).Select(Function(r) Convert.ToByte(e.Substring(1 + 2 * r, 2), 16)).ToArray()
        Next
        Return d
    End Function

    ''' <summary>Starts a new screen session (new client): every row counts as not yet sent.</summary>
    Public Sub ResetScreenSession()
        SyncLock Me
            Array.Clear(lastSent, 0, lastSent.Length)
        End SyncLock
    End Sub

    ''' <summary>
    ''' XSKEY: 38/40 move the cursor, 13 or 2 opens the item (in "Read tag" it reads a tag), 131, 37
    ''' or 1 go back (1 first deletes typed input), digits, letters, space, * (164) and # (165) are typed.
    ''' </summary>
    Public Sub PressKey(k As Integer)
        LastKey = k
        Select Case k
            Case 38 : If View = "Main" Then Cursor = (Cursor + MenuItems.Length - 1) Mod MenuItems.Length
            Case 40 : If View = "Main" Then Cursor = (Cursor + 1) Mod MenuItems.Length
            Case 13, 2
                If View = "Main" Then
                    View = MenuItems(Cursor)
                ElseIf View = "Read tag" Then
                    ReadTag()
                End If
            Case 131, 37 : View = "Main"
            Case 1
                If Input <> "" Then Input = Input.Substring(0, Input.Length - 1) Else View = "Main"
            Case 164 : Input &= "*"
            Case 165 : Input &= "#"
            Case 32, 48 To 57, 65 To 90, 97 To 122 : Input &= ChrW(k)
        End Select
        If Input.Length > 20 Then Input = Input.Substring(Input.Length - 20)
    End Sub

    ''' <summary>A read stamped with the reader clock into the last group: the link list's tags in turn, else a new EID.</summary>
    Private Sub ReadTag()
        Dim count = AllReads().Count
        Dim eid = If(LinkList.Count > 0, LinkList(count Mod LinkList.Count).Eid, "1000000982000" & (123457000 + NextSeq).ToString("D9"))
        Dim g = If(Groups.Count > 0, Groups(Groups.Count - 1), AddGroup("Group 1", Clock()))
        LastRead = AddRead(g, Clock(), eid)
    End Sub

    ''' <summary>The text lines of the current view (what the body of the screen shows).</summary>
    Public Function ScreenLines() As List(Of String)
        Dim lines As New List(Of String)
        Select Case View
            Case "Main"
                lines.Add(String.Format("Reads {0}  Groups {1}", AllReads().Count, Groups.Count))
                For i = 0 To MenuItems.Length - 1
                    lines.Add(If(i = Cursor, "> ", "  ") & MenuItems(i))
                Next
                If Input <> "" Then lines.Add("Input " & Input)
            Case "Read tag"
                lines.Add("Read tag  (OK: read)")
                If LastRead IsNot Nothing Then
                    Dim link = FindLink(LastRead.Eid)
                    lines.Add(FormatEid(LastRead.Eid, 3))
                    lines.Add("VID " & If(link Is Nothing, "-", link.Vid))
                    If link IsNot Nothing AndAlso Alerts.ContainsKey(link.AlertId) Then lines.Add("! " & Alerts(link.AlertId))
                    lines.Add(LastRead.Stamp.ToString("dd.MM.yy HH:mm:ss"))
                End If
            Case "Data"
                For Each g In Groups.Take(7)
                    lines.Add(String.Format("{0} ({1})", g.Name, g.Reads.Count))
                Next
                lines.Add("Total " & AllReads().Count)
            Case "Tasks"
                For t = 0 To 24
                    If Tasks(t) IsNot Nothing AndAlso lines.Count < 7 Then lines.Add(String.Format("{0} {1} ({2})", t + 1, Tasks(t).Name, TaskRecords(t).Count))
                Next
                If lines.Count = 0 Then lines.Add("No tasks")
            Case "Link list"
                lines.Add("Tags " & LinkList.Count)
                lines.Add("Alerts " & Alerts.Count)
                For Each t In LinkList.Take(5)
                    lines.Add(t.Vid)
                Next
            Case "Info"
                lines.Add(Model)
                lines.Add("FW " & VersionString.Substring(VersionString.IndexOf("/"c) + 1))
                lines.Add("SN " & SerialNumber)
                lines.Add("BT " & BtAddress)
                lines.Add(Clock().ToString("dd.MM.yyyy"))
        End Select
        Return lines
    End Function

    Private Sub Fill(y0 As Integer, y1 As Integer, c As UShort)
        For y = y0 To y1
            For x = 0 To ScreenWidth - 1
                pixels(y, x) = c
            Next
        Next
    End Sub

    ''' <summary>Draws text at twice the glyph size (10x14 pixels, 12 pixels apart).</summary>
    Private Sub DrawText(x As Integer, y As Integer, s As String, fg As UShort)
        For Each ch In s.ToUpperInvariant()
            Dim g As Byte() = Nothing
            If Not Font.TryGetValue(ch, g) Then g = Font("?"c)
            For r = 0 To 13
                For c = 0 To 9
                    If x + c < ScreenWidth AndAlso y + r < ScreenHeight AndAlso (g(r \ 2) And (16 >> (c \ 2))) <> 0 Then pixels(y + r, x + c) = fg
                Next
            Next
            x += 12
        Next
    End Sub

    Private Sub Render()
        Fill(0, 23, Blue)
        DrawText(4, 5, Model, White)
        Dim clockText = Clock().ToString("HH:mm:ss")
        DrawText(ScreenWidth - 4 - 12 * clockText.Length, 5, clockText, White)
        Fill(24, 215, White)
        Dim lines = ScreenLines()
        For i = 0 To Math.Min(lines.Count, 9) - 1
            Dim y = 30 + 20 * i
            If View = "Main" AndAlso i = Cursor + 1 Then
                Fill(y - 3, y + 16, Blue)
                DrawText(4, y, lines(i), White)
            Else
                DrawText(4, y, lines(i), Black)
            End If
        Next
        Fill(216, 239, Grey)
        DrawText(4, 221, If(View = "Main", "OK open", "ESC back") & If(LastKey > 0, "   key " & LastKey, ""), Black)
    End Sub

    ''' <summary>One row as "[y|colour|*n|...]": RGB565 in hex, "*n" repeats the colour n more times.</summary>
    Private Function EncodeRow(y As Integer) As String
        Dim sb As New StringBuilder("[" & y)
        Dim x = 0
        While x < ScreenWidth
            Dim c = pixels(y, x), run = 1
            While x + run < ScreenWidth AndAlso pixels(y, x + run) = c
                run += 1
            End While
            sb.Append("|").Append(Hex(c))
            If run = 2 Then sb.Append("|").Append(Hex(c))
            If run > 2 Then sb.Append("|*").Append(run - 1)
            x += run
        End While
        Return sb.Append("]").ToString()
    End Function

    ''' <summary>
    ''' XGSCREEN rows: first the rows that changed since they were last sent, then unchanged rows in
    ''' turn (the program's picture may have been cleared), within ScreenBudget bytes.
    ''' </summary>
    Public Function ScreenRows() As List(Of String)
        Render()
        Dim rows = Enumerable.Range(0, ScreenHeight).Select(AddressOf EncodeRow).ToArray()
        Dim result As New List(Of String)
        Dim used = 0
        For y = 0 To ScreenHeight - 1
            If rows(y) <> lastSent(y) AndAlso (used + rows(y).Length <= ScreenBudget OrElse result.Count = 0) Then
                result.Add(rows(y))
                used += rows(y).Length
                lastSent(y) = rows(y)
            End If
        Next
        Dim refreshed = 0
        For i = 1 To ScreenHeight
            Dim y = refreshRow
            If used + rows(y).Length > ScreenBudget OrElse refreshed > ScreenBudget \ 3 Then Exit For
            refreshed += rows(y).Length
            refreshRow = (refreshRow + 1) Mod ScreenHeight
            If result.Contains(rows(y)) Then Continue For
            result.Add(rows(y))
            used += rows(y).Length
            lastSent(y) = rows(y)
        Next
        Return result
    End Function
End Class
