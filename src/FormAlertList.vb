''' <summary>
''' Shows the shared alert list in a list view and lets the user edit it, move it to and from the
''' reader, and save, load or export it as files. Toolbar, menu and key handlers call the Alertlist_
''' and Alert_ routines, which change the global myAlertList and then call Alertlist_update to
''' rebuild the list view from it. updateGUI then sets the enabled state of buttons and menu items
''' from the connection state, the item count and the current selection. A broadcast handler reacts
''' to application-wide commands addressed to this window's id or to 0. The window also tracks
''' whether the list changed while it was active and broadcasts that change when it is deactivated.
''' </summary>
Public Class FormAlertList

#Region "Locals"
    ''' <summary>
    ''' Refers to the same broadcaster object as myBroadCaster, so this form both receives
    ''' broadcasts and sends its own through it.
    ''' </summary>
    WithEvents broadcaster As CBroadCaster = myBroadCaster

    ''' <summary>
    ''' Window id passed in by the creator; broadcasts compare their parameter against it to find
    ''' out whether they are meant for this window.
    ''' </summary>
    Dim m_id As Integer
    ''' <summary>
    ''' Set when the list is downloaded, rebuilt or edited, and cleared on activation, so it covers
    ''' only changes made while this window was active.
    ''' </summary>
    Dim bAlertListChanged As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so m_formEdit_FormClosing can re-enable the main form when the editor
    ''' runs modelessly; it is Nothing whenever no edit is in progress.
    ''' </summary>
    WithEvents m_formEdit As FormEditAlert
    Dim lvwColumnSorter As CListViewColumnSorter

#End Region

#Region "Form handling"

    ''' <summary>
    ''' The tags must be assigned before Load calls setCaptions, because the caption lookup uses
    ''' them. The column sorter has to be attached before any sort happens in
    ''' ListViewAlerts_ColumnClick.
    ''' </summary>
    Sub New(ByVal id As Integer)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        m_id = id
        setMyTags()

        addTranslationMouseHandlers_toolStrip(ContextMenuListViewAlertList)
        addTranslationMouseHandlers_toolStrip(ContextMenuOptions)

        ' Create an instance of a ListView column sorter and assign it 
        ' to the ListView control.
        lvwColumnSorter = New CListViewColumnSorter()
        Me.ListViewAlerts.ListViewItemSorter = lvwColumnSorter

    End Sub
    ''' <summary>
    ''' A parameter of 0 is treated as a message to every window, so both 0 and this window's own id
    ''' return True.
    ''' </summary>
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        isMsgForMe = (iParameter = m_id Or iParameter = 0)
    End Function

    Private Sub broadcaster_BroadcastReceived( _
      ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) _
      Handles broadcaster.BroadcastReceived

        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                ' Activation is the only command that needs an exact id match; a parameter of 0
                ' does not activate this window.
                If iParameter = m_id Then Activate()
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If iParameter = m_id Or iParameter = 0 Then updateGUI()
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If isMsgForMe(iParameter) Then Panel1.Enabled = False
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If isMsgForMe(iParameter) Then Panel1.Enabled = True
            Case CBroadCaster.BroadcastMessageId.MSG_AUTOSIZELISTVIEWCOLUMNS_CHANGED
                ' The auto-size setting changed, so every window resizes its columns and no id
                ' check is made.
                autoResizeListView()
            Case CBroadCaster.BroadcastMessageId.MSG_LISTVIEW_COLUMN_ORDER_CHANGED
                If isMsgForMe(iParameter) Then
                    ' The column order is read again from settings, and the widths are then
                    ' recalculated for the new layout.
                    reorderListViewColumns()
                    autoResizeListView()
                End If
            Case CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED
                'form1 has been activated
            Case CBroadCaster.BroadcastMessageId.CMD_COMMAND
                'form1 is about to execute a command
        End Select
    End Sub

    Private Sub Form_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Sends this window's id so other windows can tell which one became active. The change
        ' flag is then reset so that Deactivate reports only changes made during this activation.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)
        bAlertListChanged = False
    End Sub

    Private Sub FormAlertList_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Other parts of the program are told about the new list only once, when the user leaves
        ' this window, and not after every single edit.
        If bAlertListChanged Then
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_ALERTLIST_CHANGED)
        End If
    End Sub

    Private Sub FormAlertList_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case "+"
                ' Each "+" press scales the list font by 1.1 and each "-" press by 0.9; for
                ' example, two "+" presses turn 10 pt into about 12.1 pt.
                changeFontSize(ListViewAlerts, 1.1)
            Case "-"
                changeFontSize(ListViewAlerts, 0.9)
        End Select
    End Sub

    Private Sub FormAlertList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Captions are set first, then the toolbar and list view layout, and updateGUI runs last
        ' so that the enabled states match the connection and the list contents when the window
        ' first appears.
        setCaptions()
        ToolStripAlerts.ImageList = myImageList48
        CGuiHelper.initLayout_ToolStrip(ToolStripAlerts)
        initListView()

        'set icons for file menu 
        With ButtonAlertsFileMenu
            .ToolTipText = "Load alert list from disk or save it to disk"
            .Image = image_menuFile_48
        End With

        MenuItemSaveAlerts.Image = image_menuItemSave_48
        MenuItemLoadAlerts.Image = image_menuItemLoad_48
        MenuItemExportAlertlistToFile.Image = image_menuItemExport_48

        mnuAlertAddNew.Image = image_iconAdd32
        mnuAlertEditSelected.Image = image_iconEdit32
        mnuAlertDeleteSelected.Image = image_iconDelete32


        'set icons for download, upload and clear buttons 
        With ButtonAlertsDownload
            .Image = image_buttonDownload_48
            .ToolTipText = "Download alert list from reader"
        End With
        With ButtonAlertsUpload
            .Image = image_buttonUpload_48
            .ToolTipText = "Upload alert list to reader"
        End With
        With ButtonAlertsClear
            .Image = image_buttonEraseList_48
            .ToolTipText = "Erase alert list in reader"
        End With
        With LabelTitle
            .TextAlign = ContentAlignment.BottomRight
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .TextImageRelation = TextImageRelation.TextBeforeImage
            .Image = image_alertlist_48
        End With
        autoResizeListView()

        ' Whether the status bar shows its options menu button follows an application setting.
        UcSimpleStatusBar1.MenuButton = myAppSettings.OptionsMenuInListWindowsEnabled


        updateGUI()
    End Sub

#End Region

#Region "Captions and layout"

    Private Sub setMyTags()
        ' The form Tag doubles as the caption group id that registerCaptions and setCaptions pass
        ' to the translation helpers.
        Me.Tag = FormID.FID_ALERTLIST

        'set GUI controls' tags to contain the ID of the string caption entry
        LabelTitle.Tag = 1
        ButtonAlertsFileMenu.Tag = 10
        MenuItemLoadAlerts.Tag = 11
        MenuItemSaveAlerts.Tag = 12
        MenuItemExportAlertlistToFile.Tag = 13
        ButtonAlertsDownload.Tag = 20
        ButtonAlertsUpload.Tag = 30
        ButtonAlertsClear.Tag = 40
        MenuItemConfigureColumns.Tag = 50
        MenuItemSetAlertlistExportOptions.Tag = 51
        ColumnHeaderAlertNumber.Tag = 90
        ColumnHeaderAlertText.Tag = 91
        mnuAlertAddNew.Tag = 101
        mnuAlertEditSelected.Tag = 102
        mnuAlertDeleteSelected.Tag = 103


    End Sub
    ''' <summary>
    ''' The names given to the columns are what autoResizeListView uses to find the columns that
    ''' need a minimum width.
    ''' </summary>
    Private Sub initListView()
        With ListViewAlerts
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .BorderStyle = BorderStyle.None
            .HideSelection = False
            .Dock = DockStyle.Fill
            .BringToFront()
        End With

        '.Name is used to identify column to handle GUI functions
        'column.text must not be used because it is language dependent by the translation tool 
        ColumnHeaderSeqNo.Name = "SN"
        ColumnHeaderAlertNumber.Name = "AN"
        ColumnHeaderAlertText.Name = "AT"

        reorderListViewColumns()

    End Sub
    Private Sub reorderListViewColumns()
        ' The column order comes from the saved display item sequence, so changing it in the
        ' options window and broadcasting MSG_LISTVIEW_COLUMN_ORDER_CHANGED re-runs this method.
        Dim itemSequence As CItemSequence = New CItemSequenceAlertListDisplay(mySettings.DisplayItemSequenceAlertList)
        lv_reorderColumns(ListViewAlerts, itemSequence.getAllItemKeys)
    End Sub

    Sub updateGUI()

        ' Reader buttons need a connection, and upload also needs at least one alert. Save and
        ' export depend only on the list size, while edit and delete follow the list view
        ' selection.
        Dim bConnected As Boolean = myConnection.Connected()
        ButtonAlertsDownload.Enabled = bConnected
        ButtonAlertsClear.Enabled = bConnected
        ButtonAlertsUpload.Enabled = bConnected And (myAlertList.Items.Count > 0)

        MenuItemSaveAlerts.Enabled = myAlertList.Items.Count > 0
        MenuItemExportAlertlistToFile.Enabled = myAlertList.Items.Count > 0
        ' New alerts can be added only while the list holds fewer than 250 items; at 250 the menu
        ' item is disabled.
        mnuAlertAddNew.Enabled = myAlertList.Items.Count < 250
        mnuAlertEditSelected.Enabled = ListViewAlerts.SelectedItems.Count > 0
        mnuAlertDeleteSelected.Enabled = ListViewAlerts.SelectedItems.Count > 0

        updateStatusBar()
    End Sub
    Private Sub updateStatusBar()

        ' Counts come from the list view rather than from myAlertList, so the text shows what is
        ' actually displayed.
        Dim nTotal As Integer = ListViewAlerts.Items.Count
        Dim nSel As Integer = ListViewAlerts.SelectedIndices.Count
        Dim sCap As String

        If nTotal < 1 Then
            'no listView
            sCap = ""
            UcSimpleStatusBar1.LabelText.Tag = ""
        ElseIf nSel > 0 Then
            'some items selected 
            sCap = getCaption("4.201")
            ' For example, 10 rows with 3 selected fill %1 with 10 and %2 with 3. The label Tag
            ' keeps the caption key, prefixed with "k", for the translation tooling.
            sCap = sCap.Replace("%1", nTotal)
            sCap = sCap.Replace("%2", nSel)
            UcSimpleStatusBar1.LabelText.Tag = "k4.201"
        Else
            'no items selected 
            sCap = getCaption("4.200").Replace("%1", nTotal)
            UcSimpleStatusBar1.LabelText.Tag = "k4.200"
        End If
        UcSimpleStatusBar1.Text = sCap
    End Sub
    Private Sub LabelTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.Click
        CXMenu.ShowAtMousePos(m_id, Me)
    End Sub

    Private Sub LabelTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseEnter
        ' The cursor is set on the tool strip that owns the label, so MouseLeave must restore it
        ' or the hand would stay over the whole strip.
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub

    Private Sub LabelTitle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseLeave
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Control alertlist"

    Private Sub Alerts_clearInReader()

        ' Erasing happens only after an explicit Yes. The progress count is 0 because this is a
        ' single command.
        If CGuiHelper.MsgBoxConfirm(SID.CONFIRM_clear_alertlist_in_reader) <> MsgBoxResult.Yes Then Exit Sub
        myProgress.Caption = "clear data in reader"
        myForm1.TX_begin(SID.STATUS_clearing_alertlist_in_reader, 0)

        Dim r As Integer = CAlertList.sendEraseAlertList()

        myForm1.TX_end(True)
        ' A negative result is treated as failure, and the code is passed to the error box.
        If r < 0 Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_clear_alertlist_in_reader, r)
        Else
            CGuiHelper.MsgBoxInfo(SID.INFO_alertlist_cleared_successfully)
        End If
    End Sub
    Private Sub Alertlist_download()

        ' When needsToBeSaved returns True the download is abandoned, so the unsaved local list is
        ' not replaced.
        If myAlertList.needsToBeSaved Then Exit Sub

        '1. download alert list from reader (this function ends up calling many Alerts_x functions to request the information
        'from the reader
        myProgress.Caption = _SID(SID.PROGRESS_TITLE_download_data_from_reader)
        myForm1.RX_begin(SID.STATUS_download_alertlist)
        Dim r As Integer = CAlertList.sendGetAlertlist()
        myForm1.RX_end(True)


        Select Case r
            ' Results 0, 1 and 2 are all reported as an empty reader list, and the local list is
            ' left untouched.
            Case 0, 1, 2
                CGuiHelper.MsgBoxInfo(SID.INFO_alertlist_in_reader_is_empty)
                Exit Sub
            Case Is < 0
                CGuiHelper.MsgBoxError(SID.ERROR_failed_to_download_alertlist_from_reader, r)
                Exit Sub
        End Select





        ' The new list is built from the sub-items collected by the receive machine during the
        ' download. Because it came from the reader it is marked as not needing saving, and the
        ' change flag is set so deactivation broadcasts it.
        myAlertList = New CAlertList(myRxMachine.SubItemsList)
        Alertlist_update(False)
        myAlertList.DirtyFlag = False
        With myAlertList
            myStatusBar.setText_Status(String.Format(_SID(SID.INFO_x_alerts_received_from_reader), myAlertList.Items.Count))
            bAlertListChanged = True
        End With
    End Sub
    Private Sub Alertlist_upload()
        myProgress.Caption = _SID(SID.PROGRESS_TITLE_upload_data_to_reader)
        myForm1.TX_begin(SID.STATUS_upload_alerlist, myAlertList.Items.Count)
        Dim r As Integer = Alertlist_sendToReader()
        ' The alert count given to TX_begin sets the progress range that Alertlist_sendToReader
        ' advances one step per alert.
        myForm1.TX_end(False)

        If r < 0 Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_upload_alertlist_to_reader, r)
        Else
            myStatusBar.setText_Status(String.Format(_SID(SID.INFO_x_alerts_uploaded_to_reader), myAlertList.Items.Count))
            CGuiHelper.MsgBoxInfo(SID.INFO_alertlist_uploaded_successfully)
        End If
    End Sub
    Private Function Alertlist_sendToReader() As enumCommandResult
        ' An empty list returns OK at once without erasing the reader; updateGUI also keeps upload
        ' disabled in that case.
        If myAlertList.Items.Count < 1 Then Return enumCommandResult.result_OK
        Dim nAlerts As Integer = myAlertList.Items.Count
        ' The reader list is erased first and then each alert is sent by index. The first negative
        ' result stops the loop and is returned. With 3 alerts, progress is updated to 1, 2 and 3.
        Dim r As enumCommandResult = CAlertList.sendEraseAlertList()
        If r < 0 Then Return r
        Dim I As Integer
        For I = 0 To nAlerts - 1
            r = myAlertList.sendAlert(I)
            If r < 0 Then Return r
            myProgress.Update(I + 1)
        Next
        Return r
    End Function
    Private Sub ButtonAlertsDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAlertsDownload.Click
        Alertlist_download()
    End Sub

    Private Sub ButtonAlertsUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAlertsUpload.Click
        Alertlist_upload()
    End Sub

    'Public function so FormManageDatabases can call it 
    Function Alertlist_saveToFile() As DialogResult
        Dim dlg As New SaveFileDialog
        dlg.Filter = getFileFilter_alertList()
        dlg.Title = _SID(SID.DIALOG_TITLE_save_alertlist)
        dlg.InitialDirectory = myPath.Path_alertList
        dlg.FileName = myPath.getNewFileName_alertList
        dlg.DefaultExt = "alAlert"
        Dim dr As DialogResult = dlg.ShowDialog
        If dr <> Windows.Forms.DialogResult.OK Then Return dr
        ' The directory is remembered as soon as the dialog is confirmed, even if the name is then
        ' rejected or the save fails.
        myPath.Path_alertList = IO.Path.GetDirectoryName(dlg.FileName)

        ' A rejected file name returns Cancel, so callers cannot tell it apart from the user
        ' cancelling.
        If Not CPath.is_fileName_allowed(dlg.FileName) Then Return DialogResult.Cancel

        Try
            myAlertList.saveToFile(dlg.FileName)
        Catch ex As Exception
            ' A failed save is shown to the user but still returns OK, because dr is returned
            ' unchanged.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return dr
    End Function

    'Public function so FormManageDatabases can call it 
    Public Function Alertlist_exportToFile() As DialogResult
        Dim dlg As New SaveFileDialog
        dlg.Filter = getFileFilterExport()
        dlg.Title = _SID(SID.DIALOG_TITLE_export_alertlist)
        dlg.DefaultExt = "txt"
        dlg.FileName = suggest_filename_export_alertlist()
        dlg.InitialDirectory = myPath.Path_alertList
        set_fileDialogProps(dlg, mySettings.ExportLastFileAlertList)
        Dim dr As DialogResult = dlg.ShowDialog
        If dr <> Windows.Forms.DialogResult.OK Then Return dr
        If Not CPath.is_fileName_allowed(dlg.FileName) Then Return DialogResult.Cancel
        ' The chosen path is stored before the export runs, so it is kept as the last export file
        ' even if writing fails.
        mySettings.ExportLastFileAlertList = dlg.FileName

        Try
            myAlertList.exportToFile(dlg.FileName)
            'save export filename for FormexportSettings 
            myExportFile.FullFileName = dlg.FileName
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return dr
    End Function
    Private Sub Alertlist_loadFromFile()
        Dim dlg As New OpenFileDialog

        dlg.Filter = getFileFilter_alertList()
        dlg.Title = _SID(SID.DIALOG_TITLE_load_alertlist)
        dlg.InitialDirectory = myPath.Path_alertList

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The items are cleared once the dialog is confirmed. If loading throws, Alertlist_update
        ' is skipped, so the list view keeps showing the old rows.
        myAlertList.Items.Clear()
        myPath.Path_alertList = IO.Path.GetDirectoryName(dlg.FileName)
        Try
            myAlertList.loadFromFile(dlg.FileName)
            Alertlist_update(False)
            ' A list just loaded from file matches that file, so it is marked clean after the
            ' rebuild.
            myAlertList.DirtyFlag = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub Alertlist_load()
        ' Same guard as the download: a list that still needs saving is not replaced.
        If myAlertList.needsToBeSaved Then Exit Sub
        'Check If we have to save current list first 
        Alertlist_loadFromFile()
        updateGUI()
    End Sub
    Private Sub Alertlist_save()
        Alertlist_saveToFile()
        updateGUI()
    End Sub
    Private Sub Alertlist_export()
        Alertlist_exportToFile()
        updateGUI()
    End Sub
    Private Sub MenuItemLoadAlerts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemLoadAlerts.Click
        Alertlist_load()
    End Sub
    Private Sub MenuItemSaveAlerts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemSaveAlerts.Click
        Alertlist_save()
    End Sub
    Private Sub ButtonAlertsClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAlertsClear.Click
        Alerts_clearInReader()
    End Sub

    Private Sub Alertlist_update(ByVal setDirtyFlag As Boolean)
        ' IDs are sorted before the list view is rebuilt, so the display is always in ID order
        ' until the user sorts by column. BeginUpdate and EndUpdate avoid repainting for each
        ' added row.
        myAlertList.sortIds()
        With ListViewAlerts
            .BeginUpdate()
            .Items.Clear()
            .Items.AddRange(myAlertList.ListViewItems)
            .EndUpdate()
        End With

        autoResizeListView()

        bAlertListChanged = True
        ' Download and load pass False because their data matches a source; edits pass True.
        If setDirtyFlag Then myAlertList.DirtyFlag = True
    End Sub

    Private Sub Alert_deleteSelected()
        If ListViewAlerts.SelectedIndices.Count < 1 Then Exit Sub

        Dim I As Integer = -1

        For Each lvItem As ListViewItem In ListViewAlerts.SelectedItems
            I = lvItem.Index
            myAlertList.Remove(CType(lvItem.Tag, CAlert))
        Next

        myAlertList.DeselectAll()
        Alertlist_update(True)
        If I >= ListViewAlerts.Items.Count Then I = ListViewAlerts.Items.Count - 1
        If I > -1 Then ListViewAlerts.Items(I).EnsureVisible()
    End Sub

    Private Sub Alert_editSelected()
        ' Editing acts on the focused row, not the whole selection, so only one alert is edited.
        If ListViewAlerts.FocusedItem Is Nothing Then Exit Sub
        Dim alert As CAlert = ListViewAlerts.FocusedItem.Tag
        If Not Alert_edit(alert, False) Then Exit Sub
        ' Edit_alert deselected all alerts on OK, so marking this one Selected before the rebuild
        ' leaves it as the only selected alert.
        alert.Selected = True
        Alertlist_update(True)
        ensureVisible(alert, True)
    End Sub
    Private Sub Alert_editNew()
        ' A negative id means no free alert id is left, and nothing is created.
        Dim freeID As Integer = myAlertList.getFirstFreeAlertId
        If freeID < 0 Then Exit Sub

        Dim ep As New CAlert(freeID)
        ' The new alert is added to the list only after the dialog ends with OK; on cancel it is
        ' discarded.
        If Not Alert_edit(ep, True) Then Exit Sub

        ep.Selected = True
        myAlertList.Add(ep)

        Alertlist_update(True)
        ensureVisible(ep, True)
    End Sub
    Private Function Alert_edit(ByVal alert As CAlert, ByVal createNew As Boolean) As Boolean
        Dim re As Boolean = False
        Dim result As DialogResult
        Dim captionId As SID = If(createNew, SID.DIALOG_TITLE_create_new_alert, SID.DIALOG_TITLE_edit_selected_alert)
        m_formEdit = New FormEditAlert

        With m_formEdit
            .Text = _SID(captionId)
            .AlertId = alert.AlertId
            .AlertMessage = alert.AlertMessage
        End With
        ' The normal path shows the editor modally. When the translation tool is active, the
        ' editor is shown modelessly so the tool can still reach it, and the main form is disabled
        ' instead.
        If Not translationToolActive Then
            result = m_formEdit.ShowDialog
        Else
            myForm1.Enabled = False
            m_formEdit.Show(CType(Me, IWin32Window))
            ' The loop keeps the UI responsive and waits until m_formEdit_FormClosing re-enables
            ' the main form; only then is the editor's DialogResult read.
            While Not myForm1.Enabled
                Wait(100)
                Application.DoEvents()
            End While
            result = m_formEdit.DialogResult
        End If
        ' The alert is changed only on OK; on any other result it keeps its old id and message.
        If result = Windows.Forms.DialogResult.OK Then
            myAlertList.DeselectAll()
            alert.AlertId = m_formEdit.AlertId
            alert.AlertMessage = m_formEdit.AlertMessage
            bAlertListChanged = True
            re = True
        End If
        m_formEdit = Nothing
        Return re
    End Function
    Private Sub ensureVisible(ByVal alert As CAlert, ByVal selectIt As Boolean)
        For Each newitem As ListViewItem In ListViewAlerts.Items
            ' Rows are matched by reference to the CAlert stored in their Tag, because the rows
            ' are recreated on every rebuild.
            If newitem.Tag Is alert Then
                newitem.EnsureVisible()
                newitem.Selected = selectIt
                If selectIt Then
                    ListViewAlerts.FocusedItem = newitem
                End If
                Exit For
            End If
        Next

    End Sub


    Private Sub ListViewAlerts_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewAlerts.ColumnClick
        ' Determine whether the clicked column is already the column that is being sorted.
        lvwColumnSorter.SortNumeric = (e.Column = 0)
        ' Clicking the sorted column again flips its order. Clicking another column switches to
        ' that column in ascending order. For example, clicking column 1 twice gives ascending,
        ' then descending.
        If (e.Column = lvwColumnSorter.SortColumn) Then
            ' Reverse the current sort direction for this column.
            If (lvwColumnSorter.Order = SortOrder.Ascending) Then
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        ListViewAlerts.Sort()
        ' Sorting moves rows around, so the focused row is scrolled back into view.
        If Not ListViewAlerts.FocusedItem Is Nothing Then ListViewAlerts.FocusedItem.EnsureVisible()
    End Sub

    Private Sub ListViewAlerts_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles ListViewAlerts.ColumnWidthChanged
        lv_handleColumnWidthChanged(sender, e)
    End Sub

    Private Sub ListViewAlerts_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListViewAlerts.ColumnWidthChanging
        lv_handleColumnWidthChanging(sender, e)
    End Sub

    Private Sub ListViewAlerts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewAlerts.DoubleClick
        Alert_editSelected()
    End Sub

    Private Sub ListViewAlerts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListViewAlerts.KeyDown
        ' Enter edits the focused alert, Ctrl+A selects all rows and Ctrl+C copies the rows to the
        ' clipboard. A or C without Ctrl does nothing here.
        Select Case e.KeyCode
            Case Keys.Enter
                Alert_editSelected()
            Case Keys.A
                If e.Control Then lv_selectAll(ListViewAlerts)
            Case Keys.C
                If e.Control Then lv_copyToClipboard(ListViewAlerts, False)
        End Select
    End Sub

    Private Sub mnuAlertAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlertAddNew.Click
        Alert_editNew()
        updateGUI()
    End Sub

    Private Sub mnuAlertDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlertDeleteSelected.Click
        Alert_deleteSelected()
        updateGUI()
    End Sub

    Private Sub mnuAlertEditSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlertEditSelected.Click
        Alert_editSelected()
    End Sub

    Private Sub autoResizeListView()
        ListViewAlerts.BeginUpdate()
        CGuiHelper.listViewAutoResize(ListViewAlerts)
        ' After auto-sizing, the alert number and alert text columns are kept at least at their
        ' minimum widths. The last column is adjusted after EndUpdate so that it uses the final
        ' widths of the others.
        CGuiHelper.listViewEnsureMinColumnWidth(ListViewAlerts, "AN")
        CGuiHelper.listViewEnsureMinColumnWidth(ListViewAlerts, "AT")
        ListViewAlerts.EndUpdate()
        lv_adjustLastColumn(ListViewAlerts)
    End Sub

#End Region

#Region "Translation"

    Sub registerCaptions()
        ' The form Tag set in setMyTags is the group under which the form's and both context
        ' menus' captions are registered.
        registerCaptions_form(Me, Nothing, Tag)
        registerCaptions_toolStrip(Tag, ContextMenuListViewAlertList)
        registerCaptions_toolStrip(Tag, ContextMenuOptions)
    End Sub
    Sub setCaptions()
        setCaptions_form(Me)
        setCaptions_toolstrip(ContextMenuListViewAlertList, Tag)
        setCaptions_toolstrip(ContextMenuOptions, Tag)
    End Sub

#End Region

    Private Sub m_formEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles m_formEdit.FormClosing
        ' Ends the wait loop in Alert_edit when the editor was shown modelessly. In the modal case
        ' the main form is already enabled, so this has no visible effect.
        myForm1.Enabled = True
    End Sub

    Private Sub MenuItemExportAlertlistToFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemExportAlertlistToFile.Click
        Alertlist_export()
    End Sub
    Private Function suggest_filename_export_alertlist() As String
        Dim str As String = mySettings.ExportFileNameAlertList
        ' Falls back to the translated default name when no export name is configured, then
        ' replaces the date and time placeholders with the current time.
        If str = String.Empty Then str = _SID(SID.FILENAME_export_alertList)
        Return formatStringReplaceDateTime_now(str)
    End Function

    ''' <summary>
    ''' The status bar and the edit and delete menu states follow the selection.
    ''' </summary>
    Private Sub ListViewAlerts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewAlerts.SelectedIndexChanged
        updateGUI()
    End Sub

    Private Sub MenuItemConfigureColumns_Click(sender As Object, e As EventArgs) Handles MenuItemConfigureColumns.Click
        ' Both options entries open the options window at a page identified by its id string.
        openOptions("16.113.0")
    End Sub
    Private Sub MenuItemSetAlertlistExportOptions_Click(sender As Object, e As EventArgs) Handles MenuItemSetAlertlistExportOptions.Click
        openOptions("16.117.0")
    End Sub

    Private Sub UcSimpleStatusBar1_MenuClicked() Handles UcSimpleStatusBar1.MenuClicked
        ' The options menu opens above and to the left of the status bar's menu button, anchored
        ' at its top-left corner.
        ContextMenuOptions.Show(UcSimpleStatusBar1.LabelMenuButton, New System.Drawing.Point(0, 0), ToolStripDropDownDirection.AboveLeft)
    End Sub
End Class
