''' <summary>
''' Wraps a 32-bit flag word and tests, sets or clears its bits by mask.
''' </summary>
Public Class CFlags
    Private m_value As UInt32

    Public Property Value() As UInt32
        Get
            Return m_value
        End Get
        Set(ByVal value As UInt32)
            m_value = value
        End Set
    End Property

    Public Sub New(ByVal value As UInt32)
        m_value = value
    End Sub

    Public Function isBitMaskSet(ByVal bitMask As UInt32) As Boolean
        ' The And result converts to True when any mask bit is set: a value of &H5 with mask &H6
        ' gives True.
        Return (m_value And bitMask)
    End Function

    Public Sub setBitMask(ByVal bitMask As UInt32)
        m_value = m_value Or bitMask
    End Sub

    Public Sub clrBitMask(ByVal bitMask As UInt32)
        m_value = m_value And (Not bitMask)
    End Sub

    ''' <summary>
    ''' Sets the mask bits when setMask is True and clears them otherwise; all other bits stay
    ''' unchanged.
    ''' </summary>
    Public Sub setClrBitMask(ByVal bitMask As UInt32, ByVal setMask As Boolean)
        If setMask Then
            m_value = m_value Or bitMask
        Else
            m_value = m_value And (Not bitMask)
        End If
    End Sub

End Class
