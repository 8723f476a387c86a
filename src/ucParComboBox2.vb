' A WinForms user control that edits one settings parameter through a combo box inside a group
' box, with Get and Set buttons and an info label. With no data source the combo box is a plain
' entry field whose text is the value. With a ListItem data source it becomes a fixed list whose
' selected item's ItemData is the value. updateControlValue loads the value from the parameter
' found by Key in myReaderSettings, updateParameterValue writes it back, and Changed compares the
' two to pick the highlight font. The bUpdating flag is raised around programmatic changes so the
' combo box handlers then skip highlighting and ValueChanged.
Imports System.ComponentModel

Public Class ucParComboBox2
    Implements IParameterControl

    ''' <summary>
    ''' Passed with Clicked so one handler can tell which button was pressed; the buttons themselves
    ''' only raise the event.
    ''' </summary>
    Public Enum ClickSource
        ButtonGet
        ButtonSet
    End Enum
    Public Event Clicked(ByVal sender As ucParComboBox2, ByVal clickSource As ClickSource)
    Public Event ShowInfo(ByVal sender As ucParComboBox2, ByVal show As Boolean)
    Public Event ValueChanged(ByVal sender As ucParComboBox2)
    ''' <summary>
    ''' These relay GroupBox1's mouse events with this control as sender, so hosts see the user
    ''' control rather than the inner group box.
    ''' </summary>
    Public Event ucMouseEnter(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ucMouseLeave(ByVal sender As Object, ByVal e As EventArgs)

    Private m_id As Integer

    Private m_gNumber As Integer
    <Description("AWR Parameter Group Number")> _
    Public Property gNumber() As Integer
        Get
            Return m_gNumber
        End Get
        Set(ByVal value As Integer)
            m_gNumber = value
        End Set
    End Property

    Private m_pNumber As Integer
    <Description("AWR Parameter Number")> _
    Public Property pNumber() As Integer
        Get
            Return m_pNumber
        End Get
        Set(ByVal value As Integer)
            m_pNumber = value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return GroupBox1.Enabled
        End Get
        Set(ByVal value As Boolean)
            GroupBox1.Enabled = value
        End Set
    End Property

    Public Function getValue() As String
        ' Text or numeric mode returns the typed text; list mode returns the selected ItemData as
        ' a string, or "0" when nothing is selected.
        If IsText = True Or IsNum = True Then
            getValue = DisplayValue
        Else
            getValue = ItemData
        End If
    End Function

    Public Property DisplayValue() As String
        Get
            Return ComboBoxValue.Text
        End Get
        Set(ByVal value As String)
            ComboBoxValue.Text = value
        End Set
    End Property

    Public Property ItemData() As Integer
        Get
            ' With no selection this returns 0, which cannot be told apart from an item whose
            ' ItemData is 0; updateParameterValue checks SelectedItem itself for that reason.
            If ComboBoxValue.SelectedItem Is Nothing Then
                Return 0
            Else
                Return DirectCast(ComboBoxValue.SelectedItem, ListItem).ItemData
            End If
        End Get

        Set(ByVal value As Integer)
            With ComboBoxValue
                ' Only list mode is handled, and the data source must be a ListItem array for the
                ' cast to succeed; the index comes from ListItem.getItemIndex using the value and
                ' HasMoreValues.
                If .DataSource IsNot Nothing Then
                    .SelectedIndex = ListItem.getItemIndex(DirectCast(.DataSource, ListItem()), value, HasMoreValues)
                End If
            End With
        End Set
    End Property

    Private m_infoText As String = ""
    <Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property InfoText() As String
        Get
            Return m_infoText
        End Get
        Set(ByVal value As String)
            m_infoText = value
            ' The info label is shown only when there is text to show, so hovering it can raise
            ' ShowInfo only then.
            LabelInfoClick.Visible = m_infoText.Length > 0
        End Set
    End Property

    <Bindable(True)> _
    <DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Visible)> _
    <EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Always)> _
    <BrowsableAttribute(True)> _
    Public Overrides Property Text As String
        Get
            Return GroupBox1.Text
        End Get
        Set(value As String)
            GroupBox1.Text = value
        End Set
    End Property

    ''' <summary>
    ''' True while code, not the user, changes the combo box, so the change handlers refresh the Set
    ''' button but raise no ValueChanged.
    ''' </summary>
    Private bUpdating As Boolean
    Public Property DataSource() As Object
        Get
            Return ComboBoxValue.DataSource
        End Get
        Set(ByVal value As Object)
            ' Assigning a data source can fire the combo box's change events, which must not count
            ' as user edits.
            bUpdating = True
            ComboBoxValue.DataSource = value
            bUpdating = False
        End Set
    End Property

    Public Sub UpdateDataSource(ds As Object)
        bUpdating = True
        updateComboBoxDataSource(ComboBoxValue, ds)
        bUpdating = False
    End Sub

    Private m_HasMoreValues As Boolean = False
    Public Property HasMoreValues() As Boolean
        Get
            Return m_HasMoreValues
        End Get
        Set(ByVal value As Boolean)
            m_HasMoreValues = value
        End Set
    End Property

    Private m_enabled As Boolean
    ''' <summary>
    ''' The Get button follows this flag directly; the Set button also depends on the mode and the
    ''' current text.
    ''' </summary>
    Public Property enableGetSet() As Boolean
        Get
            Return m_enabled
        End Get
        Set(ByVal value As Boolean)
            m_enabled = value
            ButtonGet.Enabled = m_enabled
            setEnableButtonSet()

        End Set
    End Property
  
    Private m_isText As Boolean
    Public Property IsText() As Boolean
        Get
            Return m_isText
        End Get
        Set(ByVal value As Boolean)
            m_isText = value
            ' The style also depends on DataSource, so if the data source is assigned after this
            ' flag, the style is only corrected by the next updateControlValue.
            setComboBoxStyle()
        End Set
    End Property

    Private m_isNumeric As Boolean
    Public Property IsNum() As Boolean
        Get
            Return m_isNumeric
        End Get
        Set(ByVal value As Boolean)
            m_isNumeric = value
            setComboBoxStyle()
        End Set
    End Property

    Private m_isHex As Boolean
    ''' <summary>
    ''' Only filters keystrokes; it does not change the combo box style.
    ''' </summary>
    Public Property isHex() As Boolean
        Get
            Return m_isHex
        End Get
        Set(ByVal value As Boolean)
            m_isHex = value
        End Set
    End Property

    Private m_highLight As Boolean
    Public Property HighLight() As Boolean
        Get
            Return m_highLight
        End Get
        Set(ByVal value As Boolean)
            m_highLight = value
            If m_highLight Then
                ' The fonts are copied from designer labels, so the two looks are set in the
                ' designer rather than here.
                GroupBox1.Font = LabelFontHilite.Font
            Else
                GroupBox1.Font = LabelFont.Font
            End If
        End Set
    End Property

    Public Sub UpdateHighLight()
        HighLight = Changed()
    End Sub

    Public Sub New()
        InitializeComponent()
        m_id = 0
        gNumber = 0
        pNumber = 0
        ' The combo box always keeps the normal font; only the group box caption switches to the
        ' highlight font.
        ComboBoxValue.Font = LabelFont.Font
    End Sub

    Public Sub New(ByVal id As Integer)
        Me.New()
        m_id = id
    End Sub

    Public Sub New(ByVal key As String)
        Me.New()
        m_key = key
    End Sub

    Public Sub New(ByVal key As String, ByVal captionKey As String)
        Me.New(key)
        Me.Text = getCaption(captionKey)
    End Sub

    Public Sub New(ByVal id As Integer, ByVal newGNumber As String, ByVal newPNumber As String, ByVal newCaption As String)

        Me.New(id)
        ' String arguments are converted implicitly to the Integer properties, so non-numeric text
        ' makes the conversion throw.
        Me.gNumber = newGNumber
        Me.pNumber = newPNumber
        Me.Text = newCaption
    End Sub

    Private Sub resizeMe()
    End Sub

    Private Sub setEnableButtonSet()
        If IsText = True Then
            ButtonSet.Enabled = m_enabled
        Else
            ' In list or numeric mode, Set is enabled only when there is text; for example, an
            ' empty selection with enableGetSet True leaves Set disabled, while text mode allows
            ' it even when empty.
            ButtonSet.Enabled = m_enabled And ComboBoxValue.Text.Length > 0
        End If
    End Sub

    Private Sub ButtonComboBox_Resize(sender As [Object], e As EventArgs) Handles Me.Resize
        resizeMe()
    End Sub

    Private Sub ButtonComboBox_Load(sender As [Object], e As EventArgs) Handles MyBase.Load
        resizeMe()
    End Sub


    Private Sub ButtonSet_Click(sender As Object, e As System.EventArgs) Handles ButtonSet.Click
        RaiseEvent Clicked(Me, ClickSource.ButtonSet)
    End Sub

    Private Sub ButtonGet_Click(sender As Object, e As System.EventArgs) Handles ButtonGet.Click
        RaiseEvent Clicked(Me, ClickSource.ButtonGet)
    End Sub

    Private Sub ComboBoxValue_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBoxValue.KeyPress
        ' Select Case True takes the first true flag, so IsNum wins over isHex; when neither is
        ' set, every key passes. Handled = True discards the key.
        Select Case True
            Case IsNum
                e.Handled = Not isKeyNumeric(e.KeyChar)
            Case isHex
                e.Handled = Not isKeyHexDigit(e.KeyChar)
        End Select

    End Sub

    Private Sub ComboBoxValue_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboBoxValue.SelectedIndexChanged
        ' The Set button state is refreshed even during programmatic updates; only user changes
        ' recompute the highlight and notify the host.
        setEnableButtonSet()
        If Not bUpdating Then
            HighLight = Changed()
            RaiseEvent ValueChanged(Me)
        End If
    End Sub

    Private Sub ComboBoxValue_TextChanged(sender As Object, e As System.EventArgs) Handles ComboBoxValue.TextChanged
        setEnableButtonSet()
        If Not bUpdating Then
            HighLight = Changed()
            RaiseEvent ValueChanged(Me)
        End If
    End Sub

    Private Sub LabelInfoClick_MouseEnter(sender As Object, e As System.EventArgs) Handles LabelInfoClick.MouseEnter
        RaiseEvent ShowInfo(Me, True)
    End Sub

    Private Sub LabelInfoClick_MouseLeave(sender As Object, e As System.EventArgs) Handles LabelInfoClick.MouseLeave
        RaiseEvent ShowInfo(Me, False)
    End Sub

    Private m_key As String
    Public Property Key() As String Implements IParameterControl.Key
        Get
            Return m_key
        End Get
        Set(ByVal value As String)
            m_key = value
        End Set
    End Property

    Private m_parameter As CParameter
    Public Property Parameter() As CParameter Implements IParameterControl.Parameter
        Get
            Return m_parameter
        End Get
        Set(ByVal value As CParameter)
            m_parameter = value
        End Set
    End Property

    Private m_maxlen As Integer
    Public Property Maxlen() As Integer
        Get
            Return m_maxlen
        End Get
        Set(ByVal value As Integer)
            m_maxlen = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike updateControlValue, this reads the Parameter property rather than looking up Key,
    ''' chooses the mode by IsText/IsNum rather than by DataSource, and leaves the highlight as it
    ''' is.
    ''' </summary>
    Public Sub updateFromParameter() Implements IParameterControl.updateFromParameter
        If Parameter IsNot Nothing Then
            bUpdating = True
            If IsText Or IsNum Then
                DisplayValue = Parameter.Value
            Else
                ' An empty or non-numeric stored value clears the selection instead of failing the
                ' Integer conversion.
                If Not String.IsNullOrEmpty(Parameter.Value) AndAlso IsNumeric(Parameter.Value) Then
                    ItemData = CType(Parameter.Value, Integer)
                Else
                    ComboBoxValue.SelectedIndex = -1
                End If
            End If
            bUpdating = False
        End If
    End Sub


    Private Sub setComboBoxStyle()
        If ComboBoxValue.DataSource IsNot Nothing Then
            ' List mode forbids typing so the value always comes from an item; other modes use the
            ' Simple style for free entry.
            ComboBoxValue.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            ComboBoxValue.DropDownStyle = ComboBoxStyle.Simple
            If IsText = True Then
                ' MaxLength is applied only in text mode, so numeric mode keeps whatever limit the
                ' combo box already had.
                ComboBoxValue.MaxLength = Maxlen
            End If
        End If
    End Sub

    Public Sub updateControlValue()
        ' If no parameter matches Key, nothing changes, including the highlight.
        Dim par As CParameter = myReaderSettings.FindParameterFromKey(Key)
        If par IsNot Nothing Then
            bUpdating = True
            setComboBoxStyle()
            If ComboBoxValue.DataSource Is Nothing Then
                DisplayValue = par.Value
            Else
                If Not String.IsNullOrEmpty(par.Value) AndAlso IsNumeric(par.Value) Then
                    ItemData = CType(par.Value, Integer)
                Else
                    ComboBoxValue.SelectedIndex = -1
                End If
            End If
            ' The control now shows the stored value, so it is not marked as changed.
            HighLight = False
            bUpdating = False
        End If
    End Sub

    Public Sub updateParameterValue()
        Dim par As CParameter = myReaderSettings.FindParameterFromKey(Key)
        If par IsNot Nothing Then
            If ComboBoxValue.DataSource Is Nothing Then
                par.Value = DisplayValue
            Else
                If ComboBoxValue.SelectedItem IsNot Nothing Then
                    ' The integer ItemData is stored in Value; no selection stores an empty string
                    ' rather than 0.
                    par.Value = ItemData
                Else
                    par.Value = ""
                End If
            End If

        End If
    End Sub

    Public Function Changed() As Boolean
        ' When no parameter matches Key, the function returns its default, False.
        Dim par As CParameter = myReaderSettings.FindParameterFromKey(Key)
        If par IsNot Nothing Then
            If ComboBoxValue.DataSource Is Nothing Then
                ' Free entry mode compares strings exactly, so "05" against a stored "5" counts as
                ' changed.
                Changed = (DisplayValue <> par.Value)
            Else
                If Not String.IsNullOrEmpty(par.Value) AndAlso IsNumeric(par.Value) Then
                    ' For example, a stored "3" with a selected ItemData of 5 compares 5 <> 3.0
                    ' and gives True; an empty or non-numeric stored value always counts as
                    ' unchanged.
                    Changed = (ItemData <> CDbl(par.Value))
                Else
                    Changed = False
                End If
            End If
        End If
    End Function

    Private Sub GroupBox1_MouseEnter(sender As Object, e As EventArgs) Handles GroupBox1.MouseEnter
        RaiseEvent ucMouseEnter(Me, e)
    End Sub

    Private Sub GroupBox1_MouseLeave(sender As Object, e As EventArgs) Handles GroupBox1.MouseLeave
        RaiseEvent ucMouseLeave(Me, e)
    End Sub

End Class
