''' <summary>
''' When the form loads, it stores its two picture boxes and its panel in the m_ fields, then calls
''' initGUI.
''' </summary>
Public Class FormApr600

    Private Sub FormApr600_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_pictureBox_display = Me.PictureBox_display
        m_pictureBox_original = Me.PictureBox1
        m_panel_background = Me.Panel1
        initGUI()
    End Sub


End Class
