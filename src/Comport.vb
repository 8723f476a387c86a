''' <summary>
''' Pairs a serial port name with a display name, both set by the constructor and changeable later
''' through read-write properties.
''' </summary>
Public Class Comport

    Private m_portName As String
    Private m_friendlyName As String

    Public Sub New(ByVal newPortname As String, ByVal newFriendlyname As String)
        m_portName = newPortname
        m_friendlyName = newFriendlyname
    End Sub

    Public Property Portname() As String
        Get
            Return m_portName
        End Get
        Set(ByVal value As String)
            m_portName = value
        End Set
    End Property

    Public Property FriendlyName() As String
        Get
            Return m_friendlyName
        End Get
        Set(ByVal value As String)
            m_friendlyName = value
        End Set
    End Property

End Class
