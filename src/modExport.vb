''' <summary>
''' Builds the header and data lines for the link list, alert list and memory exports, and manages
''' the list view and combo box used to configure them. Each build function creates a
''' sequence-export object from a comma-separated item sequence, sets its separator and field
''' values, and returns the result of makeCsvLine. The parameterless overloads read the sequence and
''' separator from mySettings, and some of them then add the configured prefix and suffix.
''' fillListViewWithExportFields turns a sequence string into checked and unchecked list view items.
''' getStrSequenceFromListView turns that list view back into a sequence string.
''' </summary>
Module modExport
    ''' <summary>
    ''' Item keys that make up the sequence strings. Tokens are matched to these keys
    ''' case-insensitively, and the letter case of a token records whether the field is enabled.
    ''' </summary>
    Public Const ITEMKEY_SEQUENTIALNUMBER As String = "SN"
    Public Const ITEMKEY_EID As String = "EID"
    Public Const ITEMKEY_VID As String = "VID"
    Public Const ITEMKEY_ALERTNUMBER As String = "AN"
    Public Const ITEMKEY_ALERTTEXT As String = "AT"
    Public Const ITEMKEY_DATE As String = "DATE"
    Public Const ITEMKEY_TIME As String = "TIME"
    Public Const ITEMKEY_TAGTYPE As String = "TT"
    Public Const ITEMKEY_TASKDATARECORD As String = "TDR"
    Public Const ITEMKEY_JDWEIGHT As String = "JDW"
    Public Const ITEMKEY_JDBARCODE As String = "JDB"
    Public Const ITEMKEY_JDBARCODETYPE As String = "JDBT"
    Public Const ITEMKEY_JDTEMPERATURE As String = "JDT"

    ''' <summary>
    ''' Readable text shown in the separator combo box for the two whitespace separators, which
    ''' would otherwise look blank.
    ''' </summary>
    Public textTab As String = "{Tab}"
    Public textSpace As String = "{Space}"

    ''' <summary>
    ''' The header captions come from the link list form's column headers, so that form must already
    ''' exist. The sequential-number column gets an empty header.
    ''' </summary>
    Public Function buildColumnHeadersLinkList(ByVal strSequence As String, ByVal strSeparator As String) As String
        Dim strExport As String

        Dim Export As New CItemSequenceLinkListExport(strSequence)

        Export.Separator = strSeparator
        Export.strSn = ""
        Export.strEid = myFormLinkList.ColumnHeaderLinkListEID.Text
        Export.strVid = myFormLinkList.ColumnHeaderLinkListVID.Text
        Export.strAn = myFormLinkList.ColumnHeaderLinkListAlert.Text

        strExport = Export.makeCsvLine

        Export = Nothing

        Return strExport
    End Function

    ''' <summary>
    ''' Uses the saved link-list sequence and separator, then wraps the header line in the link-list
    ''' prefix and suffix.
    ''' </summary>
    Public Function buildColumnHeadersLinkList() As String
        Dim strExport As String

        strExport = buildColumnHeadersLinkList(mySettings.ExportItemSequenceLinkList, mySettings.ExportSeparatorLinkList)

        Return addPrefixSuffix_linklist(strExport)
    End Function

    ''' <summary>
    ''' Produces one data line in the given item order, without a prefix or suffix.
    ''' </summary>
    Public Function buildExportLine_linkList(ByVal strSequence As String, ByVal strSn As String, ByVal strEid As String, ByVal strVid As String, ByVal strAn As String, ByVal strSeparator As String) As String
        Dim strExport As String
        Dim Export As New CItemSequenceLinkListExport(strSequence)

        Export.Separator = strSeparator
        Export.strSn = strSn
        Export.strEid = strEid
        Export.strVid = strVid
        Export.strAn = strAn

        strExport = Export.makeCsvLine

        Export = Nothing

        Return strExport
    End Function

    ''' <summary>
    ''' Uses the saved link-list settings. Unlike the header overload, it returns the line without
    ''' the prefix and suffix.
    ''' </summary>
    Public Function buildExportLine_linkList(ByVal strSn As String, ByVal strEid As String, ByVal strVid As String, ByVal strAn As String) As String
        Dim strExport As String

        strExport = buildExportLine_linkList(mySettings.ExportItemSequenceLinkList, strSn, strEid, strVid, strAn, mySettings.ExportSeparatorLinkList)

        Return strExport
    End Function

    ''' <summary>
    ''' The alert list form must exist. Here the sequential-number header is a single space, not an
    ''' empty string.
    ''' </summary>
    Public Function buildColumnHeadersAlertList(ByVal strSequence As String, ByVal strSeparator As String) As String
        Dim strExport As String

        Dim export As New CItemSequenceAlertListExport(strSequence)

        export.Separator = strSeparator
        export.strSn = " "
        export.strAn = myFormAlertList.ColumnHeaderAlertNumber.Text
        export.strAt = myFormAlertList.ColumnHeaderAlertText.Text

        strExport = export.makeCsvLine

        export = Nothing

        Return strExport
    End Function

    ''' <summary>
    ''' Returns the header line without any prefix or suffix.
    ''' </summary>
    Public Function buildColumnHeadersAlertList() As String
        Return buildColumnHeadersAlertList(mySettings.ExportItemSequenceAlertList, mySettings.ExportSeparatorAlertList)
    End Function

    Public Function buildExportLine_alertList(ByVal strSequence As String, ByVal strSn As String, ByVal strAn As String, ByVal strAt As String, ByVal strSeparator As String) As String
        Dim export As New CItemSequenceAlertListExport(strSequence)
        Dim strExport As String

        export.Separator = strSeparator
        export.strSn = strSn
        export.strAn = strAn
        export.strAt = strAt

        strExport = export.makeCsvLine

        export = Nothing

        Return strExport
    End Function

    ''' <summary>
    ''' Uses the saved alert-list settings and adds no prefix or suffix.
    ''' </summary>
    Public Function buildExportLine_alertList(ByVal strSn As String, ByVal strAn As String, ByVal strAt As String) As String
        Return buildExportLine_alertList(mySettings.ExportItemSequenceAlertList, strSn, strAn, strAt, mySettings.ExportSeparatorAlertList)
    End Function

    ''' <summary>
    ''' The header captions come from the memory form's column headers, so that form must already
    ''' exist.
    ''' </summary>
    Public Function buildColumnHeadersMemory(ByVal strSequence As String, ByVal strSeparator As String) As String
        Dim strExport As String

        Dim export As New CItemSequenceMemoryExport(strSequence)

        export.Separator = strSeparator
        export.strSn = " "
        export.strDate = myFormMemory.ColumnHeaderDate.Text
        export.strTime = myFormMemory.ColumnHeaderTime.Text
        export.strEid = myFormMemory.ColumnHeaderEID.Text
        export.strVid = myFormMemory.ColumnHeaderVID.Text
        export.strAt = myFormMemory.ColumnHeaderAlert.Text
        export.strTagType = myFormMemory.ColumnHeaderTagType.Text
        ' The four joined-data headers are assigned only when the joined-data feature is on;
        ' otherwise those properties are left unassigned on the export object.
        If (myAppSettings.hasFeatureJoinedData) Then
            export.strJdWeight = myFormMemory.ColumnHeaderJdWeight.Text
            export.strJdBarcode = myFormMemory.ColumnHeaderJdBarcode.Text
            export.strJdBarcodeType = myFormMemory.ColumnHeaderJdBarcodeType.Text
            export.strJdTemperature = myFormMemory.ColumnHeaderJdTemperature.Text
        End If

        strExport = export.makeCsvLine()

        export = Nothing

        Return strExport
    End Function

    ''' <summary>
    ''' Uses the saved memory sequence and separator, then adds the memory prefix and suffix.
    ''' </summary>
    Public Function buildColumnHeadersMemory() As String
        Dim strExport As String

        strExport = buildColumnHeadersMemory(mySettings.ExportItemSequenceMemory, mySettings.ExportSeparatorMemory)

        Return addPrefixSuffix_memory(strExport)
    End Function

    ''' <summary>
    ''' Nine-argument form: the joined-data properties are never assigned here.
    ''' </summary>
    Public Function buildExportLine_memory(ByVal strSequence As String, ByVal strSn As String, ByVal strDate As String, ByVal strTime As String, ByVal strEid As String, ByVal strVid As String, ByVal strAt As String, ByVal strTagType As String, ByVal strSeparator As String) As String
        Dim strExport As String

        Dim export As New CItemSequenceMemoryExport(strSequence)

        export.Separator = strSeparator
        export.strSn = strSn
        export.strDate = strDate
        export.strTime = strTime
        export.strEid = strEid
        export.strVid = strVid
        export.strAt = strAt
        export.strTagType = strTagType

        strExport = export.makeCsvLine()

        export = Nothing

        Return strExport
    End Function
    ''' <summary>
    ''' Full form that also fills the four joined-data fields.
    ''' </summary>
    Public Function buildExportLine_memory(ByVal strSequence As String, ByVal strSn As String, ByVal strDate As String, ByVal strTime As String, ByVal strEid As String, ByVal strVid As String, ByVal strAt As String, ByVal strTagType As String, ByVal strJdWeight As String, ByVal strJdBarcode As String, ByVal strJdBarcodeType As String, ByVal strJdTemperature As String, ByVal strSeparator As String) As String
        Dim strExport As String

        Dim export As New CItemSequenceMemoryExport(strSequence)

        export.Separator = strSeparator
        export.strSn = strSn
        export.strDate = strDate
        export.strTime = strTime
        export.strEid = strEid
        export.strVid = strVid
        export.strAt = strAt
        export.strTagType = strTagType
        export.strJdWeight = strJdWeight
        export.strJdBarcode = strJdBarcode
        export.strJdBarcodeType = strJdBarcodeType
        export.strJdTemperature = strJdTemperature

        strExport = export.makeCsvLine()

        export = Nothing

        Return strExport
    End Function
    ''' <summary>
    ''' Uses the saved memory settings and wraps the line in the memory prefix and suffix.
    ''' </summary>
    Public Function buildExportLine_memory(ByVal strSn As String, ByVal strDate As String, ByVal strTime As String, ByVal strEid As String, ByVal strVid As String, ByVal strAt As String, ByVal strTagType As String) As String
        Dim strExport As String
        strExport = buildExportLine_memory(mySettings.ExportItemSequenceMemory, strSn, strDate, strTime, strEid, strVid, strAt, strTagType, mySettings.ExportSeparatorMemory)
        Return addPrefixSuffix_memory(strExport)
    End Function
    ''' <summary>
    ''' Same as the overload above, but it passes the joined-data values through to the full form.
    ''' </summary>
    Public Function buildExportLine_memory(ByVal strSn As String, ByVal strDate As String, ByVal strTime As String, ByVal strEid As String, ByVal strVid As String, ByVal strAt As String, ByVal strTagType As String, ByVal strJdWeight As String, ByVal strJdBarcode As String, ByVal strJdBarcodeType As String, ByVal strJdTemperature As String) As String
        Dim strExport As String
        strExport = buildExportLine_memory(mySettings.ExportItemSequenceMemory, strSn, strDate, strTime, strEid, strVid, strAt, strTagType, strJdWeight, strJdBarcode, strJdBarcodeType, strJdTemperature, mySettings.ExportSeparatorMemory)
        Return addPrefixSuffix_memory(strExport)
    End Function

    ''' <summary>
    ''' Offers five separators. Tab and space are paired with readable placeholder text so the list
    ''' can show them.
    ''' </summary>
    Public Sub fillComboBoxWithFieldSeparators(ByVal cb As ComboBox, ByVal strCurrentSeparator As String)
        Dim separatorList As New List(Of CStringString)

        separatorList.Add(New CStringString(",", ","))
        separatorList.Add(New CStringString(";", ";"))
        separatorList.Add(New CStringString(":", ":"))
        separatorList.Add(New CStringString(textTab, vbTab))
        separatorList.Add(New CStringString(textSpace, " "))

        cb.DisplayMember = "DisplayValue"
        cb.ValueMember = "Value"
        cb.DataSource = separatorList
        ' Text is set after DataSource because binding the list changes the selection. The given
        ' separator is then selected only if it matches an entry's displayed text.
        cb.Text = strCurrentSeparator

    End Sub

    ''' <summary>
    ''' Returns the translated caption for a key. When no caption string key exists for the key, it
    ''' returns the key itself, so unknown keys still appear as their raw text.
    ''' </summary>
    Private Function getExportItemCaption(ByVal key As String) As String
        Dim strCaptionStringKey As String
        Dim strCaption As String

        strCaptionStringKey = getExportFieldCaptionStringKey(key)

        If (strCaptionStringKey = "") Then
            strCaption = key
        Else
            strCaption = modTranslation.getCaption(strCaptionStringKey)
        End If

        Return strCaption
    End Function

    ''' <summary>
    ''' Maps each item key to its translation string key. Any other key gives an empty string, which
    ''' getExportItemCaption treats as having no caption.
    ''' </summary>
    Private Function getExportFieldCaptionStringKey(ByVal key As String) As String
        Select Case key
            Case ITEMKEY_SEQUENTIALNUMBER
                getExportFieldCaptionStringKey = "16.200.0"
            Case ITEMKEY_EID
                getExportFieldCaptionStringKey = "16.201.0"
            Case ITEMKEY_VID
                getExportFieldCaptionStringKey = "16.202.0"
            Case ITEMKEY_ALERTNUMBER
                getExportFieldCaptionStringKey = "16.203.0"
            Case ITEMKEY_ALERTTEXT
                getExportFieldCaptionStringKey = "16.204.0"
            Case ITEMKEY_TAGTYPE
                getExportFieldCaptionStringKey = "16.205.0"
            Case ITEMKEY_DATE
                getExportFieldCaptionStringKey = "16.206.0"
            Case ITEMKEY_TIME
                getExportFieldCaptionStringKey = "16.207.0"
            Case ITEMKEY_JDWEIGHT
                getExportFieldCaptionStringKey = "16.208.0"
            Case ITEMKEY_JDBARCODE
                getExportFieldCaptionStringKey = "16.209.0"
            Case ITEMKEY_JDBARCODETYPE
                getExportFieldCaptionStringKey = "16.210.0"
            Case ITEMKEY_JDTEMPERATURE
                getExportFieldCaptionStringKey = "16.211.0"
            Case Else
                getExportFieldCaptionStringKey = ""
        End Select
    End Function
    ''' <summary>
    ''' The item's Name is set to the key so later lookups by name and ContainsKey work. Tag keeps
    ''' the caption string key.
    ''' </summary>
    Private Function newListViewItem(key As String) As ListViewItem
        Dim item As New ListViewItem(getExportItemCaption(key))
        item.Name = key
        item.Tag = getExportFieldCaptionStringKey(key)
        Return item
    End Function

    ''' <summary>
    ''' The sequence decides which items appear first and in what order. Example: with "EID,vid,SN"
    ''' the items are EID (checked), VID (unchecked) and SN (checked); any remaining keys from
    ''' allFields are then appended.
    ''' </summary>
    Public Sub fillListViewWithExportFields(ByVal lv As ListView, ByVal strSequence As String, ByVal allFields As String())
        Dim sortedList As New List(Of ListViewItem)
        Dim strList() As String

        sortedList.Add(newListViewItem(ITEMKEY_SEQUENTIALNUMBER))
        sortedList.Add(newListViewItem(ITEMKEY_EID))
        sortedList.Add(newListViewItem(ITEMKEY_VID))
        sortedList.Add(newListViewItem(ITEMKEY_ALERTNUMBER))
        sortedList.Add(newListViewItem(ITEMKEY_ALERTTEXT))
        sortedList.Add(newListViewItem(ITEMKEY_TAGTYPE))
        sortedList.Add(newListViewItem(ITEMKEY_DATE))
        sortedList.Add(newListViewItem(ITEMKEY_TIME))
        sortedList.Add(newListViewItem(ITEMKEY_JDWEIGHT))
        sortedList.Add(newListViewItem(ITEMKEY_JDBARCODE))
        sortedList.Add(newListViewItem(ITEMKEY_JDBARCODETYPE))
        sortedList.Add(newListViewItem(ITEMKEY_JDTEMPERATURE))

        'fill listview with items according to the sequence string:
        lv.Items.Clear()
        ' Tokens are not trimmed, so " VID" with a leading space matches no key and is skipped.
        strList = strSequence.Split(","c)
        For Each x As String In strList
            For Each item As ListViewItem In sortedList
                ' The match ignores case, so "vid" still finds the VID item.
                If (StrComp(item.Name, x, CompareMethod.Text) = 0) Then
                    lv.Items.Add(item)
                    ' The check uses a case-sensitive comparison. Because the keys are upper case,
                    ' an upper-case token checks the item and a lower-case token leaves it
                    ' unchecked.
                    item.Checked = (item.Name = x)
                    Exit For
                End If
            Next
        Next

        'add all the items not yet in the listview to the end of the listview
        For Each x As String In allFields
            ' Fields that the sequence did not mention are added at the end. No Checked value is
            ' set for them, so they stay as newly created items, which are unchecked.
            If (Not lv.Items.ContainsKey(x)) Then
                For Each item As ListViewItem In sortedList
                    If (StrComp(item.Name, x, CompareMethod.Text) = 0) Then
                        lv.Items.Add(item)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Refreshes each item's text from its current caption. An item whose key has no caption keeps
    ''' its existing text.
    ''' </summary>
    Public Sub updateListViewWithExportFields(lv As ListView)
        Dim strCaption As String

        For Each item As ListViewItem In lv.Items
            strCaption = getExportItemCaption(item.Name)
            If (strCaption <> item.Name) Then
                item.Text = strCaption
            End If
        Next
    End Sub

    ''' <summary>
    ''' The reverse of fillListViewWithExportFields: checked items are written in upper case and
    ''' unchecked items in lower case, in list order. For example, EID checked and VID unchecked
    ''' give "EID,vid".
    ''' </summary>
    Public Function getStrSequenceFromListView(ByVal lv As ListView) As String
        Dim res As New List(Of String)

        For Each item As ListViewItem In lv.Items
            res.Add(If(item.Checked, item.Name.ToUpper, item.Name.ToLower))
        Next
        Return String.Join(",", res.ToArray)
    End Function

    ''' <summary>
    ''' Prefix and suffix are joined without any separator between them and the line.
    ''' </summary>
    Public Function addPrefixSuffix_memory(str As String) As String
        Return mySettings.ExportPrefixMemory & str & mySettings.ExportSuffixMemory
    End Function
    Public Function addPrefixSuffix_linklist(str As String) As String
        Return mySettings.ExportPrefixLinkList & str & mySettings.ExportSuffixLinkList
    End Function

End Module
