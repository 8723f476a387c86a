' Defines three CParameter variants. CParInfo holds a value read with its own request command and
' cannot be written: its set override reports 1 without sending anything, which
' sendParameterToReader counts as success. CParList only forwards its constructors. CParNum stores
' a minimum and maximum and marks itself numeric.
#Region " Imports "


#End Region ' Imports

#Region " Selverix "
#Region " CParInfo "
Public Class CParInfo
    Inherits CParameter

#Region " Variables "
    Private m_requestCommandString As String
#End Region ' Variables

#Region " Properties "
    Public Property RequestCommandString() As String
        Get
            Return m_requestCommandString
        End Get
        Set(ByVal value As String)
            m_requestCommandString = value
        End Set
    End Property

#End Region ' Properties

#Region " Methods "
#Region " Protected Methods "
    ''' <summary>
    ''' With no command configured, nothing is sent and 0 is returned in place of a reader result.
    ''' </summary>
    Protected Overrides Function _sendGetValueCommandToReader() As Integer
        If m_requestCommandString Is Nothing Then
            Return 0
        End If

        Return modCommands.sendCommand(m_requestCommandString)
    End Function

    Protected Overrides Function _sendSetValueCommandToReader() As Integer
        Return 1
    End Function
#End Region ' Protected Methods

#Region " Constructor "
    Public Sub New(ByVal parameterKey As String, ByVal newRequestCommandString As String)
        Me.Key = parameterKey
        Me.RequestCommandString = newRequestCommandString
    End Sub
#End Region ' Constructor

#End Region ' Methods

End Class
#End Region ' CParInfo

#Region " CParList "
Public Class CParList
    Inherits CParameter
#Region " Constructor "
    Public Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String)
        MyBase.New(newGN, newPN, newKey)
    End Sub
    Public Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String, ByVal newCaptionKey As String)
        MyBase.New(newGN, newPN, newKey, newCaptionKey)
    End Sub
#End Region ' Constructor
End Class
#End Region ' CParList

#Region " CParNum "
Public Class CParNum
    Inherits CParameter
    ''' <summary>
    ''' Bounds given at construction.
    ''' </summary>
    Private m_minValue As Integer
    Private m_maxValue As Integer

    Public Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String, ByVal minValue As Integer, ByVal maxValue As Integer)
        MyBase.New(newGN, newPN, newKey)
        m_minValue = minValue
        m_maxValue = maxValue
        IsNum = True
    End Sub

    Public Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String, ByVal minValue As Integer, ByVal maxValue As Integer, ByVal defaultValue As Integer)
        Me.New(newGN, newPN, newKey, minValue, maxValue)
        ' The default is stored as text, so 5 becomes "5".
        Me.DefaultValue = CStr(defaultValue)
    End Sub
End Class
#End Region ' CParNum
#End Region ' Selverix
