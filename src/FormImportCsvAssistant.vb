''' <summary>
''' A modal dialog that shows the first records of CSV text, lets the user choose the field
''' separator, the first data row and which source column holds each value, and previews the
''' resulting link list. The caller sets ImportData and the public properties before showing the
''' form and reads them back after OK. Load builds the controls, sets bLoadComplete, parses up to 10
''' records with csvToList and lists the first 5 in ListViewImportData. Clicking a column header
''' opens a context menu whose items give that column a role. Every change ends in
''' showLinkListPreview, which rebuilds the preview through CImportTag and enables OK only when
''' there are preview rows and no field errors. Column numbers are ListViewImportData column
''' indices, where column 0 is the "#" row counter and 0 means no column is assigned.
''' </summary>
Public Class FormImportCsvAssistant

    '----- data returned to caller after closing the form ------------------
    Private m_strImportData As String
    ''' <summary>
    ''' Column numbers count from 1 for the first source field because ListViewImportData column 0
    ''' is the row counter; 0 means the role is unassigned.
    ''' </summary>
    Private m_columnNoEID As Integer
    Private m_columnNoVID As Integer
    ''' <summary>
    ''' Comma until the caller or the combo box changes it; it is re-read from the combo box on
    ''' every separator change after Load.
    ''' </summary>
    Private m_strFieldSeparator As String = ","
    ''' <summary>
    ''' Passed to CImportTag.OptionEidIsHex for every preview row.
    ''' </summary>
    Private m_bEidLen16IsHex As Boolean
    Private m_columnNoAN As Integer
    Private m_columnNoCC As Integer
    Private m_columnNoNID As Integer
    ''' <summary>
    ''' One-based row inside the displayed data; copyPreviewData starts at index m_startRow - 1.
    ''' </summary>
    Private m_startRow As Integer = 1
    '-----------------------------------------------------------------------
    Private Const START_ROW_MIN As Integer = 1
    ''' <summary>
    ''' Values outside 1..99 are replaced by 1, not clamped, in both the startRow setter and
    ''' initGUI.
    ''' </summary>
    Private Const START_ROW_MAX As Integer = 99
    '-----------------------------------------------------------------------


    '-----------------------------------------------------------------------
    '  property procedures
    '-----------------------------------------------------------------------
    Public Property ImportData() As String
        Get
            Return m_strImportData
        End Get
        Set(ByVal Value As String)
            m_strImportData = Value
        End Set
    End Property

    Public Property columnNoEID() As Integer
        Get
            Return m_columnNoEID
        End Get
        Set(ByVal Value As Integer)
            m_columnNoEID = Value
        End Set
    End Property

    Public Property columnNoVID() As Integer
        Get
            Return m_columnNoVID
        End Get
        Set(ByVal Value As Integer)
            m_columnNoVID = Value
        End Set
    End Property

    Public Property columnNoAN() As Integer
        Get
            Return m_columnNoAN
        End Get
        Set(ByVal Value As Integer)
            m_columnNoAN = Value
        End Set
    End Property


    Public Property columnNoCC() As Integer
        Get
            Return m_columnNoCC
        End Get
        Set(ByVal Value As Integer)
            m_columnNoCC = Value
        End Set
    End Property


    Public Property columnNoNID() As Integer
        Get
            Return m_columnNoNID
        End Get
        Set(ByVal Value As Integer)
            m_columnNoNID = Value
        End Set
    End Property



    Public Property startRow() As Integer
        Get
            Return m_startRow
        End Get
        Set(ByVal Value As Integer)
            ' Example: 0 or 100 both become 1, so an out-of-range value restarts at the first row
            ' rather than the nearest limit.
            Select Case Value
                Case Is < START_ROW_MIN, Is > START_ROW_MAX
                    Value = START_ROW_MIN
            End Select
            m_startRow = Value
        End Set
    End Property

    Public Property strFieldSeparator() As String
        Get
            Return m_strFieldSeparator
        End Get
        Set(ByVal Value As String)
            m_strFieldSeparator = Value
        End Set
    End Property


    Public Property EidLen16IsHex() As Boolean
        Get
            Return m_bEidLen16IsHex
        End Get
        Set(ByVal Value As Boolean)
            m_bEidLen16IsHex = Value
        End Set
    End Property

    '-----------------------------------------------------------------------

    Public Sub showImportData()
        ' Public callers that run before Load has finished get nothing, because the list view
        ' columns are only built by then.
        If Not bLoadComplete Then Exit Sub
        '----- parse first few lines from source data ----------------------
        Dim recordList As List(Of String())
        Dim recordCount, fieldCount As Integer
        '-------------------------------------------------------------------
        recordList = csvToList(ImportData, m_strFieldSeparator, 10)
        '-------------------------------------------------------------------
        If recordList.Count < 1 Then Exit Sub
        '----- display first few lines of source data ----------------------
        Dim rowRepeatCount As Integer = 5
        ' Up to 10 records are parsed but at most 5 are shown; with 3 parsed records, 3 rows are
        ' shown.
        If rowRepeatCount > recordList.Count Then rowRepeatCount = recordList.Count
        '-------------------------------------------------------------------
        Dim maxFieldCount As Integer
        ' The widest record sets the column count so ragged rows fit, e.g. records of 3, 5 and 4
        ' fields give 5 data columns plus "#".
        For i As Integer = 0 To rowRepeatCount - 1
            Dim fieldList As String() = recordList(i)
            If fieldList.Length > maxFieldCount Then
                maxFieldCount = fieldList.Length
            End If
            recordCount += 1
        Next
        '-------------------------------------------------------------------
        If maxFieldCount < 1 Then Exit Sub
        ' Clears both items and columns, so any previous data and role captions are discarded.
        initListViewImportData(maxFieldCount)
        '-------------------------------------------------------------------
        ListViewImportData.BeginUpdate()
        For i As Integer = 0 To rowRepeatCount - 1
            Dim fieldList As String() = recordList(i)
            ' Item text is the 1-based row number, so source field j lands in subitem j + 1,
            ' matching the column numbers the role menu stores.
            Dim newItem As New ListViewItem(CStr(i + 1))
            For j As Integer = 0 To fieldList.Length - 1
                newItem.SubItems.Add(fieldList(j))
            Next
            ListViewImportData.Items.Add(newItem)
        Next
        '-------------------------------------------------------------------
        AutoUpdateColumnWidth(ListViewImportData)
        ListViewImportData.EndUpdate()
    End Sub

    Public Sub AutoUpdateColumnWidth(ByVal lv As ListView)
        For i As Integer = 0 To lv.Columns.Count - 1
            ' -2 is the ListView's special width value for automatic sizing rather than a pixel
            ' count.
            lv.Columns(i).Width = -2
        Next
    End Sub

    Private Sub initListViewLinkList()
        With ListViewLinkListPreview
            .Items.Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            '-----------------------------------------------------
            ColumnHeaderEID.Width = CInt(2 * (.Width / 5))
            ColumnHeaderVID.Width = CInt(2 * (.Width / 5))
        End With
    End Sub

    Private Sub initListViewImportData(columnCount As Integer)
        With ListViewImportData
            .Items.Clear()
            ' With columnCount 0 only the "#" column remains, which is the empty state shown
            ' before data is loaded.
            .Columns.Clear()
            .View = View.Details
            .FullRowSelect = True
            .GridLines = True
            '-----------------------------------------------------
            .Columns.Add("#").TextAlign = HorizontalAlignment.Center
            For i As Integer = 1 To columnCount
                .Columns.Add(CStr(i)).TextAlign = HorizontalAlignment.Left
            Next
        End With
    End Sub

    Private Sub FormImportCsvAssistant_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path: OK, Cancel, Escape and the window's close box.
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_MODAL_WINDOW_CLOSED)
    End Sub


    Private Sub FormImportCsvAssistant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Escape behaves exactly like the Cancel button.
            Case ChrW(Keys.Escape) : OnCancel()
        End Select
    End Sub

    Private Sub initGUI()
        ' Re-applies the 1..99 rule to the field before it is pushed into the spinner.
        Select Case m_startRow
            Case Is < START_ROW_MIN, Is > START_ROW_MAX
                m_startRow = START_ROW_MIN
        End Select
        NumericUpDownStartRow.Value = m_startRow
        '-------------------------------------------------------------------
        fillComboBoxWithFieldSeparators(ComboBoxFieldSeparator, m_strFieldSeparator)
        initListViewLinkList()
        ' Starts with only the "#" column; showImportData adds the data columns later.
        initListViewImportData(0)
    End Sub

    ''' <summary>
    ''' Set only at the end of Load; it gates showImportData and separator handling.
    ''' </summary>
    Private bLoadComplete As Boolean = False
    Private Sub FormImportCsvAssistant_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        initGUI()
        CenterToParent()
        If translationToolActive Then
            addTranslationMouseHandlers(Me)
        End If
        setCaptions()
        ' Must be set before showImportData, which would otherwise exit without showing anything.
        bLoadComplete = True
        showImportData()
        ' Shows the role captions for any column numbers the caller preset; no resize because no
        ' column has been clicked yet.
        setListViewImportDataColumnHeaders(False)
        ' Must follow showImportData because copyPreviewData reads rows from ListViewImportData.
        showLinkListPreview()
    End Sub

    Private Sub setMyTags()
        ' The form tag is passed as the form id to the caption functions in registerCaptions and
        ' setCaptions; the control tags are numbers within that form.
        Me.Tag = FormID.FID_IMPORT_LINKLIST_ASSISTANT
        '-------------------------------------------------------------------
        GroupBoxImportData.Tag = 1
        LabelImportDataInfo.Tag = 2
        LabelFirstDataRow.Tag = 3
        LabelFieldSeparator.Tag = 4
        ComboBoxFieldSeparator.Tag = 5
        CheckBoxEidLen16IsHex.Tag = 6

        GroupBoxLinkList.Tag = 21
        ColumnHeaderEID.Tag = 31
        ColumnHeaderVID.Tag = 32
        ColumnHeaderAN.Tag = 33
        MenuItemSetEID.Tag = 51
        MenuItemSetCC.Tag = 52
        MenuItemSetNID.Tag = 53
        MenuItemSetVID.Tag = 54
        MenuItemSetAN.Tag = 55
        MenuItemSetIgnore.Tag = 56
        ButtonOK.Tag = 101
        ButtonCancel.Tag = 102
    End Sub


    ' class constructor
    Public Sub New()
        InitializeComponent()
        ' Tags are assigned right after InitializeComponent so the controls exist before any
        ' caption lookup.
        setMyTags()
    End Sub

    ' register captions to translation tool
    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, CStr(Me.Tag))
        registerCaptions_toolStrip(CStr(Me.Tag), ContextMenuImportColumns)
    End Sub

    Private Sub handle_fieldSeparatorChanged()
        If bLoadComplete Then
            ' When SelectedValue is Nothing, the combo box text is used as the separator instead.
            m_strFieldSeparator = CStr(ComboBoxFieldSeparator.SelectedValue)
            If m_strFieldSeparator Is Nothing Then
                m_strFieldSeparator = ComboBoxFieldSeparator.Text
            End If
            ' A new separator shifts field positions, so the column role assignments no longer
            ' point at the same data.
            m_columnNoEID = 0
            m_columnNoVID = 0
            m_columnNoAN = 0
            m_columnNoCC = 0
            m_columnNoNID = 0
            ' Re-parses the data with the new separator, then rebuilds the preview with all roles
            ' cleared.
            showImportData()
            showLinkListPreview()
        End If
    End Sub

    Private Sub handle_startRowChanged()
        ' The start row only filters the preview; the displayed source data does not change.
        showLinkListPreview()
    End Sub

    Private Sub ComboBoxFieldSeparator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxFieldSeparator.SelectedIndexChanged
        handle_fieldSeparatorChanged()
    End Sub

    Private Sub ComboBoxFieldSeparator_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxFieldSeparator.TextChanged
        ' Both combo box events call the same handler, so picking an item may parse the data
        ' twice.
        handle_fieldSeparatorChanged()
    End Sub

    ''' <summary>
    ''' ListViewImportData column index from the last header click, read by every role menu handler.
    ''' </summary>
    Private selectedColumnNo As Integer

    Private Sub ListViewImportData_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListViewImportData.ColumnClick
        ' Column 0 is the row counter and never receives a role.
        If e.Column >= 1 Then
            selectedColumnNo = e.Column
            ' MousePosition is in screen coordinates; PointToClient converts it to form
            ' coordinates for Show.
            ContextMenuImportColumns.Show(Me, Me.PointToClient(MousePosition))
        End If
    End Sub

    Private Sub autoResizeSelectedImportDataColumn()
        ' Resizes the clicked column so its new role caption is readable.
        ListViewImportData.AutoResizeColumn(selectedColumnNo, ColumnHeaderAutoResizeStyle.ColumnContent)
        ListViewImportData.AutoResizeColumn(selectedColumnNo, ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    Private Sub setColumnEID(columnNo As Integer)
        ' Clearing first keeps roles on distinct columns: if EID is 3 and column 3 is set to VID,
        ' EID becomes 0 and VID becomes 3.
        resetColumnNumbers(columnNo)
        m_columnNoEID = columnNo
        ' EID excludes CC and NID, and setting CC or NID clears EID; CC and NID may coexist.
        m_columnNoCC = 0
        m_columnNoNID = 0
        '-------------------------------------------
        setListViewImportDataColumnHeaders(True)
        showLinkListPreview()
    End Sub

    Private Sub setColumnNID(columnNo As Integer)
        resetColumnNumbers(columnNo)
        m_columnNoNID = columnNo
        m_columnNoEID = 0
        '-------------------------------------------
        setListViewImportDataColumnHeaders(True)
        showLinkListPreview()
    End Sub

    Private Sub setColumnVID(columnNo As Integer)
        resetColumnNumbers(columnNo)
        ' VID and AN clear only the role already on this column.
        m_columnNoVID = columnNo
        '-------------------------------------------
        setListViewImportDataColumnHeaders(True)
        showLinkListPreview()
    End Sub

    Private Sub setColumnAN(columnNo As Integer)
        resetColumnNumbers(columnNo)
        m_columnNoAN = columnNo
        '-------------------------------------------
        setListViewImportDataColumnHeaders(True)
        showLinkListPreview()
    End Sub

    Private Sub setColumnCC(columnNo As Integer)
        resetColumnNumbers(columnNo)
        m_columnNoCC = columnNo
        m_columnNoEID = 0
        '-------------------------------------------
        setListViewImportDataColumnHeaders(True)
        showLinkListPreview()
    End Sub

    Private Sub setColumnIgnore(columnNo As Integer)
        ' Clears the column's role without assigning one; headers revert to numbers, so no resize.
        resetColumnNumbers(columnNo)
        setListViewImportDataColumnHeaders(False)
        showLinkListPreview()
    End Sub

    Private Sub resetColumnNumbers(columnNo As Integer)
        ' Each role is compared separately; a column number matching no role leaves all roles
        ' unchanged.
        If columnNo = m_columnNoEID Then m_columnNoEID = 0
        If columnNo = m_columnNoVID Then m_columnNoVID = 0
        If columnNo = m_columnNoAN Then m_columnNoAN = 0
        If columnNo = m_columnNoCC Then m_columnNoCC = 0
        If columnNo = m_columnNoNID Then m_columnNoNID = 0
    End Sub


    Private Sub setListViewImportDataColumnHeaders(autoResizeSelectedColumn As Boolean)
        ' Starts at 1 to skip the "#" column.
        For i As Integer = 1 To ListViewImportData.Columns.Count - 1
            With ListViewImportData.Columns(i)
            ' The first matching case wins; unassigned roles are 0 and never match because i
            ' starts at 1.
            Select Case i
                Case m_columnNoEID   : .Text = ColumnHeaderEID.Text
                Case m_columnNoVID   : .Text = ColumnHeaderVID.Text
                Case m_columnNoAN    : .Text = ColumnHeaderAN.Text
                ' CC and NID captions come from the translation table by id rather than from a
                ' hidden column header.
                Case m_columnNoCC    : .Text = getCaption("20.34")
                Case m_columnNoNID   : .Text = getCaption("20.35")
                Case Else            : .Text = CStr(i)
            End Select
            End With
        Next
        If autoResizeSelectedColumn Then
            autoResizeSelectedImportDataColumn()
        End If
    End Sub


    Private Sub showLinkListPreview()
        Try
            initListViewLinkList()
            copyPreviewData()
            updateGUI()
        Catch ex As Exception
            MsgBoxException(ex)
        End Try
    End Sub

    Private Sub setListViewSubItem(lvi As ListViewItem, indexSubItem As Integer, text As String, errNum As Integer)
        lvi.SubItems(indexSubItem).Text = text
    End Sub

    ''' <summary>
    ''' Number of fields with a nonzero error code in the current preview; updateGUI reads it to
    ''' enable OK.
    ''' </summary>
    Private previewErrorCount As Integer
    Private Sub copyPreviewData()
        previewErrorCount = 0
        ' Only the displayed rows are previewed: 5 rows with start row 2 gives indices 1 to 4, so
        ' 4 preview rows; a start row beyond the displayed rows gives none, which disables OK.
        For i As Integer = m_startRow - 1 To ListViewImportData.Items.Count - 1
            Dim lvi As ListViewItem = ListViewImportData.Items(i)
            Dim lviNew As New ListViewItem()
            ' Two extra subitems give the preview three cells: EID as item text, then VID, then
            ' AN.
            lviNew.SubItems.Add("")
            lviNew.SubItems.Add("")
            '---------------------------------------------
            Dim myTag As New CImportTag(lvi, 1, columnNoEID - 1, columnNoVID - 1, columnNoAN - 1, columnNoCC - 1, columnNoNID - 1)
            myTag.OptionEidIsHex = m_bEidLen16IsHex
            Dim errMsg As String = String.Empty
            setListViewSubItem(lviNew, 1, myTag.getTextVID(), myTag.getErrorVID())
            ' In Visual Basic True converts to -1, so negating the comparison adds 1 for each
            ' field whose error code is nonzero.
            previewErrorCount += -(myTag.getErrorVID() <> 0)
            setListViewSubItem(lviNew, 2, myTag.getTextAN(), myTag.getErrorAN())
            previewErrorCount += -(myTag.getErrorAN() <> 0)
            ' Subitem 0 is the item text, which holds the EID cell.
            setListViewSubItem(lviNew, 0, myTag.getTextEID(), myTag.getErrorEID())
            previewErrorCount += -(myTag.getErrorEID() <> 0)
            ListViewLinkListPreview.Items.Add(lviNew)
        Next
    End Sub

    Private Sub updateGUI()
        ' enable button OK: enabled only if no error occured
        ButtonOK.Enabled = (ListViewLinkListPreview.Items.Count > 0) AndAlso (previewErrorCount = 0)
        '--------------------------
        CheckBoxEidLen16IsHex.Enabled = (m_columnNoEID > 0)
    End Sub


    Private Sub ButtonOK_Click(sender As Object, e As System.EventArgs) Handles ButtonOK.Click
        OnOK()
    End Sub

    Private Sub OnOK()
        ' Goes through the startRow setter so the 1..99 rule applies before the caller reads the
        ' value.
        startRow = CInt(NumericUpDownStartRow.Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub OnCancel()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As System.EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub CheckBoxEidLen16IsHex_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBoxEidLen16IsHex.CheckedChanged
        ' The preview is rebuilt so the EID cells and error count reflect the new option.
        m_bEidLen16IsHex = CheckBoxEidLen16IsHex.Checked
        showLinkListPreview()
    End Sub

    Private Sub MenuItemSetEID_Click(sender As Object, e As System.EventArgs) Handles MenuItemSetEID.Click
        ' The menu opens only from a header click on column 1 or higher, so selectedColumnNo is a
        ' data column here.
        setColumnEID(selectedColumnNo)
    End Sub

    Private Sub MenuItemSetCC_Click(sender As Object, e As System.EventArgs) Handles MenuItemSetCC.Click
        setColumnCC(selectedColumnNo)
    End Sub


    Private Sub MenuItemSetNID_Click(sender As Object, e As System.EventArgs) Handles MenuItemSetNID.Click
        setColumnNID(selectedColumnNo)
    End Sub

    Private Sub MenuItemSetVID_Click(sender As Object, e As System.EventArgs) Handles MenuItemSetVID.Click
        setColumnVID(selectedColumnNo)
    End Sub

    Private Sub MenuItemSetAN_Click(sender As Object, e As System.EventArgs) Handles MenuItemSetAN.Click
        setColumnAN(selectedColumnNo)
    End Sub

    Private Sub MenuItemSetIgnore_Click(sender As Object, e As System.EventArgs) Handles MenuItemSetIgnore.Click
        setColumnIgnore(selectedColumnNo)
    End Sub

    Private Sub NumericUpDown1_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownStartRow.ValueChanged
        ' The setter applies the 1..99 rule before the preview is rebuilt.
        startRow = CInt(NumericUpDownStartRow.Value)
        handle_startRowChanged()
    End Sub

    Public Sub setCaptions()
        ' Applies translated captions to the controls by their tags, which setMyTags assigned in
        ' the constructor.
        setCaptions_form(Me, ToolTip1)
        setCaptions_toolstrip(ContextMenuImportColumns, CStr(Me.Tag))
        ' set form text
        Me.Text = getCaption("20.0")
    End Sub
End Class
