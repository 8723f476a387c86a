''' <summary>
''' A dialog for editing a prefix and a digit count, which shows a live preview of the identifier
''' that generateVID builds from them and the read-only eid. Callers set Eid, Prefix and NumDigits
''' before showing it, because Load copies those fields into the controls through initControls; Eid
''' must be set, since its Length is read there. The bSkipUpdateGUI flag stays True from
''' construction until the controls are filled, so the change events raised while filling them
''' cannot copy half-initialised control values back into the fields. After that, every edit
''' rewrites m_prefix and m_numDigits, so the properties hold the latest edits whether the dialog
''' closes with OK or Cancel.
''' </summary>
Public Class FormEditVID

#Region "Constants"

    Private Const todo_init_value = 5
#End Region

#Region "Data Elements"

    Private m_eid As String
    Private m_prefix As String
    Private m_numDigits As Integer

    Private m_strVID As String ' serves as buffer for vid

    ''' <summary>
    ''' Guards updateGUI: True from the constructor until Load has run initControls.
    ''' </summary>
    Private bSkipUpdateGUI As Boolean

#End Region

#Region "Form Event Handlers"

    Public Sub New()
        bSkipUpdateGUI = True

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setMyTags()
    End Sub

    Private Sub FormEditVID_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Translations Markup Tool
        setCaptions()
        ' end: Translations Markup

        PictureBoxSymbol.Image = modResources.image_linklist_48

        If translationToolActive Then
            modMouseMove.addTranslationMouseHandlers(Me)
        End If

        Me.CenterToParent()
        Call window_fade_in(Me.Handle.ToInt32, 200)
        initControls()
        bSkipUpdateGUI = False
        updateGUI()

    End Sub

#End Region

    Private Sub setMyTags()
        Me.Tag = modGlobal.FormID.FID_EDIT_VID

        Label_captionEID.Tag = 1
        Label_eid.Tag = 2

        Label_captionPrefix.Tag = 3
        TextBox_prefix.Tag = 4
        Label_captionNumDigits.Tag = 5
        NumericUpDown_numDigits.Tag = 6
        GroupBox_vid.Tag = 7
        TextBox_vid.Tag = 8

        ButtonOK.Tag = 101
        ButtonCancel.Tag = 102

    End Sub

#Region "Translation Markup Tool"

    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, Me.Tag)
    End Sub

    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        ToolTip1.ShowAlways = translationToolActive
    End Sub

#End Region

#Region "GUI Updates"

    Private Sub initControls()
        ' Check limit
        If (m_numDigits > 20) Then
            m_numDigits = 20
        End If

        Dim num As Integer
        ' The eid length, also capped at 20, is passed with the value; a 25-character eid passes
        ' 20.
        num = m_eid.Length
        If (num > 20) Then
            num = 20
        End If
        numericUpDown_set_value(NumericUpDown_numDigits, m_numDigits, num)

        TextBox_prefix.Text = m_prefix
        Label_eid.Text = m_eid

    End Sub

    Private Sub updateGUI()
        If Not bSkipUpdateGUI Then
            ' Decimal from the spinner is narrowed to Integer implicitly.
            m_numDigits = NumericUpDown_numDigits.Value
            m_prefix = TextBox_prefix.Text

            ' The preview is rebuilt on every prefix or digit change, so it always matches the
            ' current controls.
            m_strVID = generateVID(m_prefix, m_eid, m_numDigits)
            TextBox_vid.Text = m_strVID
        End If

    End Sub

#End Region

#Region "WinApi Formatting"
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle += &H20000 'CS_DROPSHADOW = &H20000 from the API
            Return cp
        End Get
    End Property
#End Region

#Region "Properties"

    Public Property Prefix() As String
        Get
            Return m_prefix
        End Get
        Set(ByVal value As String)
            m_prefix = value
        End Set
    End Property

    Public Property NumDigits() As Integer
        Get
            NumDigits = m_numDigits
        End Get
        Set(ByVal value As Integer)
            m_numDigits = value
            ' Assigning a value outside the spinner's range throws, and the exception is
            ' swallowed, so m_numDigits keeps the raw value until initControls clamps it. Before
            ' Load, the resulting ValueChanged is ignored because bSkipUpdateGUI is still True.
            Try
                NumericUpDown_numDigits.Value = value
            Catch ex As Exception
            End Try

        End Set
    End Property

    Public Property Eid() As String
        Get
            Return m_eid
        End Get
        Set(ByVal value As String)
            m_eid = value
        End Set
    End Property

#End Region

#Region "GUI Event Handlers"

    Private Sub NumericUpDown_numDigits_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_numDigits.ValueChanged
        updateGUI()
    End Sub

    Private Sub TextBox_prefix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_prefix.TextChanged
        updateGUI()
    End Sub

#End Region

#Region "Cancel and OK"

    Private Sub OnCancel()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        closeMe()
    End Sub

    Private Sub closeMe()
        ' Fades out while the handle is still valid, before Close destroys it.
        Call window_fade_out(Me.Handle.ToInt32, 200)
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        OnCancel()
    End Sub

    Private Sub OnOK()
        ' Reads the controls once more so the properties match exactly what was shown when OK was
        ' pressed.
        m_prefix = TextBox_prefix.Text
        m_numDigits = NumericUpDown_numDigits.Value

        Me.DialogResult = Windows.Forms.DialogResult.OK
        closeMe()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        OnOK()
    End Sub

#End Region

End Class
