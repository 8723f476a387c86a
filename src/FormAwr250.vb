Public Class FormAwr250
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub FormAwr250_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the base-class display, original and background fields before calling initGUI.
        m_pictureBox_display = PictureBox_display
        m_pictureBox_original = PictureBox1
        m_panel_background = Panel1
        initGUI()
    End Sub
End Class
