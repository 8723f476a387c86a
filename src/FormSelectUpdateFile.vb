''' <summary>
''' Lets the user pick a CUpdateFile from ListBox1 by double-click or Enter, or cancel with Escape,
''' and closes the form in each case. The caller reads the result afterwards through SelectedUpdate,
''' which stays Nothing if no item was picked.
''' </summary>
Public Class FormSelectUpdateFile

    Private m_selectedFile As CUpdateFile

    Public Function SelectedUpdate() As CUpdateFile
        Return m_selectedFile
    End Function

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        If Me.ListBox1.SelectedItem Is Nothing = False Then
            ' The conversion assumes the list holds only CUpdateFile objects; any other item type
            ' would fail at runtime.
            m_selectedFile = Me.ListBox1.SelectedItem
            Me.Close()
        End If
    End Sub

    Private Sub ListBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.ListBox1.SelectedItem Is Nothing = False Then
                    m_selectedFile = Me.ListBox1.SelectedItem
                    Me.Close()
                End If
            Case Keys.Escape
                ' Clears any earlier pick so that the caller sees Nothing after a cancel.
                m_selectedFile = Nothing
                Me.Close()
        End Select

    End Sub


End Class
