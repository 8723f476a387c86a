''' <summary>
''' A quick-menu item that also carries its line index in the settings list; the parameterless
''' constructor leaves index 0, with id 0 and empty text from the base class.
''' </summary>
Public Class CQuickMenu
    Inherits CQuickMenuItem

    Sub New()
        m_index = 0
    End Sub

    Sub New(ByVal index As Integer, ByVal menuId As Integer, ByVal menuText As String)
        MyBase.New(menuId, menuText)
        m_index = index
    End Sub


    Private m_index As Integer
    ''' <summary>
    ''' Line number in settings list.
    ''' </summary>
    Public Property Index() As Integer
        Get
            Return m_index
        End Get
        Set(ByVal value As Integer)
            m_index = value
        End Set
    End Property
End Class
