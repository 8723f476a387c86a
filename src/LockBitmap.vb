Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' Fast pixel writer for a bitmap: LockBits copies the bits into a buffer, SetPixel writes into
''' the buffer and UnlockBits copies them back and unlocks the bitmap.
''' </summary>
Public Class LockBitmap
    Private ReadOnly m_bitmap As Bitmap
    Private m_data As BitmapData
    Private m_pixels() As Byte

    Public Sub New(image As Image)
        m_bitmap = DirectCast(image, Bitmap)
    End Sub

    Public Sub LockBits()
        m_data = m_bitmap.LockBits(New Rectangle(0, 0, m_bitmap.Width, m_bitmap.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        ReDim m_pixels(m_data.Stride * m_bitmap.Height - 1)
        Marshal.Copy(m_data.Scan0, m_pixels, 0, m_pixels.Length)
    End Sub

    Public Sub SetPixel(x As Integer, y As Integer, color As Color)
        Dim i As Integer = y * m_data.Stride + x * 4
        m_pixels(i) = color.B
        m_pixels(i + 1) = color.G
        m_pixels(i + 2) = color.R
        m_pixels(i + 3) = color.A
    End Sub

    Public Sub UnlockBits()
        Marshal.Copy(m_pixels, 0, m_data.Scan0, m_pixels.Length)
        m_bitmap.UnlockBits(m_data)
    End Sub
End Class
