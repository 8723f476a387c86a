' Runs the options dialog. A tree selects one of several tab pages, and the pages edit display and
' export settings for the alert list, link list, recorded data and task data, plus EID formats,
' reader settings and program-update options. On Load the settings in mySettings are copied into
' the private optionValues structure. Edits on the list pages write into that copy as they happen
' and refresh a live preview through showPreview. mySettings is only written back when OK runs
' controlsToValues and then optionValuesToMySettings, so Cancel discards every edit. The selected
' node key in m_selectedOptionsKey decides which optionValues fields the shared controls use, and
' bUpdating quiets change handlers while code fills controls.
Option Explicit On
Option Infer Off
Imports System.Text

Public Class FormOptions
    ''' <summary>
    ''' Name of the selected tree node, which is the key built in initSelectionTree, for example
    ''' "16.116.0" for the Linklist node under Data Export Options. The constructor can preset it,
    ''' and selectTabPage updates it. Every Select Case in the form switches on it to decide which
    ''' optionValues fields the shared controls read and write. An empty or unknown key falls
    ''' through to the Else branches, which change nothing or clear the preview.
    ''' </summary>
    Private m_selectedOptionsKey As String
    ''' <summary>
    ''' Raised around programmatic fills in FormOptions_Load and selectTabPage. While it is True,
    ''' showPreview does nothing and the prefix and suffix handlers return early, so intermediate
    ''' control states are neither previewed nor copied back.
    ''' </summary>
    Private bUpdating As Boolean            ' flag zum Kennzeichnen laufender Update-Prozesse

    ''' <summary>
    ''' Working copy of every setting the dialog edits, with one field per setting in mySettings.
    ''' The item-sequence strings hold column key sequences that check_option_values_itemSequences
    ''' rebuilds through the item-sequence classes. Nothing here reaches mySettings until
    ''' optionValuesToMySettings runs on OK.
    ''' </summary>
    Private Structure option_values_t
        Dim AutoSizeListColumns As Boolean
        Dim EidDisplayFormat As Integer
        Dim EidExportFormat As Integer
        Dim ExportColumnHeaderAlertList As Boolean
        Dim ExportColumnHeaderLinkList As Boolean
        Dim ExportColumnHeaderMemory As Boolean
        Dim ExportSeparatorAlertList As String
        Dim ExportSeparatorLinkList As String
        Dim ExportSeparatorMemory As String
        Dim ExportItemSequenceAlertList As String
        Dim ExportItemSequenceLinkList As String
        Dim ExportItemSequenceMemory As String
        Dim DisplayItemSequenceAlertList As String
        Dim DisplayItemSequenceLinkList As String
        Dim DisplayItemSequenceMemory As String
        Dim ReaderSettingsShowAllSettings As Boolean
        Dim ProgramUpdateInterval As CConstants.ProgramUpdateInterval
        Dim ExportSeparatorTaskData As String
        Dim ExportColumnHeaderTaskData As Boolean
        Dim ExportPrefixTaskData As String
        Dim ExportSuffixTaskData As String
        Dim ExportPrefixLinkList As String
        Dim ExportSuffixLinkList As String
        Dim ExportPrefixMemory As String
        Dim ExportSuffixMemory As String
    End Structure
    ''' <summary>
    ''' The single instance that all handlers and preview builders share. The With blocks address
    ''' this field directly, so assignments inside them change the stored structure.
    ''' </summary>
    Private optionValues As option_values_t

    ''' <summary>
    ''' Fills optionValues from mySettings field by field and runs only from FormOptions_Load,
    ''' before any control is filled. AutoSizeListViewColumns is converted to Boolean here and
    ''' written back as 1 or 0 in optionValuesToMySettings.
    ''' </summary>
    Private Sub mySettingsToOptionValues()
        With optionValues
            .AutoSizeListColumns = mySettings.AutoSizeListViewColumns
            .EidDisplayFormat = mySettings.EidDisplayFormat
            .EidExportFormat = mySettings.EidExportFormat
            .ExportColumnHeaderAlertList = mySettings.ExportColumnHeaderAlertList
            .ExportColumnHeaderLinkList = mySettings.ExportColumnHeaderLinkList
            .ExportColumnHeaderMemory = mySettings.ExportColumnHeaderMemory
            .ExportSeparatorAlertList = mySettings.ExportSeparatorAlertList
            .ExportSeparatorLinkList = mySettings.ExportSeparatorLinkList
            .ExportSeparatorMemory = mySettings.ExportSeparatorMemory
            .ExportItemSequenceAlertList = mySettings.ExportItemSequenceAlertList
            .ExportItemSequenceLinkList = mySettings.ExportItemSequenceLinkList
            .ExportItemSequenceMemory = mySettings.ExportItemSequenceMemory
            .DisplayItemSequenceAlertList = mySettings.DisplayItemSequenceAlertList
            .DisplayItemSequenceLinkList = mySettings.DisplayItemSequenceLinkList
            .DisplayItemSequenceMemory = mySettings.DisplayItemSequenceMemory
            .ReaderSettingsShowAllSettings = mySettings.ReaderSettingsShowAll
            .ProgramUpdateInterval = mySettings.ProgramUpdateInterval
            .ExportSeparatorTaskData = mySettings.ExportSeparatorTaskData
            .ExportPrefixTaskData = mySettings.ExportPrefixTaskData
            .ExportSuffixTaskData = mySettings.ExportSuffixTaskData
            .ExportColumnHeaderTaskData = mySettings.ExportColumnHeaderTaskData
            .ExportPrefixLinkList = mySettings.ExportPrefixLinkList
            .ExportSuffixLinkList = mySettings.ExportSuffixLinkList
            .ExportPrefixMemory = mySettings.ExportPrefixMemory
            .ExportSuffixMemory = mySettings.ExportSuffixMemory
        End With
        ' Normalizes all six sequence strings right after loading, so the lists and previews only
        ' ever see sequences rebuilt by the item-sequence classes.
        check_option_values_itemSequences()
    End Sub

    ''' <summary>
    ''' Writes optionValues back into mySettings and is only called from OnOK, after
    ''' controlsToValues has captured the global controls. For the EID display format and the three
    ''' display sequences, the code compares the new value with the stored one first, then assigns,
    ''' then broadcasts. A listener that reacts to the broadcast therefore already finds the new
    ''' value in mySettings, and an unchanged value sends nothing.
    ''' </summary>
    Private Sub optionValuesToMySettings()
        With optionValues
            ' The Boolean is stored as 1 or 0 rather than as True or False.
            mySettings.AutoSizeListViewColumns = If(.AutoSizeListColumns, 1, 0)
            Dim changed As Boolean
            ' The comparison must happen before the assignment on the next line. After it, both
            ' sides would be equal and the broadcast would never be sent.
            changed = (.EidDisplayFormat <> mySettings.EidDisplayFormat)
            mySettings.EidDisplayFormat = .EidDisplayFormat
            If changed Then
                myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED)
            End If
            mySettings.EidExportFormat = .EidExportFormat
            mySettings.ExportColumnHeaderAlertList = .ExportColumnHeaderAlertList
            mySettings.ExportColumnHeaderLinkList = .ExportColumnHeaderLinkList
            mySettings.ExportColumnHeaderMemory = .ExportColumnHeaderMemory
            mySettings.ExportSeparatorAlertList = .ExportSeparatorAlertList
            mySettings.ExportSeparatorLinkList = .ExportSeparatorLinkList
            mySettings.ExportSeparatorMemory = .ExportSeparatorMemory
            mySettings.ExportItemSequenceAlertList = .ExportItemSequenceAlertList
            mySettings.ExportItemSequenceLinkList = .ExportItemSequenceLinkList
            mySettings.ExportItemSequenceMemory = .ExportItemSequenceMemory

            changed = (.DisplayItemSequenceAlertList <> mySettings.DisplayItemSequenceAlertList)
            mySettings.DisplayItemSequenceAlertList = .DisplayItemSequenceAlertList
            If changed Then
                ' The menu ID of the alert list goes with the message, so a listener can tell
                ' which list's column order changed. The link list and recorded-data blocks below
                ' pass their own IDs.
                myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_LISTVIEW_COLUMN_ORDER_CHANGED, MenuID.MID_GOTO_ALERTLIST)
            End If

            changed = (.DisplayItemSequenceLinkList <> mySettings.DisplayItemSequenceLinkList)
            mySettings.DisplayItemSequenceLinkList = .DisplayItemSequenceLinkList
            If changed Then
                myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_LISTVIEW_COLUMN_ORDER_CHANGED, MenuID.MID_GOTO_LINKLIST)
            End If

            changed = (.DisplayItemSequenceMemory <> mySettings.DisplayItemSequenceMemory)
            mySettings.DisplayItemSequenceMemory = .DisplayItemSequenceMemory
            If changed Then
                myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_LISTVIEW_COLUMN_ORDER_CHANGED, MenuID.MID_GOTO_MEMORY)
            End If

            ' The remaining export and reader settings are copied without comparison or broadcast.
            mySettings.ReaderSettingsShowAll = .ReaderSettingsShowAllSettings
            mySettings.ProgramUpdateInterval = .ProgramUpdateInterval
            mySettings.ExportSeparatorTaskData = .ExportSeparatorTaskData
            mySettings.ExportPrefixTaskData = .ExportPrefixTaskData
            mySettings.ExportSuffixTaskData = .ExportSuffixTaskData
            mySettings.ExportColumnHeaderTaskData = .ExportColumnHeaderTaskData
            mySettings.ExportPrefixLinkList = .ExportPrefixLinkList
            mySettings.ExportSuffixLinkList = .ExportSuffixLinkList
            mySettings.ExportPrefixMemory = .ExportPrefixMemory
            mySettings.ExportSuffixMemory = .ExportSuffixMemory
        End With
    End Sub

    ''' <summary>
    ''' Pushes the page-independent options into their controls, then fills the list and export page
    ''' for the current key. Assigning SelectedValue on the EID combos raises their
    ''' SelectedIndexChanged handlers, which write the same ItemData back into optionValues.
    ''' </summary>
    Private Sub valuesToControls()
        With optionValues

            CheckBoxAutoSizeListColumns.Checked = .AutoSizeListColumns
            ComboBoxEidDisplayFormat.SelectedValue = .EidDisplayFormat
            ComboBoxEidExportFormat.SelectedValue = .EidExportFormat
            CheckBoxReaderSettingsShowAll.Checked = .ReaderSettingsShowAllSettings
            ' The enum is converted to Integer to match the ItemData values bound as ValueMember
            ' in fillComboProgramUpdateInterval.
            ComboBoxProgramUpdateInterval.SelectedValue = CInt(.ProgramUpdateInterval)
            valuesToControls_listOptions()
        End With
    End Sub

    ''' <summary>
    ''' Reconfigures the shared list and export pages for m_selectedOptionsKey. The page is first
    ''' reset to its default layout: export fields visible, task-data group hidden, prefix and
    ''' suffix panel hidden. The three display keys fill ListViewDisplayFields and return at once.
    ''' The alert list, link list and recorded-data export keys gather header, separator, sequence
    ''' and default keys into locals, which the common tail applies. Task data fills its own
    ''' controls and returns, and any other key leaves only the reset.
    ''' </summary>
    Private Sub valuesToControls_listOptions()
        GroupBoxExportFields.Visible = True
        With GroupBoxTaskDataOptions
            .Visible = False
            ' The task-data group is moved onto the export-fields group's position, so when the
            ' two are swapped it appears in the same place.
            .Location = GroupBoxExportFields.Location
        End With

        ' Only the link list and recorded-data export branches make the prefix and suffix panel
        ' visible again.
        Panel_exportOptions.Visible = False

        Dim exportHeader As Boolean
        Dim strFieldSeparator As String = ""
        Dim strItemSequence As String = ""
        ' Fallback key order for fillListViewWithExportFields. It is only assigned in the export
        ' branches that reach the common tail.
        Dim strDefaultSequence() As String

        With optionValues
            Select Case m_selectedOptionsKey
                Case "16.113.0"
                    ' The display branches pass the full key list of the matching display sequence
                    ' class instead of a fixed array, and exit before the export tail, which would
                    ' otherwise overwrite the header checkbox and separator combo.
                    modExport.fillListViewWithExportFields(ListViewDisplayFields, .DisplayItemSequenceAlertList, (New CItemSequenceAlertListDisplay).getAllItemKeys)
                    Exit Sub
                Case "16.112.0"
                    modExport.fillListViewWithExportFields(ListViewDisplayFields, .DisplayItemSequenceLinkList, (New CItemSequenceLinkListDisplay).getAllItemKeys)
                    Exit Sub
                Case "16.111.0"
                    modExport.fillListViewWithExportFields(ListViewDisplayFields, .DisplayItemSequenceMemory, (New CItemSequenceMemoryDisplay).getAllItemKeys)
                    Exit Sub
                Case "16.117.0"
                    exportHeader = .ExportColumnHeaderAlertList
                    strFieldSeparator = .ExportSeparatorAlertList
                    strItemSequence = .ExportItemSequenceAlertList
                    ' Alert list export has no prefix or suffix, so the panel stays hidden for
                    ' this key.
                    strDefaultSequence = {"SN", "AN", "AT"}

                Case "16.116.0"
                    exportHeader = .ExportColumnHeaderLinkList
                    strFieldSeparator = .ExportSeparatorLinkList
                    strItemSequence = .ExportItemSequenceLinkList
                    strDefaultSequence = {"SN", "EID", "VID", "AN"}
                    ' Setting this text raises TextBox_prefix_TextChanged. Inside selectTabPage
                    ' bUpdating is True and the handler returns early. After a standard button,
                    ' bUpdating is False and the handler copies the same text back and refreshes
                    ' the preview.
                    TextBox_prefix.Text = .ExportPrefixLinkList
                    TextBox_suffix.Text = .ExportSuffixLinkList
                    Panel_exportOptions.Visible = True
                Case "16.115.0"
                    exportHeader = .ExportColumnHeaderMemory
                    strFieldSeparator = .ExportSeparatorMemory
                    strItemSequence = .ExportItemSequenceMemory
                    strDefaultSequence = {"SN", "DATE", "TIME", "EID", "VID", "AT", "TT"}
                    TextBox_prefix.Text = .ExportPrefixMemory
                    TextBox_suffix.Text = .ExportSuffixMemory
                    Panel_exportOptions.Visible = True

                ' Task data has no field list, so it sets the header checkbox and separator combo
                ' itself and exits before the tail, which would fill ListViewExportFields.
                Case "16.119.0"                 'Taskdata
                    GroupBoxExportFields.Visible = False
                    ' These assignments raise the task-data TextChanged handlers, which write the
                    ' same value back because the key is already "16.119.0". Their showPreview
                    ' calls are skipped while bUpdating is set.
                    TextBoxTaskDataPrefix.Text = .ExportPrefixTaskData
                    TextBoxTaskDataSuffix.Text = .ExportSuffixTaskData
                    GroupBoxTaskDataOptions.Visible = True
                    exportHeader = .ExportColumnHeaderTaskData
                    strFieldSeparator = .ExportSeparatorTaskData

                    ' Setting Checked raises CheckBoxWriteColumnHeader_CheckedChanged, which
                    ' stores the value into the task-data field for the current key.
                    CheckBoxWriteColumnHeader.Checked = exportHeader
                    modExport.fillComboBoxWithFieldSeparators(ComboBoxFieldSeparator, strFieldSeparator)
                    Exit Sub


                Case Else
                    Exit Sub
            End Select
            ' Common tail for the alert list, link list and recorded-data exports. The separator
            ' fill can raise the separator combo events, which write into the field that matches
            ' the current key.
            CheckBoxWriteColumnHeader.Checked = exportHeader
            modExport.fillComboBoxWithFieldSeparators(ComboBoxFieldSeparator, strFieldSeparator)
            modExport.fillListViewWithExportFields(ListViewExportFields, strItemSequence, strDefaultSequence)
        End With
    End Sub

    ''' <summary>
    ''' Reads the page-independent controls back into optionValues and runs only from OnOK.
    ''' List-specific values need no reading here because their handlers already stored them as the
    ''' user edited.
    ''' </summary>
    Private Sub controlsToValues()
        With optionValues
            .AutoSizeListColumns = CheckBoxAutoSizeListColumns.Checked
            ' SelectedValue carries the ItemData of the bound list item, because ValueMember is
            ' set to "ItemData" in fillComboBoxEidFormat.
            .EidDisplayFormat = CInt(ComboBoxEidDisplayFormat.SelectedValue)
            .EidExportFormat = CInt(ComboBoxEidExportFormat.SelectedValue)
            ' The reader-settings broadcast is sent only when the checkbox differs from the loaded
            ' value, and the new value is stored in the same step.
            If CheckBoxReaderSettingsShowAll.Checked <> .ReaderSettingsShowAllSettings Then
                .ReaderSettingsShowAllSettings = CheckBoxReaderSettingsShowAll.Checked
                myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_READERSETTINGS_CONFIG_CHANGED)
            End If
            ' The interval combo is filled only when the update feature is on. Otherwise
            ' SelectedValue is Nothing and the interval keeps its loaded value.
            If ComboBoxProgramUpdateInterval.SelectedValue IsNot Nothing Then
                ' The Integer ItemData is cast back to the enum type that mySettings expects.
                .ProgramUpdateInterval = CType(CInt(ComboBoxProgramUpdateInterval.SelectedValue), CConstants.ProgramUpdateInterval)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs on every close path: OK, Cancel, the window's close box and the program-update path in
    ''' searchForUpdates.
    ''' </summary>
    Private Sub FormOptions_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_MODAL_WINDOW_CLOSED)
    End Sub

    ''' <summary>
    ''' Builds the navigation tree. Each node's Name is the key stored in m_selectedOptionsKey, and
    ''' its Tag is the TabPage to show. The three display children share TabPageDisplayListOptions
    ''' and the four export children share TabPageExportListoptions, so their content is switched by
    ''' key in valuesToControls_listOptions. The reader-settings and program-update nodes are only
    ''' added when their feature checks pass, so those keys exist only then.
    ''' </summary>
    Private Sub initSelectionTree()
        With TreeView1
            .ImageList = ImageList16
            .ShowLines = False      ' Verbindungslinien
            .ShowRootLines = False
            .FullRowSelect = True
            .HideSelection = False ' If set to False, the selected node remains highlighted, even when the focus changes.
            ' Clearing first means a repeated call rebuilds the tree instead of adding duplicate
            ' nodes.
            .Nodes.Clear()
            .Nodes.Add(newNode("16.110.0", "Data Display Options", "display", "display", TabPageDisplayOptions))
            ' Nodes("16.110.0") finds the parent by the Name that newNode set, so parent keys and
            ' the keys used here must match.
            .Nodes("16.110.0").Nodes.Add(newNode("16.111.0", "Recorded Data", "", "arrow_right_green", TabPageDisplayListOptions))
            .Nodes("16.110.0").Nodes.Add(newNode("16.112.0", "Linklist", "", "arrow_right_green", TabPageDisplayListOptions))
            .Nodes("16.110.0").Nodes.Add(newNode("16.113.0", "Alerlist", "", "arrow_right_green", TabPageDisplayListOptions))

            .Nodes.Add(newNode("16.114.0", "Data Export Options", "export", "export", TabPageExportOptions))
            .Nodes("16.114.0").Nodes.Add(newNode("16.115.0", "Recorded Data", "", "arrow_right_green", TabPageExportListoptions))
            .Nodes("16.114.0").Nodes.Add(newNode("16.116.0", "Linklist", "", "arrow_right_green", TabPageExportListoptions))
            .Nodes("16.114.0").Nodes.Add(newNode("16.117.0", "Alerlist", "", "arrow_right_green", TabPageExportListoptions))
            .Nodes("16.114.0").Nodes.Add(newNode("16.119.0", "Taskdata", "", "arrow_right_green", TabPageExportListoptions))

            If myReaderSettings.AllowShowAllParameterSettings Then
                .Nodes.Add(newNode("16.118.0", "Reader Settings Options", "readersettings", "readersettings", TabPageReaderSettingsOptions))
            End If
            If myAppSettings.hasFeatureCheckForProgramUpdate Then
                .Nodes.Add(newNode("16.120.0", "Program Update Options", "update16", "update16", TabPageProgramUpdateOptions))
            End If
            ' Together with TreeView1_BeforeCollapse, which cancels every collapse, the tree stays
            ' fully expanded.
            .ExpandAll()
        End With
    End Sub

    ''' <summary>
    ''' Creates a tree node whose Name is the lookup key. An empty image key is replaced by
    ''' "noimage", the 1x1 bitmap that initGUI adds to ImageList16 before the tree is built, so
    ''' child nodes get that blank entry instead of the tree's default image.
    ''' </summary>
    Private Function newNode(key As String, text As String, imageKey As String, selectedImageKey As String, tag As Object) As TreeNode
        Dim mn As New TreeNode(text)
        With mn
            .Name = key
            If imageKey = String.Empty Then
                imageKey = "noimage"
            End If
            If selectedImageKey = String.Empty Then
                selectedImageKey = "noimage"
            End If
            .ImageKey = imageKey
            .SelectedImageKey = selectedImageKey
            ' selectTabPage casts this Tag back to TabPage, so every node must carry a TabPage.
            .Tag = tag
        End With
        Return mn
    End Function

    ''' <summary>
    ''' Sets the two header pictures for the current key. PictureBox1 shows the category (display,
    ''' export, reader settings or update), and PictureBox2 shows the specific list, or nothing on
    ''' category pages. The update page also fills the pictures inside its own page. An unknown key
    ''' clears both.
    ''' </summary>
    Private Sub showIcons()
        Select Case m_selectedOptionsKey
            Case "16.110.0"     ' Display options
                PictureBox1.Image = image_iconMonitor_48
                PictureBox2.Image = Nothing
            Case "16.113.0"     ' Alertlist data display
                PictureBox1.Image = image_iconMonitor_48
                PictureBox2.Image = image_alertlist_48

            Case "16.112.0"     ' Linklist data display
                PictureBox1.Image = image_iconMonitor_48
                PictureBox2.Image = image_linklist_48

            Case "16.111.0"     ' Memory data display
                PictureBox1.Image = image_iconMonitor_48
                PictureBox2.Image = image_memory_48

            Case "16.114.0"     ' Export options
                PictureBox1.Image = image_menuItemExportExcel_48
                PictureBox2.Image = Nothing
            Case "16.117.0"     ' Alertlist data export
                PictureBox1.Image = image_menuItemExportExcel_48
                PictureBox2.Image = image_alertlist_48

            Case "16.116.0"     ' Linklist data export
                PictureBox1.Image = image_menuItemExportExcel_48
                PictureBox2.Image = image_linklist_48

            Case "16.115.0"     ' Memory data export
                PictureBox1.Image = image_menuItemExportExcel_48
                PictureBox2.Image = image_memory_48

            Case "16.118.0"     ' reader settings options
                PictureBox1.Image = image_readerSettings_48
                PictureBox2.Image = Nothing

            Case "16.120.0"     ' update settings options
                PictureBox1.Image = image_programupdate_48
                PictureBox2.Image = Nothing
                PictureBoxSearchUpdateNow.Image = image_programupdate_48
                PictureBoxProgramUpdateInterval.Image = image_programupdateinterval_48

            Case "16.119.0"     ' Taskdata export
                PictureBox1.Image = image_menuItemExportExcel_48
                PictureBox2.Image = image_taskdata_48

            Case Else
                PictureBox1.Image = Nothing
                PictureBox2.Image = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order. initGUI binds the combos and builds the tree,
    ''' mySettingsToOptionValues loads the copy, and valuesToControls fills the controls while
    ''' bUpdating suppresses previews triggered by those assignments. setCaptions then applies
    ''' translated texts. Swapping the first two calls would be harmless, but valuesToControls needs
    ''' both done before it runs.
    ''' </summary>
    Private Sub FormOptions_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' wegen Drawing-Bug MDI-Kind ohne Rahmen
        Width += 1
        CenterToParent()

        initGUI()
        mySettingsToOptionValues()
        bUpdating = True
        valuesToControls()
        bUpdating = False
        If translationToolActive Then
            modMouseMove.addTranslationMouseHandlers(Me)
        End If
        setCaptions()
        Width -= 1
    End Sub

    Private Sub initGUI()
        ' Must run before initSelectionTree, because newNode refers to the "noimage" key.
        ImageList16.Images.Add("noimage", New Bitmap(1, 1))
        initSelectionTree()
        initListView(ListViewExportFields)
        initListView(ListViewDisplayFields)
        initListViewPreview()
        For Each tp As TabPage In TabControlOptions.TabPages
        Next
        ' Fixed-size tabs with an item height of 1 pixel collapse the tab headers, so pages can
        ' only be switched through the tree.
        With TabControlOptions
            .SizeMode = TabSizeMode.Fixed
            .ItemSize = New Size(0, 1)
            .Appearance = TabAppearance.Normal
        End With
        fillComboBoxesEidFormat()
        ' The interval combo stays unbound when the update feature is off, which is why
        ' controlsToValues checks its SelectedValue for Nothing.
        If myAppSettings.hasFeatureCheckForProgramUpdate Then
            fillComboProgramUpdateInterval()
        End If


        ' handlers für Autoselect in den TextBoxen hinzufügen
        AddHandler TextBox_prefix.GotFocus, AddressOf Textbox_selectAllOnFocus
        AddHandler TextBox_suffix.GotFocus, AddressOf Textbox_selectAllOnFocus
    End Sub

    ''' <summary>
    ''' Both EID combos are only bound once string_table_initialized is True. Otherwise they stay
    ''' empty, and their SelectedIndexChanged handlers find no ListItem.
    ''' </summary>
    Private Sub fillComboBoxesEidFormat()
        If string_table_initialized Then
            fillComboBoxEidFormat(ComboBoxEidExportFormat)
            fillComboBoxEidFormat(ComboBoxEidDisplayFormat)
        End If
    End Sub

    ''' <summary>
    ''' Binds the combo to the eidFormats list. Name is shown, and ItemData becomes SelectedValue,
    ''' while SelectedItem is the ListItem. A fresh BindingContext gives each combo its own current
    ''' position, so the display and export combos select independently.
    ''' </summary>
    Private Sub fillComboBoxEidFormat(cb As ComboBox)
        With cb
            .DataSource = eidFormats()
            .DisplayMember = "Name"
            .ValueMember = "ItemData"
            .BindingContext = New BindingContext
        End With
    End Sub

    ''' <summary>
    ''' Rebinding to pick up translated names resets the selection, so the index is saved and
    ''' restored. This relies on eidFormats returning its entries in the same order each time.
    ''' </summary>
    Private Sub updateCaptionsComboBoxEidFormat(cb As ComboBox)
        Dim selIndex As Integer = cb.SelectedIndex
        fillComboBoxEidFormat(cb)
        cb.SelectedIndex = selIndex
    End Sub

    ''' <summary>
    ''' Called from setCaptions. After rebinding, it rewrites both example labels from the restored
    ''' selections.
    ''' </summary>
    Private Sub updateCaptionsComboBoxesEidFormat()
        If string_table_initialized Then
            updateCaptionsComboBoxEidFormat(ComboBoxEidDisplayFormat)
            updateCaptionsComboBoxEidFormat(ComboBoxEidExportFormat)
            update_labelEidDisplayFormatExample()
            update_labelEidExportFormatExample()
        End If
    End Sub

    ''' <summary>
    ''' Same binding pattern as the EID combos, with ItemData holding the interval's Integer value.
    ''' </summary>
    Private Sub fillComboProgramUpdateInterval()
        With ComboBoxProgramUpdateInterval
            .DataSource = programUpdateIntervals()
            .DisplayMember = "Name"
            .ValueMember = "ItemData"
            .BindingContext = New BindingContext
        End With
    End Sub

    ''' <summary>
    ''' Configures a field list with a single header-less column. It expects the designer to have
    ''' created at least one column, and it sizes that column from ListViewDisplayFields' client
    ''' width.
    ''' </summary>
    Private Sub initListView(lv As ListView)
        With lv
            .MultiSelect = False
            .GridLines = True
            .FullRowSelect = True
            .HideSelection = False
            .HeaderStyle = ColumnHeaderStyle.None
            .Columns(0).Width = ListViewDisplayFields.ClientRectangle.Width
        End With
    End Sub

    ''' <summary>
    ''' Only the view options are set here. Columns and rows of the preview list are rebuilt on each
    ''' call of updatePreviewDisplay.
    ''' </summary>
    Private Sub initListViewPreview()
        With ListViewPreview
            .MultiSelect = False            ' Ansicht konfigurieren
            .GridLines = True
            .FullRowSelect = True
            .Dock = DockStyle.Fill
            .AllowColumnReorder = False
        End With
    End Sub

    ''' <summary>
    ''' Runs in the constructor right after InitializeComponent, so the tags exist before
    ''' setCaptions and registerCaptions read them. Numbers are grouped by page: 10s for display
    ''' format, 20s for display fields, 30s for export format and prefix or suffix, 40s for export
    ''' fields, 50s for reader settings, 60s for updates, and 100s for the dialog buttons.
    ''' </summary>
    Private Sub setMyTags()
        ' für das Translation-System
        Me.Tag = FormID.FID_OPTIONS
        GroupBoxEidDisplayFormat.Tag = 10
        ComboBoxEidDisplayFormat.Tag = 11
        LabelEidDisplayFormatExample.Tag = 12
        GroupBoxDisplayListOptions.Tag = 13
        CheckBoxAutoSizeListColumns.Tag = 14
        GroupBoxFieldsDisplayed.Tag = 20
        ButtonFieldUpDisplay.Tag = 21
        ButtonFieldDownDisplay.Tag = 22
        GroupBoxExamplePreviewDisplay.Tag = 23
        ButtonSetStandardDisplay.Tag = 24

        GroupBoxEidExportFormat.Tag = 30
        ComboBoxEidExportFormat.Tag = 31
        LabelEidExportFormatExample.Tag = 32

        Label_prefix.Tag = 33
        Label_suffix.Tag = 34

        LabelTaskDataPrefix.Tag = 38
        LabelTaskDataSuffix.Tag = 39

        GroupBoxExportFields.Tag = 40
        ButtonFieldUpExport.Tag = 41
        ButtonFieldDownExport.Tag = 42
        GroupBoxFieldSeparator.Tag = 43
        ComboBoxFieldSeparator.Tag = 44
        GroupBoxExportOptions.Tag = 45
        CheckBoxWriteColumnHeader.Tag = 46
        GroupBoxExamplePreviewExport.Tag = 47
        ButtonSetStandardExport.Tag = 48

        GroupBoxReaderSettingsOptions.Tag = 50
        CheckBoxReaderSettingsShowAll.Tag = 51

        GroupBoxProgramUpdateOptions.Tag = 60
        ComboBoxProgramUpdateInterval.Tag = 61
        GroupBoxSearchUpdateNow.Tag = 62
        ButtonSearchUpdateNow.Tag = 63

        ButtonOK.Tag = 101
        ButtonCancel.Tag = 102
    End Sub

    ''' <summary>
    ''' Closes without touching mySettings, so every change held in optionValues is dropped.
    ''' </summary>
    Private Sub OnCancel()
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' controlsToValues must run before optionValuesToMySettings, or the page-independent controls
    ''' would be saved with their loaded values. The settings are stored before Close, so they are
    ''' in place when FormClosing broadcasts.
    ''' </summary>
    Private Sub OnOK()
        controlsToValues()
        optionValuesToMySettings()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        OnOK()
    End Sub

    ''' <summary>
    ''' Opens the dialog on a given page. Chaining to New() runs InitializeComponent and setMyTags
    ''' first. The key itself is applied in FormOptions_Shown, once the tree exists.
    ''' </summary>
    Friend Sub New(tvKey As String)
        Me.New()
        m_selectedOptionsKey = tvKey
    End Sub

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        setMyTags()
    End Sub

    Private Sub ButtonSetStandar_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Passes the form's FormID tag, set in setMyTags, as a string to the registration helper.
    ''' </summary>
    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, CStr(Me.Tag))
    End Sub

    ''' <summary>
    ''' Refreshes every translated text: form controls, tree nodes, both field lists, the page
    ''' title, the EID combos with their example labels, and the window caption. Tooltips always
    ''' show while the translation tool is active.
    ''' </summary>
    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)

        ToolTip1.ShowAlways = translationToolActive
        tv_updateCaptions(TreeView1)
        updateListViewWithExportFields(ListViewDisplayFields)
        updateListViewWithExportFields(ListViewExportFields)
        updateTitleCaption()
        updateCaptionsComboBoxesEidFormat()
        Text = getCaption("16.0")
    End Sub

    ''' <summary>
    ''' Find searches all tree levels by Name. The key must exist: when the key belongs to a feature
    ''' node that was not added, the empty result makes the (0) index throw. Setting SelectedNode
    ''' raises AfterSelect, which runs selectTabPage.
    ''' </summary>
    Private Sub selectNode(key As String)
        Dim tn As TreeNode = TreeView1.Nodes.Find(key, True)(0)
        TreeView1.SelectedNode = tn
    End Sub

    ''' <summary>
    ''' Produces "Parent : Child" for list nodes and just the node text for top-level nodes.
    ''' setCaptions uses it to retranslate the title without switching pages.
    ''' </summary>
    Private Sub updateTitleCaption()
        Dim mn As TreeNode = TreeView1.SelectedNode
        If mn IsNot Nothing Then
            Dim title As String = ""
            Dim pn As TreeNode = mn.Parent
            If pn IsNot Nothing Then
                title = pn.Text & " : "
            End If
            title += mn.Text
            LabelPageTitle.Text = title
        End If
    End Sub
    ''' <summary>
    ''' Core of page switching. With bUpdating raised, it shows the node's TabPage, sets the title,
    ''' stores the new key, then sets icons and fills the shared controls. The key must be stored
    ''' before showIcons and valuesToControls_listOptions, which switch on it. bUpdating is cleared
    ''' before showPreview so the preview actually renders; its getItemSequence call then reads the
    ''' freshly filled list back into optionValues.
    ''' </summary>
    Private Sub selectTabPage(node As TreeNode)
        bUpdating = True
        CGuiHelper.selectTabPageInTabControl(CType(node.Tag, TabPage))

        Dim title As String = ""
        Dim pn As TreeNode = node.Parent
        If pn IsNot Nothing Then
            title = pn.Text & " : "
        End If
        title += node.Text
        LabelPageTitle.Text = title

        ' The key comes from SelectedNode rather than the node parameter. When called from
        ' AfterSelect, both are the same node.
        m_selectedOptionsKey = TreeView1.SelectedNode.Name
        showIcons()
        valuesToControls_listOptions()
        bUpdating = False
        showPreview()
    End Sub

    ''' <summary>
    ''' Focus is put back on the tree after the page switch.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        selectTabPage(e.Node)
        TreeView1.Select()
    End Sub

    Private Sub TreeView1_BeforeCollapse(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeCollapse
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Aligns Panel2 with Panel1, then fits the tab control below the page title. For example, a
    ''' title height of 30 and a panel height of 400 give Top = 25 and Height = 375. The extra 2
    ''' pixels of width extend it past Panel2's right edge.
    ''' </summary>
    Private Sub FormOptions_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim p2 As Panel = Panel2
        p2.Top = Panel1.Top         ' links oben
        p2.Height = Panel1.Height
        Dim h1 As Integer = LabelPageTitle.Height - 5    ' oberer Rand des TabControl-Bereiches
        Dim h2 As Integer = Panel2.Height

        With TabControlOptions
            .Left = 0                   ' links
            .Width = Panel2.Width + 2   ' breite bzw. rechte Kante
            .Top = h1                   ' oberer Rand
            .Height = h2 - h1           ' tiefe bzw. unterer Rand
        End With
    End Sub

    ''' <summary>
    ''' Updates the example label and stores the chosen format in optionValues as soon as it
    ''' changes. SelectedItem can be Nothing while the combo is being rebound or is empty, so
    ''' nothing happens then.
    ''' </summary>
    Private Sub ComboBoxEidDisplayFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEidDisplayFormat.SelectedIndexChanged
        Dim li As ListItem = DirectCast(ComboBoxEidDisplayFormat.SelectedItem, ListItem)
        If li IsNot Nothing Then
            LabelEidDisplayFormatExample.Text = String.Format("( {0} )", sampleTagNumber(CType(li.ItemData, CAppSettings.enumEidFormats)))
            optionValues.EidDisplayFormat = li.ItemData
        End If
    End Sub

    ''' <summary>
    ''' Refreshes only the label and leaves optionValues alone. It is used after caption changes,
    ''' where the selection itself has not changed.
    ''' </summary>
    Private Sub update_labelEidDisplayFormatExample()
        Dim li As ListItem = DirectCast(ComboBoxEidDisplayFormat.SelectedItem, ListItem)
        If li IsNot Nothing Then
            LabelEidDisplayFormatExample.Text = String.Format("( {0} )", sampleTagNumber(CType(li.ItemData, CAppSettings.enumEidFormats)))
        End If
    End Sub


    ''' <summary>
    ''' Export counterpart of the display handler. It stores into EidExportFormat, which the link
    ''' list, recorded-data and task-data previews read.
    ''' </summary>
    Private Sub ComboBoxEidExportFormat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEidExportFormat.SelectedIndexChanged
        Dim li As ListItem = DirectCast(ComboBoxEidExportFormat.SelectedItem, ListItem)
        If li IsNot Nothing Then
            LabelEidExportFormatExample.Text = String.Format("( {0} )", sampleTagNumber(CType(li.ItemData, CAppSettings.enumEidFormats)))
            optionValues.EidExportFormat = li.ItemData
        End If
    End Sub

    Private Sub update_labelEidExportFormatExample()
        Dim li As ListItem = DirectCast(ComboBoxEidExportFormat.SelectedItem, ListItem)
        If li IsNot Nothing Then
            LabelEidExportFormatExample.Text = String.Format("( {0} )", sampleTagNumber(CType(li.ItemData, CAppSettings.enumEidFormats)))
        End If
    End Sub

    ''' <summary>
    ''' Applies the page chosen in the constructor once the form is visible. A key of Nothing also
    ''' compares equal to "" in Visual Basic, so the parameterless constructor selects no node.
    ''' </summary>
    Private Sub FormOptions_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If m_selectedOptionsKey <> "" Then
            selectNode(m_selectedOptionsKey)
        End If
    End Sub

    ''' <summary>
    ''' Uses the combo's Text rather than its selected item, so a typed separator counts as well as
    ''' a listed one.
    ''' </summary>
    Private Function getFieldSeparator() As String
        Return ComboBoxFieldSeparator.Text
    End Function

    ''' <summary>
    ''' Stores the separator for the current export key; display keys and category keys store
    ''' nothing. It then refreshes the preview, which bUpdating suppresses during page fills.
    ''' </summary>
    Private Sub FieldSeparatorChanged()
        With optionValues
            Select Case m_selectedOptionsKey
                Case "16.117.0"     ' alertlist
                    .ExportSeparatorAlertList = getFieldSeparator()
                Case "16.116.0"     ' linklist
                    .ExportSeparatorLinkList = getFieldSeparator()
                Case "16.115.0"     ' memory
                    .ExportSeparatorMemory = getFieldSeparator()
                Case "16.119.0"     ' taskdata
                    .ExportSeparatorTaskData = getFieldSeparator()
            End Select
            showPreview()
        End With
    End Sub

    ''' <summary>
    ''' Selecting a list entry can raise both SelectedIndexChanged and TextChanged, so
    ''' FieldSeparatorChanged may run twice with the same value.
    ''' </summary>
    Private Sub ComboBoxFieldSeparator_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFieldSeparator.SelectedIndexChanged
        FieldSeparatorChanged()
    End Sub

    ''' <summary>
    ''' Reads the current order and check state of the visible field list into the sequence string
    ''' for the current key: export keys read ListViewExportFields and display keys read
    ''' ListViewDisplayFields. Task data and category keys have no sequence. Afterwards all six
    ''' sequences are normalized, not only the one just read.
    ''' </summary>
    Private Sub getItemSequence()
        Select Case m_selectedOptionsKey
            Case "16.117.0"
                optionValues.ExportItemSequenceAlertList = modExport.getStrSequenceFromListView(ListViewExportFields)
            Case "16.116.0"
                optionValues.ExportItemSequenceLinkList = modExport.getStrSequenceFromListView(ListViewExportFields)
            Case "16.115.0"
                optionValues.ExportItemSequenceMemory = modExport.getStrSequenceFromListView(ListViewExportFields)
            Case "16.113.0"
                optionValues.DisplayItemSequenceAlertList = modExport.getStrSequenceFromListView(ListViewDisplayFields)
            Case "16.112.0"
                optionValues.DisplayItemSequenceLinkList = modExport.getStrSequenceFromListView(ListViewDisplayFields)
            Case "16.111.0"
                optionValues.DisplayItemSequenceMemory = modExport.getStrSequenceFromListView(ListViewDisplayFields)
        End Select
        ' item sequences optionValues checken
        check_option_values_itemSequences()
    End Sub

    ''' <summary>
    ''' showPreview calls getItemSequence itself whenever bUpdating is False, so the check change
    ''' still reaches optionValues that way.
    ''' </summary>
    Private Sub ListViewExportFields_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListViewExportFields.ItemChecked
        ' auf Neuberechnung der optionValues.ItemSequences kann hier verzichtet werden
        showPreview()
    End Sub

    ''' <summary>
    ''' Moves the selected item up one row. The following showPreview re-reads the new order through
    ''' getItemSequence.
    ''' </summary>
    Private Sub ButtonFieldUpExport_Click(sender As Object, e As EventArgs) Handles ButtonFieldUpExport.Click
        CGuiHelper.listViewMoveItem(ListViewExportFields, True)
        showPreview()
    End Sub

    ''' <summary>
    ''' Central refresh: while bUpdating is False, it captures the field-list state into
    ''' optionValues, then rebuilds the preview for the current key. Display keys fill
    ''' ListViewPreview, and export keys write TextBoxExamplePreviewExport. Category and other keys
    ''' clear the text box.
    ''' </summary>
    Private Sub showPreview()
        If Not bUpdating Then
            getItemSequence()
            Select Case m_selectedOptionsKey
                Case "16.117.0"
                    updatePreviewAlertListExport()
                Case "16.116.0"
                    updatePreviewLinkListExport()
                Case "16.115.0"
                    updatePreviewMemoryExport()
                Case "16.113.0", "16.112.0", "16.111.0"
                    updatePreviewDisplay()
                Case "16.119.0"
                    updatePreviewTaskdataExport()
                Case Else
                    TextBoxExamplePreviewExport.Text = ""
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Separators may hold the tab and space placeholder texts defined in modExport. The preview
    ''' swaps them for a real tab and space so it shows the characters the export would write.
    ''' </summary>
    Private Function replaceSpaceAndTab(s As String) As String
        s = s.Replace(modExport.textTab, ControlChars.Tab)
        Return s.Replace(modExport.textSpace, " ")

    End Function

    ''' <summary>
    ''' Builds three sample alert-list rows, preceded by a header line when enabled, all joined with
    ''' the configured separator and sequence. Alert list export has no prefix or suffix.
    ''' </summary>
    Private Sub updatePreviewAlertListExport()
        With optionValues
            ' Beispieldaten static?
            Dim sb As New StringBuilder
            ' Überschriften ausgeben?
            If .ExportColumnHeaderAlertList Then
                sb.AppendLine(modExport.buildColumnHeadersAlertList(.ExportItemSequenceAlertList, .ExportSeparatorAlertList))
            End If

            sb.AppendLine(buildPreviewLineAlertListExport("1", "1", getCaption("16.220.0")))
            sb.AppendLine(buildPreviewLineAlertListExport("2", "25", getCaption("16.221.0")))
            sb.AppendLine(buildPreviewLineAlertListExport("3", "26", getCaption("16.222.0")))

            TextBoxExamplePreviewExport.Text = replaceSpaceAndTab(sb.ToString)
        End With
    End Sub

    ''' <summary>
    ''' modExport lays out the three values in the order of the sequence string and joins them with
    ''' the separator.
    ''' </summary>
    Private Function buildPreviewLineAlertListExport(strSn As String,
      strAn As String, strAt As String) As String
        With optionValues
            Dim strLine As String = modExport.buildExportLine_alertList(.ExportItemSequenceAlertList, strSn,
              strAn, strAt, .ExportSeparatorAlertList)
            Return strLine
        End With
    End Function

    ''' <summary>
    ''' Raw sample tag numbers. The previews pass them through CTagNumber.strTagNumber so they
    ''' appear in the selected EID format.
    ''' </summary>
    Private Const exampleEid1 As String = "1000000999000012345678"
    Private Const exampleEid2 As String = "1000000980000000000001"
    Private Const exampleEid3 As String = "1000000980000044332211"

    ''' <summary>
    ''' Tag numbers use EidExportFormat, so changing the export format combo changes this preview.
    ''' The header line, when enabled, is wrapped in the same prefix and suffix as the data lines.
    ''' </summary>
    Private Sub updatePreviewLinkListExport()
        With optionValues
            Dim strEid1 As String = (New CTagNumber(exampleEid1)).strTagNumber(CType(.EidExportFormat, CAppSettings.enumEidFormats))
            Dim strEid2 As String = (New CTagNumber(exampleEid2)).strTagNumber(CType(.EidExportFormat, CAppSettings.enumEidFormats))
            Dim strEid3 As String = (New CTagNumber(exampleEid3)).strTagNumber(CType(.EidExportFormat, CAppSettings.enumEidFormats))
            Dim sb As New StringBuilder
            ' Überschriften ausgeben?
            If .ExportColumnHeaderLinkList Then
                Dim strColumnheader As String = modExport.buildColumnHeadersLinkList(.ExportItemSequenceLinkList, .ExportSeparatorLinkList)
                sb.AppendLine(.ExportPrefixLinkList & strColumnheader & .ExportSuffixLinkList)
            End If

            ' The three rows cover a plain VID, a translated VID text with an alert number, and an
            ' empty VID.
            sb.AppendLine(buildPreviewLineLinkListExport("1", strEid1, "12345678", "0"))
            sb.AppendLine(buildPreviewLineLinkListExport("2", strEid2, getCaption("16.223.0"), "11"))
            sb.AppendLine(buildPreviewLineLinkListExport("3", strEid3, "", "0"))

            TextBoxExamplePreviewExport.Text = replaceSpaceAndTab(sb.ToString)
        End With
    End Sub

    Private Function buildPreviewLineLinkListExport(strSn As String, strEid As String, strVid As String,
                                                    strAn As String) As String
        With optionValues
            Dim strLine As String = modExport.buildExportLine_linkList(.ExportItemSequenceLinkList, strSn, strEid, strVid,
              strAn, .ExportSeparatorLinkList)
            Return .ExportPrefixLinkList & strLine & .ExportSuffixLinkList
        End With
    End Function

    ''' <summary>
    ''' Recorded-data export preview. When joined data is enabled, the first two rows use the longer
    ''' overload that adds weight, barcode, barcode type and temperature.
    ''' </summary>
    Private Sub updatePreviewMemoryExport()
        With optionValues
            Dim strEid1 As String = (New CTagNumber(exampleEid1)).strTagNumber(CType(.EidExportFormat, CAppSettings.enumEidFormats))
            Dim strEid2 As String = (New CTagNumber(exampleEid2)).strTagNumber(CType(.EidExportFormat, CAppSettings.enumEidFormats))
            Dim strEid3 As String = (New CTagNumber(exampleEid3)).strTagNumber(CType(.EidExportFormat, CAppSettings.enumEidFormats))

            ' Fixed sample timestamps. They are formatted with ToShortDateString and
            ' ToLongTimeString, which follow the current culture.
            Dim dateTime1 As New Date(2017, 3, 30, 12, 30, 59)
            Dim dateTime2 As New Date(2017, 3, 30, 12, 34, 59)
            Dim dateTime3 As New Date(2017, 3, 30, 14, 49, 59) ' 2 h später, gleicher Tag

            Dim sb As New StringBuilder
            ' Überschriften ausgeben?
            If .ExportColumnHeaderMemory Then
                Dim strColumnheader As String = modExport.buildColumnHeadersMemory(.ExportItemSequenceMemory, .ExportSeparatorMemory)
                sb.AppendLine(.ExportPrefixMemory & strColumnheader & .ExportSuffixMemory)
            End If

            If myAppSettings.hasFeatureJoinedData Then
                sb.AppendLine(buildPreviewLine("1", dateTime1.ToShortDateString, dateTime1.ToLongTimeString, strEid1, "12345678", "", getCaption("6.140.2"), "240.5Kg", "", "", "T35.1C"))
                sb.AppendLine(buildPreviewLine("2", dateTime2.ToShortDateString, dateTime2.ToLongTimeString, strEid2, getCaption("16.223.0"), getCaption("16.221.0"), getCaption("6.140.3"), "", "402221027183", "EAN-13", ""))
                ' Even with joined data, the third row uses the seven-field overload, so its
                ' joined-data fields are left out.
                sb.AppendLine(buildPreviewLine("3", dateTime3.ToShortDateString, dateTime3.ToLongTimeString, strEid3, "", "", getCaption("6.140.3")))
            Else
                sb.AppendLine(buildPreviewLine("1", dateTime1.ToShortDateString, dateTime1.ToLongTimeString, strEid1, "12345678", "", getCaption("6.140.2")))
                sb.AppendLine(buildPreviewLine("2", dateTime2.ToShortDateString, dateTime2.ToLongTimeString, strEid2, getCaption("16.223.0"), getCaption("16.221.0"), getCaption("6.140.3")))
                sb.AppendLine(buildPreviewLine("3", dateTime3.ToShortDateString, dateTime3.ToLongTimeString, strEid3, "", "", getCaption("6.140.3")))
            End If
            TextBoxExamplePreviewExport.Text = replaceSpaceAndTab(sb.ToString)
        End With
    End Sub

    ''' <summary>
    ''' Seven-field line for recorded data, wrapped in the memory prefix and suffix.
    ''' </summary>
    Private Function buildPreviewLine(strSn As String, strDate As String, strTime As String, strEid As String, strVid As String, strAt As String, strTagType As String) As String
        With optionValues
            Dim strLine As String = modExport.buildExportLine_memory(.ExportItemSequenceMemory, strSn, strDate, strTime, strEid, strVid,
              strAt, strTagType, .ExportSeparatorMemory)
            Return .ExportPrefixMemory & strLine & .ExportSuffixMemory
        End With
    End Function

    ''' <summary>
    ''' Overload with the four joined-data fields. Like the seven-field version, it wraps the line
    ''' in the memory prefix and suffix.
    ''' </summary>
    Private Function buildPreviewLine(strSn As String, strDate As String, strTime As String, strEid As String, strVid As String, strAt As String, strTagType As String, strJdWeight As String, strJdBarcode As String, strJdBarcodeType As String, strJdTemperature As String) As String
        With optionValues
            Dim strLine As String = modExport.buildExportLine_memory(.ExportItemSequenceMemory, strSn, strDate, strTime, strEid, strVid,
              strAt, strTagType, strJdWeight, strJdBarcode, strJdBarcodeType, strJdTemperature, .ExportSeparatorMemory)
            Return .ExportPrefixMemory & strLine & .ExportSuffixMemory
        End With
    End Function


    ''' <summary>
    ''' Task data uses a template style instead of a field sequence. Each sample is written as
    ''' "[a|b|...]", and buildPreviewLineTaskdataExport swaps the brackets and bars for the
    ''' configured prefix, suffix and separator.
    ''' </summary>
    Private Sub updatePreviewTaskdataExport()
        Dim strExample As String = "[Field#1|Field#2|Field#3|Field#4|Field#5|Field#6|Field#7]"

        ' Default EidDownloadFormat aus dem Eidformat-enum nehmen
        Dim tempEidFormat As Integer = optionValues.EidExportFormat
        ' When the export format is In_reader, the reader's own "EidDownloadFormat" parameter
        ' decides the shown format, and a negative result is clamped to 0.
        If tempEidFormat = CType(CAppSettings.enumEidFormats.In_reader, Integer) Then
            tempEidFormat = myReaderSettings.getParameterIntValueFromKey(("EidDownloadFormat"))
            If tempEidFormat < 0 Then
                tempEidFormat = 0
            End If
        End If

        ' The three sample tag numbers are formatted with the resolved format before being placed
        ' in the templates.
        Dim strTagnumber_1 As String = modTagnumberFormat.sampleTagNumber("1004000744100007569701", CType(tempEidFormat, CAppSettings.enumEidFormats))
        Dim strTagnumber_2 As String = modTagnumberFormat.sampleTagNumber("1004000744100007569934", CType(tempEidFormat, CAppSettings.enumEidFormats))
        Dim strTagnumber_3 As String = modTagnumberFormat.sampleTagNumber("1004000745100007569882", CType(tempEidFormat, CAppSettings.enumEidFormats))

        Dim data_1 As String = "[" & strTagnumber_1 & "|139MA0046|2|016|H|01092011|19052019]"
        Dim data_2 As String = "[" & strTagnumber_2 & "|139MA0046|2|123|H|27082012|19052019]"
        Dim data_3 As String = "[" & strTagnumber_3 & "|139MA0044|2|016|H|11042014|19052019]"

        With optionValues
            Dim sb As New StringBuilder
            ' Überschriften ausgeben?
            If .ExportColumnHeaderTaskData Then
                sb.AppendLine(buildPreviewLineTaskdataExport(strExample))
            End If

            sb.AppendLine(buildPreviewLineTaskdataExport(data_1))
            sb.AppendLine(buildPreviewLineTaskdataExport(data_2))
            sb.AppendLine(buildPreviewLineTaskdataExport(data_3))

            TextBoxExamplePreviewExport.Text = replaceSpaceAndTab(sb.ToString)
        End With
    End Sub

    ''' <summary>
    ''' Replaces "[" with the prefix, "]" with the suffix, and then "|" with the separator. With
    ''' prefix "&lt;", suffix "&gt;" and separator ";", "[A|B]" becomes "&lt;A;B&gt;". The order
    ''' matters: a "|" inside the prefix or suffix is turned into the separator by the last step.
    ''' </summary>
    Private Function buildPreviewLineTaskdataExport(strLine As String) As String
        With optionValues
            strLine = strLine.Replace("[", .ExportPrefixTaskData)
            strLine = strLine.Replace("]", .ExportSuffixTaskData)
            strLine = strLine.Replace("|", .ExportSeparatorTaskData)
            Return strLine
        End With
    End Function

    ''' <summary>
    ''' Moves the selected export field down one row. showPreview then re-reads the order.
    ''' </summary>
    Private Sub ButtonFieldDownExport_Click(sender As Object, e As EventArgs) Handles ButtonFieldDownExport.Click
        CGuiHelper.listViewMoveItem(ListViewExportFields, False)
        showPreview()
    End Sub

    ''' <summary>
    ''' Keeps mandatory columns checked. AN and AT cannot be unchecked on the alert-list display
    ''' page, and EID cannot be unchecked on the link-list display page. Unchecking such an item
    ''' re-checks it at once and returns without refreshing the preview. Re-checking raises this
    ''' handler again for the now-checked item, which takes the same early exit.
    ''' </summary>
    Private Sub ListViewDisplayFields_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListViewDisplayFields.ItemChecked
        ' bestimmte List Items nur anhaken oder abhaken  wenn sich zugehörige Option ändert
        ' AN und AT können in der Alertlist nicht abgehakt werden
        ' EID kann in Linklist nicht abgehakt werden
        Select Case e.Item.Name
            Case "AN"
                If m_selectedOptionsKey = "16.113.0" Then
                    e.Item.Checked = True
                    Exit Sub
                End If
            Case "AT"
                If m_selectedOptionsKey = "16.113.0" Then
                    e.Item.Checked = True
                    Exit Sub
                End If
            Case "EID"
                If m_selectedOptionsKey = "16.112.0" Then
                    e.Item.Checked = True
                    Exit Sub
                End If
        End Select
        showPreview()
    End Sub

    ''' <summary>
    ''' Moves the selected display field up. The explicit getItemSequence stores the order even
    ''' while bUpdating would make showPreview skip it.
    ''' </summary>
    Private Sub ButtonFieldUpDisplay_Click(sender As Object, e As EventArgs) Handles ButtonFieldUpDisplay.Click
        CGuiHelper.listViewMoveItem(ListViewDisplayFields, True)
        getItemSequence()
        showPreview()
    End Sub

    ''' <summary>
    ''' Same as the up button, moving the selected display field one row down.
    ''' </summary>
    Private Sub ButtonFieldDownDisplay_Click(sender As Object, e As EventArgs) Handles ButtonFieldDownDisplay.Click
        CGuiHelper.listViewMoveItem(ListViewDisplayFields, False)
        getItemSequence()
        showPreview()
    End Sub

    ''' <summary>
    ''' Stores the header choice for the current export key; display and category keys store
    ''' nothing. The preview is then refreshed.
    ''' </summary>
    Private Sub CheckBoxWriteColumnHeader_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxWriteColumnHeader.CheckedChanged
        With optionValues
            Select Case m_selectedOptionsKey
                Case "16.117.0"
                    .ExportColumnHeaderAlertList = CheckBoxWriteColumnHeader.Checked
                Case "16.116.0"
                    .ExportColumnHeaderLinkList = CheckBoxWriteColumnHeader.Checked
                Case "16.115.0"
                    .ExportColumnHeaderMemory = CheckBoxWriteColumnHeader.Checked
                Case "16.119.0"         ' Taskdata
                    .ExportColumnHeaderTaskData = CheckBoxWriteColumnHeader.Checked
            End Select
            showPreview()
        End With
    End Sub

    Private Sub ComboBoxFieldSeparator_TextChanged(sender As Object, e As EventArgs) Handles ComboBoxFieldSeparator.TextChanged
        FieldSeparatorChanged()
    End Sub

    ''' <summary>
    ''' Resets only the current page's values to their defaults, leaving every other page untouched.
    ''' Separators become "," and headers are turned on, except for task data, which defaults to no
    ''' header. Prefixes and suffixes are cleared. The recorded-data sequences use the joined-data
    ''' standard when that feature is on. Category and other keys return without change.
    ''' </summary>
    Private Sub setStandardValues()
        With optionValues
            Select Case m_selectedOptionsKey
                Case "16.117.0" ' alertlist export
                    .ExportSeparatorAlertList = ","
                    .ExportColumnHeaderAlertList = True
                    .ExportItemSequenceAlertList = (New CItemSequenceAlertListExport).DefaultSequenceString
                Case "16.116.0" ' linklist export
                    .ExportSeparatorLinkList = ","
                    .ExportColumnHeaderLinkList = True
                    .ExportItemSequenceLinkList = (New CItemSequenceLinkListExport).DefaultSequenceString
                    .ExportPrefixLinkList = ""
                    .ExportSuffixLinkList = ""
                Case "16.115.0" ' memory export
                    .ExportSeparatorMemory = ","
                    .ExportColumnHeaderMemory = True
                    If myAppSettings.hasFeatureJoinedData Then
                        .ExportItemSequenceMemory = (New CItemSequenceMemoryExport).Sequence_recordedDataStandard
                    Else
                        .ExportItemSequenceMemory = (New CItemSequenceMemoryExport).DefaultSequenceString
                    End If
                    .ExportPrefixMemory = ""
                    .ExportSuffixMemory = ""
                Case "16.113.0"   ' alertlist display
                    .DisplayItemSequenceAlertList = (New CItemSequenceAlertListDisplay).DefaultSequenceString

                Case "16.112.0"   ' linklist display
                    .DisplayItemSequenceLinkList = (New CItemSequenceLinkListDisplay).DefaultSequenceString

                Case "16.111.0"   ' memory display
                    If myAppSettings.hasFeatureJoinedData Then
                        .DisplayItemSequenceMemory = (New CItemSequenceMemoryDisplay).Sequence_recordedDataStandard
                    Else
                        .DisplayItemSequenceMemory = (New CItemSequenceMemoryDisplay).DefaultSequenceString
                    End If
                Case "16.119.0"   ' Taskdata
                    .ExportSeparatorTaskData = ","
                    .ExportColumnHeaderTaskData = False
                    .ExportPrefixTaskData = ""
                    .ExportSuffixTaskData = ""
                Case Else
                    Exit Sub
            End Select
        End With
    End Sub

    ''' <summary>
    ''' After the reset, the controls are refilled from optionValues with bUpdating False, so their
    ''' change events write the same values back. The preview is then rebuilt.
    ''' </summary>
    Private Sub ButtonSetStandardExport_Click(sender As Object, e As EventArgs) Handles ButtonSetStandardExport.Click
        setStandardValues()
        valuesToControls_listOptions()
        showPreview()
    End Sub

    ''' <summary>
    ''' Same path as the export button. setStandardValues chooses what to reset from the current
    ''' key, not from which button was pressed.
    ''' </summary>
    Private Sub ButtonSetStandardDisplay_Click(sender As Object, e As EventArgs) Handles ButtonSetStandardDisplay.Click
        setStandardValues()
        valuesToControls_listOptions()
        showPreview()
    End Sub

    ''' <summary>
    ''' Rebuilds ListViewPreview for the current display key. Column headers are taken from the live
    ''' list forms, so the preview uses their current captions. Column Names are the sequence keys,
    ''' and lv_reorderColumns arranges the columns in the stored sequence order before sample rows
    ''' are added. Layout is suspended and updates are batched around the rebuild.
    ''' </summary>
    Private Sub updatePreviewDisplay()
        With optionValues
            Dim strEid1 As String = (New CTagNumber(exampleEid1)).strTagNumber(CType(.EidDisplayFormat, CAppSettings.enumEidFormats))
            Dim strEid2 As String = (New CTagNumber(exampleEid2)).strTagNumber(CType(.EidDisplayFormat, CAppSettings.enumEidFormats))
            Dim strEid3 As String = (New CTagNumber(exampleEid3)).strTagNumber(CType(.EidDisplayFormat, CAppSettings.enumEidFormats))

            With ListViewPreview
                .SuspendLayout()        ' wegen Drawing Fehler
                .BeginUpdate()

                .Items.Clear()
                .Columns.Clear()

                Select Case m_selectedOptionsKey
                    Case "16.113.0"
                        With ListViewPreview
                            .Columns.Add("SN", "", 30)
                            .Columns.Add("AN", myFormAlertList.ColumnHeaderAlertNumber.Text, 150)
                            .Columns.Add("AT", myFormAlertList.ColumnHeaderAlertText.Text, 150)
                        End With
                        ' Building the sequence object from the stored string yields the key order
                        ' that lv_reorderColumns applies to the preview columns.
                        Dim iSeq As CItemSequence = New CItemSequenceAlertListDisplay(optionValues.DisplayItemSequenceAlertList)
                        modListView.lv_reorderColumns(ListViewPreview, iSeq.getAllItemKeys())


                        addPreviewListItem("1", "1", getCaption("16.220.0"))
                        addPreviewListItem("2", "25", getCaption("16.221.0"))
                        addPreviewListItem("3", "26", getCaption("16.222.0"))

                    Case "16.112.0"
                        With ListViewPreview
                            .Columns.Add("SN", "", 30)
                            .Columns.Add("EID", myFormLinkList.ColumnHeaderLinkListEID.Text, 150)
                            .Columns.Add("VID", myFormLinkList.ColumnHeaderLinkListVID.Text, 150)
                            .Columns.Add("AN", myFormLinkList.ColumnHeaderLinkListAlert.Text, 150)

                        End With
                        Dim iSeq As CItemSequence = New CItemSequenceLinkListDisplay(optionValues.DisplayItemSequenceLinkList)
                        modListView.lv_reorderColumns(ListViewPreview, iSeq.getAllItemKeys())

                        addPreviewListItem("1", strEid1, "12345678", "0")
                        addPreviewListItem("2", strEid2, getCaption("16.223.0"), "11")
                        addPreviewListItem("3", strEid3, "", "0")

                    Case "16.111.0"

                        With ListViewPreview
                            .Columns.Add("SN", "", 30)
                            .Columns.Add("DATE", myFormMemory.ColumnHeaderDate.Text, 70)
                            .Columns.Add("TIME", myFormMemory.ColumnHeaderTime.Text, 60)
                            .Columns.Add("EID", myFormMemory.ColumnHeaderEID.Text, 160)
                            .Columns.Add("VID", myFormMemory.ColumnHeaderVID.Text, 100)
                            .Columns.Add("AT", myFormMemory.ColumnHeaderAlert.Text, 80)
                            .Columns.Add("TT", myFormMemory.ColumnHeaderTagType.Text, 60)
                            ' The joined-data columns are only added when the feature is on,
                            ' matching the longer sample rows below.
                            If myAppSettings.hasFeatureJoinedData Then
                                .Columns.Add("JDW", myFormMemory.ColumnHeaderJdWeight.Text, 60)
                                .Columns.Add("JDB", myFormMemory.ColumnHeaderJdBarcode.Text, 60)
                                .Columns.Add("JDBT", myFormMemory.ColumnHeaderJdBarcodeType.Text, 60)
                                .Columns.Add("JDT", myFormMemory.ColumnHeaderJdTemperature.Text, 60)
                            End If
                        End With

                        Dim iSeq As CItemSequence = New CItemSequenceMemoryDisplay(optionValues.DisplayItemSequenceMemory)
                        modListView.lv_reorderColumns(ListViewPreview, iSeq.getAllItemKeys())

                        Dim dateTime1 As New Date(2017, 3, 30, 12, 30, 59)
                        Dim dateTime2 As New Date(2017, 3, 30, 12, 34, 59)
                        Dim dateTime3 As New Date(2017, 3, 30, 14, 49, 59)

                        If myAppSettings.hasFeatureJoinedData Then
                            addPreviewListItem("1", dateTime1.ToShortDateString, dateTime1.ToLongTimeString, strEid1, "12345678", "", getCaption("6.140.2"), "240.5Kg", "", "", "T37.0C")
                            addPreviewListItem("2", dateTime2.ToShortDateString, dateTime2.ToLongTimeString, strEid2, getCaption("16.223.0"), getCaption("16.221.0"), getCaption("6.140.3"), "", "402221027183", "EAN-13")
                            addPreviewListItem("3", dateTime3.ToShortDateString, dateTime3.ToLongTimeString, strEid3, "", "", getCaption("6.140.3"))
                        Else
                            addPreviewListItem("1", dateTime1.ToShortDateString, dateTime1.ToLongTimeString, strEid1, "12345678", "", getCaption("6.140.2"))
                            addPreviewListItem("2", dateTime2.ToShortDateString, dateTime2.ToLongTimeString, strEid2, getCaption("16.223.0"), getCaption("16.221.0"), getCaption("6.140.3"))
                            addPreviewListItem("3", dateTime3.ToShortDateString, dateTime3.ToLongTimeString, strEid3, "", "", getCaption("6.140.3"))
                        End If
                End Select

                ' Columns are first fitted to their content, then the last column is adjusted
                ' separately.
                CGuiHelper.listViewAutoResizeColumns(ListViewPreview)
                CGuiHelper.listViewAutoResizeLastColumn(ListViewPreview)
                .EndUpdate()
                .ResumeLayout()
            End With
        End With
    End Sub

    ''' <summary>
    ''' The first text becomes the item text, and each further text becomes the next subitem. At
    ''' least one text is required. Fewer texts than columns leave the trailing cells empty: in
    ''' joined mode, seven texts against eleven columns leave the last four empty.
    ''' </summary>
    Private Sub addPreviewListItem(ParamArray text() As String)
        Dim li As New ListViewItem(text(0))
        For i As Integer = 1 To UBound(text)
            li.SubItems.Add(text(i))
        Next
        ListViewPreview.Items.Add(li)
    End Sub

    ''' <summary>
    ''' Any preview column whose Name is not all upper case is forced to width 0. Setting Width
    ''' raises this event again, so the Static flag makes the nested call return at once.
    ''' </summary>
    Private Sub ListViewPreview_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles ListViewPreview.ColumnWidthChanged
        Static columnWidthChanging As Boolean
        If columnWidthChanging Then Exit Sub
        Dim nonTranslatedColumn As ColumnHeader = ListViewPreview.Columns(e.ColumnIndex)
        If nonTranslatedColumn IsNot Nothing Then
            If nonTranslatedColumn.Name <> nonTranslatedColumn.Name.ToUpper Then
                columnWidthChanging = True
                nonTranslatedColumn.Width = 0
                columnWidthChanging = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels a user resize of the same kind of column and keeps its current width. Unlike the
    ''' handler above, there is no Nothing check here.
    ''' </summary>
    Private Sub ListViewPreview_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListViewPreview.ColumnWidthChanging
        Dim nonTranslatedColumn As ColumnHeader = ListViewPreview.Columns(e.ColumnIndex)
        If nonTranslatedColumn.Name <> nonTranslatedColumn.Name.ToUpper Then
            e.Cancel = True
            e.NewWidth = nonTranslatedColumn.Width
        End If
    End Sub

    ''' <summary>
    ''' While the translation tool is active and its window exists, reports the Name of the node
    ''' under the mouse to it, or clears the tracking when no node is hit.
    ''' </summary>
    Private Sub TreeView1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseMove
        If translationToolActive Then
            If myFormTranslationTool Is Nothing Then
            Else
                Dim treeNode As TreeNode = TreeView1.GetNodeAt(e.X, e.Y)
                If treeNode Is Nothing Then
                    myFormTranslationTool.trackClear()
                Else
                    myFormTranslationTool.trackKey(treeNode.Name)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' WinForms reads CreateParams when it creates the window handle, so the added class style
    ''' affects new handles only.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle + &H20000     ' CS_DROPSHADOW
            Return cp
        End Get
    End Property

    Private Sub ListViewDisplayFields_MouseMove(sender As Object, e As MouseEventArgs) Handles ListViewDisplayFields.MouseMove
        lv_handleMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by both field lists. It reports the Tag of the item under the mouse to the
    ''' translation tool, or clears the tracking when no item is hit.
    ''' </summary>
    Private Sub lv_handleMouseMove(sender As Object, e As MouseEventArgs)
        If translationToolActive Then
            If myFormTranslationTool Is Nothing Then
            Else
                Dim lv As ListView = CType(sender, ListView)
                Dim lvi As ListViewItem = lv.GetItemAt(e.X, e.Y)
                If lvi Is Nothing Then
                    myFormTranslationTool.trackClear()
                Else
                    myFormTranslationTool.trackKey(CStr(lvi.Tag))
                End If
            End If
        End If
    End Sub

    Private Sub ListViewExportFields_MouseMove(sender As Object, e As MouseEventArgs) Handles ListViewExportFields.MouseMove
        lv_handleMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Rebuilds all six sequence strings through their item-sequence classes and stores each
    ''' class's SequenceString. Runs after loading and after every getItemSequence, so the strings
    ''' in optionValues always come out of one of these classes.
    ''' </summary>
    Private Sub check_option_values_itemSequences()
        With optionValues
            ' ItemSequences immer nach Defautl checken!! (Z.B. enthält falschen Keys)
            ' besser: in optionValueFormMeinsetting kopieren, dann wird es erst bei OK übernommen
            Dim iSeq As CItemSequence = New CItemSequenceAlertListDisplay(.DisplayItemSequenceAlertList)
            .DisplayItemSequenceAlertList = iSeq.SequenceString
            iSeq = New CItemSequenceLinkListDisplay(.DisplayItemSequenceLinkList)
            .DisplayItemSequenceLinkList = iSeq.SequenceString
            iSeq = New CItemSequenceMemoryDisplay(.DisplayItemSequenceMemory)
            .DisplayItemSequenceMemory = iSeq.SequenceString

            iSeq = New CItemSequenceAlertListExport(.ExportItemSequenceAlertList)
            .ExportItemSequenceAlertList = iSeq.SequenceString
            iSeq = New CItemSequenceLinkListExport(.ExportItemSequenceLinkList)
            .ExportItemSequenceLinkList = iSeq.SequenceString
            iSeq = New CItemSequenceMemoryExport(.ExportItemSequenceMemory)
            .ExportItemSequenceMemory = iSeq.SequenceString

        End With
    End Sub

    Private Sub ButtonSearchUpdateNow_Click(sender As Object, e As EventArgs) Handles ButtonSearchUpdateNow.Click
        ' seit Version 6.03 wird mit gedrückter SHIFT-Taste Protokolinfos angezeigt (DebugInfos)
        searchForUpdates(My.Computer.Keyboard.ShiftKeyDown)
    End Sub

    ''' <summary>
    ''' Runs the update check with this form as owner. If an update was requested, the form hides,
    ''' broadcasts the request and closes; FormClosing then sends its own closed broadcast.
    ''' </summary>
    Private Sub searchForUpdates(showDebugInfos As Boolean)
        CSoftwareUpdate.doProgramUpdateCheck(Me, showDebugInfos)
        If CSoftwareUpdate.isProgramUpdateRequested Then
            Me.Hide()   ' verschwindet, ABER Haupt-Fenster ist beim Restart momentan sichtbar!!!
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_PROGRAM_UPDATE_REQUESTED)
            ' hier weiteres Schließen des Fensters bewirken?
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The prefix is only stored when the task-data page is current. There is no bUpdating check
    ''' here, but showPreview applies its own.
    ''' </summary>
    Private Sub TextBoxTaskDataPrefix_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTaskDataPrefix.TextChanged
        Select Case m_selectedOptionsKey
            Case "16.119.0"   ' Taskdata
                optionValues.ExportPrefixTaskData = TextBoxTaskDataPrefix.Text
        End Select
        showPreview()
    End Sub

    ''' <summary>
    ''' Suffix counterpart of the task-data prefix handler, storing only when the task-data page is
    ''' current.
    ''' </summary>
    Private Sub TextBoxTaskDataSuffix_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTaskDataSuffix.TextChanged
        Select Case m_selectedOptionsKey
            Case "16.119.0"   ' Taskdata
                optionValues.ExportSuffixTaskData = TextBoxTaskDataSuffix.Text
        End Select
        showPreview()
    End Sub

    ' Testfunktion
    Private Sub ButtonSaveImageList_Click(sender As Object, e As EventArgs) Handles ButtonSaveImageList.Click
        For i As Integer = 0 To ImageList16.Images.Count - 1
            ImageList16.Images(i).Save("d:\!\image-" & i & ".png", Imaging.ImageFormat.Png)
        Next
    End Sub

    ''' <summary>
    ''' The prefix box is shared by the link list and recorded-data export pages, so the key decides
    ''' which field receives the text, and any other key stores nothing. The bUpdating check skips
    ''' the copy while valuesToControls_listOptions sets the text during a page switch.
    ''' </summary>
    Private Sub TextBox_prefix_TextChanged(sender As Object, e As EventArgs) Handles TextBox_prefix.TextChanged
        If bUpdating Then Exit Sub

        Select Case m_selectedOptionsKey
            Case "16.116.0"   ' Linklist
                optionValues.ExportPrefixLinkList = TextBox_prefix.Text
            Case "16.115.0"   ' Memory
                optionValues.ExportPrefixMemory = TextBox_prefix.Text
        End Select
        showPreview()
    End Sub

    ''' <summary>
    ''' Suffix counterpart of TextBox_prefix_TextChanged, with the same key routing and bUpdating
    ''' check.
    ''' </summary>
    Private Sub TextBox_suffix_TextChanged(sender As Object, e As EventArgs) Handles TextBox_suffix.TextChanged
        If bUpdating Then Exit Sub

        Select Case m_selectedOptionsKey
            Case "16.116.0"   ' Linklist
                optionValues.ExportSuffixLinkList = TextBox_suffix.Text
            Case "16.115.0"   ' Memory
                optionValues.ExportSuffixMemory = TextBox_suffix.Text
        End Select
        showPreview()
    End Sub

    ''' <summary>
    ''' Selects the whole prefix when the box gains focus.
    ''' </summary>
    Private Sub TextBox_prefix_GotFocus(sender As Object, e As EventArgs) Handles TextBox_prefix.GotFocus
        TextBox_prefix.SelectAll()
    End Sub
End Class
