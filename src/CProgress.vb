''' <summary>
''' Drives a single FormProgress2 window plus taskbar progress for long reader operations. Show
''' creates the window only once, centred over myForm1. Text and Caption are stored first and pushed
''' to the window only if it exists, so values set before Show still appear when it opens. Update
''' and UpdateAuto move the bar unless DisableUpdate is set, and each Show clears that flag again.
''' UpdateRx does nothing while UploadRunning is set. Close drops the window and resets every flag,
''' so the next Show builds a fresh window.
''' </summary>
Public Class CProgress
    Public busy As Boolean

    Public myProgressForm As FormProgress2

    Private bLoaded As Boolean

    Private m_upload_running As Boolean
    Private m_disableUpdate As Boolean
    Private m_text As String = ""

    Public Property Text() As String
        Get
            Return Me.m_text
        End Get
        Set(ByVal value As String)
            Me.m_text = value
            If (Me.myProgressForm Is Nothing) Then
                Return
            End If
            Me.myProgressForm.Label1.Text = Me.m_text
        End Set
    End Property

    Private m_caption As String = ""

    Public Property Caption() As String
        Get
            Return Me.m_caption
        End Get
        Set(ByVal value As String)
            Me.m_caption = value
            If (Me.myProgressForm Is Nothing) Then
                Return
            End If
            Me.myProgressForm.Text = Me.m_caption
        End Set
    End Property

    Public Sub Clear()
        Me.Caption = ""
        Me.Text = ""
    End Sub

    Public Property DisableUpdate() As Boolean
        Get
            Return Me.m_disableUpdate
        End Get
        Set(ByVal value As Boolean)
            Me.m_disableUpdate = value
        End Set
    End Property


    Public Property UploadRunning As Boolean
        Get
            Return m_upload_running
        End Get
        Set(value As Boolean)
            m_upload_running = value
        End Set
    End Property

    Public Sub Show()
        If Me.myProgressForm Is Nothing Then
            Me.myProgressForm = New FormProgress2
            With Me.myProgressForm
                .StartPosition = FormStartPosition.Manual
                .Owner = myForm1
                ' Centres on the owner; for example an owner at left 100 and width 800, with a
                ' form width of 400, gives x = 100 + (800 - 400) / 2 = 300.
                .Location = New Point(.Owner.Left + (.Owner.Width - .Width) / 2, .Owner.Top + (.Owner.Height - .Height) / 2)
                .Label1.Text = Me.m_text
                .Text = Me.m_caption
                .Show()
            End With
        End If
        ' Every Show re-enables updates, even when the window already existed.
        Me.DisableUpdate() = False
        Me.busy = True
        Me.bLoaded = True
    End Sub

    Public Sub Show(ByVal ProgressMaximum As Integer, ByVal start As Boolean)
        Me.Show()
        With Me.myProgressForm
            .ProgressMaximum = ProgressMaximum
            If start Then
                ' Marquee is shown until the first Update, which switches to Continuous when the
                ' maximum is above 1.
                .ProgressStyle = ProgressBarStyle.Marquee
                .ProgressValue = 0
            Else
                .ProgressStyle = ProgressBarStyle.Continuous
            End If
            .Refresh()
        End With
    End Sub

    Public Sub Start(ByVal ProgressMaximum As Integer)
        Show(ProgressMaximum, True)
    End Sub


    Public Sub Update(ByVal progressValue As Integer)
        If (Not Me.myProgressForm Is Nothing) AndAlso (Not Me.m_disableUpdate) Then
            With Me.myProgressForm
                If .ProgressMaximum > 1 Then
                    .ProgressStyle = ProgressBarStyle.Continuous
                End If
                ' A value equal to or above the maximum is ignored; with a maximum of 10, a value
                ' of 10 is dropped and the bar keeps its last value.
                If progressValue < .ProgressMaximum Then
                    .ProgressValue = progressValue
                    TaskbarProgress.SetValue(progressValue, .ProgressMaximum)
                End If
            End With
        End If
    End Sub


    Public Sub UpdateAuto()
        If (Not Me.myProgressForm Is Nothing) AndAlso (Not Me.m_disableUpdate) Then
            ' Steps by one from the bar's current value, and so stops at maximum - 1 because
            ' Update ignores anything higher.
            Update(Me.myProgressForm.ProgressValue + 1)
        End If
    End Sub

    Public Sub UpdateRx(ByVal progressValue As Integer)
        ' Receive-side progress does not move the bar while UploadRunning is set.
        If Not UploadRunning Then
            Update(progressValue)
        End If
    End Sub

    Public Sub Close()
        If (Not Me.myProgressForm Is Nothing) Then
            Me.myProgressForm.Close()
            Me.myProgressForm = Nothing
        End If
        Me.busy = False
        Me.bLoaded = False
        ' UploadRunning is reset here, so a later UpdateRx works again only after Close.
        UploadRunning = False
    End Sub
End Class
