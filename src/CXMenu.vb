''' <summary>
''' Opens a FormMenu for a menu id as a non-modal window owned by the parent form. Its X position is
''' moved left by the form's width, so the menu's top-right corner lands on the given screen point.
''' The helpers supply either the cursor position or the top-right corner of the parent's client
''' area.
''' </summary>
Public Class CXMenu

	Friend Shared Sub Show(ByVal menId As modGlobal.MenuID, ByVal parentForm As Form, ByVal pos As Point)
		Dim formX As FormMenu

		formX = New FormMenu(menId)
		formX.StartPosition = FormStartPosition.Manual
		pos.X = pos.X - formX.Width
		formX.Location = pos
		formX.Show(parentForm)
		formX.Activate()
		formX = Nothing
	End Sub

	Friend Shared Sub ShowAtMousePos(ByVal menId As modGlobal.MenuID, ByVal parentform As Form)
		Show(menId, parentform, Cursor.Position)
	End Sub

	Friend Shared Sub ShowAtTopRightCorner(ByVal menId As modGlobal.MenuID, ByVal parentform As Form)
		Dim loc As Rectangle

		loc = parentform.RectangleToScreen(parentform.ClientRectangle)
		Show(menId, parentform, New Point(loc.Left + loc.Width - 1, loc.Top))
	End Sub

End Class
