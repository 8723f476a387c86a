''' <summary>
''' Shows a CTaskData's records as rows of a details ListView, with a status bar docked below it.
''' The constructor builds both controls, TaskDataToListView fills the columns and rows, and it can
''' add a sequence-number column before or after the data. Each selection change calls
''' updateStatusBar, which shows the row and selected-row counts, framed by the task's prefix and
''' suffix. Ctrl+A and Ctrl+C in the list select all rows or copy the selection. Menu clicks on the
''' status bar are raised again as this page's own MenuClicked event.
''' </summary>
Public Class TaskTabPage
    Inherits TabPage
    Public Event MenuClicked()
    ''' <summary>
    ''' Both constants are caption keys passed to getCaption; the trailing comments show the caption
    ''' pattern, whose %1 and %2 are replaced by the item and selection counts.
    ''' </summary>
    Const TODO_SK_status_taskdata_p1_items_p2_selected = "3.201" '"%1 records / %2 selected"
    Const TODO_SK_status_taskdata_p1_items = "3.200" '"%1 records"
    Private WithEvents m_listView As ListView
    Private WithEvents m_statusBar As ucSimpleStatusBar
    Private m_taskData As CTaskData
    ''' <summary>
    ''' When True, updateStatusBar puts the task's prefix and suffix, in parentheses, around the
    ''' counts; it is read on each refresh, so a change shows only after the next updateStatusBar
    ''' call.
    ''' </summary>
    Private m_bPrefixSuffixInStatusBar As Boolean = True

    Public Sub New(ByVal taskData As CTaskData)
        m_taskData = taskData
        Me.SuspendLayout()
        Me.Padding = New Padding(0)
        Me.BorderStyle = BorderStyle.None
        m_listView = New ListView()
        With m_listView
            .BorderStyle = BorderStyle.None
            .View = View.Details
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .Dock = DockStyle.Fill
            .SendToBack()
        End With
        m_statusBar = New ucSimpleStatusBar()
        With (m_statusBar)
            .Height = 20
            .Dock = DockStyle.Bottom
            .BorderStyle = BorderStyle.None
        End With
        Dim ctls As Control.ControlCollection = Me.Controls
        ctls.Add(m_statusBar)
        ctls.Add(m_listView)
        ' Moving the list view to index 0 puts it at the front of the z-order, which WinForms
        ' docks last, so the bottom-docked status bar takes its 20 pixels first and the filled
        ' list gets the rest.
        ctls.SetChildIndex(m_listView, 0)
        Me.BackColor = SystemColors.Window
        Me.ResumeLayout(False)
    End Sub

    Public ReadOnly Property ListView() As ListView
        Get
            Return m_listView
        End Get
    End Property
    Public Property ShowPrefixSuffixInStatusBar() As Boolean
        Get
            Return m_bPrefixSuffixInStatusBar
        End Get
        Set(ByVal value As Boolean)
            m_bPrefixSuffixInStatusBar = value
        End Set
    End Property

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        'TaskTabPage
        Me.Margin = New Padding(0)
        Me.ResumeLayout(False)
    End Sub
    ''' <summary>
    ''' Replacing the task data does not repaint anything; the list and the status bar change only
    ''' when TaskDataToListView or updateStatusBar runs again.
    ''' </summary>
    Public Property TaskData() As CTaskData
        Get
            Return m_taskData
        End Get
        Set(ByVal value As CTaskData)
            m_taskData = value
        End Set
    End Property
    ''' <summary>
    ''' With a caption of "%1 records / %2 selected", 10 items, 2 selected and TaskPrefix "X", the
    ''' text becomes "(X) 10 records / 2 selected " with a trailing space for the empty suffix.
    ''' </summary>
    Public Sub updateStatusBar()
        Dim sStatus As String = ""
        sStatus = getCaption(TODO_SK_status_taskdata_p1_items_p2_selected)
        sStatus = sStatus.Replace("%1", m_listView.Items.Count)
        sStatus = sStatus.Replace("%2", m_listView.SelectedIndices.Count)
        ' The label's Tag holds the caption key with a leading "k".
        m_statusBar.LabelText.Tag = "k" & TODO_SK_status_taskdata_p1_items_p2_selected
        Dim prefix As String = ""
        Dim suffix As String = ""
        ' A prefix or suffix is added only when the flag is set and task data exists, and only
        ' when its string is not empty.
        If m_bPrefixSuffixInStatusBar AndAlso Not m_taskData Is Nothing Then
            If m_taskData.TaskPrefix.Length > 0 Then
                prefix = "(" & m_taskData.TaskPrefix & ")"
            End If
            If m_taskData.TaskSuffix.Length > 0 Then
                suffix = "(" & m_taskData.TaskSuffix & ")"
            End If
        End If
        ' The format always puts spaces between the three parts, so an empty prefix or suffix
        ' still leaves a leading or trailing space.
        sStatus = String.Format("{0} {1} {2}", prefix, sStatus, suffix)
        m_statusBar.Text = sStatus
    End Sub

    '+++++++++++++++++++++++++++++
    Public Sub updateStatusBar_old()
        Dim num As Integer = m_listView.Items.Count
        Dim numSelected As Integer = m_listView.SelectedIndices.Count
        Dim sStatus As String = ""
        ' Select Case True runs the first branch whose condition holds: with no items the tag is
        ' cleared and the text stays empty; with a selection both counts are shown; otherwise only
        ' the item count is shown.
        Select Case True
            Case num < 1
                m_statusBar.LabelText.Tag = ""
            Case numSelected > 0
                sStatus = getCaption(TODO_SK_status_taskdata_p1_items_p2_selected)
                sStatus = sStatus.Replace("%1", num)
                sStatus = sStatus.Replace("%2", numSelected)
                m_statusBar.LabelText.Tag = "k" & TODO_SK_status_taskdata_p1_items_p2_selected
            Case Else
                sStatus = getCaption(TODO_SK_status_taskdata_p1_items).Replace("%1", num)
                m_statusBar.LabelText.Tag = "k" & TODO_SK_status_taskdata_p1_items
        End Select

        Dim prefix As String = ""
        Dim suffix As String = ""
        If Not m_taskData Is Nothing Then
            prefix = m_taskData.TaskPrefix
            If prefix.Length > 0 Then
                prefix = "(" & prefix & ")"
            End If
            suffix = m_taskData.TaskSuffix
            If suffix.Length > 0 Then
                suffix = "(" & suffix & ")"
            End If
        End If
        sStatus = String.Format("{0} {1} records / {2} selected {3}", prefix, num, numSelected, suffix)

        m_statusBar.Text = sStatus
    End Sub

    Private Sub m_listView_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles m_listView.KeyDown
        Select Case e.KeyCode
            Case Keys.A
                If e.Control Then
                    lv_selectAll(m_listView)
                End If

            Case Keys.C
                If e.Control Then
                    copySelectedItemsToClipboard()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' A sequence position of 0 from the export settings puts the number first and 1 puts it last;
    ''' any other value copies with no sequence number.
    ''' </summary>
    Private Sub copySelectedItemsToClipboard()
        Dim sep As String = mySettings.ExportSeparatorTaskData
        Dim copySeqPos As COPY_POS = COPY_POS.NONE
        Dim sip As New CItemSequenceTaskDataExport()
        Select Case sip.getSeqNoPos()
            Case 0
                copySeqPos = COPY_POS.PREFIX
            Case 1
                copySeqPos = COPY_POS.SUFFIX
        End Select
        lv_copyToClipboard(m_listView, sep, copySeqPos)
    End Sub

    Private Sub m_listView_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_listView.SelectedIndexChanged
        updateStatusBar()
    End Sub
    ''' <summary>
    ''' Adds the column headers, then refills the items; the "#" column is placed at the same end as
    ''' the number that each row gets, so the columns and sub-items line up.
    ''' </summary>
    Friend Sub TaskDataToListView(ByVal copySeqPos As COPY_POS)

        ' The counter advances only for rows that are added, so skipped empty lines leave no gaps
        ' in the numbering.
        Dim i As Integer = 1 ' start at 1
        m_listView.BeginUpdate()
        ' add column headers
        If copySeqPos = Selverix.COPY_POS.PREFIX Then
            m_listView.Columns.Add("#")
        End If
        ' Named headers win; without them, the first record's field count decides how many letter
        ' headers (A, B, ...) are made, and with no records at all only a "#" column can appear.
        If m_taskData.ColumnHeaders.Length > 0 Then
            For Each s As String In m_taskData.ColumnHeaders
                m_listView.Columns.Add(s)
            Next s
        ElseIf m_taskData.Records.Count > 0 Then
            For cc As Integer = 0 To m_taskData.Records(0).Length - 1 Step 1
                m_listView.Columns.Add(columnHeaderText(cc))
            Next
        End If

        If copySeqPos = Selverix.COPY_POS.SUFFIX Then
            m_listView.Columns.Add("#")
        End If

        m_listView.Items.Clear()
        For Each sa As String() In m_taskData.Records

            If Not ((sa.Length = 1 AndAlso (sa(0).Length < 1))) Then ' don`t use empty lines
                Dim sc As Integer = 0
                Dim lvi As New ListViewItem()
                If copySeqPos = Selverix.COPY_POS.PREFIX Then
                    ' In prefix mode the number takes the item's first cell, and the record's
                    ' first field moves to the second cell.
                    lvi.SubItems.Item(0).Text = i
                    lvi.SubItems.Add(sa(0))
                Else
                    lvi.SubItems.Item(0).Text = sa(0)
                End If
                For sc = 1 To sa.Length - 1
                    lvi.SubItems.Add(sa(sc))
                Next sc

                If copySeqPos = Selverix.COPY_POS.SUFFIX Then
                    lvi.SubItems.Add(i) ' add seq no at the end
                End If
                m_listView.Items.Add(lvi)
                i += 1
            End If
        Next sa
        ' Resizing happens inside BeginUpdate/EndUpdate, so the list redraws once after all rows
        ' are in.
        listViewAutoResize(m_listView)
        m_listView.EndUpdate()
    End Sub

    ''' <summary>
    ''' Makes spreadsheet-style letters recursively: 52 gives columnHeaderText(1) &amp; Chr(65 + 0)
    ''' = "BA", and 701 gives "Z" &amp; "Z" = "ZZ".
    ''' </summary>
    Private Function columnHeaderText(ByVal idxColumn As Integer) As String
        Dim sRes As String = ""
        Const FIRST_CHAR As Integer = Asc("A"c)
        ' Index 0 gives "A" and 25 gives "Z". Indices above 25 get a leading label in front, so 26 gives
        ' "AA" and 27 gives "AB".
        If idxColumn > 25 Then
            sRes = columnHeaderText(idxColumn \ 26 - 1) & Chr(FIRST_CHAR + (idxColumn) Mod 26)
        Else
            sRes = Chr(FIRST_CHAR + (idxColumn) Mod 26)
        End If
        Return sRes
    End Function

    Private Sub m_statusBar_MenuClicked() Handles m_statusBar.MenuClicked
        RaiseEvent MenuClicked()
    End Sub
    Public Property MenuButton() As Boolean
        Get
            Return m_statusBar.MenuButton
        End Get
        Set(ByVal value As Boolean)
            m_statusBar.MenuButton = value
        End Set
    End Property
    Public Function MenuButtonControl() As Control
        Return m_statusBar.MenuButtonControl
    End Function
End Class
