' Helps WinForms ListView controls with column layout, selection, and turning rows into separated
' text for the clipboard or a file. Column visibility is kept in ColumnHeader.Name: an upper-case
' name marks a shown column, while _hideColumnHeader lowercases the name and sets width 0, and the
' width-change handlers hold such columns at zero. lv_reorderColumns applies a key list to set
' order and visibility. The copy and export routines share lv_listItemToCsvString and
' lv_listViewItemsToCsvLines.
Imports System.Text

Module modListView
	''' <summary>
	''' Default pixel widths that lv_getDefaultColumnWidth gives to shown columns whose width is 0.
	''' </summary>
	Public Const DCW_sequentialNumber As Integer = 60
	Public Const DCW_alertNumber As Integer = 150
	Public Const DCW_alertText As Integer = 300
	Public Const DCW_eid As Integer = 60
	Public Const DCW_vid As Integer = 60
	Public Const DCW_date As Integer = 60
	Public Const DCW_time As Integer = 60
	Public Const DCW_tagType As Integer = 60

	''' <summary>
	''' Keys are compared in upper case, so "eid" and "EID" both give 60, and an unknown key gives
	''' 100.
	''' </summary>
	Public Function lv_getDefaultColumnWidth(strColumnKey As String) As Integer
		Dim defaultColWidth As Integer = 100
		Select Case strColumnKey.ToUpper
			Case "SN" : defaultColWidth = DCW_sequentialNumber
			Case "EID" : defaultColWidth = DCW_eid
			Case "VID" : defaultColWidth = DCW_vid
			Case "AN" : defaultColWidth = DCW_alertNumber
			Case "AT" : defaultColWidth = DCW_alertText
			Case "DATE" : defaultColWidth = DCW_date
			Case "TIME" : defaultColWidth = DCW_time
			Case "TT" : defaultColWidth = DCW_tagType
		End Select
		Return defaultColWidth
	End Function

	''' <summary>
	''' Cancels a resize of any column whose Name is not all upper case. A Name with no letters
	''' equals its upper case, so such a column can still be resized.
	''' </summary>
	Public Sub lv_handleColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs)
		Dim ch As ColumnHeader = CType(sender, ListView).Columns(e.ColumnIndex)
		If ch IsNot Nothing AndAlso ch.Name <> ch.Name.ToUpper Then
			e.Cancel = True
			e.NewWidth = 0
		End If
	End Sub
	Public Sub lv_handleColumnWidthChanged(sender As Object, e As System.Windows.Forms.ColumnWidthChangedEventArgs)
		' Static, so one flag is shared by every ListView that uses this handler. Setting Width
		' below raises ColumnWidthChanged again, and the flag stops that call from re-entering.
		Static handlingColumnWidthChanged As Boolean
		If handlingColumnWidthChanged Then Exit Sub
		Dim ch As ColumnHeader = CType(sender, ListView).Columns(e.ColumnIndex)
		If ch IsNot Nothing AndAlso ch.Name <> ch.Name.ToUpper Then
			' Don't approve this ColumnWidth!
			handlingColumnWidthChanged = True
			ch.Width = 0
			handlingColumnWidthChanged = False
		End If
	End Sub

	Public Enum COPY_POS
		NONE
		PREFIX
		SUFFIX
	End Enum

	''' <summary>
	''' Compares each column, ignoring case, with every key. The matching key's index becomes the
	''' DisplayIndex and the key's spelling becomes the Name, so a lower-case key hides an existing
	''' column. Example: columns SN, EID and VID with keys {"eid", "SN"} leave EID at position 0 but
	''' hidden, SN at 1 with width 60 if it was 0, and VID hidden because no key matched it.
	''' </summary>
	Public Sub lv_reorderColumns(ByVal lv As ListView, ByVal columnKeys() As String)
		For Each ch As ColumnHeader In lv.Columns
			Dim matchFound As Boolean = False
			For i As Integer = 0 To columnKeys.Length - 1
				Dim strKey As String = columnKeys(i)
				If StrComp(ch.Name, strKey, CompareMethod.Text) = 0 Then
					'This column-header is known and should be shown/handled
					If i >= lv.Columns.Count Then Continue For
					ch.DisplayIndex = i
					ch.Name = strKey

					' If this column a known column or an obsolete one?
					If ch.Name <> ch.Name.ToUpper Then
						_hideColumnHeader(ch)
					Else
						If ch.Width = 0 Then ch.Width = lv_getDefaultColumnWidth(ch.Name)
					End If
					matchFound = True
				End If
			Next
			If Not matchFound Then _hideColumnHeader(ch)
		Next
	End Sub
	''' <summary>
	''' Looks each column up by key and stops at the first key whose index is past the column count.
	''' It hides known columns by width only, then hides every column whose Name is absent from
	''' columnKeys.
	''' </summary>
	Public Sub lv_reorderColumns_org(ByVal lv As ListView, ByVal columnKeys() As String)
		Dim strKey As String
		Dim ch As ColumnHeader

		For i As Integer = 0 To UBound(columnKeys)
			strKey = columnKeys(i)
			ch = lv.Columns(strKey)
			If ch Is Nothing Then
				'This column-header is unknown and should not be handled
			Else
				If i >= lv.Columns.Count Then Exit For
				ch.DisplayIndex = i
				ch.Name = strKey

				' If this column a known column or an obsolete one?
				If ch.Name <> ch.Name.ToUpper Then
					ch.Width = 0
				Else
					If ch.Width = 0 Then ch.Width = lv_getDefaultColumnWidth(ch.Name)
				End If
			End If
		Next ' columnKey
		lv_hideUnknownColumns(lv, columnKeys)
	End Sub

	''' <summary>
	''' The lowercase Name is the mark that the width handlers test, so a hidden column stays at
	''' zero width when the user drags it.
	''' </summary>
	Private Sub _hideColumnHeader(ch As ColumnHeader)
		ch.Name = ch.Name.ToLower
		ch.Width = 0
	End Sub

	Public Sub lv_hideUnknownColumns(ByVal lv As ListView, ByVal columnKeys() As String)
		For Each ch As ColumnHeader In lv.Columns
			' Array.IndexOf compares with case, so a Name that differs from its key only in case
			' counts as unknown.
			Dim iIdx As Integer = Array.IndexOf(columnKeys, ch.Name)
			If iIdx < 0 Then _hideColumnHeader(ch)
		Next
		lv.Refresh()
	End Sub

	''' <summary>
	''' Gives the column shown last all of the client width that the other columns leave, minus 1,
	''' but only when more than 100 pixels remain. Example: a width of 500 with other columns of 60
	''' and 150 sets it to 289.
	''' </summary>
	Public Sub lv_adjustLastColumn(ByVal lv As ListView)
		Dim iLastColumn As Integer = lv.Columns.Count - 1
		Dim totalWidth As Integer = lv.ClientRectangle.Width
		For i As Integer = 0 To iLastColumn
			If lv.Columns(i).DisplayIndex <> iLastColumn Then
				totalWidth -= lv.Columns(i).Width
			End If
		Next
		If totalWidth > 100 Then
			For i As Integer = 0 To iLastColumn
				If lv.Columns(i).DisplayIndex = iLastColumn Then
					lv.Columns(i).Width = totalWidth - 1
				End If
			Next
		End If
	End Sub

	Public Function lv_selectedItem(ByVal lv As ListView) As ListViewItem
		If lv.SelectedItems.Count < 1 Then Return Nothing
		Return lv.SelectedItems(0)
	End Function

	Public Function lv_getSelectedIndex(ByVal lv As ListView) As Integer
		If lv.SelectedIndices.Count < 1 Then Return -1
		Return lv.SelectedIndices(0)
	End Function

	Public Sub lv_setSelectedIndex(ByVal lv As ListView, ByVal index As Integer)
		With lv
			' With no items the selection is left as it is. Otherwise the selection is cleared,
			' and an index outside 0 to Count - 1 leaves nothing selected.
			If lv.Items.Count <= 0 Then Exit Sub
			.SelectedIndices.Clear()
			If index > -1 AndAlso index < lv.Items.Count Then
				.SelectedIndices.Add(index)
			End If
		End With
	End Sub

	Public Sub lv_selectItem(ByVal lvi As ListViewItem)
		lvi.Focused = True
		lvi.Selected = True
	End Sub
	Public Sub lv_selectIndex(ByVal lv As ListView, ByVal idx As Integer)
		If lv.Items.Count < 0 Then Exit Sub
		If idx >= lv.Items.Count Then Exit Sub
		lv_selectItem(lv.Items(idx))
	End Sub

	Public Sub lv_selectAll(ByVal lv As ListView)
		' Repainting is held back until every item has been selected.
		lv.BeginUpdate()
		For Each lvi As ListViewItem In lv.Items
			lvi.Selected = True
		Next lvi
		lv.EndUpdate()
	End Sub

	Public Sub lv_copyToClipboard(ByVal lv As ListView, ByVal includeAll As Boolean)
		Dim sb As New System.Text.StringBuilder
		' strPos counts every item, selected or not, so each line carries the row's position in
		' the list: copying rows 2 and 5 passes "2" and "5".
		Dim strPos As String = CStr(0)
		Try
			For Each lvi As ListViewItem In lv.Items
				strPos = CStr(CDbl(strPos) + 1)
				If includeAll OrElse lvi.Selected Then
					' Items without a Tag are left out. Known Tag types use their own export
					' format, and any other type falls back to all subitem texts joined by commas.
					If lvi.Tag IsNot Nothing Then
						Select Case True
							Case TypeOf lvi.Tag Is CTag
								sb.AppendLine(CType(lvi.Tag, CTag).ToStringInExportFile(strPos))
							Case TypeOf lvi.Tag Is CAlert
								sb.AppendLine(CType(lvi.Tag, CAlert).ToStringInExportFile(strPos))
							Case TypeOf lvi.Tag Is CMemoryRecord
								sb.AppendLine(CType(lvi.Tag, CMemoryRecord).ToStringInExportFile(strPos))
							Case Else
								Dim listStuff As New Generic.List(Of String)
								For subiteration As Integer = 0 To lvi.SubItems.Count - 1
									listStuff.Add(lvi.SubItems(subiteration).Text)
								Next
								sb.AppendLine(Join(listStuff.ToArray, ","))
						End Select
					End If
				End If
			Next
			' The clipboard is replaced only when at least one line was built.
			If sb.Length Then
				Clipboard.Clear()
				Clipboard.SetText(sb.ToString)
			End If
		Catch ex As Exception
			CGuiHelper.MsgBoxError(ex.Message, 0)
		End Try
	End Sub

	''' <summary>
	''' Copies only the selected rows, because includeAll keeps its default of False.
	''' </summary>
	Public Sub lv_copyToClipboard(ByVal lv As ListView, ByVal strFieldSeparator As String, ByVal copySequentialNumber As COPY_POS)
		Try
			Dim s As String = lv_listViewItemsToCsvLines(lv, strFieldSeparator, copySequentialNumber)
			If s.Length Then
				Clipboard.Clear()
				Clipboard.SetText(s)
			End If
		Catch ex As Exception
			CGuiHelper.MsgBoxError(ex.Message, 0)
		End Try
	End Sub

	''' <summary>
	''' Only rows are cleared, and the DataTable's columns are appended after those already in lv.
	''' Rows marked Deleted are skipped because their current values cannot be read.
	''' </summary>
	Public Sub dataTableToListView(ByVal dt As DataTable, ByVal lv As ListView)
		lv.Items.Clear() ' delete all current rows
		' add the columns
		Dim columnCount As Integer = dt.Columns.Count
		For c As Integer = 0 To columnCount - 1
			lv.Columns.Add(dt.Columns(c).ColumnName)
		Next c
		' add the rows
		For r As Integer = 0 To dt.Rows.Count - 1
			Dim currentRow As DataRow = dt.Rows(r)
			If currentRow.RowState <> DataRowState.Deleted Then
				Dim row As New ListViewItem(currentRow.Item(0).ToString)
				For i As Integer = 1 To columnCount - 1
					row.SubItems.Add(currentRow.Item(i).ToString)
				Next i
				lv.Items.Add(row)
			End If
		Next r
	End Sub

	''' <summary>
	''' In WinForms, SubItems(0) is the item's own text, so the loop starts at 1 to avoid writing
	''' that text twice. Texts are joined unchanged.
	''' </summary>
	Public Function lv_listItemToCsvString(ByVal lvi As ListViewItem, ByVal separator As String) As String
		Dim sb As New StringBuilder
		sb.Append(lvi.Text)

		For i As Integer = 1 To lvi.SubItems.Count - 1
			sb.AppendFormat("{0}{1}", separator, lvi.SubItems(i).Text)
		Next
		Return sb.ToString
	End Function

	Public Function lv_listViewHeaderToCsvString(ByVal lv As ListView, ByVal separator As String) As String
		Dim sb As New StringBuilder
		sb.Append(lv.Columns(0).Text)

		For i As Integer = 1 To lv.Columns.Count - 1
			sb.AppendFormat("{0}{1}", separator, lv.Columns(i).Text)
		Next
		Return sb.ToString
	End Function

	Public Function lv_listViewHeaderToCsvString(ByVal lv As ListView, ByVal separator As String, ByVal strPrefix As String, ByVal strSuffix As String) As String
		Dim sb As New StringBuilder
		sb.Append(strPrefix)
		sb.Append(lv.Columns(0).Text)
		For i As Integer = 1 To lv.Columns.Count - 1
			sb.AppendFormat("{0}{1}", separator, lv.Columns(i).Text)
		Next
		sb.Append(strSuffix)
		Return sb.ToString
	End Function

	''' <summary>
	''' The counter i advances for every item, so the number written is the row's position in the
	''' whole list. Example: with ";" and PREFIX, a third item with fields a and b becomes "3;a;b".
	''' </summary>
	Public Function lv_listViewItemsToCsvLines(ByVal lv As ListView, ByVal strFieldSeparator As String, ByVal copySequentialNumber As COPY_POS, Optional ByVal includeAll As Boolean = False) As String
		Dim sb As New StringBuilder
		Dim s As String
		Dim i As Integer = 0
		For Each lvi As ListViewItem In lv.Items
			i += 1
			If includeAll OrElse lvi.Selected Then
				s = lv_listItemToCsvString(lvi, strFieldSeparator)
				Select Case copySequentialNumber
					Case COPY_POS.PREFIX
						sb.AppendLine(String.Format("{0}{1}{2}", i, strFieldSeparator, s))
					Case COPY_POS.SUFFIX
						sb.AppendLine(String.Format("{0}{1}{2}", s, strFieldSeparator, i))
					Case Else '.NONE
						sb.AppendLine(s)
				End Select
			End If
		Next
		Return sb.ToString
	End Function

	Public Function lv_listViewItemsToCsvLines(ByVal lv As ListView, ByVal strFieldSeparator As String, ByVal copySequentialNumber As COPY_POS, ByVal strPrefix As String, ByVal strSuffix As String, Optional ByVal includeAll As Boolean = False) As String
		Dim sb As New StringBuilder
		Dim s As String
		Dim i As Integer = 0
		For Each lvi As ListViewItem In lv.Items
			i += 1
			If includeAll OrElse lvi.Selected Then
				' The prefix is joined to the fields before the number is placed, so with PREFIX
				' it comes after the number. Example: i = 3, ";", quote marks as prefix and
				' suffix, and fields a and b give 3;"a;b".
				s = strPrefix & lv_listItemToCsvString(lvi, strFieldSeparator)
				Select Case copySequentialNumber
					Case COPY_POS.PREFIX
						sb.AppendLine(String.Format("{0}{1}{2}{3}", i, strFieldSeparator, s, strSuffix))
					Case COPY_POS.SUFFIX
						sb.AppendLine(String.Format("{0}{1}{2}{3}", s, strFieldSeparator, i, strSuffix))
					Case Else '.NONE
						sb.AppendLine(String.Format("{0}{1}", s, strSuffix))
				End Select
			End If
		Next
		Return sb.ToString
	End Function

	''' <summary>
	''' Writes the optional header and every row, selected or not, and replaces any existing file.
	''' Only the write is inside Try, so errors raised while the text is built reach the caller.
	''' </summary>
	Public Sub lv_exportToFile(ByVal fileName As String, ByVal lv As ListView, ByVal exportHeader As Boolean, ByVal strSeparator As String, ByVal copySequentialNumber As COPY_POS)
		Dim sb As New StringBuilder

		If exportHeader Then
			sb.AppendLine(lv_listViewHeaderToCsvString(lv, strSeparator))
		End If

		sb.Append(lv_listViewItemsToCsvLines(lv, strSeparator, copySequentialNumber, True)) 'Always include datalines

		If sb.Length < 1 Then Exit Sub
		Try
			My.Computer.FileSystem.WriteAllText(fileName, sb.ToString, False)
		Catch ex As Exception
			CGuiHelper.MsgBoxError(ex.Message, 0)
		End Try

	End Sub

	''' <summary>
	''' Same as the overload above, but the prefix and suffix are applied to the header line and to
	''' each data line.
	''' </summary>
	Public Sub lv_exportToFile(ByVal fileName As String, ByVal lv As ListView, ByVal exportHeader As Boolean, ByVal strSeparator As String, ByVal copySequentialNumber As COPY_POS, ByVal strPrefix As String, ByVal strSuffix As String)
		Dim sb As New StringBuilder

		If exportHeader Then
			sb.AppendLine(lv_listViewHeaderToCsvString(lv, strSeparator, strPrefix, strSuffix))
		End If

		sb.Append(lv_listViewItemsToCsvLines(lv, strSeparator, copySequentialNumber, strPrefix, strSuffix, True)) 'Always include datalines

		If sb.Length < 1 Then Exit Sub
		Try
			My.Computer.FileSystem.WriteAllText(fileName, sb.ToString, False)
		Catch ex As Exception
			CGuiHelper.MsgBoxError(ex.Message, 0)
		End Try

	End Sub

End Module
