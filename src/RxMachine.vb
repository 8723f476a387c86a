''' <summary>
''' Turns a stream of received characters into bracketed items such as [CSV|text], stores them in
''' arrival order and raises itemReceived with the new count after each. Callers read items by
''' index, split them into pipe-separated fields, or take the items between the first and last;
''' Clear drops stored items and partial text.
''' </summary>
Public Class RxMachine
    ' Dieses Objekt empfaengt alle Zeichen (Eingabe von Port oder MCU)
    Private _strRxBuffer As String
    Private _receivedItems As List(Of String)
    Public Event itemReceived(rxItemsCounter As Integer)
    Public Sub New()
        _strRxBuffer = String.Empty
        _receivedItems = New List(Of String)
    End Sub
    Sub Clear()
        _receivedItems.Clear()
        _strRxBuffer = ""
    End Sub
    Function Count() As Integer
        Return _receivedItems.Count
    End Function
    Function Item(ByVal index As Integer) As String
        Return _receivedItems.Item(index)
    End Function

    Function SubItemsList() As ArrayList
        Dim alSubItems As New ArrayList

        ' Skips the first and last items; with fewer than three items the loop does not run.
        For ii As Integer = 1 To Count() - 2
            alSubItems.Add(SubItems(ii))
        Next
        Return alSubItems
    End Function

    Function DataSubItemsList() As List(Of String())
        Dim alSubItems As New List(Of String())

        For ii As Integer = 1 To Count() - 2
            alSubItems.Add(SubItems(ii))
        Next
        Return alSubItems
    End Function
    Function FirstItemReceived() As String
        If Count() < 1 Then
            Return String.Empty
        Else
            Return _receivedItems.Item(0)
        End If
    End Function

    Function LastItemReceived() As String
        If Count() < 1 Then
            Return String.Empty
        Else
            Return _receivedItems.Item(_receivedItems.Count - 1)
        End If
    End Function

    Function SubItems(ByVal itemIndex As Integer) As String()
        ' Trim strips every leading and trailing bracket before splitting, so [CSV|A|B] gives CSV,
        ' A and B.
        Return Split(Item(itemIndex).Trim("["c, "]"c), "|")
    End Function

    Public Sub CharactersReceived_Handler(strToEvaluate As String)
        For Each nextChar As Char In strToEvaluate
            Select Case nextChar
                ' An opening bracket first stores any unterminated text as its own item;
                ' characters below space are dropped.
                Case "["c
                    addNewItemReceived()
                    _strRxBuffer = nextChar
                Case "]"c
                    _strRxBuffer &= nextChar
                    addNewItemReceived()
                    _strRxBuffer = String.Empty
                Case Is >= " "c
                    _strRxBuffer &= nextChar
            End Select
        Next
    End Sub

    Private Sub addNewItemReceived()
        If String.IsNullOrEmpty(_strRxBuffer) Then Exit Sub
        _receivedItems.Add(_strRxBuffer)
        RaiseEvent itemReceived(Count())
        retrigger_connection_request_timeout()
    End Sub

End Class
