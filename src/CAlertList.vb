' Keeps an in-memory list of numbered alert messages and moves it between a text file, an export
' file, list views, data tables and device commands. CAlert holds one id, one message and a UI
' selection flag, and formats itself for each target. CAlertList owns the List(Of CAlert) that
' every other member reads or changes. Saving writes a header, a section line and one "id,message"
' line per alert; loading skips to that section line and parses each later line back through
' CAlert.NewAlertFromTextLine. A successful save clears DirtyFlag, but Add and Remove leave it
' untouched, so callers set it themselves.
Option Compare Text

Public Class CAlert
    Private m_alertId As Integer
    Private m_alertMessage As String
    ''' <summary>
    ''' Selection state carried into the list views: ItemsToListView and ListViewItems select a row
    ''' when this is True, and DeselectAll clears it.
    ''' </summary>
    Private m_selected As Boolean = False

    Public Property AlertId() As Integer
        Get
            Return m_alertId
        End Get
        Set(value As Integer)
            m_alertId = value
        End Set
    End Property

    Public Property AlertMessage() As String
        Get
            Return m_alertMessage
        End Get
        Set(value As String)
            m_alertMessage = value
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Return m_selected
        End Get
        Set(value As Boolean)
            m_selected = value
        End Set
    End Property


    Public Sub New(alertId As Integer)
        Me.m_alertId = alertId
        Me.m_alertMessage = ""
    End Sub
    Public Sub New(alertId As Integer, alertMessage As String)
        Me.m_alertId = alertId
        Me.m_alertMessage = alertMessage
    End Sub


    Public Function ToStringInFile() As String
        ' Line format that saveToFile writes under the section line, e.g. id 3 with message "Low
        ' battery" gives "3,Low battery"; NewAlertFromTextLine reads it back.
        Return (AlertId.ToString + "," + AlertMessage)
    End Function


    Public Function ToStringInList() As String
        Return (AlertId.ToString + ":" + AlertMessage)
    End Function


    Public Function ToStringInExportFile(strSn As String) As String
        ' strSn is the 1-based position that buildAlertList_export passes in, independent of the
        ' alert id.
        Return modExport.buildExportLine_alertList(strSn, CStr(m_alertId), m_alertMessage)
    End Function


    ''' <summary>
    ''' Accepts the two fields in either order: if the first is numeric it is the id, otherwise a
    ''' numeric second field is taken as the id. For example ("7","Door open") and ("Door open","7")
    ''' both give id 7 with message "Door open". Returns Nothing when there are no fields, fewer
    ''' than two, or neither of the first two is numeric, and callers treat that as a line to skip.
    ''' </summary>
    Public Shared Function NewAlertFromTextLine(line As String) As CAlert

        Dim fields() As String = modUtl.textLineToFields(line)
        If fields Is Nothing Then Return Nothing
        If fields.Length < 2 Then Return Nothing

        If True = IsNumeric(fields(0)) Then
            Return New CAlert(CInt(fields(0)), fields(1))
        ElseIf True = IsNumeric(fields(1)) Then
            Return New CAlert(CInt(fields(1)), fields(0))
        End If

        Return Nothing

    End Function

End Class


Public Class CAlertList
    Private Const FILE_TYPE As String = "Alertlist File"
    Private Const FILE_VERSION As String = "File Version 1.00"
    Private Const INISECTIONNAME_ALERTLIST As String = "AlertList"
    ''' <summary>
    ''' Section marker written before the alerts and searched for on load, where it is compared
    ''' case-insensitively.
    ''' </summary>
    Private Const INISECTIONLINE_ALERTLIST As String = "[" + INISECTIONNAME_ALERTLIST + "]"


    Private m_alertList As List(Of CAlert)
    Private m_dirtyFlag As Boolean = False

    Public Sub New()
        If m_alertList Is Nothing Then m_alertList = New List(Of CAlert)
    End Sub

    Public Sub New(al As ArrayList)
        If m_alertList Is Nothing Then m_alertList = New List(Of CAlert)
        addFields(al)
    End Sub


    Public Property DirtyFlag As Boolean
        Get
            Return m_dirtyFlag
        End Get
        Set(value As Boolean)
            m_dirtyFlag = value
        End Set
    End Property


    Public Sub Add(newAlert As CAlert)
        m_alertList.Add(newAlert)
    End Sub


    Public Sub Remove(alert As CAlert)
        ' CAlert does not override Equals, so this removes only the given instance, not another
        ' alert with the same id and message; an absent alert is ignored.
        m_alertList.Remove(alert)
    End Sub


    ''' <summary>
    ''' The getter hands out the live list, so changes made through it bypass Add and Remove; the
    ''' setter replaces the whole list.
    ''' </summary>
    Public Property Items() As List(Of CAlert)
        Get
            Return m_alertList
        End Get
        Set(value As List(Of CAlert))
            m_alertList = value
        End Set
    End Property


    ''' <summary>
    ''' Rebuilds the view from scratch with the id in the first column and the message in the
    ''' second. Each row's Tag holds the CAlert itself, so handlers can change the alert through the
    ''' selected row.
    ''' </summary>
    Public Sub ItemsToListView(lv As ListView)

        lv.Items.Clear()
        For Each a As CAlert In m_alertList
            Dim li As New ListViewItem(a.AlertId.ToString)
            li.SubItems.Add(a.AlertMessage)
            If a.Selected Then li.Selected = True
            li.Tag = a
            lv.Items.Add(li)
        Next

    End Sub


    Public Function ListViewItems() As ListViewItem()

        ' Running row number from 1 fills the first column, with id and message as subitems, so
        ' this layout has one column more than ItemsToListView.
        Dim lii As Integer = 1
        Dim lis As New List(Of ListViewItem)
        For Each a As CAlert In m_alertList
            Dim li As New ListViewItem(lii.ToString)
            li.SubItems.Add(a.AlertId.ToString)
            li.SubItems.Add(a.AlertMessage)
            If a.Selected Then li.Selected = True
            li.Tag = a
            lis.Add(li)
            lii = lii + 1
        Next
        Return lis.ToArray

    End Function


    ''' <summary>
    ''' Each element must be a String array of id then message. Rows with fewer than two fields or
    ''' an empty message are skipped. A first field that CInt cannot convert throws and ends the
    ''' loop, keeping the alerts already added.
    ''' </summary>
    Public Sub addFields(listOfFields As ArrayList)
        For Each ar As String() In listOfFields
            If ar.Length >= 2 Then
                If ar(1).Length >= 1 Then
                    m_alertList.Add(New CAlert(CInt(ar(0)), ar(1)))
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns new CAlert copies whose message is prefixed with the id, e.g. id 4 "Gate" becomes
    ''' message "4:Gate". includeNull puts a placeholder with id 0 first. The stored alerts are
    ''' unchanged and the copies start unselected.
    ''' </summary>
    Public Function NumberedItems(includeNull As Boolean) As List(Of CAlert)

        Dim al As New List(Of CAlert)
        Dim id As Integer
        Dim tmp As String

        If includeNull Then al.Add(New CAlert(0, "0:---"))

        For Each a As CAlert In m_alertList

            id = a.AlertId
            tmp = id & ":" & a.AlertMessage
            al.Add(New CAlert(id, tmp))

        Next
        Return al
    End Function

    Public Shared Function sendGetAlertlist() As Integer
        Return modCommands.sendCommand("XGALERT")
    End Function

    ''' <summary>
    ''' index is a position in Items, not an alert id; an index outside the list throws before
    ''' anything is sent.
    ''' </summary>
    Friend Function sendAlert(index As Integer) As modCommands.enumCommandResult
        Dim a As CAlert
        a = Items(index)
        Return modCommands.sendCommand("XSALERT", a.AlertId.ToString, a.AlertMessage)
    End Function

    Friend Shared Function sendEraseAlertList() As modCommands.enumCommandResult
        Return modCommands.sendCommand("XEALERT")
    End Function

    Public Function getDataTable() As DataTable
        ' da is reused for every row; assigning ItemArray copies its values into the row, so later
        ' iterations do not alter rows already added.
        Dim da(1) As String
        Dim ar As DataRow

        Dim dt As New DataTable

        With dt
            .Columns.Add("AlertNumber")
            .Columns.Add("AlertMessage")
        End With

        For Each a As CAlert In m_alertList

            da(0) = a.AlertId.ToString
            da(1) = a.AlertMessage

            ar = dt.NewRow
            ' On the first failing row a message box is shown and the loop ends; rows added before
            ' it stay in the table.
            Try
                ar.ItemArray = da
                dt.Rows.Add(ar)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit For
            End Try

        Next

        Return dt

    End Function

    ''' <summary>
    ''' Appends the alerts to the caller's table, filling its first two columns with id and message
    ''' text. A table with fewer than two columns makes the ItemArray assignment throw, which the
    ''' Try below catches.
    ''' </summary>
    Public Function ItemsToDataTable(dTable As DataTable) As DataTable
        Dim da(1) As String
        Dim ar As DataRow

        For Each a As CAlert In m_alertList

            da(0) = a.AlertId.ToString
            da(1) = a.AlertMessage

            ar = dTable.NewRow
            Try
                ar.ItemArray = da
                dTable.Rows.Add(ar)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit For
            End Try

        Next

        Return dTable
    End Function

    Private Function isOk_FileTypeString_alertList(fileType As String) As Boolean
        ' Accepts the header written for either of two app names; StrComp without a method
        ' argument follows Option Compare Text, so case is ignored.
        If StrComp(fileType, makeFileTypeString_alertList(CStr(CApp.getAppName_selverix))) = 0 Then
            Return True
        ElseIf StrComp(fileType, makeFileTypeString_alertList(CStr(CApp.getAppName_senselink))) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' The literal suffix must stay equal to FILE_TYPE &amp; ", " &amp; FILE_VERSION, because the
    ''' public overload builds saved headers from those constants.
    ''' </summary>
    Private Shared Function makeFileTypeString_alertList(appName As String) As String
        'appName - particular app name: "SelveRix", "SenseLINK",...
        Return appName & " Alertlist File, File Version 1.00"
    End Function
    Public Shared Function makeFileTypeString_alertList() As String
        Return CStr(CApp.getAppName & " " & FILE_TYPE & ", " & FILE_VERSION)
    End Function

    Private Function makeAlertList() As String

        Dim buf As New Text.StringBuilder
        ' The section line must come first because loadFromFile ignores every line until it meets
        ' it.
        buf.AppendLine(INISECTIONLINE_ALERTLIST)
        For Each a As CAlert In Items
            buf.AppendLine(a.ToStringInFile)
        Next
        Return buf.ToString
    End Function

    Private Function buildAlertList_export() As String

        Dim buf As New Text.StringBuilder
        Dim i As Integer = 1
        For Each alert As CAlert In Items
            buf.AppendLine(alert.ToStringInExportFile(CStr(i)))
            i = i + 1
        Next
        Return buf.ToString

    End Function

    Public Sub saveToFile(path As String)
        Dim buf As New Text.StringBuilder
        Try
            'FILE HEADER
            buf.AppendLine(CFile.makeFileHeader(makeFileTypeString_alertList))

            'LIST OF ALERTS
            buf.Append(makeAlertList)

            ' False overwrites any existing file. The buffer already ends with a line break, so
            ' WriteLine adds one empty line at the end.
            Using w As New IO.StreamWriter(path, False, myAppSettings.getCodpage)
                w.WriteLine(buf.ToString)
            End Using

            ' Cleared only after the write succeeded; after an exception the flag keeps its value,
            ' so needsToBeSaved still asks.
            DirtyFlag = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub exportToFile(path As String)
        Dim buf As New Text.StringBuilder
        Try
            'COLUMN HEADERS
            If mySettings.ExportColumnHeaderAlertList Then buf.AppendLine(modExport.buildColumnHeadersAlertList)
            'LIST OF ALERTS
            buf.Append(buildAlertList_export)

            ' Uses the same code page as saving; unlike saveToFile, exporting leaves DirtyFlag
            ' unchanged.
            Using w As New IO.StreamWriter(path, False, myAppSettings.getCodpage)
                w.WriteLine(buf.ToString)
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub _addAlertsFromTextLines(fileLines As String())
        Dim a As CAlert
        For Each line As String In fileLines
            a = CAlert.NewAlertFromTextLine(line)
            If Not a Is Nothing Then Items.Add(a)
        Next
    End Sub

    Public Sub loadFromFile(path As String)
        Dim file As New CFile(path)
        ' The header is checked before any line is read; a wrong type shows an error and returns
        ' with the list unchanged.
        file.ReadFileHeader()
        If Not isOk_FileTypeString_alertList(file.FileType) Then
            CGuiHelper.MsgBoxError_wrong_file_type()
            Exit Sub
        End If

        Dim lines As String() = IO.File.ReadAllLines(path, myAppSettings.getCodpage)
        Dim a As CAlert
        Dim alertlistReached As Boolean = False
        ' Parsed alerts are appended to whatever Items already holds; the list is not cleared and
        ' DirtyFlag is not changed here.
        For Each line As String In lines
            If alertlistReached Then
                a = CAlert.NewAlertFromTextLine(line)
                If Not a Is Nothing Then Items.Add(a)
            Else
                'waiting for the beginning of the alert list
                If StrComp(line, INISECTIONLINE_ALERTLIST, CompareMethod.Text) = 0 Then alertlistReached = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Starts from every id from 1 to 250 and removes each id used by another alert, but currentId
    ''' stays free so an alert being edited can keep its own id. With alerts 1, 2 and 4 and
    ''' currentId 2, the result is 2, 3, 5, 6 and so on up to 250. The Contains check makes ids
    ''' outside that range, and repeated ids, harmless.
    ''' </summary>
    Public Function getFreeAlertIds(currentId As Integer) As Integer()
        'returns freeIds. incl the current number
        Dim ids As New List(Of Integer)

        For i As Integer = 1 To 250
            ids.Add(i)
        Next
        For Each a As CAlert In Me.Items
            If a.AlertId <> currentId And ids.Contains(a.AlertId) Then
                ids.Remove(a.AlertId)
            End If
            a = Nothing
        Next

        Return ids.ToArray

    End Function

    Public Function getFirstFreeAlertId() As Integer
        ' -1 keeps no id reserved for an edited alert. The result is ascending, so ar(0) is the
        ' lowest free id. When all 250 ids are taken, the fallback is 1.
        Dim ar() As Integer = getFreeAlertIds(-1)
        If ar.Length < 1 Then
            Return 1
        Else
            Return ar(0)
        End If
    End Function

    Public Function GetAlertDescription(alertId As Integer) As String
        ' Ids below 1 give an empty string and an unknown id gives the number alone. A known id
        ' gives "id:message", e.g. 7 gives "7:Door open".
        If alertId < 1 Then
            Return ""
        End If
        Dim alert As CAlert = FindAlertFromId(alertId)
        If alert Is Nothing Then
            Return CStr(alertId)
        Else
            Return alert.ToStringInList
        End If
    End Function

    Public Function FindAlertFromId(alertId As Integer) As CAlert

        For Each alert As CAlert In m_alertList
            If alert.AlertId = alertId Then Return alert
        Next

        Return Nothing

    End Function

    Public Sub sortIds()
        ' List.Sort is not stable, so alerts that share an id may change their relative order.
        m_alertList.Sort(Function(x As CAlert, y As CAlert) x.AlertId.CompareTo(y.AlertId))
    End Sub

    Public Sub DeselectAll()
        For Each a As CAlert In Items
            a.Selected = False
        Next
    End Sub

    Public Function needsToBeSaved() As Boolean

        ' Returns True when the caller should abort its action. Yes runs the form's save: a
        ' cancelled save aborts, and otherwise the loop checks DirtyFlag again. A successful save
        ' therefore ends with False, while a save that leaves the flag set asks again. No returns
        ' False without saving.
        Do While (DirtyFlag = True)
            Select Case CGuiHelper.MsgBoxConfirm(SID.CONFIRM_alertlist_has_changed__save)
                Case MsgBoxResult.Yes
                    If myFormAlertList.Alertlist_saveToFile() = DialogResult.Cancel Then Return True
                Case MsgBoxResult.Cancel
                    Return True
                Case MsgBoxResult.No
                    Return False
            End Select
        Loop
        Return False

    End Function

End Class
