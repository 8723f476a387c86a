''' <summary>
''' A form that takes part in application-wide broadcasts, identified by the integer id given to its
''' constructor. When it becomes active it announces its id. When a CMD_ACTIVATE broadcast carries
''' that same id, it brings itself to the front. A button opens the FormBarcodeCustomConfig dialog,
''' and a helper builds a task list from the reply to an "XGTASK" command.
''' </summary>
Public Class FormTestOnly
    ''' <summary>
    ''' WithEvents lets the Handles clause below receive BroadcastReceived from the object held in
    ''' myBroadCaster.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    Private m_id As Integer

    Public Sub New(ByVal id As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_id = id
    End Sub

    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, _
                                              ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived


        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                ' Every form gets the broadcast, so only the form whose id matches the parameter
                ' reacts.
                If (iParameter = m_id) Then
                    Me.Activate()
                End If

        End Select
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Sends this form's id so other listeners can tell which form became active.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)

    End Sub

    Private Sub FormTestOnly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Function getTaskList() As List(Of CTaskDescription)

        Dim t As New List(Of CTaskDescription)
        Dim n As Integer


        n = CInt(sendCommand("XGTASK"))
        ' The command's reply is converted to a count n, and anything below 3 yields an empty
        ' list.
        If (n < 3) Then Return t

        'get the last tasks
        For i As Integer = 1 To n - 2
            ' Reads SubItems 1 to n-2, so n = 5 reads items 1, 2 and 3. Entries for which
            ' newFromFields returns Nothing are skipped.
            Dim desc As CTaskDescription = CTaskDescription.newFromFields(myRxMachine.SubItems(i))
            If desc IsNot Nothing Then t.Add(desc)
        Next

        Return t
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fd As New FormBarcodeCustomConfig
        fd.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        fd.Dispose()
    End Sub
End Class
