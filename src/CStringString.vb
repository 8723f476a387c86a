''' <summary>
''' Pairs a stored value with the text shown for it. ToString returns the display text, so list and
''' combo controls show that text while Value keeps the underlying string.
''' </summary>
Public Class CStringString
    Private m_value As String
    Private m_displayValue As String
    Public Property DisplayValue As String
        Get
            Return m_displayValue
        End Get
        Set(value As String)
            m_displayValue = value
        End Set
    End Property

    Public Property Value As String
        Get
            Return m_value
        End Get
        Set(value As String)
            m_value = value
        End Set
    End Property

    Public Sub New(displayValue As String, Value As String)
        m_displayValue = displayValue
        m_value = Value
    End Sub

    Public Overrides Function ToString() As String
        Return DisplayValue
    End Function
End Class
