''' <summary>
''' Item sequence for the task data display, with defaults sn and TDR, so SN starts inactive.
''' </summary>
Public Class CItemSequenceTaskDataDisplay
    Inherits CItemSequence

    Public Sub New()
        Me.New(mySettings.DisplayItemSequenceTaskData)
    End Sub

    Public Sub New(ByVal strItemSequenceString As String)
        MyBase.New(strItemSequenceString)
        Dim key_array() As String = New String() _
            {"SN".ToLower, _
             "TDR"}
        DefaultSequenceString = String.Join(",", key_array)
    End Sub


    Friend Function getSnCopyPos() As modListView.COPY_POS
        Dim pos As modListView.COPY_POS = modListView.COPY_POS.NONE
        Dim sn_pos As Integer = getSeqNoPos()
        ' Only SN's position among active keys counts: "SN,TDR" gives PREFIX, "TDR,SN" gives
        ' SUFFIX, inactive sn gives NONE.
        Select Case sn_pos
            Case 0
                pos = modListView.COPY_POS.PREFIX
            Case 1
                pos = modListView.COPY_POS.SUFFIX
        End Select
        Return pos
    End Function


End Class
