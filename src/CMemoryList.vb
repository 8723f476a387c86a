''' <summary>
''' liste von eid und vid
''' </summary>
Public Class CMemoryList
    ''' <summary>
    ''' The records are kept in input order. m_memoryTable holds the same rows as a DataTable, which
    ''' DataToListView reads.
    ''' </summary>
    Private m_memoryList As List(Of CMemoryRecord)
    Private m_memoryTable As DataTable


    Public Sub New()
        MyBase.New()
        m_memoryList = New List(Of CMemoryRecord)
        m_memoryTable = createTable()
    End Sub
    ''' <summary>
    ''' Each element of the ArrayList must be a String array. Arrays with fewer than 7 fields are
    ''' skipped in both passes, so the list and the table hold the same records in the same order.
    ''' </summary>
    Public Sub New(ByVal al As ArrayList)
        Me.New()
        m_memoryList = New List(Of CMemoryRecord)
        addFields(al)
        addData(al)
    End Sub

    ''' <summary>
    ''' All nine columns are typed String, so the integers that addData writes into index and the
    ''' action code columns are stored as text.
    ''' </summary>
    Private Function createTable() As DataTable
        Dim table As New DataTable

        With table.Columns
            .Add("index", GetType(String))
            .Add("date", GetType(String))
            .Add("time", GetType(String))
            .Add("eid", GetType(String))
            .Add("vid", GetType(String))
            .Add("alert", GetType(String))
            .Add("actioncode", GetType(String))
            .Add("actioncodeplus", GetType(String))
            .Add("tagtype", GetType(String))
        End With

        Return table
    End Function
    ''' <summary>
    ''' Assigning Items replaces only the list. The table is not touched, so DataToListView keeps
    ''' showing the rows built by the constructor.
    ''' </summary>
    Public Property Items() As List(Of CMemoryRecord)
        Get
            Return m_memoryList
        End Get
        Set(ByVal value As List(Of CMemoryRecord))
            m_memoryList = value
        End Set
    End Property

    ''' <summary>
    ''' Only the items are cleared, not the groups, so each call appends new groups after any that
    ''' exist.
    ''' </summary>
    Public Sub ItemsToListView(ByVal lv As ListView)
        lv.Items.Clear()
        For Each rec As CMemoryRecord In m_memoryList
            Dim lvi As New ListViewItem(CStr(rec.Index))
            lvi.SubItems.Add(rec.DateString)
            lvi.SubItems.Add(rec.TimeString)
            lvi.SubItems.Add(rec.Eid)
            lvi.SubItems.Add(rec.Vid)

            lvi.SubItems.Add(rec.AlertString)

            ' A record with an empty Eid is a group header: its Vid becomes the header text and
            ' the record itself is not listed. Each later item joins the newest group, so for "sep
            ' A, x, y, sep B, z" x and y go under A and z under B. Items before any header stay
            ' ungrouped.
            If rec.Eid.Length < 1 Then   'gruppentrenner
                Dim newGroup As New ListViewGroup(rec.Vid, HorizontalAlignment.Left)
                lv.Groups.Add(newGroup)
            Else
                With lv
                    .Items.Add(lvi)
                    If .Groups.Count > 0 Then
                        lvi.Group = .Groups(.Groups.Count - 1)
                    End If
                End With
            End If
        Next rec
    End Sub

    ''' <summary>
    ''' This follows the same grouping rule as ItemsToListView but reads the table rows. The eid is
    ''' shown exactly as stored, without the CTagNumber formatting that CMemoryRecord.Eid applies.
    ''' </summary>
    Public Sub DataToListView(ByVal lv As ListView)
        Dim eid As String
        Dim vid As String
        Dim sDate As String
        Dim sTime As String

        lv.Items.Clear()
        For Each newDataRow As DataRow In m_memoryTable.Rows
            eid = newDataRow.Item("eid").ToString()
            vid = newDataRow.Item("vid").ToString()
            sDate = newDataRow.Item("date").ToString()
            sTime = newDataRow.Item("time").ToString()
            Dim lvi As New ListViewItem(newDataRow.Item("index").ToString())
            lvi.SubItems.Add(sDate)
            lvi.SubItems.Add(sTime)
            lvi.SubItems.Add(eid)
            lvi.SubItems.Add(vid)

            lvi.SubItems.Add(newDataRow.Item("alert").ToString())

            If eid.Length < 1 Then   'gruppentrenner
                Dim newGroup As New ListViewGroup(vid, HorizontalAlignment.Left)
                lv.Groups.Add(newGroup)
            Else
                With lv
                    .Items.Add(lvi)
                    If .Groups.Count > 0 Then
                        lvi.Group = .Groups(.Groups.Count - 1)
                    End If
                End With
            End If
        Next newDataRow
    End Sub


    ''' <summary>
    ''' Each command helper passes a fixed command text to sendCommand and returns that call's
    ''' result.
    ''' </summary>
    Public Shared Function sendCommandGetMemoryInfo() As Integer
        Return sendCommand("XGMEMINFO")
    End Function

    Public Shared Function sendCommandGetMemory(ByVal withAlerts As Boolean) As Integer
        ' IIf returns Object, hence the CStr. withAlerts True selects "XGMEMA" and False selects
        ' "XGMEM".
        Return sendCommand(CStr(IIf(withAlerts, "XGMEMA", "XGMEM")))
    End Function

    Public Shared Function sendGetMemory() As Integer
        Return sendCommand("XGMEMA")
    End Function


    Friend Shared Function sendEraseMemory() As modCommands.enumCommandResult
        Return sendCommand("XEMEM")
    End Function


    ''' <summary>
    ''' The field layout is 0 index, 1 date, 2 time, 3 action code, 4 action code plus, 5 tag type,
    ''' 6 eid, then optionally 7 vid and 8 alert. Val reads a leading number and yields 0 for
    ''' non-numeric text.
    ''' </summary>
    Private Sub addFields(ByVal listOfFields As ArrayList)
        For Each fields() As String In listOfFields
            If fields.Length < 7 Then
                Continue For
            End If
            Dim sdatum As String = ""
            Dim stime As String = ""
            Dim seid As String = ""
            Dim svid As String = ""
            Dim textAlert As String = ""
            Dim index As Integer = 0
            Dim actionCode As Integer = 0
            Dim actionCodePlus As Integer = 0
            Dim tagType As String = ""

            index = CInt(Val(fields(0)))
            sdatum = fields(1)
            stime = fields(2)
            actionCode = CInt(Val(fields(3)))
            actionCodePlus = CInt(Val(fields(4)))
            tagType = fields(5)
            seid = fields(6)
            If fields.Length > 7 Then svid = fields(7)
            If fields.Length > 8 Then textAlert = fields(8)

            m_memoryList.Add(New CMemoryRecord(index, seid, svid, sdatum, stime, textAlert, tagType))
        Next
    End Sub

    ''' <summary>
    ''' This reads the same field layout as addFields but writes one DataRow per accepted array.
    ''' Missing optional fields are stored as empty text.
    ''' </summary>
    Private Sub addData(ByVal listOfFields As ArrayList)
        For Each fields() As String In listOfFields
            If fields.Length < 7 Then
                Continue For
            End If
            Dim sdatum As String = ""
            Dim stime As String = ""
            Dim seid As String = ""
            Dim svid As String = ""
            Dim textAlert As String = ""
            Dim index As Integer = 0
            Dim CommandPlus As Integer = 0
            Dim Command As Integer = 0
            Dim tagType As String = ""

            index = CInt(Val(fields(0)))
            sdatum = fields(1)
            stime = fields(2)
            Command = CInt(Val(fields(3)))
            CommandPlus = CInt(Val(fields(4)))
            tagType = fields(5)
            seid = fields(6)
            If fields.Length > 7 Then svid = fields(7)
            If fields.Length > 8 Then textAlert = fields(8)


            Dim newDataRow As DataRow = m_memoryTable.NewRow
            newDataRow.Item("index") = index
            newDataRow.Item("date") = sdatum
            newDataRow.Item("time") = stime
            newDataRow.Item("eid") = seid
            newDataRow.Item("vid") = svid
            newDataRow.Item("alert") = textAlert
            newDataRow.Item("tagtype") = tagType
            newDataRow.Item("actioncode") = Command
            newDataRow.Item("actioncodeplus") = CommandPlus

            m_memoryTable.Rows.Add(newDataRow)
        Next
    End Sub


End Class
