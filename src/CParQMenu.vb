''' <summary>
''' Holds one quick-menu slot setting: a slot index, a menu id and an optional caption. It fills
''' them from a bracketed, pipe-separated reader reply or from an "id,caption" settings-file value,
''' and writes them back in either form. Reading asks the reader with XGQMENU for this slot's index.
''' Writing sends XSQMENU only when the id is positive, and slot 0 first sends XEQMENU, the command
''' CQuickMenuConfig uses to clear the reader's quick menu config, so slot 0 has to be sent before
''' the other slots. An id of 0 marks an empty slot that is not sent.
''' </summary>
Public Class CParQMenu
    Inherits CParameter

    Dim m_value As String

    Sub New(ByVal key As String, ByVal idx As Integer)
        Me.Key = key
        Me.Index = idx
    End Sub

    Public Overrides Sub setValueFromReaderString(stringFromReader As String)
        MyBase.setValueFromReaderString(stringFromReader)
        ' Only the leading and trailing brackets are trimmed, and field 0 is ignored; for example
        ' "[x|3|Feed]" splits into {"x","3","Feed"}, giving id 3 and caption "Feed".
        Dim submenuData As String() = Split(stringFromReader.Trim(New Char() {"["c, "]"c}), "|")
        ' Resetting first means a reply with no numeric id in field 1 leaves the slot empty
        ' instead of keeping the previous id.
        Me.MenuId = 0
        Me.MenuCaption = ""
        If submenuData.Length > 1 Then
            If IsNumeric(submenuData(1)) Then
                m_menuId = Val(submenuData(1))
                If submenuData.Length > 2 Then
                    m_menuCaption = submenuData(2)
                End If
            End If
        End If
    End Sub

    Public Overrides Sub setValueFromFileString(stringFromFile As String)
        MyBase.setValueFromFileString(stringFromFile)
        ' The file form is "id,caption". Everything after the first comma becomes the
        ' caption.
        Dim data As String() = Split(stringFromFile.Trim(New Char() {"["c, "]"c}), ",", 2)
        Me.MenuId = 0
        Me.MenuCaption = ""
        ' An empty or non-numeric first field leaves id 0 and an empty caption; for example
        ' "7,Weigh, all" gives id 7 and caption "Weigh, all".
        If (data.Length > 0) AndAlso (Not String.IsNullOrEmpty(data(0))) AndAlso IsNumeric(data(0)) Then
            m_menuId = Val(data(0))
            If data.Length > 1 Then
                m_menuCaption = data(1)
            End If
        End If
    End Sub

    Private m_index As Integer
    Public Property Index As Integer
        Get
            Return m_index
        End Get
        Set(ByVal value As Integer)
            m_index = value
        End Set
    End Property

    Private m_menuId As Integer
    Public Property MenuId As Integer
        Get
            Return m_menuId
        End Get
        Set(ByVal value As Integer)
            m_menuId = value
        End Set
    End Property

    Private m_menuCaption As String
    Public Property MenuCaption As String
        Get
            Return m_menuCaption
        End Get
        Set(ByVal value As String)
            m_menuCaption = value
        End Set
    End Property

    Protected Overrides Function _sendGetValueCommandToReader() As Integer
        Return sendCommand("XGQMENU", Index)
    End Function

    Protected Overrides Function _sendSetValueCommandToReader() As Integer
        ' Sending slot 0 after other slots would clear them again, which is why the clear is tied
        ' to index 0.
        If Me.Index = 0 Then
            sendCommand("XEQMENU")
        End If
        If Me.MenuId > 0 Then
            Return sendCommand("XSQMENU", Me.Index, Me.MenuId, Me.MenuCaption)
        End If
        ' An empty slot sends no XSQMENU and returns 1 without waiting on the reader.
        Return 1
    End Function

    Public Overrides Function ToStringInFile() As String
        Dim mv As String = ""
        If MenuId > 0 Then
            mv = MenuId.ToString & "," & MenuCaption
        End If
        ' An empty slot is written as "Key=" with nothing after it, which setValueFromFileString
        ' reads back as id 0.
        Return Key & "=" & mv
    End Function

    Public Overrides Sub updateFromControl()
        Dim c As ucComboText = CType(Me.Control, ucComboText)
        If c Is Nothing Then
            Return
        End If
        Me.MenuId = 0
        Me.MenuCaption = ""
        With c.ComboBox1
            ' Selection index 0 counts as no menu, so the slot stays at id 0.
            If .SelectedIndex > 0 Then
                Me.MenuId = .SelectedValue
                If c.Text.Length > 0 Then
                    Me.MenuCaption = c.Text
                End If
                ' Value is only updated when a menu is chosen; clearing the selection resets
                ' MenuId but leaves Value as it was.
                Value = MenuId
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same steps as the parameterless overload, but on the control passed in rather than
    ''' Me.Control; a control that is not a ucComboText is ignored.
    ''' </summary>
    Public Overrides Sub updateFromControl(c As Control)
        If (c Is Nothing) OrElse (TryCast(c, ucComboText) Is Nothing) Then
            Return
        End If
        Dim t As ucComboText = c
        Me.MenuId = 0
        Me.MenuCaption = ""
        With t.ComboBox1
            If .SelectedIndex > 0 Then
                Me.MenuId = .SelectedValue
                If t.Text.Length > 0 Then
                    Me.MenuCaption = t.Text
                End If
                Value = MenuId
            End If
        End With
    End Sub

    ''' <summary>
    ''' Empty slots (id 0) are never sent on their own; slot 0's clear only happens through
    ''' _sendSetValueCommandToReader.
    ''' </summary>
    Public Overrides Function isOkToSendToReader() As Boolean
        Return MenuId > 0
    End Function
End Class
