''' <summary>
''' On load, copies this form's two picture boxes and panel into inherited fields, then calls
''' initGUI.
''' </summary>
Public Class FormApr250
    Inherits FormReader_base

    Private Sub FormApr250_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_pictureBox_display = Me.PictureBox_display
        m_pictureBox_original = Me.PictureBox1
        m_panel_background = Me.Panel1

        initGUI()
    End Sub

End Class
