' Lets the user view a task project's task definitions and selection lists, edit and reorder the
' options of a selection list, and transfer data to and from a connected reader. Uploads build
' command batches from the global myTaskProject and send them between myForm1.TX_begin and TX_end.
' Downloads fetch recorded data per task into one TaskTabPage each, between RX_begin and RX_end.
' The reader's EID download format is changed before a download and restored after it, and the
' shared field oldEidDownloadFormat links the two calls. Broadcasts addressed to this form's id,
' or to 0, enable, disable or refresh the panel, and updateGUI sets which buttons are usable for
' the selected tab and the connection state.
Imports Selverix.modCommands
Imports Selverix.modGlobal
Imports System.IO
Imports System.Text

''' <summary>
''' One instance per id: m_id ties the form to broadcast messages and to its title menu, and the
''' form's Tag, set from FormID, is the string key for its captions.
''' </summary>
Public Class FormTaskDefs
    ' max number of tasks to be uploaded to reader
    Private Const MAX_NUM_TASKS_APR As Integer = 9
    Private Const MAX_NUM_TASKS_AWR As Integer = 25

    ''' <summary>
    ''' Shares the application-wide broadcaster; WithEvents is needed so the Handles clause below
    ''' receives BroadcastReceived.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Set once by the constructor; compared with broadcast parameters, sent with
    ''' MSG_FORM_ACTIVATED and converted to a MenuID for the title-label menu.
    ''' </summary>
    Private m_id As Integer
    Private m_prefix As Object = 65
    ''' <summary>
    ''' Holds the 48x48 tab icons; Load adds them under the keys "task_data", "task_defs" and
    ''' "selection_lists", which the tab pages then refer to.
    ''' </summary>
    Private m_tabImages As New ImageList
    ''' <summary>
    ''' InitializeComponent must run before setMyTags and the translation handlers, because both
    ''' work on controls that the designer code creates.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        MyBase.New()
        InitializeComponent()
        m_id = id
        setMyTags()
        addTranslationMouseHandlers_toolStrip(ContextMenuOptions)

    End Sub

    ''' <summary>
    ''' CMD_ACTIVATE reacts only to this form's own id; the other three commands also accept 0, so a
    ''' broadcast with parameter 0 reaches every form of this kind at once, e.g. disabling Panel1
    ''' while a transfer runs.
    ''' </summary>
    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                If iParameter = m_id Then
                    Activate()
                End If

            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If iParameter = m_id OrElse iParameter = 0 Then
                    updateGUI()
                End If

            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If iParameter = m_id OrElse iParameter = 0 Then
                    Panel1.Enabled = False
                End If

            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If iParameter = m_id OrElse iParameter = 0 Then
                    Panel1.Enabled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reports activation with this form's id so the rest of the application can tell which form is
    ''' in front.
    ''' </summary>
    Private Sub Form_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)
    End Sub

    ''' <summary>
    ''' Loads a new project only when the current one has no unsaved changes; otherwise the menu
    ''' click does nothing and no prompt is shown.
    ''' </summary>
    Private Sub LoadProject()
        If myTaskProject.needsToBeSaved = False Then
            myTaskProject.GetProjectFileNameAndLoadFromFile()
            projectToControls()
        End If
    End Sub

    ''' <summary>
    ''' Unlike LoadProject, this does not check needsToBeSaved before loading.
    ''' </summary>
    Public Sub autoLoadProject()
        myTaskProject.AutoLoadProject()
        projectToControls()
    End Sub

    ''' <summary>
    ''' A project counts as loaded only when it has at least one task; a project holding only
    ''' selection lists returns False.
    ''' </summary>
    Public Function ProjectLoaded() As Boolean
        Return (myTaskProject.Tasks.Count > 0)
    End Function

    ''' <summary>
    ''' The options view is cleared here because fillListViewLists only rebuilds the list names, so
    ''' without this step a project with no selection lists would keep showing options of the
    ''' previous one.
    ''' </summary>
    Private Sub projectToControls()
        fillListViewTasks(myTaskProject.Tasks)
        ListViewOptions.Items.Clear()
        fillListViewLists(myTaskProject.SelectionLists)
    End Sub

    ''' <summary>
    ''' Clicking the command output list raises it above the tab control; double-clicking it sends
    ''' it back behind.
    ''' </summary>
    Private Sub ListBoxTestAusgaben_Click(sender As System.Object, e As System.EventArgs) Handles ListBoxTestAusgaben.Click
        ListBoxTestAusgaben.BringToFront()
        TabControlTasks.SendToBack()
    End Sub

    Private Sub ListBox3_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListBoxTestAusgaben.DoubleClick
        ListBoxTestAusgaben.SendToBack()
    End Sub

    ''' <summary>
    ''' setCaptions runs first so the captions are in place before images, tooltips and list views
    ''' are set up.
    ''' </summary>
    Private Sub FormTaskDefs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        setCaptions()
        ToolStripTaskDefs.ImageList = myImageList48
        CGuiHelper.initLayout_ToolStrip(ToolStripTaskDefs)

        Dim b As ToolStripLabel
        b = LabelTitle
        b.Image = image_taskdata_48
        b.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        b.TextImageRelation = TextImageRelation.TextBeforeImage

        Dim d As ToolStripDropDownButton
        d = ButtonFileMenu
        d.ToolTipText = "Load tasks from disk"
        d.Image = image_menuFile_48
        menuItemLoadTasksFromDisk.Image = image_menuItemLoad_48
        Dim mX4 As ToolStripMenuItem = MenuItemExportExcel
        With mX4
            .ToolTipText = "Create new Excel sheet from selected task"
            .Image = image_menuItemExportExcel_48
        End With
        Dim mX3 As ToolStripMenuItem = MenuItemExportToFile
        With mX3
            .ToolTipText = "Export selected task data to file"
            .Image = image_menuItemExport_48
        End With

        ButtonDownload.Image = modResources.image_buttonDownload_48
        ButtonUpload.Image = modResources.image_buttonUpload_48
        ButtonClear.Image = modResources.image_buttonEraseList_48


        Dim mY1 As ToolStripMenuItem = MenuItemuploadTaskDefinitons
        With mY1
            .Image = modResources.image_taskdefs_48
            .ToolTipText = "upload all task definitions and required selection lists to reader"
        End With
        Dim mY2 As ToolStripMenuItem = MenuItemUploadSelectionLists
        With mY2
            .Image = modResources.image_selectionLists_48
            .ToolTipText = "upload all selection lists to reader" & vbCrLf & "leave task definitions in reader unchanged"
        End With

        MenuItemAddOption.Image = image_iconAdd32
        MenuItemEditOption.Image = image_iconEdit32
        Dim m As ToolStripMenuItem = MenuItemDeleteOption
        With m
            .Image = image_iconDelete32
            ' The delete entry has no keyboard shortcut; ListViewOptions_KeyDown handles only
            ' Enter, Ctrl+A and Ctrl+C, so options are deleted through the context menu.
            .ShortcutKeys = Keys.None
        End With

        initListViewTasks()
        initListViewLists()
        initListViewOptions()

        ' The size is set before any image is added, so the tab icons are stored at 48x48.
        m_tabImages.ImageSize = New Size(48, 48)
        m_tabImages.Images.Add("task_data", modResources.image_taskdata_48)
        m_tabImages.Images.Add("task_defs", modResources.image_taskdefs_48)
        m_tabImages.Images.Add("selection_lists", modResources.image_selectionLists_48)
        TabControlTasks.ImageList = m_tabImages
        ' These keys must match the names used in Images.Add above, or the tab shows no icon.
        TabPageTasks.ImageKey = "task_defs"
        TabPageLists.ImageKey = "selection_lists"
        TabPageTaskData.ImageKey = "task_data"
        TabControlTaskData.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' The form's Tag is converted to a string and passed as key to registerCaptions and
    ''' setCaptions; each control gets its own integer tag, grouped by area: title 1, file menu
    ''' 10-14, transfer 20-41, tabs 50-52, columns 60-74, no-data label 80 and option menu 101-103.
    ''' </summary>
    Private Sub setMyTags()
        Tag = modGlobal.FormID.FID_TASKDEFS
        LabelTitle.Tag = CInt(1)

        ButtonFileMenu.Tag = CInt(10)
        menuItemLoadTasksFromDisk.Tag = CInt(11)
        MenuItemExportExcel.Tag = CInt(13)
        MenuItemExportToFile.Tag = CInt(14)

        ButtonDownload.Tag = CInt(20)
        ButtonUpload.Tag = CInt(30)
        MenuItemuploadTaskDefinitons.Tag = CInt(31)
        MenuItemUploadSelectionLists.Tag = CInt(32)
        MenuItemSetTaskdataExportOptions.Tag = CInt(41)

        TabPageTasks.Tag = CInt(50)
        TabPageLists.Tag = CInt(51)
        TabPageTaskData.Tag = CInt(52)

        ColumnHeaderTasksSN.Tag = CInt(60)
        ColumnHeaderTaskName.Tag = CInt(61)
        ColumnHeaderTaskDescription.Tag = CInt(62)
        ColumnHeaderSelectionLists.Tag = CInt(70)
        ColumnHeaderOptionsSN.Tag = CInt(71)
        ColumnHeaderOptions.Tag = CInt(72)

        LabelNoData.Tag = CInt(80)

        MenuItemAddOption.Tag = CInt(101)
        MenuItemEditOption.Tag = CInt(102)
        MenuItemDeleteOption.Tag = CInt(103)
    End Sub

    ''' <summary>
    ''' Common look for the three list views: detail view, grid lines, whole-row selection and a 3D
    ''' border; each init routine adds its own header and column settings.
    ''' </summary>
    Private Sub initListView(ByVal lv As ListView)
        With lv
            .View = Windows.Forms.View.Details
            .GridLines = True
            .FullRowSelect = True
            .BorderStyle = BorderStyle.Fixed3D
        End With

    End Sub

    Private Sub initListViewTasks()

        initListView(ListViewTasks)

        With ListViewTasks
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            ' Keeps the selected task highlighted while focus moves to the lists view, where the
            ' selection shows the lists that task uses.
            .HideSelection = False

            ColumnHeaderTasksSN.Width = 40
            ColumnHeaderTaskName.Width = 200
            ' A width of -2 sizes a ListView column to its header text, and for the last column it
            ' fills the remaining width.
            ColumnHeaderTaskDescription.Width = -2

        End With

    End Sub

    Private Sub initListViewLists()

        initListView(ListViewLists)

        With ColumnHeaderSelectionListsSN
            .Width = 40
        End With

        With ColumnHeaderSelectionLists
            .Width = -2
        End With

        With ListViewLists
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            .HideSelection = False
        End With

    End Sub

    Private Sub initListViewOptions()

        initListView(ListViewOptions)

        With ListViewOptions
            .HeaderStyle = ColumnHeaderStyle.Nonclickable
            ' Enables dropping onto the options view, which the LV_Drag* handlers use to reorder
            ' options.
            .AllowDrop = True
        End With

        With ColumnHeaderOptions
            .Width = -2
        End With

    End Sub

    ''' <summary>
    ''' Each row shows a 1-based serial number and the list name, and its Tag holds the
    ''' CSelectionList itself, which getSelectedSelectionList reads back; after filling, the first
    ''' row is selected.
    ''' </summary>
    Private Sub fillListViewLists(ByVal lists As List(Of CSelectionList))
        Dim sn As Integer = 1

        ListViewLists.Items.Clear()
        ' Clear runs before BeginUpdate; the additions that follow are not redrawn until
        ' EndUpdate.
        ListViewLists.BeginUpdate()

        For Each lst As CSelectionList In lists
            Dim lvItem As New ListViewItem(CStr(sn))
            lvItem.SubItems.Add(lst.Name)
            lvItem.Tag = lst
            ListViewLists.Items.Add(lvItem)
            sn += 1
        Next

        lv_selectIndex(ListViewLists, 0)

        ListViewLists.EndUpdate()
    End Sub

    ''' <summary>
    ''' Rebuilds the options view from the selected list; when no list is selected the view keeps
    ''' its previous rows.
    ''' </summary>
    Private Sub listViewOptions_update()
        Dim lst As CSelectionList
        lst = getSelectedSelectionList()
        If lst IsNot Nothing Then
            lst.ItemsToListview(ListViewOptions)
        End If
    End Sub

    ''' <summary>
    ''' Copies the entries back into the selected list in the order shown, by index: after dragging
    ''' the third option to the top, lst(0) receives that entry. It relies on the view holding
    ''' exactly the list's entries, and returns without changes when the view is empty or no list is
    ''' selected.
    ''' </summary>
    Private Sub selectionList_updateFromListView()
        Dim lst As CSelectionList
        Dim num As Integer
        Dim idx As Integer

        idx = 0
        num = ListViewOptions.Items.Count
        If num < 1 Then
            Return
        End If

        lst = getSelectedSelectionList()
        If lst Is Nothing Then
            Return
        End If

        While (idx < num)
            lst(idx) = CType(ListViewOptions.Items(idx).Tag, CSelectionListEntry)
            idx += 1
        End While
        ' The new order is what writeList and XSELO use, so the list counts as changed like after add, edit and delete.
        lst.SetDirtyFlag()
    End Sub

    ''' <summary>
    ''' Row numbers are 1-based (index 0 shows "1") and each row's Tag holds its CTask, which
    ''' ListViewTasks_SelectedIndexChanged reads back.
    ''' </summary>
    Private Sub fillListViewTasks(ByVal taskList As List(Of CTask))
        Dim i As Integer
        Dim t As CTask
        Dim li As ListViewItem

        ListViewTasks.Items.Clear()
        ListViewTasks.BeginUpdate()

        For i = 0 To taskList.Count - 1
            t = taskList(i)
            li = New ListViewItem(CStr(i + 1))
            With li
                .SubItems.Add(t.Name)
                .SubItems.Add(t.Description)
                .Tag = t
            End With
            ListViewTasks.Items.Add(li)
        Next

        ' Columns are sized while drawing is still suspended, so the table is redrawn once at
        ' EndUpdate.
        CGuiHelper.listViewAutoResize(ListViewTasks)

        ListViewTasks.EndUpdate()
    End Sub

    ''' <summary>
    ''' For the selected task, shows the commands built for it in the output list box and selects
    ''' the selection lists it uses; when the selection becomes empty the previous output and list
    ''' selection remain.
    ''' </summary>
    Private Sub ListViewTasks_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListViewTasks.SelectedIndexChanged
        If ListViewTasks.SelectedItems.Count < 1 Then
            Return
        End If

        Dim tsk As CTask
        Dim tcs As List(Of CGesCommand)
        tsk = CType(ListViewTasks.SelectedItems(0).Tag, CTask)

        tcs = myTaskProject.makeGesCommandsForTask(tsk, 24)

        ListBoxTestAusgaben.DataSource = tcs.ToArray

        Dim slctLists As List(Of Integer)
        slctLists = tsk.getSelectionLists
        ' Clearing first leaves only this task's lists selected; indices at or beyond the number
        ' of rows are skipped, so a task that refers to list 7 when only 5 lists exist selects
        ' nothing for it.
        ListViewLists.SelectedIndices.Clear()
        For Each sIdx As Integer In slctLists
            If sIdx < ListViewLists.Items.Count Then
                ListViewLists.SelectedIndices.Add(sIdx)
            End If
        Next

    End Sub


    Private Sub ListViewLists_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListViewLists.SelectedIndexChanged
        listViewOptions_update()
    End Sub


    Private Sub menuItemLoadTasksFrom_Click(sender As System.Object, e As System.EventArgs) Handles menuItemLoadTasksFromDisk.Click
        LoadProject()
    End Sub

    ''' <summary>
    ''' Opens the menu for this form at the mouse position, using m_id converted to a MenuID.
    ''' </summary>
    Private Sub LabelTitle_Click(sender As System.Object, e As System.EventArgs) Handles LabelTitle.Click
        CXMenu.ShowAtMousePos(CType(m_id, modGlobal.MenuID), Me)
    End Sub

    ''' <summary>
    ''' A ToolStripLabel has no cursor of its own, so the owning tool strip's cursor is changed here
    ''' and reset in MouseLeave.
    ''' </summary>
    Private Sub LabelTitle_MouseEnter(sender As System.Object, e As System.EventArgs) Handles LabelTitle.MouseEnter
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub

    Private Sub LabelTitle_MouseLeave(sender As System.Object, e As System.EventArgs) Handles LabelTitle.MouseLeave
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' rtc is the connection state: upload and download need a connected reader, while the upload
    ''' menu entries only need rows in the shown list. On the task data tab the two upload menu
    ''' entries are not changed by this method.
    ''' </summary>
    Public Sub updateGUI()
        Dim rtc As Boolean = myConnection.Connected()
        Select Case True
            Case (TabControlTasks.SelectedTab Is TabPageTasks)
                ButtonUpload.Enabled = (rtc AndAlso (ListViewTasks.Items.Count > 0))
                ButtonDownload.Enabled = False
                MenuItemExportExcel.Enabled = False
                MenuItemExportToFile.Enabled = False
                menuItemLoadTasksFromDisk.Enabled = True
                MenuItemuploadTaskDefinitons.Enabled = (ListViewTasks.Items.Count > 0)
                MenuItemUploadSelectionLists.Enabled = False
                ButtonClear.Enabled = False

            Case (TabControlTasks.SelectedTab Is TabPageLists)
                ButtonUpload.Enabled = ((ListViewLists.Items.Count > 0) AndAlso rtc)
                ButtonDownload.Enabled = False
                MenuItemExportExcel.Enabled = False
                MenuItemExportToFile.Enabled = False
                menuItemLoadTasksFromDisk.Enabled = True
                MenuItemUploadSelectionLists.Enabled = (ListViewLists.Items.Count > 0)
                MenuItemuploadTaskDefinitons.Enabled = False
                ButtonClear.Enabled = False

            Case (TabControlTasks.SelectedTab Is TabPageTaskData)
                ButtonUpload.Enabled = False
                ButtonDownload.Enabled = rtc
                MenuItemExportExcel.Enabled = is_export_possible()
                MenuItemExportToFile.Enabled = is_export_possible()
                menuItemLoadTasksFromDisk.Enabled = False
                ButtonClear.Enabled = rtc
        End Select
    End Sub

    ''' <summary>
    ''' Sends CCD with the task index; only a result of 2 returns True. Results below result_OK show
    ''' an error box, and any other result returns False without a message.
    ''' </summary>
    Private Function send_activate_task(ByVal idxTask As Integer) As Boolean
        Dim trc As Boolean = False
        Dim rtc As enumCommandResult
        rtc = sendCommand("CCD", CStr(idxTask))

        Select Case rtc
            Case 2
                trc = True

            Case Is < enumCommandResult.result_OK
                CGuiHelper.MsgBoxError(modStrings.SID.ERROR_failed_to_download_taskdata_from_reader, rtc)
        End Select

        Return trc
    End Function

    ''' <summary>
    ''' Sends XSH with a one-second timeout and restores the previous timeout right after, before
    ''' the result is examined. A positive result stores SubItems(1) as the column headers; timeout
    ''' and error-received still return True, leaving the headers unset.
    ''' </summary>
    Private Function send_get_task_header(ByVal td As CTaskData, ByVal ParamArray xshArguments() As String) As Boolean
        Dim trc As Boolean = False
        Dim rtc As enumCommandResult
        Dim tmpTimeout As Single

        tmpTimeout = modCommands.get_commandTimeout()
        modCommands.set_commandTimeout(1)
        rtc = sendCommand("XSH", xshArguments)
        modCommands.set_commandTimeout(tmpTimeout)
        Select Case rtc
            Case Is > enumCommandResult.result_OK
                td.ColumnHeaders = myRxMachine.SubItems(1)
                trc = True
            ' Select Case takes the first matching case, so these two results are handled here
            ' before the general failure case below could match them.
            Case enumCommandResult.result_TIMEOUT
                ' this error occurs with unsupported firmware
                trc = True
            Case enumCommandResult.result_ErrorReceived
                trc = True
            Case Is < enumCommandResult.result_OK
                CGuiHelper.MsgBoxError(modStrings.SID.ERROR_failed_to_download_taskdata_from_reader, rtc)
        End Select

        Return trc
    End Function

    ''' <summary>
    ''' Sends CSW; results above 2 store DataSubItemsList as the records, exactly 2 succeeds without
    ''' storing records, and results below result_OK show an error box; any other result returns
    ''' False silently.
    ''' </summary>
    Private Function send_get_task_data(ByVal td As CTaskData, ByVal ParamArray cswArguments() As String) As Boolean
        Dim trc As Boolean = False
        Dim rtc As enumCommandResult
        rtc = sendCommand("CSW", cswArguments)

        Select Case rtc
            Case Is > 2
                td.setRecords(myRxMachine.DataSubItemsList)
                trc = True
            Case 2
                trc = True
            Case Is < enumCommandResult.result_OK
                CGuiHelper.MsgBoxError(modStrings.SID.ERROR_failed_to_download_taskdata_from_reader, rtc)
        End Select
        Return trc
    End Function

    ''' <summary>
    ''' Order: optionally activate the task, fetch its records, then fetch the header only when at
    ''' least one record arrived. An empty task returns True without the header request, so callers
    ''' must check td.Records before using it.
    ''' </summary>
    Private Function request_task_data(ByRef td As CTaskData, ByVal idxTask As Integer, ByVal switchActiveTaskInReader As Boolean) As Boolean
        Dim trc As Boolean
        Dim isActivated As Boolean

        If switchActiveTaskInReader = False Then
            isActivated = True
        Else
            isActivated = send_activate_task(idxTask)
        End If

        If isActivated = False Then
            Return False
        End If

        If send_get_task_data(td, CStr(idxTask)) = False Then
            Return False
        End If

        If td.Records.Count < 1 Then
            Return True
        End If

        If send_get_task_header(td, CStr(idxTask)) = False Then
            Return False
        End If

        trc = True
        Return trc
    End Function


    ''' <summary>
    ''' Used when the reader cannot list its tasks. switchActiveTaskInReader is True on every path,
    ''' so each index is activated in the reader before its data is requested.
    ''' </summary>
    Private Function get_task_data(ByVal idxTask As Integer) As Boolean
        Dim trc As Boolean
        Dim switchActiveTaskInReader As Boolean = True

        If modGlobal.myReaderVersion.IsApr500Family() Then
            switchActiveTaskInReader = True ' for APR-500 we need to switch active task because alerts are activated
        End If

        Dim myObjST As New CTaskData
        If request_task_data(myObjST, idxTask, switchActiveTaskInReader) = False Then
            Return False
        End If

        If myObjST.Records.Count < 1 Then
            Return True
        End If

        ' A tab page is created only for tasks with records; empty tasks return True without
        ' adding anything.
        Dim myTTP As New TaskTabPage(myObjST)
        With myTTP

            Dim mySnCopyPos As modListView.COPY_POS
            ' The serial-number copy position comes from the display sequence settings, while the
            ' export paths use CItemSequenceTaskDataExport instead.
            mySnCopyPos = (New CItemSequenceTaskDataDisplay()).getSnCopyPos()
            .TaskDataToListView(mySnCopyPos)

            Dim taskName As String
            ' A name found in the project hides prefix and suffix in the tab's status bar; without
            ' one the tab shows the 1-based index, e.g. idxTask 2 gives "3".
            taskName = getTaskName(.TaskData.TaskPrefix)
            If taskName <> "" Then
                .ShowPrefixSuffixInStatusBar = False
            Else
                taskName = CStr(idxTask + 1)
            End If
            .Text = taskName
            .updateStatusBar()
        End With

        With TabControlTaskData
            .TabPages.Add(myTTP)
            .SelectedTab = myTTP
        End With

        Return True
    End Function

    ''' <summary>
    ''' Matches project tasks by prefix, ignoring case, and returns a name only when every matching
    ''' task has the same name: two tasks with prefix "a" and "A" both named "Milk" give "Milk", but
    ''' a third "A" task named "Weight" gives "". No match also gives "".
    ''' </summary>
    Private Function getTaskName(ByVal strTaskPrefix As String) As String
        Dim taskName As String = ""
        For Each tsk As CTask In myTaskProject.Tasks
            If tsk.Prefix.ToLower = strTaskPrefix.ToLower Then
                If taskName <> "" Then
                    If tsk.Name <> taskName Then
                        Return ""
                    End If
                End If
                taskName = tsk.Name
            End If
        Next

        Return taskName
    End Function

    ''' <summary>
    ''' Used with readers that report their tasks: the name comes from the reader's description, and
    ''' the task is activated only when the reader cannot address XSH by task index. Unlike the
    ''' index overload, this one connects the tab's MenuClicked event to
    ''' StatusBar_MenuClickedHandler.
    ''' </summary>
    Private Function get_task_data(taskDescription As CTaskDescription) As Boolean
        Dim trc As Boolean
        Dim idxTask As Integer = taskDescription.taskIndex
        Dim switchActiveTaskInReader As Boolean = Not modGlobal.myReaderVersion.Supports_XSH_taskIndex()


        Dim taskData As New CTaskData
        If request_task_data(taskData, idxTask, switchActiveTaskInReader) = False Then
            Return False
        End If

        If taskData.Records.Count < 1 Then
            Return True
        End If

        Dim taskTab As New TaskTabPage(taskData)
        With taskTab
            AddHandler taskTab.MenuClicked, AddressOf StatusBar_MenuClickedHandler

            Dim mySnCopyPos As modListView.COPY_POS
            mySnCopyPos = (New CItemSequenceTaskDataDisplay()).getSnCopyPos()
            .TaskDataToListView(mySnCopyPos)

            Dim taskName As String
            taskName = taskDescription.taskName
            If taskName <> "" Then
                .ShowPrefixSuffixInStatusBar = False
            Else
                taskName = CStr(idxTask + 1)
            End If
            .Text = taskName
            .updateStatusBar()
        End With

        With TabControlTaskData
            .TabPages.Add(taskTab)
            .SelectedTab = taskTab
        End With

        Return True
    End Function

    ''' <summary>
    ''' Sends XGTASK and uses the result as a number: with a result of 5 the fields SubItems(1) to
    ''' SubItems(3) are parsed. Results below result_OK + 3 give an empty list, and fields that
    ''' newFromFields turns into Nothing are left out.
    ''' </summary>
    Private Function getTaskList() As List(Of CTaskDescription)
        Dim taskList As New List(Of CTaskDescription)
        Dim rtc As Integer
        Dim taskDescription As CTaskDescription
        rtc = CInt(sendCommand("XGTASK"))
        If rtc >= enumCommandResult.result_OK + 3 Then
            For idx As Integer = 1 To rtc - 2
                taskDescription = CTaskDescription.newFromFields(myRxMachine.SubItems(idx))
                If taskDescription IsNot Nothing Then
                    taskList.Add(taskDescription)
                End If
            Next
        End If
        Return taskList
    End Function

    ''' <summary>
    ''' Walks indices 0 to maxTaskIndex inclusive and stops at the first failed task, keeping the
    ''' tabs already added; later indices are not tried.
    ''' </summary>
    Private Sub _downloadTasks_all(ByVal maxTaskIndex As Integer)
        For idx As Integer = 0 To maxTaskIndex
            If idx < MAX_NUM_TASKS_APR Then
                myForm1.RX_begin(String.Format("#{0}", idx + 1))
                myStatusBar.setText_Status(_SID(modStrings.SID.STATUS_download_taskdata))
            End If
            If get_task_data(idx) = False Then
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fetches only tasks that the reader reports with at least one record and whose index does not
    ''' exceed getMaxTaskIndex; the first failure ends the loop.
    ''' </summary>
    Private Sub _downloadTasks_defined(ByVal taskList As List(Of CTaskDescription))
        Dim maxTaskIndex As Integer
        maxTaskIndex = getMaxTaskIndex()

        For Each taskDescription As CTaskDescription In taskList
            If taskDescription.taskIndex <= maxTaskIndex AndAlso taskDescription.countRecords >= 1 Then
                myForm1.RX_begin(String.Format("#{0}", taskDescription.taskIndex + 1))
                myStatusBar.setText_Status(_SID(modStrings.SID.STATUS_download_taskdata))
                If get_task_data(taskDescription) = False Then
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the task data tabs, then runs the whole download inside RX_begin/RX_end. The EID
    ''' format is set before and restored after either download path; both paths end by returning
    ''' rather than by an exception, so the restore also runs after a failed task.
    ''' </summary>
    Private Sub taskdata_download()
        Dim taskList As List(Of CTaskDescription)

        With TabControlTaskData
            .SendToBack()
            .TabPages.Clear()
        End With

        myProgress.Caption = _SID(modStrings.SID.STATUS_download_taskdata)
        myForm1.RX_begin("...")

        ' Must run before Supports_XGTASK is checked and before the download helpers use the
        ' reader version.
        modGlobal.myReaderVersion.getReaderFirmwareFeatures()
        set_readerEidDownloadFormat()

        If modGlobal.myReaderVersion.Supports_XGTASK Then
            taskList = getTaskList()
            _downloadTasks_defined(taskList)
        Else
            _downloadTasks_all(getMaxTaskIndex())
        End If
        restore_readerEidDownloadFormat()

        myForm1.RX_end(True)

        With TabControlTaskData
            ' With at least one tab the task data view is shown full size with its first tab
            ' selected; otherwise only a message says that the reader holds no task data.
            If .TabPages.Count > 0 Then
                .Dock = DockStyle.Fill
                .Visible = True
                .BringToFront()
                .SelectedIndex = 0
            Else
                CGuiHelper.MsgBoxInfo(modStrings.SID.INFO_no_taskdata_in_reader)
            End If
        End With
    End Sub

    Private Sub ButtonDownload_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDownload.Click
        taskdata_download()
    End Sub
    ''' <summary>
    ''' True only when a task data tab is selected and its list view holds at least one row; used by
    ''' updateGUI and by both export paths.
    ''' </summary>
    Private Function is_export_possible() As Boolean
        If TabControlTaskData.TabPages.Count < 1 Then
            Return False
        End If

        Dim exportableTTP As TaskTabPage
        exportableTTP = CType(TabControlTaskData.SelectedTab, TaskTabPage)
        If exportableTTP Is Nothing Then
            Return False
        End If

        Return (exportableTTP.ListView.Items.Count > 0)
    End Function

    ''' <summary>
    ''' Exports the selected tab's rows with export_listView, using the column-header setting and
    ''' the export sequence rather than the display sequence.
    ''' </summary>
    Private Sub exportSelectedTaskToExcel()
        If is_export_possible() = False Then
            Return
        End If

        Dim exportableTTP As TaskTabPage
        exportableTTP = CType(TabControlTaskData.SelectedTab, TaskTabPage)

        Dim exportColumnHeader As Boolean
        exportColumnHeader = mySettings.ExportColumnHeaderTaskData

        Dim mySnCopyPos As modListView.COPY_POS
        mySnCopyPos = (New CItemSequenceTaskDataExport()).getSnCopyPos()

        export_listView(exportableTTP.ListView, exportColumnHeader, mySnCopyPos)

    End Sub

    Private Sub MenuItemExportExcel_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemExportExcel.Click
        exportSelectedTaskToExcel()
    End Sub

    ''' <summary>
    ''' updateGUI runs after the export so the export entries reflect the current tabs.
    ''' </summary>
    Private Sub export_data()
        Export_toFile()
        updateGUI()
    End Sub

    ''' <summary>
    ''' Returns Nothing, which is DialogResult.None, when there is nothing to export, Cancel when
    ''' the chosen file name is not allowed, and otherwise the dialog result. The chosen name is
    ''' remembered in the settings before writing; a write error is shown in a message box and the
    ''' method still returns OK.
    ''' </summary>
    Public Function Export_toFile() As DialogResult
        If is_export_possible() = False Then
            Return Nothing
        End If

        Dim exportableTTP As TaskTabPage
        exportableTTP = CType(TabControlTaskData.SelectedTab, TaskTabPage)
        If exportableTTP Is Nothing Then
            Return Nothing
        End If

        Dim taskName As String
        taskName = CStr(exportableTTP.Text)

        Dim fd As New SaveFileDialog
        fd.Filter = getFileFilterExport()
        fd.Title = _SID(modStrings.SID.DIALOG_TITLE_export_taskdata)
        fd.DefaultExt = "txt"
        fd.FileName = suggest_filename_export(taskName)
        fd.InitialDirectory = myPath.Path_taskdata
        modFileDialog.set_fileDialogProps(fd, mySettings.ExportLastFileTaskData)

        Dim rtc As DialogResult

        rtc = fd.ShowDialog
        If rtc <> Windows.Forms.DialogResult.OK Then
            Return rtc
        End If

        If CPath.is_fileName_allowed(fd.FileName) = False Then
            Return DialogResult.Cancel
        End If

        mySettings.ExportLastFileTaskData = fd.FileName

        Try
            lv_exportToFile(fd.FileName, CType(TabControlTaskData.SelectedTab, TaskTabPage).ListView,
                            mySettings.ExportColumnHeaderTaskData,
                            mySettings.ExportSeparatorTaskData,
                            (New CItemSequenceTaskDataExport()).getSnCopyPos,
                            mySettings.ExportPrefixTaskData,
                            mySettings.ExportSuffixTaskData)

            ' Updated only when lv_exportToFile returned without an exception.
            myExportFile.FullFileName = fd.FileName

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Return rtc
    End Function

    ''' <summary>
    ''' Starts from the configured name or the default, fills date and time placeholders, puts the
    ''' task name in place of %1, then turns illegal characters and blanks into "_". With "%1 data"
    ''' and task "Milk Yield" the result is "Milk_Yield_data".
    ''' </summary>
    Private Function suggest_filename_export(taskName As String) As String
        Dim fn As String

        fn = mySettings.ExportFileNameTaskData
        If fn = String.Empty Then
            fn = _SID(modStrings.SID.FILENAME_export_taskdata)
        End If
        fn = formatStringReplaceDateTime_now(fn)

        'replace taskname
        fn = fn.Replace("%1", taskName)

        'replace illegal characters
        fn = removeIllegalCharacters(fn, "_")

        'replace blanks
        fn = fn.Replace(" ", "_")

        Return fn

    End Function

    Private Sub MenuItemExportToFile_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemExportToFile.Click
        export_data()
    End Sub
    ''' <summary>
    ''' A right click anywhere on the tab control shows the project file name.
    ''' </summary>
    Private Sub TabControlTasks_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TabControlTasks.MouseUp
        If e.Button = MouseButtons.Right Then
            showTaskProjetcInfo()
        End If
    End Sub

    Private Sub TabControlTasks_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControlTasks.SelectedIndexChanged
        updateGUI()
    End Sub

    Private Sub MenuItemuploadTaskDefinitons_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemuploadTaskDefinitons.Click
        uploadAll()
    End Sub

    Private Sub MenuItemUploadSelectionLists_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemUploadSelectionLists.Click
        uploadSelectionLists()
    End Sub

    ''' <summary>
    ''' Sends every selection list, leaving task definitions in the reader as they are. It returns
    ''' when the lists view has no rows or no commands were built; the success message reports the
    ''' number of rows in the lists view, not the count of lists sent.
    ''' </summary>
    Private Sub uploadSelectionLists()
        Dim rtc As enumCommandResult
        Dim num As Integer

        num = ListViewLists.Items.Count
        If num < 1 Then
            Return
        End If

        Dim cmds As New CGesCommands(myTaskProject.makeGesCommandsForAllSelectionLists)
        Dim numCmds As Integer = cmds.Commands.Count
        If numCmds < 1 Then
            Return
        End If

        ListBoxTestAusgaben.DataSource = cmds.Commands

        myProgress.Caption = _SID(modStrings.SID.STATUS_uploadSelectionLists)
        myProgress.Text = _SID(modStrings.SID.STATUS_uploadSelectionLists)
        myForm1.TX_begin(modStrings.SID.STATUS_uploadSelectionLists, numCmds)
        rtc = sendAllLists()
        myForm1.TX_end(False)

        If rtc >= enumCommandResult.result_OK Then
            myStatusBar.setText_Status(String.Format(_SID(modStrings.SID.INFO_0_selectionlists_uploaded_to_reader), num))
            CGuiHelper.MsgBoxInfo(SID.INFO_selectionListsListUploadedToReader)
        Else
            CGuiHelper.MsgBoxError(modStrings.SID.ERROR_failed_to_upload_selectionlists_to_reader, rtc)
        End If
    End Sub

    ''' <summary>
    ''' Reset and counted by sendAllTasks and sendAllLists, then read by uploadAll for its success
    ''' message.
    ''' </summary>
    Private countTasksUploaded As Integer
    Private countListsUploaded As Integer

    ''' <summary>
    ''' Builds and sends commands list by list; lists that yield no commands are skipped and not
    ''' counted. The first failed send stops the loop and its result is returned; with no lists the
    ''' result is result_OK.
    ''' </summary>
    Private Function sendAllLists() As enumCommandResult
        Dim cmds As New CGesCommands
        Dim rtc As enumCommandResult = enumCommandResult.result_OK

        countListsUploaded = 0

        For Each lst As CSelectionList In myTaskProject.SelectionLists()
            cmds.Commands = lst.makeGesCommands
            If cmds.Commands.Count > 0 Then

                myProgress.Text = String.Format("({0}). {1}", lst.Id, lst.Name)
                rtc = cmds.Send

                If rtc < enumCommandResult.result_OK Then
                    Exit For
                End If

                countListsUploaded += 1

            End If
        Next

        Return rtc
    End Function

    'returns list of task slot numbers od valid tasks
    Private Function checkTasksMakeSlotnumbers(ByVal maxSlotNumber As Integer) As List(Of Integer)

        ' The upper slot is limited to the last task index, e.g. a maximum of 8 with 5 tasks
        ' checks slots 0 to 4; with no tasks the limit becomes -1 and the loop does not run.
        ' Invalid tasks are reported one by one and left out.
        Dim trc As New List(Of Integer)
        If maxSlotNumber >= myTaskProject.Tasks.Count Then
            maxSlotNumber = myTaskProject.Tasks.Count - 1
        End If

        Dim tsk As CTask
        For taskIndex As Integer = 0 To maxSlotNumber
            tsk = myTaskProject.Tasks(taskIndex)
            If CBool(is_ok_TaskSyntax(tsk)) Then
                trc.Add(taskIndex)
            Else
                showTaskError(taskErrorString, taskIndex, tsk)
            End If
        Next

        Return trc

    End Function

    ''' <summary>
    ''' Shows one error box per invalid task; taskNumber is the 0-based slot passed by the caller.
    ''' </summary>
    Private Sub showTaskError(ByVal errorString As String, taskNumber As Integer, task As CTask)
        Dim sb As New StringBuilder
        sb.AppendLine("Error in task:")
        sb.AppendLine(String.Format("{0} - '{1}'", taskNumber, task.Name))
        sb.AppendLine()
        sb.AppendLine(errorString)
        sb.AppendLine()
        sb.AppendLine("This task will be skipped")

        MsgBox(sb.ToString, MsgBoxStyle.Critical, "Error in task definition")
    End Sub

    ''' <summary>
    ''' Sends each valid slot's commands in turn; the progress text shows the slot 1-based, e.g.
    ''' slot 0 as "1. name". The first failed send stops the loop and its result is returned.
    ''' </summary>
    Private Function sendAllTasks(ByVal slotnumbers As List(Of Integer)) As enumCommandResult
        Dim cmds As New CGesCommands
        Dim rtc As enumCommandResult = enumCommandResult.result_OK

        countTasksUploaded = 0
        For Each slotnumber As Integer In slotnumbers
            Dim tsk As CTask
            tsk = myTaskProject.Tasks(slotnumber)
            is_ok_TaskSyntax(tsk)
            cmds.Commands = tsk.makeGesCommands(slotnumber)
            If cmds.Commands.Count > 0 Then

                myProgress.Text = String.Format("{0}. {1}", slotnumber + 1, tsk.Name)
                rtc = cmds.Send

                If rtc < enumCommandResult.result_OK Then
                    Exit For
                End If

                countTasksUploaded += 1

            End If
        Next

        Return rtc

    End Function

    ''' <summary>
    ''' Order: check there are tasks, validate them, ask for confirmation, then initialise task
    ''' definitions, send the tasks, then the selection lists, each step only when the previous one
    ''' succeeded. The combined command list built here fills the output list box and sets the
    ''' progress total, while sendAllTasks and sendAllLists build their own commands again.
    ''' </summary>
    Private Sub uploadAll()
        Dim num As Integer
        Dim slotnumbers As List(Of Integer)
        Dim rtc As enumCommandResult
        Dim cmds As CGesCommands

        num = ListViewTasks.Items.Count
        If num < 1 Then
            Return
        End If

        num = minMax(num, 1, getMaxNumTasks, 0)

        slotnumbers = checkTasksMakeSlotnumbers(getMaxTaskIndex)
        If slotnumbers.Count < 1 Then
            Return
        End If


        ' The confirmation comes after validation, so error boxes for skipped tasks appear before
        ' the user is asked.
        If CGuiHelper.MsgBoxConfirm(SID.CONFIRM_upload_tasks_to_reader) <> MsgBoxResult.Yes Then
            Return
        End If

        cmds = New CGesCommands
        cmds.Commands.AddRange(myTaskProject.buildGesCommandsForTasks(slotnumbers))
        cmds.Commands.AddRange(myTaskProject.buildGesCommandsForAllSelectionLists)

        Dim numCmds As Integer = cmds.Commands.Count
        If numCmds < 1 Then
            Return
        End If

        ListBoxTestAusgaben.DataSource = cmds.Commands

        myProgress.Caption = _SID(modStrings.SID.STATUS_initTaskDefinitions)
        myProgress.Text = _SID(modStrings.SID.STATUS_initTaskDefinitions)
        myForm1.TX_begin(modStrings.SID.STATUS_initTaskDefinitions, numCmds)
        ' Task definitions in the reader are initialised before any task is sent; if this fails,
        ' neither tasks nor lists are sent.
        rtc = cmd_initTaskDefinitions()
        If rtc >= enumCommandResult.result_OK Then
            myProgress.Caption = _SID(modStrings.SID.STATUS_uploadTasks)
            myProgress.Text = _SID(modStrings.SID.STATUS_uploadTasks)
            myForm1.TX_begin(modStrings.SID.STATUS_uploadTasks, numCmds)
            rtc = sendAllTasks(slotnumbers)
        End If

        If rtc >= enumCommandResult.result_OK Then
            myProgress.Caption = _SID(modStrings.SID.STATUS_uploadSelectionLists)
            myProgress.Text = _SID(modStrings.SID.STATUS_uploadSelectionLists)

            myStatusBar.setText_Status(modStrings.SID.STATUS_uploadSelectionLists)
            rtc = sendAllLists()
        End If
        ' TX_end runs whether or not a step failed, so the transfer display is closed on every
        ' path through the sends.
        myForm1.TX_end(False)

        If rtc < enumCommandResult.result_OK Then
            CGuiHelper.MsgBoxError(modStrings.SID.ERROR_failed_to_upload_tasks_to_reader, rtc)
            Return
        End If

        myStatusBar.setText_Status(modStrings.SID.INFO_tasksUploadedToReader)
        CGuiHelper.MsgBoxInfo(_SID_p1_p2(SID.INFO_p1_tasks_and_p2_lists_uploadedToReader, countTasksUploaded, countListsUploaded))

    End Sub

    ''' <summary>
    ''' Renumbers the first column 1..n in the current row order, e.g. after a drop.
    ''' </summary>
    Private Sub lvOptionsReorderNumbers()
        Dim idx As Integer = 1
        For Each lvItem As ListViewItem In ListViewOptions.Items
            lvItem.Text = CStr(idx)
            idx += 1
        Next
    End Sub

    Private Sub ListViewOptions_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ListViewOptions.DoubleClick
        listOption_editSelected()
    End Sub

    ''' <summary>
    ''' Order matters: LV_DragDrop moves the rows, the numbers are renewed, the new order is written
    ''' into the selection list, and the view is then rebuilt from that list.
    ''' </summary>
    Private Sub ListViewOptions_DragDrop(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListViewOptions.DragDrop
        LV_DragDrop(CType(sender, ListView), e)
        lvOptionsReorderNumbers()
        selectionList_updateFromListView()
        listViewOptions_update()
    End Sub

    Private Sub ListViewOptions_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListViewOptions.DragEnter
        LV_DragEnter(e)
    End Sub

    Private Sub ListViewOptions_DragLeave(sender As System.Object, e As System.EventArgs) Handles ListViewOptions.DragLeave
        LV_DragLeave(CType(sender, ListView))
    End Sub

    Private Sub ListViewOptions_DragOver(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles ListViewOptions.DragOver
        LV_DragOver(CType(sender, ListView), e)
    End Sub

    Private Sub ListViewOptions_ItemDrag(sender As System.Object, e As System.Windows.Forms.ItemDragEventArgs) Handles ListViewOptions.ItemDrag
        LV_ItemDrag(CType(sender, ListView))
    End Sub

    ''' <summary>
    ''' Enter edits the focused option, Ctrl+A selects all rows and Ctrl+C copies them to the
    ''' clipboard; other keys are ignored here.
    ''' </summary>
    Private Sub ListViewOptions_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles ListViewOptions.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                listOption_editSelected()

            Case Keys.A
                If e.Control Then
                    lv_selectAll(ListViewOptions)
                End If

            Case Keys.C
                If e.Control Then
                    lv_copyToClipboard(ListViewOptions, False)
                End If

        End Select
    End Sub

    ''' <summary>
    ''' "+" passes a factor of 1.1 and "-" a factor of 0.9 to changeFontSize for the options view.
    ''' </summary>
    Private Sub ListViewOptions_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ListViewOptions.KeyPress
        Select Case e.KeyChar
            Case "+"c
                changeFontSize(ListViewOptions, 1.1!)

            Case "-"c
                changeFontSize(ListViewOptions, 0.9!)
        End Select
    End Sub

    ''' <summary>
    ''' Returns the CSelectionList stored in the first selected row's Tag, or Nothing when no list
    ''' row is selected; the option handlers stop when it returns Nothing.
    ''' </summary>
    Private Function getSelectedSelectionList() As CSelectionList
        If ListViewLists.SelectedItems.Count < 1 Then
            Return Nothing
        End If

        Return CType(ListViewLists.SelectedItems(0).Tag, CSelectionList)

    End Function

    ''' <summary>
    ''' The new empty entry is appended only when the dialog is confirmed; the view is then rebuilt
    ''' and its last row, the new entry, is selected and scrolled into view before the list is
    ''' marked as changed.
    ''' </summary>
    Private Sub listOption_editNew()
        Dim selList As CSelectionList
        selList = getSelectedSelectionList()
        If selList Is Nothing Then
            Return
        End If

        Dim listOption As New CSelectionListEntry("", "")
        If edit_ListOption(listOption, True) = False Then
            Return
        End If

        selList.Add(listOption)
        listViewOptions_update()

        Dim idx As Integer = ListViewOptions.Items.Count - 1

        lv_selectItem(ListViewOptions.Items(idx))
        ListViewOptions.EnsureVisible(idx)

        selList.SetDirtyFlag()
    End Sub

    ''' <summary>
    ''' The focused row's index is used directly as the index into selList.Items, which holds
    ''' because the view is rebuilt from the list in the same order after each change.
    ''' </summary>
    Private Sub listOption_editSelected()
        If ListViewOptions.FocusedItem Is Nothing Then
            Return
        End If

        Dim selList As CSelectionList
        selList = getSelectedSelectionList()
        If selList Is Nothing Then
            Return
        End If

        Dim idx As Integer = ListViewOptions.FocusedItem.Index
        Dim listOption As CSelectionListEntry = selList.Items(idx)
        If edit_ListOption(selList.Items(idx), False) = False Then
            Return
        End If
        listViewOptions_update()
        lv_selectItem(ListViewOptions.Items(idx))
        ListViewOptions.EnsureVisible(idx)

        selList.SetDirtyFlag()

    End Sub

    ''' <summary>
    ''' Removes the entry held in each selected row's Tag from the list; rows without an entry are
    ''' skipped. The view is rebuilt and the list is marked as changed afterwards.
    ''' </summary>
    Private Sub listOption_deleteSelected()

        Dim selList As CSelectionList
        selList = getSelectedSelectionList()
        If selList Is Nothing Then
            Return
        End If

        For Each lvItem As ListViewItem In ListViewOptions.SelectedItems
            Dim listOption As CSelectionListEntry
            listOption = CType(lvItem.Tag, CSelectionListEntry)
            If listOption IsNot Nothing Then
                selList.Remove(listOption)
            End If
        Next

        listViewOptions_update()
        selList.SetDirtyFlag()

    End Sub


    Private Sub MenuItemAddOption_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemAddOption.Click
        listOption_editNew()
    End Sub

    Private Sub MenuItemDeleteOption_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemDeleteOption.Click
        listOption_deleteSelected()
    End Sub

    Private Sub MenuItemEditOption_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemEditOption.Click
        listOption_editSelected()
    End Sub

    ''' <summary>
    ''' Returns False when the dialog is closed with anything but OK and True after any confirmed
    ''' dialog; the entry is changed in place only when its strings differ from the dialog's.
    ''' </summary>
    Private Function edit_ListOption(listOption As CSelectionListEntry, createNew As Boolean) As Boolean
        Dim rtc As Boolean = False
        Dim dlg As FormEditListOption
        Dim titleId As modStrings.SID

        If createNew Then
            titleId = SID.DIALOG_TITLE_create_new_option
        Else
            titleId = SID.DIALOG_TITLE_edit_selected_option
        End If

        dlg = New FormEditListOption
        dlg.Text = _SID(titleId)
        dlg.DisplayString = listOption.DisplayString

        dlg.StartPosition = FormStartPosition.CenterParent

        ' The dialog opens centred on this form, which is passed as its owner.
        If openDialog(dlg, Me) <> Windows.Forms.DialogResult.OK Then
            Return rtc
        End If


        With listOption
            If .DisplayString <> dlg.DisplayString OrElse
               .DownloadString <> dlg.DownloadString Then
                .DisplayString = dlg.DisplayString
                .DownloadString = dlg.DisplayString
                rtc = True
            End If
        End With

        rtc = True

        Return rtc
    End Function

    Private Sub update_selectionList()
        listViewOptions_update()
    End Sub

    ''' <summary>
    ''' With no list selected all three entries are disabled. Otherwise adding needs fewer than 300
    ''' options, e.g. 299 still allows one more, editing needs a focused row, and deleting follows
    ''' isDeleteAvailable.
    ''' </summary>
    Private Sub ContextMenuListViewOptions_Opening(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuListViewOptions.Opening
        Dim selList As CSelectionList
        selList = getSelectedSelectionList()
        If selList Is Nothing Then
            MenuItemAddOption.Enabled = False
            MenuItemDeleteOption.Enabled = False
            MenuItemEditOption.Enabled = False

            Return
        End If

        MenuItemAddOption.Enabled = (selList.Count < 300)
        MenuItemEditOption.Enabled = (ListViewOptions.FocusedItem IsNot Nothing)
        MenuItemDeleteOption.Enabled = isDeleteAvailable()
    End Sub

    ''' <summary>
    ''' Deleting needs a selected list, at least one selected option and at least one option left
    ''' afterwards: with 4 options, selecting 3 allows deletion, selecting all 4 does not.
    ''' </summary>
    Private Function isDeleteAvailable() As Boolean
        If getSelectedSelectionList() Is Nothing Then
            Return False
        End If

        If ListViewOptions.SelectedItems.Count < 1 Then
            Return False
        End If

        If ListViewOptions.Items.Count - ListViewOptions.SelectedItems.Count < 1 Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Registers the captions of the form and both context menus under the form's Tag as a string,
    ''' the same key setCaptions uses.
    ''' </summary>
    Public Overloads Sub registerCaptions()
        registerCaptions_form(Me, Nothing, CStr(Me.Tag))
        registerCaptions_toolStrip(CStr(Me.Tag), ContextMenuListViewOptions)
        registerCaptions_toolStrip(CStr(Me.Tag), ContextMenuOptions)
    End Sub

    Public Overloads Sub setCaptions()
        setCaptions_form(Me)
        setCaptions_toolstrip(ContextMenuListViewOptions, CStr(Me.Tag))
        setCaptions_toolstrip(ContextMenuOptions, CStr(Me.Tag))
    End Sub

    Public Sub showTaskProjetcInfo()
        Dim u As New StringBuilder

        u.AppendLine(myTaskProject.ProjectFilename)

        MsgBox(u.ToString)
    End Sub

    ''' <summary>
    ''' Asks first, then sends CEW inside a TX bracket with a count of 0, and reports success or the
    ''' error code.
    ''' </summary>
    Private Sub Taskdata_clearInReader()
        If CGuiHelper.MsgBoxConfirm(SID.CONFIRM_clear_taskdata_in_reader) <> MsgBoxResult.Yes Then
            Return
        End If

        myProgress.Caption = _SID(modStrings.SID.STATUS_erasing_taskdata_from_reader)
        myForm1.TX_begin(modStrings.SID.STATUS_erasing_taskdata_from_reader, 0)

        Dim rtc As Integer = sendCommand("CEW")

        myForm1.TX_end(True)

        If rtc < enumCommandResult.result_OK Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_clear_taskdata_from_reader, rtc)
        Else
            CGuiHelper.MsgBoxInfo(SID.INFO_taskdata_erased_successfully)
        End If
    End Sub

    Private Sub ButtonClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClear.Click
        Taskdata_clearInReader()
    End Sub

    ''' <summary>
    ''' Holds the reader's format as read by set_readerEidDownloadFormat so
    ''' restore_readerEidDownloadFormat can write it back; both must run as a pair around a
    ''' download.
    ''' </summary>
    Dim oldEidDownloadFormat As CConstants.TagDownloadFormat = CConstants.TagDownloadFormat.UseCurrent

    ''' <summary>
    ''' Reads the reader's current format; a negative value leaves the reader as it is. The reader
    ''' is switched to the configured export format only when it differs from the current one.
    ''' </summary>
    Public Sub set_readerEidDownloadFormat()
        oldEidDownloadFormat = CType(CReaderCommands.get_eid_download_format, CConstants.TagDownloadFormat)
        If oldEidDownloadFormat < 0 Then
            Return
        End If

        If oldEidDownloadFormat = CType(mySettings.EidExportFormat, CConstants.TagDownloadFormat) Then
            Return
        End If

        CReaderCommands.set_download_format(CType(mySettings.EidExportFormat, CConstants.TagDownloadFormat))

    End Sub

    ''' <summary>
    ''' Writes the saved format back only in the case where set_readerEidDownloadFormat changed it;
    ''' this depends on mySettings.EidExportFormat being the same as during the set call.
    ''' </summary>
    Public Sub restore_readerEidDownloadFormat()
        If oldEidDownloadFormat < 0 Then
            Return
        End If

        If oldEidDownloadFormat = CType(mySettings.EidExportFormat, CConstants.TagDownloadFormat) Then
            Return
        End If

        CReaderCommands.set_download_format(oldEidDownloadFormat)

    End Sub

    Private Sub MenuItemSetTaskdataExportOptions_Click(sender As System.Object, e As System.EventArgs) Handles MenuItemSetTaskdataExportOptions.Click
        openOptions("16.119.0")
    End Sub

    ''' <summary>
    ''' Opens ContextMenuOptions at the top-left corner of the selected tab's menu button, unfolding
    ''' above and to the left.
    ''' </summary>
    Private Sub StatusBar_MenuClickedHandler()
        Dim csTab As TaskTabPage = CType(TabControlTaskData.SelectedTab, TaskTabPage)

        ContextMenuOptions.Show(csTab.MenuButtonControl(), New Point(0, 0), ToolStripDropDownDirection.AboveLeft)
    End Sub

    Private Sub ButtonUpload_Click(sender As System.Object, e As System.EventArgs) Handles ButtonUpload.Click

    End Sub
End Class
