' Keeps a table of translated UI captions, keyed "formId.tag.textType", and moves text between
' that table, Windows Forms control trees and INI-style language files. The registerCaption*
' methods walk a form's controls and copy their current texts and tooltips into captionTable. The
' setCaption* methods walk the same tree and replace texts with what getCaption finds.
' load_strings_from_lngFile fills the table from a file's [Strings] section, and saveCaptionTable
' writes it back grouped by the key's first number. Unless clearAll is set, a file only overrides
' keys already in the table, so registration or resetCaptionTable must come before loading, and
' setAllCaptions after it.
Option Explicit On

Imports System.Text

Module modTranslation


    ''' <summary>
    ''' The public makeFileTypeString_language joins these two constants into the header type
    ''' string, e.g. "&lt;app name&gt; Language File, File Version 1.00"; the private overload
    ''' spells out the same text.
    ''' </summary>
    Private Const FILE_TYPE As String = "Language File"
    Private Const FILE_VERSION As String = "File Version 1.00"

    Private Const INISECTIONNAME_STRINGS As String = "Strings"
    ''' <summary>
    ''' Written as the section line by saveCaptionTable; the section name alone is used when reading
    ''' keys back.
    ''' </summary>
    Private Const INISECTIONLINE_STRINGS As String = "[" & INISECTIONNAME_STRINGS & "]"

    Public string_table_initialized As Boolean
    Public translationToolActive As Boolean = False
    Public translationModeDeveloper As Boolean
    Private keySorter As New CKeySorter()
    ''' <summary>
    ''' Replaced by a new instance when loading with clearAll and by resetCaptionTable, so a
    ''' reference held elsewhere can go stale after those calls.
    ''' </summary>
    Public captionTable As New SortedDictionary(Of String, String)(keySorter)
    ''' <summary>
    ''' Read by getCaption when English is selected and copied by resetCaptionTable; while it is
    ''' Nothing, English lookups return Nothing and resetCaptionTable leaves captionTable as it is.
    ''' </summary>
    Public captionTable_english As SortedDictionary(Of String, String)

    Private bShowAllReaderSettings As Boolean = False

    ''' <summary>
    ''' The numeric value becomes the last key segment: 0 for a Text caption, 1 for a tooltip.
    ''' </summary>
    Enum TEXTTYPE
        TT_TEXT = 0
        TT_TOOLTIPTEXT = 1
    End Enum

    ''' <summary>
    ''' English makes getCaption read captionTable_english; Lng loads the file named in the
    ''' settings; Custom loads the default language file.
    ''' </summary>
    Enum enumLngSelection
        Custom = 0
        English = 1
        Lng = 2
    End Enum
    Public lngSelection As enumLngSelection


    Public Function use_english_caption_table() As Boolean
        Return (mySettings.lngSelection = enumLngSelection.English)
    End Function


    ''' <summary>
    ''' Has three results: Nothing for a null or missing key, "" when the stored value is Nothing,
    ''' otherwise the stored value. Unlike getCaption, it restores no control characters and adds no
    ''' developer prefix.
    ''' </summary>
    Public Function readCaptionFromDictionary(key As String, dict As SortedDictionary(Of String, String)) As String
        If key Is Nothing Then Return Nothing

        Dim caption As String = ""
        Dim b As Boolean = dict.TryGetValue(key, caption)
        If Not b Then Return Nothing

        If caption Is Nothing Then Return ""
        Return caption
    End Function


    ''' <summary>
    ''' Nothing means "no translation, leave the control as it is", and every setter here checks for
    ''' it. A null key comes from _build_key_object when the object has no usable numeric Tag.
    ''' </summary>
    Public Function getCaption(key As String) As String
        If key Is Nothing Then Return Nothing

        Dim caption As String = ""
        Dim b As Boolean
        If use_english_caption_table() Then
            If captionTable_english Is Nothing Then Return Nothing

            b = captionTable_english.TryGetValue(key, caption)
            If Not b Then Return Nothing

        Else
            b = captionTable.TryGetValue(key, caption)
            If Not b Then Return Nothing

        End If

        ' registerCaption stores values after replaceControlCharacters; the paired restore call is
        ' applied here, so the table keeps the stored form and controls receive the restored one.
        caption = modUtl.restoreControlCharacters(caption)

        'merge key into caption
        If translationModeDeveloper Then
            ' Example: key "3.12.0" with caption "Save" becomes "3.12.0:Save", so the key of each
            ' control shows on screen.
            caption = key & ":" & caption
        End If

        Return caption
    End Function

    ''' <summary>
    ''' o is late-bound, so it only needs a Text property; this lets ToolStripItem and ColumnHeader,
    ''' which are not Controls, share this path. Text is assigned only when it differs.
    ''' </summary>
    Public Sub setCaption_text(o As [Object], formId As String)
        Dim key As String = buildCaptionKey_text(o, formId)
        Dim caption As String = getCaption(key)

        If caption IsNot Nothing AndAlso caption <> o.Text Then
            o.Text = caption
        End If
    End Sub


    ''' <summary>
    ''' Does nothing without a ToolTip component, and calls SetToolTip only when the text changes.
    ''' </summary>
    Public Sub setCaption_toolTipText(c As Control, formId As String, tt As ToolTip)
        Dim key As String = buildCaptionKey_toolTipText(c, formId)
        Dim caption As String = getCaption(key)

        If caption IsNot Nothing Then
            If (tt IsNot Nothing) AndAlso tt.GetToolTip(c) <> caption Then
                tt.SetToolTip(c, caption)
            End If
        End If

    End Sub


    ''' <summary>
    ''' A TabPage carries its own ToolTipText property, so no ToolTip component is needed here.
    ''' </summary>
    Public Sub setCaption_toolTipText_tabPage(tp As TabPage, formId As String)
        Dim key As String = buildCaptionKey_toolTipText(tp, formId)
        Dim caption As String = getCaption(key)

        If caption IsNot Nothing Then
            If tp.ToolTipText <> caption Then
                tp.ToolTipText = caption
            End If
        End If

    End Sub

    Public Sub setCaption_control(c As Control, formId As String, tt As ToolTip)

        ' The Text of a NumericUpDown shows its value, so a caption here would overwrite the
        ' number.
        If Not TypeOf c Is NumericUpDown Then
            setCaption_text(c, formId)
        End If
        ' A TabPage always takes the ToolTipText route, even when a ToolTip component is supplied.
        If TypeOf c Is TabPage Then
            setCaption_toolTipText_tabPage(DirectCast(c, TabPage), formId)
        Else
            If tt IsNot Nothing Then
                setCaption_toolTipText(c, formId, tt)
            End If
        End If

    End Sub


    Public Sub setCaption_toolStripItem(tsi As ToolStripItem, formId As String)

        setCaption_text(tsi, formId)

        'class ToolStripItem does not have a property "ToolTipText".
        'Therefore a manual call is necessary.
        Dim key As String = buildCaptionKey_toolTipText(tsi, formId)
        Dim caption As String = getCaption(key)

        If caption IsNot Nothing Then
            If caption <> tsi.ToolTipText Then
                tsi.ToolTipText = caption
            End If
        End If

        ' Drop-down children are handled recursively with the same formId, so nesting depth
        ' doesn't affect the key.
        If TypeOf tsi Is ToolStripDropDownItem Then
            For Each tsdi As ToolStripItem In (DirectCast(tsi, ToolStripDropDownItem)).DropDownItems
                setCaption_toolStripItem(tsdi, formId)
            Next
        End If

    End Sub


    Public Sub setCaptions_toolstrip(ts As ToolStrip, formId As String)
        For Each tsi As ToolStripItem In ts.Items
            setCaption_toolStripItem(tsi, formId)
        Next
    End Sub


    Public Sub setCaption_textBox(tb As TextBox, formId As String, tt As ToolTip)
        'textboxes are not initialized with the control name
        'controlGetHint() is used instead.

        If tt IsNot Nothing Then setCaption_toolTipText(tb, formId, tt)

    End Sub

    '-----------------------------------------------------------------------------------------------

    Public Sub setHint(hnd As System.IntPtr, strHint As String)
        Call controlSetHint(hnd, strHint)
    End Sub

    'Use in Forms/modules
    Public Sub setHint(hnd As System.IntPtr, stringId As SID)
        Dim hint As String = _SID(stringId)
        Call controlSetHint(hnd, hint)
    End Sub

    '-----------------------------------------------------------------------------------------------

    Public Sub setCaption_columnHeader(ch As ColumnHeader, formId As String)
        'ColumnHeader is not initialized with the control name
        'To avoid wrong translations, store 
        '        keyString = buildCaptionKey_text(ch, formId)
        'in Tag property.

        setCaption_text(ch, formId)
    End Sub


    ''' <summary>
    ''' Column headers are not in the Controls collection, so they are reached through the Columns
    ''' list.
    ''' </summary>
    Public Sub setCaptions_listView(lv As ListView, formId As String)
        For Each ch As ColumnHeader In lv.Columns
            setCaption_columnHeader(ch, formId)
        Next
    End Sub


    ''' <summary>
    ''' When parentControl is a Form, its Tag replaces keyPrefix and serves as the formId for the
    ''' whole subtree. Nested controls inherit that prefix through the recursion, and child Forms
    ''' are skipped, so each form gets its own pass.
    ''' </summary>
    Public Sub setCaptions_form(parentControl As Control, keyPrefix As String, tt As ToolTip)
        If TypeOf parentControl Is Form Then keyPrefix = CStr(parentControl.Tag)

        For Each c As Control In parentControl.Controls
            If TypeOf c Is Form Then Continue For

            setCaption_control(c, keyPrefix, tt)

            ' Containers recurse. The type-specific passes for TextBox, ToolStrip and ListView run
            ' only when the control has no child controls.
            If c.HasChildren Then
                setCaptions_form(c, keyPrefix, tt)
            Else
                If TypeOf c Is TextBox Then
                    setCaption_textBox(DirectCast(c, TextBox), keyPrefix, tt)
                ElseIf TypeOf c Is ToolStrip Then
                    setCaptions_toolstrip(DirectCast(c, ToolStrip), keyPrefix)
                ElseIf TypeOf c Is ListView Then
                    setCaptions_listView(DirectCast(c, ListView), keyPrefix)
                End If
            End If
        Next

    End Sub


    ''' <summary>
    ''' Sets the text of every node of the tree whose Name, its caption key, has a caption.
    ''' </summary>
    Public Sub tv_updateCaptions(nodes As TreeNodeCollection)
        ' Keys come straight from node.Name with no formId. Children are visited even when their
        ' parent has no caption.
        For Each node As TreeNode In nodes
            Dim caption As String = getCaption(node.Name)
            If caption IsNot Nothing Then node.Text = caption
            tv_updateCaptions(node.Nodes)
        Next
    End Sub

    Public Sub tv_updateCaptions(tv As TreeView)
        tv_updateCaptions(tv.Nodes)
    End Sub

    ''' <summary>
    ''' The convenience overloads default keyPrefix to the control's Tag; for a Form that Tag would
    ''' replace it anyway.
    ''' </summary>
    Public Sub setCaptions_form(parentControl As Control, keyPrefix As String)
        setCaptions_form(parentControl, keyPrefix, Nothing)
    End Sub

    Public Sub setCaptions_form(parentControl As Control, tt As ToolTip)
        setCaptions_form(parentControl, CStr(parentControl.Tag), tt)
    End Sub

    Public Sub setCaptions_form(parentControl As Control)
        setCaptions_form(parentControl, CStr(parentControl.Tag), Nothing)
    End Sub


    Public Sub setAllCaptions()
        For Each o As Object In My.Application.OpenForms
            ' The call is late-bound, so each open form needs a setCaptions method found by name;
            ' hasMethod filters out forms without one before the call is made.
            If hasMethod(o, "setCaptions") Then
                o.setcaptions()
            End If
        Next

        'setting the captions destroys the lists myComboBoxTagnumber and myComboBoxAlertnumber
        'So they have to be updated:
        myReaderSettings.update_parameterListItems()
    End Sub

    '-----------------------------------------------------------------------------------------------
    '-----------------------------------------------------------------------------------------------
    Public Sub registerCaption(key As String, value As String)
        ' A null key is dropped, so objects without a valid numeric Tag are never registered.
        ' Assigning through the indexer overwrites, so for a duplicate key the last registration
        ' wins.
        If key Is Nothing Then Exit Sub

        captionTable(key) = modUtl.replaceControlCharacters(value)

    End Sub

    Public Sub registerCaption_control(keyPrefix As String, c As Control, tt As ToolTip)
        ' Text is registered even when empty, so the key exists and a later non-clearAll load can
        ' fill it.
        registerCaption(buildCaptionKey_text(c, keyPrefix), c.Text)

        If tt IsNot Nothing Then
            registerCaption(buildCaptionKey_toolTipText(c, keyPrefix), tt.GetToolTip(c))
        End If
    End Sub

    ''' <summary>
    ''' Only the tooltip is registered for TextBox and ComboBox, so the text the user typed or the
    ''' selected item never enters the table.
    ''' </summary>
    Public Sub registerCaption_textBox(keyPrefix As String, c As Control, tt As ToolTip)
        If tt IsNot Nothing Then
            registerCaption(buildCaptionKey_toolTipText(c, keyPrefix), tt.GetToolTip(c))
        End If
    End Sub

    Public Sub registerCaption_comboBox(keyPrefix As String, c As ComboBox, tt As ToolTip)

        If tt IsNot Nothing Then
            registerCaption(buildCaptionKey_toolTipText(c, keyPrefix), tt.GetToolTip(c))
        End If

    End Sub

    Public Sub registerCaption_toolStripItem(keyPrefix As String, tsi As ToolStripItem)

        registerCaption(buildCaptionKey_text(tsi, keyPrefix), tsi.Text)
        registerCaption(buildCaptionKey_toolTipText(tsi, keyPrefix), tsi.ToolTipText)
        If TypeOf tsi Is ToolStripDropDownItem Then
            For Each tsdi As ToolStripItem In (DirectCast(tsi, ToolStripDropDownItem)).DropDownItems
                registerCaption_toolStripItem(keyPrefix, tsdi)
            Next
        End If

    End Sub

    Public Sub registerCaption_columnHeader(keyPrefix As String, ch As ColumnHeader)
        registerCaption(buildCaptionKey_text(ch, keyPrefix), ch.Text)
    End Sub

    Public Sub registerCaption_object(keyPrefix As String, o As Object, tt As ToolTip)

        ' The first matching TypeOf wins. ToolStripItem and ColumnHeader are not Controls, so they
        ' need their own branches before the Else branch casts to Control.
        Select Case True
            Case TypeOf o Is ComboBox
                registerCaption_comboBox(keyPrefix, DirectCast(o, ComboBox), tt)

            Case TypeOf o Is TextBox
                registerCaption_textBox(keyPrefix, DirectCast(o, Control), tt)

            Case TypeOf o Is ToolStripItem
                registerCaption_toolStripItem(keyPrefix, DirectCast(o, ToolStripItem))

            Case TypeOf o Is ColumnHeader
                registerCaption_columnHeader(keyPrefix, DirectCast(o, ColumnHeader))

            Case Else
                registerCaption_control(keyPrefix, DirectCast(o, Control), tt)
        End Select
    End Sub

    Public Sub registerCaptions_toolStrip(formId As String, tt As ToolStrip)

        For Each tsi As ToolStripItem In tt.Items
            registerCaption_toolStripItem(formId, tsi)
        Next

    End Sub

    Public Sub registerCaptions_listView(formId As String, lv As ListView)

        For Each ch As ColumnHeader In lv.Columns
            registerCaption_columnHeader(formId, ch)
        Next

    End Sub

    ''' <summary>
    ''' Mirrors setCaptions_form with tt before keyPrefix. Here ToolStrip items and ListView columns
    ''' are collected only for controls without child controls.
    ''' </summary>
    Public Sub registerCaptions_form(parentControl As Control, tt As ToolTip, keyPrefix As String)
        If TypeOf parentControl Is Form Then keyPrefix = CStr(parentControl.Tag)

        For Each c As Control In parentControl.Controls
            If TypeOf c Is Form Then Continue For

            registerCaption_object(keyPrefix, c, tt)

            If c.HasChildren Then
                registerCaptions_form(c, tt, keyPrefix)
            ElseIf TypeOf c Is System.Windows.Forms.ToolStrip Then
                registerCaptions_toolStrip(keyPrefix, DirectCast(c, ToolStrip))
            ElseIf TypeOf c Is System.Windows.Forms.ListView Then
                registerCaptions_listView(keyPrefix, DirectCast(c, ListView))
            End If
        Next
    End Sub

    '------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------

    Public Sub registerAllCaptions()

        ' Each form is registered in this fixed order. Since registerCaption overwrites, a key
        ' shared by two forms keeps the text of the later one.
        myForm1.registerCaptions()
        myFormAlertList.registerCaptions()
        myFormAppSettings.registerCaptions()
        myFormConnection.registerCaptions()
        myFormLinkList.registerCaptions()
        myFormMemory.registerCaptions()
        myFormReaderSettings.registerCaptions()
        myFormStartPage.registerCaptions()

        FormEditTag.registerCaptions()
        FormEditAlert.registerCaptions()
        FormMenu.registerCaptions()
        FormOptions.registerCaptions()
        FormEditListOption.registerCaptions()
        myFormTaskdefs.registerCaptions()

        FormFirmwareUpdate.registerCaptions()

        FormImportDoublesToLinkList.registerCaptions()
        FormImportCsvAssistant.registerCaptions()
        FormSoftwareUpdate.registerCaptions()
        FormEditVID.registerCaptions()

    End Sub

    '------------------------------------------------------------------------------------
    'create caption key for control o
    '
    'key = formId.tag.textType
    '------------------------------------------------------------------------------------
    Private Function _build_key_object(o As Object, formId As String, textTypeId As String) As String
        ' Example: formId "3", Tag 12 and TT_TOOLTIPTEXT give "3.12.1". The key stays Nothing when
        ' formId is empty or Nothing (VB treats Nothing as equal to ""), when Tag is empty, or
        ' when isStringUint rejects it. textTypeId is a String, so the enum arrives as "0" or "1".
        Dim key As String = Nothing

        If formId <> "" AndAlso o.Tag IsNot Nothing AndAlso CStr(o.tag).Length >= 1 Then
            If isStringUint(o.tag) Then
                key = formId & "." & o.Tag & "." & textTypeId
            End If
        End If

        Return key
    End Function

    Public Function buildCaptionKey_text(o As Object, formId As String) As String
        Return _build_key_object(o, formId, TEXTTYPE.TT_TEXT)
    End Function


    Public Function buildCaptionKey_toolTipText(o As Object, formId As String) As String
        Return _build_key_object(o, formId, TEXTTYPE.TT_TOOLTIPTEXT)
    End Function


    ''' <summary>
    ''' A file with the wrong header type raises an error box and leaves captionTable untouched.
    ''' Otherwise the table is rebuilt empty when clearAll is set or it is Nothing, then filled key
    ''' by key from the [Strings] section.
    ''' </summary>
    Public Sub load_strings_from_lngFile(fullFileName As String, clearAll As Boolean)
        Dim kf As New CFile(fullFileName)
        kf.ReadFileHeader()
        If Not isOk_FileTypeString_language(kf.FileType) Then
            Call CGuiHelper.MsgBoxError_wrong_file_type(fullFileName)
            Exit Sub
        End If

        If (captionTable Is Nothing) OrElse clearAll Then
            captionTable = New SortedDictionary(Of String, String)(keySorter)
        End If

        'initialize variables
        Dim codePage As Integer = 0   'no code page conversion
        ' Code page conversion only happens with lngAutoConvert, and only when the file name
        ' carries a culture.
        If myAppSettings.lngAutoConvert Then
            codePage = getCodePageFromFilename(fullFileName)
            ' If the file's code page resolves to the same Encoding object as the system default,
            ' re-decoding would change nothing, so codePage falls back to 0.
            If System.Text.Encoding.GetEncoding(codePage) Is System.Text.Encoding.GetEncoding(0) Then
                codePage = 0 'No code page number detected in filename
            End If
        End If

        'local variables
        Dim strStringsSection As String = INISECTIONNAME_STRINGS

        'read all keys from file
        Dim keys As String() = INIAccess.INIReadKeyNames(fullFileName, strStringsSection)
        'enumerate all keys and read their corresponding values from file
        Dim key As String
        Dim caption As String
        For Each key In keys
            ' Unless clearAll is set, only keys already in captionTable are taken over from the
            ' file. Any file entry whose key was never registered, or copied in by
            ' resetCaptionTable, is then ignored.
            If clearAll OrElse captionTable.ContainsKey(key) Then
                ' A key without a value reads as "". registerCaption then stores it in encoded
                ' form.
                caption = INIAccess.INIRead(fullFileName, strStringsSection, key, "")
                If codePage <> 0 Then
                    caption = convertToCodepage(caption, codePage)
                End If

                registerCaption(key, caption)
            End If
        Next key
    End Sub

    ''' <summary>
    ''' Reads one value from the given section, returning "" when the key is absent.
    ''' </summary>
    Private Function load_string_from_lngFile(fullFileName As String, strStringsSection As String, key As String) As String
        Dim caption As String = INIAccess.INIRead(fullFileName, strStringsSection, key, "")

        Return caption

    End Function

    'load_strings_from_current_lngFile() function loads strings and sets them to captionTable dictionary
    Public Sub load_strings_from_current_lngFile_org(clearAll As Boolean)
        ' Unlike load_strings_from_current_lngFile, this starts from the current language file
        ' path, switches to the default file for Custom or a bad header, and never searches by
        ' culture.
        Dim lngFile As String = myPath.getFullFileName_current_lngFile()

        If (mySettings.lngSelection = modTranslation.enumLngSelection.Custom) OrElse Not is_lng_file_header_ok(lngFile) Then
            lngFile = myPath.getFullFileName_default_lngFile()
        End If

        load_strings_from_lngFile(lngFile, clearAll)

    End Sub

    ''' <summary>
    ''' Returns "" when no file name is set or when the file's header type doesn't match. The caller
    ''' then uses the default file.
    ''' </summary>
    Private Function get_selected_lng_fileName() As String
        Dim lngFileName As String = mySettings.LngFileName
        If lngFileName = String.Empty Then
            Return String.Empty
        Else
            Dim lngFullFileName = myPath.get_fullFileName_lngfile(lngFileName)
            If is_lng_file_header_ok(lngFullFileName) Then
                Return lngFullFileName
            Else
                Return String.Empty
            End If
        End If
    End Function

    ''' <summary>
    ''' Only runs for the Lng selection, and logs just the first problem found: empty name, missing
    ''' file, or bad header.
    ''' </summary>
    Public Sub log_errors_selected_lng_file()
        Dim lngSelection As modTranslation.enumLngSelection = mySettings.lngSelection
        If lngSelection <> enumLngSelection.Lng Then
            Exit Sub
        End If

        Dim lngFileName As String = mySettings.LngFileName
        If lngFileName = String.Empty Then
            myLogFile.Log_msg("lngFileName=empty in check_selected_lng_file()")
            Return
        End If

        Dim lngFullFileName = myPath.get_fullFileName_lngfile(lngFileName)
        If Not System.IO.File.Exists(lngFullFileName) Then
            myLogFile.Log_fileNotFound(lngFullFileName)
        ElseIf Not is_lng_file_header_ok(lngFullFileName) Then
            myLogFile.Log_msg("file corrupt")
        End If

    End Sub

    ''' <summary>
    ''' Picks the selected file for Lng, with the default file as fallback, or the default file for
    ''' Custom. A file failing the header check is replaced by a search on the current UI culture.
    ''' If that search returns "", nothing is loaded and captionTable keeps its content.
    ''' </summary>
    Public Sub load_strings_from_current_lngFile(clearAll As Boolean)
        Dim lngFile As String = ""
        Dim lngSelection As modTranslation.enumLngSelection = mySettings.lngSelection
        Select Case lngSelection
            Case enumLngSelection.Lng
                lngFile = get_selected_lng_fileName()
                If lngFile = String.Empty Then
                    lngFile = myPath.getFullFileName_default_lngFile()
                End If
            Case enumLngSelection.Custom
                lngFile = myPath.getFullFileName_default_lngFile()
        End Select

        If Not is_lng_file_header_ok(lngFile) Then
            lngFile = find_lngFile_from_cultureInfo(System.Globalization.CultureInfo.CurrentUICulture)
        End If

        If lngFile <> String.Empty Then
            load_strings_from_lngFile(lngFile, clearAll)
        End If
    End Sub

    Private Function isOk_FileTypeString_language(fileType As String) As Boolean
        ' Two application names are accepted, and the comparison ignores case because of
        ' CompareMethod.Text.
        If StrComp(fileType, makeFileTypeString_language(CApp.getAppName_selverix()), CompareMethod.Text) = 0 Then
            Return True
        End If
        If StrComp(fileType, makeFileTypeString_language(CApp.getAppName_senselink()), CompareMethod.Text) = 0 Then
            Return True
        End If
        Return False  'file type is not SenseLink Translationtable
    End Function

    Private Function makeFileTypeString_language(appName As String) As String
        Return appName + " Language File, File Version 1.00"
    End Function


    Public Function makeFileTypeString_language() As String
        Return CApp.getAppName() & " " & FILE_TYPE & ", " & FILE_VERSION
    End Function


    ''' <summary>
    ''' Produces three lines, each starting with ';' so INI readers treat them as comments: a rule
    ''' of 71 dashes, a tab-indented title, and the rule again.
    ''' </summary>
    Private Function makeCommentSection(comment As String) As String
        Dim sb As New StringBuilder
        Dim str As String = ";" & New String("-"c, 71)

        sb.AppendLine(str)
        sb.AppendLine(";" & vbTab & comment)
        sb.AppendLine(str)

        Return sb.ToString()
    End Function


    ''' <summary>
    ''' Walks backwards so that Remove never shifts entries not yet visited. With the list sorted in
    ''' reverse, this emits lines in ascending key order. Removing the taken entries keeps later
    ''' sections and Misc from repeating them. A negative number takes every remaining entry.
    ''' </summary>
    Private Function extractStringsForCertainKey(stringList As List(Of KeyValuePair(Of String, String)), MSKeyNumber As Integer) As String
        Dim sb As New StringBuilder
        Dim kvp As KeyValuePair(Of String, String)
        For i As Integer = stringList.Count - 1 To 0 Step -1
            kvp = stringList(i)
            If (getKeyFirstNumber(kvp) = MSKeyNumber) OrElse (MSKeyNumber < 0) Then
                'MSKeyNumber < 0 means * any number
                sb.AppendLine(kvp.Key & "=" & modUtl.replaceControlCharacters(kvp.Value))
                stringList.Remove(kvp)
            End If
        Next
        Return sb.ToString()
    End Function

    '-----------------------------------------------------------------------
    '-----------------------------------------------------------------------
    'format captionTable for storing into .lng File
    '-----------------------------------------------------------------------
    Private Function formatCaptionTableForFile() As String
        Dim sb As New StringBuilder
        ' Works on a copy, so removing entries while grouping leaves captionTable intact.
        Dim list As New List(Of KeyValuePair(Of String, String))(captionTable)

        ' Sorting is numeric per segment: "1.2.0" comes before "1.10.0", unlike plain string
        ' order.
        list.Sort(AddressOf sortKeysReverse)

        sb.Append(makeCommentSection("Messages"))
        ' Section numbers are the first key segment. Messages use 0, the same value as TT_TEXT.
        sb.AppendLine(extractStringsForCertainKey(list, CType(modTranslation.TEXTTYPE.TT_TEXT, Integer)))

        sb.Append(makeCommentSection("Main Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 1))

        sb.Append(makeCommentSection("Recorded Data Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 2))

        sb.Append(makeCommentSection("Linklist Data Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 3))

        sb.Append(makeCommentSection("Alertlist Data Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 4))

        sb.Append(makeCommentSection("Connection Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 5))

        sb.Append(makeCommentSection("Reader Settings Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 6))

        sb.Append(makeCommentSection("Program Settings Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 7))

        sb.Append(makeCommentSection("Start Page"))
        sb.AppendLine(extractStringsForCertainKey(list, 8))

        sb.Append(makeCommentSection("Navigation Menu"))
        sb.AppendLine(extractStringsForCertainKey(list, 10))

        sb.Append(makeCommentSection("Edit Transponder Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 11))

        sb.Append(makeCommentSection("Edit Alert Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 12))

        sb.Append(makeCommentSection("Window [Tasks]"))
        sb.AppendLine(extractStringsForCertainKey(list, 14))

        sb.Append(makeCommentSection("Options Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 16))

        sb.Append(makeCommentSection("Edit Options in Task Selection List"))
        sb.AppendLine(extractStringsForCertainKey(list, 17))

        sb.Append(makeCommentSection("Firmware Update Window"))
        sb.AppendLine(extractStringsForCertainKey(list, 18))

        sb.Append(makeCommentSection("Window [Import into Linklist] (show double numbers)"))
        sb.AppendLine(extractStringsForCertainKey(list, 19))

        sb.Append(makeCommentSection("Window [Import data into Linklist] (select data)"))
        sb.AppendLine(extractStringsForCertainKey(list, 20))

        sb.Append(makeCommentSection("Window [Software Updater]"))
        sb.AppendLine(extractStringsForCertainKey(list, 21))

        ' Numbers not listed above (9, 13, 15 and anything above 21) remain in the list and go
        ' under Misc, which is written only when something is left.
        If list.Count > 0 Then
            sb.Append(makeCommentSection("Misc"))
            sb.AppendLine(extractStringsForCertainKey(list, -1))
        End If

        Return sb.ToString()
    End Function


    '-----------------------------------------------------------------------
    '-----------------------------------------------------------------------
    Public Function saveCaptionTable() As Boolean
        ' Writes a header line, the [Strings] line and the grouped entries to the current language
        ' file, replacing it in the encoding from the app settings. Any exception is shown in a
        ' message box and makes the result False.
        Dim bSuccess As Boolean = False
        Dim sb As New System.Text.StringBuilder

        Try
            sb.AppendLine(CFile.makeFileHeader(makeFileTypeString_language()))
            sb.AppendLine(INISECTIONLINE_STRINGS)
            sb.Append(formatCaptionTableForFile())
            My.Computer.FileSystem.WriteAllText(myPath.getFullFileName_current_lngFile(), sb.ToString(), False, myAppSettings.getCodpage())
            bSuccess = True
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        Return bSuccess
    End Function

    '-----------------------------------------------------------------------
    '-----------------------------------------------------------------------
    Public Sub update_all_captions_from_lngFile(fullFileName As String)

        ' A missing file changes nothing and doesn't refresh the captions. The load is
        ' non-clearAll, so only keys already in captionTable are updated.
        If System.IO.File.Exists(fullFileName) Then
            Call load_strings_from_lngFile(fullFileName, False)

            setAllCaptions()
        End If
    End Sub

    '----------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------
    Private Sub resetCaptionTable()
        ' Starts again from the English table, so keys the next file lacks show English rather
        ' than the previous language. Any exception is reported in a message box.
        Try
            If (captionTable_english IsNot Nothing) Then
                captionTable = New SortedDictionary(Of String, String)(captionTable_english)
            End If

        Catch ex As System.Exception
            MsgBox(ex.StackTrace, MsgBoxStyle.Critical, ex.Message)
        End Try

    End Sub

    Public Sub update_all_captions_from_current_lngFile()
        Dim lngSelection As modTranslation.enumLngSelection = mySettings.lngSelection
        ' English is not loaded into captionTable, because getCaption reads captionTable_english
        ' directly in that mode.
        If lngSelection <> enumLngSelection.English Then
            resetCaptionTable()
            load_strings_from_current_lngFile(False)
        End If
        setAllCaptions()
    End Sub


    ''' <summary>
    ''' Compares up to three dot-separated segments as integers, treating a missing segment as 0.
    ''' Example: "9.3.1" sorts before "10.1.0", and "2.5" equals "2.5.0". Every segment must be
    ''' numeric, or CInt throws.
    ''' </summary>
    Public Function sortKeys(kvp1 As KeyValuePair(Of String, String), kvp2 As KeyValuePair(Of String, String)) As Integer
        Dim key1str As String = kvp1.Key
        Dim key2str As String = kvp2.Key

        Dim key1strArr As String() = key1str.Split(New Char() {"."c})
        Dim key2strArr As String() = key2str.Split(New Char() {"."c})
        Dim key1 As Integer = 0, key2 As Integer = 0

        If key1strArr.Length > 0 Then key1 = CInt(key1strArr(0))
        If key2strArr.Length > 0 Then key2 = CInt(key2strArr(0))

        If key1 > key2 Then
            Return 1
        ElseIf key1 < key2 Then
            Return -1
        Else
            key1 = 0
            key2 = 0
            If key1strArr.Length > 1 Then key1 = CInt(key1strArr(1))
            If key2strArr.Length > 1 Then key2 = CInt(key2strArr(1))

            If key1 > key2 Then
                Return 1
            ElseIf key1 < key2 Then
                Return -1
            Else
                key1 = 0
                key2 = 0
                If key1strArr.Length > 2 Then key1 = CInt(key1strArr(2))
                If key2strArr.Length > 2 Then key2 = CInt(key2strArr(2))

                If key1 > key2 Then
                    Return 1
                ElseIf key1 < key2 Then
                    Return -1
                Else
                    Return 0
                End If
            End If
        End If
    End Function


    Public Function sortKeysReverse(kvp1 As KeyValuePair(Of String, String), kvp2 As KeyValuePair(Of String, String)) As Integer
        Return -sortKeys(kvp1, kvp2)
    End Function


    ''' <summary>
    ''' Supplies the section number used by extractStringsForCertainKey. As in sortKeys, the first
    ''' segment must be numeric.
    ''' </summary>
    Private Function getKeyFirstNumber(kvp As KeyValuePair(Of String, String)) As Integer
        Dim key1str As String = kvp.Key
        Dim key1strArr As String() = key1str.Split(New Char() {"."c})
        Dim key1 As Integer = -1

        If key1strArr.Length > 0 Then
            key1 = CInt(key1strArr(0))
        End If

        Return key1
    End Function

    ''' <summary>
    ''' Only the file type string from the header decides the result.
    ''' </summary>
    Public Function is_lng_file_header_ok(fullPath As String) As Boolean
        Dim kf As New CFile(fullPath)

        kf.ReadFileHeader()

        Return isOk_FileTypeString_language(kf.FileType)
    End Function

    ''' <summary>
    ''' Searches the language directory for files matching the prefix constant and the .lng
    ''' extension. It returns "" when no file matches the culture or passes the header check.
    ''' </summary>
    Public Function find_lngFile_from_cultureInfo(ci As System.Globalization.CultureInfo) As String
        Const NAME_STARTS_WITH As String = "Selverix."
        Const FILE_EXTENSION As String = ".lng"

        Dim fullFileName As String = String.Empty
        Dim selectedDir As String = myPath.Path_language
        Dim appDir As New System.IO.DirectoryInfo(selectedDir)
        Dim cultureName As String
        For Each fi As System.IO.FileInfo In appDir.GetFiles(NAME_STARTS_WITH & "*" & FILE_EXTENSION)
            ' The culture is the middle part of the name. For example, "Selverix.de-DE.lng" gives
            ' ".de-DE", then "de-DE". This matches either ci.Name "de-DE" or the two-letter "de".
            ' The first valid file in directory order wins.
            cultureName = System.IO.Path.GetExtension(System.IO.Path.GetFileNameWithoutExtension(System.IO.Path.GetFileName(fi.FullName)))
            ' With Like, "*" is a wildcard, so this only tests for a leading dot and strips it.
            If cultureName Like ".*" Then
                cultureName = cultureName.Substring(1)
            End If
            If (cultureName = ci.Name) OrElse (cultureName = ci.TwoLetterISOLanguageName) Then
                If is_lng_file_header_ok(fi.FullName) Then
                    fullFileName = fi.FullName
                    Exit For
                End If
            End If
        Next

        Return fullFileName
    End Function

    Public Sub setShowAllReaderSettings(value As Boolean)
        bShowAllReaderSettings = value
    End Sub

    ''' <summary>
    ''' Enabled stays enabled. A disabled setting is reported as enabled only while both the
    ''' show-all flag and translationToolActive are set. The Boolean is returned boxed as Object.
    ''' </summary>
    Public Function getEnable(bEnable As Boolean) As Object

        If bEnable Then
            Return bEnable
        Else
            Return bShowAllReaderSettings AndAlso translationToolActive
        End If

    End Function


    ''' <summary>
    ''' Example: "x.de-DE.lng" gives "de-DE", which matches "??-??" and yields that culture's ANSI
    ''' code page, 1252. A three-letter part such as "deu", no middle part at all, or a name
    ''' CultureInfo rejects all give 0.
    ''' </summary>
    Public Function getCodePageFromFilename(filename As String) As Integer
        Dim cultureName As String = System.IO.Path.GetExtension(System.IO.Path.GetFileNameWithoutExtension(filename))
        If cultureName Like ".*" Then
            cultureName = cultureName.Substring(1)
        End If

        If Not ((cultureName Like "??") Or (cultureName Like "??-??")) Then
            Return 0 'No code page number detected in filename
        End If

        Dim ci As System.Globalization.CultureInfo
        Try
            ci = New System.Globalization.CultureInfo(cultureName)
        Catch ex As Exception
            Return 0
        End Try

        Return ci.TextInfo.ANSICodePage

    End Function

    ''' <summary>
    ''' Turns the text back into bytes with the system default code page, then decodes those bytes
    ''' with the target page. This re-reads file text that was decoded under the wrong page. If the
    ''' target page can't be used, the input comes back unchanged.
    ''' </summary>
    Public Function convertToCodepage(srcText As String, dstCodepage As Integer) As String
        Dim sourceBytes As Byte() = System.Text.Encoding.GetEncoding(0).GetBytes(srcText)  '0=>Default Code Page

        Try
            Dim result As String = System.Text.Encoding.GetEncoding(dstCodepage).GetString(sourceBytes)
            Return result
        Catch ex As Exception
            Return srcText
        End Try

    End Function

End Module
