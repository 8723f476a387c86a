''' <summary>
''' Hosts the application settings page: a set of group boxes, each with a button that opens a
''' language picker, an options dialog or a reader configuration dialog. The form is tied to a
''' shared broadcaster. It announces its own activation, reacts to commands addressed to its id or
''' to everyone (parameter 0), and on deactivation broadcasts a change message for each setting that
''' differs from the snapshot taken at activation. The constructor must receive the id before any
''' broadcast is handled, because every incoming command is filtered against it.
''' </summary>
Public Class FormAppSettings
    ''' <summary>
    ''' Bound with WithEvents to the shared broadcaster, so broadcaster_BroadcastReceived gets every
    ''' message sent through it, including this form's own broadcasts.
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Identifies this form instance in outgoing broadcasts and is matched against the parameter of
    ''' incoming commands.
    ''' </summary>
    Private m_id As Integer

    ''' <summary>
    ''' Snapshot taken in Form_Activated and compared in FormAppSettings_Deactivate to decide
    ''' whether MSG_TAGDISPLAYFORMAT_CHANGED is sent.
    ''' </summary>
    Private oldEidDisplayFormat As Integer
    Private oldAutoSizeListViewColumns As Integer
    Private bUpdating As Boolean

    '============================================================================
    ' AppSettings Class (Form)
    '----------------------------------------------------------------------------
    ' dedicated forms
    '----------------------------------------------------------------------------
    Public Sub New(ByVal id As Integer)
        ' This call is required by the designer.
        InitializeComponent()
        m_id = id
        ' Tags are assigned here in the constructor, so they already exist when Load calls
        ' setCaptions and when registerCaptions reads Me.Tag.
        setMyTags()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub FormAppSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setCaptions()
        '------------------------------------------------------------------------
        ' ToolstripControl
        '------------------------------------------------------------------------
        Me.ToolStripAppSettings.ImageList = myImageList48
        initLayout_ToolStrip(Me.ToolStripAppSettings)

        With Labeltitle
            .DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            .TextImageRelation = Windows.Forms.TextImageRelation.TextBeforeImage
            .Image = image_programSettings_48
        End With
        Me.PictureBoxLanguage.Image = image_iconLanguageSelect_48
        Me.PictureBoxDisplayOptions.Image = image_iconMonitor_48
        Me.PictureBoxExportOptions.Image = image_menuItemExportExcel_48
        Me.PictureBoxReaderSettingsOptions.Image = image_readerSettings_48
        Me.PictureBoxProgramUpdateOptions.Image = image_programupdateinterval_48

        ' Visibility of the update group depends on a feature flag and is fixed at load; the
        ' reader settings group is decided later, in the Shown handler.
        GroupBoxProgramUpdateOptions.Visible = myAppSettings.hasFeatureCheckForProgramUpdate
    End Sub
    Private Sub setMyTags()
        Me.Tag = FormID.FID_APPSETTINGS
        Me.Labeltitle.Tag = 1

        Me.GroupBoxLanguageSelect.Tag = 10
        Me.ButtonLanguageSelect.Tag = 11

        Me.GroupBoxDataDisplayOptions.Tag = 20
        Me.ButtonDataDisplayOptions.Tag = 21

        Me.GroupBoxDataExportOptions.Tag = 30
        Me.ButtonDataExportOptions.Tag = 31

        Me.GroupBoxReaderSettingsOptions.Tag = 40
        Me.ButtonReaderSettingsOptions.Tag = 41

        Me.GroupBoxProgramUpdateOptions.Tag = 50
        Me.ButtonProgramUpdateOptions.Tag = 51
    End Sub
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Besides announcing activation, this resets both snapshots to the current values. Only
        ' changes made between this activation and the next deactivation are reported.
        broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_FORM_ACTIVATED, m_id)

        oldEidDisplayFormat = myAppSettings.EidDisplayFormat
        oldAutoSizeListViewColumns = mySettings.AutoSizeListViewColumns
    End Sub
    Private Sub FormAppSettings_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Each setting is compared on its own. For example, a snapshot of 0 and a current value of
        ' 1 sends the display-format message, while an unchanged column setting sends nothing.
        If (oldEidDisplayFormat <> myAppSettings.EidDisplayFormat) Then
            broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_TAGDISPLAYFORMAT_CHANGED, m_id)
        End If

        If (oldAutoSizeListViewColumns <> mySettings.AutoSizeListViewColumns) Then
            broadcaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_AUTOSIZELISTVIEWCOLUMNS_CHANGED, m_id)
        End If
    End Sub
    Private Function isMsgForMe(ByVal iParameter As Integer) As Boolean
        ' A parameter of 0 addresses every form. Any other value must equal this form's id; for
        ' example, with m_id = 7, parameters 0 and 7 match and 3 does not.
        Return (iParameter = m_id Or iParameter = 0)
    End Function
    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.CMD_ACTIVATE
                ' Activation does not accept the broadcast value 0, so only a command naming this
                ' exact id brings the form to the front.
                If (iParameter = m_id) Then
                    Me.Activate()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                If isMsgForMe(iParameter) Then
                    updateGUI()
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
                If (isMsgForMe(iParameter)) Then
                    ' Disabling Panel1 disables every control inside it in one step, while the
                    ' form itself stays responsive.
                    Panel1.Enabled = False
                End If
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
                If (isMsgForMe(iParameter)) Then
                    Panel1.Enabled = True
                End If

        End Select
    End Sub

    ' ============================================================================
    ' Toolstrip of title row and left column
    ' ----------------------------------------------------------------------------
    Private Sub LabelTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labeltitle.Click
        ' The menu is shown with this form's id, so its actions can be addressed to this instance.
        CXMenu.ShowAtMousePos(m_id, Me)
    End Sub
    Private Sub LabelTitle_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labeltitle.MouseEnter
        ' A ToolStripLabel has no cursor of its own, so the cursor is changed on the owning
        ' ToolStrip and restored in MouseLeave.
        DirectCast(sender, ToolStripLabel).Owner.Cursor = Cursors.Hand
    End Sub
    Private Sub LabelTitle_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Labeltitle.MouseLeave
        DirectCast(sender, ToolStripLabel).Owner.Cursor = Cursors.Default
    End Sub

    ' --------------------------------------------------------------------------
    ' walk through the table translation and set all required texts
    ' --------------------------------------------------------------------------
    Public Sub registerCaptions()
        ' The form's tag, set in setMyTags, is passed as text to identify this form in the caption
        ' table.
        registerCaptions_form(Me, Me.ToolTip1, CStr(Me.Tag))
    End Sub
    Public Sub setCaptions()
        setCaptions_form(Me, Me.ToolTip1)
        ' Tooltips are forced to show even when the form is inactive only while the translation
        ' tool is active.
        Me.ToolTip1.ShowAlways = translationToolActive
    End Sub
    Private Sub configReaderSettings()
        Dim form As New FormReaderSettingsConfig
        ' A form shown with ShowDialog is not disposed when it closes, so its DialogResult can
        ' still be read here and Dispose is called explicitly afterwards.
        form.ShowDialog(Me)
        If (form.DialogResult = DialogResult.OK) Then
            ' Saving and broadcasting happen only after OK; Cancel leaves the stored reader
            ' settings and other listeners untouched.
            myReaderSettings.save_showInSettings()
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_READERSETTINGS_CONFIG_CHANGED)
        End If
        form.Dispose()
    End Sub

    Private Sub FormAppSettings_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Evaluated each time the form is shown, so the group's visibility follows the current
        ' reader setting rather than the value at construction.
        GroupBoxReaderSettingsOptions.Visible = myReaderSettings.AllowShowAllParameterSettings
    End Sub

    Private Sub selectLngFile()
        Dim form As New FormLanguageSelect
        form.ShowInTaskbar = False
        form.StartPosition = FormStartPosition.CenterParent
        form.Text = ButtonLanguageSelect.Text
        ' The file name and selection are stored before the broadcast, so listeners reacting to
        ' MSG_CURRENT_LNGFILE_CHANGED read the new values.
        If (form.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            mySettings.LngFileName = form.SelectedFileName()
            mySettings.lngSelection = form.LngSelection()
            ' send broadcast-event to de/activate tranlationTool
            myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_CURRENT_LNGFILE_CHANGED)
        End If
        form.Dispose()
        form = Nothing

        ' populate all current captions
        update_all_captions_from_current_lngFile()
    End Sub
    Private Sub ButtonLanguageSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLanguageSelect.Click
        selectLngFile()
    End Sub
    '==============================================================================
    ' GUI
    ' -----------------------------------------------------------------------------
    Private Sub updateGUI()
        Dim lngDir As New System.IO.DirectoryInfo(myPath.Path_language)
        ' The language group is enabled only when the language folder holds at least one .lng
        ' file; with none, there is nothing to choose.
        Dim flag As Boolean = (lngDir.GetFiles("*.lng").Length > 0)

        Me.GroupBoxLanguageSelect.Enabled = flag

    End Sub
    '==============================================================================
    ' dialogs
    '------------------------------------------------------------------------------
    Private Sub ButtonDisplayOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDataDisplayOptions.Click
        ' Each options button opens the same FormOptions dialog with a different string argument,
        ' passed unchanged, and uses this form as the owner.
        openDialog(New FormOptions("16.110.0"), Me)
    End Sub

    Private Sub ButtonDataExportOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDataExportOptions.Click
        openDialog(New FormOptions("16.114.0"), Me)
    End Sub

    Private Sub ButtonReaderSettingsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReaderSettingsOptions.Click
        ' Repeats the condition used for the group's visibility, so the click has no effect when
        ' the setting disallows it.
        If (myReaderSettings.AllowShowAllParameterSettings) Then
            openDialog(New FormOptions("16.118.0"), Me)
        End If
    End Sub
    Private Sub menuItemConfigReaderSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemConfigReaderSettings.Click
        configReaderSettings()
    End Sub

    Private Sub LabelInvisible_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LabelInvisible.MouseDown
        ' The hidden context menu opens only when Ctrl and Shift are both held during a
        ' right-click; any other combination does nothing.
        If (ModifierKeys And Keys.Control) <> 0 Then
            If (ModifierKeys And Keys.Shift) <> 0 Then
                If (e.Button = Windows.Forms.MouseButtons.Right) Then
                    ' New Point() is (0,0), so the menu appears at the label's top-left corner
                    ' rather than at the mouse position.
                    ContextMenuStrip1.Show(LabelInvisible, New Point())
                End If
            End If
        End If

    End Sub
    Private Sub LabelInvisible_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelInvisible.MouseEnter
        LabelInvisible.BackColor = System.Drawing.SystemColors.ActiveBorder
    End Sub
    Private Sub LabelInvisible_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelInvisible.MouseLeave
        ' Restoring the panel's color on leave makes the label blend back into its background; it
        ' is only visible while hovered.
        LabelInvisible.BackColor = Panel1.BackColor
    End Sub
    Private Sub ButtonProgramUpdateOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonProgramUpdateOptions.Click
        ' Opens FormOptions like the other option buttons; this button sits in a group that is
        ' hidden when the update-check feature is off.
        openDialog(New FormOptions("16.120.0"), Me)

    End Sub

End Class
