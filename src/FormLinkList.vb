' Shows the link list held in the shared myLinkList as a filterable, sortable list view, and moves
' it between the reader, files and the clipboard. Reader downloads replace myLinkList with a new
' list built from the receiver's sub-items. Uploads erase the reader's list and then send each tag
' in order. Edits, deletes, filters and loads all end in Linklist_update, which rebuilds every row
' from myLinkList.ListViewItems and sets the dirty flag only when the data itself changed.
' Broadcast messages either refresh the view at once or set bNeedsUpdate, which the next
' activation of the form acts on. Button and menu states are recomputed by updateGUI from the
' connection state, the item count (capped at 10000) and the current selection.
Imports System.IO

Public Class FormLinkList
#Region "Members"
    ''' <summary>
    ''' Shared broadcaster: this form both sends on it (activation) and reacts to its messages
    ''' through broadcaster_BroadcastReceived.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Window id given at construction; broadcasts whose parameter equals it, or 0, are treated as
    ''' addressed to this form.
    ''' </summary>
    Private m_id As Integer
    ''' <summary>
    ''' Set by broadcasts that should not rebuild the view at once; cleared by Linklist_update, and
    ''' checked on activation.
    ''' </summary>
    Private bNeedsUpdate As Boolean = False
    ''' <summary>
    ''' Kept as a field so its FormClosing event can re-enable the main form when the editor runs
    ''' modeless.
    ''' </summary>
    Private WithEvents m_formEdit As FormEditTag
    Private WithEvents m_formEditVid As FormEditVID
    ''' <summary>
    ''' Created lazily by Listview_enable_sorting and dropped by Listview_disable_sorting, so a load
    ''' or download shows rows in list order.
    ''' </summary>
    Private lvwColumnSorter As CListViewColumnSorter
#End Region '#Region "Members"

#Region "Construction"
    Public Sub New(ByVal id As Integer)
        InitializeComponent()
        ' The id must be stored before any broadcast can arrive, because every message filter
        ' compares against it.
        m_id = id
        ' Tags are set here, before Load, because setCaptions in Load and registerCaptions both
        ' pass Me.Tag on.
        setMyTags()
        addTranslationMouseHandlers_toolStrip(ContextMenuListViewLinkList)
        addTranslationMouseHandlers_toolStrip(ContextMenuOptions)
    End Sub
#End Region '#Region "Construction"

#Region "general purpose functions"
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Announces activation first, then catches up on any update that was deferred while the
        ' form was inactive.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)
        If bNeedsUpdate Then
            Me.Refresh()
            ' False: a deferred refresh only redraws the data and does not mark the list as
            ' modified.
            Linklist_update(False)
        End If
    End Sub
#End Region '#Region "general purpose functions"

#Region "update GUI"
    Private Sub LabelTitle_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseEnter
        ' The title label acts as a menu button (see LabelTitle_Click), so the hand cursor is set
        ' on its owning tool strip.
        DirectCast(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub

    Private Sub LabelTitle_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseLeave
        DirectCast(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub

    Public Sub updateGUI()
        ' Reader commands need a connection; upload additionally needs at least one tag, so an
        ' empty list can never be sent and thereby erase the reader.
        Dim isConnected As Boolean = myConnection.Connected()
        ButtonLinkListDownload.Enabled = isConnected
        ButtonLinkListClear.Enabled = isConnected
        ButtonLinkListUpload.Enabled = isConnected _
                                       And (myLinkList.Items.Count > 0)

        ' Save and export need data; adding is blocked at 10000 tags, the same cap used by
        ' Link_editNew, paste and file import.
        MenuItemLinkListSave.Enabled = (myLinkList.Items.Count > 0)
        MenuItemExportLinklistToFile.Enabled = (myLinkList.Items.Count > 0)
        mnuLinkAddNew.Enabled = (myLinkList.Items.Count < 10000)

        ' Edit, delete and VID generation act on the list view's selection, so they are enabled by
        ' selection count rather than by list count.
        mnuLinkEditSelected.Enabled = ListViewLinkList.SelectedItems.Count > 0
        mnuLinkDeleteSelected.Enabled = ListViewLinkList.SelectedItems.Count > 0
        mnuCreateVidsFromEids.Enabled = ListViewLinkList.SelectedItems.Count > 0
        updateStatusBar()
    End Sub

    Private Sub updateStatusBar()
        ' Counts come from the list view, not from myLinkList, so with a filter active they
        ' reflect only the visible rows.
        Dim totalItems As Integer = ListViewLinkList.Items.Count
        Dim selectedItems As Integer = ListViewLinkList.SelectedIndices.Count
        Dim sText As String

        ' Select Case True takes the first matching case, so an empty view wins over any
        ' selection. Example: 250 rows with 3 selected gives caption 3.201 with %1=250 and %2=3;
        ' 250 rows with none selected gives 3.200 with %1=250.
        Select Case True
            Case totalItems < 1
                sText = ""
                ' The label's Tag records which caption key ("k" plus its number) is on display,
                ' and is emptied when no caption is shown.
                UcSimpleStatusBar1.LabelText.Tag = ""
            Case selectedItems > 0
                ' 3.201	"%1 tags, %2 selected"
                sText = getCaption("3.201")
                sText = sText.Replace("%1", totalItems)
                sText = sText.Replace("%2", selectedItems)
                UcSimpleStatusBar1.LabelText.Tag = "k3.201"
            Case Else
                ' 3.200	"%1 tags"
                sText = getCaption("3.200").Replace("%1", totalItems)
                UcSimpleStatusBar1.LabelText.Tag = "k3.200"
        End Select

        UcSimpleStatusBar1.Text = sText
    End Sub
#End Region '#Region "update GUI"

#Region "handle broadcast message"
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        ' Parameter 0 addresses every list window; any other value must match this form's id.
        Return (iParameter = m_id) Or (iParameter = 0)
    End Function

    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                ' Activation is only ever for this exact form; a 0 parameter does not activate it.
                If iParameter = m_id Then
                    Me.Activate()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If (iParameter = m_id) Or (iParameter = 0) Then
                    updateGUI()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If isMsgForMe(iParameter) Then
                    Panel1.Enabled = False
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If isMsgForMe(iParameter) Then
                    Panel1.Enabled = True
                End If
            Case CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED
                ' A display format change alters only how rows look, so the view is rebuilt
                ' without touching the dirty flag.
                Linklist_update(False)
            Case CBroadCaster.BroadcastMessageId.MSG_UPDATE_DATA
                ' Data updates are deferred: only the flag is set, and Form_Activated does the
                ' rebuild the next time the form is activated.
                bNeedsUpdate = True
                Return
            Case CBroadCaster.BroadcastMessageId.MSG_DATA_CHANGED
                ' True marks myLinkList as changed because the data itself was modified elsewhere.
                Linklist_update(True)
            Case CBroadCaster.BroadcastMessageId.MSG_ALERTLIST_CHANGED
                ' Same deferral as MSG_UPDATE_DATA, but without leaving the handler early.
                bNeedsUpdate = True
            Case CBroadCaster.BroadcastMessageId.MSG_AUTOSIZELISTVIEWCOLUMNS_CHANGED
                autoResizeListView()
            Case CBroadCaster.BroadcastMessageId.MSG_LISTVIEW_COLUMN_ORDER_CHANGED
                If isMsgForMe(iParameter) Then
                    ' Columns are reordered first and widths fitted afterwards, so the sizing
                    ' applies to the new order.
                    reorderListViewColumns()
                    autoResizeListView()
                End If
        End Select
    End Sub
#End Region '#Region "handle broadcast message"

#Region "form settings"
    Private Sub FormLinkList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Plus and minus scale the list view font by 10 percent per key press, e.g. 10 pt
            ' becomes 11 pt after one "+".
            Case "+"c : changeFontSize(Me.ListViewLinkList, 1.1)
            Case "-"c : changeFontSize(Me.ListViewLinkList, 0.9)
        End Select
    End Sub

    Private Sub FormLinkList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are applied before the tool strip and list view are laid out, so the layout
        ' works with translated texts.
        setCaptions()
        initLayout_ToolStrip(ToolStripLinklist)
        initListView()
        With ButtonLinkListFileMenu
            .ToolTipText = "Load link list from disk or save it to disk"
            .Image = image_menuFile_48
        End With
        MenuItemLinkListSave.Image = image_menuItemSave_48
        MenuItemLinkListLoad.Image = image_menuItemLoad_48
        MenuItemExportLinklistToFile.Image = image_menuItemExport_48
        MenuItemImportTagsFromFile.Image = image_menuItemExportRecordsAppend_48
        mnuLinkAddNew.Image = image_iconAdd32
        mnuLinkEditSelected.Image = image_iconEdit32
        mnuLinkDeleteSelected.Image = image_iconDelete32
        mnuLinkPaste.Image = image_iconPaste32
        mnuCreateVidsFromEids.Image = image_linklist_48
        MenuItem_displayFilter.Image = image_iconFilter_16
        With ButtonLinkListDownload
            .Image = image_buttonDownload_48
            .ToolTipText = "Download linklist from reader"
        End With
        With ButtonLinkListUpload
            .Image = image_buttonUpload_48
            .ToolTipText = "Upload linklist to reader"
        End With
        With ButtonLinkListClear
            .Image = image_buttonEraseList_48
            .ToolTipText = "Erase linklist in reader"
        End With
        With LabelTitle
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .TextImageRelation = TextImageRelation.TextBeforeImage
            .Image = image_linklist_48
        End With

        ' Columns are fitted once the images and texts above are in place and before the form is
        ' shown.
        autoResizeListView()
        ' The status bar's menu button is shown only when the application setting allows an
        ' options menu in list windows.
        UcSimpleStatusBar1.MenuButton = myAppSettings.OptionsMenuInListWindowsEnabled
    End Sub

    Private Sub setMyTags()
        ' Me.Tag is the form id passed to registerCaptions_form and to the toolstrip caption
        ' calls; the numbers on the controls below are their per-control keys.
        Me.Tag = FormID.FID_LINKLIST
        Me.LabelTitle.Tag = 1
        Me.ButtonLinkListFileMenu.Tag = 10
        Me.MenuItemLinkListLoad.Tag = 11
        Me.MenuItemLinkListSave.Tag = 12
        Me.MenuItemExportLinklistToFile.Tag = 13
        Me.MenuItemImportTagsFromFile.Tag = 14
        Me.ButtonLinkListDownload.Tag = 20
        Me.ButtonLinkListUpload.Tag = 30
        Me.ButtonLinkListClear.Tag = 40
        Me.ColumnHeaderLinkListEID.Tag = 90
        Me.ColumnHeaderLinkListVID.Tag = 91
        Me.ColumnHeaderLinkListAlert.Tag = 92
        Me.mnuLinkAddNew.Tag = 101
        Me.mnuLinkEditSelected.Tag = 102
        Me.mnuLinkDeleteSelected.Tag = 103
        Me.mnuLinkPaste.Tag = 104
        Me.mnuCreateVidsFromEids.Tag = 105
        Me.MenuItemChangeDisplayOptions.Tag = 110
        Me.MenuItemSetLinklistExportOptions.Tag = 113
        Me.MenuItem_displayFilter.Tag = 114
        Me.GroupBox_filter.Tag = 120
        Me.GroupBox_filterEID.Tag = 121
        Me.GroupBox_filterVID.Tag = 122
        Me.GroupBox_filterAlert.Tag = 123

    End Sub

    Private Sub initListView()
        With ListViewLinkList
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .BorderStyle = BorderStyle.None
            .HideSelection = False
            .Dock = DockStyle.Fill
            .BringToFront()
        End With

        ' These names are the keys that autoResizeListView uses for minimum widths ("EID", "VID",
        ' "AN"), so they have to be set before reorderListViewColumns and any resize.
        Me.ColumnHeaderSeqNo.Name = "SN"
        Me.ColumnHeaderLinkListEID.Name = "EID"
        Me.ColumnHeaderLinkListVID.Name = "VID"
        Me.ColumnHeaderLinkListAlert.Name = "AN"
        reorderListViewColumns()
    End Sub

    Private Sub reorderListViewColumns()
        Dim seq As CItemSequence
        ' The column order comes from the persisted display sequence setting; its item keys are
        ' handed to lv_reorderColumns.
        seq = New CItemSequenceLinkListDisplay(mySettings.DisplayItemSequenceLinkList)
        lv_reorderColumns(Me.ListViewLinkList, seq.getAllItemKeys)
    End Sub
#End Region '#Region "form settings"

#Region "load/save/download/upload linklist"

    Private Sub Linklist_download()
        ' The download goes ahead only when needsToBeSaved returns False, because the current list
        ' is replaced without any further question.
        If myLinkList.needsToBeSaved Then Exit Sub
        ' RX_begin is first called without a total; if the memory query below succeeds it is
        ' called again with the tag count, so the progress bar has a percentage to work with.
        myProgress.Caption = _SID(SID.PROGRESS_TITLE_download_data_from_reader)
        myForm1.RX_begin(SID.STATUS_downloadLinkList)

        'determine number of tags in reader so we can show a progress bar.
        If CReaderCommands.get_memory_info() Then
            Try
                ' The tag count is read from the third field of the second sub-item in the memory
                ' info reply; if that conversion throws, the error is shown and the download
                ' continues without a total.
                Dim iTotal As Integer = CInt(myRxMachine.SubItems(1)(2))
                'parameter to begin() is the number of commands to be sent so that the program can determine 
                'the progress percentage
                myForm1.RX_begin(SID.STATUS_downloadLinkList, iTotal)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        Else
            ' Without a known total, progress updates are switched off for this transfer.
            myProgress.DisableUpdate = True
        End If
        '
        'store the currently active tagDownloadFormat so it can be restored later...
        Dim eActiveTagDownloadFormat As Integer = -1  'invalid
        '
        'In order for the software to work properly, tags need to be downloaded from the reader using the 
        'LrTagLongAlert format. This format supplies the tag number, the virtual ID (VID) and the
        'alert number (ALRT).
        CReaderCommands.set_download_format(CConstants.TagDownloadFormat.LrTagLongAlert, eActiveTagDownloadFormat)
        'and send the get_linklist command
        Dim result As Integer = CLinkList.sendGetLinklist
        ' Results 0 to 2 are treated as an empty reader, so the current list is kept. Example: a
        ' result of 2 leaves myLinkList untouched and shows the "empty" message, while a result of
        ' 5 builds a new list.
        If result > 2 Then
            Me.Cursor = Cursors.WaitCursor
            ' The global list object is replaced, not refilled, so any code holding the old
            ' instance keeps the old data.
            myLinkList = New CLinkList(myRxMachine.SubItemsList())
            ' Duplicates are taken out here; showDoubles reports them afterwards from the same
            ' list's Doubles collection.
            myLinkList.removeDoubles()
            Me.Cursor = Cursors.Default
        End If
        'restore current value as specified in *.ini file
        If eActiveTagDownloadFormat > -1 And eActiveTagDownloadFormat <> CConstants.TagDownloadFormat.LrTagLongAlert Then CReaderCommands.set_download_format(eActiveTagDownloadFormat)
        ' The transfer is closed before any message box is shown.
        myForm1.RX_end(True)
        '
        'result values: see function sendGetLinklist of class clsLinkList 
        'ranges:
        '   n<0 = error
        '   n>=0 = OK        
        Select Case result
            Case 0, 1, 2 'empty
                MsgBoxInfo(SID.INFO_linklist_in_reader_is_empty)
            Case Is < 0
                MsgBoxError(SID.ERROR_failed_to_download_linklist_from_reader, result)
            Case Else ' > 0
                ' Sorting is switched off so the freshly downloaded rows appear in the reader's
                ' order.
                Listview_disable_sorting()
                Linklist_update(False)
                ' The list matches the reader at this point, so it is marked clean after the view
                ' rebuild.
                myLinkList.DirtyFlag = False
                '
                With myLinkList
                    myStatusBar.setText_Status(String.Format(_SID(SID.INFO_0_tags_received_from_reader), .Items.Count))
                End With
                showDoubles()
        End Select
    End Sub

    ''' <summary>
    ''' Returns the dialog result to the caller, or Cancel when the chosen name is rejected; a save
    ''' that throws still returns OK, after the error has been shown.
    ''' </summary>
    Public Function Linklist_saveToFile() As DialogResult
        Dim fd As New SaveFileDialog
        fd.Filter = getFileFilter_linkList()
        fd.Title = _SID(SID.DIALOG_TITLE_save_linklist)
        fd.InitialDirectory = myPath.Path_linkList
        fd.FileName = myPath.getNewFileName_linkList
        fd.DefaultExt = "alLink"
        Dim dlgResult As DialogResult = fd.ShowDialog

        If dlgResult = Windows.Forms.DialogResult.OK Then
            ' A name rejected by CPath.is_fileName_allowed aborts the save and reports Cancel,
            ' even though the user pressed OK.
            If Not CPath.is_fileName_allowed(fd.FileName) Then
                Return DialogResult.Cancel
            End If
            ' The folder is remembered before the save is attempted, so it persists even if saving
            ' throws.
            myPath.Path_linkList = Path.GetDirectoryName(fd.FileName)

            Try
                myLinkList.saveToFile(fd.FileName)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
        Return dlgResult
    End Function

    Public Function Linklist_exportToFile() As DialogResult
        Dim fd As New SaveFileDialog
        fd.Filter = getFileFilterExport()
        fd.Title = _SID(SID.DIALOG_TITLE_export_linklist)
        fd.DefaultExt = "txt"
        fd.FileName = suggest_filename_export_linklist()
        fd.InitialDirectory = myPath.Path_linkList
        ' The last export file from the settings is applied to the dialog after the defaults
        ' above, so it can override them.
        set_fileDialogProps(fd, mySettings.ExportLastFileLinkList)
        Dim dlgResult As DialogResult = fd.ShowDialog

        If dlgResult = Windows.Forms.DialogResult.OK Then
            If Not CPath.is_fileName_allowed(fd.FileName) Then
                Return DialogResult.Cancel
            End If
            ' The last-used export file is stored as soon as the name is accepted; myExportFile is
            ' only updated once the export has succeeded.
            mySettings.ExportLastFileLinkList = fd.FileName
            Try
                myLinkList.exportToFile(fd.FileName)
                myExportFile.FullFileName = fd.FileName
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
        Return dlgResult
    End Function

    Private Sub Linklist_load()
        ' As with download, the file load goes ahead only when needsToBeSaved returns False.
        If myLinkList.needsToBeSaved Then Exit Sub
        Linklist_loadFromFile()
        updateGUI()
    End Sub

    Private Sub Linklist_loadFromFile()
        Dim fd As New OpenFileDialog
        Dim result As DialogResult
        fd.Filter = getFileFilter_linkList()
        fd.Title = _SID(SID.DIALOG_TITLE_load_linklist)
        fd.InitialDirectory = myPath.Path_linkList
        result = fd.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            ' Repaints the main window so the closed dialog does not leave artefacts while the
            ' file is loading.
            myForm1.Refresh()
            ' Existing items are cleared before loading, so a load replaces the list rather than
            ' appending to it.
            myLinkList.Items.Clear()
            myPath.Path_linkList = Path.GetDirectoryName(fd.FileName)
            myLinkList.loadFromFile(fd.FileName)
            Listview_disable_sorting()
            Linklist_update(False)
            ' A freshly loaded file matches its source, so the list is marked clean after the
            ' rebuild.
            myLinkList.DirtyFlag = False
            showDoubles()
        End If
    End Sub

    Private Sub showDoubles()
        ' Does nothing when no duplicates were found; otherwise lists at most ten of them.
        ' Example: 13 duplicates give the header, a blank gap, ten numbers and then "...".
        Dim iDoubles As Integer = myLinkList.Doubles.Count
        If iDoubles < 1 Then Exit Sub
        Dim arr As String() = myLinkList.getDoubles
        Dim strBld As New Text.StringBuilder
        'WARNING_P1_double_numbers_skipped	"%1 tag numbers have been skipped because duplicate tag numbers were detected:"
        strBld.AppendLine(_SID(SID.WARNING_P1_double_numbers_skipped).Replace("%1", iDoubles.ToString))
        ' Two newlines after AppendLine leave a visible gap between the header and the list of
        ' numbers.
        strBld.Append(StrDup(2, Environment.NewLine))
        For n As Integer = 0 To arr.Length - 1
            ' The loop stops at index 10, so rows 0 to 9 are shown and "..." marks that more
            ' exist.
            If n >= 10 Then
                strBld.AppendLine("...")
                Exit For
            Else
                strBld.AppendLine(arr(n))
            End If
        Next
        MsgBox(strBld.ToString, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub MenuItemLinkListLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLinkListLoad.Click
        Linklist_load()
    End Sub

    Private Sub Linklist_save()
        Linklist_saveToFile()
        ' The buttons and menus are refreshed afterwards whatever the dialog result was, since
        ' saving may change the list's state.
        updateGUI()
    End Sub

    Private Sub Linklist_export()
        Linklist_exportToFile()
        updateGUI()
    End Sub

    Private Sub MenuItemLinkListSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLinkListSave.Click
        Linklist_save()
    End Sub

    Private Sub ButtonLinkListDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLinkListDownload.Click
        Linklist_download()
    End Sub

    Private Sub ButtonLinkListUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLinkListUpload.Click
        Linklist_upload()
    End Sub

    Private Sub ButtonLinkListClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLinkListClear.Click
        Linklist_clearInReader()
    End Sub

    Private Sub Linklist_upload()

        myProgress.Caption = _SID(SID.PROGRESS_TITLE_upload_data_to_reader)
        ' The tag count is given as the number of commands, so the progress bar can run from 0 to
        ' the number of tags.
        myForm1.TX_begin(SID.STATUS_uploadLinkList, myLinkList.Items.Count)
        myProgress.Text = _SID(SID.STATUS_uploadLinkList)

        ' Any negative value is an error code; it is passed on to the error message.
        Dim result As Integer = Linklist_upload_doIt()

        myForm1.TX_end(False)
        '
        If result < 0 Then
            MsgBoxError(SID.ERROR_failed_to_upload_linklist_to_reader, result)
        Else
            myStatusBar.setText_Status(String.Format(_SID(SID.INFO_0_tags_uploaded_to_reader), myLinkList.Items.Count))
            MsgBoxInfo(SID.INFO_linkListUploadedToReader)
        End If
    End Sub

    Private Function Linklist_upload_doIt() As enumCommandResult
        ' An empty list returns OK without sending the erase command, so the reader's list is left
        ' as it was.
        If myLinkList.Items.Count < 1 Then
            Return enumCommandResult.result_OK
        End If

        Dim iTagCount As Integer = myLinkList.Items.Count
        Dim n As Integer
        ' The reader's list is erased before any tag is sent; if the erase fails, no tags are
        ' sent.
        Dim result As enumCommandResult = CLinkList.sendEraseLinkList()

        If result < 0 Then
            Linklist_upload_doIt = result
            Exit Function
        End If

        '
        For n = 0 To iTagCount - 1
            result = myLinkList.sendTag(n)
            If result < 0 Then
                Linklist_upload_doIt = result
                Exit Function
            End If
            ' Progress is counted from 1, so after the last tag it equals the total passed to
            ' TX_begin.
            myProgress.Update(n + 1)
        Next
        ' After a full run this is the result of the last sendTag call.
        Return result
    End Function

    Private Sub Linklist_clearInReader()
        ' The erase only runs after the user confirms it; declining does nothing at all.
        If MsgBoxConfirm(SID.CONFIRM_clear_linklist_in_reader) = MsgBoxResult.Yes Then
            myProgress.Caption = "clear data in reader"
            ' A total of 0 is passed because clearing is a single command.
            myForm1.TX_begin(SID.STATUS_clearing_linklist_in_reader, 0)

            Dim result As Integer = CLinkList.sendEraseLinkList()

            myForm1.TX_end(True)
            '
            If result < 0 Then
                MsgBoxError(SID.ERROR_failed_to_clear_linklist_in_reader, result)
            Else
                MsgBoxInfo(SID.INFO_linklist_cleared_successfully)
            End If
        End If
    End Sub

    Private Sub LabelTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTitle.Click
        ' Clicking the title opens the window menu for this form's id at the mouse position.
        CXMenu.ShowAtMousePos(m_id, Me)
    End Sub

#End Region '#Region "load/save/download/upload linklist"

#Region "add/edit list entries"

    ''' <summary>
    ''' Rows are matched by object identity with their Tag, so only the row showing that exact CTag
    ''' instance is coloured; red marks it while a replace question is open.
    ''' </summary>
    Private Sub hiliteTagInListView(ByVal tag As CTag, ByVal hilite As Boolean)
        Dim lvItem As ListViewItem
        For Each lvItem In ListViewLinkList.Items
            If lvItem.Tag Is tag Then
                lvItem.BackColor = If(hilite, Color.Red, SystemColors.Window)
                lvItem.EnsureVisible()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only the first row holding this exact CTag is handled. When selectIt is True that row is
    ''' also focused; otherwise it is just scrolled into view and deselected.
    ''' </summary>
    Private Sub ensureVisible(ByVal tag As CTag, ByVal selectIt As Boolean)
        Dim lvItem As ListViewItem
        For Each lvItem In ListViewLinkList.Items
            If lvItem.Tag Is tag Then
                lvItem.EnsureVisible()
                lvItem.Selected = selectIt
                If selectIt Then
                    ListViewLinkList.FocusedItem = lvItem
                Else
                    Exit For
                End If
                Exit Sub
            End If
        Next
    End Sub

    Public Sub selectLinkFromIndex(ByVal idx As Integer, ByVal singleSelect As Boolean)
        ' The index must be valid in myLinkList and also in the list view, since the row at that
        ' position is replaced by the list's fresh item for the same index.
        If idx < 0 OrElse idx >= myLinkList.Items.Count Then Exit Sub
        Dim lvi As ListViewItem = myLinkList.ListViewItems(idx)
        If idx >= 0 AndAlso idx < ListViewLinkList.Items.Count Then
            ListViewLinkList.Items(idx) = lvi 'replace it with an updated version of it
            lvi.EnsureVisible()
            ' singleSelect clears the existing selection first; otherwise the row is added to it.
            If singleSelect Then ListViewLinkList.SelectedIndices.Clear()
            lvi.Selected = True 'requests a repaint
            ListViewLinkList.FocusedItem = lvi
        End If
    End Sub

    Public Sub scrollToBottom()
        With ListViewLinkList
            ' Scrolls the last row into view.
            .Items(.Items.Count - 1).EnsureVisible()
        End With
    End Sub

    Private Function confirmTagReplace(ByVal tag As CTag) As MsgBoxResult
        Dim strBld As New Text.StringBuilder
        strBld.AppendLine(_SID(SID.WARNING_tag_number_exists))
        With tag
            ' The existing tag is shown as country code, national number, then the labelled VID
            ' and alert id, above the replace question.
            strBld.AppendFormat("{0} {1} {2}{3} {4}{5}" _
                                , .Tagnumber.CountryCode _
                                , .Tagnumber.Nic _
                                , _SID(SID.LABEL_vid) _
                                , .Vid _
                                , _SID(SID.LABEL_alert) _
                                , .AlertId _
                                )
        End With
        strBld.AppendLine()
        strBld.Append(_SID(SID.CONFIRM_replace_existing_tag))
        Return MsgBoxConfirm(strBld.ToString)

    End Function

    Private Sub Link_editNew()
        ' The same 10000-tag cap that disables the menu item is checked again here, because this
        ' method can be reached while the item is still enabled.
        If myLinkList.Items.Count >= 10000 Then Exit Sub
        ' A new tag starts with an all-zero number and the animal flag set; the editor dialog
        ' fills in the real values.
        Dim tag As CTag = New CTag("0000000000000000000000")
        tag.Tagnumber.AnimalFlag = True
        If Link_edit(tag, True) Then
            'find doubles
            Dim tmpTag As CTag = Nothing
            'Because the tagnumber of a new tag is zero and hence the tag is a null tag
            'we don't search for identical (null) tags..
            If Not myAppSettings.hasFeatureNulltags OrElse Not tag.Tagnumber.isNumberNull Then
                tmpTag = myLinkList.FindSimilarTag(tag)
            End If
            If tmpTag IsNot Nothing Then
                hiliteTagInListView(tmpTag, True)
                Dim ret As MsgBoxResult = confirmTagReplace(tmpTag)
                hiliteTagInListView(tmpTag, False)
                ' Declining the replace throws the new tag away; nothing is added to the list.
                If ret <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' The existing duplicate is removed before the new tag is added, so the list never
                ' holds both of them.
                myLinkList.Remove(tmpTag)
            End If
            '
            myLinkList.Add(tag)
            ' True: adding a tag changes the data, so the list is marked dirty before the new row
            ' is scrolled to and selected.
            Linklist_update(True)
            ensureVisible(tag, True)
        End If
    End Sub

    Private Sub Link_editSelected()
        If ListViewLinkList.FocusedItem Is Nothing Then Exit Sub
        ' With more than one row selected, editing switches to the bulk editor, which changes only
        ' the alert id.
        If ListViewLinkList.SelectedIndices.Count > 1 Then
            Link_edit_multiple()
        Else
            Dim ocTag As CTag = CType(ListViewLinkList.FocusedItem.Tag, CTag)
            ' The dialog edits a copy, so a cancelled edit leaves the original tag unchanged.
            Dim newTag As CTag = New CTag(ocTag.Tagnumber.CountryCode, ocTag.Tagnumber.Nic, ocTag.Vid, ocTag.AlertId)
            If Link_edit(newTag, False) Then

                'check doubles
                Dim tmpTag As CTag = Nothing
                'Because the tagnumber of a new tag is zero and hence the tag is a null tag
                'we don't search for identical (null) tags..
                If Not myAppSettings.hasFeatureNulltags OrElse Not newTag.Tagnumber.isNumberNull Then
                    ' The lookup gets the edited number together with ocTag, the tag being edited.
                    tmpTag = myLinkList.FindTag(newTag.Tagnumber.CountryCode, newTag.Tagnumber.Nic, ocTag)
                End If
                If tmpTag IsNot Nothing Then
                    hiliteTagInListView(tmpTag, True)
                    Dim ret As MsgBoxResult = confirmTagReplace(tmpTag)
                    hiliteTagInListView(tmpTag, False)
                    If ret = MsgBoxResult.Yes Then
                        myLinkList.Remove(tmpTag)
                    Else
                        ' Declining leaves the original tag unchanged and selects it again.
                        ensureVisible(ocTag, True)
                        Exit Sub
                    End If
                End If
                ' replace the original tag with the modified one AND update the listview
                With ocTag
                    .Tagnumber.CountryCode = newTag.Tagnumber.CountryCode
                    .Tagnumber.Nic = newTag.Tagnumber.Nic
                    .Vid = newTag.Vid
                    .AlertId = newTag.AlertId
                End With

                Linklist_update(True)
                ensureVisible(ocTag, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the editor was closed with OK. The tag object passed in is the one
    ''' the dialog edits, so callers read its new values from it.
    ''' </summary>
    Private Function Link_edit(ByVal tag As CTag, ByVal createNew As Boolean) As Boolean
        Link_edit = False
        m_formEdit = New FormEditTag(tag, createNew)
        Dim dlgResult As DialogResult
        ' Normally the editor is modal. With the translation tool active it runs modeless so the
        ' tool can reach it, and the main form stays disabled until the editor's FormClosing
        ' re-enables it.
        If translationToolActive = False Then
            dlgResult = m_formEdit.ShowDialog()
        Else
            myForm1.Enabled = False
            m_formEdit.Show(Me)
            While myForm1.Enabled = False
                ' Polls every 100 ms and pumps messages so the modeless editor stays responsive
                ' while this method waits.
                Wait(100)
                Application.DoEvents()
            End While
            dlgResult = m_formEdit.DialogResult
        End If
        '
        If dlgResult = Windows.Forms.DialogResult.OK Then
            ' Selection flags in the list are cleared on OK so the rebuilt view does not restore
            ' old selections.
            myLinkList.DeselectAll()
            tag = m_formEdit.TheTag
            Link_edit = True
        End If
        ' The reference is dropped so later FormClosing events no longer arrive from this editor.
        m_formEdit = Nothing
    End Function

    Private Sub Link_edit_vids()
        If ListViewLinkList.SelectedIndices.Count < 1 Then
            Exit Sub
        End If
        ' The focused row's EID is used as the sample shown in the VID dialog; all selected rows
        ' get new VIDs.
        Dim focusedTag As CTag = DirectCast(ListViewLinkList.FocusedItem.Tag, CTag)
        '
        m_formEditVid = New FormEditVID
        With m_formEditVid
            .Prefix = mySettings.GeneratedVidsPrefix
            .NumDigits = mySettings.GeneratedVidsNumDigits
            .Eid = focusedTag.Eid
        End With
        If Not openDialog(m_formEditVid, Me) = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        '
        ' save the new settings
        mySettings.GeneratedVidsPrefix = m_formEditVid.Prefix
        mySettings.GeneratedVidsNumDigits = m_formEditVid.NumDigits
        '
        ' generate the new vids
        For Each lvi As ListViewItem In ListViewLinkList.SelectedItems
            With DirectCast(lvi.Tag, CTag)
                ' Each VID is built from the prefix, that tag's own EID and the digit count, so
                ' every selected tag gets its own value.
                .Vid = generateVID(mySettings.GeneratedVidsPrefix, .Eid, mySettings.GeneratedVidsNumDigits)
            End With
        Next
        '
        'update gui
        Listview_update()
        autoResizeListView()
        myLinkList.DirtyFlag = True

    End Sub


    Private Sub Link_edit_multiple()
        If ListViewLinkList.SelectedIndices.Count < 1 Then
            Exit Sub
        End If
        Dim focusedTag As CTag = DirectCast(ListViewLinkList.FocusedItem.Tag, CTag)
        '
        m_formEdit = New FormEditTag(focusedTag)
        m_formEdit.EditModeMultiple = True
        If Not openDialog(m_formEdit, Me) = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        '
        For Each lvi As ListViewItem In ListViewLinkList.SelectedItems
            ' Only the alert id is copied; EID and VID of the other selected tags stay as they
            ' were.
            DirectCast(lvi.Tag, CTag).AlertId = focusedTag.AlertId
        Next
        '
        'update gui
        Listview_update()
        myLinkList.DirtyFlag = True
    End Sub
#End Region '#Region "add/edit list entries"

#Region "listview: disable/enable sorting"
    Private Sub Listview_disable_sorting()
        ' With no sorter, the list view keeps the order in which Linklist_update adds items.
        ListViewLinkList.ListViewItemSorter = Nothing
    End Sub

    Private Sub Listview_enable_sorting()
        ' A new sorter is created only when none is attached, so repeated column clicks keep their
        ' sort column and direction.
        If ListViewLinkList.ListViewItemSorter Is Nothing Then
            lvwColumnSorter = New CListViewColumnSorter
            lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending
            ListViewLinkList.ListViewItemSorter = lvwColumnSorter
        End If
    End Sub

    Private Sub ListViewLinkList_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListViewLinkList.ColumnClick
        ' Code for handling sorting column...
        ' Determine if clicked column is already the column that is being sorted.
        Listview_enable_sorting()

        ' Column index 0 is compared as numbers, every other column as text.
        lvwColumnSorter.SortNumeric = (e.Column = 0)
        ' Clicking the current sort column toggles its direction, e.g. Ascending becomes
        ' Descending; a different column always starts ascending.
        If e.Column = lvwColumnSorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending Then
                lvwColumnSorter.Order = Windows.Forms.SortOrder.Descending
            Else
                lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = Windows.Forms.SortOrder.Ascending
        End If
        ' Perform the sort with these new sort options.
        ListViewLinkList.Sort()
        ' After sorting, the focused row is scrolled back into view so the user does not lose
        ' their place.
        If ListViewLinkList.FocusedItem Is Nothing = False Then ListViewLinkList.FocusedItem.EnsureVisible()
    End Sub

#End Region '#Region "listview: disable/enable sorting"

#Region "listview"
    Private Sub ListViewLinkList_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles ListViewLinkList.ColumnWidthChanged
        lv_handleColumnWidthChanged(sender, e)
    End Sub

    Private Sub ListViewLinkList_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListViewLinkList.ColumnWidthChanging
        lv_handleColumnWidthChanging(sender, e)
    End Sub

    Private Sub ListViewLinkList_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListViewLinkList.DoubleClick
        Link_editSelected()
    End Sub

    Private Sub Link_deleteSelected()
        If ListViewLinkList.SelectedIndices.Count < 1 Then
            Exit Sub
        End If

        For Each lvi As ListViewItem In ListViewLinkList.SelectedItems
            ' Each selected row's CTag is removed from myLinkList before a single rebuild, rather
            ' than deleting rows one by one.
            myLinkList.Remove(lvi.Tag)
        Next
        myLinkList.DeselectAll()
        Linklist_update(True)
    End Sub

    Private Sub mnuLinkDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinkDeleteSelected.Click
        Link_deleteSelected()
        ' Delete changes the count and the selection, so the buttons and menus are recomputed.
        updateGUI()
    End Sub

    Private Sub Linklist_update(ByVal setDirtyFlag As Boolean)
        ' The main form's cursor is saved and put back afterwards, so a wait cursor set by a
        ' caller survives the rebuild.
        Dim cursor As Windows.Forms.Cursor = myForm1.Cursor
        myForm1.Cursor = Cursors.WaitCursor
        With ListViewLinkList
            .BeginUpdate()
            .Items.Clear()
            ' Rows come from myLinkList.ListViewItems, so filter changes followed by this call
            ' show only the rows the list returns.
            .Items.AddRange(myLinkList.ListViewItems)
            .EndUpdate()
        End With
        autoResizeListView()
        myForm1.Cursor = cursor
        ' Only real data changes set the dirty flag; filter and display refreshes pass False.
        If setDirtyFlag Then myLinkList.DirtyFlag = True
        ' Any deferred refresh is now satisfied, so Form_Activated will not rebuild the view
        ' again.
        bNeedsUpdate = False
    End Sub

    Private Sub Listview_update()
        With ListViewLinkList
            .BeginUpdate()
            For Each lvi As ListViewItem In .Items
                ' Each existing row is refreshed from the tag it holds, without clearing the view.
                CLinkList.ListViewItem_update(lvi)
            Next
            .EndUpdate()
        End With
    End Sub

    Private Sub mnuLinkAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinkAddNew.Click
        Link_editNew()
        updateGUI()
    End Sub

    Private Sub mnuLinkEditSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinkEditSelected.Click
        Link_editSelected()
    End Sub

    Private Sub ListViewLinkList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewLinkList.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter edits the focused row, or the whole selection when several rows are
                ' selected.
                Link_editSelected()
            Case Keys.A
                If e.Control Then
                    ' Ctrl+A selects every row and Ctrl+C copies rows to the clipboard; the plain
                    ' A and C keys do nothing here.
                    lv_selectAll(ListViewLinkList)
                End If
            Case Keys.C
                If e.Control Then
                    lv_copyToClipboard(ListViewLinkList, False)
                End If
        End Select
    End Sub

    Private Sub MenuItemLoadFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Linklist_load()
    End Sub

    Private Sub MenuItemSaveFile_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Linklist_save()
    End Sub

    Private Sub autoResizeListView()
        With ListViewLinkList
            .BeginUpdate()
            ' Columns are fitted first; the three data columns are then held at their minimum
            ' width, so short content cannot shrink them below it.
            listViewAutoResize(ListViewLinkList)
            listViewEnsureMinColumnWidth(ListViewLinkList, "EID")
            listViewEnsureMinColumnWidth(ListViewLinkList, "VID")
            listViewEnsureMinColumnWidth(ListViewLinkList, "AN")
            .EndUpdate()
            ' The last column is adjusted after EndUpdate, once the widths of the other columns
            ' are final.
            lv_adjustLastColumn(ListViewLinkList)
        End With
    End Sub

    Public Sub registerCaptions()
        ' The form's Tag is used as the id that groups the captions of this form and both context
        ' menus.
        registerCaptions_form(Me, Nothing, Me.Tag)
        registerCaptions_toolStrip(Me.Tag, ContextMenuListViewLinkList)
        registerCaptions_toolStrip(Me.Tag, ContextMenuOptions)
    End Sub

    Public Sub setCaptions()
        setCaptions_form(Me)
        setCaptions_toolstrip(Me.ContextMenuListViewLinkList, Me.Tag)
        setCaptions_toolstrip(Me.ContextMenuOptions, Me.Tag)
    End Sub

    Private Sub m_formEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles m_formEdit.FormClosing
        ' Re-enables the main form that Link_edit disabled for the modeless editor, which also
        ' ends its waiting loop.
        myForm1.Enabled = True
    End Sub

    Private Sub MenuItemExportLinklistToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemExportLinklistToFile.Click
        Linklist_export()
    End Sub

    Private Function suggest_filename_export_linklist() As String
        ' Uses the configured export name, falls back to the default caption when it is empty,
        ' then replaces its date-time placeholders with the current time.
        suggest_filename_export_linklist = mySettings.ExportFileNameLinkList
        If suggest_filename_export_linklist = String.Empty Then
            suggest_filename_export_linklist = _SID(SID.FILENAME_export_linkList)
        End If
        suggest_filename_export_linklist = formatStringReplaceDateTime_now(suggest_filename_export_linklist)

    End Function

    Private Sub ListViewLinkList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewLinkList.SelectedIndexChanged
        ' The status bar update is deferred to the timer, so a burst of selection changes causes
        ' only one update.
        TimerUpdate_restart()
    End Sub

    Private Sub UcSimpleStatusBar1_MenuClicked() Handles UcSimpleStatusBar1.MenuClicked
        ' The options menu opens from the status bar's menu button, upwards and to the left of its
        ' corner.
        ContextMenuOptions.Show(UcSimpleStatusBar1.LabelMenuButton, New Point(0, 0), ToolStripDropDownDirection.AboveLeft)
    End Sub

    Private Sub MenuItemChangeDisplayOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemChangeDisplayOptions.Click
        ' Display options and column configuration open the same options page.
        openOptions("16.112.0")
    End Sub

    Private Sub MenuItemConfigureColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemConfigureColumns.Click
        openOptions("16.112.0")
    End Sub

    Private Sub MenuItemSetExportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSetLinklistExportOptions.Click
        openOptions("16.116.0")
    End Sub

    Private Sub MenuItemSetDataExportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSetDataExportOptions.Click
        openOptions("16.114.0")
    End Sub

    Private Sub ContextMenuListViewLinkList_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuListViewLinkList.Opening
        ' Paste is offered only when the clipboard has text and the list is below the 10000-tag
        ' cap, checked each time the menu opens.
        mnuLinkPaste.Enabled = Clipboard.ContainsText AndAlso myLinkList.Items.Count < 10000
    End Sub

    Private Sub mnuLinkPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinkPaste.Click
        importLinklistFromClipboard()
    End Sub

    Private Sub ButtonLinkListFileMenu_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLinkListFileMenu.DropDownOpening
        ' Importing from file follows the same cap, checked against the rows shown in the list
        ' view.
        MenuItemImportTagsFromFile.Enabled = ListViewLinkList.Items.Count < 10000
    End Sub

    Private Sub MenuItemImportTagsFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemImportTagsFromFile.Click
        importLinklistFromFile()
    End Sub

    Private Sub TimerUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
        ' The timer stops itself, so each restart produces exactly one status bar update.
        TimerUpdate.Stop()
        updateStatusBar()
    End Sub

    Private Sub TimerUpdate_restart()
        TimerUpdate.Interval = TimerUpdate.Interval
        TimerUpdate.Start()
    End Sub

    Private Sub FormLinkList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        autoResizeListView()
    End Sub

    Private Sub TextBox_filterEID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_filterEID.TextChanged
        ' Each filter box updates the list's filter right away and rebuilds the view without
        ' marking the list dirty.
        myLinkList.FilterEID = TextBox_filterEID.Text
        Linklist_update(False)
    End Sub

    Private Sub TextBox_filterVID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_filterVID.TextChanged
        myLinkList.FilterVID = TextBox_filterVID.Text
        Linklist_update(False)
    End Sub

    Private Sub TextBox_filterAlert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_filterAlert.TextChanged
        myLinkList.FilterAlert = TextBox_filterAlert.Text
        Linklist_update(False)
    End Sub

    Private Sub filter_panel_open()
        With myLinkList
            ' Opening the panel reapplies whatever text is still in the boxes, so a filter closed
            ' earlier comes back as it was.
            .FilterEID = TextBox_filterEID.Text
            .FilterVID = TextBox_filterVID.Text
            .FilterAlert = TextBox_filterAlert.Text
        End With
        GroupBox_filter.Visible = True
        Linklist_update(False)
    End Sub

    ''' <summary>
    ''' Closing clears the list's filters but leaves the box texts, which filter_panel_open reuses.
    ''' </summary>
    Private Sub filter_panel_close()
        GroupBox_filter.Visible = False
        With myLinkList
            .FilterEID = ""
            .FilterVID = ""
            .FilterAlert = ""
        End With
        Linklist_update(False)
    End Sub

    Private Sub Button_closeFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_closeFilter.Click
        ' The close button goes through the menu item's click, so the panel and the menu's checked
        ' state follow the same path.
        MenuItem_displayFilter.PerformClick()
    End Sub

    Private Sub MenuItem_displayFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_displayFilter.Click
        ' The checked state decides between opening and closing the filter panel.
        If MenuItem_displayFilter.Checked Then
            filter_panel_open()
        Else
            filter_panel_close()
        End If
    End Sub

    Private Sub TextBox_filterEID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_filterEID.GotFocus
        Me.TextBox_filterEID.SelectAll()
    End Sub

    Private Sub TextBox_filterVID_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_filterVID.GotFocus
        Me.TextBox_filterVID.SelectAll()
    End Sub

    Private Sub TextBox_filterAlert_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_filterAlert.GotFocus
        Me.TextBox_filterAlert.SelectAll()
    End Sub

    Private Sub handle_filter_KeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            ' Escape empties all three boxes; each one's TextChanged event then clears its filter
            ' and rebuilds the view.
            Case Chr(Keys.Escape)
                e.Handled = True
                Me.TextBox_filterEID.Text = ""
                Me.TextBox_filterVID.Text = ""
                Me.TextBox_filterAlert.Text = ""
        End Select
    End Sub

    Private Sub TextBox_filterEID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_filterEID.KeyPress
        handle_filter_KeyPress(e)
    End Sub

    Private Sub TextBox_filterVID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_filterVID.KeyPress
        handle_filter_KeyPress(e)
    End Sub

    Private Sub TextBox_filterAlert_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_filterAlert.KeyPress
        handle_filter_KeyPress(e)
    End Sub

    Private Sub m_formEditVid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles m_formEditVid.FormClosing
        ' Re-enables the main form once the VID dialog closes, as is done for the tag editor.
        myForm1.Enabled = True
    End Sub

    Private Sub mnuCreateVidsFromEids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateVidsFromEids.Click
        Link_edit_vids()
    End Sub
#End Region '#Region "listview"

End Class
