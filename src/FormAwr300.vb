''' <summary>
''' When the form loads, it stores its picture boxes and panel in shared variables, then calls
''' initGUI.
''' </summary>
Public Class FormAwr300
    Private Sub FormAwr300_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Init global variable
        m_pictureBox_display = PictureBox_display
        m_pictureBox_original = PictureBox1
        m_panel_background = Panel1

        initGUI()

    End Sub
End Class
