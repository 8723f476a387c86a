' Shows a popup navigation menu of eight image buttons and turns a click on one of them into a
' broadcast command carrying the matching MenuID. The constructor taking a MenuID stores the
' current entry, so the Load handler can focus that entry's button through getButtonFormMenuId. On
' click, getMenuIdFromButton maps the button back to its MenuID. The form closes itself on a
' button click, a click on the panel background, Escape, or loss of activation, so it acts like a
' transient dropdown.
Imports System.Windows.Forms
Imports System.Drawing

Public Class FormMenu
    ''' <summary>
    ''' Entry to highlight when the menu opens; it stays zero unless the MenuID constructor sets it.
    ''' </summary>
    Private m_mid As MenuID = 0

    Public Sub New()
        InitializeComponent()
        setMyTags()
    End Sub

    Friend Sub New(ByVal menId As MenuID)
        ' Chains to the parameterless constructor first, so the components and tags exist before
        ' the id is stored.
        Me.New()
        m_mid = menId
    End Sub

    Private Sub FormMenu_Load(sender As Object, e As EventArgs) Handles Me.Load
        setCaptions()
        With Me.ButtonGotoMemory
            .Image = image_memory_48
            ' All buttons share one click handler, which works out the chosen entry from the
            ' sender.
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoLinklist
            .Image = image_linklist_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoAlertlist
            .Image = image_alertlist_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoConnection
            .Image = image_connection_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoReaderSettings
            .Image = image_readerSettings_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoAppSettings
            .Image = image_programSettings_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoStartPage
            .Image = image_home_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        With Me.ButtonGotoTasks
            ' The tasks entry is hidden when the feature is off in the app settings, but it still
            ' gets its image, tag and click handler.
            .Visible = myAppSettings.FeatureTasksEnabled
            .Image = image_taskdata_48
            AddHandler .Click, AddressOf Me.Button_Click
        End With
        ' For example, opening with MID_GOTO_LINKLIST selects ButtonGotoLinklist. An id with no
        ' button yields Nothing, and no button is selected.
        Dim xbut = getButtonFormMenuId(m_mid)
        If xbut IsNot Nothing Then
            xbut.Select()
        End If
        setCaptions_form(Me, ToolTip1)
        If translationToolActive Then
            addTranslationMouseHandlers(Me)
        End If
    End Sub
    Private Sub setMyTags()
        ' Runs from the constructor before Load, so the form's tag is already set when
        ' registerCaptions passes it on.
        Me.Tag = FormID.FID_MENU
        Me.ButtonGotoMemory.Tag = 1
        Me.ButtonGotoLinklist.Tag = 2
        Me.ButtonGotoAlertlist.Tag = 3
        Me.ButtonGotoConnection.Tag = 4
        Me.ButtonGotoReaderSettings.Tag = 5
        Me.ButtonGotoAppSettings.Tag = 6
        Me.ButtonGotoStartPage.Tag = 7
        Me.ButtonGotoTasks.Tag = 8
    End Sub

    Private Sub FormMenu_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Closing on deactivation makes a click anywhere outside the menu dismiss it.
        Me.Close()
    End Sub
    Private Sub FormMenu_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub Button_Click(sender As Object, e As EventArgs)
        ' The menu closes before the command is broadcast, so receivers act with the popup already
        ' gone.
        Me.Close()
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.CMD_COMMAND, getMenuIdFromButton(sender))
    End Sub

    ' add a drop shadow to the form
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Win32 class style that asks the window manager to draw a shadow under the window.
            Const CS_DROPSHADOW As Integer = &H20000
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle += CS_DROPSHADOW
            Return cp
        End Get
    End Property
    Private Sub FlowLayoutPanel1_Click(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Compares by reference against each button field; sender arrives as Object and is converted
    ''' to Button at the call.
    ''' </summary>
    Private Function getMenuIdFromButton(bt As Button) As MenuID
        Select Case True
            Case bt Is Me.ButtonGotoAlertlist
                Return MenuID.MID_GOTO_ALERTLIST
            Case bt Is Me.ButtonGotoAppSettings
                Return MenuID.MID_GOTO_APPSETTINGS
            Case bt Is Me.ButtonGotoConnection
                Return MenuID.MID_GOTO_CONNECTION
            Case bt Is Me.ButtonGotoLinklist
                Return MenuID.MID_GOTO_LINKLIST
            Case bt Is Me.ButtonGotoMemory
                Return MenuID.MID_GOTO_MEMORY
            Case bt Is Me.ButtonGotoReaderSettings
                Return MenuID.MID_GOTO_READERSETTINGS
            Case bt Is Me.ButtonGotoStartPage
                Return MenuID.MID_GOTO_STARTPAGE
            Case bt Is Me.ButtonGotoTasks
                Return MenuID.MID_GOTO_TASKS
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Inverse of getMenuIdFromButton for the eight menu entries; any other id falls through and
    ''' returns Nothing.
    ''' </summary>
    Private Function getButtonFormMenuId(m As MenuID) As Button
        Select Case m
            Case MenuID.MID_GOTO_ALERTLIST
                Return Me.ButtonGotoAlertlist
            Case MenuID.MID_GOTO_APPSETTINGS
                Return Me.ButtonGotoAppSettings
            Case MenuID.MID_GOTO_CONNECTION
                Return Me.ButtonGotoConnection
            Case MenuID.MID_GOTO_LINKLIST
                Return Me.ButtonGotoLinklist
            Case MenuID.MID_GOTO_MEMORY
                Return Me.ButtonGotoMemory
            Case MenuID.MID_GOTO_READERSETTINGS
                Return Me.ButtonGotoReaderSettings
            Case MenuID.MID_GOTO_STARTPAGE
                Return Me.ButtonGotoStartPage
            Case MenuID.MID_GOTO_TASKS
                Return Me.ButtonGotoTasks
            Case Else
        End Select
        Return Nothing
    End Function

    Public Sub registerCaptions()
        setCaptions_form(Me, ToolTip1)
        registerCaptions_form(Me, ToolTip1, Tag)
    End Sub
    Public Overloads Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        ' Tooltips show even while the form is inactive, but only while the translation tool is
        ' on.
        ToolTip1.ShowAlways = translationToolActive
    End Sub
End Class
