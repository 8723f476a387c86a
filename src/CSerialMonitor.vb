''' <summary>
''' Manages one serial monitor window that sits docked against the right edge of a parent form and
''' shows text or bytes in hex. Open creates and shows the window. Dock realigns it with the parent,
''' and the other calls do nothing until Open has run. The FormClosed handler clears the reference
''' however the window is closed, so isOpen then reports False.
''' </summary>
Public Class CSerialMonitor
    Private WithEvents m_form As FormSerialMonitor
    Private m_parentForm As Form

    Public Sub Open(parentForm As Form)
        ' open form
        m_form = New FormSerialMonitor
        m_parentForm = parentForm
        With m_form
            .ControlBox = False
            ' The window is shown at 1x1 first. Only after Show is it moved to the parent's right
            ' edge and sized to 200 wide by the parent's height.
            .Width = 1
            .Height = 1
            .Show(parentForm)
            .Location = New Point(parentForm.Left + parentForm.Width, parentForm.Top)
            .Width = 200
            .Height = parentForm.Height
        End With
    End Sub

    Public Sub Close()
        ' close & delete form
        If Not m_form Is Nothing Then
            m_form.Close()
            m_form = Nothing
        End If
    End Sub

    Public Function isOpen() As Boolean
        ' is form open
        Return Not m_form Is Nothing
    End Function

    Public Sub Dock()
        ' dock form
        If Not m_form Is Nothing Then
            m_form.Location = New Point(m_parentForm.Left + m_parentForm.Width, m_parentForm.Top)
            m_form.Height = m_parentForm.Height
        End If
    End Sub

    Public Sub Append(strText As String, Optional colorTx As Boolean = False)
        If Not m_form Is Nothing Then
            m_form.Append(strText, colorTx)
        End If
    End Sub

    Public Sub AppendHex(bytes As Byte(), Optional colorTx As Boolean = False)
        If Not m_form Is Nothing Then
            Dim s As New System.Text.StringBuilder
            For Each b As Byte In bytes
                ' Each byte becomes two uppercase hex digits and a space, so {&H0A, &HFF} is
                ' passed on as "0A FF ".
                s.Append(String.Format("{0:X2} ", b))
            Next
            Append(s.ToString, colorTx)
        End If
    End Sub

    Private Sub m_form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles m_form.FormClosed
        m_form = Nothing
    End Sub
End Class
