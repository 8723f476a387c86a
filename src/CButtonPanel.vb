''' <summary>
''' Styles every Button directly inside a given Panel as a flat coloured button, shows an offset
''' grey label behind the hovered button, and lets a dropped image file replace a button's image.
''' The one-argument constructor wires the mouse and drag handlers once through updateButtons(True)
''' and then adds the label. The sized constructors chain to it and restyle with the widths and
''' heights they set. Setting BackColor or HoverColor restyles every button in the panel, and
''' Imagelist is pushed to each one. The parameterless updateButtons recolours only by Enabled
''' state. A dropped image is copied, the old one disposed, and load failures ignored.
''' </summary>
Public Class CButtonPanel
  Public Delegate Sub ButtonMouseEnterEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
  Public Event ButtonMouseEnter As ButtonMouseEnterEventHandler

  Private myPanel As Panel
  Private m_hoverColor As Color = Color.LightGoldenrodYellow
  Private m_backColor As Color = Color.PaleGreen
  Private m_disableColor As Color = Color.LightGray
  Private shadowLabel As New Label
  Private m_buttonWidth As Integer = 0
  Private m_buttonHeight As Integer = 0
  Private m_imageList As ImageList
  '#######################################################################################

	Property BackColor() As Color
		Get
			Return m_backColor
		End Get
		Set(ByVal value As Color)
			m_backColor = value
			updateButtons(False)
		End Set
	End Property
	'#######################################################################################

	Property HoverColor() As Color
		Get
			Return m_hoverColor
		End Get
		Set(ByVal value As Color)
			m_hoverColor = value
			updateButtons(False)
		End Set
	End Property
	'#######################################################################################

	Public Property Imagelist() As ImageList
		Get
			Return m_imageList
		End Get
		Set(ByVal value As ImageList)
			m_imageList = value
			setImagelist()
		End Set
	End Property

	Sub New(ByVal p As Panel)
		myPanel = p
		' This runs while the width and height are still 0; the other constructors restyle the
		' buttons once they have set the sizes.
		updateButtons(True)
		With shadowLabel
			.BackColor = SystemColors.ButtonShadow
			.Visible = False
		End With
		myPanel.Controls.Add(shadowLabel)
	End Sub
	Sub New(ByVal p As Panel, ByVal buttonWidth As Integer)
		Me.New(p)
		m_buttonWidth = buttonWidth
		updateButtons(False)
	End Sub
	Sub New(ByVal p As Panel, ByVal buttonWidth As Integer, ByVal buttonHeight As Integer)
		Me.New(p, buttonWidth)
		m_buttonHeight = buttonHeight
		updateButtons(False)
	End Sub
	Private Sub setImagelist()
		For Each ctlThis As Control In myPanel.Controls
			If TypeOf ctlThis Is Button Then
				DirectCast(ctlThis, Button).ImageList = m_imageList
			End If
		Next
	End Sub
	Private Sub updateButtons(ByVal init As Boolean)
		For Each ctlThis As Control In myPanel.Controls
			If TypeOf ctlThis Is Button Then
				With DirectCast(ctlThis, Button)
					.FlatStyle = FlatStyle.Flat
					.FlatAppearance.MouseOverBackColor = m_hoverColor
					.BackColor = m_backColor

					If m_buttonWidth > 0 Then .Width = m_buttonWidth
					If m_buttonHeight > 0 Then .Height = m_buttonHeight
					If init Then
						.AllowDrop = True
						AddHandler .MouseEnter, AddressOf MouseEnter
						AddHandler .MouseLeave, AddressOf MouseLeave
						AddHandler .DragEnter, AddressOf DragEnter
						AddHandler .DragDrop, AddressOf DragDrop
					End If
				End With
			End If
		Next
	End Sub
	'#######################################################################################

	Private Sub MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)

		'Place a "shadow" box (not a real shadow) behind the button that is hovered on .
		With Me.shadowLabel
			.Size = DirectCast(sender, Button).Size
			.Left = DirectCast(sender, Button).Left + 5
			.Top = DirectCast(sender, Button).Top + 5
			.Visible = True
		End With

		RaiseEvent ButtonMouseEnter(sender, e)

	End Sub
	Private Sub MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)

		Me.shadowLabel.Visible = False

	End Sub
	'#######################################################################################

	Private Sub DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

		Dim x() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
		Try
			Dim newImage As Image
			Using loaded As Image = System.Drawing.Image.FromFile(x(0))
				newImage = New System.Drawing.Bitmap(loaded)
			End Using
			Dim oldImage As Image = DirectCast(sender, Button).Image
			DirectCast(sender, Button).Image = newImage
			If oldImage IsNot Nothing Then oldImage.Dispose()
		Catch ex As OutOfMemoryException
		Catch ex As System.IO.IOException
		Catch ex As ArgumentException
		Catch ex As UnauthorizedAccessException
		End Try

	End Sub
	'#######################################################################################

	Private Sub DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

		If e.Data.GetDataPresent(DataFormats.FileDrop) Then
			e.Effect = DragDropEffects.Copy
		End If

	End Sub
  '#######################################################################################

  Public Sub updateButtons()
    For Each ctlThis As Control In myPanel.Controls
      If TypeOf ctlThis Is Button Then
        With DirectCast(ctlThis, Button)
          If .Enabled Then
            .BackColor = m_backColor
          Else
            .BackColor = m_disableColor
          End If
        End With
      End If
    Next
  End Sub
End Class
