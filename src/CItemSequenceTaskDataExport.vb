' Builds the item sequence used for task data export from a settings string, with "sn,TDR" as the
' default order, and turns the position of the sequence number (0 or 1) into a prefix or suffix
' copy position, or NONE otherwise.
Partial Public Class CItemSequenceTaskDataExport
    Inherits CItemSequence

    Public Sub New()
        Me.New(mySettings.ExportItemSequenceTaskData)
    End Sub

    Public Sub New(ByVal strItemSequenceString As String)
        MyBase.New(strItemSequenceString)
        DefaultSequenceString = String.Join(",", New String() {"SN".ToLower, "TDR"})
    End Sub

    Friend Function getSnCopyPos() As COPY_POS
        Dim pos As COPY_POS = COPY_POS.NONE
        Select Case getSeqNoPos()
            Case 0
                pos = COPY_POS.PREFIX
            Case 1
                pos = COPY_POS.SUFFIX
        End Select
        Return pos
    End Function
End Class
