''' <summary>
''' Lets a translation tool learn which caption the user is pointing at. When translationToolActive
''' is set, the add routines walk a control tree: they attach MouseEnter and MouseLeave to controls,
''' and MouseMove to tool strip and menu items. Each hover resolves the object's form and builds a
''' caption key from the object's tag and the form's tag, then passes it to
''' myFormTranslationTool.trackKey; leaving a control calls trackClear. Both hover handlers share
''' lastObject, so an object is tracked once until a different one is hovered. Handlers must be
''' added after the controls and items exist.
''' </summary>
Module modMouseMove
    Private lastObject As Object = Nothing

    Public Sub addTranslationMouseHandlers(ByVal parentControl As Control)
        ' Nothing is hooked while the tool is inactive, so turning it on later needs this call to
        ' be repeated for each form.
        If translationToolActive Then
            addControlHandler(parentControl)
            Dim c As Control
            For Each c In parentControl.Controls
                addControlHandler(c)

                ' Containers recurse, so controls at any depth are reached.
                If c.HasChildren Then
                    addTranslationMouseHandlers(c)
                ElseIf TypeOf c Is MenuStrip Then
                    addHandlersMenuStrip(c)
                ElseIf TypeOf c Is ToolStrip Then
                    addTranslationMouseHandlers_toolStrip(c)
                End If
            Next
        End If
    End Sub
    Public Sub addControlHandler(ByVal c As Control)
        ' This user control raises its own enter and leave events, so those are hooked in place of
        ' the standard ones.
        If TypeOf c Is ucParComboBox2 Then
            AddHandler CType(c, ucParComboBox2).ucMouseEnter, AddressOf MouseEnter
            AddHandler CType(c, ucParComboBox2).ucMouseLeave, AddressOf MouseLeave
        Else
            AddHandler c.MouseEnter, AddressOf MouseEnter
            AddHandler c.MouseLeave, AddressOf MouseLeave
        End If
    End Sub
    ''' <summary>
    ''' Items only get MouseMove here, so MouseLeave and its trackClear never run for them; tracking
    ''' changes only when another object is hovered.
    ''' </summary>
    Public Sub addToolStripItemHandler(ByVal tsi As ToolStripItem)
        AddHandler tsi.MouseMove, AddressOf MouseMoved
    End Sub
    Public Sub addTranslationMouseHandlers_toolStrip(ByVal ts As ToolStrip)
        If translationToolActive Then
            For Each tsi As ToolStripItem In ts.Items
                addHandlerToolStripItem(tsi)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Recurses through drop-down items at every depth.
    ''' </summary>
    Public Sub addHandlerToolStripItem(ByVal tsi As ToolStripItem)
        addToolStripItemHandler(tsi)
        If TypeOf tsi Is ToolStripDropDownItem Then
            Dim dropDown_tsi As ToolStripDropDownItem = CType(tsi, ToolStripDropDownItem)
            For Each drop_Down_tsi As ToolStripItem In dropDown_tsi.DropDownItems
                addHandlerToolStripItem(drop_Down_tsi)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Hooks only top-level items and their direct drop-down items, so deeper submenus are left
    ''' out, unlike addHandlerToolStripItem. It does not check translationToolActive itself.
    ''' </summary>
    Public Sub addHandlersMenuStrip(ByVal ms As MenuStrip)
        Dim tsmi As ToolStripMenuItem
        For Each tsi As ToolStripItem In ms.Items
            addToolStripItemHandler(tsi)
            tsmi = TryCast(tsi, ToolStripMenuItem)
            If tsmi Is Nothing Then Continue For
            Dim item As ToolStripItem
            For Each item In tsmi.DropDownItems
                addToolStripItemHandler(item)
            Next item
        Next tsi
    End Sub
    ''' <summary>
    ''' MouseMove fires on every pointer movement; the lastObject test reduces that to one trackKey
    ''' call per newly hovered item. sender.Tag is read late-bound, so any item type with a Tag
    ''' works.
    ''' </summary>
    Private Sub MouseMoved(ByVal sender As Object, ByVal e As MouseEventArgs)
        If translationToolActive Then
            If Not sender Is lastObject Then
                lastObject = sender
                If Not sender.tag Is Nothing Then
                    Dim captionKey As String = getCaptionKey(sender)
                    If Not myFormTranslationTool Is Nothing Then
                        myFormTranslationTool.trackKey(captionKey)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' lastObject is updated even for a Form, so moving from a control onto the form and back onto
    ''' the same control tracks it again.
    ''' </summary>
    Private Sub MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        If translationToolActive Then
            If Not sender Is lastObject Then
                lastObject = sender
                If Not sender.tag Is Nothing Then
                    If Not TypeOf sender Is Form Then   ''form no longer handles mouseEnter/Leave
                        Dim captionKey As String = getCaptionKey(sender)

                        If Not captionKey Is Nothing Then
                            If Not myFormTranslationTool Is Nothing Then
                                myFormTranslationTool.trackKey(captionKey)
                            End If
                        End If

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears regardless of translationToolActive and leaves lastObject unchanged.
    ''' </summary>
    Private Sub MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If Not myFormTranslationTool Is Nothing Then
            myFormTranslationTool.trackClear()
        End If
    End Sub
    ''' <summary>
    ''' A key written in the object's own tag wins. Otherwise the key comes from the tooltip text
    ''' for TextBox, ComboBox and NumericUpDown, and from the text for every other type. Both paths
    ''' get the parent form's Tag as the form id, and an object without a form yields an empty key.
    ''' </summary>
    Private Function getCaptionKey(ByVal o As Object) As String
        Dim captionKey As String = ""
        Dim parentForm As Form = getParentForm(o)
        If parentForm Is Nothing Then Return captionKey

        captionKey = _build_key_from_k(o, parentForm.Tag)
        If Not captionKey = "" Then    'id defined in tag
            Return captionKey
        End If

        If Not parentForm Is Nothing Then
            Select Case True
                Case TypeOf o Is TextBox
                    captionKey = buildCaptionKey_toolTipText(o, parentForm.Tag)
                Case TypeOf o Is ComboBox
                    captionKey = buildCaptionKey_toolTipText(o, parentForm.Tag)
                Case TypeOf o Is NumericUpDown
                    captionKey = buildCaptionKey_toolTipText(o, parentForm.Tag)

                Case Else
                    captionKey = buildCaptionKey_text(o, parentForm.Tag)
            End Select
        End If

        Return captionKey
    End Function
    ''' <summary>
    ''' Finds the hosting form in one of three ways: controls through FindForm, menu items through
    ''' their owner chain or a context menu's SourceControl, and other tool strip items through
    ''' their current ToolStrip. Any case that cannot be resolved returns Nothing.
    ''' </summary>
    Private Function getParentForm(ByVal o As Object) As Form
        Dim f As Form = Nothing
        If TypeOf o Is Control Then
            f = CType(o, Control).FindForm
            Return f
        End If

        If TypeOf o Is ToolStripMenuItem Then
            Dim tsmi As ToolStripMenuItem = o
            Dim iparent As ToolStripItem = tsmi.OwnerItem
            ' Stops at the first owner that is not a menu item; if all owners are menu items, the
            ' walk ends at Nothing.
            Do While TypeOf iparent Is ToolStripMenuItem
                iparent = iparent.OwnerItem
            Loop

            If Not iparent Is Nothing Then
                Dim tsParent As ToolStrip = iparent.GetCurrentParent()
                If Not tsParent Is Nothing Then
                    f = tsParent.FindForm()
                Else
                    f = Nothing
                End If
                Return f
            Else
                Dim tsParent As ToolStrip = tsmi.GetCurrentParent()
                ' A menu item that is not in a context menu falls through to the ToolStripItem
                ' check below, which uses the same current parent.
                If TypeOf tsParent Is ContextMenuStrip Then
                    Dim ctr As Control = CType(tsParent, ContextMenuStrip).SourceControl
                    If Not ctr Is Nothing Then
                        f = ctr.FindForm()
                    Else
                        f = Nothing
                    End If
                    Return f
                End If
            End If
        End If

        If TypeOf o Is ToolStripItem Then
            Dim tsi As ToolStripItem = o
            Dim ts As ToolStrip = tsi.GetCurrentParent()
            If Not ts Is Nothing Then
                f = ts.FindForm()
            Else
                f = Nothing
            End If
            Return f
        End If

        If hasMethod(o, "Container") Then
            If TypeOf o.Container Is Control Then
                f = CType(o, Control).FindForm()
                Return f
            End If
        End If
        f = Nothing
        Return f
    End Function
    ''
    'Obtains keys defined directly in a control's tag
    Private Function _build_key_from_k(ByVal o As Object, ByVal formId As String) As String
        Dim captionKey As String = ""
        ' Without a form id no direct key is returned, so getCaptionKey falls back to the
        ' type-based builders.
        If formId = "" Then
            Return captionKey
        End If
        If o.Tag Is Nothing Then
            Return captionKey
        End If

        Dim tg As String = CStr(o.tag)
        ' A tag of at least two characters that begins with k or K gives the rest as the key, so
        ' "k12" gives "12"; a bare "k" gives no key.
        If (Not tg Is Nothing) AndAlso (tg.Length >= 2) AndAlso (tg.Substring(0, 1).ToLower = "k") Then
            captionKey = tg.Substring(1)
            Return captionKey
        End If
        Return captionKey
    End Function
End Module
