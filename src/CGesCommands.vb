Public Class CGesCommands
    Private m_gesCommands As New List(Of CGesCommand)

#Region "Constructors"
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Keeps the caller's list itself, so later changes to that list are sent too.
    ''' </summary>
    Public Sub New(ByVal commands As List(Of CGesCommand))
        m_gesCommands = commands
    End Sub
#End Region

    ''' <summary>
    ''' CGesCommand objects contained in this structure. 
    ''' </summary>
    Public Property Commands() As List(Of CGesCommand)
        Get
            Return m_gesCommands
        End Get
        Set(ByVal value As List(Of CGesCommand))
            m_gesCommands = value
        End Set
    End Property

    Friend Function Send() As enumCommandResult
        Return Send(m_gesCommands)
    End Function

    ''' <summary>
    ''' Send a commmand list. If no error or cancellation occured all given commands were sucessfully sent.
    ''' </summary>
    ''' <param name="gesCommands">List of commands to be sent</param>
    ''' <returns>0: Given commands successfully sent. Otherwise and error or cancellation code.</returns>
    Friend Shared Function Send(ByVal gesCommands As List(Of CGesCommand)) As enumCommandResult
        ' An empty list returns 0, the default value of ires.
        Dim ires As enumCommandResult
        For Each ct As CGesCommand In gesCommands
            ires = ct.Send
            ' Relies on enum order: any value below result_OK is an error or cancellation.
            ' It stops at the first one and returns it.
            If ires < enumCommandResult.result_OK Then
                Return ires
            End If
            ' Progress advances only after a command succeeds.
            myProgress.UpdateAuto()
        Next
        Return ires
    End Function

End Class
