''' <summary>
''' Shows the Info text in a yellow ellipse with an offset shadow label and a bobbing arrow. Load
''' lays out the shadow, and Shown starts the timer that animates the arrow. The form closes itself
''' on tick 151, or when the form or either label is clicked.
''' </summary>
Public Class FormInfo

    Public Property Info() As String
        Get
            Return LabelInfo.Text
        End Get
        Set(ByVal value As String)
            LabelInfo.Text = value
        End Set
    End Property

    Private Sub FormInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Click
        Close()
    End Sub

    Private Sub FormInfo_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        ' The ellipse is 5 pixels smaller than the client area in each direction, which leaves
        ' room at the right and bottom.
        e.Graphics.FillEllipse(Brushes.Yellow, 0, 0, Me.ClientSize.Width - 5, Me.ClientSize.Height - 5)
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Close()
    End Sub

    Private Sub FormInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LabelInfo.BorderStyle = BorderStyle.None
        With LabelShadow
            ' The shadow sits 5 pixels down and right of the text, is 2 pixels smaller, and stays
            ' behind it.
            .Left = LabelInfo.Left + 5
            .Top = LabelInfo.Top + 5
            .Width = LabelInfo.Width - 2
            .Height = LabelInfo.Height - 2
            .SendToBack()
        End With
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Static keeps the tick count between calls.
        Static Cycle As Integer = 0
        Cycle += 1
        Select Case Cycle
            ' The arrow moves down for ticks 11–20 and up for 21–30, and so on. It makes five
            ' moves down and four up, so it ends 10 pixels lower.
            Case 11 To 20, 31 To 40, 51 To 60, 71 To 80, 91 To 100
                LabelArrow.Top += 1
            Case 21 To 30, 41 To 50, 61 To 70, 81 To 90
                LabelArrow.Top -= 1
            ' Ticks 101–150 leave the arrow still, and the form closes on tick 151.
            Case Is > 150
                Timer1.Enabled = False
                Close()
        End Select

    End Sub

    Private Sub FormInfo_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Timer1.Enabled = True
    End Sub

    Private Sub LabelInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelInfo.Click
        Close()
    End Sub

    Private Sub LabelShadow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LabelShadow.Click
        Close()
    End Sub
End Class
