' Provides a window for editing translation captions: a grid lists every key of captionTable with
' its text, and each committed edit is passed to registerCaption and applied with setAllCaptions.
' A dirty flag, shown as an asterisk in the title, tracks unsaved edits. It is cleared after a
' successful save, a reload, or a broadcast that the current language file changed, and the user
' is asked to save before a file change or closing. Public trackKey and trackClear let other code
' follow a caption key in the grid, while a timer polls F2 to bring the window forward and start
' editing. Optional yellow marking highlights keys whose text still equals the English text.
Imports System.Windows.Forms

Public Class FormTranslationTool

    Private Const ACTIVATIONKEY As Keys = Keys.F2

    ''' <summary>
    ''' Holds the shared broadcaster with WithEvents so that broadcaster_BroadcastReceived receives
    ''' the language-file change messages.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Row and column of the cell whose edit began last; cellChanged and the selection redirect
    ''' after an edit both read them.
    ''' </summary>
    Private selectedRowIndex As Integer
    Private selectedColIndex As Integer

    ''' <summary>
    ''' Set after a committed change so that the next SelectionChanged moves the current cell back
    ''' to the edited cell.
    ''' </summary>
    Private flagEditEnd As Boolean
    Private m_dirtyFlag As Boolean = False

    Private myCaption As String = "TranslationTool"
    Private myCaption_dirty As String = myCaption & "*"
    Private bitmapIcon As Bitmap = image_iconTranslationTool_32
    Private bitmapIconActive As Bitmap = image_iconTranslationToolActive_32
    ' Made once, so switching focus does not create a new icon handle each time.
    Private iconInactive As Icon = Icon.FromHandle(bitmapIcon.GetHicon())
    Private iconActive As Icon = Icon.FromHandle(bitmapIconActive.GetHicon())

    ''' <summary>
    ''' Set once markUntranslated colours any row and reset only by unmarkAll.
    ''' </summary>
    Private bUntranslatedMarked As Boolean = False

    Private Sub CheckBoxStringIds_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxStringIds.CheckedChanged
        translationModeDeveloper = CheckBoxStringIds.Checked
        setAllCaptions()
    End Sub

    Private Sub ButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoad.Click
        load_strings_from_current_lngFile(False)
        setAllCaptions()
        fillGrid()
        ' Loading replaces the grid contents with the file's text, so no unsaved edits remain.
        m_dirtyFlag = False
        updateGUI()
    End Sub

    Private Sub FormTranslationTool_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Icon = iconActive
        showHint(False)
    End Sub

    Private Sub FormTranslationTool_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Icon = iconInactive
    End Sub

    Private Sub handle_translation_table_changed()
        ' The user is asked only when there are unsaved edits; if the answer is No, or saving
        ' fails, the flag stays set.
        If (m_dirtyFlag) Then

            Dim myTitle As String = CApp.getAppName() & ":Translation Tool"
            If (MsgBox("Translation Table has changed!" & vbCrLf & "Save Changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, myTitle) = MsgBoxResult.Yes) Then
                If (saveCaptionTable()) Then
                    m_dirtyFlag = False
                End If
                updateGUI()
            End If

        End If
    End Sub

    Private Sub FormTranslationTool_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        handle_translation_table_changed()
        ' Clears the reference that FormTranslationTool_Load stored, so that later lookups see
        ' that no tool window is open.
        myFormTranslationTool = Nothing
    End Sub

    Private Sub FormTranslationTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myFormTranslationTool = Me
        initGrid()
        show_currentLngFileName()
        updateGUI()
    End Sub

    Private Sub initGrid()
        fillGrid()
        With DataGridView1
            .AllowUserToAddRows = False
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .RowHeadersVisible = False
            ' Set after fillGrid because the columns exist only once the DataSource has been
            ' assigned.
            .Columns(0).Width = 60
        End With
    End Sub

    Private Sub fillGrid()
        ' A new table is built on each call, so rows appear in the order that sortKeys gives, not
        ' in dictionary order.
        Dim myTable As New DataTable

        With myTable
            ' The key column is read-only, so only the Text column can be edited and committed
            ' through CellEndEdit.
            .Columns.Add("Key").ReadOnly = True
            .Columns.Add("Text")

            Dim sortedList As New List(Of KeyValuePair(Of String, String))(captionTable)
            sortedList.Sort(AddressOf sortKeys)

            For Each kvPair As KeyValuePair(Of String, String) In sortedList
                Dim newRow As DataRow = myTable.NewRow
                newRow("Key") = kvPair.Key
                newRow("Text") = kvPair.Value
                myTable.Rows.Add(newRow)
            Next
        End With
        ' Rebinding regenerates the rows, so back colours from earlier marking are lost; callers
        ' run updateGUI to mark them again.
        DataGridView1.DataSource = myTable
    End Sub

    Private Function cellChanged() As Boolean
        ' Tag holds the value from the start of the edit; a DBNull on only one side counts as a
        ' change, and DBNull on both sides counts as none.
        If (IsDBNull(DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex).Value)) Then
            cellChanged = IsDBNull(DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex).Tag) = False
        Else
            If (IsDBNull(DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex).Tag)) Then
                cellChanged = IsDBNull(DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex).Value) = False
            Else
                cellChanged = DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex).Value <> DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex).Tag
            End If
        End If
    End Function

    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        selectedRowIndex = e.RowIndex
        selectedColIndex = e.ColumnIndex
        With DataGridView1.Rows(selectedRowIndex).Cells(selectedColIndex)
            ' Stores the value before the edit so that cellChanged can compare it with the value
            ' after the edit.
            .Tag = .Value
        End With
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If (cellChanged()) Then
            ' The caption key is read from column 0 of the edited row, and a DBNull text is
            ' registered as an empty string.
            Dim captionID As String = DataGridView1.Rows(e.RowIndex).Cells(0).Value
            Dim newText As String = ""
            With DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex)
                If (IsDBNull(.Value) = False) Then
                    newText = CStr(.Value)
                End If
            End With

            registerCaption(captionID, newText)

            setAllCaptions()

            flagEditEnd = True
            m_dirtyFlag = True

            updateGUI()
        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        If (saveCaptionTable()) Then
            m_dirtyFlag = False
        End If
        updateGUI()
    End Sub

    Public Sub trackKey(ByVal captionKey As String)
        ' Tracking works only while the checkbox is set, the application is active and another
        ' form has focus, so the user's own navigation in this window is not overridden.
        If (CheckBoxTrackKeys.Checked AndAlso (CApp.appActivated) AndAlso (Form.ActiveForm Is Me = False)) Then
            For Each myRow As DataGridViewRow In DataGridView1.Rows
                If (IsDBNull(myRow.Cells(0).Value) = False) Then
                    If (myRow.Cells(0).Value = captionKey) Then
                        showHint()
                        DataGridView1.CurrentCell = myRow.Cells(1)
                        Exit Sub
                    End If
                End If
            Next
            ' No row carries the key, so any selection is removed rather than left on an unrelated
            ' row.
            DataGridView1.CurrentCell = Nothing
        End If
    End Sub

    Public Sub trackClear()
        showHint(False)
        If (CheckBoxTrackKeys.Checked AndAlso (CApp.appActivated) AndAlso (Form.ActiveForm Is Me = False)) Then
            DataGridView1.CurrentCell = Nothing
        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        If (flagEditEnd) Then
            ' Cleared first, so that only the first selection change after an edit is redirected
            ' (setting CurrentCell raises SelectionChanged again).
            flagEditEnd = False
            With DataGridView1
                .CurrentCell = .Rows(selectedRowIndex).Cells(selectedColIndex)
            End With
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle + &H200 ' CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any nonzero key state counts as pressed, and this is checked on every timer tick.
        If CShort(GetAsyncKeyState(Keys.F2)) Then
            If (CApp.appActivated) Then
                If (Form.ActiveForm Is Me = False) Then
                    If (Me.WindowState = FormWindowState.Minimized) Then
                        Me.WindowState = FormWindowState.Normal
                    End If
                    Me.Activate()
                    FlashWindow(Me.Handle, True)
                    If (Me.DataGridView1.CurrentCell IsNot Nothing) Then
                        ' BeginEdit(True) opens the current cell for editing with all of its text
                        ' selected.
                        Me.DataGridView1.BeginEdit(True)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub updateWindowTitle()
        Dim myNewCaption As String = If(m_dirtyFlag, myCaption_dirty, myCaption)
        ' The title is assigned only when it changes, to avoid redundant window updates.
        If (myNewCaption <> Me.Text) Then
            Me.Text = myNewCaption
        End If
    End Sub

    Private Sub updateGUI()
        updateWindowTitle()

        If (CheckBoxMarkUntranslated.Checked) Then
            markUntranslated()
        End If

    End Sub

    Private Sub restoreSelected()
        Dim captionID As String = ""
        Dim englishText As String = ""
        For Each myRow As DataGridViewRow In Me.DataGridView1.Rows
            With myRow
                ' A row counts as selected when either of its cells is selected.
                If (.Cells(0).Selected) OrElse (.Cells(1).Selected) Then
                    captionID = .Cells(0).Value
                    ' A key with no English entry returns Nothing and is left unchanged.
                    englishText = readCaptionFromDictionary(captionID, captionTable_english)

                    If (englishText IsNot Nothing) Then
                        ' An empty English text over a DBNull cell is skipped; Convert.ToString
                        ' turns DBNull into an empty string, so an empty English text over an
                        ' empty string is also left alone. English "Save" over "Speichern" is
                        ' written to captionTable and to the cell.
                        If ((englishText <> "") OrElse (Not IsDBNull(.Cells(1).Value))) Then
                            If Not (englishText = Convert.ToString(.Cells(1).Value)) Then
                                captionTable(captionID) = englishText
                                .Cells(1).Value = englishText
                                m_dirtyFlag = True
                            End If

                        End If
                    End If
                End If

            End With
        Next
        updateGUI()
    End Sub

    Private Sub ButtonRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRestore.Click
        Try
            restoreSelected()
            setAllCaptions()
        Catch ex As Exception
            ' Any exception from the restore or the caption refresh is reported to the user
            ' instead of propagating out of the click handler.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub showHint(Optional ByVal visible As Boolean = True)
        Me.LabelHint.Visible = visible
    End Sub

    Private Sub show_currentLngFileName()
        With Me.LabelFileNameToShow
            ' The path is shortened to fit the label, while the tooltip carries the full path;
            ' ResizeEnd recomputes it because the label width can change.
            .Text = PathShorten(myPath.getFullFileName_current_lngFile(), .Width, .Font)
        End With
        Me.ToolTip1.SetToolTip(Me.LabelFileNameToShow, myPath.getFullFileName_current_lngFile())
    End Sub

    Private Sub FormTranslationTool_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        show_currentLngFileName()
    End Sub

    '---------------BroadCast--------------------------------------------------
    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            ' The prompt to save must come before the switch, while the grid still holds the old
            ' file's edits.
            Case CBroadCaster.BroadcastMessageId.MSG_CURRENT_LNGFILE_CHANGING
                handle_translation_table_changed()
            Case CBroadCaster.BroadcastMessageId.MSG_CURRENT_LNGFILE_CHANGED
                ' After the switch the grid is rebuilt from the new table, and the dirty flag is
                ' cleared because nothing has been edited yet.
                fillGrid()
                m_dirtyFlag = False
                show_currentLngFileName()
                updateGUI()
        End Select
    End Sub
    '------------------------------------------------------------

    Private Sub markUntranslated()
        Dim markColor As Color = Color.Yellow

        Dim englishText As String = ""
        Dim myVal As Int32

        For Each myRow As DataGridViewRow In Me.DataGridView1.Rows
            ' -1 means skip, 0 means compare with English, and 1 means mark; this is reset for
            ' each row.
            myVal = 0
            englishText = readCaptionFromDictionary(CStr(myRow.Cells(0).Value), captionTable_english)

            ' Keys without an English entry, and empty English text with an empty or DBNull cell,
            ' are never marked.
            If (englishText Is Nothing) Then
                myVal = -1
            Else
                If (englishText = "") Then
                    If (IsDBNull(myRow.Cells(1).Value)) Then
                        myVal = -1
                    Else
                        If (myRow.Cells(1).Value = "") Then
                            myVal = -1
                        End If
                    End If
                End If
            End If

            If (myVal = 0) Then
                If (IsDBNull(myRow.Cells(1).Value)) = False Then
                    ' Example: English "Open" with cell "Open" gives 1 and a yellow key cell;
                    ' English "" with cell "x" stays 0, the comparison fails, and the row is not
                    ' marked.
                    If (englishText = myRow.Cells(1).Value) Then
                        myVal = 1
                    End If
                End If
            End If

            If (myVal > 0) Then
                myRow.Cells(0).Style.BackColor = markColor
                bUntranslatedMarked = True
            Else
                ' Unmatched rows are reset explicitly, so a row that has since been translated
                ' loses its earlier marking.
                myRow.Cells(0).Style.BackColor = Me.DataGridView1.BackgroundColor
            End If
        Next
    End Sub

    Private Sub unmarkAll()
        For Each myRow As DataGridViewRow In Me.DataGridView1.Rows
            myRow.Cells(0).Style.BackColor = Me.DataGridView1.BackgroundColor
        Next
        bUntranslatedMarked = False
    End Sub

    Private Sub CheckBoxMarkUntranslated_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxMarkUntranslated.CheckedChanged
        If (CheckBoxMarkUntranslated.Checked) Then
            markUntranslated()
        Else
            unmarkAll()
        End If
    End Sub
End Class
