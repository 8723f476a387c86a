''' <summary>
''' Writes log text to a RichTextBox, a ListBox, or both when both properties are set, and Log sends
''' each call to every target that is not Nothing. AppendMode selects how text is added: as a new
''' line, onto the end of the current line, or in place of the last line. The RichTextBox path puts
''' the caret at the end before inserting, so the selection colors set through ForeColor, BackColor
''' or the SetColors methods apply to text logged afterwards. The RichTextBox constructor records
''' that box's current selection colors as the defaults that SetColorsDefault restores.
''' </summary>
Public Class CLogRTB
    Public Enum AppendModeConstants
        AppendLine
        Append
        ReplaceLastLine
    End Enum
    Private m_listBox As ListBox
    Private m_rtb As RichTextBox
    Private m_backColorDefault As Color
    Private m_foreColorDefault As Color
    Private m_foreColorError As Color
    Private m_backColorError As Color
    Private m_bReplaceLastLine As Boolean
    ''' <summary>
    ''' New instances start each log call on a new line until AppendMode is changed.
    ''' </summary>
    Private m_appendMode As AppendModeConstants = AppendModeConstants.AppendLine
    Property RTB() As RichTextBox
        Get
            Return m_rtb
        End Get
        Set(ByVal Value As RichTextBox)
            m_rtb = Value
        End Set
    End Property
    Property LB() As ListBox
        Get
            Return m_listBox
        End Get
        Set(ByVal Value As ListBox)
            m_listBox = Value
        End Set
    End Property

    Public Sub New(ByVal rtb As RichTextBox)
        m_rtb = rtb
        ' The colors are captured once here, so later changes to the box's selection colors do not
        ' alter what SetColorsDefault restores.
        m_backColorDefault = m_rtb.SelectionBackColor
        m_foreColorDefault = m_rtb.SelectionColor
        m_foreColorError = Color.Red
        m_backColorError = m_backColorDefault
    End Sub

    Public Sub New(ByVal lb As ListBox)
        m_listBox = lb
    End Sub

    Public Sub Clear()
        If Not m_rtb Is Nothing Then
            m_rtb.Clear()
        End If
        If Not m_listBox Is Nothing Then
            m_listBox.Items.Clear()
        End If
    End Sub

    Private Sub lb_appendText(ByVal Text As String)
        If Not m_listBox Is Nothing Then
            With m_listBox
                ' At least one item must already exist, because the text is joined onto the string
                ' form of the last item.
                Dim s_item As String = .Items(.Items.Count - 1).ToString
                .Items(.Items.Count - 1) = s_item + Text
                ' Selecting the last index scrolls the list so the newest entry stays visible.
                .SelectedIndex = .Items.Count - 1
            End With
        End If
    End Sub

    Private Sub lb_replaceLastLine(ByVal Text As String)
        If Not m_listBox Is Nothing Then
            With m_listBox
                .Items(.Items.Count - 1) = Text
                .SelectedIndex = .Items.Count - 1
            End With
        End If
    End Sub

    Private Sub lb_append(ByVal Text As String)
        If Not m_listBox Is Nothing Then
            With m_listBox
                .Items.Add(Text)
                .SelectedIndex = .Items.Count - 1
            End With
        End If
    End Sub

    Public Sub LogRTB(ByVal text As String)
        m_rtb.HideSelection = True ' Don't show selection
        m_rtb.SuspendLayout()
        ' With the caret at the end and nothing selected, the SelectedText assignments in the
        ' shared helpers insert at the end instead of overwriting text.
        m_rtb.SelectionStart = m_rtb.TextLength
        Select Case Me.m_appendMode
            Case AppendModeConstants.Append
                m_rtb.AppendText(text)
            Case AppendModeConstants.AppendLine
                ' The shared helper puts a line feed before the text only when the box already has
                ' text, so the first entry does not begin with an empty line.
                CLogRTB.rtb_appendLine(Me.m_rtb, text)
            Case AppendModeConstants.ReplaceLastLine
                CLogRTB.rtb_replaceLastLine(Me.m_rtb, text)
        End Select
        ' ScrollToCaret keeps the newest text in view after the insert.
        m_rtb.ScrollToCaret()
        m_rtb.ResumeLayout()
    End Sub

    Public Sub LogLB(ByVal text As String)
        ' EndUpdate is in the Finally block, so list redrawing resumes even if a mode handler
        ' throws.
        m_listBox.BeginUpdate()
        Try
            Select Case Me.m_appendMode
                Case AppendModeConstants.Append
                    lb_appendText(text)
                Case AppendModeConstants.AppendLine
                    lb_append(text)
                Case AppendModeConstants.ReplaceLastLine
                    lb_replaceLastLine(text)
            End Select
        Finally
            m_listBox.EndUpdate()
        End Try
    End Sub

    Public Sub Log(ByVal text As String)
        If Not m_rtb Is Nothing Then
            LogRTB(text)
        End If

        If Not m_listBox Is Nothing Then
            LogLB(text)
        End If
    End Sub

    Public Sub Log(ByVal format As String, ByVal ParamArray args() As String)
        ' The arguments go to String.Format, so placeholders such as {0} take the strings in
        ' order.
        Log(String.Format(format, args))
    End Sub

    Public Property AppendMode As AppendModeConstants
        Get
            Return Me.m_appendMode
        End Get
        Set(value As AppendModeConstants)
            Me.m_appendMode = value
        End Set
    End Property

    ''' <summary>
    ''' replace last line in the richtextbox rtb with text
    ''' </summary>
    Public Shared Sub rtb_replaceLastLine(ByVal rtb As RichTextBox, ByVal text As String)
        With rtb
            ' InStrRev gives the 1-based position of the last line feed, or 0 if there is none,
            ' and as a 0-based start this lands just after it. Example: for "ab" & vbLf & "cd", i
            ' is 3, the start points at "c", and the length is 5 - 3 = 2, which selects "cd". With
            ' no line feed the whole text is replaced.
            Dim i As Integer = InStrRev(.Text, vbLf)
            .SelectionStart = i
            .SelectionLength = .TextLength - i
            ' ReadOnly is cleared only around the assignment and then set back to its earlier
            ' value.
            Dim always As Boolean = .ReadOnly
            .ReadOnly = False
            .SelectedText = text
            .ReadOnly = always
        End With
    End Sub

    Public Shared Sub rtb_appendLine(ByVal rtb As RichTextBox, ByVal text As String)
        If Not String.IsNullOrEmpty(rtb.Text) Then
            ' This inserts at the current selection, which LogRTB has already moved to the end.
            rtb.SelectedText = vbLf + text
        Else
            rtb.SelectedText = text
        End If
    End Sub

    Public Property ReplaceLastLine As Boolean
        Get
            Return Me.m_bReplaceLastLine
        End Get
        Set(value As Boolean)
            Me.m_bReplaceLastLine = value
        End Set
    End Property

    ''' <summary>
    ''' The color properties read and write the RichTextBox selection color, which LogRTB's
    ''' end-of-text caret makes the color for the next logged text.
    ''' </summary>
    Property ForeColor() As Color
        Get
            Return m_rtb.SelectionColor
        End Get
        Set(ByVal Value As Color)
            m_rtb.SelectionColor = Value
        End Set
    End Property

    Property BackColor() As Color
        Get
            Return m_rtb.SelectionBackColor
        End Get
        Set(ByVal Value As Color)
            m_rtb.SelectionBackColor = Value
        End Set
    End Property

    ''' <summary>
    ''' This affects only the RichTextBox, since the ListBox has no per-entry colors.
    ''' </summary>
    Public Sub SetColorsDefault()
        If Not m_rtb Is Nothing Then
            m_rtb.SelectionBackColor = Me.m_backColorDefault
            m_rtb.SelectionColor = Me.m_foreColorDefault
        End If
    End Sub

    Public Sub SetColors(ByVal foreColor As Color, ByVal backColor As Color)
        If Not m_rtb Is Nothing Then
            m_rtb.SelectionColor = foreColor
            m_rtb.SelectionBackColor = backColor
        End If
    End Sub

    Public Sub SetColorsError()
        ' Error text is red on the default background captured by the RichTextBox constructor.
        SetColors(m_foreColorError, m_backColorError)
    End Sub

End Class
