''' <summary>
''' Item sequence for the link list display; defaults sn, EID, VID and AN, so SN starts inactive.
''' </summary>
Public Class CItemSequenceLinkListDisplay
    Inherits CItemSequence

    Public Sub New()
        Me.New(mySettings.DisplayItemSequenceLinkList)
    End Sub

    Public Sub New(ByVal strItemSequenceString As String)
        MyBase.New(strItemSequenceString)
        Dim key_array() As String = New String() _
           {"SN".ToLower, _
            "EID", _
            "VID", _
            "AN"}
        DefaultSequenceString = String.Join(",", key_array)
    End Sub


End Class
