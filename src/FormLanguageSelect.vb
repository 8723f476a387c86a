''' <summary>
''' Lets the user pick the program language: built-in English, the default custom file, or one of
''' the "selverix.&lt;culture&gt;.lng" files found in the language directory. On Load, the saved
''' choice is read from mySettings, the file list is built, and the radio buttons are set from the
''' saved choice. After that, every radio or list change previews the candidate through preview(),
''' which switches mySettings.lngSelection only for the duration of the caption update. OK stores
''' the choice in m_lngSelection and m_selectedFileName for the caller to read through
''' SelectedFileName and LngSelection, while Cancel clears the file name. The shared bUpdating flag
''' makes the event handlers ignore events raised while the code itself fills the list, sets the
''' radio buttons or updates captions.
''' </summary>
Public Class FormLanguageSelect
    ''' <summary>
    ''' Even thou this form is not a child of any other form and should not be affected by the broadcast process,
    ''' we still need to connect to the broadcaster.
    ''' Because it can be, that we have to change ambient settings for a specific user so that it does not make any sense 
    ''' </summary>
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster
    ''' <summary>
    ''' Set to True around programmatic list fills, radio setup and caption updates, so the
    ''' SelectedIndexChanged, CheckedChanged and button Click handlers ignore events raised
    ''' meanwhile.
    ''' </summary>
    Private bUpdating As Boolean = False
    ''' <summary>
    ''' Bare file name without directory, taken from the chosen lngFile; OnOK sets it only for the
    ''' list option with a selection, and OnCancel clears it.
    ''' </summary>
    Private m_selectedFileName As String = ""
    ''' <summary>
    ''' Loaded from mySettings in Load and overwritten only by OnOK, so after Cancel it still holds
    ''' the loaded value.
    ''' </summary>
    Private m_lngSelection As enumLngSelection
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Public Function SelectedFileName() As String
        Return m_selectedFileName
    End Function
    ''' <summary>
    ''' Returns the enum value widened to Integer.
    ''' </summary>
    Public Function LngSelection() As Integer
        Return m_lngSelection
    End Function

    ''' <summary>
    ''' If the lng directory has changed we will update our ''list'' of files
    ''' </summary>
    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.MSG_LNGFILES_CHANGED
                ' Only MSG_LNGFILES_CHANGED with parameter 0 rebuilds the list; other ids and
                ' parameters are ignored. The refill runs under bUpdating so restoring the saved
                ' selection does not start a preview, and updateGUI then hides the list option if
                ' no files remain.
                If iParameter = 0 Then
                    bUpdating = True
                    fillListboxlanguageSelect()
                    bUpdating = False
                    updateGUI()
                End If
        End Select
    End Sub

    Private Sub FormLanguageSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must come before setRadioButtonFromSettings, which reads m_lngSelection.
        m_lngSelection = mySettings.lngSelection
        With Me.RadioButtonEnglish
            .Text = "" : .Image = image_iconUkFlag_32
        End With

        With Me.RadioButtonUser
            .Text = "" : .Image = image_iconUserBlue_32
        End With
        With Me.RadioButtonLng
            .Text = "" : .Image = image_iconArrowDownBlue_32
        End With

        With Me.ButtonOK
            .Text = "" : .Image = image_iconCheckMarkGreen_32
        End With

        With Me.ButtonCancel
            .Text = "" : .Image = image_iconExitDoor_32
        End With

        Me.PictureBoxSymbol.Image = image_iconLanguageSelect_48

        Me.CenterToParent()
        ' The list is filled before the radio buttons are set because setRadioButtonFromSettings
        ' needs the item count; bUpdating keeps CheckedChanged and SelectedIndexChanged from
        ' previewing during this setup.
        bUpdating = True
        fillListboxlanguageSelect()
        setRadioButtonFromSettings()
        bUpdating = False
        updateGUI()

        Me.ButtonCancel.Select()

    End Sub
    Private Sub setRadioButtonFromSettings()
        ' A saved Lng choice with an empty list falls back to the User button, and so does Custom
        ' or any other value.
        If m_lngSelection = enumLngSelection.Lng AndAlso Me.ListBoxLanguageSelect.Items.Count > 0 Then
            Me.RadioButtonLng.Checked = True
        ElseIf m_lngSelection = enumLngSelection.English Then
            Me.RadioButtonEnglish.Checked = True
        Else
            Me.RadioButtonUser.Checked = True
        End If
    End Sub
    Private Sub OnOK()
        ' The loop runs exactly once and serves as a block with early exits: the first checked
        ' button decides. If none is checked, m_lngSelection keeps its loaded value.
        While True
            If True = Me.RadioButtonEnglish.Checked Then
                m_lngSelection = enumLngSelection.English
                Exit While
            End If
            If True = Me.RadioButtonUser.Checked Then
                m_lngSelection = enumLngSelection.Custom
                Exit While
            End If
            If True = Me.RadioButtonLng.Checked Then
                ' With the list option checked but no entry selected, the result becomes Custom
                ' and m_selectedFileName keeps its previous value; updateGUI normally disables OK
                ' in this state.
                If Me.ListBoxLanguageSelect.SelectedItem IsNot Nothing Then
                    m_selectedFileName = CType(Me.ListBoxLanguageSelect.SelectedItem, lngFile).FileName
                    m_lngSelection = enumLngSelection.Lng
                Else
                    m_lngSelection = enumLngSelection.Custom
                End If
                Exit While
            End If
            Exit While
        End While
        ' DialogResult is set before Close so the caller can test it and then read
        ' SelectedFileName and LngSelection.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub OnCancel()
        m_selectedFileName = "" 'RESET selected file to "settings" file
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' We will insert a certain regularity in the logic how we handle and recognize internationalization files:
    ''' The filename itself must be of the format "selverix*.lng",
    ''' The file itsel will contain an unique string for the target locale in its header.
    ''' We will then also insert regularity to the first line in que lng file so we can recognize it, and get information from it.
    ''' </summary>
    Private Sub fillListboxlanguageSelect()
        Dim strLngDir As String
        strLngDir = myPath.Path_language
        With Me.ListBoxLanguageSelect
            ' These name properties of lngFile; the list shows DisplayName for each item.
            .DisplayMember = "DisplayName"
            .ValueMember = "FileName"
            .Items.Clear()
        End With

        Dim di As New System.IO.DirectoryInfo(strLngDir)
        ' Only the top directory is searched; the name checks below reject anything not of the
        ' form selverix.<code>.lng.
        Dim fis As System.IO.FileInfo() = di.GetFiles("*.lng")
        Dim fileName As String
        Dim part1 As String
        Dim part2 As String
        Dim displayName As String

        Dim fi As System.IO.FileInfo
        'Loop through the collection to display the properties
        '-----files 
        For Each fi In fis
            ' get the filename from the complete path
            fileName = System.IO.Path.GetFileName(fi.FullName)
            ' get the extension
            part1 = System.IO.Path.GetFileNameWithoutExtension(fileName)
            ' Accepted names have three dot-separated parts. For example, "selverix.de-DE.lng"
            ' gives part1 "selverix.de-DE" and part2 ".de-DE". Stripping again leaves "selverix".
            ' A name such as "selverix.lng" has no middle part and is skipped.
            part2 = System.IO.Path.GetExtension(part1)
            If part2 <> "" Then
                'now slice part 1 extension and check that the rest of the front is "selverix"
                part1 = System.IO.Path.GetFileNameWithoutExtension(part1)
                ' CompareMethod.Text makes the prefix check case-insensitive, so "SelveRix.de.lng"
                ' is accepted too.
                If StrComp(part1, "selverix", CompareMethod.Text) = 0 Then
                    'check file header also
                    If is_lng_file_header_ok(fi.FullName) Then
                        'get also from the file header the the real ''displayname''
                        displayName = get_displayNameFromCountryCode(part2)
                        '----
                        If displayName <> "" Then
                            ' Entries are added in the order GetFiles returns them, holding the
                            ' bare file name that is later matched against mySettings.LngFileName.
                            Dim myFile As New lngFile(fileName, displayName)
                            Me.ListBoxLanguageSelect.Items.Add(myFile)
                        End If
                    End If
                End If
            End If

        Next fi

        '---------
        For i As Integer = 0 To Me.ListBoxLanguageSelect.Items.Count - 1
            ' Preselects the entry whose file name equals the saved one; if none matches, the list
            ' stays without a selection after the earlier Clear.
            If CType(Me.ListBoxLanguageSelect.Items(i), lngFile).FileName = mySettings.LngFileName Then
                Me.ListBoxLanguageSelect.SelectedIndex = i
                Exit For
            End If
        Next i


    End Sub

    ''' <summary>
    ''' Strips one leading dot, then accepts only codes shaped like "??" or "??-??", for example
    ''' ".de-DE" becomes "de-DE". A three-letter code such as "fil" returns "", and so does any name
    ''' the CultureInfo constructor rejects. A valid code returns DisplayName and EnglishName joined
    ''' by " / ".
    ''' </summary>
    Function get_displayNameFromCountryCode(ByVal strCountryCode As String) As String
        If strCountryCode Like ".*" Then
            strCountryCode = strCountryCode.Substring(1)
        End If
        If Not (strCountryCode Like "??" Or strCountryCode Like "??-??") Then
            Return ""
        End If
        Dim thegreatculture As System.Globalization.CultureInfo
        Try
            thegreatculture = New Globalization.CultureInfo(strCountryCode)
        Catch ex As Exception
            Return ""
        End Try
        Return thegreatculture.DisplayName & " / " & thegreatculture.EnglishName
    End Function

    Private Sub ListBoxLanguageSelect_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxLanguageSelect.DoubleClick

    End Sub

    Private Sub ListBoxLanguageSelect_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxLanguageSelect.GotFocus

    End Sub

    Private Sub ListBoxLanguageSelect_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxLanguageSelect.LostFocus

    End Sub

    Private Sub ListBoxLanguageSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxLanguageSelect.SelectedIndexChanged
        ' Previews only on user changes that leave a real selection; index -1 is ignored.
        If False = bUpdating Then
            If Me.ListBoxLanguageSelect.SelectedIndex >= 0 Then
                Me.preview()
                updateGUI()
            End If
        End If
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        If False = bUpdating Then
            Call OnCancel()
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If False = bUpdating Then
            Call OnOK()
        End If
    End Sub
    ''' <summary>
    ''' Keeps the controls consistent. The list and its radio button are hidden when the list is
    ''' empty, and a checked but hidden list option is moved to User, which raises CheckedChanged on
    ''' that button. OK is enabled for English or User, and for the list option only while an entry
    ''' is selected.
    ''' </summary>
    Private Sub updateGUI()
        With Me.RadioButtonLng
            .Visible = (Me.ListBoxLanguageSelect.Items.Count > 0)
            If .Checked = True And .Visible = False Then
                Me.RadioButtonUser.Checked = True
            End If
            Me.ListBoxLanguageSelect.Visible = .Visible
        End With
        If Me.RadioButtonEnglish.Checked = True Or Me.RadioButtonUser.Checked = True Then
            Me.ButtonOK.Enabled = True
            Call enableListBox(False)
        ElseIf Me.RadioButtonLng.Checked = True Then
            Me.ButtonOK.Enabled = (Me.ListBoxLanguageSelect.SelectedIndex <> -1)
            Call enableListBox(True)
        Else
            ' Reached only when no radio button is checked.
            Me.ButtonOK.Enabled = False
            Me.ListBoxLanguageSelect.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Broadcasts MSG_CURRENT_LNGFILE_CHANGING first, then writes the candidate into
    ''' mySettings.lngSelection so the caption routines see it, and finally restores the saved
    ''' value. The stored setting therefore does not change until the caller acts on OK.
    ''' </summary>
    Private Sub preview()
        Call myBroadCaster.sendBroadCast(CBroadCaster.BroadcastMessageId.MSG_CURRENT_LNGFILE_CHANGING)
        Dim lngsel_safe As Integer
        lngsel_safe = mySettings.lngSelection
        While True
            If True = Me.RadioButtonEnglish.Checked Then
                mySettings.lngSelection = enumLngSelection.English
                update_all_captions_from_current_lngFile()
                Exit While
            End If

            If True = Me.RadioButtonUser.Checked Then
                mySettings.lngSelection = enumLngSelection.Custom
                showPreview_forDefaultFile()
                Exit While
            End If

            If True = Me.RadioButtonLng.Checked Then
                mySettings.lngSelection = enumLngSelection.Lng
                showPreview_forSelectedFile()
                Exit While
            End If

            Exit While
        End While
        mySettings.lngSelection = lngsel_safe
    End Sub
    Private Sub showPreview_file(ByVal fullFileName As String)
        ' Files whose header check fails are silently not previewed. bUpdating is held during the
        ' caption update so this form's handlers ignore events raised meanwhile.
        If is_lng_file_header_ok(fullFileName) Then
            bUpdating = True
            Call update_all_captions_from_lngFile(fullFileName)
            bUpdating = False


        End If
    End Sub
    Private Sub showPreview_forSelectedFile()
        If Not Me.ListBoxLanguageSelect.SelectedItem Is Nothing Then
            Dim aFileName As String = CType(ListBoxLanguageSelect.SelectedItem, lngFile).FileName

            ' The list keeps only the bare name; myPath turns it into a full path.
            aFileName = myPath.get_fullFileName_lngfile(aFileName)
            showPreview_file(aFileName)
        End If
    End Sub
    Private Sub showPreview_forDefaultFile()
        showPreview_file(myPath.getFullFileName_default_lngFile)
    End Sub
    ''' <summary>
    ''' Shared by all three radio buttons, and it does not look at which button changed. Every
    ''' CheckedChanged, whether a button became checked or unchecked, therefore runs a full preview
    ''' and GUI update.
    ''' </summary>
    Private Sub handler_radioButtons()
        If False = bUpdating Then
            Call preview()
            updateGUI()
        End If
    End Sub

    Private Sub RadioButtonEnglish_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonEnglish.CheckedChanged
        Call handler_radioButtons()
    End Sub

    Private Sub RadioButtonUser_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonUser.CheckedChanged
        Call handler_radioButtons()
    End Sub

    Private Sub RadioButtonLng_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonLng.CheckedChanged
        Call handler_radioButtons()
    End Sub
    '============================================================================
    Sub setCaptions()

    End Sub
    '----------------------------------------------
    Private Sub enableListBox(ByVal enabled As Boolean)
        ' The background colour is switched along with Enabled so the disabled list also looks
        ' inactive.
        With ListBoxLanguageSelect
            .Enabled = enabled
            If enabled Then
                .BackColor = SystemColors.Window
            Else
                .BackColor = SystemColors.Control
            End If
        End With
    End Sub


End Class

''' <summary>
''' Item type of the language list: FileName holds the bare .lng name used for preselection, preview
''' and the dialog result, and DisplayName holds the culture text shown through the list's
''' DisplayMember.
''' </summary>
Friend Class lngFile
    Private m_fileName As String
    Private m_displayName As String
    Public Sub New(ByVal fileName As String, ByVal displayName As String)
        m_fileName = fileName
        m_displayName = displayName
    End Sub
    '------------------------
    Public Property FileName() As String
        Get
            Return m_fileName
        End Get
        Set(ByVal value As String)
            m_fileName = value
        End Set
    End Property
    '------------------------
    Public Property DisplayName() As String
        Get
            Return m_displayName
        End Get
        Set(ByVal value As String)
            m_displayName = value
        End Set
    End Property
    '------------------------

End Class
