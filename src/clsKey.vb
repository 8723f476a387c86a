''' <summary>
''' CKeyPlus pairs an integer key code with a rectangle, both set in the constructor and changeable
''' through properties. CKeySorter orders strings of dot-separated integers such as "1.2" by
''' comparing their first, then second, then third fields.
''' </summary>
Public Class CKeyPlus
    Public Sub New(ByVal keyCode As Integer, ByVal bounds As Rectangle)
        MyBase.New()
        m_keyCode = keyCode
        m_Bounds = bounds
    End Sub
    Private m_keyCode As Integer
    Property KeyCode() As Integer
        Get
            Return m_keyCode
        End Get
        Set(ByVal Value As Integer)
            m_keyCode = Value
        End Set
    End Property

    Private m_Bounds As System.Drawing.Rectangle
    Property Bounds() As System.Drawing.Rectangle
        Get
            Return m_Bounds
        End Get
        Set(ByVal Value As System.Drawing.Rectangle)
            m_Bounds = Value
        End Set
    End Property
End Class

''' <summary>
''' KeySorter sort key of format "1.2"
''' </summary>
Public Class CKeySorter
    Implements IComparer(Of String)

    ''' <summary>
    ''' Each field is parsed with CInt and a missing field counts as 0, so "1" equals "1.0" and
    ''' "2.1" sorts after "1.9". A field that is empty or not numeric makes CInt throw.
    ''' </summary>
    Function Compare(ByVal key1 As String, ByVal key2 As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
        Dim iReturn As Integer
        Dim arr1 As String() = key1.Split(New Char() {"."c})
        Dim arr2 As String() = key2.Split(New Char() {"."c})
        Dim iKey1 As Integer = 0
        Dim iKey2 As Integer = 0
        If arr1.Length > 0 Then
            iKey1 = CInt(arr1(0))
        End If
        If arr2.Length > 0 Then
            iKey2 = CInt(arr2(0))
        End If
        If iKey1 > iKey2 Then
            iReturn = 1
        ElseIf iKey1 < iKey2 Then
            iReturn = -1
        Else
            ' The values are reset to 0 so that a key lacking the second field compares as 0
            ' instead of keeping its first field.
            iKey1 = 0
            iKey2 = 0
            If arr1.Length > 1 Then
                iKey1 = CInt(arr1(1))
            End If
            If arr2.Length > 1 Then
                iKey2 = CInt(arr2(1))
            End If
            If iKey1 > iKey2 Then
                iReturn = 1
            ElseIf iKey1 < iKey2 Then
                iReturn = -1
            Else
                iKey1 = 0
                iKey2 = 0
                If arr1.Length > 2 Then
                    iKey1 = CInt(arr1(2))
                End If
                If arr2.Length > 2 Then
                    iKey2 = CInt(arr2(2))
                End If
                If iKey1 > iKey2 Then
                    iReturn = 1
                ElseIf iKey1 < iKey2 Then
                    iReturn = -1
                Else
                    iReturn = 0
                End If
            End If
        End If

        Return iReturn
    End Function
End Class
