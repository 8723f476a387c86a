' Models one reader setting, addressed by a group number and a parameter number. It carries a text
' value, a default, a caption, visibility flags and an optional bound UI control.
' requestParameterFromReader sends XGPARV with both numbers and keeps the first answer field,
' while sendParameterToReader sends XSPARV with the current value. Both report progress on the
' status bar, and subclasses change the commands by overriding the two protected send functions.
' The value moves between parameter and control through updateControl and updateFromControl.
' Choices for list-style parameters come from a delegate or from caption keys, rebuilt whenever
' StringIds is set.
Imports Selverix.modGlobal
Imports Selverix.modStrings
Imports Selverix.modTodo

Public Class CParameter

    Public Delegate Function update_listItems_function() As ListItem()
    ''' <summary>
    ''' When this delegate is set, update_listItems calls it and ignores StringIds.
    ''' </summary>
    Public func_update_listItems As update_listItems_function


    Private m_isText As Boolean
    Public Property IsText As Boolean
        Get
            Return m_isText
        End Get
        Set(ByVal value As Boolean)
            m_isText = value
        End Set
    End Property

    Private m_isNumeric As Boolean
    Public Property IsNum As Boolean
        Get
            Return m_isNumeric
        End Get
        Set(ByVal value As Boolean)
            m_isNumeric = value
        End Set
    End Property

    Private m_isHex As Boolean
    Public Property IsHex As Boolean
        Get
            Return m_isHex
        End Get
        Set(ByVal value As Boolean)
            m_isHex = value
        End Set
    End Property


    ''' <summary>
    ''' Protected so subclasses can fill the list directly.
    ''' </summary>
    Protected m_listItems As ListItem()
    Public Property ListItems As ListItem()
        Get
            Return m_listItems
        End Get
        Set(ByVal value As ListItem())
            m_listItems = value
        End Set
    End Property

    Protected m_stringIds As CIntKey()
    Public Property StringIds As CIntKey()
        Get
            Return m_stringIds
        End Get
        Set(ByVal value As CIntKey())
            ' The ids are stored before the rebuild, because update_listItems reads m_stringIds.
            m_stringIds = value
            update_listItems()
        End Set
    End Property

    Public Enum ParTypes
        PT_QMENU = 1
    End Enum

    Private m_groupNumber As Integer
    Public Property GN() As Integer
        Get
            Return m_groupNumber
        End Get
        Set(ByVal value As Integer)
            m_groupNumber = value
        End Set
    End Property

    Private m_parameterNumber As Integer
    Public Property PN() As Integer
        Get
            Return m_parameterNumber
        End Get
        Set(ByVal value As Integer)
            m_parameterNumber = value
        End Set
    End Property


    Private m_key As String
    Public Property Key() As String
        Get
            Return m_key
        End Get
        Set(ByVal value As String)
            m_key = value
        End Set
    End Property

    Private m_captionId As SID
    ''' <summary>
    ''' Unique ID for caption of this parameter.
    ''' Used to translate parameter in several languages.
    ''' </summary>
    Friend Property captionID As SID
        Get
            Return m_captionId
        End Get
        Set(ByVal value As SID)
            m_captionId = value
        End Set
    End Property


    Private m_captionKey As String
    ''' <summary>
    ''' Key to find caption string in resource file. Will be used as unique ID for translation.
    ''' </summary>
    Public Property captionKey As String
        Get
            Return m_captionKey
        End Get
        Set(ByVal value As String)
            m_captionKey = value
        End Set
    End Property

    ''' <summary>
    ''' Looks the text up by captionKey. captionID plays no part here.
    ''' </summary>
    Public Function Caption() As String
        Return getCaption(m_captionKey)
    End Function


    Private m_showInSettings As Boolean = True
    Public Property ShowInSettings() As Boolean
        Get
            Return m_showInSettings
        End Get
        Set(ByVal show As Boolean)
            m_showInSettings = show
        End Set
    End Property

    Private m_showInSettingsDefault As Boolean = True
    Public Property ShowInSettingsDefault() As Boolean
        Get
            Return m_showInSettingsDefault
        End Get
        Set(ByVal value As Boolean)
            m_showInSettingsDefault = value
        End Set
    End Property

    Private m_available As Boolean = True
    Public Property Available() As Boolean
        Get
            ' Reports unavailable if the parameter is hidden, or if its category is hidden in the
            ' reader settings. Only then does it return the stored flag, so setting True cannot
            ' override either check.
            If Not ShowInSettings Then
                Return False
            End If
            If (Not myReaderSettings.get_categoryShowInSettings_FromId(Category)) Then
                Return False
            End If
            Return m_available
        End Get
        Set(ByVal value As Boolean)
            m_available = value
        End Set
    End Property

    Private m_changed As Boolean
    Public Property Changed() As Boolean
        Get
            Return m_changed
        End Get
        Set(ByVal value As Boolean)
            m_changed = value
        End Set
    End Property

    Private m_category As Integer
    Public Property Category() As Integer
        Get
            Return m_category
        End Get
        Set(ByVal value As Integer)
            m_category = value
        End Set
    End Property

    Private m_Value As String = ""
    Public Property Value() As String
        Get
            Return m_Value
        End Get
        Set(ByVal value As String)
            m_Value = value
        End Set
    End Property

    Private m_defaultValue As String
    Public Property DefaultValue() As String
        Get
            Return m_defaultValue
        End Get
        Set(ByVal value As String)
            m_defaultValue = value
        End Set
    End Property

    Private m_control As Control
    Public Property Control() As Control
        Get
            Return m_control
        End Get
        Set(ByVal value As Control)
            m_control = value
        End Set
    End Property

#Region "Constructors"
    Public Sub Clear()
        ' Sets the field directly and then pushes the empty value to the control, after which
        ' isOkToSendToReader returns False.
        Me.m_Value = ""
        Me.updateControl()
    End Sub

    ''' <summary>
    ''' Hook for subclasses that need to convert the reader's text. The base stores it unchanged.
    ''' </summary>
    Public Overridable Sub setValueFromReaderString(stringFromReader As String)
        Me.Value = stringFromReader
    End Sub

    ''' <summary>
    ''' Same hook for values read from a file.
    ''' </summary>
    Public Overridable Sub setValueFromFileString(stringFromFile As String)
        Me.Value = stringFromFile
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String)
        Me.GN = newGN
        Me.PN = newPN
        Me.Key = newKey
    End Sub

    Friend Sub New(ByVal newGN As Integer, ByVal newPN As Integer, ByVal newKey As String, ByVal newCaptionKey As String)
        Me.GN = newGN
        Me.PN = newPN
        Me.Key = newKey
        Me.captionKey = newCaptionKey
    End Sub
#End Region


#Region "Functions for transfer to/from reader"
    Protected Overridable Function _sendGetValueCommandToReader() As Integer
        Return sendCommand("XGPARV", GN, PN)
    End Function

    '''<summary>
    ''' Request parameter value from reader.
    ''' </summary>
    Public Function requestParameterFromReader() As Boolean
        Dim result As Integer
        myStatusBar.setText_Status(_SID(SID.STATUSBAR_get_setting_p1).Replace("%1", Key))
        result = _sendGetValueCommandToReader()
        ' Only a full OK answer replaces the value. An empty answer still counts as success below
        ' but keeps the old value.
        If result = enumCommandResult.OK Then
            Me.setValueFromReaderString(myRxMachine.Item(1))
        End If

        ' Relies on the order of enumCommandResult: every result at or above OK_emptyAnswer counts
        ' as success.
        Dim success As Boolean = result >= enumCommandResult.OK_emptyAnswer
        Dim msg As String
        If success Then
            msg = _SID(SID.STATUSBAR_get_setting_ok_p1).Replace("%1", Key)
        Else
            msg = _SID(SID.STATUSBAR_get_setting_failed_p1).Replace("%1", Key)
        End If
        myStatusBar.setText_Status(msg)
        ' An error answer from the reader marks the parameter unavailable, which also hides it
        ' through the Available getter.
        If result = enumCommandResult.result_ErrorReceived Then
            Available = False
        End If
        Return success
    End Function


    Protected Overridable Function _sendSetValueCommandToReader() As Integer
        Return sendCommand("XSPARV", GN, PN, Value)
    End Function

    Public Function sendParameterToReader() As Boolean
        Dim result As Integer
        myStatusBar.setText_Status(_SID(SID.STATUSBAR_set_setting_p1).Replace("%1", Key))
        result = _sendSetValueCommandToReader()

        ' Success here is any positive result, a different test from the one used when requesting.
        Dim success As Boolean = result > 0
        Dim msg As String
        If success Then
            msg = String.Format(_SID(SID.STATUSBAR_set_setting_ok_p1).Replace("%1", Key))
        Else
            msg = String.Format(_SID(SID.STATUSBAR_set_setting_failed_p1).Replace("%1", Key))
        End If
        myStatusBar.setText_Status(msg)
        Return success
    End Function

    ''' <summary>
    ''' Generate string of key & value pairs for storage in file.
    ''' </summary>
    Public Overridable Function ToStringInFile() As String
        ' Produces a line such as "SPEED=3" for key SPEED with value 3.
        Return Key & "=" & Value
    End Function
#End Region

#Region "Updating"
    Public Overridable Sub updateControl()
        If Control Is Nothing Then
            Return
        End If
        ' The bound control must implement IParameterControl, or the cast throws
        ' InvalidCastException.
        CType(Control, IParameterControl).updateFromParameter()
    End Sub

    Public Overridable Sub updateFromControl()
        If Me.Control IsNot Nothing Then
            ' The bound control must be a ucParComboBox2, or the cast throws.
            Me.Value = CType(Me.Control, ucParComboBox2).getValue()
        End If
    End Sub

    Public Overridable Sub updateFromControl(c As Control)
        If c IsNot Nothing Then
            Me.Value = CType(c, ucParComboBox2).getValue()
        End If
    End Sub
#End Region


#Region "Checking"
    ''' <summary>
    ''' Only a non-empty value is sent, so a cleared parameter is held back.
    ''' </summary>
    Public Overridable Function isOkToSendToReader() As Boolean
        Return Me.m_Value <> ""
    End Function
#End Region


#Region "Static functions for parameters that do not reside in Reader's RAM"
    ''' <summary>
    ''' Request parameter value from reader.
    ''' </summary>
    Public Shared Function requestParameterFromReader(ByRef textBuffer As String, requestCommand As String, parameterName As String, Optional ByVal acceptEmpytAnswer As Boolean = False) As Boolean
        Dim result As Integer
        myStatusBar.setText_Status(_SID(SID.STATUSBAR_get_setting_p1).Replace("%1", parameterName))
        result = sendCommand(requestCommand)
        If result = enumCommandResult.OK Then
            textBuffer = myRxMachine.Item(1)
        End If
        If acceptEmpytAnswer AndAlso result = enumCommandResult.OK_emptyAnswer Then
            textBuffer = ""
        End If

        Dim success As Boolean = result >= enumCommandResult.OK_emptyAnswer
        Dim msg As String
        If success Then
            msg = _SID(SID.STATUSBAR_get_setting_ok_p1).Replace("%1", parameterName)
        Else
            msg = _SID(SID.STATUSBAR_get_setting_failed_p1).Replace("%1", parameterName)
        End If
        myStatusBar.setText_Status(msg)
        Return success
    End Function
#End Region

#Region "Get list of selectable items"
    ''' <summary>
    ''' The delegate takes priority. Otherwise each id becomes an item pairing its looked-up caption
    ''' with its integer. With neither source, the current list is returned unchanged, which may be
    ''' Nothing.
    ''' </summary>
    Public Function update_listItems() As ListItem()
        If func_update_listItems IsNot Nothing Then
            m_listItems = func_update_listItems()
        ElseIf m_stringIds IsNot Nothing Then
            Dim items As New List(Of ListItem)
            For Each cpn As CIntKey In m_stringIds
                items.Add(New ListItem(getCaption(cpn.Key), cpn.Int))
            Next
            m_listItems = items.ToArray
        End If
        Return m_listItems
    End Function

    ''' <summary>
    ''' Builds the same kind of list, but resolves text through _SID with the key cast to SID
    ''' instead of through getCaption.
    ''' </summary>
    Private Function get_listItemsFromStringIds()
        Dim itemsAL As New List(Of ListItem)
        For Each id As CIntKey In m_stringIds
            itemsAL.Add(New ListItem(_SID(CType(id.Key, SID)), id.Int))
        Next
        Return itemsAL.ToArray
    End Function
#End Region

    ''' <summary>
    ''' List and combo controls that display these objects show the key.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Key
    End Function
End Class
