''' <summary>
''' Keeps a lookup of control names to display texts, which deutsch and englisch overwrite for one
''' language or the other; updateForm then copies the matching texts onto a form's controls.
''' </summary>
Public Class todoLanguage
    Private m_strings As Dictionary(Of String, String)
    Public Sub New()
        m_strings = New Dictionary(Of String, String)
        m_strings.Add("CheckBoxDeutsch", "tralala")
    End Sub

    ''' <summary>
    ''' A missing key returns strDefault, which is an empty string unless the caller passes one.
    ''' </summary>
    Public Function getString(ByVal key As String, Optional ByVal strDefault As String = "") As Object
        Dim res As String = strDefault
        If m_strings.ContainsKey(key) Then
            res = m_strings.Item(key)
        End If
        Return res
    End Function

    Public Sub deutsch()
        m_strings.Item("GroupBox1") = "deuzsch"
        m_strings.Item("CheckBoxNurTestAnderesDesign") = "Anderes design"
        m_strings.Item("CheckBoxDeutsch") = "Deutsch"
    End Sub
    Public Sub englisch()
        m_strings.Item("GroupBox1") = "englisch"
    End Sub

    Public Sub updateForm(ByVal f As Form)
        ' Only the form's direct children are visited, so controls inside containers keep their
        ' text.
        For Each ctl As Control In f.Controls
            If m_strings.ContainsKey(ctl.Name) Then
                ctl.Text = m_strings.Item(ctl.Name)
            End If
        Next
    End Sub
End Class
