' Moves reader settings between the connected device, this form's controls and settings files. A
' read from the device or a file loads values into myReaderSettings. initControls then rebuilds
' the controls, and a fixed series of *ValuesToControls helpers fills them. In the other
' direction, updateParameterValues and the *ControlsToValues helpers copy the user's edits back
' into the parameters before an upload or save. The transfer routines share myReaderSettings,
' availableControls, bSettingsAvailable and the status bar. Each one ends with
' transmission_start_stop_readersettings(False), which refreshes the enable states through
' updateGUI.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Drawing.Color
Imports System.Resources

Partial Public Class FormReaderSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives each control a fixed numeric Tag, and gives the form itself a FormID value. The
    ''' numbers are not unique per control: every UcComboText shares its number with its
    ''' LabelCaption. Some numbers are also out of sequence, such as chkPrinterFormat_space at 597
    ''' between 578 and 580. Check the existing numbers before adding a control.
    ''' </summary>
    Private Sub setMyTags()
        Tag = FormID.FID_READERSETTINGS

        LabelTitle.Tag = 1 ' label

        ButtonFileMenu.Tag = 10 ' button
        MenuItemLoad.Tag = 11 ' menu-item
        MenuItemSave.Tag = 12 ' menu-item
        ButtonDownload.Tag = 20 ' button
        ButtonUpload.Tag = 30 ' button
        ButtonSnycReaderClock.Tag = 40 ' button
        ButtonFirmwareUpdate.Tag = 41 ' button
        menuItemUpdateReader.Tag = 42 ' menu-item
        menuItemUpdateWlan.Tag = 43 ' menu-item
        menuItemUpdateBluetooth.Tag = 44 ' menu-item

        LabelDeviceSettingsNotAvailable.Tag = 50 ' label

        TabPageReaderSettings.Tag = 60 ' tab-page
        TabPageDisplay.Tag = 61 ' tab-page
        TabPagePrinter.Tag = 62 ' tab-page

        TabPageReaderSettingsPrinterFormat.Tag = 63 ' tab-page
        TabPageReaderSettingsPrinterHeaders.Tag = 64 ' tab-page
        TabPageBluetooth.Tag = 65 ' tab-page

        TabPageWlan.Tag = 66 ' tab-page
        TabPageScale.Tag = 67 ' tab-page
        TabPageInterface.Tag = 68 ' tab-page
        TabPageReaderQuickMenu.Tag = 69 ' tab-page
        TabPageReaderSettingsOutputFormat.Tag = 70 ' tab-page
        TabPageJoinData.Tag = 71 ' tab-page

        GroupBoxBluetoothInfo.Tag = 300 '  group-box

        GroupBoxPrinterHeaders.Tag = 530 ' group-box
        TextBoxPrinterHeader1.Tag = 531 ' text-box
        TextBoxPrinterHeader2.Tag = 532 ' text-box
        TextBoxPrinterHeader3.Tag = 533 ' text-box
        TextBoxPrinterHeader4.Tag = 534 ' text-box
        TextBoxPrinterHeader5.Tag = 535 ' text-box
        TextBoxPrinterHeader6.Tag = 536 ' text-box
        GroupBoxPrinterFooters.Tag = 537  ' group-box
        TextBoxPrinterFooter1.Tag = 538 ' text-box
        TextBoxPrinterFooter2.Tag = 539 ' text-box
        ButtonPrinterHeadersClearFields.Tag = 540 ' button
        GroupBoxPrinterPreviewHeaders.Tag = 541 ' group-box
        GroupBoxPrinterFontSize.Tag = 550 ' group-box
        ComboBoxPrinterFormat_fontSize.Tag = 551 ' combo-box
        GroupBoxPrintTagnumberFormat.Tag = 555 ' group-box
        rbPrinterTagnumerISO.Tag = 556 ' radio-button
        rbPrinterTagnumerHEX.Tag = 557 ' radio-button
        GroupBoxPrinterSelectData.Tag = 560 ' group-box
        chkPrinterFormat_tagCounter.Tag = 561 ' check-box
        chkPrinterFormat_countryCode.Tag = 562 ' check-box
        chkPrinterFormat_animalFlag.Tag = 563 ' check-box
        chkPrinterFormat_tagType.Tag = 564 ' check-box
        chkPrinterFormat_Time.Tag = 565 ' check-box
        chkPrinterFormat_date.Tag = 566 ' check-box
        ComboBoxPrinterFormat_ccFormat.Tag = 567 ' combo-box
        GroupBoxPrintOptions.Tag = 570 ' group-box
        chkPrinterFormat_indentation.Tag = 571 ' check-box
        TextBoxPrinterFormat_startCharacter.Tag = 572 ' combo-box
        LabelStartCharacter.Tag = 573 ' label
        TextBoxPrinterFormat_separatorCharacter.Tag = 574 ' combo-box
        LabelSeparatorBetweenFields.Tag = 575 ' label
        chkPrinterFormat_separator.Tag = 576 ' check-box
        chkPrinterFormat_startCharacter.Tag = 577 ' check-box
        chkPrinterFormat_tearOffLine.Tag = 578 ' check-box
        chkPrinterFormat_space.Tag = 597 ' check-box
        GroupBoxPrinterTearOffLine.Tag = 580 ' group-box
        ComboBoxPrinterFormat_tearOffLine.Tag = 581 ' combo-box
        chkPrinterFormat_autoTearOff.Tag = 583 ' check-box
        GroupBoxTagNumberExample.Tag = 585 ' group-box

        UcComboText1.Tag = 700 ' combo-text
        ' The caption label repeats its combo-text's number rather than taking its own, and the
        ' same holds for all eleven pairs below.
        UcComboText1.LabelCaption.Tag = 700 ' combo-text-label
        UcComboText2.Tag = 701 ' combo-text
        UcComboText2.LabelCaption.Tag = 701 ' combo-text-label
        UcComboText3.Tag = 702 ' combo-text
        UcComboText3.LabelCaption.Tag = 702 ' combo-text-label
        UcComboText4.Tag = 703 ' combo-text
        UcComboText4.LabelCaption.Tag = 703 ' combo-text-label
        UcComboText5.Tag = 704 ' combo-text
        UcComboText5.LabelCaption.Tag = 704 ' combo-text-label
        UcComboText6.Tag = 705 ' combo-text
        UcComboText6.LabelCaption.Tag = 705 ' combo-text-label
        UcComboText7.Tag = 706 ' combo-text
        UcComboText7.LabelCaption.Tag = 706 ' combo-text-label
        UcComboText8.Tag = 707 ' combo-text
        UcComboText8.LabelCaption.Tag = 707 ' combo-text-label
        UcComboText9.Tag = 708 ' combo-text
        UcComboText9.LabelCaption.Tag = 708 ' combo-text-label
        UcComboText10.Tag = 709 ' combo-text
        UcComboText10.LabelCaption.Tag = 709 ' combo-text-label
        UcComboText11.Tag = 710 ' combo-text
        UcComboText11.LabelCaption.Tag = 710 ' combo-text-label
        LabelHeadQuickMenu.Tag = 720 ' label
        LabelQuickMenuCustomCaption.Tag = 721 ' label
        GroupBoxWlanModuleInfo.Tag = 800 '  group-box
        GroupBoxCustomFormatExample.Tag = 900 '  group-box
        GroupBoxOutputFormatSettings.Tag = 910 '  group-box
        GroupBoxCustomFormatData.Tag = 920 '  group-box
        CheckBoxCustomFormatCommandPrompt.Tag = 921 '  checkbox
        GroupBoxCustomFormatInitialCharacter.Tag = 922 '  group-box
        ComboBoxCustomFormatInitialCharacter.Tag = 923 '  combobox
        GroupBoxCustomFormatTagType.Tag = 924 '  group-box
        rbCustomFormatTagTypeNone.Tag = 925 '  radio-button
        rbCustomFormatTagTypeAllflex.Tag = 926 '  radio-button
        rbCustomFormatTagTypeTiris.Tag = 927 '  radio-button
        CheckBoxCustomFormatAnimalFlag.Tag = 928 '  checkbox
        CheckBoxCustomFormatReservedField.Tag = 929 '  checkbox
        CheckBoxCustomFormatRetaggingCounter.Tag = 930 '  checkbox
        CheckBoxCustomFormatUserCode.Tag = 931 '  checkbox
        CheckBoxCustomFormatDataBlockFlag.Tag = 932 '  checkbox
        GroupBoxCustomFormatCountryCodeFormat.Tag = 933 '  group-box
        rbCustomFormatCountryCodeNone.Tag = 934 '  radio-button
        rbCustomFormatCountryCodeNumeric.Tag = 935 '  radio-button
        rbCustomFormatCountryCodeAlfaNumeric.Tag = 936 '  radio-button
        CheckBoxCustomFormatDate.Tag = 937 '  checkbox
        CheckBoxCustomFormatTime.Tag = 938 '  checkbox
        GroupBoxCustomFormatOptions.Tag = 940 '  group-box
        GroupBoxCustomFormatIdCode.Tag = 941 '  group-box
        rbCustomFormatICodeFormatted.Tag = 942 '  radio-button
        rbCustomFormatICodeUnformatted.Tag = 943 '  radio-button
        GroupBoxCustomFormatNumberFormat.Tag = 944 '  group-box
        rbCustomFormatNumberFormatDecimal.Tag = 945 '  radio-button
        rbCustomFormatNumberFormatHex.Tag = 946 '  radio-button
        CheckBoxCustomFormatLeadingZeros.Tag = 947 '  checkbox
        GroupBoxCustomFormatFieldDelimiter.Tag = 948 '  group-box
        ComboBoxCustomFormatFieldDelimiter.Tag = 949 '  combobox
        GroupBoxIso24631Start.Tag = 960 '  group-box
        ComboBoxIso24631Start.Tag = 961 '  group-box
        LabelNoSettings.Tag = 970 ' label
        LabelSettingNotAvailable.Tag = 971 ' label
        rbCustomFormatCountryCodeAlfaNumeric_2.Tag = 972 '  radio-button
    End Sub

    ''' <summary>
    ''' Walks the container tree and attaches printerFormatChanged_handler to leaf controls only. A
    ''' control that has children is descended into and is not hooked itself. AddHandler does not
    ''' check for an existing subscription, so calling this twice on the same container makes the
    ''' handler run twice per change.
    ''' </summary>
    Private Sub setPrinterFormatControlHandlers(ByVal controlContainer As Control)

        If (controlContainer.HasChildren) Then
            Dim ctrl As Control
            For Each ctrl In controlContainer.Controls
                If ctrl.HasChildren Then
                    setPrinterFormatControlHandlers(ctrl)
                Else
                    ' Select Case True takes the first TypeOf test that matches. Leaf types not
                    ' listed here, such as labels and buttons, get no handler. TextBox controls
                    ' fire on every keystroke, while combo boxes fire only when the selection
                    ' changes.
                    Select Case True
                        Case TypeOf ctrl Is System.Windows.Forms.CheckBox
                            AddHandler CType(ctrl, CheckBox).CheckedChanged, AddressOf printerFormatChanged_handler
                        Case TypeOf ctrl Is System.Windows.Forms.RadioButton
                            AddHandler CType(ctrl, RadioButton).CheckedChanged, AddressOf printerFormatChanged_handler
                        Case TypeOf ctrl Is System.Windows.Forms.ComboBox
                            AddHandler CType(ctrl, ComboBox).SelectedIndexChanged, AddressOf printerFormatChanged_handler
                        Case TypeOf ctrl Is System.Windows.Forms.TextBox
                            AddHandler CType(ctrl, TextBox).TextChanged, AddressOf printerFormatChanged_handler
                    End Select
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Recomputes enable states from the connection, the last read result and the reader version.
    ''' It runs after every transfer, by way of transmission_start_stop_readersettings(False).
    ''' </summary>
    Public Sub updateGUI()
        Dim c As Boolean
        Dim flags As CFlags

        c = myConnection.Connected()
        ButtonFileMenu.Enabled = c
        ButtonSnycReaderClock.Enabled = c
        ButtonDownload.Enabled = c
        ' Upload also needs bSettingsAvailable, which only a successful readAllSettingsFromReader
        ' sets to True. A connected reader whose settings were never read therefore still has
        ' Upload disabled.
        ButtonUpload.Enabled = c And bSettingsAvailable

        flags = New CFlags(myReaderSettings.getParameterValueFromKey("PrinterFormatFlags"))

        updateControls()

        ' The country-code format combo is usable only when two things hold: country-code printing
        ' is ticked, and the reader version reports support for alphanumeric printing. If either
        ' is false, it stays disabled.
        ComboBoxPrinterFormat_ccFormat.Enabled = chkPrinterFormat_countryCode.Checked And myReaderVersion.Supports_print_cc_alphanumeric()
        rbCustomFormatCountryCodeAlfaNumeric_2.Enabled = myReaderVersion.Supports_countryCode_alpha2()
    End Sub

    Private Sub selectTabPageReaderSettings(ByVal tPage As TabPage)
        CGuiHelper.selectTabPageInTabControl(tPage)
    End Sub

    Private Sub ListBoxReaderSettings_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxReaderSettings.GotFocus
        ListBoxReaderSettings.ForeColor = SystemColors.WindowText
    End Sub

    Private Sub ListBoxReaderSettings_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxReaderSettings.LostFocus
        ListBoxReaderSettings.ForeColor = foreColor_listBoxInactive
    End Sub

    Private Sub ListBoxReaderSettings_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ListBoxReaderSettings.MouseLeave
        ListBoxMouseLeave(ListBoxReaderSettings)
    End Sub
    Private Sub ListBoxReaderSettings_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxReaderSettings.MouseMove
        ListBoxMouseMove(ListBoxReaderSettings, e)
    End Sub

    ''' <summary>
    ''' Only TabPage items switch the page; any other item type is ignored. After the page is
    ''' selected, focus is given back to the list box, which brings back the active text colour set
    ''' in its GotFocus handler.
    ''' </summary>
    Private Sub ListBoxReaderSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxReaderSettings.SelectedIndexChanged

        If (TypeOf (ListBoxReaderSettings.SelectedItem) Is TabPage) Then
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            selectTabPageReaderSettings(ListBoxReaderSettings.SelectedItem)
            ListBoxReaderSettings.Select()
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Disables Panel1 and shows the progress bar while the clock command runs. The panel and the
    ''' GUI are restored before the result is checked, so they come back on both success and
    ''' failure.
    ''' </summary>
    Private Sub SnycReaderClock()
        transmission_start_stop_readersettings(True)
        Panel1.Enabled = False
        myStatusBar.show_Progressbar(True)
        myStatusBar.setText_Status(_SID(SID.STATUS_setting_reader_clock))

        Dim n As Integer
        n = cmd_set_apr_clock()

        Panel1.Enabled = True
        myStatusBar.hide_Progressbar()
        transmission_start_stop_readersettings(False)

        ' A negative return from cmd_set_apr_clock counts as failure and is passed on as the error
        ' code. Zero or any positive value is treated as success.
        If (n < 0) Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_set_reader_clock, CInt(n))
        Else
            My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
            myStatusBar.setText_Status(_SID(SID.INFO_reader_clock_synchronized_successfully))
        End If
    End Sub
    Private Sub ButtonSnycReaderClock_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSnycReaderClock.Click
        SnycReaderClock()
    End Sub

    ''' <summary>
    ''' Only the stop call (False) does anything: it refreshes the GUI. The start call is a no-op,
    ''' although callers still make it.
    ''' </summary>
    Private Sub transmission_start_stop_readersettings(ByVal [start] As Boolean)
        If False = [start] Then
            updateGUI()
        End If
    End Sub

    ''' <summary>
    ''' Shows the sender's InfoText for 20000 ms, offset 25,20 from the sender. Hiding deactivates
    ''' the whole shared ToolTipShowInfo component rather than a single tip, which is why Active is
    ''' set back to True before each show. Setting the local variable to Nothing clears only this
    ''' reference.
    ''' </summary>
    Private Sub handle_ShowInfo(ByVal sender As ucParComboBox2, ByVal show As Boolean)

        Dim tooltip As System.Windows.Forms.ToolTip = ToolTipShowInfo

        If (show) Then
            tooltip.Active = True
            tooltip.Show(sender.InfoText, sender, 25, 20, 20000)
        Else
            tooltip.Active = False
        End If

        tooltip = Nothing
    End Sub

    ''' <summary>
    ''' Turns the toolbar and the tab control on or off together, so no second transfer can start
    ''' while one is running.
    ''' </summary>
    Private Sub enableMe(ByVal enable As Boolean)
        ToolStripReaderSettings.Enabled = enable
        TabControlReaderSettings.Enabled = enable
    End Sub

    Private Sub markParametersChanged()
    End Sub
    ''' <summary>
    ''' Copies values from controls into parameters, the reverse of comboValuesToControls. This must
    ''' run before setChangedReaderSettings or saveToFile, or those would use stale values. Controls
    ''' in availableControls of any other type are skipped. The output-format controls are handled
    ''' separately at the end.
    ''' </summary>
    Private Sub updateParameterValues()
        Dim ctrl As Control
        For Each ctrl In availableControls
            Select Case True
                Case TypeOf ctrl Is ucParComboBox2
                    CType(ctrl, ucParComboBox2).updateParameterValue()
                Case TypeOf ctrl Is ucComboText
                    CType(ctrl, ucComboText).updateParameterValue()
                Case Else
                    'format of ctrl is unknown, do nothing
            End Select
        Next
        outputFormatControlsToValues()
    End Sub
    ''' <summary>
    ''' Sends only the changed settings. The order matters: it disables the UI, pulls control values
    ''' into the parameters, and then transmits. After sending it reads the switch-off time and
    ''' shows the result in the status bar. It then refreshes the GUI and the changed markers, and
    ''' re-enables the form. The error box comes last, so it appears over a usable form.
    ''' </summary>
    Private Sub uploadChangedSettingsToReader()
        enableMe(False)
        transmission_start_stop_readersettings(True)

        myStatusBar.show_Progressbar(True)
        myForm1.txRx_show_start(_SID(SID.STATUS_writing_configuration_to_device))

        markParametersChanged()
        updateParameterValues()
        Dim bResult As Boolean = myReaderSettings.setChangedReaderSettings(True)

        get_reader_switch_off_time()

        myStatusBar.setText_Status(If(bResult, SID.INFO_device_configuration_updated_successfully, SID.ERROR_failed_to_set_device_configuration))
        myStatusBar.hide_Progressbar()

        transmission_start_stop_readersettings(False)
        update_controls_changed()
        enableMe(True)

        If Not bResult Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_set_device_configuration, 0)
        End If

    End Sub

    ''' <summary>
    ''' Sends every setting through setAllReaderSettings. Unlike uploadChangedSettingsToReader, it
    ''' does not call updateParameterValues first. It therefore sends whatever values the parameters
    ''' hold at that moment.
    ''' </summary>
    Private Sub uploadAllSettingsToReader()
        enableMe(False)
        transmission_start_stop_readersettings(True)

        myStatusBar.show_Progressbar(True)
        myForm1.txRx_show_start(_SID(SID.STATUS_writing_configuration_to_device))

        Dim bResult As Boolean = myReaderSettings.setAllReaderSettings(True)
        myStatusBar.setText_Status(If(bResult, SID.INFO_device_configuration_updated_successfully, SID.ERROR_failed_to_set_device_configuration))
        myStatusBar.hide_Progressbar()

        transmission_start_stop_readersettings(False)
        enableMe(True)

        If Not bResult Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_set_device_configuration, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns whether the device read succeeded; readSettingsFromReader stores this in
    ''' bSettingsAvailable. If the request throws, its message is shown and bResult stays False, so
    ''' a second, generic error box follows at the end. The controls are rebuilt and filled even
    ''' after a failure, so they show whatever myReaderSettings holds.
    ''' </summary>
    Private Function readAllSettingsFromReader() As Boolean

        ToolStripReaderSettings.Enabled = False
        TabControlReaderSettings.Enabled = False

        transmission_start_stop_readersettings(True)

        myStatusBar.show_Progressbar(True)

        Dim bResult As Boolean = False
        Try
            bResult = myReaderSettings.requestAllReaderSettings(True)
        Catch ex As Exception
            CGuiHelper.MsgBoxError(ex.Message, 0)
        End Try

        ' initControls must run first, because the fill steps below write into the controls it
        ' prepares. Combo and text values come last, after the printer and output-format helpers.
        initControls()

        myReaderSettings.ItemsToControls(myFormReaderSettings.TabControlReaderSettings)
        printerFormatValuesToControls()
        printerHeaderValuesToControls()

        printerShowExampleLine()
        showOutputFormatSettings()

        comboValuesToControls()
        textValuesToControls()

        myStatusBar.setText_Status(If(bResult, SID.INFO_device_configuration_read_successfully, SID.ERROR_failed_to_read_device_configuration))
        myStatusBar.hide_Progressbar()

        transmission_start_stop_readersettings(False)

        ToolStripReaderSettings.Enabled = True
        TabControlReaderSettings.Enabled = True

        showButtonFirmwareUpdate()

        If Not bResult Then
            CGuiHelper.MsgBoxError(SID.ERROR_failed_to_read_device_configuration, 0)
        End If

        Return bResult
    End Function
    ''' <summary>
    ''' Each update menu item is enabled only when countUpdateFiles reports at least one file of its
    ''' kind, and the button is enabled when the total is above zero. For example, counts of 0, 2
    ''' and 0 enable only the Bluetooth item and the button.
    ''' </summary>
    Private Sub showButtonFirmwareUpdate()
        Dim rFileCount As Integer = 0
        Dim bFileCount As Integer = 0
        Dim wFileCount As Integer = 0

        CUpdateFile.countUpdateFiles(rFileCount, bFileCount, wFileCount)

        menuItemUpdateReader.Enabled = rFileCount > 0
        menuItemUpdateBluetooth.Enabled = bFileCount > 0
        menuItemUpdateWlan.Enabled = wFileCount > 0

        ButtonFirmwareUpdate.Enabled = (rFileCount + bFileCount + wFileCount) > 0
    End Sub

    ''' <summary>
    ''' Copies parameter values into the two known combo control types in availableControls and
    ''' skips all other types.
    ''' </summary>
    Private Sub comboValuesToControls()
        Dim ctrl As Control
        For Each ctrl In availableControls
            Select Case True
                Case TypeOf ctrl Is ucParComboBox2
                    CType(ctrl, ucParComboBox2).updateControlValue()
                Case TypeOf ctrl Is ucComboText
                    CType(ctrl, ucComboText).updateControlValue()
                Case Else
                    'format of ctrl is unknown, do nothing
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Shows module version and address details from myReaderSettings. updateParameterValues never
    ''' writes these back.
    ''' </summary>
    Private Sub textValuesToControls()
        TextBoxWlanModuleVersion.Text = myReaderSettings.WlanVersion
        TextBoxWlanMacAddress.Text = myReaderSettings.WlanMAcAddress
        TextBoxBluetoothVersion.Text = myReaderSettings.BluetoothVersion
        TextBoxBluetoothAddress.Text = myReaderSettings.BluetoothAddress
    End Sub


    ''' <summary>
    ''' Looks only at the direct children of PanelQuickMenuConfig. A ucComboText nested inside
    ''' another container on that panel is not initialised.
    ''' </summary>
    Public Sub initQuickMenuControls()
        Dim ctrl As Control
        For Each ctrl In PanelQuickMenuConfig.Controls
            If TypeOf ctrl Is ucComboText Then
                initQuickMenuComboText(CType(ctrl, ucComboText))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uploads in two steps. XEQMENU must answer with exactly OK_emptyAnswer; any other result
    ''' aborts before the binary settings are sent.
    ''' </summary>
    Private Function _quickMenu_upload() As Boolean


        'first tell the reader, that we want to change the quick menu settings
        If sendCommand("XEQMENU") <> enumCommandResult.OK_emptyAnswer Then
            Return False
        End If

        'now upload the settings in binary format
        If myReaderSettings.sendQmenuSettings(True) = False Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Saves the panel's enable state and the progress bar's visibility, and puts both back
    ''' afterwards. This lets it run from a caller that has already disabled either one without
    ''' re-enabling them by mistake.
    ''' </summary>
    Private Function QuickMenu_upload() As enumCommandResult
        Dim bControlEnable As Boolean = set_control_enable(PanelGetSetQuickMenu, False)
        Dim bProgressbarVisible As Boolean = myStatusBar.ProgressbarVisible

        myForm1.txRx_show_start(_SID(SID.STATUS_writing_configuration_to_device))
        ' Gives 1 on success and -1 on failure. Under Option Strict Off these integers are
        ' converted implicitly to the enumCommandResult return type.
        Dim iResult As Integer = If(_quickMenu_upload(), 1, -1)
        Dim eSid As SID = SID.INFO_device_configuration_updated_successfully

        If iResult < 0 Then eSid = SID.ERROR_failed_to_set_device_configuration
        myStatusBar.setText_Status(eSid)
        set_control_enable(PanelGetSetQuickMenu, bControlEnable)
        myStatusBar.ProgressbarVisible = bProgressbarVisible

        Return iResult
    End Function
    Private Sub LabelTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.Click
        CXMenu.ShowAtMousePos(m_id, Me)
    End Sub
    Private Sub LabelTitle_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseEnter
        ' The cursor is set on the owning ToolStrip because a ToolStripLabel has no Cursor
        ' property of its own.
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub
    Private Sub LabelTitle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelTitle.MouseLeave
        CType(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub
    Private Sub ButtonGetConfigQuickMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGetConfigQuickMenu.Click
    End Sub

    Private Sub ButtonSetConfigQuickMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSetConfigQuickMenu.Click
        QuickMenu_upload()
    End Sub
    ''' <summary>
    ''' Does nothing when the reader is disconnected or while a firmware update form exists. The
    ''' label's original text is saved and put back after the read, and only then are the
    ''' settings-view checks run. bSettingsAvailable is updated here, and updateGUI uses it to
    ''' enable Upload.
    ''' </summary>
    Private Sub readSettingsFromReader()
        If Not myConnection.Connected Then
            Exit Sub
        End If

        If myFormFirmwareUpdate IsNot Nothing Then
            Exit Sub
        End If

        Dim sInfoTxt As String = LabelDeviceSettingsNotAvailable.Text
        hide_settings_view(getCaption("6.51.0"))
        bSettingsAvailable = readAllSettingsFromReader()
        LabelDeviceSettingsNotAvailable.Text = sInfoTxt
        check_settings_view()
        enable_settings_view()
    End Sub

    Private Sub ButtonDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDownload.Click
        readSettingsFromReader()
    End Sub

    Private Sub MenuItemLoad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemLoad.Click
        ReaderSettingsLoad()
    End Sub
    Private Sub MenuItemSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItemSave.Click
        ReaderSettingsSave()
    End Sub

#Region "save_load_settings"

    ''' <summary>
    ''' The example line is redrawn here because LoadFromFile does not do it.
    ''' </summary>
    Private Sub ReaderSettingsLoad()
        LoadFromFile()
        printerShowExampleLine()
    End Sub
    Private Sub ReaderSettingsSave()
        SaveToFile()
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves everything unchanged. On OK, the chosen folder is stored as the
    ''' configuration path before the file is loaded. The controls are then rebuilt and filled the
    ''' same way as after a device read, but the module text boxes keep their previous contents.
    ''' </summary>
    Private Sub LoadFromFile()
        Dim oFileDialog As OpenFileDialog = New OpenFileDialog

        oFileDialog.Filter = getFileFilter_reader_settings()
        oFileDialog.Title = _SID(SID.DIALOG_TITLE_load_readers_settings)
        oFileDialog.InitialDirectory = myPath.Path_configuration

        If (oFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' The folder of the file chosen by the user becomes the new configuration path.
            myPath.Path_configuration = Path.GetDirectoryName(oFileDialog.FileName)

            myReaderSettings.loadFromFile(oFileDialog.FileName)

            initControls()

            myReaderSettings.ItemsToControls(myFormReaderSettings.TabControlReaderSettings)
            printerFormatValuesToControls()
            printerHeaderValuesToControls()
            showOutputFormatSettings()
            comboValuesToControls()
        End If
    End Sub
    ''' <summary>
    ''' Suggests a file name built from the reader version and a default extension. Control edits
    ''' are pulled into the parameters before writing, so the file matches the form. Any exception
    ''' from that step or from the write is shown in a critical message box, and the configuration
    ''' path has already changed by then.
    ''' </summary>
    Private Sub SaveToFile()
        Dim oFileDialog As SaveFileDialog = New SaveFileDialog

        oFileDialog.Filter = getFileFilter_reader_settings()
        oFileDialog.Title = _SID(SID.DIALOG_TITLE_save_readers_settings)
        oFileDialog.DefaultExt = "alSettings"
        oFileDialog.InitialDirectory = myPath.Path_configuration
        oFileDialog.FileName = myPath.getNewFileName_readerSettings(myReaderVersion)

        If (oFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            myPath.Path_configuration = Path.GetDirectoryName(oFileDialog.FileName)

            Try
                updateParameterValues()
                myReaderSettings.saveToFile(oFileDialog.FileName)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
    End Sub
#End Region

#Region "bind input controls to input component attributes"
    'This part is to identify the combo-boxes with their attributes defined in the 
    'INI file for each individual imput component.

    Private Sub assignControlsToParameters()
        Dim ctrl As Control
        ' Links each parameter to the control whose Key matches, in both directions: par.Control
        ' is set, and so is the control's Parameter. The cast is safe in practice because the
        ' search returns only IParameterControl instances. A parameter with no matching control
        ' keeps whatever Control it had before.
        For Each par As CParameter In myReaderSettings.Items
            ctrl = searchControlFromKey(par.Key)
            If (ctrl IsNot Nothing) Then
                par.Control = ctrl
                CType(par.Control, IParameterControl).Parameter = par
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Searches depth-first in Controls order. A control is checked before its children, and the
    ''' first match wins, so a duplicated key binds to the earliest control. Returns Nothing when no
    ''' control in the subtree has the key.
    ''' </summary>
    Private Function searchControlFromKeyInContainer(ByVal container As Control, ByVal key As String) As Control
        'Searching the control, that has the requested key
        Dim ctrl As Control
        For Each ctrl In container.Controls
            ' IsAssignableFrom on the runtime type tests whether the control implements
            ' IParameterControl.
            If GetType(modTodo.IParameterControl).IsAssignableFrom(ctrl.GetType) Then
                If (CType(ctrl, modTodo.IParameterControl).Key = key) Then
                    Return ctrl
                End If
            End If

            If (ctrl.HasChildren) Then
                Dim childResult As Control = searchControlFromKeyInContainer(ctrl, key)
                If (childResult IsNot Nothing) Then
                    Return childResult
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Searches only inside the tab pages, in page order. A control placed outside every page is
    ''' never found, and the result is Nothing.
    ''' </summary>
    Private Function searchControlFromKey(ByVal key As String) As Control
        Dim result As Control = Nothing

        'Searching the control, that has the requested key
        Dim tp As TabPage
        For Each tp In myFormReaderSettings.TabControlReaderSettings.TabPages
            result = searchControlFromKeyInContainer(tp, key)
            If (result IsNot Nothing) Then
                Return result
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Exits quietly, leaving the parameter's old value, when the key is unknown or SelectedValue
    ''' is not numeric. Otherwise the selected value is stored as its string form.
    ''' </summary>
    Private Sub setParameterFromComboBoxValue(ByVal cb As ComboBox, ByVal paramterKey As String)
        Dim p As CParameter

        p = myReaderSettings.FindParameterFromKey(paramterKey)
        If (p Is Nothing) Then
            Exit Sub
        End If

        If Not IsNumeric(cb.SelectedValue) Then
            Exit Sub
        End If

        p.Value = CStr(cb.SelectedValue.ToString())

    End Sub

    ''' <summary>
    ''' Stores the character code of the text's first character. Asc reads only the first character,
    ''' so "," gives "44" and ",;" also gives "44". Empty text stores "0".
    ''' </summary>
    Private Sub setParameterFromTextBoxChrValue(ByVal tb As TextBox, ByVal paramterKey As String)
        Dim ch As Integer = 0
        Dim p As CParameter = myReaderSettings.FindParameterFromKey(paramterKey)

        If p Is Nothing Then
            Exit Sub
        End If


        If tb.TextLength > 0 Then
            ch = Asc(tb.Text.Substring(0))
        End If

        p.Value = CStr(ch)
    End Sub

    ''' <summary>
    ''' An empty value selects 0. A value that is not numeric makes CInt throw, and the exception is
    ''' not caught here.
    ''' </summary>
    Private Sub setComboBoxFromParameterValue(ByVal cb As ComboBox, ByVal paramterKey As String)
        Dim p As CParameter = myReaderSettings.FindParameterFromKey(paramterKey)
        If (p Is Nothing) Then
            Exit Sub
        End If

        Dim iValue As Integer = 0
        If p.Value.Length > 0 Then
            iValue = CInt(p.Value)
        End If

        cb.SelectedValue = iValue
    End Sub

    ''' <summary>
    ''' This is the reverse of setParameterFromTextBoxChrValue. An empty or "0" value puts Chr(0)
    ''' into the box, not empty text. Reading that back gives TextLength 1 and Asc 0, so "0"
    ''' survives the round trip.
    ''' </summary>
    Private Sub setTextBoxChrFromParameterValue(ByVal tb As TextBox, ByVal paramterKey As String)
        Dim p As CParameter = myReaderSettings.FindParameterFromKey(paramterKey)
        If (p Is Nothing) Then
            Exit Sub
        End If

        Dim iValue As Integer = 0
        If p.Value.Length > 0 Then
            iValue = CInt(p.Value)
        End If

        tb.Text = Chr(iValue)
    End Sub

    ''' <summary>
    ''' Returns 0 when the parameter is missing, empty or not numeric. For example, "4613" gives
    ''' &amp;H1205, which sets bits &amp;H1, &amp;H4, &amp;H200 and &amp;H1000: tag counter, country
    ''' code, auto tear-off and tear-off line. A negative value or one too large for CUInt throws on
    ''' conversion.
    ''' </summary>
    Private Function getPrinterformatFlags() As CFlags
        Dim flags As CFlags = New CFlags(&H0)

        Dim p As CParameter = myReaderSettings.FindParameterFromKey("PrinterFormatFlags")
        If (p Is Nothing) Then
            Return flags
        End If

        If (p.Value.Length > 0) AndAlso (IsNumeric(p.Value)) Then
            flags.Value = CUInt(p.Value)
        End If

        Return flags

    End Function

    ''' <summary>
    ''' Starts from the stored flags rather than zero, so bits that none of these calls names keep
    ''' their stored value. Each listed mask is given the state of its control. The masks are not in
    ''' control order: &amp;H80 is space, &amp;H400 is separator and &amp;H800 is start character.
    ''' </summary>
    Private Sub printerFormatControlsToValues()
        Dim p As CParameter = myReaderSettings.FindParameterFromKey("PrinterFormatFlags")
        If (p IsNot Nothing) Then
            Dim iFlags As CFlags = getPrinterformatFlags()
            iFlags.setClrBitMask(&H1, chkPrinterFormat_tagCounter.Checked)
            ' There is no ISO bit: &H2 is passed True only when HEX is checked, so ISO corresponds
            ' to the HEX value being False.
            iFlags.setClrBitMask(&H2, rbPrinterTagnumerHEX.Checked)
            iFlags.setClrBitMask(&H4, chkPrinterFormat_countryCode.Checked)
            iFlags.setClrBitMask(&H8, chkPrinterFormat_animalFlag.Checked)
            iFlags.setClrBitMask(&H10, chkPrinterFormat_tagType.Checked)
            iFlags.setClrBitMask(&H20, chkPrinterFormat_Time.Checked)
            iFlags.setClrBitMask(&H40, chkPrinterFormat_date.Checked)
            iFlags.setClrBitMask(&H800, chkPrinterFormat_startCharacter.Checked)
            iFlags.setClrBitMask(&H400, chkPrinterFormat_separator.Checked)
            iFlags.setClrBitMask(&H80, chkPrinterFormat_space.Checked)
            iFlags.setClrBitMask(&H100, chkPrinterFormat_indentation.Checked)
            iFlags.setClrBitMask(&H200, chkPrinterFormat_autoTearOff.Checked)
            iFlags.setClrBitMask(&H1000, chkPrinterFormat_tearOffLine.Checked)
            ' Bit &H10000 is passed True only for combo index 1. Index 0, or no selection (-1),
            ' passes False.
            iFlags.setClrBitMask(&H10000, ComboBoxPrinterFormat_ccFormat.SelectedIndex = 1)
            p.Value = CStr(iFlags.Value)
        End If

        ' These four settings are written even when PrinterFormatFlags is missing, because each
        ' helper looks up its own key and skips only when that key is absent.
        setParameterFromComboBoxValue(ComboBoxPrinterFormat_fontSize, "PrinterFontSize")
        setParameterFromTextBoxChrValue(TextBoxPrinterFormat_startCharacter, "PrinterLineStartCharacter")
        setParameterFromTextBoxChrValue(TextBoxPrinterFormat_separatorCharacter, "PrinterSeparatorCharacter")
        setParameterFromComboBoxValue(ComboBoxPrinterFormat_tearOffLine, "PrinterTearOffLine")

    End Sub



End Class
