''' <summary>
''' A modal dialog that edits the number, VID and alert id of one CTag. In multiple mode it edits
''' only the alert id. The constructors store the tag and the mode. Load copies the tag into the
''' controls and then clears bSkipUpdateGUI, so from then on every text, checkbox and alert change
''' reruns updateGUI, which enables the OK button and the alert group. OnOK writes the control
''' values back into the same CTag object the caller passed in. The alert NumericUpDown and the
''' alert combo box keep each other in step through the alert id.
''' </summary>
Public Class FormEditTag
    ' tag variables
    '
    Dim m_tag As CTag
    ''' <summary>
    ''' When True, Load shows empty country code and NIC boxes, and Shown skips the null-number
    ''' check.
    ''' </summary>
    Dim m_editModeNew As Boolean
    ''' <summary>
    ''' When True, updateGUI hides the number, VID and null-tag controls and returns before any
    ''' enabling logic runs.
    ''' </summary>
    Dim m_editModeMultiple As Boolean

    ''' <summary>
    ''' Every other constructor chains here, so setMyTags always runs right after
    ''' InitializeComponent.
    ''' </summary>
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setMyTags()
    End Sub

    Sub New(aTag As CTag, createNewTag As Boolean)
        Me.New()
        TheTag = aTag
        ' The EditModeNew setter also sets the window title, so it must run after the controls
        ' exist.
        EditModeNew = createNewTag
    End Sub

    ''' <summary>
    ''' EditModeNew stays False here and its setter is not called, so the title is not changed by
    ''' it.
    ''' </summary>
    Sub New(aTag As CTag)
        Me.New()
        TheTag = aTag
        EditModeMultiple = True
    End Sub

    Property TheTag() As CTag
        Get
            Return m_tag
        End Get
        Set(value As CTag)
            ' set new tag
            m_tag = value
        End Set
    End Property

    Property EditModeNew() As Boolean
        Get
            Return m_editModeNew
        End Get
        Set(value As Boolean)
            m_editModeNew = value
            Text = _SID(If(m_editModeNew, modStrings.SID.DIALOG_TITLE_create_new_tag, modStrings.SID.DIALOG_TITLE_edit_selected_tag))
        End Set
    End Property

    ''' <summary>
    ''' F3 closes the dialog and moves focus to the translation tool's grid.
    ''' </summary>
    Private Sub FormEditTag_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                Me.Close()
                With myFormTranslationTool
                    .Focus()
                    .DataGridView1.Select()
                End With

        End Select
    End Sub

    Private Sub FormEditTag_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        setCaptions()

        ' display animal symbol of ear tag
        '
        PictureBoxSymbol.Image = modResources.image_linklist_48

        ' fill tag values on form
        '
        TextBoxCC.Text = If(EditModeNew, "", m_tag.Tagnumber.CountryCode)
        TextBoxNIC.Text = If(EditModeNew, "", m_tag.Tagnumber.Nic)
        ' The VID is filled even in new mode, so a new tag keeps whatever VID it already carries.
        TextBoxVID.Text = m_tag.Vid

        ' fill alert values on form
        '
        With NumericUpDownAlertId
            .Maximum = 250
            ' Ids outside 0..250 leave the control's value unchanged, which matches the range that
            ' updateGUI accepts.
            If TheTag.AlertId >= 0 AndAlso TheTag.AlertId <= 250 Then
                .Value = TheTag.AlertId
            End If
        End With

        With ComboBoxAlertNumber
            .DropDownWidth = .Width * 2
            .DataSource = myAlertList.NumberedItems(True)
            .DisplayMember = "AlertMessage"
            .ValueMember = "AlertId"
            ' This can raise SelectedIndexChanged, which copies the id back into
            ' NumericUpDownAlertId.
            .SelectedValue = TheTag.AlertId
        End With

        ' set all controls accordingly to selected language
        '
        If translationToolActive Then
            addTranslationMouseHandlers(Me)
        End If
        CenterToParent()
        window_fade_in(Me.Handle, 200)

        ' Filling the controls above fires TextChanged handlers, but updateGUI ignores them until
        ' this flag is cleared. The first real check therefore sees every loaded value.
        bSkipUpdateGUI = False
        updateGUI()
    End Sub

    Private Sub setMyTags()
        ' tags (group_id) for keeping translations to
        ' this form and its members.

        Me.Tag = FormID.FID_EDIT_TAG

        ' These ids group the translations of each control and must stay unique within this form.
        ' The buttons use 101 and 102.
        GroupBoxCC.Tag = 1
        TextBoxCC.Tag = 2
        GroupBoxNIC.Tag = 3
        TextBoxNIC.Tag = 4
        GroupBoxVID.Tag = 5
        TextBoxVID.Tag = 6
        GroupBoxAlertNumber.Tag = 7
        NumericUpDownAlertId.Tag = 8
        ComboBoxAlertNumber.Tag = 9
        CheckBoxNullTag.Tag = 10

        ButtonOK.Tag = 101
        ButtonCancel.Tag = 102
    End Sub

    Private Sub FormEditTag_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' An existing tag whose number is null starts with the checkbox ticked. Its CheckedChanged
        ' handler then sets both number fields to "0" and moves focus to the VID box.
        If Not EditModeNew AndAlso m_tag.Tagnumber.isNumberNull Then
            CheckBoxNullTag.Checked = True
        Else
            TextBoxCC.Focus()
        End If
        updateGUI()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cpx As CreateParams = MyBase.CreateParams
            ' Adds the Win32 drop-shadow class style to the window.
            cpx.ClassStyle = cpx.ClassStyle + &H20000
            Return cpx
        End Get

    End Property

    Property EditModeMultiple() As Boolean
        Get
            Return m_editModeMultiple
        End Get
        Set(value As Boolean)
            m_editModeMultiple = value
        End Set
    End Property

    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
        OnOK()
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub TextBoxNIC_GotFocus(sender As Object, e As System.EventArgs) Handles TextBoxNIC.GotFocus
        ' If NIC is empty and the country code is numerically zero, for example "0" or "00", NIC
        ' is prefilled with "0". This makes a null number quick to enter.
        If TextBoxNIC.TextLength = 0 AndAlso TextBoxCC.TextLength > 0 AndAlso Val(TextBoxCC.Text) = 0 Then
            TextBoxNIC.Text = "0"
        End If
        TextBoxNIC.SelectAll()
    End Sub

    Private Sub TextBoxNIC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNIC.KeyPress
        Select Case e.KeyChar
            ' Digits, Tab, Ctrl+A (ChrW(1)) and Backspace pass through. Every other key is
            ' swallowed.
            Case "0"c To "9"c, ControlChars.Tab, ChrW(1), ControlChars.Back
            Case "+"c
                ' "+" increments the number instead of being typed. For example, "41" becomes "42"
                ' and empty text becomes "1". Values above 999999999999 are not incremented.
                Dim nic As ULong = CULng(Val(TextBoxNIC.Text))
                If nic <= 999999999999 Then
                    nic += 1
                    TextBoxNIC.Text = CStr(nic)
                End If
                e.Handled = True
            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBoxNIC_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxNIC.TextChanged
        updateGUI()
    End Sub

    ''' <summary>
    ''' True until Load finishes, so change events raised while the form is being built do nothing.
    ''' </summary>
    Dim bSkipUpdateGUI As Boolean = True

    Private Sub updateGUI()
        Dim bCondition As Boolean

        If bSkipUpdateGUI Then
            Return
        End If

        If EditModeMultiple Then
            GroupBoxCC.Visible = False
            GroupBoxNIC.Visible = False
            GroupBoxVID.Visible = False
            CheckBoxNullTag.Visible = False
            Return
        End If

        ' A null tag forces both number fields to "0" and locks them. Unticking the box unlocks
        ' them but keeps the zeros.
        If CheckBoxNullTag.Checked Then
            With TextBoxCC
                .Text = "0"
                .Enabled = False
            End With
            With TextBoxNIC
                .Text = "0"
                .Enabled = False
            End With
        Else
            TextBoxCC.Enabled = True
            TextBoxNIC.Enabled = True
        End If

        '  VId must not be zero length
        '
        bCondition = TextBoxVID.TextLength > 0 And _
                     TextBoxCC.Text.Length > 0 And _
                     TextBoxNIC.Text.Length > 0

        ' OK needs a non-empty VID, country code and NIC, plus an alert id in 0..250.
        If (NumericUpDownAlertId.Value < 0) OrElse (NumericUpDownAlertId.Value > 250) Then
            bCondition = False
        End If

        ButtonOK.Enabled = bCondition

        ' The alert group is enabled only when the number is present and not all zero. For
        ' example, CC "0" with NIC "0" disables it, which matches OnOK resetting the alert id for
        ' null numbers.
        bCondition = TextBoxCC.Text.Length > 0 And _
                     TextBoxNIC.Text.Length > 0

        If bCondition Then

            If Val(TextBoxCC.Text) = 0 And _
               Val(TextBoxNIC.Text) = 0 Then
                bCondition = False
            End If
        End If

        GroupBoxAlertNumber.Enabled = bCondition
    End Sub

    Private Sub OnOK()
        ' Called when [ok] button is clicked
        '
        ' save current data into object
        '
        With m_tag
            ' Val reads the leading numeric part, and empty text gives 0. The caller's tag object
            ' is changed in place.
            .Tagnumber.CountryCode = Val(TextBoxCC.Text)
            .Tagnumber.Nic = Val(TextBoxNIC.Text)
            .Vid = TextBoxVID.Text
            .AlertId = NumericUpDownAlertId.Value
            ' A null number always gets alert id 0, whatever the control shows.
            If .Tagnumber.isNumberNull Then
                .AlertId = 0 ' reset
            End If
        End With

        ' DialogResult is set before the fade and close, so the caller sees OK once ShowDialog
        ' returns.
        DialogResult = System.Windows.Forms.DialogResult.OK
        closeMe()
    End Sub

    Private Sub OnCancel()
        ' Called when [cancel] button is clicked
        '
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        closeMe()
    End Sub

    Private Sub closeMe()
        ' animate closing window
        '
        window_fade_out(Me.Handle, 200)
        Me.Close()
    End Sub

    Private Sub TextBoxCC_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxCC.KeyPress
        ' Keys that isKeyNumeric rejects are swallowed.
        e.Handled = Not isKeyNumeric(e.KeyChar)
    End Sub

    Private Sub TextBoxCC_LostFocus(sender As Object, e As System.EventArgs) Handles TextBoxCC.LostFocus

    End Sub

    Private Sub TextBoxCC_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxCC.TextChanged
        updateGUI()
    End Sub

    Private Sub NumericUpDownAlertId_Enter(sender As System.Object, e As System.EventArgs) Handles NumericUpDownAlertId.Enter
        ' Selects up to three characters, which covers any id up to 250, so typing replaces the
        ' current value.
        NumericUpDownAlertId.Select(0, 3)
    End Sub

    Private Sub NumericUpDownAlertId_ValueChanged(sender As Object, e As System.EventArgs) Handles NumericUpDownAlertId.ValueChanged
        ' The combo handler writes the same value back, and ValueChanged does not fire again for
        ' an unchanged value, so the loop stops.
        ComboBoxAlertNumber.SelectedValue = Convert.ToInt32(NumericUpDownAlertId.Value)
        updateGUI()
    End Sub

    Private Sub ComboBoxAlertNumber_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBoxAlertNumber.SelectedIndexChanged
        ' During data binding SelectedValue can be Nothing or a non-Integer, so only Integer
        ' values are copied.
        If TypeOf ComboBoxAlertNumber.SelectedValue Is Integer Then
            NumericUpDownAlertId.Value = ComboBoxAlertNumber.SelectedValue
        End If
    End Sub

    Public Sub registerCaptions()
        ' The form's Tag, FID_EDIT_TAG, serves as the group key for its captions.
        registerCaptions_form(Me, ToolTip1, Tag)
    End Sub

    Public Sub setCaptions()
        ' set all static captions according to
        ' selected language.
        '
        setCaptions_form(Me, ToolTip1)

        setHint(TextBoxNIC.Handle, modStrings.SID.HINT_enter_tagnumber)
        setHint(TextBoxCC.Handle, modStrings.SID.HINT_enter_country_code)

        ' Tooltips show even on inactive windows while the translation tool runs.
        ToolTip1.ShowAlways = translationToolActive
    End Sub

    Private Sub TextBoxVID_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxVID.TextChanged
        updateGUI()
    End Sub

    Private Sub CheckBoxNullTag_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBoxNullTag.CheckedChanged
        ' updateGUI runs first so that TextBoxCC is enabled again before it is given focus.
        updateGUI()

        If CheckBoxNullTag.Checked Then
            TextBoxVID.Focus()
        Else
            TextBoxCC.Focus()
        End If
    End Sub
End Class
