' Hosts the reader-memory window: it downloads recorded data from a connected reader into the
' shared myMemoryGroupsList, lists the groups in one list view and shows the selected group's
' records in another, and saves, exports or hands those records on. APR500-family readers send all
' records in one reply, which is split into groups at separator records; other readers first send
' only the group list, and each group's records are fetched the first time it is shown, while its
' Count is below CountExpected. Changing the selection in the group list drives display through
' showCurrentMemoryGroup, which downloads again first if the reader's serial number differs from
' the one cached at the last download. Download requests are wrapped in RX_begin and RX_end calls
' on myForm1, and the group-filling downloads switch the reader to the all-items format and
' restore the previous format afterwards. Most application-wide broadcasts act here only when
' their parameter is this form's id or 0.
Imports System.ComponentModel
Imports System.IO

Public Class FormMemory
    ''' <summary>
    ''' Bound WithEvents to the shared broadcaster, so broadcaster_BroadcastReceived sees every
    ''' message sent in the application, including ones this form sends itself.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Id of this window, compared against broadcast parameters and sent with MSG_FORM_ACTIVATED.
    ''' </summary>
    Dim m_id As Integer
    ''' <summary>
    ''' Set by setCurrentMemoryGroup from the first selected row of the group list; Nothing when
    ''' nothing valid is selected.
    ''' </summary>
    Dim currentMemoryGroup As CMemoryGroup
    ''' <summary>
    ''' Serial number of the reader the current group list came from, stored at the start of
    ''' Memory_download; is_new_reader compares against it.
    ''' </summary>
    Dim currentReaderSerialNumber As String
    ''' <summary>
    ''' While True, selection changes in the record list skip their status bar refresh, so a
    ''' select-all refreshes once instead of once per item.
    ''' </summary>
    Dim bUpdating As Boolean = False

    '-- c'tor --
    '
    Public Sub New(ByVal id As Integer)
        InitializeComponent()
        ' The id must be stored before anything that sends or filters broadcasts by it. The tags
        ' are set here, before Load runs setCaptions.
        m_id = id
        setMyTags()
        modMouseMove.addTranslationMouseHandlers_toolStrip(ContextMenuListviewMemoryGroups)
        modMouseMove.addTranslationMouseHandlers_toolStrip(ContextMenuOptions)
        MenuSeparatorExportToLinklist.Visible = True
        MenuItemExportRecordsToLinklist.Visible = True
    End Sub

    '-- handle broadcast messages --
    '
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        ' Parameter 0 addresses every form, so a message is accepted either when it carries this
        ' form's id or when it carries 0.
        Return iParameter = m_id OrElse iParameter = 0
    End Function

    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        'be careful with this handler because it is used in every form and boadcast is sent application wide
        Select Case messageId
            ' Activation accepts only an exact id match, not the 0 that other commands accept.
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                If iParameter = m_id Then
                    Activate()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If isMsgForMe(iParameter) Then
                    updateGUI()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If isMsgForMe(iParameter) Then
                    Me.Panel1.Enabled = False
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If isMsgForMe(iParameter) Then
                    Me.Panel1.Enabled = True
                End If
            ' Display format and autosize changes apply to all forms and are not filtered by
            ' parameter.
            Case CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED
                showMemoryGroupFromList()
            Case CBroadCaster.BroadcastMessageId.MSG_AUTOSIZELISTVIEWCOLUMNS_CHANGED
                autoResizeListView()
            Case CBroadCaster.BroadcastMessageId.MSG_LISTVIEW_COLUMN_ORDER_CHANGED
                If isMsgForMe(iParameter) Then
                    ' Column order comes from settings, so widths are recomputed afterwards for
                    ' the new order.
                    reorderListViewColumns()
                    autoResizeListView()
                End If
        End Select
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.Activated
        ' Announces this form's id so other parts of the application can tell which window became
        ' active.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)
        Me.Focus()
    End Sub

    '-- update_gui --
    Public Sub updateGUI()
        ' Enables download and clear only while connected. Save and export need a selected group
        ' that already holds records, so groups listed but not yet downloaded keep them disabled.
        Dim bConnected As Boolean
        bConnected = myConnection.Connected

        ButtonMemoryDownloadGroups.Enabled = bConnected
        ButtonMemoryDownload.Enabled = bConnected
        ButtonMemoryClear.Enabled = bConnected
        '
        Dim bGroupSelected As Boolean
        bGroupSelected = False
        If ListViewMemoryGroupList.SelectedIndices.Count > 0 Then
            Dim selectedIndex As Integer
            selectedIndex = ListViewMemoryGroupList.SelectedIndices(0)
            ' The index is checked against the model list because the list view and
            ' myMemoryGroupsList are filled in the same order but could briefly differ in length.
            If selectedIndex < myMemoryGroupsList.Count Then
                bGroupSelected = (myMemoryGroupsList.MemoryGroups(selectedIndex).Count > 0)
            End If
        End If
        MenuItemSave.Enabled = bGroupSelected
        MenuItemExportExcel.Enabled = bGroupSelected
        MenuItemExportMemoryToFile.Enabled = bGroupSelected

        'stb memory
        updateStatusBars()

        ' Copying records to the link list needs at least one record row selected in the record
        ' list.
        MenuItemExportRecordsToLinklist.Enabled = Me.ListViewMemoryGroup.SelectedItems.Count > 0
    End Sub

    Private Sub updateStatusBars()
        ' Refreshes both status bars; each picks its text from the current item and selection
        ' counts of its own list.
        updateStatusBarLabelMemoryGroupList()
        updateStatusBarLabelMemoryGroup()
    End Sub

    ''' <summary>
    ''' Select Case True takes the first branch whose condition holds. For example, 5 groups with 2
    ''' selected give caption 2.201 with %1 replaced by 5 and %2 by 2; 5 groups with none selected
    ''' give caption 2.200 with %1 = 5; an empty list gives empty text.
    ''' </summary>
    Private Sub updateStatusBarLabelMemoryGroupList()
        Dim l_count As Integer = Me.ListViewMemoryGroupList.Items.Count
        Dim l_selected As Integer = Me.ListViewMemoryGroupList.SelectedIndices.Count

        Dim l_text As String
        Select Case True
            Case l_count < 1
                l_text = ""
                ' The label's Tag mirrors the caption key used for the text, prefixed with k, or
                ' is cleared with the text.
                UcSimpleStatusBarMemoryGroupList.LabelText.Tag = ""
            Case l_selected > 0
                l_text = getCaption("2.201")
                l_text = l_text.Replace("%1", l_count)
                l_text = l_text.Replace("%2", l_selected)
                UcSimpleStatusBarMemoryGroupList.LabelText.Tag = "k2.201"
            Case Else
                l_text = getCaption("2.200").Replace("%1", l_count)
                UcSimpleStatusBarMemoryGroupList.LabelText.Tag = "k2.200"
        End Select
        Me.UcSimpleStatusBarMemoryGroupList.Text = l_text
    End Sub

    ''' <summary>
    ''' Same three-way choice as the group-list bar, using captions 2.202 and 2.203 and the record
    ''' list's counts.
    ''' </summary>
    Private Sub updateStatusBarLabelMemoryGroup()
        Dim l_count As Integer = Me.ListViewMemoryGroup.Items.Count
        Dim l_selected As Integer = Me.ListViewMemoryGroup.SelectedIndices.Count

        Dim l_text As String
        Select Case True
            Case l_count < 1
                l_text = ""
                UcSimpleStatusBarMemoryGroup.LabelText.Tag = ""
            Case l_selected > 0
                l_text = getCaption("2.203")
                l_text = l_text.Replace("%1", l_count)
                l_text = l_text.Replace("%2", l_selected)
                UcSimpleStatusBarMemoryGroup.LabelText.Tag = "k2.203"
            Case Else
                l_text = getCaption("2.202").Replace("%1", l_count)
                UcSimpleStatusBarMemoryGroup.LabelText.Tag = "k2.202"
        End Select
        Me.UcSimpleStatusBarMemoryGroup.Text = l_text
    End Sub

    Private Sub FormMemory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case "+"c
                ' Scales both list fonts together, by 10 percent up on + and down on -; repeated
                ' presses compound, so two + presses give a factor of about 1.21.
                changeFontSize(Me.ListViewMemoryGroup, 1.1)
                changeFontSize(Me.ListViewMemoryGroupList, 1.1)
            Case "-"c
                changeFontSize(Me.ListViewMemoryGroup, 0.9)
                changeFontSize(Me.ListViewMemoryGroupList, 0.9)
        End Select
    End Sub

    '-- load --
    Private Sub FormMemory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setCaptions()   'must be called everytime a control has been created dynamically
        '
        ToolStripMemory.ImageList = myImageList48
        ' The tool strip's image list must be assigned before the layout helper runs and the
        ' 48-pixel images are set below.
        CGuiHelper.initLayout_ToolStrip(Me.ToolStripMemory)
        initListViews()
        '
        Dim b As ToolStripDropDownButton
        b = ButtonFileMenu
        b.ToolTipText = "Save downloaded data to file"
        b.Image = modResources.image_menuFile_48
        Dim m As ToolStripMenuItem
        m = MenuItemSave
        m.ToolTipText = "Save downloaded data to file"
        m.Image = modResources.image_menuItemSave_48
        MenuItemLoad.Image = modResources.image_menuItemLoad_48
        '
        m = MenuItemExportExcel
        m.ToolTipText = "Create new Excel sheet from selected groups"
        m.Image = modResources.image_menuItemExportExcel_48
        '
        m = MenuItemExportMemoryToFile
        m.ToolTipText = "Export downloaded data to file"
        m.Image = modResources.image_menuItemExport_48
        '
        MenuItemExportRecordsToLinklist.Image = modResources.image_linklist_48
        MenuItemExportRecordsToLinklistNew.Image = modResources.image_menuItemExportRecordsNew_48
        MenuItemExportRecordsToLinklistAppend.Image = modResources.image_menuItemExportRecordsAppend_48
        MenuItemDownloadAllGroups.Image = modResources.image_menuItemDownloadAll_48
        '
        Dim btn As ToolStripButton
        btn = ButtonMemoryDownloadGroups
        ' This download button stays hidden; downloads start from ButtonMemoryDownload or its menu
        ' items.
        btn.Visible = False
        btn.Image = modResources.image_buttonDownload_48
        ButtonMemoryClear.Image = modResources.image_buttonEraseList_48
        ButtonMemoryDownload.Image = modResources.image_buttonDownload_48
        MenuItemDownloadGroupList.Image = modResources.image_menuItemDownloadGroups_48
        MenuItemDownloadAll.Image = modResources.image_menuItemDownloadAll_48
        '
        With Me.LabelTitle
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .TextImageRelation = TextImageRelation.TextBeforeImage
            .Image = modResources.image_memory_48
        End With

        '
        Me.SplitContainerMemory.Dock = DockStyle.Fill
        '
        Me.UcSimpleStatusBarMemoryGroup.BringToFront()
        With Me.ListViewMemoryGroup
            .Dock = DockStyle.Fill
            .BringToFront()
        End With
        Me.UcSimpleStatusBarMemoryGroupList.SendToBack()
        With Me.ListViewMemoryGroupList
            .Dock = DockStyle.Fill
            .BringToFront()
        End With
        ' Column sizing needs the final docked size, so it runs after the docking setup above.
        ListViewMemoryGroupsColumnResize()
        '
        updateGUI()
        ' The options button on the record status bar follows the application setting; clicking it
        ' opens ContextMenuOptions.
        Me.UcSimpleStatusBarMemoryGroup.MenuButton = myAppSettings.OptionsMenuInListWindowsEnabled
        autoResizeListView()
    End Sub

    Private Sub setMyTags()
        ' The form id goes into Me.Tag, which setCaptions and registerCaptions pass to the caption
        ' helpers; the fixed numeric Tags mark each menu item, button and column header.
        Me.Tag = FormID.FID_MEMORY
        LabelTitle.Tag = 1
        Me.ButtonFileMenu.Tag = 10
        Me.MenuItemSave.Tag = 11
        Me.MenuItemExportExcel.Tag = 13
        Me.MenuItemExportMemoryToFile.Tag = 14
        Me.MenuItemExportRecordsToLinklist.Tag = 15
        Me.MenuItemExportRecordsToLinklistNew.Tag = 16
        Me.MenuItemExportRecordsToLinklistAppend.Tag = 17
        ButtonMemoryDownload.Tag = 20
        MenuItemDownloadGroupList.Tag = 21
        MenuItemDownloadAll.Tag = 22
        ButtonMemoryClear.Tag = 40
        Me.MenuItemChangeDisplayOptions.Tag = 50
        Me.MenuItemSetDataExportOptions.Tag = 51
        'listview's column headers
        ColumnMemoryGroups.Tag = 80
        ColumnHeaderSeqNo.Tag = 90
        ColumnHeaderDate.Tag = 91
        ColumnHeaderTime.Tag = 92
        ColumnHeaderEID.Tag = 93
        ColumnHeaderVID.Tag = 94
        ColumnHeaderAlert.Tag = 95
        ColumnHeaderTagType.Tag = 96
        ColumnHeaderJdWeight.Tag = 97
        ColumnHeaderJdBarcode.Tag = 98
        ColumnHeaderJdBarcodeType.Tag = 99
        MenuItemDownloadAllGroups.Tag = 100
        ColumnHeaderJdTemperature.Tag = 101
    End Sub

    '-- initListViews --
    '
    Private Sub initListViews()
        ' The group list's icons come from the 16-pixel image list, which holds the
        ' Records_2_16.png key used to mark fully loaded groups.
        ListViewMemoryGroupList.SmallImageList = myImageList16
        initListView_memoryType(Me.ListViewMemoryGroup)
        initListView_memoryType(Me.ListViewMemory)
        ' Column names are the keys that autoResizeListView uses for minimum widths, so they must
        ' match those strings. Reordering runs last, after the names are assigned.
        ColumnHeaderSeqNo.Name = "SN"
        ColumnHeaderDate.Name = "DATE"
        ColumnHeaderTime.Name = "TIME"
        ColumnHeaderEID.Name = "EID"
        ColumnHeaderVID.Name = "VID"
        ColumnHeaderAlert.Name = "AT"
        ColumnHeaderTagType.Name = "TT"
        ColumnHeaderJdWeight.Name = "JDW"
        ColumnHeaderJdBarcode.Name = "JDB"
        ColumnHeaderJdBarcodeType.Name = "JDBT"
        ColumnHeaderJdTemperature.Name = "JDT"
        reorderListViewColumns()
    End Sub

    Private Sub reorderListViewColumns()
        Dim itemSequence As CItemSequence
        ' Builds the column key sequence from the memory display setting and reorders the record
        ' list's columns to match it.
        itemSequence = New CItemSequenceMemoryDisplay(mySettings.DisplayItemSequenceMemory)
        modListView.lv_reorderColumns(Me.ListViewMemoryGroup, itemSequence.getAllItemKeys)
    End Sub

    ''' <summary>
    ''' Detail view with full-row selection. HideSelection off keeps the selection visible while
    ''' focus is in the group list.
    ''' </summary>
    Private Sub initListView_memoryType(ByVal lv As ListView)
        lv.View = View.Details
        lv.GridLines = True
        lv.FullRowSelect = True
        lv.HideSelection = False
    End Sub

    Private Sub Memory_getAllFromReader()
        Dim status As Integer

        ' Downloads the whole memory as one flat list into myMemory and fills ListViewMemory. The
        ' Boolean passed is the negation of IsApr500Family.
        myForm1.RX_begin(SID.STATUS_download_recorded_data)
        status = CMemoryList.sendCommandGetMemory(Not myReaderVersion.IsApr500Family)
        myForm1.RX_end(False)

        Select Case status
            Case Is < 0
                CGuiHelper.MsgBoxError_failed_to_download_recorded_data_from_reader(status)
            ' A status of 0, 1 or 2 is treated as an empty memory, a negative one as a failure;
            ' only larger values build a record list.
            Case 0, 1, 2
                CGuiHelper.MsgBoxInfo_erader_memory_empty()
            Case Else
                myMemory = New CMemoryList(myRxMachine.SubItemsList)
                myMemory.ItemsToListView(ListViewMemory)
        End Select
    End Sub

    Private Sub Memory_downloadAllRecordsAndSortInGroups()
        Dim status As Integer
        Dim memorySizeFromReader As Integer

        ' Stays -1 unless the memory info reply has three lines; only then is a size read and used
        ' as the progress total.
        memorySizeFromReader = -1
        ' The model and both list views are cleared before downloading, so a failed download
        ' leaves them empty rather than stale.
        myMemoryGroupsList.Clear()
        ListViewMemoryGroupList.Items.Clear()
        ListViewMemoryGroup.Items.Clear()
        myForm1.RX_begin(SID.STATUS_download_recorded_data)

        'muss neu downloaden falls format geändert hat weil data formatand group size abhängig davon
        Dim downloadFormat As Integer = -1
        ' The previous format is expected back in the second argument, which is why the enum is
        ' copied back into downloadFormat. While it stays -1, the restore step below is skipped.
        Dim l_downloadFormat As CConstants.TagDownloadFormat = downloadFormat
        CReaderCommands.set_download_format(CConstants.TagDownloadFormat.ALL_ITEMS, l_downloadFormat)
        downloadFormat = l_downloadFormat

        'get memory size
        status = CMemoryList.sendCommandGetMemoryInfo()
        If status = 3 Then
            '3 line info output
            memorySizeFromReader = myRxMachine.SubItems(1)(0)
            myForm1.RX_begin(SID.STATUS_download_recorded_data, memorySizeFromReader)
        End If

        'get memory
        status = CMemoryList.sendCommandGetMemory(Not (myReaderVersion.IsApr500Family))
        Select Case status
            ' Only replies longer than two lines contain records; shorter ones leave the group
            ' list empty, and the status is reported to the user after the format restore.
            Case Is > 2
                'some records received
                _sortRecordsInGroups(myRxMachine.SubItemsList)
            Case Else
                'no records received
                '
        End Select
        'restore format
        If downloadFormat > -1 AndAlso downloadFormat <> CConstants.TagDownloadFormat.ALL_ITEMS Then
            CReaderCommands.set_download_format(downloadFormat)
        End If
        myForm1.RX_end(True)

        Select Case status
            Case Is < 0
                CGuiHelper.MsgBoxError_failed_to_download_recorded_data_from_reader(status)
            Case 0, 1, 2
                CGuiHelper.MsgBoxInfo_erader_memory_empty()
            Case Else
                For Each mg As CMemoryGroup In myMemoryGroupsList.MemoryGroups
                    Dim l_listViewItem As ListViewItem = ListViewMemoryGroupList.Items.Add(mg.ToString)
                    ' Groups built here already hold all their records, so they get the loaded
                    ' icon at once. Each row's Tag keeps its group.
                    l_listViewItem.ImageKey = "Records_2_16.png"
                    l_listViewItem.Tag = mg
                Next
                ListViewMemoryGroupsColumnResize()
                With ListViewMemoryGroupList
                    If .Items.Count > 0 Then
                        ' Selecting the first row raises SelectedIndexChanged, which shows that
                        ' group's records.
                        .SelectedIndices.Clear()
                        .SelectedIndices.Add(0)
                    End If
                    .Select()
                End With
        End Select
    End Sub

    '-- _sortRecordsInGroups --
    '
    Private Sub _sortRecordsInGroups(ByVal receivedSubItemsList As System.Collections.ArrayList)
        ' Walks the reply lines in order; each separator record starts a new group. Example:
        ' separator A, record, record, separator B, record gives group A with records indexed 0
        ' and 1 and group B with one record indexed 0.
        Dim mr As CMemoryRecord
        Dim recordCounter As Integer = 0
        Dim mg As CMemoryGroup = Nothing

        '-- split commands into record info --
        '
        For Each commandParams As String() In receivedSubItemsList
            mr = CMemoryRecord.NewRecordFromFields(commandParams)
            ' Lines that do not parse into a record are skipped without affecting the group or the
            ' counter.
            If mr IsNot Nothing Then
                If mr.IsGroupSeparator Then
                    'new group
                    If mg IsNot Nothing Then
                        'save prev group info
                        mg.CountExpected = mg.Count
                    End If
                    mg = New CMemoryGroup(mr)
                    myMemoryGroupsList.Add(mg)
                    ' Record indexes restart at 0 in each group.
                    recordCounter = 0
                Else
                    'add record to memory
                    If mg Is Nothing Then
                        'make artificial group, every line has format 2
                        mg = New CMemoryGroup
                        ' Records that arrive before any separator go into a synthetic group named
                        ' Group 1, timestamped from its first record.
                        mg.Name = "Group 1"
                        mg.CreationTimeStamp = mr.GetTimeStamp
                        myMemoryGroupsList.Add(mg)
                    End If
                    mr.Index = recordCounter
                    mg.addItem(mr)
                    recordCounter += 1
                End If
            End If
        Next
        '
        If mg IsNot Nothing Then
            'save last group info
            mg.CountExpected = mg.Count
        End If
    End Sub

    Private Sub Memory_download()
        ' The serial number is cached before downloading. The selection change that the download
        ' triggers then sees the same reader and does not download again.
        currentReaderSerialNumber = myReaderVersion.SerialNumber(True)
        myProgress.Caption = modStrings._SID(SID.PROGRESS_TITLE_download_data_from_reader)
        ' APR500-family readers deliver everything in one request. Other readers deliver the group
        ' list first, after their firmware features are read so that the format can be checked.
        If myReaderVersion.IsApr500Family Then
            Memory_downloadAllRecordsAndSortInGroups()
        Else
            myReaderVersion.getReaderFirmwareFeatures()  ' damit format geprüft werden kann
            Memory_downloadGroups()
        End If
    End Sub

    '-- Memory_downloadGroups --
    '
    Private Sub Memory_downloadGroups()
        myMemoryGroupsList.Clear()
        ListViewMemoryGroupList.Items.Clear()
        ListViewMemoryGroup.Items.Clear()
        ' Progress starts at 0 because the number of groups is not known before the reply.
        myForm1.RX_begin(SID.STATUS_get_groups_from_reader_memory, 0)
        '
        Dim status As Integer
        ' Requests only the group headers. Each group's records are fetched later by
        ' Memory_downloadGroup when the group is first shown.
        status = sendCommand("XGGROUPS")
        myForm1.RX_end(True)
        Select Case status
            Case Is < 0
                CGuiHelper.MsgBoxError_failed_to_download_recorded_data_from_reader(status)
            Case 0, 1, 2
                CGuiHelper.MsgBoxInfo_erader_memory_empty()
            Case Else
                '-- parse reply --
                Dim mg As CMemoryGroup
                ' Reports how many reply lines, one per group, were received.
                myStatusBar.setText_Status(String.Format((modStrings._SID(SID.INFO_0_groups_from_reader_memory_received)), myRxMachine.SubItemsList.Count))
                For Each commandParams As String() In myRxMachine.SubItemsList
                    mg = New CMemoryGroup(commandParams)
                    myMemoryGroupsList.Add(mg)
                    Dim l_listViewItem As ListViewItem = ListViewMemoryGroupList.Items.Add(mg.ToString)
                    ' No icon yet: a group gets the loaded icon only after all its records are
                    ' shown, in showMemoryGroupFromList.
                    l_listViewItem.ImageKey = ""
                    l_listViewItem.Tag = mg
                Next
                ListViewMemoryGroupsColumnResize()
                With ListViewMemoryGroupList
                    If .Items.Count > 0 Then
                        .SelectedIndices.Clear()
                        ' Selecting the first row triggers SelectedIndexChanged, which downloads
                        ' and shows that group.
                        .SelectedIndices.Add(0)
                    End If
                    .Select()
                End With
        End Select
    End Sub

    Private Sub setMemoryGroupCreationTimestampFromFirstRecord(ByVal mg As CMemoryGroup, ByVal indexInMemoryGroupList As Integer)
        With mg
            ' A year before 2000 is taken to mean no real creation time. Example: a group
            ' timestamped in 1999 that holds records takes its first record's timestamp instead. A
            ' group with no records keeps its value.
            If .CreationTimeStamp.Year < 2000 AndAlso .Count >= 1 Then
                .CreationTimeStamp = .GetRecord(0).GetTimeStamp
                ' The list row text is rebuilt from the group only when the index points at an
                ' existing row; -1 skips it.
                If indexInMemoryGroupList > -1 AndAlso indexInMemoryGroupList < Me.ListViewMemoryGroupList.Items.Count Then
                    Me.ListViewMemoryGroupList.Items(indexInMemoryGroupList).Text = .ToString
                End If
            End If
        End With
    End Sub

    Private Sub Memory_downloadAllGroups()
        ' Needs a connection and at least one listed group.
        If myConnection.Connected AndAlso myMemoryGroupsList.Count >= 1 Then
            ' This flag on myForm1 is True only for the duration of the selection loop and is
            ' reset before the closing RX_end.
            myForm1.todoNurTestDontHideProgress = True
            '-- "reselect" each group to read in content --
            Dim selectedGroup As Integer = lv_getSelectedIndex(Me.ListViewMemoryGroupList)
            ' Selecting each row in turn raises SelectedIndexChanged, which downloads any group
            ' not yet complete, so every group ends up loaded; the original selection is restored
            ' afterwards.
            For index As Integer = 0 To Me.ListViewMemoryGroupList.Items.Count - 1  'ugly but simple, for the moment
                lv_setSelectedIndex(Me.ListViewMemoryGroupList, index)
            Next
            lv_setSelectedIndex(Me.ListViewMemoryGroupList, selectedGroup)
            myForm1.todoNurTestDontHideProgress = False

            myForm1.RX_end(True)
        End If
    End Sub

    Private Function _sendRequest_getGroupData(ByVal groupId As String) As enumCommandResult
        ' Sends the group id with one of two command strings, chosen by whether the reader reports
        ' Supports_join_data.
        Return sendCommand(If(myReaderVersion.Supports_join_data, "XGGROUPX", "XGGROUP"), groupId)
    End Function

    Private Function Memory_downloadGroup(ByVal mg As CMemoryGroup) As Integer
        If myConnection.Connected Then
            ' The group's expected record count sets the progress total.
            myForm1.RX_begin(String.Format(_SID(SID.STATUS_get_data_from_group_0), mg.Name), mg.CountExpected)
            Dim status As Integer = -1
            Dim downloadFormat As Integer = -1
            ' The group request is sent only if switching to the all-items format succeeds;
            ' otherwise status stays -1 and the failure message is shown.
            If CReaderCommands.set_download_format(CConstants.TagDownloadFormat.ALL_ITEMS, downloadFormat) Then
                status = _sendRequest_getGroupData(mg.GroupId)
            End If
            myForm1.RX_end(True)

            '-- get only received 2-zeilen --
            If status > 2 Then
                ' Replies of more than two lines carry records. The reply lines are passed first
                ' to addFields and then to addData on the group.
                mg.addFields(myRxMachine.SubItemsList)
                mg.addData(myRxMachine.SubItemsList)
            End If
            'restore downloadformat
            If downloadFormat > -1 AndAlso downloadFormat <> CConstants.TagDownloadFormat.ALL_ITEMS Then
                CReaderCommands.set_download_format(downloadFormat)
            End If

            '-- output --
            Select Case status
                Case Is < 0
                    CGuiHelper.MsgBoxError_failed_to_download_recorded_data_from_reader(status)
                ' A reply of two lines or fewer adds no records and shows no message.
                Case 0, 1, 2
                    '
                Case Else
                    myStatusBar.setText_Status(String.Format((_SID(SID.INFO_0_records_received_from_reader)), mg.Count))
            End Select
            ' Returns focus to the group list after the progress display ends.
            Me.ListViewMemoryGroupList.Select()
            Return status
        End If
    End Function

    Private Sub showMemoryGroup(ByVal mg As CMemoryGroup)
        If mg IsNot Nothing Then
            Me.Cursor = Cursors.WaitCursor
            ' Incomplete groups are downloaded before display. Afterwards, a group with no real
            ' timestamp takes its first record's time, and its row text is refreshed.
            If mg.Count < mg.CountExpected Then
                'memory group not yet completely downloaded
                Memory_downloadGroup(mg)
                setMemoryGroupCreationTimestampFromFirstRecord(mg, lv_getSelectedIndex(Me.ListViewMemoryGroupList))
            End If
            ' Fills the record list, then reapplies column order and widths because the rows and
            ' columns have been rebuilt.
            mg.ItemsToListView(Me.ListViewMemoryGroup, 1)
            reorderListViewColumns()
            autoResizeListView()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    '-- showMemoryGroupFromList --
    '
    Private Sub showMemoryGroupFromList()
        ' Shows the group behind the first selected row. After the records are shown, the row gets
        ' the loaded icon if the group is not empty and every record is in the record list.
        If ListViewMemoryGroupList.SelectedIndices.Count >= 1 Then
            Dim selectIndex As Integer = ListViewMemoryGroupList.SelectedIndices(0)
            If selectIndex >= 0 Then
                showMemoryGroup(myMemoryGroupsList.MemoryGroups(selectIndex))
                With myMemoryGroupsList.MemoryGroups(selectIndex)
                    If .Count > 0 AndAlso .Count = Me.ListViewMemoryGroup.Items.Count Then
                        lv_selectedItem(Me.ListViewMemoryGroupList).ImageKey = "Records_2_16.png"
                    End If
                End With
            End If
        End If
    End Sub

    '-- showCurrentMemoryGroup --
    '
    Private Sub showCurrentMemoryGroup()
        ' A change of reader discards the current list and downloads again. Otherwise the selected
        ' group is recorded and shown.
        If is_new_reader() Then
            Memory_download()
        Else
            setCurrentMemoryGroup()
            showMemoryGroupFromList()
        End If
    End Sub

    Private Sub setCurrentMemoryGroup()
        currentMemoryGroup = Nothing
        If ListViewMemoryGroupList.SelectedIndices.Count >= 1 Then
            Dim selectIndex As Integer = ListViewMemoryGroupList.SelectedIndices(0)
            ' Indexes past the end of the model list leave currentMemoryGroup as Nothing.
            If selectIndex < myMemoryGroupsList.Count Then
                currentMemoryGroup = myMemoryGroupsList.MemoryGroups(selectIndex)
            End If
        End If
    End Sub

    Private Sub setSelectionFlagsInMemoryGroupsList()
        ' Copies the group list's selection into each group's Selected flag. Save, export and the
        ' Excel export call this first, and suggest_filename_export_memory reads these flags. Row
        ' i must correspond to group i.
        For index As Integer = 0 To myMemoryGroupsList.MemoryGroups.Count - 1   'ugly but simple, for the moment
            myMemoryGroupsList.MemoryGroups(index).Selected = ListViewMemoryGroupList.SelectedIndices.Contains(index)
        Next
    End Sub

    Private Sub ButtonMemoryDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemoryDownloadGroups.Click
        Memory_download()
    End Sub

    Private Sub writeMemoryFile(ByVal filename As String)
        Dim data As String
        Dim s As Text.StringBuilder = New System.Text.StringBuilder
        ' Writes one comma-separated line per record in myMemory, numbered from 1, for example
        ' 1,EID,VID,time,date. Write errors are shown in a message box.
        For index As Integer = 1 To myMemory.Items.Count Step 1
            Dim item As CMemoryRecord
            item = myMemory.Items(index - 1)
            data = String.Format("{0},{1},{2},{3},{4}", index, item.Eid, item.Vid, item.TimeString, item.DateString)
            item = Nothing
            s.AppendLine(data)
        Next
        Try
            My.Computer.FileSystem.WriteAllText(filename, s.ToString, False)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    '-- Memory_saveToFile --
    '
    Private Sub Memory_saveToFile()
        ' The chosen folder is remembered in myPath.Path_memory only when the file name passes
        ' CPath.is_fileName_allowed. Save errors are shown to the user and not rethrown.
        Dim dialog As New SaveFileDialog
        dialog.Filter = getFileFilter_recorded_data()
        dialog.Title = _SID(SID.DIALOG_TITLE_save_recorded_data)
        dialog.InitialDirectory = myPath.Path_memory
        dialog.DefaultExt = "alRecords"
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If CPath.is_fileName_allowed(dialog.FileName) Then
                myPath.Path_memory = Path.GetDirectoryName(dialog.FileName)
                Try
                    myMemoryGroupsList.saveToFile(dialog.FileName)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    Private Sub Memory_save()
        ' Selection flags must be updated before saving, and the GUI is refreshed afterwards.
        setSelectionFlagsInMemoryGroupsList()
        Memory_saveToFile()
        updateGUI()
    End Sub

    Public Function Memory_exportToFile() As Windows.Forms.DialogResult
        ' Returns the dialog's result so callers can tell whether an export was attempted. A
        ' disallowed file name turns OK into Cancel; an exception during export is shown, but the
        ' result stays OK.
        Memory_exportToFile = Windows.Forms.DialogResult.Cancel
        Dim dialog As New SaveFileDialog
        dialog.Filter = getFileFilterExport()
        dialog.Title = _SID(SID.DIALOG_TITLE_export_recorded_data)
        dialog.DefaultExt = "txt"
        dialog.FileName = suggest_filename_export_memory()
        dialog.InitialDirectory = myPath.Path_memory
        ' Applies the last export file from settings to the dialog, after the suggested name and
        ' folder have been set.
        set_fileDialogProps(dialog, mySettings.ExportLastFileMemory)
        Memory_exportToFile = dialog.ShowDialog
        If Memory_exportToFile = Windows.Forms.DialogResult.OK Then
            If CPath.is_fileName_allowed(dialog.FileName) Then
                mySettings.ExportLastFileMemory = dialog.FileName
                Try
                    myMemoryGroupsList.exportToFile(dialog.FileName)
                    ' Records the exported file in myExportFile only after exportToFile returns
                    ' without an exception.
                    myExportFile.FullFileName = dialog.FileName
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Else
                Memory_exportToFile = Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Function

    Private Sub Memory_export()
        ' Nothing happens when no groups exist.
        If myMemoryGroupsList.MemoryGroups.Count >= 1 Then
            setSelectionFlagsInMemoryGroupsList()
            Memory_exportToFile()
            updateGUI()
        End If
    End Sub

    Private Sub Memory_clearInReader()
        ' Asks for confirmation first, because this erases the reader's recorded data. The result
        ' is reported as an error for a negative status and as success otherwise.
        If CGuiHelper.MsgBoxConfirm(SID.CONFIRM_clear_all_recorded_data_in_reader) = MsgBoxResult.Yes Then
            Dim status As Integer
            myForm1.TX_begin(SID.STATUS_clearing_recorded_data_in_reader, 0)
            status = CMemoryList.sendEraseMemory()
            myForm1.TX_end(True)
            If status < 0 Then
                CGuiHelper.MsgBoxError(SID.ERROR_failed_to_clear_memory_in_reader, status)
            Else
                CGuiHelper.MsgBoxInfo(SID.INFO_recorded_data_cleared_successfully)
            End If
        End If
    End Sub

    Private Sub ButtonMemoryClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemoryClear.Click
        Memory_clearInReader()
    End Sub

    ''' <summary>
    ''' Fits the single column of the group list to the visible width; it runs after loading, after
    ''' filling and on every resize of the split container.
    ''' </summary>
    Private Sub ListViewMemoryGroupsColumnResize()
        If Me.ListViewMemoryGroupList.Columns.Count >= 1 Then
            With Me.ListViewMemoryGroupList
                'size first column to client area width
                .Columns(0).Width = .ClientSize.Width - 1
            End With
        End If
    End Sub

    Private Sub ListViewMemoryGroupList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewMemoryGroupList.DoubleClick
        showMemoryGroupFromList()
    End Sub

    Private Sub ListViewMemoryGroupList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewMemoryGroupList.SelectedIndexChanged
        showCurrentMemoryGroup()
        updateStatusBars()
    End Sub

    '-- SplitContainerMemory_Resize --
    '
    Private Sub SplitContainerMemory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainerMemory.Resize
        ListViewMemoryGroupsColumnResize()
    End Sub

    Private Sub LabelTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.Click
        CXMenu.ShowAtMousePos(m_id, Me)
    End Sub

    Private Sub LabelTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseEnter
        DirectCast(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub

    Private Sub LabelTitle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseLeave
        DirectCast(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub

    '-- ContextMenuListviewMemoryGroups --
    '
    Private Sub ContextMenuListviewMemoryGroups_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuListviewMemoryGroups.Opening
        ' Enables the download-all entry only while the group list has rows.
        MenuItemDownloadAllGroups.Enabled = Me.ListViewMemoryGroupList.Items.Count > 0
    End Sub

    Private Sub downloadAllGroups()
        ' A different reader gets its group list downloaded first, so the groups downloaded next
        ' belong to it.
        If is_new_reader() Then
            Memory_download()
        End If
        Memory_downloadAllGroups()
    End Sub

    Private Sub MenuItemDownloadAllGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemDownloadAllGroups.Click
        downloadAllGroups()
    End Sub

    Private Sub MenuItemSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSave.Click
        Memory_save()
    End Sub

    Private Sub exportSelecedGroupsToExcel()
        setSelectionFlagsInMemoryGroupsList()
        ' Exports the groups whose Selected flags were set from the list selection just before.
        export_memoryGroupsList(myMemoryGroupsList, Nothing)
    End Sub

    Private Sub MenuItemExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExportExcel.Click
        exportSelecedGroupsToExcel()
    End Sub

    '-- autoResizeListView --
    '
    Private Sub autoResizeListView()
        ' BeginUpdate and EndUpdate suppress redraws during the resize; the last column is
        ' adjusted only after all other widths are final.
        Me.ListViewMemoryGroup.BeginUpdate()
        CGuiHelper.listViewAutoResize(Me.ListViewMemoryGroup)
        ' After autosizing, each named column is widened to at least its minimum, for example EID
        ' to 120 pixels and SN to 40. Names with no matching column are left to the helper.
        CGuiHelper.listViewEnsureMinColumnWidth(Me.ListViewMemoryGroup, "SN", 40)
        CGuiHelper.listViewEnsureMinColumnWidth(Me.ListViewMemoryGroup, "DATE", 80)
        CGuiHelper.listViewEnsureMinColumnWidth(Me.ListViewMemoryGroup, "TIME", 70)
        CGuiHelper.listViewEnsureMinColumnWidth(Me.ListViewMemoryGroup, "EID", 120)
        CGuiHelper.listViewEnsureMinColumnWidth(Me.ListViewMemoryGroup, "VID", 70)
        CGuiHelper.listViewEnsureMinColumnWidth(Me.ListViewMemoryGroup, "AN", 70)
        Me.ListViewMemoryGroup.EndUpdate()
        lv_adjustLastColumn(Me.ListViewMemoryGroup)
    End Sub

    '-- REGISTER_CAPTIONS --
    '
    Public Sub registerCaptions()
        ' Registers the captions of the form and of both context menus, using the form id in
        ' Me.Tag.
        registerCaptions_form(Me, Me.ToolTip1, Me.Tag)
        registerCaptions_toolStrip(Me.Tag, Me.ContextMenuListviewMemoryGroups)
        registerCaptions_toolStrip(Me.Tag, Me.ContextMenuOptions)
    End Sub

    '-- setCaptions --
    '
    Public Sub setCaptions()
        ' Applies the captions to the form and both context menus. The tooltip is forced to show
        ' always while the translation tool is active.
        setCaptions_form(Me, Me.ToolTip1)
        setCaptions_toolstrip(Me.ContextMenuListviewMemoryGroups, Me.Tag)
        setCaptions_toolstrip(Me.ContextMenuOptions, Me.Tag)
        '
        Me.ToolTip1.ShowAlways = translationToolActive
    End Sub

    Private Sub MenuItemExportMemory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExportMemoryToFile.Click
        Memory_export()
    End Sub

    Private Sub ListViewMemoryGroup_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles ListViewMemoryGroup.ColumnWidthChanged
        ' Both width events go to shared list helpers, which can enforce limits while the user
        ' drags a column edge.
        lv_handleColumnWidthChanged(sender, e)
    End Sub

    Private Sub ListViewMemoryGroup_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListViewMemoryGroup.ColumnWidthChanging
        lv_handleColumnWidthChanging(sender, e)
    End Sub

    Private Sub selectAllInListViewMemoryGroup()
        ' Saves and restores the previous flag instead of resetting it to False, so a caller that
        ' set it keeps its suppression. Only the outermost call refreshes the status bars.
        Dim prevUpdating As Boolean = bUpdating
        bUpdating = True
        lv_selectAll(Me.ListViewMemoryGroup)
        bUpdating = prevUpdating
        If bUpdating = False Then
            updateStatusBars()
        End If
    End Sub

    Private Sub ListViewMemoryGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewMemoryGroup.KeyDown
        'Ctrl A selects all items
        Select Case e.KeyCode
            Case Keys.A
                ' Ctrl+A selects every record; Ctrl+C copies the record list through
                ' lv_copyToClipboard.
                If e.Control Then
                    selectAllInListViewMemoryGroup()
                End If
            Case Keys.C
                If e.Control Then
                    lv_copyToClipboard(Me.ListViewMemoryGroup, False)
                End If
        End Select
    End Sub
    Private Function suggest_filename_export_memory() As String
        ' Get the age of the selected group
        suggest_filename_export_memory = String.Empty
        Dim groupDate As Date
        groupDate = Now
        For Index As Integer = 0 To myMemoryGroupsList.MemoryGroups.Count - 1
            If myMemoryGroupsList.MemoryGroups(Index).Selected Then
                groupDate = myMemoryGroupsList.MemoryGroups(Index).CreationTimeStamp
                Exit For
            End If
        Next Index

        'Create file name
        Dim filename As String
        filename = mySettings.ExportFileNameMemory
        'use default file name if no expression stored in settings
        If filename = String.Empty Then filename = _SID(SID.FILENAME_export_memory)

        Return formatStringReplaceDateTime_read(filename, groupDate)
    End Function

    Public Sub Memory_loadFromFile()
        '
        Dim dialog As New OpenFileDialog
        dialog.Filter = getFileFilter_recorded_data()
        dialog.Title = "todo daten laden"
        dialog.InitialDirectory = myPath.Path_memory
        If dialog.ShowDialog = DialogResult.OK Then
            ' Repaints the main form after the dialog closes, before the load starts.
            myForm1.Refresh()
            myPath.Path_memory = Path.GetDirectoryName(dialog.FileName)
            ' Clears the model and both lists, loads the groups from the file, and marks each
            ' loaded group with the loaded icon. Selecting row 0 then shows the first group
            ' through SelectedIndexChanged.
            myMemoryGroupsList.Clear()
            ListViewMemoryGroupList.Items.Clear()
            ListViewMemoryGroup.Items.Clear()
            myMemoryGroupsList.loadFromFile(dialog.FileName)
            For Each mg As CMemoryGroup In myMemoryGroupsList.MemoryGroups
                Dim l_listviewItem As ListViewItem = ListViewMemoryGroupList.Items.Add(mg.ToString)
                l_listviewItem.ImageKey = "Records_2_16.png"
                l_listviewItem.Tag = mg
            Next
            lv_setSelectedIndex(Me.ListViewMemoryGroupList, 0)
        End If
    End Sub

    Private Sub MenuItemLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemLoad.Click
        Memory_loadFromFile()
    End Sub

    '-- Memory_downloadIfNewReader --
    '
    Private Function is_new_reader() As Boolean
        ' True whenever the connected reader's serial number differs from the cached one,
        ' including before any download has cached one.
        Return currentReaderSerialNumber <> myReaderVersion.SerialNumber(True)
    End Function

    Private Sub MenuItemDownloadGroupList_Click(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles MenuItemDownloadGroupList.Click
        Memory_download()
    End Sub

    Private Sub MenuItemDownloadAll_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles MenuItemDownloadAll.Click
        downloadAllGroups()
    End Sub

    Private Sub ButtonMemoryDownload_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMemoryDownload.ButtonClick
        Memory_download()
    End Sub

    '-- ListViewMemoryGroup --
    '
    Private Sub ListViewMemoryGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewMemoryGroup.SelectedIndexChanged
        ' Skipped during a select-all, so the bars update once afterwards instead of once per
        ' item.
        If bUpdating = False Then
            updateStatusBars()
        End If
    End Sub

    Private Sub UcSimpleStatusBarMemoryGroup_MenuClicked() Handles UcSimpleStatusBarMemoryGroup.MenuClicked
        ' Opens the options menu anchored to the status bar's menu button, growing up and to the
        ' left.
        Me.ContextMenuOptions.Show(Me.UcSimpleStatusBarMemoryGroup.LabelMenuButton, New System.Drawing.Point(0, 0), ToolStripDropDownDirection.AboveLeft)
    End Sub

    Private Sub MenuItemChangeDisplayOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemChangeDisplayOptions.Click
        ' Both options handlers open the options dialog at a fixed page key.
        openOptions("16.111.0")
    End Sub

    Private Sub MenuItemConfigureColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openOptions("16.111.0")
    End Sub

    Private Sub MenuItemSetDataExportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSetDataExportOptions.Click
        openOptions("16.115.0")
    End Sub

    Private Sub MenuItemSetMemoryExportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        openOptions("16.115.0")
    End Sub

    Private Sub exportSelectedRecordsToLinklist()
        modImportLinkList.exportMemoryGroupListViewToCurrentLinkList(Me.ListViewMemoryGroup)
    End Sub

    Private Sub exportToLinklistNew()
        ' Starts a new link list only if the current one does not need saving. It is cleared, a
        ' data update is broadcast, and then the selected records are copied in.
        If Not myLinkList.needsToBeSaved Then
            myLinkList.Clear()
            broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_UPDATE_DATA, 3)
            exportSelectedRecordsToLinklist()
        End If
    End Sub
    Private Sub exportToLinklistAppend()
        ' Appending copies the selected record rows into the current link list without clearing
        ' it.
        exportSelectedRecordsToLinklist()
    End Sub

    Private Sub MenuItemExportRecordsToLinklistAppend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExportRecordsToLinklistAppend.Click
        exportToLinklistAppend()
    End Sub

    Private Sub MenuItemExportRecordsToLinklistNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExportRecordsToLinklistNew.Click
        exportToLinklistNew()
    End Sub

    Private Sub FormMemory_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Column widths are recomputed whenever the form is resized.
        autoResizeListView()
    End Sub


End Class
