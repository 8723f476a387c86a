' Handles the printer, header/footer, quick-menu and output-format pages of the reader settings
' form. It moves values between the form's controls and the parameter objects in myReaderSettings,
' and between those objects and the reader. Each page follows the same path: a download requests a
' fixed list of keys from the reader between transmission_start_stop_readersettings(True) and
' (False), then fills the controls; an upload sends the same keys back; and change handlers copy
' control values into the parameters and refresh a preview. The shared bUpdating flag is raised
' while code fills controls, so change handlers that check it do not write half-filled values
' back. Caption refresh, translation-mode helpers, enable rules driven by combo values and
' reactions to connection and availability changes also live here.
Partial Public Class FormReaderSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the PrinterFormatFlags bit word and four other printer parameters into the printer
    ''' format page. Bit 2 picks the HEX radio, and a clear bit picks ISO. Bits 1 and 4 through 4096
    ''' each drive one check box, and bit 65536 picks index 1 of the country-code format combo.
    ''' Example: a stored value of 65602 (2+64+65536) selects HEX, ticks only the date box and
    ''' selects combo index 1.
    ''' </summary>
    Private Sub printerFormatValuesToControls()
        Dim p As CParameter
        Dim flags As CFlags
        Dim m As Integer

        p = myReaderSettings.FindParameterFromKey("PrinterFormatFlags")
        If p IsNot Nothing Then
            flags = New CFlags(0)
            With p
                ' An empty Value leaves the flags at 0, so the page shows ISO, every box cleared
                ' and combo index 0.
                If .Value.Length > 0 Then flags.Value = CInt(.Value)
            End With

            ' Raised before any control changes so that printerFormatChanged_handler returns at
            ' once instead of storing partly filled controls. It is cleared at the end even when
            ' the flags parameter is missing.
            bUpdating = True
            If flags.isBitMaskSet(2) Then
                rbPrinterTagnumerHEX.Checked = True
            Else
                rbPrinterTagnumerISO.Checked = True
            End If
            chkPrinterFormat_tagCounter.Checked = flags.isBitMaskSet(1)
            chkPrinterFormat_countryCode.Checked = flags.isBitMaskSet(4)
            chkPrinterFormat_animalFlag.Checked = flags.isBitMaskSet(8)
            chkPrinterFormat_tagType.Checked = flags.isBitMaskSet(16)
            chkPrinterFormat_Time.Checked = flags.isBitMaskSet(32)
            chkPrinterFormat_date.Checked = flags.isBitMaskSet(64)
            chkPrinterFormat_space.Checked = flags.isBitMaskSet(128)
            chkPrinterFormat_indentation.Checked = flags.isBitMaskSet(256)
            chkPrinterFormat_autoTearOff.Checked = flags.isBitMaskSet(512)
            chkPrinterFormat_separator.Checked = flags.isBitMaskSet(1024)
            chkPrinterFormat_startCharacter.Checked = flags.isBitMaskSet(2048)
            chkPrinterFormat_tearOffLine.Checked = flags.isBitMaskSet(4096)

            ' Index 0 and 1 match the two items that updateComboBoxCcFormat loads into this combo.
            m = IIf(flags.isBitMaskSet(65536), 1, 0)
            ComboBoxPrinterFormat_ccFormat.SelectedIndex = m
        End If

        ' These four calls run even when PrinterFormatFlags is absent; each helper looks up its
        ' own parameter key.
        setComboBoxFromParameterValue(ComboBoxPrinterFormat_fontSize, "PrinterFontSize")
        setTextBoxChrFromParameterValue(TextBoxPrinterFormat_startCharacter, "PrinterLineStartCharacter")
        setTextBoxChrFromParameterValue(TextBoxPrinterFormat_separatorCharacter, "PrinterSeparatorCharacter")
        setComboBoxFromParameterValue(ComboBoxPrinterFormat_tearOffLine, "PrinterTearOffLine")

        bUpdating = False
    End Sub

    ''' <summary>
    ''' Requests the printer format parameters from the reader and refreshes the page from them only
    ''' if every request succeeded. Nothing is transferred when PrinterFormatFlags is not defined in
    ''' the settings.
    ''' </summary>
    Private Sub _download_printerFormatFlags()
        Dim success As Boolean
        If myReaderSettings.FindParameterFromKey("PrinterFormatFlags") IsNot Nothing Then

            success = True
            ' The requests sit between a start and a stop call. The stop call is reached on both
            ' the success and the failure path, because the loop has no early exit.
            transmission_start_stop_readersettings(True)

            Dim p As CParameter
            Dim parameterKey() As String = {"PrinterFormatFlags" _
                                            , "PrinterFontSize" _
                                            , "PrinterLineStartCharacter" _
                                            , "PrinterSeparatorCharacter" _
                                            , "PrinterTearOffLine" _
                                            }

            For Each strParameterKey As String In parameterKey
                ' After the first failed request the remaining keys are skipped. Keys with no
                ' parameter object are passed over without changing success.
                If success Then
                    p = myReaderSettings.FindParameterFromKey(strParameterKey)
                    If p IsNot Nothing Then
                        success = p.requestParameterFromReader
                    End If

                End If
            Next
            transmission_start_stop_readersettings(False)

            ' On failure the controls keep their old values rather than showing a partial
            ' download.
            If success Then
                printerFormatValuesToControls()
            End If

        End If

    End Sub


    Private Sub ButtonGetPrinterFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetPrinterFormat.Click
        ' Downloads first, so the example line is computed from the values just read.
        _download_printerFormatFlags()
        printerShowExampleLine()
    End Sub

    ''' <summary>
    ''' Shared change handler for the printer format controls, ignored while code fills them under
    ''' bUpdating. Otherwise it stores the controls in the parameters, lets updateGUI react, and
    ''' redraws the example line from the new values.
    ''' </summary>
    Private Sub printerFormatChanged_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        If bUpdating Then Return

        printerFormatControlsToValues()
        updateGUI()
        printerShowExampleLine()
    End Sub

    ''' <summary>
    ''' Shows a sample printed line and sizes two bars to show how much of a printer line it fills.
    ''' The bar width is the green panel width scaled by text length over characters per line.
    ''' Example: a 300-pixel panel, 40 characters per line and a 20-character sample give 150 pixels
    ''' for both bars. A 60-character sample gives 450, which is cut to the green panel width and,
    ''' separately, to the red panel width.
    ''' </summary>
    Private Sub printerShowExampleLine()
        Dim c As Control
        Dim lineLength As Integer
        Dim lineLength_pix As Integer
        Dim lineLength_redline_pix As Integer
        Dim greenPartLength_pix As Integer
        Dim redPartLength_pix As Integer
        '---------------------------------------------------------

        c = findControlFromKey("PrinterType")
        ' Commits the printer type combo's current value to the settings first, so the PrinterType
        ' read below reflects what the user just chose.
        If TypeOf c Is ucParComboBox2 Then
            CType(c, ucParComboBox2).updateParameterValue()
            'Confirm the calculated value to the Reader Setting object
        End If

        'get the example string
        With New CPrintPreview
            LabelPrintExampleText.Text = New CPrintPreview().strPreview
        End With

        lineLength = myReaderSettings.getParameterValueFromKey("PrinterType")
        Dim fontsize As Integer
        fontsize = myReaderSettings.getParameterValueFromKey("PrinterFontSize")
        ' PrinterType and the font size are turned into characters per line, and the variable is
        ' reused to hold that count.
        lineLength = getCharactersPerLine(lineLength, fontsize)

        Dim strLength As Integer
        strLength = LabelPrintExampleText.Text.Length

        lineLength_pix = PanelPrintExampleGreen.Width

        'find the lenght of teh string in pix
        '(stringLength * pix) / lineLength   = lenght of string in pix
        Try


            ' The division is done in Double. If the character count is 0, the result is infinity
            ' or NaN and CInt throws; the Catch then reports it in a message box while the bars
            ' keep their previous widths.
            lineLength_pix = CInt((lineLength_pix * strLength) / lineLength)

            greenPartLength_pix = lineLength_pix
            If greenPartLength_pix > PanelPrintExampleGreen.Width Then
                greenPartLength_pix = PanelPrintExampleGreen.Width
            End If
            ' The red bar starts from the unclipped width, so it can stay longer than the green
            ' bar when the red panel is wider.
            redPartLength_pix = lineLength_pix

            lineLength_redline_pix = PanelPrintExampleRed.Width
            If redPartLength_pix > lineLength_redline_pix Then redPartLength_pix = lineLength_redline_pix

            LabelPrintExampleGreen.Width = greenPartLength_pix
            LabelPrintExampleRed.Width = redPartLength_pix
        Catch ex As Exception
            CGuiHelper.MsgBoxError(ex.Message, 0)
        End Try
        '---------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Variant of printerShowExampleLine that scales both bars from Panel1 with no clipping and
    ''' without committing the printer type combo first. With 40 characters per line and a
    ''' 50-character sample, the ratio 1.25 makes both bars a quarter wider than Panel1.
    ''' </summary>
    Private Sub printerShowExampleLine_org()
        Dim lineLength As Integer
        Dim ratio As Double
        '---------------------------------------------------------
        'get the example string
        With New CPrintPreview
            LabelPrintExampleText.Text = New CPrintPreview().strPreview
        End With

        lineLength = myReaderSettings.getParameterValueFromKey("PrinterType")
        Dim fontsize As Integer
        fontsize = myReaderSettings.getParameterValueFromKey("PrinterFontSize")
        lineLength = getCharactersPerLine(lineLength, fontsize)

        'find the lenght of the string in pix
        '(stringLength * pix) / lineLength   = lenght of string in pix
        ratio = (LabelPrintExampleText.Text.Length) / (lineLength)
        LabelPrintExampleGreen.Width = Panel1.Width * ratio
        LabelPrintExampleRed.Width = LabelPrintExampleGreen.Width
        '---------------------------------------------------------

    End Sub


    ''' <summary>
    ''' Sends the same five printer format parameters as the download, between the same start and
    ''' stop calls, and skips the remaining keys after the first failed send. The controls are not
    ''' touched.
    ''' </summary>
    Private Sub _upload_printerFormatFlags()
        Dim success As Boolean

        success = True
        transmission_start_stop_readersettings(True)

        Dim p As CParameter
        Dim parameterKey() As String = {"PrinterFormatFlags" _
                                        , "PrinterFontSize" _
                                        , "PrinterLineStartCharacter" _
                                        , "PrinterSeparatorCharacter" _
                                        , "PrinterTearOffLine" _
                                        }

        For Each strParameterKey As String In parameterKey
            If success Then
                p = myReaderSettings.FindParameterFromKey(strParameterKey)
                If p IsNot Nothing Then
                    success = p.sendParameterToReader
                End If

            End If
        Next
        transmission_start_stop_readersettings(False)


    End Sub

    Private Sub ButtonSetPrinterFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetPrinterFormat.Click
        _upload_printerFormatFlags()
    End Sub

#Region "Printer header"
    ''' <summary>
    ''' Copies the six header and two footer text boxes into their parameters, and keys without a
    ''' parameter object are ignored. It is skipped while bUpdating is set, so filling the boxes
    ''' from the parameters does not write straight back.
    ''' </summary>
    Private Sub printerHeaderControlsToValues()
        If bUpdating Then Return
        Dim p As CParameter
        p = myReaderSettings.FindParameterFromKey("PrinterHeader1")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader1.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader2")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader2.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader3")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader3.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader4")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader4.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader5")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader5.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader6")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader6.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterFooter1")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterFooter1.Text
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterFooter2")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterFooter2.Text
        End If

    End Sub

    ''' <summary>
    ''' Fills the header and footer boxes under bUpdating. The TextChanged handler still rebuilds
    ''' the preview, but printerHeaderControlsToValues returns early.
    ''' </summary>
    Private Sub printerHeaderValuesToControls()
        Dim p As CParameter
        bUpdating = True
        p = myReaderSettings.FindParameterFromKey("PrinterHeader1")
        If p IsNot Nothing Then
            TextBoxPrinterHeader1.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader2")
        If p IsNot Nothing Then
            TextBoxPrinterHeader2.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader3")
        If p IsNot Nothing Then
            TextBoxPrinterHeader3.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader4")
        If p IsNot Nothing Then
            TextBoxPrinterHeader4.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader5")
        If p IsNot Nothing Then
            TextBoxPrinterHeader5.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterHeader6")
        If p IsNot Nothing Then
            TextBoxPrinterHeader6.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterFooter1")
        If p IsNot Nothing Then
            TextBoxPrinterFooter1.Text = p.Value
        End If
        p = myReaderSettings.FindParameterFromKey("PrinterFooter2")
        If p IsNot Nothing Then
            TextBoxPrinterFooter2.Text = p.Value
        End If

        bUpdating = False
    End Sub

    ''' <summary>
    ''' Uploads the eight header and footer parameters between the start and stop calls, skipping
    ''' the remaining keys after the first failed send.
    ''' </summary>
    Private Sub _upload_printerHeaders()
        Dim success As Boolean

        success = True
        transmission_start_stop_readersettings(True)

        Dim p As CParameter
        Dim parameterKey() As String = {"PrinterHeader1" _
                                        , "PrinterHeader2" _
                                        , "PrinterHeader3" _
                                        , "PrinterHeader4" _
                                        , "PrinterHeader5" _
                                        , "PrinterHeader6" _
                                        , "PrinterFooter1" _
                                        , "PrinterFooter2" _
                                        }

        For Each strParameterKey As String In parameterKey
            If success Then
                p = myReaderSettings.FindParameterFromKey(strParameterKey)
                If p IsNot Nothing Then
                    success = p.sendParameterToReader
                End If

            End If
        Next
        transmission_start_stop_readersettings(False)
    End Sub

    ''' <summary>
    ''' Requests the eight header and footer parameters and copies them into the text boxes only
    ''' when every request succeeded.
    ''' </summary>
    Private Sub _download_printerHeaders()
        Dim success As Boolean

        success = True
        transmission_start_stop_readersettings(True)

        Dim p As CParameter
        Dim parameterKey() As String = {"PrinterHeader1" _
                                        , "PrinterHeader2" _
                                        , "PrinterHeader3" _
                                        , "PrinterHeader4" _
                                        , "PrinterHeader5" _
                                        , "PrinterHeader6" _
                                        , "PrinterFooter1" _
                                        , "PrinterFooter2" _
                                        }

        For Each strParameterKey As String In parameterKey
            If success Then
                p = myReaderSettings.FindParameterFromKey(strParameterKey)
                If p IsNot Nothing Then
                    success = p.requestParameterFromReader
                End If

            End If
        Next
        transmission_start_stop_readersettings(False)

        If success Then
            printerHeaderValuesToControls()
        End If

    End Sub

    Private Sub ButtonSetPrinterHeaders_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonSetPrinterHeaders.Click
        _upload_printerHeaders()
    End Sub

    Private Sub ButtonGetPrinterHeaders_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetPrinterHeaders.Click
        _download_printerHeaders()
    End Sub

    ''' <summary>
    ''' Wires all eight header and footer boxes to one handler. Each call attaches the handler
    ''' again, so an edit runs it once per attachment.
    ''' </summary>
    Private Sub setPrinterHeadersHandler()

        AddHandler TextBoxPrinterHeader1.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterHeader2.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterHeader3.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterHeader4.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterHeader5.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterHeader6.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterFooter1.TextChanged, AddressOf printerHeadersChanged_handler
        AddHandler TextBoxPrinterFooter2.TextChanged, AddressOf printerHeadersChanged_handler

    End Sub

    ''' <summary>
    ''' Each edit stores all eight boxes, not only the sender, and then rebuilds the preview.
    ''' </summary>
    Private Sub printerHeadersChanged_handler(ByVal sender As Object, ByVal e As System.EventArgs)
        printerHeaderControlsToValues()
        _show_preview_headers()
    End Sub

    ''' <summary>
    ''' Builds the header preview from the non-empty headers, a fixed block of sample groups and tag
    ''' lines, and then the non-empty footers.
    ''' </summary>
    Private Sub _show_preview_headers()
        Dim sb As System.Text.StringBuilder
        sb = New System.Text.StringBuilder

        ' TextLength converts to Boolean, so any non-zero length counts as present. Appending
        ' vbCrLf before AppendLine adds its own break leaves a blank line after each header or
        ' footer.
        If TextBoxPrinterHeader1.TextLength Then
            sb.AppendLine(TextBoxPrinterHeader1.Text & vbCrLf)
        End If
        If TextBoxPrinterHeader2.TextLength Then
            sb.AppendLine(TextBoxPrinterHeader2.Text & vbCrLf)
        End If
        If TextBoxPrinterHeader3.TextLength Then
            sb.AppendLine(TextBoxPrinterHeader3.Text & vbCrLf)
        End If
        If TextBoxPrinterHeader4.TextLength Then
            sb.AppendLine(TextBoxPrinterHeader4.Text & vbCrLf)
        End If
        If TextBoxPrinterHeader5.TextLength Then
            sb.AppendLine(TextBoxPrinterHeader5.Text & vbCrLf)
        End If
        If TextBoxPrinterHeader6.TextLength Then
            sb.AppendLine(TextBoxPrinterHeader6.Text & vbCrLf)
        End If
        ' Fixed sample body; it does not come from reader data.
        sb.AppendLine("Group 1")
        sb.AppendLine("# 1 980 000012345678")
        sb.AppendLine("# 2 980 000034567890")
        sb.AppendLine("# 3 980 000000000276")
        sb.AppendLine()
        sb.AppendLine("My Farm")
        sb.AppendLine("# 1 980 000884532411")
        sb.AppendLine("# 1 980 000884532412")
        sb.AppendLine()
        If TextBoxPrinterFooter1.TextLength Then
            sb.AppendLine(TextBoxPrinterFooter1.Text & vbCrLf)
        End If
        If TextBoxPrinterFooter2.TextLength Then
            sb.AppendLine(TextBoxPrinterFooter2.Text & vbCrLf)
        End If

        LabelPrinterPreviewHeaders.Text = sb.ToString

    End Sub

    ''' <summary>
    ''' When setPrinterHeadersHandler has attached the handler, each box whose text actually changes
    ''' raises TextChanged. The parameters and the preview are then updated through
    ''' printerHeadersChanged_handler rather than here.
    ''' </summary>
    Private Sub _clear_headers()
        TextBoxPrinterHeader1.Text = ""
        TextBoxPrinterHeader2.Text = ""
        TextBoxPrinterHeader3.Text = ""
        TextBoxPrinterHeader4.Text = ""
        TextBoxPrinterHeader5.Text = ""
        TextBoxPrinterHeader6.Text = ""
        TextBoxPrinterFooter1.Text = ""
        TextBoxPrinterFooter2.Text = ""
    End Sub

    Private Sub ButtonPrinterHeadersClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrinterHeadersClearFields.Click
        _clear_headers()
    End Sub

#End Region

    Private Sub ButtonUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpload.Click
        ' Flags the WLAN category parameters as available only when a valid WLAN address is known,
        ' and does so before uploadChangedSettingsToReader runs.
        myReaderSettings.setAllCategoryParametersAvailable(CCategory.RCAT.Wlan, is_wlan_available)
        uploadChangedSettingsToReader()
    End Sub

    ''' <summary>
    ''' Selecting the whole content lets a single typed character replace the current start
    ''' character; the separator box below does the same.
    ''' </summary>
    Private Sub TextBoxPrinterFormat_startCharacter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPrinterFormat_startCharacter.GotFocus
        TextBoxPrinterFormat_startCharacter.SelectAll()
    End Sub

    Private Sub TextBoxPrinterFormat_separatorCharacter_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxPrinterFormat_separatorCharacter.GotFocus
        TextBoxPrinterFormat_separatorCharacter.SelectAll()
    End Sub

#Region "Translation"
    ''' <summary>
    ''' Registers the captions of the form, its tooltips and the update context menu for translation
    ''' under the form's Tag.
    ''' </summary>
    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, Me.Tag)
        registerCaptions_toolStrip(Me.Tag, ContextMenuUpdate)
    End Sub


    ''' <summary>
    ''' Applies translated captions, then rebuilds list items whose texts come from translations, so
    ''' the lists and combo boxes show the current language.
    ''' </summary>
    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        setCaptions_toolstrip(ContextMenuUpdate, Tag)

        setParameterControlsCaptions()
        updateListBoxCategory()

        fillComboBoxCustomFieldDelimiter()
        fillComboBoxCustomFormatInitialCharacter()
        updateComboBoxCcFormat()


    End Sub

    Public Sub updateComboBoxCcFormat()
        Dim cbDS() As ListItem

        ' Index 0 and 1 get captions from string keys. printerFormatValuesToControls relies on
        ' this order when it maps bit 65536 to an index.
        cbDS = buildListItemsFromStringKeys(0, "6.567.2", 1, "6.567.3")
        updateComboBoxDataSource(ComboBoxPrinterFormat_ccFormat, cbDS)
    End Sub

    ''' <summary>
    ''' Assigning each TabPage item back to its own slot makes the list box refresh that entry's
    ''' displayed text after captions change. Items that are not TabPages are left alone.
    ''' </summary>
    Private Sub updateListBoxCategory()
        With ListBoxReaderSettings
            For i As Integer = 0 To .Items.Count - 1

                If TypeOf .Items(i) Is TabPage Then
                    Dim tp As TabPage = CType(.Items(i), TabPage)
                    .Items(i) = tp
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Sets each parameter control's caption from the translation of its Tag. It then reloads the
    ''' items of parameter combo boxes and of the font size and tear-off combos.
    ''' </summary>
    Private Sub setParameterControlsCaptions()
        Dim strCaption As String = ""
        Dim pKey As String = ""

        For Each c As Control In availableControls
            pKey = ""
            If c.Tag IsNot Nothing Then pKey = c.Tag
            ' A leading k or K is stripped only when something follows it: a Tag of kSpeed looks
            ' up Speed, while a Tag of just k is looked up as is.
            If pKey.Length > 1 AndAlso pKey.Substring(0, 1).ToLower = "k" Then
                pKey = pKey.Substring(1)
            End If
            strCaption = getCaption(pKey)
            ' An empty or missing translation leaves the existing text.
            If strCaption IsNot Nothing AndAlso strCaption <> "" Then
                ' A ucComboText shows its caption through its own Caption property instead of
                ' Text.
                If TypeOf c Is ucComboText Then
                    CType(c, ucComboText).Caption = strCaption
                Else
                    c.Text = strCaption
                End If
            End If
            If TypeOf c Is ucParComboBox2 Then
                updateControlDatasource(CType(c, ucParComboBox2))
            End If
        Next c

        updateStaticControlDatasource(ComboBoxPrinterFormat_fontSize, "PrinterFontSize")
        updateControl_printerTearOffLine()

    End Sub

    ''' <summary>
    ''' Reloads a parameter combo's items from the parameter with the same key; a combo with no
    ''' matching parameter keeps its items.
    ''' </summary>
    Private Sub updateControlDatasource(ByVal uc As ucParComboBox2)
        Dim p As CParameter

        p = myReaderSettings.FindParameterFromKey(uc.Key)
        If p IsNot Nothing Then
            uc.UpdateDataSource(p.update_listItems)
        End If

    End Sub

    Private Sub updateStaticControlDatasource(ByVal cb As ComboBox, ByVal key As String)
        Dim p As CParameter

        p = myReaderSettings.FindParameterFromKey(key)
        If p IsNot Nothing Then
            updateComboBoxDataSource(cb, p.update_listItems)
        End If

    End Sub

    ''' <summary>
    ''' The tear-off line list comes from buildListItems_printerTearOff rather than from a
    ''' parameter.
    ''' </summary>
    Private Sub updateControl_printerTearOffLine()
        updateComboBoxDataSource(ComboBoxPrinterFormat_tearOffLine, buildListItems_printerTearOff)
    End Sub

    ''' <summary>
    ''' Sets the captions once the form is first shown, then adds the translation mouse handlers to
    ''' the settings panel.
    ''' </summary>
    Private Sub FormReaderSettings_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        setParameterControlsCaptions()
        addTranslationMouseHandlers(PanelReaderSettings)
    End Sub

#End Region

    ''' <summary>
    ''' Shows a quick menu box only when its parameter is available, and leaves the box as it is
    ''' when the parameter is missing. In translation mode, each available box is registered under
    ''' its key.
    ''' </summary>
    Private Sub configQuickMenu(ByVal key As String, ByVal uc As ucComboText)
        Dim p As CParameter = myReaderSettings.FindParameterFromKey(key)
        If p IsNot Nothing Then
            uc.Visible = p.Available
            If p.Available AndAlso translationToolActive Then
                register_ucComboText(uc, key)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Pairs keys QMenu0 to Qmenu10 with UcComboText1 to UcComboText11 in order, then hides the
    ''' get/set quick menu panel.
    ''' </summary>
    Private Sub configPanelQuickMenuConfig()
        Const QMenu0 = "QMenu0"
        Const QMenu1 = "QMenu1"
        Const QMenu2 = "QMenu2"
        Const QMenu3 = "QMenu3"
        Const QMenu4 = "QMenu4"
        Const QMenu5 = "Qmenu5"
        Const QMenu6 = "Qmenu6"
        Const QMenu7 = "Qmenu7"
        Const QMenu8 = "Qmenu8"
        Const QMenu9 = "Qmenu9"
        Const QMenu10 = "Qmenu10"

        configQuickMenu(QMenu0, UcComboText1)
        configQuickMenu(QMenu1, UcComboText2)
        configQuickMenu(QMenu2, UcComboText3)
        configQuickMenu(QMenu3, UcComboText4)
        configQuickMenu(QMenu4, UcComboText5)
        configQuickMenu(QMenu5, UcComboText6)
        configQuickMenu(QMenu6, UcComboText7)
        configQuickMenu(QMenu7, UcComboText8)
        configQuickMenu(QMenu8, UcComboText9)
        configQuickMenu(QMenu9, UcComboText10)
        configQuickMenu(QMenu10, UcComboText11)

        PanelGetSetQuickMenu.Visible = False
    End Sub

#Region "Reader Settings Availability"

    ''' <summary>
    ''' Marks the settings as unavailable and rereads them only when this form is the active MDI
    ''' child. It then sets panel visibility from bSettingsAvailable.
    ''' </summary>
    Private Sub handle_readerSettingsConfigChanged()
        bSettingsAvailable = False
        'Make sure it is Reader settings form that we are making sure it has info of reader settings information
        If Form1.ActiveMdiChild Is Me Then
            readSettingsFromReader()
        End If

        enable_settings_view()
    End Sub

    ''' <summary>
    ''' On disconnect the settings are marked unavailable; on connect they are reread only if this
    ''' form is the active child. In either case the view is updated afterwards.
    ''' </summary>
    Private Sub handle_connectionChanged()
        If Not myConnection.Connected Then
            bSettingsAvailable = False
        Else
            If Form1.ActiveMdiChild Is Me Then
                readSettingsFromReader()
            End If
        End If

        enable_settings_view()
    End Sub

    'check if wlan is connected and available
    Private Function is_wlan_available() As Boolean

        ' The address must be exactly 12 characters and, compared case-insensitively, not all F;
        ' any other value counts as available.
        If myReaderSettings.WlanMAcAddress.Length <> 12 Then Return False
        If myReaderSettings.WlanMAcAddress.ToUpper = "FFFFFFFFFFFF" Then Return False


        Return True
    End Function
    'check if bluetooth is available
    Private Function is_bluetooth_available() As Boolean

        ' Applies the same test as the WLAN check to the Bluetooth address.
        If myReaderSettings.BluetoothAddress.Length <> 12 Then Return False
        If myReaderSettings.BluetoothAddress.ToUpper = "FFFFFFFFFFFF" Then Return False

        Return True
    End Function

    'only view
    Private Sub check_settings_view()
        ' Rebuilds the category list with argument False; nothing else is updated here.
        init_listBoxCategories(False)
        '==================================
        'Update Reader Setting View with information if Reader Settings are available
        '==================================
    End Sub

    ''' <summary>
    ''' Shows either the settings panel or the not-available label, never both. Hiding the panel
    ''' also closes the update context menu.
    ''' </summary>
    Private Sub enable_settings_view()
        Dim enable As Boolean = bSettingsAvailable
        PanelReaderSettings.Visible = enable
        LabelDeviceSettingsNotAvailable.Visible = Not enable
        If enable Then
            ListBoxReaderSettings.Focus()
        End If
        If Not enable Then
            ContextMenuUpdate.Close()
        End If
    End Sub

    'read settings are not available or connection to Reader
    Private Sub hide_settings_view(ByVal caption As String)
        ' BringToFront keeps the label above the panel. Refresh repaints it at once instead of
        ' waiting for the message loop.
        With LabelDeviceSettingsNotAvailable
            .Text = caption
            .Visible = True

            .BringToFront()
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Activates the form and, when connected with no settings loaded, reads them from the reader.
    ''' Both conditions are evaluated because And does not short-circuit.
    ''' </summary>
    Private Sub handle_window_activated()

        Activate()

        If bSettingsAvailable = False And myConnection.Connected Then
            'Make sure it is Reader settings form that we are making sure it has info of reader settings information
            readSettingsFromReader()
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Returns the first control whose Key matches case-insensitively, or Nothing if none does.
    ''' Every entry in availableControls must implement IParameterControl, or the cast throws
    ''' InvalidCastException.
    ''' </summary>
    Private Function findControlFromKey(ByVal key As String) As Control
        Dim a As IParameterControl
        For Each c As Control In availableControls
            a = CType(c, IParameterControl)
            If StrComp(a.Key, key, CompareMethod.Text) = 0 Then
                Return a
            End If
        Next c
        Return Nothing
    End Function

    ''' <summary>
    ''' Only ucParComboBox2 controls are enabled or disabled; other control types and unknown keys
    ''' are ignored.
    ''' </summary>
    Private Sub enableControlFromKey(ByVal key As String, ByVal enabled As Boolean)
        Dim c As Control

        c = findControlFromKey(key)
        If c Is Nothing Then Return
        If TypeOf c Is ucParComboBox2 Then
            CType(c, ucParComboBox2).Enabled = enabled
        End If
    End Sub

    ''' <summary>
    ''' Returns the combo's ItemData, or -1 when the key has no control or the control is not a
    ''' ucParComboBox2. Callers skip a rule when they get -1.
    ''' </summary>
    Private Function getControlValueFromKey(ByVal key As String) As Integer
        Dim c As Control
        Dim i As Integer

        c = findControlFromKey(key)
        If c Is Nothing Then
            Return -1
        End If
        If TypeOf c Is ucParComboBox2 Then
            i = CType(c, ucParComboBox2).ItemData
        Else
            i = -1
        End If
        Return i
    End Function

    ''' <summary>
    ''' Enables or disables controls according to the current values of other combos. Example:
    ''' WlanProtocol 2 keeps host port and IP enabled but disables the local port, and
    ''' BluetoothProfile 4 enables the HID suffix.
    ''' </summary>
    Private Sub updateControls()
        Dim a As Boolean

        Dim wlanDhcpMode As Integer
        wlanDhcpMode = getControlValueFromKey("WlanDhcpMode")
        If wlanDhcpMode <> -1 Then
            'static=0, dynamic=1
            a = Not (wlanDhcpMode = 1)
            enableControlFromKey("WlanLocalIp", a)
            enableControlFromKey("WlanGateway", a)
            enableControlFromKey("WlanNetmask", a)
        End If

        Dim wlanProtocol As Integer
        wlanProtocol = getControlValueFromKey("WlanProtocol")
        If wlanProtocol <> -1 Then
            'tcp=0,udp=1,tcp_bcast=2
            enableControlFromKey("WlanHostPort", Not (wlanProtocol = 1))
            enableControlFromKey("WlanHostIp", Not (wlanProtocol = 1))
            enableControlFromKey("WlanLocalPort", Not (wlanProtocol = 2))
        End If

        Dim btProfile As Integer
        btProfile = getControlValueFromKey("BluetoothProfile")

        If btProfile <> -1 Then
            Dim btHidEnabled As Boolean = False
            Select Case btProfile
                Case 2, 4
                    'only enable the bt hid suffix control if HID is selected as profile
                    btHidEnabled = True
            End Select
            enableControlFromKey("BtHidSuffix", btHidEnabled)
        End If

        'special case because of 2 control names
        enable_thermoFormatControls()

    End Sub

    ''' <summary>
    ''' Returns without changes when ThermoChipEnable has no combo. The unit control is enabled when
    ''' the chip value is 1. The output format control also needs OutputFormat to be 4, 7, 8, 23 or
    ''' 33. Example: chip 1 with format 9 enables the unit but disables the output format.
    ''' </summary>
    Private Sub enable_thermoFormatControls()
        Dim thermoChipEnabled As Integer = getControlValueFromKey("ThermoChipEnable")

        If thermoChipEnabled < 0 Then Return
        enableControlFromKey("ThermoChipUnit", thermoChipEnabled = 1)

        Dim enabled As Boolean = (thermoChipEnabled = 1)

        Select Case getControlValueFromKey("OutputFormat")
            Case 4, 7, 8, 23, 33

            Case Else
                enabled = False
        End Select
        enableControlFromKey("ThermoChipOutputFormat", enabled)
    End Sub

    ''' <summary>
    ''' Fills the controls first, so that the enable rules and the example string read the loaded
    ''' values.
    ''' </summary>
    Private Sub showOutputFormatSettings()
        outputFormatValuesToControls()

        enableOutputFormatSettings()
        showOutputFormatExampleString()

    End Sub

    Private Sub showOutputFormatExampleString()
        LabelCustomFormatExample.Text = getOutputFormatExampleString()
    End Sub

    ''' <summary>
    ''' Chooses the settings tab from OutputFormat. Format 4 shows the ISO 24631 page and 9 the
    ''' custom format page, each only when its parameter exists and is available; otherwise the
    ''' settings-not-available page is shown. Any other format shows the no-settings page. The group
    ''' box is enabled only when a page with settings is shown.
    ''' </summary>
    Private Sub enableOutputFormatSettings()
        Dim enable As Boolean
        Dim p As CParameter
        Dim tpSelected As TabPage

        tpSelected = TabPageSettingsNotAvailable
        Select Case getControlValueFromKey("OutputFormat")
            Case 4
                p = myReaderSettings.FindParameterFromKey("Iso24631Start")
                If p IsNot Nothing AndAlso p.Available Then
                    tpSelected = TabPageIso24631Settings
                    enable = True
                End If

            Case 9
                p = myReaderSettings.FindParameterFromKey("CustomFormat")
                If p IsNot Nothing AndAlso p.Available Then
                    tpSelected = TabPageCustomFormatSettings
                    enable = True
                End If

            Case Else
                tpSelected = TabPageNoSettings

        End Select

        ' Changing the tab can move focus. If the output format control had focus, it gets it back
        ' so keyboard selection in it continues.
        If TabControlOutputFormatSettings.SelectedTab IsNot tpSelected Then
            Dim c As Control = Me.ActiveControl
            TabControlOutputFormatSettings.SelectedTab = tpSelected
            If c Is controlOutputFormat Then
                c.Focus()
            End If

        End If
        GroupBoxOutputFormatSettings.Enabled = enable
        enable_thermoFormatControls()


    End Sub

    ''' <summary>
    ''' Copies the eleven quick menu boxes by index into parameters QMenu0 to QMenu10, then copies
    ''' headers 2 to 6 and both footers. It is skipped while bUpdating is set.
    ''' </summary>
    Private Sub quickMenuControlsToValues()
        If bUpdating Then Return
        Dim p As CParQMenu
        Dim strKey As String
        Dim ucs() As ucComboText = {UcComboText1, UcComboText2, UcComboText3, UcComboText4, UcComboText5, UcComboText6, _
                                    UcComboText7, UcComboText8, UcComboText9, UcComboText10, UcComboText11}

        For i As Integer = 0 To 10
            strKey = "QMenu" & i.ToString
            p = myReaderSettings.FindParameterFromKey(strKey)
            If p IsNot Nothing Then
                p.MenuId = ucs(i).itemData
                p.MenuCaption = ucs(i).itemText
            End If
        Next i

        'Header 2
        p = myReaderSettings.FindParameterFromKey("PrinterHeader2")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader2.Text
        End If
        'Header 3
        p = myReaderSettings.FindParameterFromKey("PrinterHeader3")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader3.Text
        End If
        'Header 4
        p = myReaderSettings.FindParameterFromKey("PrinterHeader4")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader4.Text
        End If
        'Header 5
        p = myReaderSettings.FindParameterFromKey("PrinterHeader5")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader5.Text
        End If
        'Header 6
        p = myReaderSettings.FindParameterFromKey("PrinterHeader6")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterHeader6.Text
        End If
        'Footer 1
        p = myReaderSettings.FindParameterFromKey("PrinterFooter1")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterFooter1.Text
        End If
        'Footer 2
        p = myReaderSettings.FindParameterFromKey("PrinterFooter2")
        If p IsNot Nothing Then
            p.Value = TextBoxPrinterFooter2.Text
        End If

    End Sub
    ''' <summary>
    ''' Temporarily switches to a fixed reader model constant and shows all parameters. It rebuilds
    ''' the settings, category list and controls so every setting can be translated, then restores
    ''' the saved model and show-all flag. The rebuilt controls stay visible after the restore.
    ''' </summary>
    Private Sub dummyTest()

        setShowAllReaderSettings(True)

        Dim SAA As Boolean = myReaderSettings.ShowAllParametersInSettings
        Dim rp As ReaderVersion.ReaderModelConstants = myReaderVersion.ReaderModel

        myReaderVersion.ReaderModel = ReaderVersion.ReaderModelConstants.AWR300
        myReaderSettings.ShowAllParametersInSettings = True

        myReaderSettings.initSettings()
        init_listBoxCategories(True)
        initControls()

        With PanelReaderSettings
            .Visible = True
            .BringToFront()
        End With
        myReaderVersion.ReaderModel = rp
        myReaderSettings.ShowAllParametersInSettings = SAA


    End Sub

    ''' <summary>
    ''' Does nothing unless the translation tool is active.
    ''' </summary>
    Private Sub ButtonShowAllSettingsInTranslationMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowAllSettingsInTranslationMode.Click
        If translationToolActive Then
            dummyTest()
        End If

    End Sub

End Class
