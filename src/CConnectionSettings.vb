''' <summary>
''' Holds the settings for one connection: type, baud rate, port name, remote host and remote port.
''' Each is a plain read/write property with no validation, and setting one never changes another. A
''' new instance starts as the COM-port type at 115200 baud with a preset remote host and port 2010,
''' while Portname starts as Nothing until it is set.
''' </summary>
Public Class CConnectionSettings
	Dim m_connectionType As Connection.enumCONNECTIONTYPES
	Dim m_baudrate As Integer
	Dim m_portName As String
	Dim m_remoteHost As String
	Dim m_remotePort As Integer


	Public Sub New()
		m_connectionType = Connection.enumCONNECTIONTYPES.conCOMPORT
		m_baudrate = 115200
		m_remoteHost = "192.168.0.1"
		m_remotePort = 2010
	End Sub
  '#######################################################################################

  Public Property ConnectionType() As Connection.enumCONNECTIONTYPES
    Get
      Return m_connectionType
    End Get
    Set(ByVal v As Connection.enumCONNECTIONTYPES)
      m_connectionType = v
    End Set
  End Property
  '#######################################################################################

  Public Property Baudrate() As Integer
    Get
      Return m_baudrate
    End Get
    Set(ByVal v As Integer)
      m_baudrate = v
    End Set
  End Property
  '#######################################################################################

  Public Property Portname() As String
    Get
      Return m_portName
    End Get
    Set(ByVal v As String)
      m_portName = v
    End Set
  End Property
  '#######################################################################################

  Public Property RemoteHost() As String
    Get
      Return m_remoteHost
    End Get
    Set(ByVal v As String)
      m_remoteHost = v
    End Set
  End Property
  '#######################################################################################
	Public Property RemotePort() As Integer
		Get
			Return m_remotePort
		End Get
		Set(ByVal v As Integer)
			m_remotePort = v
		End Set
	End Property

End Class
