' Runs an accordion-style side menu inside a FlowLayoutPanel. Each child FlowLayoutPanel is a
' band: its first control is a header Button and the rest are CheckBoxes used as menu items.
' Construction collapses every band and wires item clicks and file drag-drop. clickBand then
' toggles one band and collapses its siblings, and openSelected reopens the band holding the
' checked item. A band's open state lives in its Tag: expand writes "x", collapse writes an empty
' string, and isExpanded reads it back. Item clicks are re-raised as ButtonClick.
Option Explicit On
Imports Microsoft.VisualBasic
Public Class CButtonMenu
  Public Delegate Sub ButtonClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
  Public Event ButtonClick As ButtonClickEventHandler

  ''' <summary>
  ''' The outer panel. Only its direct FlowLayoutPanel children are treated as bands, and every loop
  ''' here skips any other child control.
  ''' </summary>
  Dim m_container As FlowLayoutPanel
  Private m_itemHeight As Integer = 80
  Private m_imageLeft As Boolean = True

  ''' <summary>
  ''' The panel must already hold its bands and items, because handlers are wired only once here.
  ''' Controls added later get no click or drag handlers.
  ''' </summary>
  Sub New(ByVal value As FlowLayoutPanel)

    MyBase.New()

    m_container = value

    'Set up the initial state
    Me.collapseAll()

    'Add click handlers
    Me.AddClickHandlers()

  End Sub
  '#######################################################################################

  ' Moves the image button to the right or left.
  ' Does NOT update the menu, though collapseAll will do this.
  Public Property ImageLeft() As Boolean
    Get
      Return m_imageLeft
    End Get
    Set(ByVal newValue As Boolean)
      m_imageLeft = newValue
    End Set
  End Property
  '#######################################################################################

  Public Property ItemHeight() As Integer
    Get

      Return m_itemHeight

    End Get
    Set(ByVal ItemHeight As Integer)

      ' There is no range check. The value is read only by collapse, so a new item height shows
      ' after the next collapseAll.
      m_itemHeight = ItemHeight

    End Set
  End Property
  '#######################################################################################

#Region "Collapse/open bands and load metadata"
  Public Sub collapseAll()

    'Set up the initial state
    For Each ctlThis As Control In m_container.Controls
      If TypeOf ctlThis Is FlowLayoutPanel Then Me.collapse(ctlThis)
    Next

  End Sub
  '#######################################################################################

  Public Sub clickBand(ByVal flp As FlowLayoutPanel)
    ' Find any other expanded bands and close them. Then open the band under the mouse
    ' clicked.
    Dim flpItem As FlowLayoutPanel
    ' Scans the siblings of flp in its own parent, so at most one band there stays open. Example:
    ' with A open, clicking B collapses A and expands B; clicking B again collapses it and leaves
    ' none open.
    For Each ctlThis As Control In flp.Parent.Controls
      If TypeOf ctlThis Is FlowLayoutPanel Then
        flpItem = ctlThis
        If flpItem Is flp Then 'This is the band... toggle open/closed
          ' isExpanded is declared without a return type, so it returns Object and needs CBool
          ' here.
          If CBool(isExpanded(flpItem)) Then
            Me.collapse(flpItem)
          Else
            Me.expand(flpItem)
          End If
        Else 'Close this band
          Me.collapse(flpItem)
        End If
      End If
    Next 'ctlThis
  End Sub
  '#######################################################################################

  Public Sub clickBand(ByVal headerButton As Button)

    headerButton.Focus()

    ' A match opens or closes that band by calling the FlowLayoutPanel overload. Resizing does not
    ' change any Controls collection, so both loops keep enumerating safely.
    For Each ctlThis As Control In m_container.Controls
      If TypeOf ctlThis Is FlowLayoutPanel Then
        'See if the clicked button is in ths FLP
        For Each ctlButton As Control In ctlThis.Controls
          ' Every control of the band is checked, not only the first, so any control in a band
          ' that is passed here toggles that band.
          If ctlButton Is headerButton Then
            Me.clickBand(DirectCast(ctlThis, FlowLayoutPanel))
          End If
        Next 'ctlButton
      End If
    Next 'ctlThis

  End Sub
  '#######################################################################################
#End Region


#Region "Click handlers"

  Sub AddClickHandlers()

    'Add click handlers
    For Each ctlThis As Control In m_container.Controls
      If TypeOf ctlThis Is FlowLayoutPanel Then

        'Add our event handlers to sub-menus
        For Each ctlSub As Control In ctlThis.Controls
          ' Only items are hooked to raise ButtonClick. Header clicks are not wired here;
          ' clickBand(Button) takes the header.
          If TypeOf ctlSub Is CheckBox Then _
              AddHandler DirectCast(ctlSub, CheckBox).Click, AddressOf Button_Click

          'Enable/force drag-n-drop
          ctlSub.AllowDrop = True
          AddHandler ctlSub.DragEnter, AddressOf DragEnter
          AddHandler ctlSub.DragDrop, AddressOf DragDrop
        Next
      End If
    Next

  End Sub
  '#######################################################################################

  Public Sub selectItem(ByVal Item As CheckBox)

    For Each ctlThis As Control In m_container.Controls
      If TypeOf ctlThis Is FlowLayoutPanel Then

        ' Sets Checked to True for Item only and False for every other item in all bands, so at
        ' most one item is ever checked. Passing Nothing clears them all.
        For Each ctlSub As Control In ctlThis.Controls
          If TypeOf ctlSub Is CheckBox Then _
              DirectCast(ctlSub, CheckBox).Checked = (ctlSub Is Item)
        Next 'ctlSub
      End If
    Next 'ctlthis

  End Sub
  '#######################################################################################

  Public Sub selectItem(ByVal selectedControl As Control)

    ' Same rule as the CheckBox overload. A CheckBox argument binds to that overload at compile
    ' time; a control that is not an item clears every check.
    For Each ctlThis As Control In m_container.Controls

      If TypeOf ctlThis Is FlowLayoutPanel Then
        For Each ctlSub As Control In ctlThis.Controls
          If TypeOf ctlSub Is CheckBox Then _
              DirectCast(ctlSub, CheckBox).Checked = (ctlSub Is selectedControl)
        Next
      End If
    Next 'ctlthis

  End Sub
  '#######################################################################################

  Public Sub openSelected()
    ' Collapsing first leaves at most the band opened below expanded.
    Me.collapseAll()

    For Each ctlThis As Control In m_container.Controls

      If TypeOf ctlThis Is FlowLayoutPanel Then
        'See if there are any checked items in this band
        For Each ctlSub As Control In ctlThis.Controls
          If TypeOf ctlSub Is CheckBox Then
            If DirectCast(ctlSub, CheckBox).Checked = True Then
              Me.expand(ctlThis)
              ' Stops at the first band, in container order, that holds a checked item. If nothing
              ' is checked, every band stays collapsed.
              Exit Sub
            End If
          End If
        Next

      End If
    Next


  End Sub
  '#######################################################################################
#End Region


#Region "Collapse/Expand/isExpanded"

  Private Sub collapse(ByVal flp As FlowLayoutPanel)


    ' The band must have a parent, control 0 must be a Button and every other control a CheckBox;
    ' otherwise the DirectCast calls below throw InvalidCastException.
    flp.BorderStyle = BorderStyle.None
    flp.BackColor = flp.Parent.BackColor

    flp.Width = flp.Parent.Width

    For intIndex As Integer = 0 To flp.Controls.Count - 1
      If intIndex = 0 Then

        'Our button
        With DirectCast(flp.Controls(intIndex), Button)
          .Width = .Parent.Width
          .Height = 40
          .Image = modResources.image_sideMenuCollapsed
          .Margin = New System.Windows.Forms.Padding(0)
          .Width = flp.Width
          .ImageAlign = System.Drawing.ContentAlignment.MiddleRight
          .TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
          .TextAlign = System.Drawing.ContentAlignment.MiddleCenter
          .BackColor = SystemColors.Control
        End With
      Else

        'Our checkboxes
        With DirectCast(flp.Controls(intIndex), CheckBox)
          ' With AutoCheck off, clicking an item does not change its check state, so Checked
          ' changes only through selectItem. TabStop off keeps hidden items out of the tab order
          ' until expand.
          .AutoCheck = False
          .TabStop = False
          .FlatStyle = FlatStyle.Flat

          With .FlatAppearance
            .BorderSize = 1
            .BorderColor = Color.DarkBlue
            .CheckedBackColor = Color.LemonChiffon
            .MouseOverBackColor = Color.Transparent
          End With

          .Width = .Parent.Width - 10  'could we nudge this to just past the last menu item?
          .Height = m_itemHeight
          ' A 10-pixel left margin plus a width 10 less than the band indents the items while
          ' their right edge lines up with the header.
          .Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
          If Me.ImageLeft Then
            .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            .TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
            .TextAlign = Drawing.ContentAlignment.MiddleLeft
          Else
            .ImageAlign = System.Drawing.ContentAlignment.MiddleRight
            .TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
            .TextAlign = Drawing.ContentAlignment.MiddleLeft
          End If

        End With 'DirectCast(flp.Controls(intIndex), CheckBox)
      End If
    Next

    'Hide the other buttons
    Dim intFormatHeight As Integer = flp.Height

    ' Shrinks the band to the smallest bottom edge among its controls, which is the header's.
    ' Example: band 400 tall, header at Top 0 with Height 40 gives 40; items ending at 120 and 200
    ' are not smaller, so the height becomes 40 and the items are clipped.
    For Each ctlThis As Control In flp.Controls
      If ctlThis.Top + ctlThis.Height < intFormatHeight Then
        intFormatHeight = ctlThis.Top + ctlThis.Height
      End If
    Next
    flp.Height = intFormatHeight

    ' An empty Tag makes isExpanded report the band as collapsed.
    flp.Tag = ""

  End Sub
  '#######################################################################################

  Private Sub expand(ByVal flp As FlowLayoutPanel)

    ' Track the layout as we expand...
    Dim intMaxTop As Integer = 0

    flp.BackColor = System.Drawing.SystemColors.Window

    'Update the collapse/expand button
    With DirectCast(flp.Controls(0), Button)
      .Image = modResources.image_sideMenuExpanded
      .BackColor = SystemColors.ButtonHighlight
    End With

    'Show the band-members
    For Each ctlThis As Control In flp.Controls
      ' Only visible controls count toward the height and regain TabStop. Example: a 40 header and
      ' two 80 items end at 40, 120 and 200, so the band becomes 200 tall.
      If ctlThis.Visible Then
        If ctlThis.Top + ctlThis.Height > intMaxTop Then intMaxTop = ctlThis.Top + ctlThis.Height
        ctlThis.TabStop = True
      End If
    Next

    flp.Height = intMaxTop
    flp.Tag = "x"

  End Sub
  '#######################################################################################

  Private Function isExpanded(ByVal flp As FlowLayoutPanel)
    Return flp.Tag = "x"
  End Function
  '#######################################################################################
#End Region

#Region "drag-drop.. this works ok, though we need iamges named the same as the tags."

  Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    ' The sender is the clicked CheckBox, passed unchanged to subscribers.
    RaiseEvent ButtonClick(sender, e)
  End Sub
  '#######################################################################################

  Private Sub DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    ' Only the first dropped file is used. Image is set late-bound on whatever control raised the
    ' event. The loaded image is copied so that its file is not held open, and a file that is not
    ' an image is ignored.
    Dim x() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
    Try
      Using img As System.Drawing.Image = System.Drawing.Bitmap.FromFile(x(0))
        sender.Image = New System.Drawing.Bitmap(img)
      End Using
    Catch ex As OutOfMemoryException
    End Try

  End Sub
  '#######################################################################################

  Private Sub DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
    ' Without this, Effect stays None and DragDrop is never raised, so only file lists reach
    ' DragDrop, which reads x(0).
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then
      e.Effect = DragDropEffects.Copy
    End If
  End Sub


#End Region

End Class
