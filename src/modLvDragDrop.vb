''' <summary>
''' Reorders ListView items by drag and drop, with an auto-scroll timer and a drawn insert marker.
''' All state is module-level, so only one drag at a time is tracked across every list that uses
''' these handlers.
''' </summary>
Module modLvDragDrop

    'SendMessageA - ANSI

    ''' <summary>
    ''' Sent as wParam of WM_VSCROLL: 0 scrolls one line up, 1 scrolls one line down.
    ''' </summary>
    Private scrollDirection As Integer
    Private LVhoverItem As System.Windows.Forms.ListViewItem
    ''' <summary>
    ''' Compared with the hovered index so the list is repainted only when the hover item changes.
    ''' </summary>
    Private savedLVHoverIndex As Integer
    ''' <summary>
    ''' While enabled, each Tick scrolls LVtmrParam one line in scrollDirection.
    ''' </summary>
    Private WithEvents tmrLVScroll As New Timer
    ''' <summary>
    ''' Set in LV_ItemDrag; it is the list the timer scrolls.
    ''' </summary>
    Private LVtmrParam As System.Windows.Forms.ListView
    Const WM_VSCROLL As Integer = &H115
    ''' <summary>
    ''' First selected index at drag start. LV_DragOver compares the hovered index against it to
    ''' choose a marker after or before the item.
    ''' </summary>
    Private SelIndex As Integer

    ''' <summary>
    ''' Moves the selected items to the position of the item under the drop point. Nothing happens
    ''' when no item is selected or the drop lands between items.
    ''' </summary>
    Public Sub LV_DragDrop(ByVal lv As ListView, ByVal e As DragEventArgs)
        tmrLVScroll.Enabled = False
        If lv.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' e.X and e.Y are screen coordinates, so they are converted to client coordinates before
        ' the hit test.
        Dim p As System.Drawing.Point = lv.PointToClient(New Point(e.X, e.Y))
        Dim iTargetIndex As System.Windows.Forms.ListViewItem = lv.GetItemAt(p.X, p.Y)

        If (CObj(iTargetIndex) IsNot Nothing) Then
            Dim curView As System.Windows.Forms.View = System.Windows.Forms.View.LargeIcon
            Dim itemIndexStr As Integer = iTargetIndex.Index
            Dim index As Integer
            ' The items are copied first because the inserts and removes below change
            ' SelectedItems while the loop runs. VB sizes the array to Count + 1, so its last slot
            ' stays empty.
            Dim dragged(lv.SelectedItems.Count) As ListViewItem
            For index = 0 To lv.SelectedItems.Count - 1
                dragged(index) = lv.SelectedItems(index)
            Next

            For index = 0 To lv.SelectedItems.Count - 1
                'Obtain the ListViewItem to be dragged
                Dim draggedItem As ListViewItem = dragged(index)

                ' Insert the dragged item into the current location.
                ' If the targetindex < dragged item index, it is an insert before
                ' If the targetindex > dragged item index, it is an insert after.
                Dim insertindex As Integer = itemIndexStr
                ' A dragged item already at the target ends the whole drop, not just this item.
                ' Items after it are not moved, and Invalidate clears the marker.
                If insertindex = draggedItem.Index Then
                    lv.Invalidate()
                    Exit Sub
                ElseIf draggedItem.Index < insertindex Then
                    ' When moving down, the copy goes after the target because removing the
                    ' original shifts the list up. For example, moving item 2 onto 5 inserts at 6,
                    ' removes 2, and the copy ends at 5.
                    insertindex += 1
                Else
                    ' When moving up, the k-th dragged item goes to target + k, which keeps the
                    ' dragged items in their order.
                    insertindex = itemIndexStr + index
                End If

                ' A clone is inserted and the original removed afterwards, so `dragged` still
                ' refers to the entry to remove.
                Dim dragMeCopy As ListViewItem = draggedItem.Clone
                'Insert the copy of the Dragged item in the current location
                If lv.View = View.LargeIcon Or lv.View = View.SmallIcon Then    'removes "No Room in ListView" error
                    curView = lv.View
                    ' The list is hidden while its view is switched to List for the insert, and
                    ' the original view is restored afterwards.
                    lv.Visible = False
                    lv.View = View.List
                    lv.Items.Insert(insertindex, dragMeCopy)
                    lv.View = curView
                    lv.Visible = True
                Else
                    lv.Items.Insert(insertindex, dragMeCopy)
                End If

                lv.Items.Remove(draggedItem)

                'Ensure the newly pasted item is visible
                lv.EnsureVisible(itemIndexStr)

                'Make sure it maintains focus
                lv.Focus()

                'Make sure it stays selected
                lv.Items(itemIndexStr).Selected = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Accepts only data offered as a ListView selected-items collection, which is what LV_ItemDrag
    ''' passes. Any other data leaves Effect unchanged.
    ''' </summary>
    Public Sub LV_DragEnter(ByVal e As DragEventArgs)
        Dim dataformatstr As Integer
        For dataformatstr = 0 To e.Data.GetFormats.Length - 1
            If e.Data.GetFormats()(dataformatstr).Equals("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
                e.Effect = DragDropEffects.Move
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs repeatedly during a drag. It starts or stops auto-scroll and draws the insert marker
    ''' straight onto the control surface.
    ''' </summary>
    Public Sub LV_DragOver(ByVal lv As Windows.Forms.ListView, ByVal e As System.Windows.Forms.DragEventArgs)
        ' Setup variables to draw a line to show where the item will be
        ' inserted.

        Dim point_LView As New Point(0, 0)
        ' Set the interval of the timer. Every 100 milliseconds
        ' the control will scroll, you can change this value to
        ' whatever you like. 
        tmrLVScroll.Interval = 100
        point_LView.X = e.X
        point_LView.Y = e.Y
        point_LView = lv.PointToClient(point_LView)

        ' Retrieve the ListViewItem under the mouse as well
        LVhoverItem = lv.GetItemAt(point_LView.X, point_LView.Y)

        ' The scroll zones are half a font height deep at the top and bottom edges. For example, a
        ' font height of 13 gives 13 \ 2 = 6 pixels.
        If point_LView.Y <= lv.Font.Height \ 2 Then
            ''enables the timer and sets the direction to up (0)
            scrollDirection = 0
            tmrLVScroll.Enabled = True
        ElseIf point_LView.Y >= lv.ClientSize.Height - (lv.Font.Height \ 2) Then
            ''enables the timer and sets the direction to down (1)

            scrollDirection = 1
            tmrLVScroll.Enabled = True
        Else
            ''disables the timer because the mouse is not in a 'scrollzone'
            tmrLVScroll.Enabled = False
        End If

        ' Move is set only when the data is a ListView selected-items collection.
        If e.Data.GetDataPresent("System.Windows.Forms.ListView+SelectedListViewItemCollection") Then
            e.Effect = DragDropEffects.Move ' Change the DragDrop effects to move
        End If
        point_LView.X = e.X
        point_LView.Y = e.Y
        point_LView = lv.PointToClient(point_LView)

        ''Get the ListItem under the mouse
        LVhoverItem = lv.GetItemAt(point_LView.X, point_LView.Y)

        ' With no item under the cursor, nothing is drawn and savedLVHoverIndex is left as it was.
        If LVhoverItem Is Nothing Then
            Exit Sub
        End If

        ''Get a graphix context of the ListView
        Dim graphixLView As Graphics = lv.CreateGraphics

        ''create an instance of a pen and a brush to be able
        ''to draw into the ListView
        Dim colorlv As Color = Color.Red
        Dim penLV As New Pen(colorlv, 2)
        Dim brushLV As New SolidBrush(colorlv)

        ' Details and List views get a horizontal marker; icon views get a vertical one.
        Select Case lv.View
            Case View.Details, View.List
                With LVhoverItem

                    ' If the insert index is after the current item
                    ' then draw the line below the item, otherwise
                    ' draw it above the item in the listview.
                    If .Index > SelIndex Then
                        With .Bounds
                            ' Draw a line below the listview item to indicate the item
                            ' will be inserted after the ListItem that lay below the mouse

                            graphixLView.DrawLine(penLV, New Point(.X, .Y + .Height), _
                                New Point(.X + lv.Bounds.Width, .Y + .Height))

                            ' Draw a glyph at the start of the line (to the left)
                            graphixLView.FillPolygon(brushLV, New Point() {New Point(.X, .Y + .Height - 5), _
                                New Point(.X + 5, .Y + .Height), New Point(.X, .Y + .Height + 5)})

                            ' Draw a glyph at the end of the line (to the right)
                            graphixLView.FillPolygon(brushLV, New Point() {New Point(lv.Bounds.Width - 4, .Y + .Height - 5), _
                                New Point(lv.Bounds.Width - 9, .Y + .Height), New Point(lv.Bounds.Width - 4, .Y + .Height + 5)})

                        End With
                    Else
                        ' Draw a line above the listview item to indicate the item
                        ' will be inserted before the ListItem the mouse is resting
                        ' on.
                        With .Bounds
                            ' Draw a line above the listview item to indicate the item
                            ' will be inserted before the ListItem that the mouse is resting on.

                            graphixLView.DrawLine(penLV, New Point(.X, .Y), _
                                New Point(.X + lv.Bounds.Width, .Y))

                            ' Draw a glyph at the start of the line (to the left)
                            graphixLView.FillPolygon(brushLV, New Point() {New Point(.X, .Y - 5), _
                                New Point(.X + 5, .Y), New Point(.X, .Y + 5)})

                            ' Draw a glyph at the end of the line (to the right)
                            graphixLView.FillPolygon(brushLV, New Point() {New Point(lv.Bounds.Width - 4, .Y - 5), _
                                New Point(lv.Bounds.Width - 9, .Y), New Point(lv.Bounds.Width - 4, .Y + 5)})

                        End With
                    End If

                End With

            Case Else  'Icon/Small View
                With LVhoverItem

                    ' If the insert index is after the current item
                    ' then draw the line to the right of the item, otherwise
                    ' draw it to the left of the item in the listview.
                    If .Index > SelIndex Then
                        ' Draw a line to the right of the item to indicate the item
                        ' will be inserted after the ListItem.

                        graphixLView.DrawLine(penLV, New Point(.Bounds.X + .Bounds.Width, .Bounds.Y), _
                            New Point(.Bounds.X + .Bounds.Width, .Bounds.Y + .Bounds.Height))

                        ' Draw a glyph at the start of the line (to the top)

                        graphixLView.FillPolygon(brushLV, New Point() {New Point(.Bounds.X + .Bounds.Width - 5, .Bounds.Y), _
                            New Point(.Bounds.X + .Bounds.Width + 5, .Bounds.Y), New Point(.Bounds.X + .Bounds.Width, .Bounds.Y + 5)})

                        ' Draw a glyph at the end of the line (to the bottom)

                        graphixLView.FillPolygon(brushLV, New Point() {New Point(.Bounds.X + .Bounds.Width - 5, .Bounds.Y + .Bounds.Height), _
                            New Point(.Bounds.X + .Bounds.Width + 5, .Bounds.Y + .Bounds.Height), _
                            New Point(.Bounds.X + .Bounds.Width, .Bounds.Y + .Bounds.Height - 5)})

                    Else

                        ' Draw a line to the left of the item to indicate the item
                        ' will be inserted before the ListItem.

                        graphixLView.DrawLine(penLV, New Point(.Bounds.X, .Bounds.Y), _
                            New Point(.Bounds.X, .Bounds.Y + .Bounds.Height))

                        ' Draw a glyph at the start of the line (to the top)

                        graphixLView.FillPolygon(brushLV, New Point() {New Point(.Bounds.X - 5, .Bounds.Y), _
                            New Point(.Bounds.X + 5, .Bounds.Y), New Point(.Bounds.X, .Bounds.Y + 5)})

                        ' Draw a glyph at the end of the line (to the bottom)

                        graphixLView.FillPolygon(brushLV, New Point() {New Point(.Bounds.X - 5, .Bounds.Y + .Bounds.Height), _
                            New Point(.Bounds.X + 5, .Bounds.Y + .Bounds.Height), _
                            New Point(.Bounds.X, .Bounds.Y + .Bounds.Height - 5)})

                    End If

                End With
        End Select

        graphixLView.Dispose()
        penLV.Dispose()
        brushLV.Dispose()

        ' The reason to put this in a condition where the hoverItem must be
        ' different than the saved Item is because otherwise the ListView is
        ' being redrawn all the time when the DragDrop event is called upon.
        ' This in turn would cause the graphic flickering all the time, which 
        ' would put an unwanted strain on the system resource.

        If Not IsNothing(LVhoverItem) AndAlso savedLVHoverIndex <> LVhoverItem.Index Then
            ' The empty BeginUpdate/EndUpdate pair is only there to trigger a repaint of the list.
            lv.BeginUpdate()
            lv.EndUpdate()

            ' Save the last hover item.
            savedLVHoverIndex = LVhoverItem.Index

        End If

    End Sub
    ''' <summary>
    ''' At least one item must be selected, since SelectedIndices(0) is read. DoDragDrop does not
    ''' return until the drop completes or is cancelled.
    ''' </summary>
    Public Sub LV_ItemDrag(ByVal lv As ListView)
        SelIndex = lv.SelectedIndices(0)
        LVtmrParam = lv
        lv.DoDragDrop(lv.SelectedItems, DragDropEffects.Move)
    End Sub
    Public Sub LV_DragLeave(ByVal lv As ListView)
        ' The repaint removes the marker drawn during DragOver.
        tmrLVScroll.Enabled = False
        lv.Invalidate() ' Repaint the listview
    End Sub
    Private Sub ScrollControl(ByRef ctrl As Control, ByRef Direction As Integer)
        ' Direction goes in as wParam (0 for line up, 1 for line down); lParam carries no data.
        SendMessage(ctrl.Handle.ToInt32, WM_VSCROLL, Direction, vbNull)
    End Sub
    ''' <summary>
    ''' Scrolls one line per timer interval, which DragOver sets to 100 ms, until DragOver, the drop
    ''' or the leave handler disables the timer.
    ''' </summary>
    Private Sub tmrTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLVScroll.Tick

        ''call the scroll sub
        ScrollControl(LVtmrParam, scrollDirection)
    End Sub

End Module
