''' <summary>
''' A dialog for editing one alert's number and text. The caller sets AlertId and AlertMessage,
''' shows the form, and reads both properties back when the result is DialogResult.OK. On load, the
''' combo box is filled from myAlertList.getFreeAlertIds and the text box is filled from
''' AlertMessage. OK is enabled only while the trimmed text is non-empty. OK copies both inputs into
''' the properties, and Cancel leaves them unchanged and fades the window out. The tags set in the
''' constructor identify the form and its controls for the caption and hint lookups.
''' </summary>
Public Class FormEditAlert

    Private m_alertId As Integer
    Private m_alertMessage As String


    Private Sub FormEditAlert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setCaptions()
        PictureBox1.Image = image_alertlist_48

        ' The id list is built from AlertId, so AlertId must be set before the form loads; setting
        ' Text afterwards shows the current id.
        ComboBoxAlertNumber.DataSource = myAlertList.getFreeAlertIds(Me.AlertId)
        ComboBoxAlertNumber.Text = Me.AlertId.ToString
        TextBoxAlertText.Text = Me.AlertMessage
        TextBoxAlertText.SelectAll()
        If translationToolActive Then
            addTranslationMouseHandlers(Me)
        End If

        CenterToParent()
        window_fade_in(CInt(Me.Handle), 200)
    End Sub

    Private Sub setMyTags()
        ' Tags are assigned in the constructor so they already exist when Load calls setCaptions.
        Me.Tag = FormID.FID_EDIT_ALERT
        GroupBoxAlertNumber.Tag = 1
        ComboBoxAlertNumber.Tag = 2
        GroupBoxAlertText.Tag = 3
        TextBoxAlertText.Tag = 4

        ButtonOK.Tag = 101
        ButtonCancel.Tag = 102
    End Sub

    Private Sub FormEditAlert_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBoxAlertText.Focus()
        ' This sets OK's initial state from the loaded message, so a blank message starts with OK
        ' disabled.
        updateGUI()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle + &H20000
            Return cp
        End Get
    End Property

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        OnOK()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub TextBoxAlertText_GotFocus(sender As Object, e As EventArgs) Handles TextBoxAlertText.GotFocus
        TextBoxAlertText.SelectAll()
    End Sub

    Private Sub TextBoxAlertText_TextChanged(sender As Object, e As EventArgs) Handles TextBoxAlertText.TextChanged
        updateGUI()
    End Sub

    Private Sub updateGUI()
        ButtonOK.Enabled = TextBoxAlertText.Text.Trim.Length > 0
    End Sub

    Private Sub OnOK()
        ' The combo's text becomes the new AlertId.
        Me.AlertId = CInt(ComboBoxAlertNumber.Text)
        Me.AlertMessage = TextBoxAlertText.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' This closes directly, without the fade-out that Cancel uses through closeMe.
        Me.Close()
    End Sub

    Private Sub OnCancel()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        closeMe()
    End Sub

    Private Sub closeMe()
        window_fade_out(CInt(Me.Handle), 200)
        Me.Close()
    End Sub

    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, CStr(Me.Tag))
    End Sub

    Public Sub setCaptions()
        ' set all captions and hints with values from dictionary
        setCaptions_form(Me, ToolTip1)
        ' set hints manually
        setHint(TextBoxAlertText.Handle, SID.HINT_enter_new_alert_text)
        ToolTip1.ShowAlways = translationToolActive
    End Sub

    Public Sub New()
        MyBase.New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.setMyTags()
    End Sub

    Public Property AlertId As Integer
        Get
            AlertId = m_alertId
        End Get
        Set(ByVal value As Integer)
            m_alertId = value
        End Set
    End Property

    Public Property AlertMessage As String
        Get
            AlertMessage = m_alertMessage
        End Get
        Set(ByVal value As String)
            m_alertMessage = value
        End Set
    End Property
End Class
