''' <summary>
''' A modal dialog that edits one option of a selection list. The caller sets DisplayString and
''' DownloadString, shows the form, and reads both properties back after an OK result. Load copies
''' the properties into two text boxes, and OnOK copies the text back before closing. Commas are
''' blocked while typing and removed from any text that arrives another way. updateGUI keeps OK
''' enabled only while the display text has non-blank content. Every way of closing the form
''' broadcasts that the modal window has closed.
''' </summary>
Public Class FormEditListOption

    Private m_displayString As String
    Private m_downloadString As String

    ' display string
    Public Property DisplayString() As String
        Get
            Return m_displayString
        End Get
        Set(ByVal value As String)
            m_displayString = value
        End Set
    End Property

    ' download string
    Public Property DownloadString() As String
        Get
            Return m_downloadString
        End Get
        Set(ByVal value As String)
            m_downloadString = value
        End Set
    End Property

    ''' <summary>
    ''' Runs for OK, Cancel and the window's own close box alike, so listeners hear that the modal
    ''' dialog ended whichever way it closed.
    ''' </summary>
    Private Sub FormEditListOption_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' inform that modal window is closing
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_MODAL_WINDOW_CLOSED)
    End Sub

    Private Sub FormEditListOption_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        setCaptions()
        PictureBox1.Image = image_selectionLists_48
        TextBoxDisplayString.Text = DisplayString
        ' Focus is set in Shown, which fires the GotFocus handler, so the display text ends up
        ' fully selected again when the form appears.
        TextBoxDisplayString.SelectAll()
        TextBoxDownloadString.Text = DownloadString
        ' MaxLength limits only what the user types. A longer string set through the properties
        ' stays intact until edited.
        TextBoxDisplayString.MaxLength = 24
        TextBoxDownloadString.MaxLength = 24

        If translationToolActive Then addTranslationMouseHandlers(Me)
        ' The download box is hidden, yet OnOK still reads it back, so DownloadString returns to
        ' the caller with the value it was given.
        GroupBoxDownloadString.Visible = False

        CenterToParent()
        window_fade_in(Handle, 200)
    End Sub

    Private Sub setMyTags()
        ' The numeric tags identify the form and each control. New sets them right after
        ' InitializeComponent, so they exist before Load calls setCaptions.
        Me.Tag = FormID.FID_EDIT_LIST_OPTION
        GroupBoxDisplayString.Tag = 1
        TextBoxDisplayString.Tag = 2
        GroupBoxDownloadString.Tag = 3
        TextBoxDownloadString.Tag = 4
        ButtonOK.Tag = 101
        ButtonCancel.Tag = 102
    End Sub

    Private Sub FormEditListOption_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBoxDisplayString.Focus()
        updateGUI()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams
            param.ClassStyle = param.ClassStyle + 131072 'drop shadow
            Return param
        End Get
    End Property

    ' Ok
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        OnOK()
    End Sub

    ' Cancel
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub TextBoxDisplayString_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDisplayString.GotFocus
        TextBoxDisplayString.SelectAll()
    End Sub

    Private Sub TextBoxDisplayString_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxDisplayString.KeyPress
        ' commas are not allowed
        Select Case e.KeyChar
            Case ","c
                ' invalid key pressed, discard it 
                e.Handled = True
        End Select

    End Sub
    ' remove not allowed chars from the textbox
    Private Sub TextBoxDisplayString_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxDisplayString.TextChanged
        ' This catches commas that bypass KeyPress, such as pasted text. For example, pasting
        ' "a,b" leaves "ab".
        tb_remove(CType(sender, TextBox), ",")
        updateGUI()
    End Sub

    ' enable-/ disable all GUI-elements
    Private Sub updateGUI()
        ' Trim makes text of only spaces count as empty, while OnOK still stores the untrimmed
        ' text.
        ButtonOK.Enabled = TextBoxDisplayString.Text.Trim.Length > 0
    End Sub

    Private Sub OnOK()
        DisplayString = TextBoxDisplayString.Text
        DownloadString = TextBoxDownloadString.Text
        DialogResult = Windows.Forms.DialogResult.OK
        ' The OK path closes at once, while Cancel goes through closeMe and fades out first.
        Close()
    End Sub

    Private Sub OnCancel()
        DialogResult = Windows.Forms.DialogResult.Cancel
        ' DialogResult is set before the fade, so the caller sees Cancel however long the fade-out
        ' takes.
        closeMe()
    End Sub

    Private Sub closeMe()
        window_fade_out(Handle, 200)
        Close()
    End Sub

    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, Tag)
    End Sub

    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        SetHint(TextBoxDisplayString.Handle, SID.HINT_enter_new_option_text)
        ' Tooltips stay visible while the form is inactive only when the translation tool is
        ' active.
        ToolTip1.ShowAlways = translationToolActive
    End Sub

    Public Sub New()
        InitializeComponent()
        setMyTags()
    End Sub

    Private Sub TextBoxDownloadString_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxDownloadString.GotFocus
        TextBoxDownloadString.SelectAll()
    End Sub

    Private Sub TextBoxDownloadString_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxDownloadString.KeyPress
        ' commas are not allowed
        Select Case e.KeyChar
            Case ","c
                ' invalid key pressed, discard it 
                e.Handled = True
        End Select
    End Sub

    Private Sub TextBoxDownloadString_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxDownloadString.TextChanged
        tb_remove(CType(sender, TextBox), ",")
        ' updateGUI checks only the display box, so the download text never changes whether OK is
        ' enabled.
        updateGUI()
    End Sub
End Class
