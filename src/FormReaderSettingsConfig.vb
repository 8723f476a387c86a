''' <summary>
''' Lets the user pick which reader-setting categories and parameters are shown in settings, through
''' one checked list. On load, each category in myReaderSettings is added with its parameters right
''' after it, and each row is checked from that item's ShowInSettings flag. The user can change
''' checks by hand or reset them to each item's ShowInSettingsDefault; these only change the list.
''' OK copies every row's check state back into ShowInSettings before closing, while Cancel closes
''' without writing anything.
''' </summary>
Public Class FormReaderSettingsConfig

    Private Sub FormReaderSettingsConfig_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Check-all and uncheck-all are taken out of the context menu, which leaves
        ' restore-defaults as the menu's entry; their click handlers below are still wired to
        ' those items.
        ContextMenuStrip1.Items.Remove(menuItem_checkAll)
        ContextMenuStrip1.Items.Remove(menuItem_uncheckAll)

        CheckedListBox1.MultiColumn = True

        parametersToListbox()

        PictureBox1.Image = image_readerSettings_48
    End Sub

    Private Sub updateListbox()

        For Each item As Object In CheckedListBox1.Items
            Dim tmpcat As CCategory = TryCast(item, CCategory)
        Next

    End Sub

    Private Sub parametersToListbox()
        Dim index As Integer

        ' Each category row is followed directly by its parameters. For example, categories A and
        ' B with parameters a1 (A), b1 (B) and x1 (C) give the rows A, a1, B, b1. A parameter
        ' whose Category matches no category is never listed.
        For Each cat As CCategory In myReaderSettings.Categories

            ' Add returns the new row's index, which is used at once to set that row's check.
            index = CheckedListBox1.Items.Add(cat)
            CheckedListBox1.SetItemChecked(index, cat.ShowInSettings)

            For Each item As CParameter In myReaderSettings.Items
                If item.Category = cat.Category Then
                    index = CheckedListBox1.Items.Add(item)
                    CheckedListBox1.SetItemChecked(index, item.ShowInSettings)
                End If
            Next
        Next
    End Sub

    Private Sub listBoxToParameters()
        With CheckedListBox1
            Dim item As Object
            Dim checked As Boolean
            ' Row i is the object that parametersToListbox added. Select Case True runs the first
            ' Case whose TypeOf test holds, and any other object type is skipped.
            For i = 0 To CheckedListBox1.Items.Count - 1 Step 1
                item = .Items(i)

                checked = .GetItemChecked(i)
                Select Case True
                    Case TypeOf item Is CCategory : CType(item, CCategory).ShowInSettings = checked
                    Case TypeOf item Is CParameter : CType(item, CParameter).ShowInSettings = checked
                End Select
            Next
        End With
    End Sub

    Private Sub OnOK()
        ' The flags are written back before the dialog closes, so a caller that sees OK finds them
        ' updated. OnCancel skips this, so the objects keep their earlier values.
        listBoxToParameters()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub OnCancel()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.OnCancel()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.OnOK()
    End Sub

    Private Sub restoreDefaults()
        With CheckedListBox1
            Dim item As Object

            For i = 0 To CheckedListBox1.Items.Count - 1 Step 1
                item = .Items(i)
                Select Case True
                    ' Only the checkboxes change here; the defaults reach ShowInSettings only if
                    ' OK follows.
                    Case TypeOf item Is CCategory : .SetItemChecked(i, CType(item, CCategory).ShowInSettingsDefault)
                    Case TypeOf item Is CParameter : .SetItemChecked(i, CType(item, CParameter).ShowInSettingsDefault)
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' True checks every category and parameter row and False clears them. Like restoreDefaults,
    ''' this leaves the objects alone until OK.
    ''' </summary>
    Private Sub checkAll(ByVal check As Boolean)
        With CheckedListBox1
            Dim item As Object

            For i = 0 To CheckedListBox1.Items.Count - 1 Step 1
                item = .Items(i)
                Select Case True
                    Case TypeOf item Is CCategory : .SetItemChecked(i, check)
                    Case TypeOf item Is CParameter : .SetItemChecked(i, check)
                End Select
            Next
        End With
    End Sub


    Private Sub menuItem_restoreDefaultValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem_restoreDefaultValues.Click
        Call restoreDefaults()
    End Sub

    Private Sub menuItem_checkAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem_checkAll.Click
        Call checkAll(True)
    End Sub

    Private Sub menuItem_uncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuItem_uncheckAll.Click
        Call checkAll(False)
    End Sub

    Private Sub ButtonRestoreDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRestoreDefault.Click
        Call restoreDefaults()
    End Sub
End Class
