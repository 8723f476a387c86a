''' <summary>
''' The small progress window of CProgress: a text line above a progress bar.
''' </summary>
Public Class FormProgress2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label1 is Friend so other code in the project can set its text directly, while the bar is
    ''' private and reached only through the properties below.
    ''' </summary>
    Friend WithEvents Label1 As New Label With {.Location = New Point(12, 12), .Size = New Size(360, 20)}
    Private WithEvents ProgressBar1 As New ProgressBar With {.Location = New Point(12, 40), .Size = New Size(360, 20)}

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        ' 384 by 72 leaves a 12-pixel margin around the 360-wide controls: 12 + 360 + 12 = 384
        ' across, and the bar ends at 60, plus 12 gives 72.
        Me.ClientSize = New Size(384, 72)
        Me.Controls.Add(Label1)
        Me.Controls.Add(ProgressBar1)
    End Sub

    Public Property ProgressMaximum As Integer
        Get
            Return ProgressBar1.Maximum
        End Get
        Set(value As Integer)
            ProgressBar1.Maximum = value
        End Set
    End Property

    Public Property ProgressValue As Integer
        Get
            Return ProgressBar1.Value
        End Get
        Set(value As Integer)
            ' The bar rejects a value outside its Minimum to Maximum range, so set ProgressMaximum
            ' before ProgressValue.
            ProgressBar1.Value = value
        End Set
    End Property

    Public WriteOnly Property ProgressStyle As ProgressBarStyle
        Set(value As ProgressBarStyle)
            ProgressBar1.Style = value
        End Set
    End Property
End Class
