''' <summary>
''' A reader parameter holding text, which records a maximum length and marks itself as text; the
''' second constructor then also sets a default value.
''' </summary>
Public Class CParText
    Inherits CParameter

    Private m_maxLen As Integer

    Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String, ByVal maxLen As Integer)
        MyBase.New(newGN, newPN, newKey)
        Me.MaxLen = maxLen
        Me.IsText = True
    End Sub

    Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String, ByVal maxLen As Integer, ByVal defaultValue As String)
        Me.New(newGN, newPN, newKey, maxLen)
        Me.DefaultValue = defaultValue
    End Sub

    Public Property MaxLen() As Integer
        Get
            Return Me.m_maxLen
        End Get
        Set(ByVal value As Integer)
            Me.m_maxLen = value
        End Set
    End Property
End Class
