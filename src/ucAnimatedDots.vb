''' <summary>
''' Animates a row of dots inside LabelDots on each timer tick, started and stopped through Animate.
''' The next string is first set on LabelCheckLen, which shares LabelDots' font, so its width tells
''' when the dots reach the label's edge. At the edge the spacing restarts and the count of leading
''' dots drops by one, wrapping back to four after none.
''' </summary>
Public Class ucAnimatedDots

    Const maxDots = 4
    Private idxDots As Integer = 0
    Private count As Integer = 0

    Public Property Animate() As Boolean
        Get
            Return Timer1.Enabled
        End Get
        Set(ByVal value As Boolean)
            Timer1.Enabled = value
        End Set
    End Property

    Private Sub ucAnimatedDots_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelCheckLen.Font = LabelDots.Font
    End Sub

    Private Sub ucAnimatedDots_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        With LabelDots
            .Left = 0
            .Top = 0
            .Width = Me.Width
            .Height = Me.Height
        End With
    End Sub
    ''' <summary>
    ''' With idxDots 1 and count 2 this gives "..." followed by two spaces and ".", so the last dot
    ''' moves right as count grows.
    ''' </summary>
    Private Function makeString() As String
        Dim sb As New System.Text.StringBuilder
        sb.Append(New String("."c, maxDots - idxDots))
        sb.Append(New String(" "c, count))
        sb.Append(".")
        Return sb.ToString()
    End Function
    Private Sub AnimateLabel()
        LabelCheckLen.Text = makeString()
        LabelDots.Text = LabelCheckLen.Text
        count += 1
        LabelCheckLen.Text = makeString()
        ' The width check uses the next string, so a string wider than LabelDots is never shown.
        If LabelCheckLen.Width >= LabelDots.Width Then
            count = 0
            idxDots += 1
            If idxDots > maxDots Then
                idxDots = 0
            End If
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        AnimateLabel()
    End Sub

End Class
