' Builds the application's message boxes and small Windows Forms helpers. Message box titles are
' the application name plus a looked-up text. Error boxes put the taskbar progress into an error
' state while they are open. The SID-typed overloads of MsgBoxInfo, MsgBoxError and MsgBoxConfirm
' turn the id into text with _SID and then call the String overloads, so each kind of box builds
' its title and style in one place. The rest lays out toolstrips from application settings, draws
' separator lines, selects tab pages, and sizes, fills and reorders ListView items. Every member
' is Shared and the class has no fields, so each call reads the settings in modGlobal afresh.
Imports System.Text

Public Class CGuiHelper

#Region "MsgBoxInfo"

    ''' <summary>
    ''' Normale Informationsmeldung ('i' als Icon, nur OK-Button)
    ''' </summary>
    ''' <param name="prompt">Infotext</param>
    Public Shared Function MsgBoxInfo(ByVal prompt As String) As MsgBoxResult
        ' The SID argument selects the private makeMsgBoxTitle overload, which drops the colon
        ' when the looked-up title text has length zero.
        Dim strTitle As String = makeMsgBoxTitle(SID.MSGBOX_TITLE_info)
        Dim nStyle As MsgBoxStyle = MsgBoxStyle.Information

        MsgBoxInfo = MsgBox(prompt, nStyle, strTitle)

    End Function

    ''' <summary>
    ''' The text for the id comes from _SID, so callers inside the assembly can pass ids instead of
    ''' literal strings.
    ''' </summary>
    Friend Shared Function MsgBoxInfo(ByVal stringID As SID) As MsgBoxResult
        Return MsgBoxInfo(_SID(stringID))
    End Function

    Public Shared Sub MsgBoxInfo_erader_memory_empty()
        MsgBoxInfo(SID.INFO_memory_in_reader_is_empty)
    End Sub


#End Region

#Region "MsgBoxError"

    Friend Shared Function MsgBoxError(ByVal prompt As String, Optional ByVal errorCode As Integer = 0) As MsgBoxResult
        Dim msgBoxTitle As String
        Dim msgStyle As MsgBoxStyle
        Dim result As MsgBoxResult

        msgBoxTitle = makeMsgBoxTitle(SID.MSGBOX_TITLE_error)
        msgStyle = MsgBoxStyle.Critical
        ' An errorCode of 0 means no code, so nothing is appended. For errorCode 5 the prompt gets
        ' a blank line, then the _SID error-code text followed by "(5)".
        If errorCode <> 0 Then
            prompt &= vbCrLf & vbCrLf & _SID(SID.MSGBOX_ERROR_PROMPT_error_code) & "(" & errorCode & ")"
        End If

        ' The error state is set before MsgBox blocks, so it shows for as long as the modal box is
        ' open.
        TaskbarProgress.SetStateError()

        result = MsgBox(prompt, msgStyle, msgBoxTitle)

        ' This runs only after the user closes the box, so the taskbar returns to normal once the
        ' message has been seen.
        TaskbarProgress.SetStateReset()

        Return result
    End Function

    Friend Shared Function MsgBoxError(ByVal stringID As SID, Optional ByVal errorCode As Integer = 0) As MsgBoxResult
        Return MsgBoxError(_SID(stringID), errorCode)
    End Function

    Public Shared Sub MsgBoxError_wrong_file_type()
        MsgBoxError(SID.ERROR_wrong_file_type)
    End Sub
    ''' <summary>
    ''' The file name sits between blank lines so it stands apart from the message text.
    ''' </summary>
    Public Shared Sub MsgBoxError_wrong_file_type(ByVal fileName As String)
        MsgBoxError(_SID(SID.ERROR_wrong_file_type) & vbCrLf & vbCrLf & fileName & vbCrLf & vbCrLf)
    End Sub

    Public Shared Sub MsgBoxError_wrong_reader_model(ByVal readerModel As String)
        ' The looked-up text carries a "%1" placeholder, and every occurrence of it is replaced by
        ' the model string.
        MsgBoxError(Replace(_SID(SID.ERROR_wrong_reader_model_x), "%1", readerModel))
    End Sub

    Public Shared Sub MsgBoxError_failed_to_download_recorded_data_from_reader(ByVal errorCode As Integer)
        MsgBoxError(SID.ERROR_failed_to_download_recorded_data_from_reader, errorCode)
    End Sub

    Public Shared Sub MsgBoxError_file_not_found()
        MsgBoxError(SID.ERROR_file_not_found)
    End Sub
    ''' <summary>
    ''' The StringBuilder gives the message text, two empty lines, the file name and two trailing
    ''' empty lines. That is one blank line more around the name than the wrong-file-type variant
    ''' uses.
    ''' </summary>
    Public Shared Sub MsgBoxError_file_not_found(ByVal fileName As String)
        Dim strInfo As New StringBuilder
        strInfo.AppendLine(_SID(SID.ERROR_file_not_found))
        strInfo.AppendLine()
        strInfo.AppendLine()
        strInfo.AppendLine(fileName)
        strInfo.AppendLine()
        strInfo.AppendLine()
        MsgBoxError(strInfo.ToString)
    End Sub

#End Region

    ''' <summary>
    ''' Unlike MsgBoxError, this overload neither changes the taskbar state nor delegates to a
    ''' String overload. It takes a free-form detail string instead of a numeric code.
    ''' </summary>
    Friend Shared Function MsgBoxError2(ByVal stringID As SID, Optional ByVal errorString As String = "") As MsgBoxResult
        Dim prompt As String
        Dim msgBoxTitle As String
        Dim msgStyle As MsgBoxStyle
        Dim result As MsgBoxResult

        msgBoxTitle = makeMsgBoxTitle(SID.MSGBOX_TITLE_error)
        msgStyle = MsgBoxStyle.Critical
        prompt = _SID(stringID)

        ' An empty errorString leaves the prompt as the bare looked-up text.
        If errorString.Length > 0 Then
            prompt &= vbCrLf & vbCrLf & errorString
        End If

        result = MsgBox(prompt, msgStyle, msgBoxTitle)

        Return result
    End Function

#Region "MsgBoxConfirm"

    ''' <summary>
    ''' yes/no/cancel question
    ''' </summary>
    Public Shared Function MsgBoxConfirm(ByVal prompt As String) As MsgBoxResult
        Dim strTitle As String = makeMsgBoxTitle(SID.MSGBOX_TITLE_please_confirm)

        ' The exclamation sound plays before the box opens, because MsgBox does not return until
        ' the user answers.
        My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Exclamation)

        ' DefaultButton2 makes No the preselected answer, so pressing Enter does not confirm.
        Dim nStyle As MsgBoxStyle = MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2

        MsgBoxConfirm = MsgBox(prompt, nStyle, strTitle)

    End Function
    Friend Shared Function MsgBoxConfirm(ByVal stringID As SID) As MsgBoxResult
        Return MsgBoxConfirm(_SID(stringID))
    End Function

#End Region

    ''' <summary>
    ''' The title is the app name, and the text is appended after a colon only if the looked-up text
    ''' is non-empty. The result is either "AppName" or "AppName:Text".
    ''' </summary>
    Private Shared Function makeMsgBoxTitle(ByVal stringId As SID) As String
        Dim retVal As String

        retVal = CApp.getAppName
        Dim buf As String = _SID(stringId)
        If buf.Length > 0 Then
            retVal &= String.Format(":{0}", buf)
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' builds an MsgBoxTitle, the AppName will be added automatically
    ''' </summary>
    ''' <param name="strTitle">AdditionalTitle</param>
    Public Shared Function makeMsgBoxTitle(ByVal strTitle As String) As String
        ' This public overload always inserts the colon, even when strTitle is empty.
        Return String.Format("{0}:{1}", CApp.getAppName, strTitle)
    End Function


    ''' <summary>
    ''' Only the strip's top-level Items are visited; drop-down children keep their own settings.
    ''' </summary>
    Public Shared Sub initLayout_ToolStrip(ByVal ts As ToolStrip)
        ts.GripStyle = modGlobal.myAppSettings.ToolStripGripStyle

        For Each tsi As ToolStripItem In ts.Items
            tsi.DisplayStyle = modGlobal.myAppSettings.ToolStripItemDisplayStyle
            tsi.TextImageRelation = modGlobal.myAppSettings.TextImageRelation

            ' Items that are not right-aligned are pinned with Overflow Never so they never move
            ' into the overflow menu. Right-aligned items keep the Overflow value they already
            ' have.
            If tsi.Alignment <> ToolStripItemAlignment.Right Then
                tsi.Overflow = ToolStripItemOverflow.Never
            End If
        Next tsi

    End Sub


#Region "Draw"

    Public Shared Sub drawBottomLineInToolStrip(ByVal ts As ToolStrip, ByVal e As PaintEventArgs)
        ' For a strip 25 pixels high the line is drawn at y = 23, running from x = 0 to the last
        ' pixel column at Width - 1.
        Dim iy As Single = ts.Height - 2
        Dim iright As Single = ts.Width - 1
        Using p As Pen = New Pen(Color.Black)
            e.Graphics.DrawLine(p, 0, iy, iright, iy)
        End Using
    End Sub

    Public Shared Sub Draw3DseparatorH(ByVal g As Graphics, ByVal y As Integer)
        ' The 3D etched border is 4 pixels high with only its top edge drawn, spanning the current
        ' clip rectangle horizontally at row y.
        ControlPaint.DrawBorder3D(g, CInt(g.ClipBounds.Left), y, CInt(g.ClipBounds.Width), 4, Border3DStyle.Etched, Border3DSide.Top)
    End Sub

#End Region

    Public Shared Sub selectTabPageInTabControl(ByVal tPage As TabPage)
        Dim tc As TabControl
        Dim tP As TabPage
        If tPage Is Nothing Then Return
        ' The page's parent must be a TabControl or Nothing. A parent of another control type
        ' makes CType throw rather than return.
        tc = CType(tPage.Parent, TabControl)
        If tc Is Nothing Then Return

        ' Every other page is disabled and only the target stays enabled, so the user cannot
        ' switch away from it by clicking tabs.
        For Each tP In tc.TabPages
            tP.Enabled = (tP Is tPage)
        Next tP

        tc.SelectedTab = tPage
    End Sub

#Region "ListView"

    Public Shared Sub listViewAutoResizeColumns(ByVal lv As ListView)
        ' Columns are sized by content first and then by header, so the header pass decides the
        ' final widths.
        lv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        lv.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
    End Sub

    Public Shared Sub listViewAutoResizeLastColumn(ByVal lv As ListView)
        With lv
            ' A width of -2 tells the ListView to autosize the column to its header, and for the
            ' last column to fill the remaining width. The ListView needs at least one column, or
            ' the index -1 throws.
            .Columns(.Columns.Count - 1).Width = -2
        End With
    End Sub
    ''' <summary>
    ''' just AutoResize Dependig on Settings
    ''' </summary>
    ''' <param name="lv"></param>
    Public Shared Sub listViewAutoResize(ByVal lv As ListView)
        ' Sizing runs only when the setting is non-zero. The last column is resized after all the
        ' others so it can take up the leftover width.
        If modGlobal.mySettings.AutoSizeListViewColumns <> 0 Then
            listViewAutoResizeColumns(lv)
            listViewAutoResizeLastColumn(lv)
        End If

    End Sub

    ''' <summary>
    ''' The width only ever grows and is never reduced. An idxColumn outside the column range throws
    ''' from the collection.
    ''' </summary>
    Public Shared Sub listViewEnsureMinColumnWidth(ByVal lv As ListView, ByVal idxColumn As Integer, ByVal minWidth As Integer)
        With lv.Columns.Item(idxColumn)
            If .Width < minWidth Then
                .Width = minWidth
            End If
        End With
    End Sub

    ''' <summary>
    ''' Looking up a missing key returns Nothing, and the call then does nothing.
    ''' </summary>
    Public Shared Sub listViewEnsureMinColumnWidth(ByVal lv As ListView, ByVal key As String, ByVal minWidth As Integer)
        Dim col As ColumnHeader = lv.Columns.Item(key)
        If col IsNot Nothing Then
            If col.Width < minWidth Then
                col.Width = minWidth
            End If
        End If
    End Sub

    Public Shared Sub listViewEnsureMinColumnWidth(ByVal lv As ListView, ByVal key As String)
        Dim col As ColumnHeader = lv.Columns.Item(key)
        If col IsNot Nothing Then
            Dim minWidth As Integer

            ' The minimum comes from lv_getDefaultColumnWidth for the same key; a wider column is
            ' left as it is.
            minWidth = lv_getDefaultColumnWidth(key)
            If col.Width < minWidth Then
                col.Width = minWidth
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first selected item moves, by one place. For A B C with B selected, moving down
    ''' gives A C B and moving up gives B A C.
    ''' </summary>
    Public Shared Sub listViewMoveItem(ByVal lv As ListView, ByVal up As Boolean)
        Dim lvi As ListViewItem
        Dim idx As Integer
        Dim idxInsert As Integer

        If lv.SelectedIndices.Count < 1 Then Return

        lvi = lv.SelectedItems.Item(0)
        If lvi Is Nothing Then Return
        idx = lvi.Index

        If up Then
            ' Moving up from the first row or down from the last row returns without changing the
            ' list.
            If idx < 1 Then Return
        Else
            If idx >= (lv.Items.Count - 1) Then Return
        End If

        ' The item is removed first, so the insert index counts positions in the shortened list.
        ' idx + 1 there still ends up one row below the starting position.
        lv.Items.RemoveAt(idx)

        If up Then
            idxInsert = idx - 1
        Else
            idxInsert = idx + 1
        End If

        ' The same item object is reinserted, then reselected and focused so repeated moves keep
        ' acting on it.
        lvi = lv.Items.Insert(idxInsert, lvi)
        With lvi
            .Selected = True
            .Focused = True
        End With
    End Sub

    Public Shared Function listViewAddItemTextAndTag(ByVal lv As ListView, ByVal text As String, ByVal tag As String) As ListViewItem
        Dim lvi As New ListViewItem(text)
        lvi.Tag = tag
        ' The added item is returned so the caller can set subitems or a group on it.
        Return lv.Items.Add(lvi)
    End Function

#End Region

End Class
