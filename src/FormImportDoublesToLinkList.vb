''' <summary>
''' Asks the user what to do about one duplicate link-list entry during an import, showing the
''' existing tag and the incoming tag side by side with Yes, No and Cancel buttons. The caller sets
''' OldTag, NewTag and ConflictCounter before showing the form, because Load and setCaptions read
''' them. Each button stores the repeat checkbox state and closes with its DialogResult, which the
''' caller reads along with RepeatForAll. Every close, however triggered, sends a
''' modal-window-closed broadcast.
''' </summary>
Public Class FormImportDoublesToLinkList

    Private mOldTag As CTag
    Private mNewTag As CTag
    Private mConflictCounter As Integer
    Private mbRepeatAll As Boolean
    Public Property OldTag As CTag
        Get
            OldTag = mOldTag
        End Get
        Set(tag As CTag)
            mOldTag = tag
        End Set
    End Property

    Public Property NewTag As CTag
        Get
            NewTag = mNewTag
        End Get
        Set(tag As CTag)
            mNewTag = tag
        End Set
    End Property

    Public Property ConflictCounter As Integer
        Get
            ConflictCounter = mConflictCounter
        End Get
        Set(value As Integer)
            mConflictCounter = value
        End Set
    End Property

    Public Function RepeatForAll() As Boolean
        ' Only meaningful after a button closed the form; closing by the title bar leaves the
        ' earlier value, False on a new form.
        RepeatForAll = mbRepeatAll
    End Function

    Private Sub FormImportDoublesToLinkList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_MODAL_WINDOW_CLOSED)
    End Sub

    Private Sub FormImportDoublesToLinkList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Needs ConflictCounter already set, since the checkbox caption embeds it.
        setCaptions()
        Me.CenterToParent()
        If mOldTag IsNot Nothing Then LabelOldTag.Text = sformat("{0}\n{1}", mOldTag.Eid, mOldTag.Vid)
        If mNewTag IsNot Nothing Then LabelNewTag.Text = sformat("{0}\r{1}", mNewTag.Eid, mNewTag.Vid)

        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Question)
        LabelOldTag.Image = image_linklist_48
        LabelNewTag.Image = image_linklist_48

        LabelReplace.Image = System.Drawing.SystemIcons.Question.ToBitmap
        If translationToolActive Then
            addTranslationMouseHandlers(Me)
        End If
    End Sub

    Private Sub setMyTags()
        ' Runs from the constructor so these tags exist before Load builds caption keys from them.
        Me.Tag = FormID.FID_IMPORT_LINKLIST_DOUBLES
        LabelTagExists.Tag = 1
        LabelReplace.Tag = 2
        CheckBoxRepeatForAll.Tag = 3
        ButtonYes.Tag = 100
        ButtonNo.Tag = 101
        ButtonCancel.Tag = 102
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams()
            ' Adds the CS_DROPSHADOW class style (0x20000) so the window draws a drop shadow.
            cp.ClassStyle = cp.ClassStyle + &H20000
            Return cp
        End Get
    End Property

    Private Sub ButtonYes_Click(sender As Object, e As EventArgs) Handles ButtonYes.Click
        closeMe(Windows.Forms.DialogResult.Yes)
    End Sub
    Private Sub ButtonNo_Click(sender As Object, e As EventArgs) Handles ButtonNo.Click
        closeMe(Windows.Forms.DialogResult.No)
    End Sub
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        closeMe(Windows.Forms.DialogResult.Cancel)
    End Sub

    Private Sub closeMe(result As Windows.Forms.DialogResult)
        ' Captured here because the checkbox state is needed after the form has closed.
        mbRepeatAll = CheckBoxRepeatForAll.Checked
        Me.DialogResult = result
        Me.Close()
    End Sub

    Public Sub registerCaptions()
        registerCaptions_form(Me, ToolTip1, Me.Tag)
    End Sub

    Public Sub setCaptions()
        setCaptions_form(Me, ToolTip1)
        ToolTip1.ShowAlways = translationToolActive
        ' The "%1" placeholder takes the conflict count, so a count of 3 puts "3" into the
        ' caption.
        CheckBoxRepeatForAll.Text = getCaption(buildCaptionKey_text(CheckBoxRepeatForAll, Me.Tag)).Replace("%1", ConflictCounter)
        Me.Text = getCaption("19.0")
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        setMyTags()
    End Sub
End Class
