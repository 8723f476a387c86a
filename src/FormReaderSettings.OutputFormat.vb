' Moves the reader's output-format settings between stored parameters and this form's controls,
' and builds sample text that previews the selected output. The custom format is kept as one
' integer parameter made of bit fields: customFormatValuesToControls unpacks it into radio
' buttons, check boxes and two combo boxes, and customFormatControlsToValues packs the same
' controls back into a new integer. outputFormatValuesToControls and outputFormatControlsToValues
' wrap those two and also carry the ISO 24631 start character. Most change handlers refresh the
' preview through showOutputFormatExampleString, and getOutputFormatExampleString picks fixed
' sample text or a built one from the current control values. The remaining handlers start
' firmware update dialogs and enable controls that depend on the Bluetooth and temperature
' settings.
Imports System.Text

Partial Public Class FormReaderSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unpacks the stored CustomFormat integer into the custom-format controls. It does nothing
    ''' when the parameter is missing or not Available, so the controls keep their previous state.
    ''' An empty Value leaves every flag at zero, which selects the first option of each group
    ''' (unformatted, no tag type, no country code, decimal, no initial character, no delimiter).
    ''' </summary>
    Private Sub customFormatValuesToControls()
        Dim p As CParameter

        p = myReaderSettings.FindParameterFromKey("CustomFormat")

        ' parameter found?
        If Not p Is Nothing Then
            If p.Available Then
                Dim flags As New CFlags(0)
                Dim fieldDelimiter As Integer
                Dim initialCharacter As Integer

                With p
                    If .Value.Length > 0 Then
                        ' CInt throws on text that is not a number, and there is no handler here,
                        ' so a malformed stored value propagates to the caller.
                        flags.Value = CInt(.Value)
                    End If
                End With

                If flags.isBitMaskSet(1) Then
                    rbCustomFormatICodeFormatted.Checked = True
                Else
                    rbCustomFormatICodeUnformatted.Checked = True
                End If

                CheckBoxCustomFormatCommandPrompt.Checked = flags.isBitMaskSet(2048)
                ' Bits 2 and 3 (mask 12) form a two-bit field rather than two flags: 0 means none,
                ' 4 and 8 each pick one tag type. A stored 12 matches no case, so none of the
                ' three buttons is changed.
                Select Case (flags.Value And 12)
                    Case 0
                        rbCustomFormatTagTypeNone.Checked = True
                    Case 4
                        rbCustomFormatTagTypeAllflex.Checked = True
                    Case 8
                        rbCustomFormatTagTypeTiris.Checked = True
                End Select
                CheckBoxCustomFormatAnimalFlag.Checked = flags.isBitMaskSet(4096)
                CheckBoxCustomFormatReservedField.Checked = flags.isBitMaskSet(16)
                CheckBoxCustomFormatRetaggingCounter.Checked = flags.isBitMaskSet(32)
                CheckBoxCustomFormatUserCode.Checked = flags.isBitMaskSet(64)
                CheckBoxCustomFormatDataBlockFlag.Checked = flags.isBitMaskSet(128)

                ' Bit 256 means a country code is present at all; bit 512 is checked before bit
                ' 67108864, so if both are set the numeric button wins. These match what
                ' customFormatControlsToValues writes: 768 for numeric, 256 for one alphanumeric
                ' form and 67109120 (67108864 + 256) for the other.
                If flags.isBitMaskSet(256) Then
                    If flags.isBitMaskSet(512) Then
                        rbCustomFormatCountryCodeNumeric.Checked = True
                    ElseIf flags.isBitMaskSet(67108864) Then
                        rbCustomFormatCountryCodeAlfaNumeric_2.Checked = True
                    Else
                        rbCustomFormatCountryCodeAlfaNumeric.Checked = True
                    End If
                Else
                    rbCustomFormatCountryCodeNone.Checked = True
                End If

                If flags.isBitMaskSet(2) Then
                    rbCustomFormatNumberFormatHex.Checked = True
                Else
                    rbCustomFormatNumberFormatDecimal.Checked = True
                End If

                CheckBoxCustomFormatDate.Checked = flags.isBitMaskSet(33554432)
                CheckBoxCustomFormatTime.Checked = flags.isBitMaskSet(16777216)
                CheckBoxCustomFormatLeadingZeros.Checked = flags.isBitMaskSet(1024)

                ' 8323072 is 0x7F0000, bits 16 to 22, which hold a 7-bit character code. For
                ' example, a stored code of 62 arrives as 4063232; masking keeps 4063232 and the
                ' shift by 16 gives 62 back.
                initialCharacter = flags.Value And 8323072
                initialCharacter >>= 16    ' shift to the right to get integer only
                fillComboBoxCustomFormatInitialCharacter(initialCharacter)

                ' set field delimiter in combo box
                fieldDelimiter = 0
                ' 57344 is 0xE000, bits 13 to 15, holding a small code rather than separate flags:
                ' 8192 is code 1 (tab), 16384 code 2 (';'), 24576 code 3 (',', both lower bits)
                ' and 32768 code 4 (space). Any other value, including 0, leaves the delimiter at
                ' 0, which the example builder treats as no delimiter.
                Select Case flags.Value And 57344
                    Case 8192
                        fieldDelimiter = AscW(vbTab)
                    Case 16384
                        fieldDelimiter = AscW(";")
                    Case 24576
                        fieldDelimiter = AscW(",")
                    Case 32768
                        fieldDelimiter = AscW(" ")
                End Select
                ' The combo box is keyed by character code, so the field value is turned into an
                ' AscW code before selection.
                fillComboBoxCustomFormatFieldDelimiter(fieldDelimiter)
            End If
        End If
    End Sub

    Private Sub fillComboBoxCustomFormatInitialCharacter()
        fillComboBox_customFormatInitialCharacter(ComboBoxCustomFormatInitialCharacter)
    End Sub

    ''' <summary>
    ''' Refills the list before selecting, so the selection always applies to freshly filled items.
    ''' </summary>
    Private Sub fillComboBoxCustomFormatInitialCharacter(ByVal selectedValue As Integer)
        fillComboBoxCustomFormatInitialCharacter()
        ComboBoxCustomFormatInitialCharacter.SelectedValue = selectedValue
    End Sub

    Private Sub fillComboBoxCustomFieldDelimiter()
        fillComboBox_customFormatFieldDelimiter(ComboBoxCustomFormatFieldDelimiter)
    End Sub

    ''' <summary>
    ''' Same fill-then-select order as the initial-character overload, for the field delimiter combo
    ''' box.
    ''' </summary>
    Private Sub fillComboBoxCustomFormatFieldDelimiter(ByVal selectedValue As Integer)
        fillComboBoxCustomFieldDelimiter()
        ComboBoxCustomFormatFieldDelimiter.SelectedValue = selectedValue
    End Sub

    Private Sub fillComboBoxIso24631StartCharacter()
        fillComboBox_iso24631StartCharacter(ComboBoxIso24631Start)
    End Sub

    ''' <summary>
    ''' Fills the ISO start combo box and then selects the given character code.
    ''' </summary>
    Private Sub fillComboBoxIso24631StartCharacter(ByVal selectedValue As Integer)
        fillComboBox_iso24631StartCharacter(ComboBoxIso24631Start)
        ComboBoxIso24631Start.SelectedValue = selectedValue
    End Sub

    ''' <summary>
    ''' Loads every output-format control from the stored parameters. bUpdating is set True before
    ''' any control is filled and reset only at the end, so both the custom-format fill and the ISO
    ''' fill happen while it is raised.
    ''' </summary>
    Private Sub outputFormatValuesToControls()
        bUpdating = True

        customFormatValuesToControls()

        ' 2 is the fallback start character used when the parameter is missing, unavailable,
        ' unparsable or out of range.
        Dim iso24631Start As Integer = 2
        Dim p As CParameter

        p = myReaderSettings.FindParameterFromKey("Iso24631Start")
        If Not p Is Nothing Then
            If p.Available Then
                ' A failed conversion is swallowed and iso24631Start keeps its default of 2.
                Try
                    iso24631Start = CInt(p.Value)
                Catch ex As Exception
                End Try

                ' Only 0 to 127 is accepted, matching the 7-bit range; for example a stored "200"
                ' becomes 2.
                Select Case iso24631Start
                    Case 0 To 127
                    Case Else
                        iso24631Start = 2
                End Select
            End If
        End If
        fillComboBoxIso24631StartCharacter(iso24631Start)

        bUpdating = False
    End Sub

    ''' <summary>
    ''' Writes the output-format controls back to the parameters, custom format first and then the
    ''' ISO start character. A parameter that is missing or not Available is silently skipped.
    ''' </summary>
    Private Sub outputFormatControlsToValues()
        Dim p As CParameter

        customFormatControlsToValues()

        p = myReaderSettings.FindParameterFromKey("Iso24631Start")
        If Not p Is Nothing Then
            If p.Available Then
                ' SelectedValue is the character code stored in the combo box, saved as its
                ' decimal text.
                p.Value = CStr(ComboBoxIso24631Start.SelectedValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the CustomFormat integer from the controls. It starts from zero rather than the
    ''' stored value, so only bits these controls cover end up in the saved parameter; each group is
    ''' cleared and then set so exactly one code lands in a multi-bit field.
    ''' </summary>
    Private Sub customFormatControlsToValues()
        Dim p As CParameter

        p = myReaderSettings.FindParameterFromKey("CustomFormat")

        ' parameter found?
        If Not p Is Nothing Then
            If p.Available Then
                Dim flags As New CFlags(0)
                Dim initialCharacter As Integer

                flags.setClrBitMask(1, rbCustomFormatICodeFormatted.Checked)
                flags.clrBitMask(57344)
                ' Writes the 3-bit delimiter code into bits 13 to 15; a selected value not listed,
                ' such as 0, leaves the field at zero.
                Select Case ComboBoxCustomFormatFieldDelimiter.SelectedValue
                    Case AscW(vbTab)
                        flags.setBitMask(8192)
                    Case AscW(";")
                        flags.setBitMask(16384)
                    Case AscW(",")
                        flags.setBitMask(24576)
                    Case AscW(" ")
                        flags.setBitMask(32768)
                End Select

                flags.setClrBitMask(1024, CheckBoxCustomFormatLeadingZeros.Checked)
                flags.setClrBitMask(2, rbCustomFormatNumberFormatHex.Checked)
                flags.setClrBitMask(2048, CheckBoxCustomFormatCommandPrompt.Checked)

                ' initial character
                initialCharacter = ComboBoxCustomFormatInitialCharacter.SelectedValue And 127
                flags.clrBitMask(8323072)
                flags.setBitMask(CUInt(initialCharacter << 16)) ' shift to the left

                flags.clrBitMask(12)
                ' Select Case True takes the first checked button, so at most one tag-type code (4
                ' or 8) is written; with the none button checked the field stays 0.
                Select Case True
                    Case rbCustomFormatTagTypeAllflex.Checked
                        flags.setBitMask(4)
                    Case rbCustomFormatTagTypeTiris.Checked
                        flags.setBitMask(8)
                End Select
                flags.setClrBitMask(4096, CheckBoxCustomFormatAnimalFlag.Checked)
                flags.setClrBitMask(16, CheckBoxCustomFormatReservedField.Checked)
                flags.setClrBitMask(32, CheckBoxCustomFormatRetaggingCounter.Checked)
                flags.setClrBitMask(64, CheckBoxCustomFormatUserCode.Checked)
                flags.setClrBitMask(128, CheckBoxCustomFormatDataBlockFlag.Checked)

                flags.clrBitMask(768)
                ' Numeric writes both 256 and 512, one alphanumeric form writes only 256, the
                ' other writes 256 plus 67108864; the none button leaves all of them clear, which
                ' is what customFormatValuesToControls reads back as no country code.
                Select Case True
                    Case rbCustomFormatCountryCodeNumeric.Checked
                        flags.setBitMask(768)
                    Case rbCustomFormatCountryCodeAlfaNumeric.Checked
                        flags.setBitMask(256)
                    Case rbCustomFormatCountryCodeAlfaNumeric_2.Checked
                        flags.setBitMask(67109120)
                End Select

                flags.setClrBitMask(33554432, CheckBoxCustomFormatDate.Checked)
                flags.setClrBitMask(16777216, CheckBoxCustomFormatTime.Checked)

                ' The whole integer is stored as decimal text, the same form
                ' customFormatValuesToControls parses with CInt.
                p.Value = CStr(flags.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns preview text for the format selected in OutputFormat. Each listed code has fixed
    ''' sample text except 9 (built from the custom-format controls) and 4 (built from the ISO start
    ''' character); any other code returns an empty string.
    ''' </summary>
    Private Function getOutputFormatExampleString() As String
        Dim result As String = ""
        Dim strTemperature As String = ""

        ' The temperature suffix is built only when ThermoChipEnable is 1, and only the ASCII
        ' samples (4, 7, 8, 23, 33) append it; the HEX samples never include it.
        If getControlValueFromKey("ThermoChipEnable") = 1 Then
            Dim unit As Integer = getControlValueFromKey("ThermoChipUnit")
            Dim outputFormat As Integer = getControlValueFromKey("ThermoChipOutputFormat")

            Select Case outputFormat
                Case 1
                    ' Unit value 2 picks the 98.5 text, any other unit the 37.0 text; output
                    ' format 3 shows both regardless of unit, and any other format leaves the
                    ' suffix empty.
                    strTemperature = CStr(IIf(unit = 2, ",98.5", ",37.0"))
                Case 2
                    strTemperature = CStr(IIf(unit = 2, ",98.5°F", ",37.0°C"))
                Case 3
                    strTemperature = ",37.0°C/98.5°F"
            End Select
        End If

        Select Case getControlValueFromKey("OutputFormat")
            Case 1
                result = "(HEX) 02 F0 01 23 11 " + ControlChars.Quote + "0949000010010224" + ControlChars.Quote + " 10 03 30 35 00 10 E9 03"
            Case 2
                result = "(HEX) 02 F0 01 23 0E 70 BE 98 00 40 ED 00 80 24 5C 00 00 00 10 02 05 00 10 81 03"
            Case 3
                result = "(HEX) 02 F0 01 23 09 09 49 00 00 10 10 01 10 02 24 10 02 05 00 10 62 03"
            Case 9
                result = buildCustomFormatExampleString()
            Case 4
                result = buildIso24631ExampleString(strTemperature)
            Case 8
                result = "(ASCII) 949 000010010224" + strTemperature + "<0D><0A>"
            Case 6
                result = "(HEX) 02 F0 01 23 11 70 7D 63 06 08 B4 3D 40 C0 24 B9 10 02 04 08 10 10 80 10 02 05 00 10 EC 03"
            Case 7
                result = "(ASCII) 949000010010224" + strTemperature + "<0D><0A>"
            Case 23
                result = "(ASCII) 0949000010010224" + strTemperature + "<0D><0A>"
            Case 33
                result = "(ASCII) 0010010224" + strTemperature + "<0D><0A>"
        End Select

        Return (result)
    End Function

    ''' <summary>
    ''' Prefixes a fixed ASCII sample with the selected start character. Codes 33 to 127 are shown
    ''' as the character itself, other codes as two hex digits in angle brackets, so the default
    ''' start code 2 is shown as "&lt;02&gt;".
    ''' </summary>
    Private Function buildIso24631ExampleString(ByVal strTemperature As String) As String
        Dim value As Integer = CInt(ComboBoxIso24631Start.SelectedValue)
        Dim result As String

        Select Case value
            Case 33 To 127
                result = CStr(Chr(value))
            Case Else
                result = String.Format("<{0:X2}>", value)
        End Select

        Return "(ASCII) " + result + "1000000949000010010224" + strTemperature + "<0D><0A>"
    End Function

    ''' <summary>
    ''' Assembles a custom-format sample from the current control states, in the order the fields
    ''' are laid out: optional prompt, initial character, tag type, flags, country code, number,
    ''' date and time. Unformatted mode returns just the optional prompt and one fixed string,
    ''' ignoring every other custom-format control.
    ''' </summary>
    Private Function buildCustomFormatExampleString() As String
        Dim sb As New StringBuilder
        Dim initialCharacter As Integer
        Dim result As String

        If CheckBoxCustomFormatCommandPrompt.Checked Then
            sb.Append(">")
        End If

        If rbCustomFormatICodeUnformatted.Checked Then
            ' example ICODE unformatted
            sb.Append("8000ED400098BE70")
            result = sb.ToString
        Else
            initialCharacter = CInt(ComboBoxCustomFormatInitialCharacter.SelectedValue)
            ' Code 0 means no initial character, so nothing is appended; otherwise Chr turns the
            ' stored code into its character.
            If initialCharacter <> 0 Then
                sb.Append(Chr(initialCharacter))
            End If

            ' Both tag-type buttons produce the same sample text; the none button adds nothing.
            Select Case True
                Case rbCustomFormatTagTypeAllflex.Checked
                    sb.Append(getCustomFormatFieldDelimiter("T"))
                Case rbCustomFormatTagTypeTiris.Checked
                    sb.Append(getCustomFormatFieldDelimiter("T"))
            End Select

            If CheckBoxCustomFormatAnimalFlag.Checked Then
                sb.Append(getCustomFormatFieldDelimiter("A"))
            End If
            If CheckBoxCustomFormatReservedField.Checked Then
                sb.Append(getCustomFormatFieldDelimiter("RR"))
            End If
            If CheckBoxCustomFormatRetaggingCounter.Checked Then
                sb.Append(getCustomFormatFieldDelimiter("C"))
            End If
            If CheckBoxCustomFormatUserCode.Checked Then
                sb.Append(getCustomFormatFieldDelimiter("UU"))
            End If
            If CheckBoxCustomFormatDataBlockFlag.Checked Then
                sb.Append(getCustomFormatFieldDelimiter("D"))
            End If

            Select Case True
                Case rbCustomFormatCountryCodeAlfaNumeric.Checked
                    sb.Append(getCustomFormatFieldDelimiter("CAN"))
                Case rbCustomFormatCountryCodeNumeric.Checked
                    sb.Append(getCustomFormatFieldDelimiter("124"))
                Case rbCustomFormatCountryCodeAlfaNumeric_2.Checked
                    sb.Append(getCustomFormatFieldDelimiter("CA"))
            End Select

            ' Leading zeros only change the sample length: hex pads to 16 digits and decimal to
            ' 12.
            If rbCustomFormatNumberFormatHex.Checked Then
                ' example hex numbers
                sb.Append(If(CheckBoxCustomFormatLeadingZeros.Checked, "000000000098BE70", "98BE70"))
            Else
                ' example decimal numbers
                sb.Append(If(CheckBoxCustomFormatLeadingZeros.Checked, "000010010224", "10010224"))
            End If

            ' Date and time use the current clock, so the preview changes between refreshes; with
            ' no delimiter selected they run straight onto the number.
            If CheckBoxCustomFormatDate.Checked Then
                sb.Append(getCustomFormatFieldDelimiter)
                sb.Append(Now.ToString("dd.MM.yy"))
            End If

            If CheckBoxCustomFormatTime.Checked Then
                sb.Append(getCustomFormatFieldDelimiter)
                sb.Append(Now.ToString("HH:mm:ss"))
            End If

            result = sb.ToString
        End If

        Return result
    End Function

    ''' <summary>
    ''' Appends the selected delimiter to prefix: space, comma and semicolon are appended as
    ''' themselves and tab is shown as "_". Any other selection, including 0, returns prefix
    ''' unchanged, so "RR" with ';' gives "RR;" and with none gives "RR". Called without an argument
    ''' it returns only the delimiter.
    ''' </summary>
    Private Function getCustomFormatFieldDelimiter(Optional ByVal prefix As String = "") As String
        Dim iValue As Integer

        iValue = CInt(ComboBoxCustomFormatFieldDelimiter.SelectedValue)
        Select Case Chr(iValue)
            Case " "c, ","c, ";"c
                prefix = prefix + Chr(iValue)
            Case ControlChars.Tab
                prefix = prefix + "_"
        End Select

        Return (prefix)
    End Function

    ''' <summary>
    ''' Enables or disables every control that matters only in formatted mode; the command prompt
    ''' check box stays enabled because the unformatted sample also uses it.
    ''' </summary>
    Private Sub enableCustomFormatControls(ByVal enable As Boolean)
        GroupBoxCustomFormatInitialCharacter.Enabled = enable
        GroupBoxCustomFormatTagType.Enabled = enable

        CheckBoxCustomFormatAnimalFlag.Enabled = enable
        CheckBoxCustomFormatReservedField.Enabled = enable
        CheckBoxCustomFormatRetaggingCounter.Enabled = enable
        CheckBoxCustomFormatUserCode.Enabled = enable
        CheckBoxCustomFormatDataBlockFlag.Enabled = enable
        GroupBoxCustomFormatCountryCodeFormat.Enabled = enable

        CheckBoxCustomFormatDate.Enabled = enable
        CheckBoxCustomFormatTime.Enabled = enable
        GroupBoxCustomFormatNumberFormat.Enabled = enable
        GroupBoxCustomFormatFieldDelimiter.Enabled = enable
    End Sub

    ''' <summary>
    ''' Any change of the selected output format refreshes the visible output-format settings.
    ''' </summary>
    Private Sub controlOutputFormat_ValueChanged(ByVal sender As ucParComboBox2) Handles controlOutputFormat.ValueChanged
        showOutputFormatSettings()
    End Sub

    ''' <summary>
    ''' Both ICODE handlers pass rbCustomFormatICodeFormatted.Checked, so whichever fires, the
    ''' result matches the formatted button; switching modes raises both events and refreshes the
    ''' preview twice.
    ''' </summary>
    Private Sub rbCustomFormatICodeFormatted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatICodeFormatted.CheckedChanged
        ' is checkedChanged so the event is also raised when false.
        enableCustomFormatControls(rbCustomFormatICodeFormatted.Checked)
        ' Refreshing here keeps the preview in step with the enable state just set.
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatICodeUnformatted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatICodeUnformatted.CheckedChanged
        ' is checkedChanged so the event is also raised when false.
        enableCustomFormatControls(rbCustomFormatICodeFormatted.Checked)
        showOutputFormatExampleString()
    End Sub

    ''' <summary>
    ''' This and the following handlers only refresh the preview; no parameter is written until
    ''' outputFormatControlsToValues runs.
    ''' </summary>
    Private Sub CheckBoxCustomFormatCommandPrompt_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatCommandPrompt.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub ComboBoxCustomFormatInitialCharacter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCustomFormatInitialCharacter.SelectedIndexChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatTagTypeNone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatTagTypeNone.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatTagTypeAllflex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatTagTypeAllflex.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatTagTypeTiris_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatTagTypeTiris.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatAnimalFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatAnimalFlag.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatReservedField_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatReservedField.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatRetaggingCounter_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatRetaggingCounter.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatUserCode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatUserCode.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatDataBlockFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatDataBlockFlag.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatCountryCodeNone_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatCountryCodeNone.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatCountryCodeNumeric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatCountryCodeNumeric.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatCountryCodeAlfaNumeric_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatCountryCodeAlfaNumeric.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatDate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatDate.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatTime_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatTime.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatNumberFormatDecimal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatNumberFormatDecimal.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub rbCustomFormatNumberFormatHex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCustomFormatNumberFormatHex.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub CheckBoxCustomFormatLeadingZeros_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxCustomFormatLeadingZeros.CheckedChanged
        showOutputFormatExampleString()
    End Sub

    Private Sub ComboBoxCustomFormatFieldDelimiter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCustomFormatFieldDelimiter.SelectedIndexChanged
        showOutputFormatExampleString()
    End Sub

    ''' <summary>
    ''' The printer example line is redrawn only when the printer-format tab becomes the selected
    ''' tab.
    ''' </summary>
    Private Sub TabControlReaderSettings_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlReaderSettings.SelectedIndexChanged
        If TabControlReaderSettings.SelectedTab Is TabPageReaderSettingsPrinterFormat Then
            printerShowExampleLine()
        End If
    End Sub

    ''' <summary>
    ''' Opens the update menu with its corner at the centre of the firmware update button, dropping
    ''' up and to the right.
    ''' </summary>
    Private Sub showContextMenuUpdate()
        Dim ctrl As Control

        ctrl = ButtonFirmwareUpdate

        ' Width / 2 is floating-point division; the result is converted to Integer when passed to
        ' Point.
        ContextMenuUpdate.Show(ctrl, New Point(ctrl.Width / 2, ctrl.Height / 2), ToolStripDropDownDirection.AboveRight)
    End Sub

    ''' <summary>
    ''' The device dialog: finds the reader at its USB port and updates it through its drive.
    ''' </summary>
    Private Sub showMyDevice()
        ' The Using block disposes the dialog once it closes.
        Using f As New FormDeviceUpdate
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Holding Shift opens the device dialog; a plain click shows the menu for choosing the update
    ''' target.
    ''' </summary>
    Private Sub ButtonFirmwareUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFirmwareUpdate.Click
        If My.Computer.Keyboard.ShiftKeyDown Then
            showMyDevice()
        Else
            showContextMenuUpdate()
        End If
    End Sub

    Private Sub updateFirmware_reader()
        updateFirmware(CDleMachine.UpdateTargetConstants.READER)
    End Sub

    Private Sub updateFirmware_bluetooth()
        updateFirmware(CDleMachine.UpdateTargetConstants.BLUETOOTH)
    End Sub

    Private Sub updateFirmware_wlan()
        updateFirmware(CDleMachine.UpdateTargetConstants.WLAN)
    End Sub

    ''' <summary>
    ''' Opens the firmware update dialog for the given target and broadcasts a configuration change
    ''' only when the dialog reports that an update was started, so a cancelled dialog notifies no
    ''' one.
    ''' </summary>
    Private Sub updateFirmware(ByVal target As CDleMachine.UpdateTargetConstants)
        Dim dlg As New FormFirmwareUpdate With {
            .ShowInTaskbar = False,
            .UpdateTarget = target
        }

        openDialog(dlg, Me)
        If dlg.UpdateWasStarted Then
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_READERSETTINGS_CONFIG_CHANGED)
        End If
    End Sub

    Private Sub menuItemUpdateReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemUpdateReader.Click
        updateFirmware_reader()
    End Sub

    Private Sub menuItemUpdateBluetooth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemUpdateBluetooth.Click
        updateFirmware_bluetooth()
    End Sub

    Private Sub menuItemUpdateWlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItemUpdateWlan.Click
        updateFirmware_wlan()
    End Sub

    ''' <summary>
    ''' The dialog is shown modally and disposed right after it closes.
    ''' </summary>
    Private Sub customBarcodeConfiguration()
        Dim dlg As New FormBarcodeCustomConfig

        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub LabelBarcodeCustomConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBarcodeCustomConfig.Click
        ' The custom barcode configuration dialog opens only when the label is clicked with both
        ' Ctrl and Shift held.
        If My.Computer.Keyboard.CtrlKeyDown AndAlso My.Computer.Keyboard.ShiftKeyDown Then
            customBarcodeConfiguration()
        End If
    End Sub

    ''' <summary>
    ''' Enables the HID suffix control only for BluetoothProfile values 2 and 4 and disables it for
    ''' every other value; nothing happens while controlBtHidSuffix is Nothing.
    ''' </summary>
    Private Sub controlBluetoothProfile_ValueChanged(ByVal sender As ucParComboBox2) Handles controlBluetoothProfile.ValueChanged
        If Not Me.controlBtHidSuffix Is Nothing Then
            Dim bEnabled As Boolean = False
            Dim iValue As Integer = getControlValueFromKey("BluetoothProfile")

            Select Case iValue
                Case 2, 4
                    bEnabled = True
            End Select

            Me.controlBtHidSuffix.Enabled = bEnabled
        End If
    End Sub

    ''' <summary>
    ''' Unit and output format controls are enabled only when ThermoChipEnable is 1, and each is
    ''' checked for Nothing separately; the preview is refreshed because the temperature suffix
    ''' depends on this setting.
    ''' </summary>
    Private Sub controlThermoChipEnable_ValueChanged(ByVal sender As ucParComboBox2) Handles controlThermoChipEnable.ValueChanged
        If Not controlThermoChipUnit Is Nothing Then
            controlThermoChipUnit.Enabled = (getControlValueFromKey("ThermoChipEnable") = 1)
        End If

        If Not controlThermoChipOutputFormat Is Nothing Then
            controlThermoChipOutputFormat.Enabled = (getControlValueFromKey("ThermoChipEnable") = 1)
        End If

        showOutputFormatExampleString()
    End Sub

    ''' <summary>
    ''' The temperature output format decides which suffix text the ASCII samples show.
    ''' </summary>
    Private Sub controlThermoChipOutputFormat_ValueChanged(ByVal sender As ucParComboBox2) Handles controlThermoChipOutputFormat.ValueChanged
        showOutputFormatExampleString()
    End Sub

    ''' <summary>
    ''' The unit selects between the 98.5 and 37.0 suffix texts in the preview.
    ''' </summary>
    Private Sub controlThermoChipUnit_ValueChanged(ByVal sender As ucParComboBox2) Handles controlThermoChipUnit.ValueChanged
        showOutputFormatExampleString()
    End Sub

End Class
