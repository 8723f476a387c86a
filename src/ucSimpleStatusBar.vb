''' <summary>
''' A status-bar user control: its Text lives in an inner label, MenuButton shows or hides a
''' gear-icon menu label, and double-clicks on the text label and clicks on the menu label are
''' re-raised as the control's own parameterless DoubleClick and MenuClicked events.
''' </summary>
Public Class ucSimpleStatusBar

    Public Overrides Property Text() As String
        Get
            Text = LabelText.Text
        End Get
        Set(value As String)
            LabelText.Text = value
        End Set
    End Property

    Public Property MenuButton() As Boolean
        Get
            MenuButton = LabelMenuButton.Visible
        End Get
        Set(value As Boolean)
            LabelMenuButton.Visible = value
        End Set
    End Property

    Public Function MenuButtonControl() As Control
        MenuButtonControl = LabelMenuButton
    End Function

    Public Event DoubleClick()
    Public Event MenuClicked()

    ''' <summary>
    ''' Only double-clicks on the text label reach this handler, not ones elsewhere on the control.
    ''' </summary>
    Private Sub LabelText_DoubleClick(sender As Object, e As System.EventArgs) Handles LabelText.DoubleClick
        RaiseEvent DoubleClick()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelMenuButton.Image = image_iconOptionsGear16

    End Sub

    Private Sub LabelMenuButton_Click(sender As Object, e As System.EventArgs) Handles LabelMenuButton.Click
        RaiseEvent MenuClicked()
    End Sub

End Class
