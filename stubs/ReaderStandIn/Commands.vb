' The reader stand-in's answers to the program's bracketed text commands, computed from its state; plain, not the firmware.

Partial Public Class ReaderState

    ''' <summary>Raised inside a command handler to answer [WORDERROR].</summary>
    Private Class CommandError
        Inherits Exception
    End Class

    ''' <summary>
    ''' Answers one command line "[WORD|arg|...]" (brackets included): the echo, the data items, then
    ''' [WORDOK] or [WORDERROR]. Scalars are sent unbracketed, list lines bracketed. A tag line
    ''' [E&lt;eid&gt;|vid|alert] is answered by its echo alone.
    ''' </summary>
    Public Function Answer(line As String) As String
        SyncLock Me
            Received.Add(line)
            If Received.Count > 20000 Then Received.RemoveRange(0, 10000)
            Dim content = line.Substring(1, line.Length - 2)
            Dim a = content.Split("|"c)
            Dim word = a(0)
            Dim items As New List(Of String)
            Dim ok As Boolean
            Try
                If word.Length > 1 AndAlso word(0) = "E"c AndAlso Char.IsDigit(word(1)) Then
                    AddTag(a)
                    Return line & vbCrLf
                End If
                ok = Execute(word, a, items)
            Catch ex As Exception
                ' A missing or malformed argument (or an unknown slot) answers ERROR.
                ok = False
                items.Clear()
            End Try
            Dim sb As New StringBuilder(line & vbCrLf)
            For Each it In items
                sb.Append(it).Append(vbCrLf)
            Next
            sb.Append("[" & word & If(ok, "OK]", "ERROR]")).Append(vbCrLf)
            Return sb.ToString()
        End SyncLock
    End Function

    Private Shared Function L(ParamArray fields() As Object) As String
        Return "[" & String.Join("|", fields) & "]"
    End Function

    ''' <summary>Argument i as a whole number; a missing or non-numeric argument answers ERROR.</summary>
    Private Shared Function N(a() As String, i As Integer) As Integer
        Dim v As Integer
        If i >= a.Length OrElse Not Integer.TryParse(a(i).Trim(), v) Then Throw New CommandError()
        Return v
    End Function

    ''' <summary>Arguments from i on, joined again with "|" (free text that held a separator).</summary>
    Private Shared Function Rest(a() As String, i As Integer) As String
        If i >= a.Length Then Return ""
        Return String.Join("|", a, i, a.Length - i)
    End Function

    Private Function Execute(word As String, a() As String, items As List(Of String)) As Boolean
        Select Case word
            ' ---- identity, clock ----
            Case "CSV" : items.Add(VersionString)
            Case "CSS" : items.Add(SerialNumber)
            Case "XSCLOCK"
                Dim t As New DateTime(2000 + N(a, 1), N(a, 2), N(a, 3), N(a, 4), N(a, 5), N(a, 6))
                ClockOffset = t - DateTime.Now
            ' ---- parameters ----
            Case "XGPARV"
                Dim key = N(a, 1) & "|" & N(a, 2)
                If Not Params.ContainsKey(key) Then Return False
                If Params(key) <> "" Then items.Add(Params(key))
            Case "XSPARV"
                Dim key = N(a, 1) & "|" & N(a, 2), value = Rest(a, 3)
                If Not Params.ContainsKey(key) OrElse key = "0|1" Then Return False
                Dim num As Long
                If Not TextParams.Contains(key) AndAlso Not Long.TryParse(value, num) Then Return False
                Params(key) = value
            Case "XGBTVER" : If BtVersion <> "" Then items.Add(BtVersion)
            Case "XGBTADR" : If BtAddress <> "" Then items.Add(BtAddress)
            Case "XGWVER" : If WlanVersion <> "" Then items.Add(WlanVersion)
            Case "XGWADR" : If WlanAddress <> "" Then items.Add(WlanAddress)
            ' ---- quick menu ----
            Case "XLQMENU"
                For Each kv In QuickMenuItems
                    items.Add(L(kv.Key, kv.Value))
                Next
            Case "XGQMENU"
                ' One line per slot: slot|menuId|caption, "0" and "" for an empty slot (so a download clears it).
                If a.Length >= 2 AndAlso (N(a, 1) < 0 OrElse N(a, 1) > 10) Then Return False
                For i = 0 To 10
                    If a.Length < 2 OrElse i = N(a, 1) Then
                        Dim q = If(QuickMenu(i), {"0", ""})
                        items.Add(L(i, q(0), q(1)))
                    End If
                Next
            Case "XEQMENU" : Array.Clear(QuickMenu, 0, QuickMenu.Length)
            Case "XSQMENU"
                Dim i = N(a, 1)
                If i < 0 OrElse i > 10 Then Return False
                QuickMenu(i) = {CStr(N(a, 2)), Rest(a, 3)}
            ' ---- memory ----
            Case "XGMEMINFO"
                items.Add(L(AllReads().Count, 2000, LinkList.Count, 10000, Alerts.Count, 250))
            Case "XGGROUPS"
                For i = 0 To Groups.Count - 1
                    items.Add(L(i, Groups(i).Id, Groups(i).Name, Groups(i).Reads.Count))
                Next
            Case "XGGROUP", "XGGROUPX"
                Dim id = N(a, 1)
                Dim g = Groups.FirstOrDefault(Function(x) x.Id = id)
                If g Is Nothing Then Return False
                Dim index = AllReads().IndexOf(g.Reads.FirstOrDefault())
                For Each r In g.Reads
                    items.Add(RecordLine(index, r, word = "XGGROUPX"))
                    index += 1
                Next
            Case "XGMEM", "XGMEMA"
                Dim index = 0
                For Each g In Groups
                    items.Add(L(index, g.Created.ToString("ddMMyyyy"), g.Created.ToString("HHmmss"), 0, 0, "", "", g.Name))
                    For Each r In g.Reads
                        index += 1
                        items.Add(RecordLine(index, r, True))
                    Next
                    index += 1
                Next
            Case "XEMEM" : Groups.Clear()
            ' ---- link list, alerts ----
            Case "XGTAGLIST"
                For Each t In LinkList
                    items.Add(L("E" & t.Eid, t.Vid, t.AlertId))
                Next
            Case "XETAGLIST" : LinkList.Clear()
            Case "XGALERT"
                For Each kv In Alerts
                    items.Add(L(kv.Key, kv.Value))
                Next
            Case "XEALERT" : Alerts.Clear()
            Case "XSALERT"
                Dim id = N(a, 1)
                If id < 0 OrElse id > 250 Then Return False
                Alerts(id) = Rest(a, 2)
            ' ---- task definitions ----
            Case "CIB" : Array.Clear(Tasks, 0, Tasks.Length)
            Case "CCD"
                Dim t = N(a, 1)
                If t < 0 OrElse t > 24 Then Return False
                CurrentTask = t
            Case "CIN"
                Dim t = N(a, 1)
                If t < 0 OrElse t > 24 Then Return False
                Tasks(t) = New TaskDef With {.Name = Rest(a, 2)}
                CurrentTask = t
            Case "CIP" : Current().Params = a.Skip(1).ToArray()
            Case "CIH" : Current().Prefix = Rest(a, 1)
            Case "CIE" : Current().Suffix = Rest(a, 1)
            Case "CIO"
                Current().Sequence.Clear()
                For i = 1 To a.Length - 1
                    Current().Sequence.Add(N(a, i))
                Next
            Case "CIG" : Current().Groups(N(a, 1)) = Rest(a, 2)
            Case "CIC" : Current().Conditions(N(a, 1)) = Rest(a, 2)
            Case "CIF"
                Dim f As New TaskField With {.Name = a(2), .Type = N(a, 3), .Length = N(a, 4), .Decimals = N(a, 5),
                                             .NumOptions = N(a, 8), .Args = a.Skip(2).ToArray()}
                Current().Fields(N(a, 1)) = f
            Case "CIT"
                Dim f As TaskField = Nothing
                If Not Current().Fields.TryGetValue(N(a, 1), f) Then Return False
                f.Options(N(a, 2)) = {a(3), Rest(a, 4)}
            Case "XSELD"
                SelectionLists(N(a, 1)) = New SelectionList With {.Count = N(a, 2), .Name = a(3)}
            Case "XSELO"
                Dim s As SelectionList = Nothing
                If Not SelectionLists.TryGetValue(N(a, 1), s) Then Return False
                s.Entries(N(a, 2)) = {a(3), Rest(a, 4)}
            ' ---- task data ----
            Case "XGTASK"
                For t = 0 To 24
                    If Tasks(t) IsNot Nothing Then items.Add(L(t, Tasks(t).Name, Tasks(t).Prefix, Tasks(t).Suffix, TaskRecords(t).Count))
                Next
            Case "CSW"
                Dim t = If(a.Length > 1, N(a, 1), CurrentTask)
                If t < 0 OrElse t > 24 Then Return False
                Dim recs = TaskRecords(t)
                If recs.Count > 0 Then
                    If Tasks(t).Prefix <> "" Then items.Add(L(Tasks(t).Prefix))
                    For Each r In recs
                        items.Add(L(r))
                    Next
                    If Tasks(t).Suffix <> "" Then items.Add(L(Tasks(t).Suffix))
                End If
            Case "XSH"
                Dim t = If(a.Length > 1, N(a, 1), CurrentTask)
                If t < 0 OrElse t > 24 OrElse Tasks(t) Is Nothing Then Return False
                Dim names = DownloadOrder(Tasks(t)).Select(Function(f) Tasks(t).Fields(f).Name).ToList()
                If names.Count = 0 Then Return False
                If names.Count = 1 Then names.Add("")
                items.Add(L(names.ToArray()))
            Case "CEW" : TaskDataErasedUpTo = NextSeq - 1
            ' ---- printer barcode configuration ----
            Case "XGNCFG" : items.Add(L(N(a, 1), BarcodeConfig))
            Case "XSNCFG" : BarcodeConfig = Rest(a, 3)
            ' ---- remote control ----
            Case "XGSCREEN" : items.AddRange(ScreenRows())
            Case "XSKEY" : PressKey(N(a, 1))
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>[E&lt;eid&gt;|vid|alert]: adds the tag to the link list, or replaces the entry with that EID.</summary>
    Private Sub AddTag(a() As String)
        Dim eid = a(0).TrimStart("E"c)
        Dim alert As Integer
        If a.Length > 2 Then Integer.TryParse(a(2), alert)
        Dim t = FindLink(eid)
        If t Is Nothing Then
            t = New LinkEntry With {.Eid = eid}
            LinkList.Add(t)
        End If
        t.Vid = If(a.Length > 1, a(1), "")
        t.AlertId = alert
    End Sub

    ''' <summary>The slot selected by CCD/CIN; created empty when a definition command comes first.</summary>
    Private Function Current() As TaskDef
        If Tasks(CurrentTask) Is Nothing Then Tasks(CurrentTask) = New TaskDef
        Return Tasks(CurrentTask)
    End Function

    ''' <summary>
    ''' A memory record line: index|DDMMYYYY|HHMMSS|action|actionPlus|tagType|EID|VID|alert[|join data].
    ''' VID and alert text come from the link list and alert list as they are now.
    ''' </summary>
    Private Function RecordLine(index As Integer, r As MemoryRead, withExtra As Boolean) As String
        Dim link = FindLink(r.Eid)
        Dim vid = If(link Is Nothing, "", link.Vid)
        Dim alert = ""
        If link IsNot Nothing AndAlso link.AlertId > 0 AndAlso Alerts.ContainsKey(link.AlertId) Then alert = Alerts(link.AlertId)
        Dim f As New List(Of Object) From {index, r.Stamp.ToString("ddMMyyyy"), r.Stamp.ToString("HHmmss"), r.Action, r.ActionPlus, r.TagType, r.Eid, vid, alert}
        If withExtra Then f.AddRange(r.Extra)
        Return L(f.ToArray())
    End Function

    ''' <summary>Field numbers in download order (CIO); an entry that names no field ends the sequence.</summary>
    Private Shared Function DownloadOrder(t As TaskDef) As List(Of Integer)
        Dim order As New List(Of Integer)
        Dim seq = If(t.Sequence.Count > 0, t.Sequence, t.Fields.Keys.ToList())
        For Each f In seq
            If Not t.Fields.ContainsKey(f) OrElse order.Contains(f) Then Exit For
            order.Add(f)
        Next
        Return order
    End Function

    ''' <summary>
    ''' Task data of slot t: one record per tag read (action 0) made since the last CEW, filled in
    ''' from the task's field definitions: EID in the format of parameter 49|64, date, time, VID,
    ''' option downloads and numbers derived from the EID. Empty when the slot has no definition.
    ''' </summary>
    Public Function TaskRecords(t As Integer) As List(Of String())
        Dim result As New List(Of String())
        Dim def = Tasks(t)
        If def Is Nothing Then Return result
        Dim order = DownloadOrder(def)
        If order.Count = 0 Then Return result
        Dim format As Integer
        Integer.TryParse(Params("49|64"), format)
        Dim k = 0
        For Each r In AllReads().Where(Function(x) x.Seq > TaskDataErasedUpTo AndAlso x.Action = 0)
            Dim rec As New List(Of String)
            For Each fi In order
                rec.Add(FieldValue(def.Fields(fi), fi, r, k, format))
            Next
            If rec.Count = 1 Then rec.Add("")
            result.Add(rec.ToArray())
            k += 1
        Next
        Return result
    End Function

    Private Function FieldValue(f As TaskField, fi As Integer, r As MemoryRead, k As Integer, format As Integer) As String
        Dim seed = CLng(r.Eid.Substring(Math.Max(0, r.Eid.Length - 6)).PadLeft(1, "0"c)) * 37 + fi * 11 + k
        Select Case f.Type
            Case 7, 8 : Return FormatEid(r.Eid, format)
            Case 4 : Return r.Stamp.ToString("dd.MM.yyyy")
            Case 5 : Return r.Stamp.ToString("HH:mm:ss")
            Case 3
                Dim link = FindLink(r.Eid)
                Return If(link Is Nothing, "", link.Vid)
            Case 2, 56
                ' A number with the field's decimals that fits its length, e.g. length 5, 1 decimal: 0.0 .. 999.9
                Dim dec = Math.Max(0, Math.Min(f.Decimals, 4))
                Dim digits = Math.Max(1, Math.Min(5, If(f.Length > 0, f.Length, 5) - If(dec > 0, dec + 1, 0)))
                Dim scale = CLng(10 ^ dec)
                Dim v = seed Mod (CLng(10 ^ digits) * scale)
                Return (v / scale).ToString("F" & dec, Globalization.CultureInfo.InvariantCulture)
            Case 0 : Return If(f.Options.Count > 0, f.Options.Values.First()(1), "")
            Case 1, 81 To 84
                If f.Options.Count = 0 Then Return ""
                Return f.Options.Values.ElementAt(k Mod f.Options.Count)(1)
            Case 51
                Dim s As SelectionList = Nothing
                If Not SelectionLists.TryGetValue(f.NumOptions, s) OrElse s.Entries.Count = 0 Then Return ""
                Return s.Entries.Values.ElementAt(k Mod s.Entries.Count)(1)
            Case 57 : Return (seed Mod 100000000).ToString("D8")
            Case Else : Return ""
        End Select
    End Function
End Class
