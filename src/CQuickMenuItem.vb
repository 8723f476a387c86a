''' <summary>
''' Item defining a quickmenu item
''' </summary>
Public Class CQuickMenuItem
    Private m_menuID As Integer
    Private m_text As String
    ''' <summary>
    ''' Number of Slot in QuickMenu
    ''' </summary>
    Public Property MenuId() As Integer
        Get
            Return Me.m_menuID
        End Get
        Set(ByVal value As Integer)
            Me.m_menuID = value
        End Set
    End Property

    ''' <summary>
    ''' Menu item text to be displayed
    ''' </summary>
    Public Property Text() As String
        Get
            Return m_text
        End Get
        Set(ByVal value As String)
            m_text = value
        End Set
    End Property

    ''' <summary>
    ''' Empty item: id 0 and empty text.
    ''' </summary>
    Public Sub New()
        Me.m_menuID = 0
        Me.m_text = ""
    End Sub

    ''' <summary>
    ''' menu_text is the full display text. Callers here pass "id: name".
    ''' </summary>
    Public Sub New(ByVal menu_id As Integer, ByVal menu_text As String)
        m_menuID = menu_id
        m_text = menu_text
    End Sub

End Class
