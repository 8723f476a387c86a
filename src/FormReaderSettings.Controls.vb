' Builds and refreshes the reader settings window. It creates one editor per available reader
' parameter, groups the editors into a flow panel per category, and lists in a side list box only
' the categories that have available parameters. A shared broadcaster delivers commands and
' connection or configuration notices. These are filtered by the id given to the constructor, and
' for most of them id 0 addresses every window. Load sets images, quick-menu keys and printer
' handlers, builds the category list, then pushes every parameter value into its control.
' initControls rebuilds the panels while bUpdating is held true, and availableControls collects
' the editors that update_controls_changed re-highlights.
Imports System.Text

Partial Public Class FormReaderSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by initControls with the created parameter editors plus the eleven quick-menu
    ''' controls, and emptied at the start of each rebuild so it never keeps editors that clearPanel
    ''' has already disposed.
    ''' </summary>
    Dim availableControls As New List(Of Control)
    Private backColor_readerSettings As Color = System.Drawing.SystemColors.Control
    Private foreColor_listBoxInactive = System.Drawing.SystemColors.GrayText
    ''' <summary>
    ''' Bound to the global broadcaster, so every broadcast reaches broadcaster_BroadcastReceived;
    ''' Form_Activated also sends through the same object.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = modGlobal.myBroadCaster


    ''' <summary>
    ''' The id is kept in m_id and used both to filter incoming broadcasts and to tag the
    ''' MSG_FORM_ACTIVATED notice this window sends.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        MyBase.New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        m_id = id

        setMyTags()

        '' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        modMouseMove.addTranslationMouseHandlers_toolStrip(ContextMenuUpdate)

    End Sub

    ''' <summary>
    ''' A message counts as addressed here when it carries this window's id or 0, the id used for
    ''' all windows. Both operands are plain comparisons, so the non-short-circuit Or has no side
    ''' effects.
    ''' </summary>
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        Return (iParameter = m_id Or iParameter = 0)
    End Function

    ''' <summary>
    ''' CMD_ACTIVATE needs an exact id match, while the other commands also accept 0. With m_id = 3,
    ''' a CMD_DISABLE_GUI carrying 0 disables Panel1, but a CMD_ACTIVATE carrying 0 is ignored.
    ''' Message ids not listed here fall through to the empty Case Else.
    ''' </summary>
    Private Sub broadcaster_BroadcastReceived(ByVal messageId As Selverix.CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                If iParameter = m_id Then handle_window_activated()
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If iParameter = m_id OrElse iParameter = 0 Then updateGUI()
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If isMsgForMe(iParameter) Then Panel1.Enabled = False
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If isMsgForMe(iParameter) Then Panel1.Enabled = True
            Case CBroadCaster.BroadcastMessageId.MSG_CONNECTION_MADE, CBroadCaster.BroadcastMessageId.MSG_CONNECTION_LOST
                If isMsgForMe(iParameter) Then handle_connectionChanged()
            Case CBroadCaster.BroadcastMessageId.MSG_READERSETTINGS_CONFIG_CHANGED
                If isMsgForMe(iParameter) Then handle_readerSettingsConfigChanged()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Announces this window's id to other listeners first, then moves keyboard focus to the
    ''' category list.
    ''' </summary>
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)
        ListBoxReaderSettings.Select()
    End Sub

    ''' <summary>
    ''' Linear scan over all parameters in which the first key match wins; an unknown key yields an
    ''' empty string instead of Nothing.
    ''' </summary>
    Private Function get_parameterCaptionFromKey(ByVal key As String) As String
        For Each p As CParameter In modGlobal.myReaderSettings.Items
            If p.Key = key Then
                Return modStrings._SID(p.captionID)
            End If
        Next

        Return ""

    End Function


    ''' <summary>
    ''' Returns Nothing and adds nothing to the panel when the key is unknown or the reader lacks
    ''' the parameter. Callers that keep the result, such as controlOutputFormat, must therefore
    ''' allow Nothing. The editor joins the panel before its properties are set, and
    ''' updateControlValue loads the parameter's current value into it.
    ''' </summary>
    Private Function add_ucParComboBox2(ByVal key As String, ByVal panel As Panel) As ucParComboBox2
        Dim uc As ucParComboBox2
        Dim p As CParameter

        p = modGlobal.myReaderSettings.FindParameterFromKey(key)
        If p Is Nothing Then Return Nothing

        If Not p.Available Then
            'Do not add control, because the parameter is not available in this reader
            Return Nothing
        End If

        uc = New ucParComboBox2(key, p.captionKey)
        uc.DataSource = p.ListItems
        panel.Controls.Add(uc)
        uc.HighLight = False
        uc.IsNum = p.IsNum
        uc.Margin = New System.Windows.Forms.Padding(3, 3, 3, 3)
        uc.updateControlValue()
        availableControls.Add(uc)
        ' The same "k"+captionKey tag goes on the editor and its group box, so the shared mouse
        ' handler resolves the same key whichever of the two the pointer is over.
        uc.Tag = "k" & p.captionKey
        uc.GroupBox1.Tag = uc.Tag

        ' This is an exact type test, so a class derived from CParText would not get the text
        ' length limit.
        If p.GetType Is GetType(CParText) Then
            uc.Maxlen = CType(p, CParText).MaxLen
            uc.IsText = True
        End If

        modMouseMove.addControlHandler(uc)
        Return uc
    End Function


    ''' <summary>
    ''' Only tags designer-made controls and hooks the mouse handler. It neither creates controls
    ''' nor adds them to availableControls, and it does nothing for unknown or unavailable
    ''' parameters.
    ''' </summary>
    Private Sub register_ucComboText(ByVal uc As ucComboText, ByVal key As String)
        Dim p As CParameter

        p = modGlobal.myReaderSettings.FindParameterFromKey(key)
        If p Is Nothing Then Exit Sub

        If Not p.Available Then
            'Do not add handler, because the parameter is not available in this reader
            Exit Sub
        End If

        uc.Tag = "k" & p.captionKey
        uc.LabelCaption.Tag = uc.Tag
        modMouseMove.addControlHandler(uc)
    End Sub

    ''' <summary>
    ''' Only ucParComboBox2 children are disposed. Other children, such as GroupBoxBluetoothInfo,
    ''' are only detached, so initControls can add them back. The editors are collected before Clear
    ''' so that no disposal happens while Controls is being enumerated.
    ''' </summary>
    Private Sub clearPanel(ByVal p As Panel)
        Dim oldControls As New List(Of Control)
        For Each c As Control In p.Controls
            If TypeOf c Is ucParComboBox2 Then oldControls.Add(c)
        Next
        p.Controls.Clear()
        For Each c As Control In oldControls
            c.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Docks the panel to fill its page and empties it before the padding is applied.
    ''' </summary>
    Private Sub initPanel(ByVal p As Panel)
        p.Dock = DockStyle.Fill
        With p
            clearPanel(p)
            .Padding = New System.Windows.Forms.Padding(5, 10, 0, 0)
        End With
    End Sub

    ''' <summary>
    ''' The previous bUpdating value is saved and restored instead of forced to False, so a caller
    ''' that was already updating keeps its flag after the rebuild. The order of the add calls sets
    ''' the order of the editors in each flow panel.
    ''' </summary>
    Private Sub initControls()
        Dim bTemp As Boolean

        bTemp = bUpdating
        bUpdating = True

        availableControls.Clear()


        ' Reader Settings
        ' ---------------
        initPanel(FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("ReadMode", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("SingleReadTime", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("ContinuousReadTime", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("DoubleReads", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("TransponderTypes", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("WirelessSync", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("OnlineMode", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("SendCondition", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("NoneStorageMode", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("VibMotor", FlowLayoutPanelReaderSettings)
        add_ucParComboBox2("AudioVolume", FlowLayoutPanelReaderSettings)
        ' These references feed WithEvents fields, and they stay Nothing when the reader lacks the
        ' parameter.
        controlThermoChipEnable = add_ucParComboBox2("ThermoChipEnable", FlowLayoutPanelReaderSettings)
        controlThermoChipUnit = add_ucParComboBox2("ThermoChipUnit", FlowLayoutPanelReaderSettings)

        ' Display
        ' --------
        initPanel(FlowLayoutPanelDisplay)
        add_ucParComboBox2("SwitchOffTime", FlowLayoutPanelDisplay)
        add_ucParComboBox2("ShowTagTime", FlowLayoutPanelDisplay)
        add_ucParComboBox2("EidDisplayFormat", FlowLayoutPanelDisplay)
        add_ucParComboBox2("DisplayVidBig", FlowLayoutPanelDisplay)
        add_ucParComboBox2("NoAnimalTagWarning", FlowLayoutPanelDisplay)
        add_ucParComboBox2("TimeFormat", FlowLayoutPanelDisplay)
        add_ucParComboBox2("DateFormat", FlowLayoutPanelDisplay)
        add_ucParComboBox2("DisplayColors", FlowLayoutPanelDisplay)
        add_ucParComboBox2("DisplayCodePage", FlowLayoutPanelDisplay)
        add_ucParComboBox2("UserDeviceName", FlowLayoutPanelDisplay)
        add_ucParComboBox2("UserDeviceNameOptions", FlowLayoutPanelDisplay)

        ' Interface
        ' ---------
        initPanel(FlowLayoutPanelInterface)
        add_ucParComboBox2("RS232BaudRate", FlowLayoutPanelInterface)
        add_ucParComboBox2("EidDownloadFormat", FlowLayoutPanelInterface)

        ' Bluetooth
        ' ---------
        initPanel(FlowLayoutPanelBluetooth)
        ' The info group box is re-added right after clearPanel detached it, so it comes before
        ' the Bluetooth editors in the flow order.
        FlowLayoutPanelBluetooth.Controls.Add(GroupBoxBluetoothInfo)
        add_ucParComboBox2("BluetoothMode", FlowLayoutPanelBluetooth)
        controlBluetoothProfile = add_ucParComboBox2("BluetoothProfile", FlowLayoutPanelBluetooth)
        add_ucParComboBox2("BluetoothPasskey", FlowLayoutPanelBluetooth)
        add_ucParComboBox2("BluetoothPeerAddress", FlowLayoutPanelBluetooth)
        add_ucParComboBox2("BluetoothBaudrate", FlowLayoutPanelBluetooth)
        controlBtHidSuffix = add_ucParComboBox2("BtHidSuffix", FlowLayoutPanelBluetooth)

        ' Scale
        ' -----
        initPanel(FlowLayoutPanelScale)
        add_ucParComboBox2("ScaleType", FlowLayoutPanelScale)
        add_ucParComboBox2("ScaleInterface", FlowLayoutPanelScale)
        add_ucParComboBox2("ScaleBaudrate", FlowLayoutPanelScale)

        ' Printer
        ' ----------
        initPanel(FlowLayoutPanelPrinter)
        add_ucParComboBox2("PrinterType", FlowLayoutPanelPrinter)
        add_ucParComboBox2("PrinterInterface", FlowLayoutPanelPrinter)
        add_ucParComboBox2("PrinterBaudrate", FlowLayoutPanelPrinter)
        add_ucParComboBox2("PrinterBluetoothAddress", FlowLayoutPanelPrinter)

        ' Wlan
        ' ----
        initPanel(FlowLayoutPanelWlan)
        FlowLayoutPanelWlan.Controls.Add(GroupBoxWlanModuleInfo)
        add_ucParComboBox2("WlanMode", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanProtocol", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanAuthentication", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanSSID", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanPassphrase", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanDhcpMode", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanHostIp", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanHostPort", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanLocalIp", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanLocalPort", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanGateway", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanNetmask", FlowLayoutPanelWlan)
        add_ucParComboBox2("WlanBaudrate", FlowLayoutPanelWlan)


        ' Output Format
        ' ------------
        With FlowLayoutPanelOutputFormat
            ' Unlike the panels set up by initPanel, this one docks to the top instead of filling
            ' the page, but it gets the same clearing and padding.
            .Dock = DockStyle.Top
            clearPanel(FlowLayoutPanelOutputFormat)
            .Padding = New System.Windows.Forms.Padding(5, 10, 0, 0)
        End With
        controlOutputFormat = add_ucParComboBox2("OutputFormat", FlowLayoutPanelOutputFormat)
        controlThermoChipOutputFormat = add_ucParComboBox2("ThermoChipOutputFormat", FlowLayoutPanelOutputFormat)

        ' Join Data
        ' -------------
        initPanel(FlowLayoutPanelJoinData)
        add_ucParComboBox2("JoinDataBarcodeOptions", FlowLayoutPanelJoinData)

        ' Quick Menu
        ' ----------

        availableControls.Add(UcComboText1)
        ' The quick-menu controls come from the designer and are added whatever the reader
        ' supports. update_controls_changed passes over them because they are not ucParComboBox2.
        availableControls.Add(UcComboText2)
        availableControls.Add(UcComboText3)
        availableControls.Add(UcComboText4)
        availableControls.Add(UcComboText5)
        availableControls.Add(UcComboText6)
        availableControls.Add(UcComboText7)
        availableControls.Add(UcComboText8)
        availableControls.Add(UcComboText9)
        availableControls.Add(UcComboText10)
        availableControls.Add(UcComboText11)

        ' Each printer format combo box gets its item list from the named parameter's list.
        modUtl.initComboBoxWithListFromParameter(ComboBoxPrinterFormat_fontSize, "PrinterFontSize")
        modUtl.initComboBoxWithListFromParameter(ComboBoxPrinterFormat_tearOffLine, "PrinterTearOffLine")

        ' The separator, start character and tear-off options are shown only for the Apr500
        ' family; their tab page still exists for other readers.
        chkPrinterFormat_separator.Visible = myReaderVersion.IsApr500Family()
        chkPrinterFormat_startCharacter.Visible = myReaderVersion.IsApr500Family()
        chkPrinterFormat_tearOffLine.Visible = myReaderVersion.IsApr500Family()

        ' Restores the saved flag rather than clearing it.
        bUpdating = bTemp

    End Sub

    ''' <summary>
    ''' Only ucParComboBox2 entries are refreshed; any other control type in the list is skipped.
    ''' </summary>
    Private Sub update_controls_changed()


        For Each c As Control In availableControls
            If TypeOf (c) Is ucParComboBox2 Then
                CType(c, ucParComboBox2).UpdateHighLight()

            End If
        Next

    End Sub

    ''' <summary>
    ''' Gathers the WLAN module address and version, the show-all flag, the WLAN category visibility
    ''' and each WLAN parameter's availability, visibility and value into one text shown in a
    ''' message box.
    ''' </summary>
    Private Sub todo_wlanAvailableTest()
        Dim sb As New StringBuilder
        Dim c As CCategory
        sb.AppendLine("MACAdresse: " & myReaderSettings.WlanMAcAddress)
        sb.AppendLine("WLANVersion: " & myReaderSettings.WlanVersion)
        sb.AppendLine("ShowAll: " & myReaderSettings.ShowAllParametersInSettings)

        c = myReaderSettings.FindCategoryFromId(CCategory.RCAT.Wlan)
        sb.AppendLine("WLAN category: " & c.ShowInSettings)

        For Each p As CParameter In myReaderSettings.Items
            If p.Category = CCategory.RCAT.Wlan Then
                sb.AppendLine(p.Caption & ": " & p.Available & ", " & p.ShowInSettings & ", " & p.Value)
            End If
        Next
        MsgBox(sb.ToString)
    End Sub


    ''' <summary>
    ''' The list items are the TabPage objects themselves, shown through their Text property. A
    ''' category appears only when it has at least one available parameter. With init True,
    ''' Bluetooth and WLAN depend on that count alone; afterwards the module availability checks
    ''' must also pass.
    ''' </summary>
    Private Sub init_listBoxCategories(ByVal init As Boolean)

        ' The selection is kept before the list is cleared, so the same TabPage can be selected
        ' again if it is still listed.
        Dim oSavedSelection = Nothing
        With ListBoxReaderSettings
            oSavedSelection = .SelectedItem
            .BorderStyle = BorderStyle.Fixed3D
            .Items.Clear()


            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.ReaderSettings) > 0 Then .Items.Add(TabPageReaderSettings)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.Display) > 0 Then .Items.Add(TabPageDisplay)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.OutputFormat) > 0 Then .Items.Add(TabPageReaderSettingsOutputFormat)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.catInterface) > 0 Then .Items.Add(TabPageInterface)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.Bluetooth) > 0 Then
                If init Then
                    .Items.Add(TabPageBluetooth)
                ElseIf is_bluetooth_available() Then
                    .Items.Add(TabPageBluetooth)
                End If
            End If
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.Wlan) > 0 Then
                If init Then
                    .Items.Add(TabPageWlan)
                ElseIf is_wlan_available() Then
                    .Items.Add(TabPageWlan)
                End If
            End If
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.Scale) > 0 Then .Items.Add(TabPageScale)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.Printer) > 0 Then .Items.Add(TabPagePrinter)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.PrinterFormat) > 0 Then .Items.Add(TabPageReaderSettingsPrinterFormat)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.PrinterHeaders) > 0 Then .Items.Add(TabPageReaderSettingsPrinterHeaders)
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.Qmenu) > 0 Then
                ' The quick-menu panel is configured before its page is listed, so it is ready
                ' when the page is selected.
                configPanelQuickMenuConfig()
                .Items.Add(TabPageReaderQuickMenu)
            End If
            If myReaderSettings.countAvailableParametersInCategory(CCategory.RCAT.JoinData) > 0 Then .Items.Add(TabPageJoinData)

            .DisplayMember = "Text"
            .BackColor = backColor_readerSettings

            If Not oSavedSelection Is Nothing Then
                If .Items.Contains(oSavedSelection) Then .SelectedItem = oSavedSelection
            End If
            ' Falls back to the first category when the saved page is gone; an empty list keeps
            ' SelectedIndex at -1.
            If .SelectedIndex < 0 Then If .Items.Count > 0 Then .SelectedIndex = 0

        End With
    End Sub


    ''' <summary>
    ''' Captions and toolbar images are applied before any category or parameter setup.
    ''' </summary>
    Private Sub FormReaderSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setCaptions()

        CGuiHelper.initLayout_ToolStrip(ToolStripReaderSettings)

        ToolStripReaderSettings.ImageList = modGlobal.myImageList48
        ButtonFileMenu.Image = image_menuFile_48
        MenuItemLoad.Image = image_menuItemLoad_48
        MenuItemSave.Image = image_menuItemSave_48
        ButtonDownload.Image = image_buttonDownload_48
        ButtonUpload.Image = image_buttonUpload_48
        ButtonSnycReaderClock.Image = image_buttonSetClock_48

        With ButtonShowAllSettingsInTranslationMode
            ' The show-all button is only made visible here, when the translation tool is active;
            ' otherwise its designer visibility stays unchanged.
            If translationToolActive Then
                .Image = image_menuItemShowAllSettings_48
                .Visible = True
            End If
        End With

        With LabelTitle
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .TextImageRelation = TextImageRelation.TextBeforeImage
            .Image = image_readerSettings_48
        End With

        With PanelReaderSettings
            .BorderStyle = BorderStyle.None
            .BackColor = System.Drawing.SystemColors.Control
        End With

        ' Tab headers are hidden; the category list box holds the same TabPage objects.
        tabControl_hideTabs(TabControlReaderSettings)
        For Each p As TabPage In TabControlReaderSettings.TabPages
            p.BorderStyle = BorderStyle.FixedSingle
            p.Padding = New Padding(0)
            p.BackColor = backColor_readerSettings  'testweise
        Next

        ' The keys are zero-based while the control names start at 1, so UcComboText11 edits
        ' QMenu10.
        UcComboText1.Key = "QMenu0"
        UcComboText2.Key = "QMenu1"
        UcComboText3.Key = "QMenu2"
        UcComboText4.Key = "QMenu3"
        UcComboText5.Key = "QMenu4"
        UcComboText6.Key = "QMenu5"
        UcComboText7.Key = "QMenu6"
        UcComboText8.Key = "QMenu7"
        UcComboText9.Key = "QMenu8"
        UcComboText10.Key = "QMenu9"
        UcComboText11.Key = "QMenu10"

        ' True here lets the Bluetooth and WLAN pages be listed on parameter count alone.
        init_listBoxCategories(True)

        Dim myList As New List(Of ListItem)
        For iVal As Integer = 1 To 255
            myList.Add(New ListItem(String.Format("{0} ({1})", Chr(iVal), iVal), iVal))
        Next iVal

        setPrinterFormatControlHandlers(TabPageReaderSettingsPrinterFormat)
        setPrinterHeadersHandler()
        initQuickMenuControls()

        ' Controls are tied to their parameters before the loop, so each updateControl call has a
        ' target to write into.
        assignControlsToParameters()
        For Each p As CParameter In modGlobal.myReaderSettings.Items
            p.updateControl()
        Next

        rbPrinterTagnumerISO.Checked = True

        _show_preview_headers()


        ' sort out pages in inner tab control wich are not available


        modUtl.tabControl_hideTabs(TabControlOutputFormatSettings)
        ' These placeholder pages are disabled so nothing on them can be edited.
        TabPageNoSettings.Enabled = False
        TabPageSettingsNotAvailable.Enabled = False

        fillComboBoxCustomFormatInitialCharacter()
        fillComboBoxCustomFieldDelimiter()

        fillComboBoxIso24631StartCharacter()

        LabelBarcodeCustomConfig.BorderStyle = BorderStyle.None



    End Sub

    ''' <summary>
    ''' Set on every initControls run and Nothing when the parameter is unavailable. WithEvents
    ''' moves the event wiring to each newly created editor.
    ''' </summary>
    Private WithEvents controlOutputFormat As ucParComboBox2
    Private WithEvents controlBluetoothProfile As ucParComboBox2
    Private WithEvents controlThermoChipEnable As ucParComboBox2
    Private WithEvents controlThermoChipUnit As ucParComboBox2
    Private WithEvents controlThermoChipOutputFormat As ucParComboBox2

End Class
