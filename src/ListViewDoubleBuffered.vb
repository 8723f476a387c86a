Public Class ListViewDoubleBuffered
    Inherits System.Windows.Forms.ListView

    ''' <summary>
    ''' Double buffering reduces flicker while items are redrawn.
    ''' </summary>
    Public Sub New()
        'The virtual double buffering property is not shown by intellisense, but is available:
        Me.DoubleBuffered = True
    End Sub

End Class
