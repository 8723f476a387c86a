' Keeps the in-memory list of tags (EID, VID, alert id) and moves it between the device, files,
' the clipboard and a ListView. Tags enter through the constructor, Add, loadFromFile or the
' device; loadFromFile then runs removeDoubles, which keeps the first tag for each 64-bit tag
' number and sets later ones aside in Doubles. The three filter properties are read by
' ListViewItems through is_tag_in_filter. DirtyFlag is cleared by Clear and by a successful
' saveToFile, and needsToBeSaved loops on it when asking the user to save.
Imports System.Text

Public Class CLinkList
    Private Const FILE_TYPE As String = "Linklist File"
    Private Const FILE_VERSION As String = "File Version 1.00"

    Private Const INISECTIONNAME_LINKLIST As String = "LinkList"
    Private Const INISECTIONLINE_LINKLIST As String = "[LinkList]"

    ''' <summary>
    ''' Set by callers when the list changes; cleared only by Clear and a successful saveToFile.
    ''' </summary>
    Private m_dirtyFlag As Boolean = False
    Private m_tagList As List(Of CTag)

    ''' <summary>
    ''' Rebuilt on each removeDoubles call: the first tag seen for each tag number goes in Singles,
    ''' and every later tag with that number goes in Doubles.
    ''' </summary>
    Private m_tagListSingles As New List(Of CTag)
    Private m_tagListDoubles As New List(Of CTag)

    Private m_filterEID As String
    Private m_filterVID As String
    Private m_filterAlert As String

    Public Sub New()
        m_tagList = New List(Of CTag)
    End Sub

    ''' <summary>
    ''' Each ArrayList element must be a String array of fields; see addItems.
    ''' </summary>
    Public Sub New(ByVal al As ArrayList)
        m_tagList = New List(Of CTag)
        addItems(al)
    End Sub

    ' Dirty Flag: needsToBeSaved
    Public Property DirtyFlag() As Boolean
        Get
            Return m_dirtyFlag
        End Get
        Set(ByVal value As Boolean)
            m_dirtyFlag = value
        End Set
    End Property

    Public Sub Add(ByVal newTag As CTag)
        m_tagList.Add(newTag)
    End Sub

    Public Sub Remove(ByVal tag As CTag)
        m_tagList.Remove(tag)
    End Sub

    ''' <summary>
    ''' Emptying the list also clears the dirty flag, so needsToBeSaved reports nothing to save
    ''' afterwards.
    ''' </summary>
    Public Sub Clear()
        m_tagList.Clear()
        m_dirtyFlag = False
    End Sub

    Public Property Items() As List(Of CTag)
        Get
            Return m_tagList
        End Get
        Set(ByVal value As List(Of CTag))
            m_tagList = value
        End Set
    End Property

    ''' <summary>
    ''' Finds a tag with the same country code and national id, skipping ignoreTag by reference, so
    ''' a tag can be checked against all the others. Tags without a tag number are skipped.
    ''' </summary>
    Public Function FindTag(ByVal countryCode As Integer, ByVal nic As ULong, ByVal ignoreTag As CTag) As CTag
        Dim tag As CTag

        For Each tag In m_tagList
            If tag IsNot ignoreTag Then If tag.Tagnumber IsNot Nothing Then If tag.Tagnumber.CountryCode = countryCode AndAlso tag.Tagnumber.Nic = nic Then Return tag
        Next

        Return Nothing
    End Function

    Public Function FindTag(ByVal countryCode As Integer, ByVal nic As ULong) As CTag
        Dim tag As CTag

        For Each tag In m_tagList
            If tag.Tagnumber IsNot Nothing Then If tag.Tagnumber.CountryCode = countryCode AndAlso tag.Tagnumber.Nic = nic Then Return tag
        Next

        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the first other tag object with the same country code and nic as searchTag. Unlike
    ''' FindTag, it reads Tagnumber without a null check.
    ''' </summary>
    Public Function FindSimilarTag(ByVal searchTag As CTag) As CTag
        Dim tagNumber As CTagNumber = searchTag.Tagnumber

        For Each tag As CTag In m_tagList
            ' tagnumber match?
            If tag.Tagnumber.CountryCode = tagNumber.CountryCode AndAlso tag.Tagnumber.Nic = tagNumber.Nic Then
                ' different object match?
                If tag IsNot searchTag Then
                    Return tag
                End If
            End If
        Next

        tagNumber = Nothing

        Return Nothing
    End Function

    ''' <summary>
    ''' A tag passes only if every non-empty filter matches. EID and VID filters are case-sensitive
    ''' substring tests. For a tag with alert id 12, the alert filter "2" fails the description test
    ''' but matches the digits "12".
    ''' </summary>
    Private Function is_tag_in_filter(ByVal tag As CTag) As Boolean
        If Not String.IsNullOrEmpty(m_filterEID) Then If Not tag.Eid.Contains(m_filterEID) Then Return False
        If Not String.IsNullOrEmpty(m_filterVID) Then If Not tag.Vid.Contains(m_filterVID) Then Return False
        If Not String.IsNullOrEmpty(m_filterAlert) Then
            ' A tag with no alert passes the alert filter only when modUtl.isText_0 accepts the
            ' filter text.
            If tag.AlertId = 0 Then
                If modUtl.isText_0(m_filterAlert) = False Then
                    Return False
                End If
            Else
                If Not myAlertList.GetAlertDescription(tag.AlertId).ToLower.Contains(m_filterAlert.ToLower) Then
                    If Not tag.AlertId.ToString.Contains(m_filterAlert) Then Return False
                End If
            End If
        End If
        ' all conditions are matching
        Return True
    End Function

    ''' <summary>
    ''' Serial numbers count only tags that pass the filter. With three tags and the middle one
    ''' filtered out, the rows are numbered 1 and 2. Each row keeps its CTag in Tag so
    ''' ListViewItem_update can refresh it later.
    ''' </summary>
    Public Function ListViewItems() As ListViewItem()
        Dim sn As Integer = 1
        Dim lviList As New List(Of ListViewItem)
        For Each tag In m_tagList
            If is_tag_in_filter(tag) Then
                Dim lvi As New ListViewItem(CStr(sn))
                lvi.SubItems.Add(tag.Eid)
                lvi.SubItems.Add(tag.Vid)
                Dim description As String = ""
                If tag.AlertId > 0 Then description = myAlertList.GetAlertDescription(tag.AlertId)
                lvi.SubItems.Add(description)
                If tag.Selected Then lvi.Selected = True
                lvi.Tag = tag

                lviList.Add(lvi)
                sn += 1
            End If
        Next

        Return lviList.ToArray
    End Function

    Public Shared Function ListViewItem(ByVal tag As CTag, ByVal sn As Integer) As ListViewItem
        Dim lvi As New ListViewItem(CStr(sn))
        lvi.SubItems.Add(tag.Eid)
        lvi.SubItems.Add(tag.Vid)
        Dim description As String = ""
        If tag.AlertId > 0 Then description = myAlertList.GetAlertDescription(tag.AlertId)
        lvi.SubItems.Add(description)
        If tag.Selected Then lvi.Selected = True
        lvi.Tag = tag

        Return lvi

    End Function

    ''' <summary>
    ''' Expects an item built by ListViewItem(s), with the CTag in Tag and sub-items 1 to 3 present.
    ''' </summary>
    Public Shared Sub ListViewItem_update(ByRef lvi As ListViewItem)
        Dim tag As CTag = DirectCast(lvi.Tag, CTag)
        lvi.SubItems(1).Text = tag.Eid
        lvi.SubItems(2).Text = tag.Vid
        lvi.SubItems(3).Text = myAlertList.GetAlertDescription(tag.AlertId)
    End Sub


    Public Shared Function sendGetLinklist() As Integer
        Return sendCommand("XGTAGLIST")
    End Function

    ''' <summary>
    ''' Sends one tag as "[E&lt;eid&gt;|&lt;vid&gt;|&lt;alertid&gt;]", with the EID in ISO24631
    ''' format. Any send_command result other than 1 is reported as a transmit error. The answer
    ''' text and command byte are not examined.
    ''' </summary>
    Friend Function sendTag(ByVal index As Integer) As enumCommandResult
        Dim eid As String
        Dim vid As String
        Dim alertid As Integer

        Dim tag As CTag = Items(index)
        eid = tag.getEid(CAppSettings.enumEidFormats.ISO24631)
        vid = tag.Vid
        alertid = tag.AlertId

        Dim commandByte As String
        Dim answerString As String
        Dim commandString As String
        Dim sendResult As Integer

        commandString = String.Format("[E{0}|{1}|{2}]", eid, vid, alertid)
        answerString = ""
        commandByte = ""
        sendResult = modCommands.send_command(commandString, answerString, commandByte)
        If sendResult <> 1 Then
            Return enumCommandResult.result_ErrorTransmit
        End If

        Return enumCommandResult.result_OK
    End Function

    Friend Shared Function sendEraseLinkList() As enumCommandResult
        Return sendCommand("XETAGLIST")
    End Function

    ''' <summary>
    ''' Each entry is a field array: EID, then optional VID and alert. An entry of {"E123", "V9",
    ''' "5x"} becomes EID "123", VID "V9" and alert 5, because TrimStart removes every leading 'E'
    ''' and Val reads only the leading digits. Non-numeric alert text gives 0, and empty arrays are
    ''' skipped.
    ''' </summary>
    Private Sub addItems(ByVal listOfFields As ArrayList)
        For Each fields() As String In listOfFields
            If fields.Length >= 1 Then
                Dim eidString As String = ""
                Dim vidString As String = ""
                Dim alertValue As Integer = 0

                If fields.Length > 0 Then eidString = fields(0).TrimStart(New Char() {"E"c})
                If fields.Length > 1 Then vidString = fields(1)
                If fields.Length > 2 Then alertValue = CInt(Val(fields(2)))
                m_tagList.Add(New CTag(eidString, vidString, alertValue))
            End If
        Next
    End Sub

#Region "needsToBeSaved"

    ''' <summary>
    ''' Accepts a header made for either application name, compared without regard to case, so files
    ''' written by either application load.
    ''' </summary>
    Private Function isOk_FileTypeString_linkList(ByVal fileType As String) As Boolean
        If StrComp(fileType, makeFileTypeString_linkList(CStr(CApp.getAppName_selverix())), CompareMethod.Text) = 0 Then
            Return True
        ElseIf StrComp(fileType, makeFileTypeString_linkList(CStr(CApp.getAppName_senselink())), CompareMethod.Text) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function makeFileTypeString_linkList(ByVal appName As String) As String
        Return appName & " Linklist File, " & "File Version 1.00"
    End Function

    ''' <summary>
    ''' Used for saving, so the header carries the running application's name.
    ''' </summary>
    Private Function makeFileTypeString_linkList() As String
        Return CStr(CApp.getAppName() & " " & FILE_TYPE & ", " & FILE_VERSION)
    End Function

    Private Function makeLinkList() As String
        Dim sb As New StringBuilder()

        sb.AppendLine(INISECTIONLINE_LINKLIST)
        For Each tag As CTag In Items
            sb.AppendLine(tag.ToStringInLinklistFile)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Numbers the exported lines from 1, counting only the tags included. With includeAll False,
    ''' only selected tags are written.
    ''' </summary>
    Public Function buildLinkList_export(ByVal includeAll As Boolean) As String
        Dim sb As New StringBuilder
        Dim sn As String = 1

        For Each tag As CTag In Items
            If includeAll Or tag.Selected Then
                sb.AppendLine(tag.ToStringInExportFile(sn))
                sn += 1
            End If
        Next

        Return sb.ToString
    End Function

    'Copys selected items from ListView to the Windows-Clipboard.

    Public Sub copyToClipBoard()
        Try
            Clipboard.Clear()
            Clipboard.SetText(buildLinkList_export(False))

        Catch ex As Exception
            CGuiHelper.MsgBoxError(ex.Message, 0)
        End Try

    End Sub

    ''' <summary>
    ''' The file is the header line, then the "[LinkList]" line, then one line per tag, written in
    ''' the codepage from the app settings. The dirty flag is cleared only after the write succeeds.
    ''' On an exception, a message is shown and the flag stays set.
    ''' </summary>
    Public Sub saveToFile(ByVal path As String)
        Dim sb As New StringBuilder

        Try
            sb.AppendLine(CFile.makeFileHeader(makeFileTypeString_linkList))
            sb.Append(makeLinkList())
            Using sw As New System.IO.StreamWriter(path, False, myAppSettings.getCodpage)
                sw.WriteLine(sb.ToString)
            End Using
            DirtyFlag = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Writes all tags, with a column-header row first if the settings ask for one. The dirty flag
    ''' is not touched.
    ''' </summary>
    Public Sub exportToFile(ByVal path As String)
        Dim sb As New StringBuilder

        Try
            If mySettings.ExportColumnHeaderLinkList Then sb.AppendLine(buildColumnHeadersLinkList())
            sb.Append(buildLinkList_export(True))
            Using sw As New System.IO.StreamWriter(path, False, myAppSettings.getCodpage)
                sw.WriteLine(sb.ToString)
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' The header is checked before any tag is read. The whole file is then read again, and lines
    ''' before "[LinkList]" (matched without regard to case) are ignored.
    ''' </summary>
    Public Sub loadFromFile(ByVal path As String)
        Dim file As New CFile(path)
        file.ReadFileHeader()

        If Not isOk_FileTypeString_linkList(file.FileType) Then
            CGuiHelper.MsgBoxError_wrong_file_type()
            Return
        End If

        Dim tag As CTag
        Dim newSection As Boolean = False
        Dim lines() As String

        lines = IO.File.ReadAllLines(path, myAppSettings.getCodpage)

        For Each line As String In lines
            If newSection Then
                tag = CTag.NewTagFromTextLine(line)
                ' Lines that fail to parse, or that have no tag number, are dropped. Good tags are
                ' appended to the existing items, not used to replace them.
                If tag IsNot Nothing Then If tag.Tagnumber IsNot Nothing Then Items.Add(tag)
            ElseIf StrComp(line, INISECTIONLINE_LINKLIST, CompareMethod.Text) = 0 Then
                newSection = True
            End If
        Next
        ' Duplicates, including ones between the loaded tags and tags already in the list, are
        ' moved to Doubles.
        removeDoubles()
    End Sub
#End Region


    Public Sub DeselectAll()
        For Each tag As CTag In Items
            tag.Selected = False
        Next
    End Sub

    ''' <summary>
    ''' A return of True tells the caller to stop, because the user cancelled. Choosing Yes opens
    ''' the save dialog. If that save succeeds, DirtyFlag becomes False and the loop ends with
    ''' False. If it fails, the question is asked again.
    ''' </summary>
    Public Function needsToBeSaved() As Boolean
        If Items.Count < 1 Then Return False

        While DirtyFlag()
            Select Case CGuiHelper.MsgBoxConfirm(SID.CONFIRM_linklist_has_changed__save)
                Case MsgBoxResult.Yes
                    If myFormLinkList.Linklist_saveToFile = DialogResult.Cancel Then Return True
                Case MsgBoxResult.Cancel : Return True
                Case MsgBoxResult.No : Return False
            End Select
        End While

        Return False
    End Function

    Public ReadOnly Property Doubles() As List(Of CTag)
        Get
            Return m_tagListDoubles
        End Get
    End Property

    Public Property FilterEID() As String
        Get
            Return m_filterEID
        End Get
        Set(ByVal value As String)
            m_filterEID = value
        End Set
    End Property

    Public Property FilterVID() As String
        Get
            Return m_filterVID
        End Get
        Set(ByVal value As String)
            m_filterVID = value
        End Set
    End Property

    Public Property FilterAlert() As String
        Get
            Return m_filterAlert
        End Get
        Set(ByVal value As String)
            m_filterAlert = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True when searchTag's 64-bit number is already among the singles collected so far,
    ''' which marks searchTag as a duplicate.
    ''' </summary>
    Private Function findSingleTagnumber(ByVal searchTag As CTag) As Boolean
        For Each tag As CTag In m_tagListSingles
            If tag.Tagnumber.TagNumber64 = searchTag.Tagnumber.TagNumber64 Then Return True
        Next

        Return False
    End Function

    Public Function findTagnumber(ByVal tagList As List(Of CTag), ByVal searchTag As CTag) As CTag
        Dim tagNumber64 As ULong = searchTag.Tagnumber.TagNumber64

        For Each tag As CTag In tagList
            If tag.Tagnumber.TagNumber64 = tagNumber64 Then Return tag
        Next

        Return Nothing
    End Function

    Public Function findTagnumber(ByVal searchTag As CTag) As CTag
        Return findTagnumber(m_tagList, searchTag)
    End Function

    ''' <summary>
    ''' With tag numbers A, B, A, the list becomes A, B and Doubles holds the second A. Null tag
    ''' numbers are never counted as duplicates when the null-tag feature is on. Clear followed by
    ''' AddRange keeps the same list object, so a reference taken from Items still sees the result.
    ''' </summary>
    Public Sub removeDoubles()
        Dim singleTag As Boolean

        m_tagListSingles = New List(Of CTag)
        m_tagListDoubles = New List(Of CTag)

        For Each tag As CTag In m_tagList
            ' Every tag here must have a Tagnumber.
            If tag.Tagnumber.isNumberNull AndAlso myAppSettings.hasFeatureNulltags Then
                singleTag = False
            Else
                singleTag = findSingleTagnumber(tag)
            End If

            If singleTag Then
                m_tagListDoubles.Add(tag)
            Else
                m_tagListSingles.Add(tag)
            End If
        Next

        m_tagList.Clear()
        m_tagList.AddRange(m_tagListSingles)
    End Sub

    Public Function getDoubles() As String()
        Dim l As New List(Of String)
        For Each tag In Doubles
            l.Add(tag.ToStringInShowDoubles)
        Next

        Return l.ToArray
    End Function

    Public Function FindTag(ByVal searchTag As CTag) As CTag
        Return FindTag(Me, searchTag)
    End Function

    ''' <summary>
    ''' Matches on the tag number as FindTag does, and then also requires an equal VID and alert id.
    ''' </summary>
    Public Function findTagExact(ByVal searchTag As CTag) As CTag
        Dim tag As CTag = FindTag(Me, searchTag)
        If tag Is Nothing Then Return Nothing
        If tag.Vid <> searchTag.Vid Then Return Nothing
        If tag.AlertId <> searchTag.AlertId Then Return Nothing
        Return tag
    End Function

    ''' <summary>
    ''' Compares the 64-bit tag numbers when both tags have one. If either has none, it falls back
    ''' to comparing the EID strings. Returns the first match.
    ''' </summary>
    Public Shared Function FindTag(ByVal linkList As CLinkList, ByVal searchTag As CTag) As CTag
        For Each tag As CTag In linkList.Items
            If tag.Tagnumber Is Nothing OrElse searchTag.Tagnumber Is Nothing Then
                If tag.Eid = searchTag.Eid Then Return tag
            Else
                If tag.Tagnumber.TagNumber64 = searchTag.Tagnumber.TagNumber64 Then Return tag
            End If
        Next

        Return Nothing
    End Function

End Class
