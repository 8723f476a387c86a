Option Explicit On
Option Strict On
Option Infer Off

Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Friend Module modImportLinkList

#Region "Private variables"

    Private countAppend As Int32 = 0
    Private countSkip As Int32 = 0
    Private countConflict As Int32 = 0
    Private count4002 As Int32 = 0
    Private countReplaced As Int32 = 0

    '''  new tags that are connected with some existing tag
    Private linkList_newEntries As CLinkList
    ''' tags from the linklist
    Private linkList_oldEntries As CLinkList

    ''' <summary> Used to display errors to the user </summary>
    Private strErrorText As String = vbNullString

    ''' <summary>
    ''' Set from the assistant on each CSV import and used when parsing EID text into tags.
    ''' </summary>
    Private m_bEidLen16IsHex As Boolean = False

#End Region

#Region "Public Methods"


    ''' <summary>Write valid (=linked) records from the Group into the actually open Linklist.</summary>
    ''' <remarks>Do nothing in case there were 4002 transponders selected.
    ''' Update Count Label in the Linklist Form.</remarks>
    Public Sub exportMemoryGroupListViewToCurrentLinkList(ByVal ListViewMemoryGroup As ListView)

        Cursor.Current = Cursors.WaitCursor

        exportSelectedMemoryRecordsToCurrentLinkList(ListViewMemoryGroup)

        Cursor.Current = Cursors.Default

        Dim bUpdateLinkListForm As Boolean = False

        If (countAppend > 0) Then

            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED, 3)

            myFormLinkList.scrollToBottom()
            bUpdateLinkListForm = True
            myLinkList.DirtyFlag = True
        End If

        If (countConflict > 0) Then
            bUpdateLinkListForm = True
        End If

        If (bUpdateLinkListForm) Then
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.CMD_ACTIVATE, 3)
        End If

        ' Conflicts are settled after the appended links are shown, so the dialog can select the
        ' old link in an up-to-date list.
        If linkList_newEntries.Items.Count > 0 Then
            exportDoubleLinksToLinklist()

            If countReplaced > 0 Then
                myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED, 3)
                myLinkList.DirtyFlag = True
            End If
        End If

    End Sub

    ''' <summary> Write valid (=linked) records to the Linklist. </summary>
    ''' <remarks>The caller may provide a subset (=selected records) only.</remarks>
    Private Sub exportSelectedMemoryRecordsToCurrentLinkList(ByVal ListViewMemoryGroup As ListView)

        ' The counters are module-wide and shared with the CSV import, so they are reset for each
        ' run.
        countAppend = 0
        countSkip = 0
        countConflict = 0
        count4002 = 0
        countReplaced = 0

        ' Fresh lists, so conflicts from an earlier import are never offered again.
        linkList_newEntries = New CLinkList()
        linkList_oldEntries = New CLinkList()

        For Each item As ListViewItem In ListViewMemoryGroup.SelectedItems


            Dim mr As CMemoryRecord = TryCast(item.Tag, CMemoryRecord)
            If Not mr Is Nothing Then

                ' 4002 records are only counted, never linked.
                If mr.TagType = "4002" Then
                    count4002 += 1
                Else
                    processNewTag(memoryRecordToLink(mr))
                End If

            End If

        Next

    End Sub


    ''' <summary> </summary>
    ''' <remarks></remarks>
    Public Function memoryRecordToLink(ByVal mr As CMemoryRecord) As CTag
        Dim alarmId As Int32 = 0
        Dim eidAscii As String = ""

        ' Memory records always carry alarm id 0. The EID is formatted as ISO24631.
        Return New CTag(mr.strEid(eidAscii, CAppSettings.enumEidFormats.ISO24631), mr.Vid, alarmId)

    End Function

    ''' <summary>
    ''' Allow the operator to choose the filename for import. 
    ''' </summary>
    ''' <returns>
    ''' filename; or empty string if operator cancels.
    ''' </returns>
    ''' <remarks></remarks>
    Private Function getImportFileName() As String
        Dim file As New OpenFileDialog()

        ' ### File Filter Import ###
        file.Filter = modFileFilter.getFileFilterImport()
        file.Title = modStrings._SID(modStrings.SID.DIALOG_TITLE_import_linklist)

        If file.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return file.FileName
        Else
            Return "" ' empty string
        End If
    End Function

    ''' <summary>
    ''' Let the operator choose a file and import its CSV content into the linklist.
    ''' </summary>
    ''' <remarks>
    ''' Errors while reading the file are shown to the operator.
    ''' </remarks>
    Public Sub importLinklistFromFile()
        Dim strFilename As String = getImportFileName()
        ' Cancel button will produce null or zero length string (43.5.3)
        If Not strFilename Is Nothing AndAlso 1 <= strFilename.Length Then
            Try
                ' A read failure is shown to the operator instead of being passed to the caller.
                importCsvToLinklist(My.Computer.FileSystem.ReadAllText(strFilename))
            Catch ex As Exception
                modUtl.MsgBoxException(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Paste from Clipboard to Linklist
    ''' </summary>
    ''' <remarks>Propose to paste the data in the current list. </remarks>
    Public Sub importLinklistFromClipboard()
        Dim data As String = String.Empty

        Try
            If Clipboard.ContainsText() Then
                data = Clipboard.GetText()
                If textNotEmpty(data) Then
                    importCsvToLinklist(data)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A helper function to check if the input string is empty or has no content.
    ''' </summary>
    ''' <param name="text"></param>
    ''' <returns>true if there is at least 1 character.</returns>
    ''' <remarks></remarks>
    Private Function textNotEmpty(ByVal text As String) As Boolean
        ' Texts over 1000 characters are accepted without scanning. Shorter ones need a non-blank
        ' character: "\r\n \r\n" becomes " ", then "", and is rejected.
        If text.Length > 1000 Then
            Return True
        Else
            Return text.Replace(Environment.NewLine, "").Trim().Length > 0
        End If
    End Function

    ''' <summary>
    ''' Helper function to import a given CSV string to the linklist.
    ''' </summary>
    ''' <param name="strImportData"></param>
    ''' <remarks></remarks>
    Public Sub importCsvToLinklist(ByVal strImportData As String)

        ' To import to Linklist we need to know:
        '   - field separator E.g.: ,;|<Tab>
        '   - r/i/l  column numbers for the taglist
        '   - start line number

        Dim strFieldSeparator1 As String = ","

        ' required fields and their column number
        ' table row index = column number - 1
        Dim indexColumnEID As Int32 = -1 ' =0 
        Dim indexColumnVID As Int32 = -1 ' =1
        Dim rowIndexFirstTag As Int32 = -1 ' we call it "startline"

        Dim indexColumnAN As Int32 = -1 ' default (0) if missing = 1
        Dim indexColumnCC As Int32 = -1 ' default (0) if missing
        Dim indexColumnNID As Int32 = -1

        Dim rc As Int32 = 0

        Dim dlg As New FormImportCsvAssistant()

        'bind data 
        dlg.ImportData = strImportData
        dlg.columnNoEID = mySettings.ImportLinkListColumnNoEID
        dlg.columnNoVID = mySettings.ImportLinkListColumnNoVID
        dlg.columnNoAN = mySettings.ImportLinkListColumnNoAN
        dlg.columnNoCC = mySettings.ImportLinkListColumnNoCC
        dlg.columnNoNID = mySettings.ImportLinkListColumnNoNID
        dlg.startRow = mySettings.ImportLinkListStartRow

        dlg.strFieldSeparator = mySettings.ImportLinkListFieldSeparator

        If modUtl.openDialog(dlg, myFormLinkList) = DialogResult.OK Then

            With dlg

                strFieldSeparator1 = .strFieldSeparator
                ' Dialog column numbers are 1-based. Column 1 gives index 0, and a column number
                ' of 0 gives -1.
                indexColumnEID = .columnNoEID - 1 ' basic 0
                indexColumnVID = .columnNoVID - 1 ' 
                ' Start row 1 gives index 0. Start row 2 skips one header row.
                rowIndexFirstTag = .startRow - 1 ' first line of the Lists row is number 0.
                m_bEidLen16IsHex = .EidLen16IsHex

                indexColumnAN = .columnNoAN - 1
                indexColumnCC = .columnNoCC - 1
                indexColumnNID = .columnNoNID - 1

                ' store the settings in the Application-config"

                mySettings.ImportLinkListFieldSeparator = strFieldSeparator1
                ' The choices are stored right after OK, so they are kept even if the data later
                ' fails to import.
                mySettings.ImportLinkListColumnNoEID = .columnNoEID
                mySettings.ImportLinkListColumnNoVID = .columnNoVID
                mySettings.ImportLinkListColumnNoAN = .columnNoAN
                mySettings.ImportLinkListColumnNoCC = .columnNoCC
                mySettings.ImportLinkListColumnNoNID = .columnNoNID
                mySettings.ImportLinkListStartRow = .startRow

            End With

            ' Clears the old selection, so only the links appended by this import (Selected =
            ' True) show as selected.
            myLinkList.DeselectAll()

            'csv to table
            Dim csvTable As List(Of String()) = modImportLinkList.csvToList(strImportData, strFieldSeparator1)

            ' An empty table, for example input whose lines were all dropped by csvToList, imports
            ' nothing.
            If csvTable.Count >= 1 Then

                Cursor.Current = Cursors.WaitCursor

                ' The main form stays disabled while the loop runs. The loop calls myDoEvents
                ' every 100 rows.
                myForm1.Enabled = False
                myStatusBar.show_Progressbar(True)

                rc = importCsvStringsToCurrentLinkList(csvTable, indexColumnEID, indexColumnVID, indexColumnAN, indexColumnCC, indexColumnNID, rowIndexFirstTag, strFieldSeparator1)

                If countAppend > 0 Then

                    myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED, 3)

                    myFormLinkList.scrollToBottom()
                    myLinkList.DirtyFlag = True
                End If

                myStatusBar.hide_Progressbar()
                myForm1.Enabled = True
                Cursor.Current = Cursors.Default

                If rc <> 0 Then
                    ' error message
                    showErrorText(strErrorText, modTranslation.getCaption("20.902"))

                Else
                    ' Every validation ended well... 
                    ' - deal with Doubles (they do not exist in the case rc is not 0)
                    If (linkList_newEntries.Items.Count > 0) AndAlso rc = 0 Then
                        exportDoubleLinksToLinklist()

                        If countReplaced > 0 Then

                            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED, 3)

                            myLinkList.DirtyFlag = True
                        End If
                    End If

                End If
            End If
        End If

    End Sub

#End Region

#Region "Private methods"

    Private Sub processNewTag(ByVal newTag As CTag)
        Dim sameNumberTag As CTag = Nothing
        ' With the null-tag feature on, a null tag number is never looked up. Such a tag is always
        ' appended as a new link and never becomes a conflict.
        If newTag.Tagnumber.isNumberNull() = False OrElse myAppSettings.hasFeatureNulltags = False Then
            sameNumberTag = myLinkList.findTagnumber(newTag)
        End If

        ' same number => same VID -> ignore
        '             => other VID -> add it to export.lg.overwriteLists. 
        ' not same number => append to current linklist

        If (sameNumberTag Is Nothing) = True Then
            ' At 10000 links further new tags are dropped silently and counted nowhere, neither as
            ' appended nor as skipped.
            If (myLinkList.Items.Count < 10000) Then
                ' new T2 id => update!
                newTag.Selected = True ' new T1->T2 link => update linklist form
                myLinkList.Add(newTag)
                countAppend += 1
            End If
        Else
            If (sameNumberTag.Vid = newTag.Vid) Then
                ' same T2 id => ignore
                countSkip += 1
            Else
                ' existing link differs from new link
                ' => export.lg.overwriteLists. 

                If (linkList_newEntries.findTagExact(newTag) Is Nothing) Then

                    ' Both lists grow together, so index i in linkList_newEntries always pairs
                    ' with index i in linkList_oldEntries.
                    linkList_newEntries.Add(newTag) ' correspondence list for deciding what to do in getOverwriteListsFromCurrentLinks()
                    linkList_oldEntries.Add(sameNumberTag)

                    countConflict += 1
                End If
            End If
        End If
    End Sub

    Private Sub exportDoubleLinksToLinklist()

        If linkList_newEntries.Items.Count < 1 Then
            Exit Sub
        End If

        Dim bRepeatForAll As Boolean = False

        For i As Int32 = 0 To linkList_newEntries.Items.Count - 1

            ' After Yes with "repeat for all", every remaining conflict is replaced without
            ' asking. The view is not refreshed and countConflict is not decremented for these.
            If bRepeatForAll Then
                ' Use last choosen ("repeat for all") 
                replaceTagInCurrentLinkList(i, False)
            Else
                ' This is the first occurence => needs to decide
                ' 
                'tag I(Vold) is already linked to T1 & T2(Vnew)
                '  1) (default) replace T2(Vold) with T2(Vnew):  T1->T2(Vnew) 
                '  2) keep existing T1->T2(Vold) link 
                Dim dlg As New FormImportDoublesToLinkList()

                dlg.OldTag = linkList_oldEntries.Items(i)
                dlg.NewTag = linkList_newEntries.Items(i)

                selectOldTagInCurrentTaglist(i)
                dlg.ConflictCounter = countConflict

                Dim result As DialogResult = modUtl.openDialog(dlg, myFormLinkList)

                Select Case result

                    Case DialogResult.Yes
                        replaceTagInCurrentLinkList(i, True)
                        bRepeatForAll = dlg.RepeatForAll()

                    Case DialogResult.No
                        ' No with "repeat for all" leaves this and all remaining old links
                        ' unchanged.
                        If dlg.RepeatForAll() = True Then
                            ' When operator has choosen the repeat option the last choice
                            ' went silently for all resp. conflicts without asking again.
                            Exit For
                        End If

                    ' Cancel or closing the dialog stops here. Replacements already made stay in
                    ' the list.
                    Case Else
                        ' This should never happen; still: just in case:
                        ' do nothing and abort export process by returning.
                        Exit Sub
                End Select

                ' Only decisions the operator made by hand count down the remaining-conflict
                ' number shown in the dialog.
                countConflict -= 1
            End If
        Next

        ' no need to set last conflict properly
        ' otherwise the Linklist Form counter is wrong (it says 1 link less that is actually in the list)
        ' the form behaves a little odd but linklist itself is consistent 
    End Sub

    ''' <summary>
    ''' Replace (overwrite) a single OldTag in the current linklist with a NewTag.
    ''' Update display if an update is required (updateView=TRUE).
    ''' </summary>
    ''' <param name="listIndex"></param>
    ''' <param name="updateView"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function replaceTagInCurrentLinkList(ByVal listIndex As Int32, ByVal updateView As Boolean) As Int32

        ' If the old link is no longer found in the current list, nothing is replaced and -1 is
        ' returned.
        Dim listIndexLinklist As Int32 = myLinkList.Items.IndexOf(linkList_oldEntries.Items(listIndex))
        If listIndexLinklist >= 0 Then

            myLinkList.Items(listIndexLinklist) = linkList_newEntries.Items(listIndex)
            countReplaced += 1

            If updateView Then
                ' Only this single row of the list view is rebuilt, not the whole list.
                myFormLinkList.ListViewLinkList.Items(listIndexLinklist) = myLinkList.ListViewItems()(listIndexLinklist)
            End If
        End If

        Return listIndexLinklist
    End Function

    ''' <summary>
    ''' Select a Tag in the Linklist and move it into view.
    ''' </summary>
    ''' <param name="listIndex">index of the item in Linklist.</param>
    ''' <remarks></remarks>
    Private Sub selectOldTagInCurrentTaglist(ByVal listIndex As Int32)
        Dim listIndexLinklist As Int32 = myLinkList.Items.IndexOf(linkList_oldEntries.Items(listIndex))
        If listIndexLinklist >= 0 Then
            myFormLinkList.selectLinkFromIndex(listIndexLinklist, True)
        End If
    End Sub


    ''' <summary>
    ''' Read CSV data from import file and return fields as rowstrings()
    ''' </summary>
    ''' <param name="strCSV">input std string</param>
    ''' <param name="strFieldSeparator">=, | ; or <TAB></param>
    ''' <returns>array of string-array</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function csvToList(ByVal strCSV As String, ByVal strFieldSeparator As String, Optional maxLines As Int32 = 0) As List(Of String())

        Dim tableCSV As New List(Of String())

        ' Falls kein Trennzeichen angegeben wurde, eines erstellen.
        Dim strField As New StringBuilder()
        ' Without a separator NUL is used instead. Each line then becomes a single field unless it
        ' contains NUL.
        If String.IsNullOrEmpty(strFieldSeparator) Then
            strFieldSeparator = vbNullChar
        End If

        Dim strReader As New StringReader(strCSV)
        Using rowReader As New TextFieldParser(strReader)
            rowReader.SetDelimiters(New String() {strFieldSeparator}) 'Separator
            rowReader.TrimWhiteSpace = False ' do not trim data

            ' A row that ReadFields cannot parse is dropped silently by the empty Catch. Table row
            ' numbers can therefore drift from file line numbers, and the start row and error row
            ' refer to parsed rows.
            While Not rowReader.EndOfData ' Reader bis zu EOF lesen

                Try
                    tableCSV.Add(rowReader.ReadFields()) ' Reader liest eine Zeile

                    ' maxLines 0 means no limit. maxLines 5 stops after 5 parsed rows.
                    If maxLines > 0 AndAlso tableCSV.Count >= maxLines Then
                        Exit While
                    End If

                Catch ex As Exception

                End Try

            End While
        End Using

        Return tableCSV
    End Function

    ''' <summary>
    ''' Import given tag list into the current open Linklist
    ''' </summary>
    ''' <param name="importTable">the essential data</param>
    ''' <param name="fieldIndexEID">TagNumber column no. excluding Mode and NID</param>
    ''' <param name="fieldIndexVID">Vid column no. </param>
    ''' <param name="fieldIndexAN">Alert number</param>
    ''' <param name="fieldIndexCC">Condition-Code</param>
    ''' <param name="fieldIndexNID">Numeric-Id</param>
    ''' <param name="startRow">first row of interest; default = 0</param>
    ''' <returns>Linklist data are imported or appended if both lists are compatible
    ''' (=have identical header lines).</returns>
    ''' <remarks></remarks>
    Private Function importCsvStringsToCurrentLinkList(importTable As List(Of String()), fieldIndexEID As Integer, fieldIndexVID As Int32, fieldIndexAN As Int32, fieldIndexCC As Int32, fieldIndexNID As Int32, startRow As Int32, ByVal strFieldSeparator As String) As Int32

        ' iterate through all lines beginning at start line

        ' detail:
        ' current line
        ' pass the section for data import/append
        ' this time without deleting the old list 
        countAppend = 0
        countSkip = 0
        countConflict = 0
        count4002 = 0
        countReplaced = 0

        ' Linklist is now a list of newEntries (links). It contains tags that are connected T1->T2 to
        ' some existing tags in the actual linklist. Now we need an associated List of the old Links T1->T2.
        ' When creating the new Linklist entry, T2 will be replaced by the T2 => the old L 
        linkList_newEntries = New CLinkList() 'the new tags new T1 -> newT2 possibly conflicting with old L(T1->oldT2)
        linkList_oldEntries = New CLinkList() '(an associated list for the old conflicting links (for the operator decision))

        Dim line As Int32 = 0
        Dim tag As CTag = Nothing
        Dim errCode As Int32 = 0

        ' A start row at or beyond the table size runs no rows and returns 0.
        For line = startRow To importTable.Count - 1

            Dim importTag As CImportTag = New CImportTag(importTable(line),
                                         fieldIndexEID,
                                         fieldIndexVID,
                                         fieldIndexAN,
                                         fieldIndexCC,
                                         fieldIndexNID)

            errCode = importTag.getError()

            If errCode = 0 Then ' error 9 if column type EID has no EID or if number of fields <> 7

                tag = CTag.NewFromString(importTag.getTextEID(), m_bEidLen16IsHex)

            End If

            ' The first bad row stops the whole import. Rows before it have already been appended
            ' and stay in the list. Conflicts collected so far are not offered, because the caller
            ' only resolves them when rc is 0. line + 1 is the 1-based row number within the
            ' parsed table.
            If errCode <> 0 OrElse tag Is Nothing Then
                ' abort due to data error
                If errCode = 0 Then
                    errCode = -1
                End If
                makeImportErrorText(line + 1, importTag.ImportFields, strFieldSeparator)
                Exit For ' leave For loop
            End If

            ' Vid and alert id are taken only after the EID parsed into a tag.
            tag.Vid = importTag.getTextVID()

            tag.AlertId = importTag.getValueAN()

            processNewTag(tag)

            'allow to abort
            If (line Mod 100) = 0 Then
                myDoEvents()

            End If
        Next

        ' 0 when every row imported or no row was processed. Otherwise it is the error of the
        ' failing row, or -1 when its EID text could not be parsed into a tag.
        Return errCode
    End Function

    Private Sub makeImportErrorText(ByVal lineNo As Int32, ByVal fields As String(), ByVal fieldSeparator As String)
        Dim sbField As New StringBuilder()
        Dim sbError As New StringBuilder()
        ' Fields are joined again with the chosen separator for display. Any quoting from the file
        ' is not restored.
        For Each field As String In fields
            If sbField.Length > 0 Then
                sbField.Append(fieldSeparator)
            End If
            sbField.Append(field)
        Next

        sbError.AppendLine(modStrings.getCaption_p1("20.900", lineNo.ToString()))
        sbError.AppendLine()
        sbError.AppendLine(sbField.ToString)
        sbError.AppendLine()
        sbError.AppendLine(modTranslation.getCaption("20.901"))

        strErrorText = sbError.ToString
    End Sub

    Private Sub showErrorText(ByVal strPrompt As String, ByVal strTitle As String)
        MsgBox(strPrompt, MsgBoxStyle.Critical, CGuiHelper.makeMsgBoxTitle(strTitle))
    End Sub

#End Region

End Module
