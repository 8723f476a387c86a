''' <summary>
''' Drives a StatusStrip whose items are looked up by fixed key names, plus a separate info label,
''' so the strip must already hold items with those keys. Text setters write straight to the items.
''' Highlighting the version item paints it yellow and restarts a 5-second timer. When the timer
''' ticks, it stops itself and calls ResetLayout, which returns every item to the control colour and
''' also hides the info label and the progress bar.
''' </summary>
Public Class CStatusBar
    Private Const ITEMKEY_PORT As String = "StatusLabelPort"
    Private Const ITEMKEY_VERSION As String = "StatusLabelVersion"
    Private Const ITEMKEY_STATUS As String = "StatusLabelStatus"
    Private Const ITEMKEY_PROGRESSBAR As String = "ProgressBar1"
    Private Const ITEMKEY_PROGRESSBARPLACEHOLDER As String = "StatusLabelPlaceHolderProgressBar"
    Private m_statusStrip As StatusStrip
    Private m_progressbar As ToolStripProgressBar
    Private m_hiliteColor As Color
    Private WithEvents m_timerHilite As Timer
    Private m_labelInfo As Label

    Public Sub New(value As StatusStrip, labelInfo As Label)
        m_statusStrip = value
        ' The progress bar is fetched once here and reused by every progress call, so the strip
        ' must hold an item under that key when this object is constructed.
        m_progressbar = CType(m_statusStrip.Items(ITEMKEY_PROGRESSBAR), ToolStripProgressBar)
        m_labelInfo = labelInfo
        m_hiliteColor = Color.Yellow
        m_timerHilite = New Timer
        With m_timerHilite
            .Enabled = False
            .Interval = 5000
        End With
    End Sub

    Public Sub ResetLayout()
        For Each item As ToolStripItem In m_statusStrip.Items
            item.BackColor = SystemColors.Control
            ' This is an exact type comparison, so only items whose runtime type is
            ' ToolStripStatusLabel itself get a flat border, and subclasses do not.
            If item.GetType Is GetType(ToolStripStatusLabel) Then
                CType(item, ToolStripStatusLabel).BorderStyle = Border3DStyle.Flat
            End If
        Next
        hide_Info()
        hide_Progressbar()
    End Sub

    ''' <summary>
    ''' Empties the port text, the version text and tooltip, and the status text; the port tooltip
    ''' is left as it was.
    ''' </summary>
    Public Sub Clear()
        Me.clr_Port()
        Me.clr_Version()
        Me.clr_Status()
        Me.ResetLayout()
    End Sub

    ' Port
    Public Sub setText_Port(ByVal text As String)
        With m_statusStrip
            .Items.Item(ITEMKEY_PORT).Text = text
            .Refresh()
        End With
    End Sub
    Public Sub setToolTipText_Port(ByVal text As String)
        m_statusStrip.Items.Item(ITEMKEY_PORT).ToolTipText = text
    End Sub
    Public Sub clr_Port()
        setText_Port("")
    End Sub

    ' Version
    Public Sub setText_Version(ByVal text As String)
        m_statusStrip.Items.Item(ITEMKEY_VERSION).Text = text
    End Sub
    Public Sub setToolTipText_Version(ByVal text As String)
        With m_statusStrip
            .Items.Item(ITEMKEY_VERSION).ToolTipText = text
            .Refresh()
        End With
    End Sub
    Public Sub clr_Version()
        setText_Version("")
        setToolTipText_Version("")
    End Sub
    Public Sub hilite_Version(ByVal hilite As Boolean)
        If hilite Then
            m_statusStrip.Items.Item(ITEMKEY_VERSION).BackColor = m_hiliteColor
            timerHilite_start()
        Else
            m_statusStrip.Items.Item(ITEMKEY_VERSION).BackColor = SystemColors.Control
        End If
    End Sub

    ' Status
    Public Sub setText_Status(ByVal text As String)
        ' Any exception while setting this item is swallowed, for example when a missing key makes
        ' Item return Nothing, so a status update never throws.
        Try
            m_statusStrip.Items.Item(ITEMKEY_STATUS).Text = text
        Catch ex As Exception
        End Try
    End Sub
    Friend Sub setText_Status(stringId As modStrings.SID)
        setText_Status(modStrings._SID(stringId))
    End Sub
    Public Sub clr_Status()
        setText_Status("")
    End Sub

    ' Info
    Public Sub setText_Info(ByVal text As String)
        m_labelInfo.Text = text
    End Sub
    Public Sub clr_Info()
        setText_Info("")
    End Sub
    Public Sub show_Info()
    End Sub
    Public Sub hide_Info()
        m_labelInfo.Visible = False
    End Sub

    ' Progressbar
    Public Sub show_Progressbar(ByVal marquee As Boolean)
        With m_progressbar
            .Style = If(marquee, ProgressBarStyle.Marquee, ProgressBarStyle.Blocks)
            .MarqueeAnimationSpeed = 50
            .Visible = True
        End With
        ' The placeholder is hidden while the bar shows and is shown again by hide_Progressbar, so
        ' exactly one of the two is visible.
        m_statusStrip.Items.Item(ITEMKEY_PROGRESSBARPLACEHOLDER).Visible = False
    End Sub
    Public Sub hide_Progressbar()
        m_progressbar.Visible = False
        m_statusStrip.Items.Item(ITEMKEY_PROGRESSBARPLACEHOLDER).Visible = True
    End Sub
    Public Property ProgressbarVisible() As Boolean
        Get
            Return m_progressbar.Visible
        End Get
        Set(ByVal value As Boolean)
            If value Then
                ' Turning the bar on through this property always uses marquee style.
                show_Progressbar(True)
            Else
                hide_Progressbar()
            End If
        End Set
    End Property

    ' statusbar highlighting
    Private Sub timerHilite_start()
        ' Disabling before enabling restarts the 5000 ms countdown, so each new highlight gets the
        ' full interval again.
        m_timerHilite.Enabled = False
        m_timerHilite.Enabled = True
    End Sub
    Private Sub m_timerHilite_Tick(sender As Object, e As EventArgs) Handles m_timerHilite.Tick
        m_timerHilite.Enabled = False
        Me.ResetLayout()
    End Sub
End Class
