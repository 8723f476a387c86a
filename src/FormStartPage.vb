''' <summary>
''' A start page form that receives commands from a shared broadcaster and sends the user's choices
''' back through the same broadcaster. The constructor stores an id. Incoming messages are filtered
''' against that id and can bring the form to the front or lock and unlock Panel1. Load sets the
''' captions, images and click handlers on the navigation buttons. Each button click is mapped to a
''' MenuID and sent out as CMD_COMMAND. The start panel is sized to its last visible button and then
''' centered, both on every layout pass and whenever updateStartButtons runs.
''' </summary>
Public Class FormStartPage

    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    Private m_id As Integer
    Private WithEvents buttonPanel As CButtonPanel

    Public Sub New(ByVal id As Integer)
        InitializeComponent()
        ' m_id must be assigned before any broadcast arrives, because the handler filters incoming
        ' messages against it.
        m_id = id
        setMyTags()
    End Sub

    ''' <summary>
    ''' A parameter of 0 addresses every form, so this returns True both for 0 and for this form's
    ''' own id.
    ''' </summary>
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        Return (iParameter = m_id Or iParameter = 0)
    End Function

    Private Sub broadcaster_BroadcastReceived(messageId As CBroadCaster.BroadcastMessageId, iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                ' Activation does not use isMsgForMe, so a parameter of 0 never activates this
                ' form; only its exact id does.
                If (iParameter = m_id) Then
                    Activate()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If (isMsgForMe(iParameter)) Then
                    Panel1.Enabled = False
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If (isMsgForMe(iParameter)) Then
                    Panel1.Enabled = True
                End If
            Case Else
        End Select
    End Sub


    Private Sub loadMyPicture()
        ' The built-in picture is set first, so it stays visible if pic.gif is missing or until
        ' the asynchronous load finishes.
        PictureBox1.Image = My.Forms.FormResources.LabelPictureSheep.Image
        Dim fnPicCat = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "pic.gif")
        If (IO.File.Exists(fnPicCat)) Then
            PictureBox1.LoadAsync(fnPicCat)
        End If
        ' Without AllowDrop, the DragEnter and DragDrop handlers below are never raised for the
        ' picture box.
        PictureBox1.AllowDrop = True
    End Sub


    Private Sub FormStartPage_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, 8)
    End Sub

    Private Sub FormStartPage_Layout(sender As Object, e As LayoutEventArgs) Handles Me.Layout
        Center(PanelStart)
    End Sub

    Private Sub showAppTitle()
        Dim l = Label1
        l.Text = CStr(CApp.getAppName_wide())
        ' This right-aligns the label inside Panel1. For example, a panel width of 800 and a label
        ' width of 200 put the label's left edge at 600.
        l.Left = Panel1.Width - Label1.Width
    End Sub

    Private Sub FormStartPage_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Captions and the title are set before the buttons are configured, so the text is ready
        ' when the buttons appear.
        showAppTitle()
        setCaptions()

        ' buttonPanel wraps PanelStart and is given the large image list and the control
        ' background colour.
        buttonPanel = New CButtonPanel(PanelStart)
        buttonPanel.Imagelist = myImageList128
        buttonPanel.BackColor = SystemColors.Control

        With (ButtonGotoAlertlist)
            .Image = image_alertlist_128
            ' All navigation buttons share Button_Click, which tells them apart by object
            ' identity, not by Tag.
            AddHandler .Click, AddressOf Button_Click
        End With
        With (Me.ButtonGotoAppSettings)
            .Image = image_programSettings_128
            AddHandler .Click, AddressOf Button_Click
        End With
        With (Me.ButtonGotoConnection)
            .Image = image_connection_128
            AddHandler .Click, AddressOf Button_Click
        End With
        With (Me.ButtonGotoLinklist)
            .Image = image_linklist_128
            AddHandler .Click, AddressOf Button_Click
        End With
        With (Me.ButtonGotoMemory)
            .Image = image_memory_128
            AddHandler .Click, AddressOf Button_Click
        End With
        With (Me.ButtonGotoReaderSettings)
            .Image = image_readerSettings_128
            AddHandler .Click, AddressOf Button_Click
        End With
        With (Me.ButtonGotoTasks)
            ' Visibility is set here and read again in updateStartButtons, which uses it to size
            ' the panel.
            .Visible = myAppSettings.FeatureTasksEnabled
            .Image = image_tasks_128
            AddHandler .Click, AddressOf Button_Click
        End With
        loadMyPicture()
        ' This runs after the task button's visibility is known, so the panel gets its final width
        ' before the form first shows.
        updateStartButtons()

        Dim betaTest As Boolean = myAppSettings.myTestFunctionsEnabled
        Me.Button_awr250.Visible = betaTest
        Me.Button_awr300.Visible = betaTest
        Me.Button_apr600.Visible = betaTest
        Me.Button_apr250.Visible = betaTest
    End Sub

    ''' <summary>
    ''' This is public so the task button and panel width can be refreshed after FeatureTasksEnabled
    ''' changes.
    ''' </summary>
    Public Sub updateStartButtons()
        ButtonGotoTasks.Visible = myAppSettings.FeatureTasksEnabled
        ' The panel width ends at the right edge of the last visible button. For example, if the
        ' task button has Left 500 and Width 128, the panel becomes 628 wide before it is
        ' centered.
        If (ButtonGotoTasks.Visible) Then
            PanelStart.Width = (ButtonGotoTasks.Left + ButtonGotoTasks.Width)
        Else
            PanelStart.Width = (ButtonGotoAlertlist.Left + ButtonGotoAlertlist.Width)
        End If
        Center(PanelStart)
    End Sub


    Private Sub setMyTags()
        Me.Tag = FormID.FID_STARTPAGE
        ButtonGotoMemory.Tag = 1
        ButtonGotoLinklist.Tag = 2
        ButtonGotoAlertlist.Tag = 3
        ButtonGotoConnection.Tag = 4
        ButtonGotoReaderSettings.Tag = 5
        ButtonGotoAppSettings.Tag = 6
        ButtonExit.Tag = 7
        ButtonGotoTasks.Tag = 8
    End Sub

    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        CPath.OpenPathInExplorer(CPath.getSelverixDataPath())
    End Sub

    Private Sub PictureBox1_DragDrop(sender As Object, e As DragEventArgs) Handles PictureBox1.DragDrop
        Dim files As String()
        files = CType(e.Data.GetData(DataFormats.FileDrop), String())
        ' Only the first dropped file is loaded. It replaces the current picture asynchronously.
        PictureBox1.LoadAsync(files(0))
    End Sub

    Private Sub PictureBox1_DragEnter(sender As Object, e As DragEventArgs) Handles PictureBox1.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Setting the Copy effect is what allows a file drop; any other data keeps the default
            ' effect and is refused.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub ButtonExit_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExit.Click
        exit_app()
    End Sub

    Private Sub Button_Click(sender As Object, e As EventArgs)
        ' The button is turned into a MenuID and sent as the parameter of a CMD_COMMAND broadcast,
        ' so this form does not open any page itself.
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.CMD_COMMAND, CInt(getMenuIdFromButton(CType(sender, Button))))
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Else
                ' No keys are handled here; every key is passed straight to the base class.
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function


    Private Function getMenuIdFromButton(bt As Button) As MenuID
        Dim iId As MenuID

        ' Select Case True picks the first branch whose button is the sender. A button that
        ' matches no branch, such as ButtonExit, leaves iId at MenuID's default value.
        Select Case True
            Case bt Is Me.ButtonGotoAlertlist
                iId = MenuID.MID_GOTO_ALERTLIST
            Case bt Is Me.ButtonGotoAppSettings
                iId = MenuID.MID_GOTO_APPSETTINGS
            Case bt Is Me.ButtonGotoConnection
                iId = MenuID.MID_GOTO_CONNECTION
            Case bt Is Me.ButtonGotoLinklist
                iId = MenuID.MID_GOTO_LINKLIST
            Case bt Is Me.ButtonGotoMemory
                iId = MenuID.MID_GOTO_MEMORY
            Case bt Is Me.ButtonGotoReaderSettings
                iId = MenuID.MID_GOTO_READERSETTINGS
            Case bt Is Me.ButtonGotoTasks
                iId = MenuID.MID_GOTO_TASKS
        End Select
        Return iId
    End Function

    Public Sub registerCaptions()
        ' The form's Tag, set to FID_STARTPAGE in setMyTags, is passed as its registration key, so
        ' setMyTags must have run first.
        registerCaptions_form(Me, ToolTip1, CStr(Me.Tag))
    End Sub

    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        ' While the translation tool is active, tooltips show even when the form is not focused.
        ToolTip1.ShowAlways = translationToolActive
    End Sub

    Private Sub restartMe()
        Dim myResult As MsgBoxResult
        myResult = MsgBox("Restart application in translation mode?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
        If (myResult = MsgBoxResult.Yes) Then
            Application.DoEvents()
            System.Threading.Thread.Sleep(1000)
            Application.Restart()
            Application.Exit()
        End If
    End Sub

    Private Sub Label1_DoubleClick(sender As Object, e As EventArgs) Handles Label1.DoubleClick
        CPath.OpenPathInExplorer(CPath.getSelverixDataPath())
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_awr250.Click
        remote_control_open_single(ReaderVersion.ReaderModelConstants.AWR250)
    End Sub

    Private Sub Button_awr300_Click(sender As Object, e As EventArgs) Handles Button_awr300.Click
        remote_control_open_single(ReaderVersion.ReaderModelConstants.AWR300)
    End Sub

    Private Sub Button_apr600_Click(sender As Object, e As EventArgs) Handles Button_apr600.Click
        remote_control_open_single(ReaderVersion.ReaderModelConstants.APR600)
    End Sub

    Private Sub Button_apr250_Click(sender As Object, e As EventArgs) Handles Button_apr250.Click
        ' Unlike the other three test buttons, this one calls remote_control_open rather than
        ' remote_control_open_single.
        remote_control_open(ReaderVersion.ReaderModelConstants.APR250)
    End Sub
End Class
