' Pairs a PictureBox with the bounds it had when wrapped, so its starting position and size remain
' available after it is moved or resized.
#Region "Imports"

Imports System.Drawing.Drawing2D

#End Region ' Imports

Public Class CPictureBoxPlus
    Private m_pictureBox As PictureBox
    Private m_originalBounds As Rectangle

    Sub New(pb As PictureBox)
        m_pictureBox = pb
        ' Rectangle is a structure, so this keeps a copy that later changes to the box do not
        ' alter.
        m_originalBounds = pb.Bounds
    End Sub

    Public Property PictureBox() As PictureBox
        Get
            Return m_pictureBox
        End Get
        Set(ByVal value As PictureBox)
            m_pictureBox = value
        End Set
    End Property

    Public Property OriginalBounds() As Rectangle
        Get
            Return m_originalBounds
        End Get
        Set(ByVal value As Rectangle)
            m_originalBounds = value
        End Set
    End Property
End Class
