Option Explicit On
Option Strict Off
Option Infer Off

Imports System.Windows.Forms

Module modKeyLabels

#Region "Label Event Handler"

    'Hint the user that this key is active. Draw a enhanced sunken border in white.
    Private control_keyRect As Control = Nothing

    Public Sub Label_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        control_keyRect = CType(sender, Control)
        sender.Invalidate()

    End Sub

    Public Sub Label_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        control_keyRect = Nothing
        ' Refresh repaints at once, so the highlight disappears as soon as the mouse leaves.
        sender.Refresh()
    End Sub

    Public Sub Label_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        'Draw sunken border
        If control_keyRect Is sender Then

            Dim l As Label = TryCast(sender, Label)

            If l IsNot Nothing Then
                Using penSunken As New Pen(Color.White, 2)
                    Dim rect As System.Drawing.Rectangle = l.ClientRectangle
                    ' Shrinking by 1 keeps the right and bottom edge of the 2-pixel pen inside the
                    ' client area.
                    rect.Width -= 1
                    rect.Height -= 1
                    'outer 
                    e.Graphics.DrawRectangle(penSunken, rect)
                    'inner
                    e.Graphics.DrawRectangle(penSunken, New Rectangle(rect.Left + 1, rect.Top + 1, rect.Width - 2, rect.Height - 2))
                End Using
            End If
        End If
    End Sub

    Public Sub Label_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim l As Label = TryCast(sender, Label)
        If l IsNot Nothing Then
            Dim key As CKeyPlus = TryCast(l.Tag, CKeyPlus)

            ' KeyCode 0 means the label sends no key.
            If key IsNot Nothing AndAlso Not key.KeyCode = 0 Then
                sendKey(key.KeyCode)
            End If
        End If
    End Sub

    Private Sub Label_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim l As Label = TryCast(sender, Label)
        If l IsNot Nothing Then
            Dim key As CKeyPlus = TryCast(l.Tag, CKeyPlus)
            If key IsNot Nothing Then
                ' Shifted 1 pixel down-right to look pressed. MouseUp shifts it back, so each down
                ' must be followed by an up or the label drifts.
                l.Location = New Point(l.Left + 1, l.Top + 1)
                l.Invalidate()
                If Not key.KeyCode = 0 Then
                    sendKey(key.KeyCode)
                End If
            End If
        End If
    End Sub
    Private Sub Label_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim l As Label = TryCast(sender, Label)
        If l IsNot Nothing Then
            l.Location = New Point(l.Left - 1, l.Top - 1)
            l.Invalidate()
        End If
    End Sub


#End Region

#Region "Register Labels and wire Eventhandlers"

    'Propagate Label definition drawn in Visual Studio
    'Wire EventHandler 
    Public Function registerLabels(parentPanel As Panel) As List(Of Label)
        Dim labels As New List(Of Label)
        Dim c As Control
        For Each c In parentPanel.Controls
            ' Only exact Label instances with a non-empty Tag are wired. Subclasses of Label are
            ' ignored.
            If c.GetType() Is GetType(Label) AndAlso c.Tag IsNot Nothing _
                                              AndAlso Not String.IsNullOrEmpty(CStr(c.Tag)) Then
                labels.Add(CType(c, Label))
            End If
        Next

        For Each kl As Label In labels
            AddHandler kl.Paint, AddressOf Label_Paint
            AddHandler kl.MouseEnter, AddressOf Label_MouseEnter
            AddHandler kl.MouseLeave, AddressOf Label_MouseLeave
            AddHandler kl.MouseDown, AddressOf Label_MouseDown
            AddHandler kl.MouseUp, AddressOf Label_MouseUp
            ' Tag must hold an integer key code. It is replaced here by the key and the bounds
            ' drawn in the designer, which moveLabels scales from.
            kl.Tag = New CKeyPlus(CInt(kl.Tag), kl.Bounds)
            kl.BorderStyle = BorderStyle.None
        Next

        Return labels
    End Function

    ''' <summary>
    ''' When the panel is resized the labels need to be resized.
    ''' </summary>
    ''' <param name="labels">List of labels</param>
    ''' <param name="parentRect">Bounds of the parent after the resize (new size). Use ClientRectangle to compute position 
    ''' releatively to the size of the client area.</param>
    ''' <param name="originalRect">Bounds of the parent before the resize (original size).
    ''' <para>Note: parentPanel.ClientRectangle.Height = keypadPanel.Bounds.Height - 9 (size of the right/bottom sizing border)</para></param>
    ''' <remarks></remarks>
    Public Sub moveLabels(labels As List(Of Label), parentRect As Rectangle, originalRect As Rectangle)
        For Each l As Label In labels
            Dim key As CKeyPlus = TryCast(l.Tag, CKeyPlus)
            If key IsNot Nothing Then
                ' Each label is placed from its bounds stored at registration, never from its
                ' current ones.
                moveControl(l, key.Bounds, parentRect, originalRect)
            End If
        Next
    End Sub

#End Region

End Module
