''' <summary>
''' Same as the alert list display but for export, reading its own setting; defaults sn, AN, AT.
''' </summary>
Public Class CItemSequenceAlertListExport
    Inherits CItemSequence

    Public Sub New()
        Me.New(mySettings.ExportItemSequenceAlertList)
    End Sub

    Public Sub New(ByVal strItemSequenceString As String)
        MyBase.New(strItemSequenceString)
        Dim key_array() As String = New String() {"SN".ToLower, "AN", "AT"}
        DefaultSequenceString = String.Join(",", key_array)
    End Sub


End Class
