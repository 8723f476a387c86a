Option Explicit On
Option Compare Binary

Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Module modUtl
    Private Const GWL_EXSTYLE As Integer = -20
    Private Const WS_EX_CLIENTEDGE As Integer = 512



    ''' <summary>
    ''' This one ToolTip instance is shared by every list box passed to these routines.
    ''' </summary>
    Private oToolTip As New System.Windows.Forms.ToolTip() 'global tooltip used by listboxes

    'set the cue banner (hint) of an edit control
    Public Sub controlSetHint(ByVal hnd As IntPtr, ByVal strHint As String)
        ' wParam 0 means the hint disappears once the control has focus.
        SendMessage(hnd, &H1501, 0, strHint)
    End Sub

    'remove the sunken border of the MDI client area
    Public Sub removeInnerMdiBorder(ByVal mdiParent As Form)
        For Each ctl As Control In mdiParent.Controls
            If TypeOf ctl Is MdiClient Then
                Dim exStyle As Integer = GetWindowLong(ctl.Handle, GWL_EXSTYLE)
                ' Only the client-edge bit is cleared. Other extended styles are kept.
                exStyle = exStyle And Not WS_EX_CLIENTEDGE
                SetWindowLong(ctl.Handle, GWL_EXSTYLE, exStyle)
                ' An MDI form has a single MdiClient, so the search stops at the first one.
                Exit Sub
            End If
        Next
    End Sub

    'methods to convert byte array from/to string.
    Public Function byteArrayToString(ByVal byteArray() As Byte) As String
        Return byteArrayToString(byteArray, 0)
    End Function
    Public Function byteArrayToString(ByVal byteArray() As Byte, ByVal startIndex As Integer) As String
        Dim sBuffer As String = ""
        For i As Integer = startIndex To byteArray.Length - 1
            ' Chr and Asc map values above 127 through the system ANSI code page. Bytes survive a
            ' round trip only for characters of that code page.
            sBuffer = sBuffer + Chr(byteArray(i))
        Next
        Return sBuffer
    End Function
    Public Function byteArrayToString(ByVal byteArray() As Byte, ByVal startIndex As Integer, ByVal remove0 As Boolean) As String
        Dim result As New System.Text.StringBuilder()

        ' With remove0, every zero byte is dropped wherever it sits, and scanning continues after
        ' it.
        For i As Integer = startIndex To byteArray.Length - 1
            Dim b As Byte = byteArray(i)
            If b = 0 Then
                If Not remove0 Then
                    result.Append(Chr(b)) 'keep terminating 0 in output
                End If 'else just don't output
            Else
                result.Append(Chr(b))
            End If
        Next

        Return result.ToString
    End Function
    Public Function byteArrayToHex(ByVal byteArray() As Byte) As String
        Dim sBuffer As String = ""
        For Each b As Byte In byteArray
            ' Padding gives two uppercase digits per byte, so 10 becomes "0A".
            sBuffer = sBuffer + Right("0" + Hex(b), 2)
        Next
        Return sBuffer
    End Function
    Public Function stringToByteArray(ByVal s As String) As Byte()
        Dim byteBuffer As New List(Of Byte)
        For i As Integer = 0 To s.Length - 1
            byteBuffer.Add(Asc(s.Substring(i, 1)))
        Next
        Return byteBuffer.ToArray()
    End Function
    Public Function byteArraysEqual(ByVal b1 As Byte(), ByVal b2 As Byte()) As Boolean
        ' The length check comes first so that b2(i) stays in range. Both arrays must be non-null.
        If b1.Length <> b2.Length Then
            Return False
        End If
        For i As Integer = 0 To b1.GetUpperBound(0)
            If b1(i) <> b2(i) Then
                Return False
            End If
        Next
        Return True
    End Function


    Public Sub tabControl_hideTabs(ByVal tc As TabControl)
        'hide tabs of TabControl
        'source: http://www.codeproject.com/csharp/hidetabcontrolpages.asp
        'use tc.Parent.Text to get title

        tc.SuspendLayout()
        ' A fixed 0 x 1 item size with button appearance leaves the tab headers effectively
        ' invisible.
        tc.SizeMode = TabSizeMode.Fixed
        tc.ItemSize = New Size(0, 1)
        tc.Appearance = TabAppearance.Buttons
        tc.ResumeLayout()
    End Sub
    Public Sub fillComboBoxWithSerialPorts(ByVal cb As ComboBox, Optional ByVal selectComport As String = "")
        Dim serial_ports As ArrayList = modPortList.getSerialPortlist(True)
        With cb
            ' Replacing DataSource resets the selection, so the old value is read first. An
            ' explicit selectComport then takes precedence over it. An unknown port leaves the
            ' selection as the rebinding left it.
            Dim cbvalue As String = CStr(.SelectedValue)


            If serial_ports.Count <> 0 Then
                .DataSource = serial_ports
                ' These names must match properties of the items returned by getSerialPortlist.
                .DisplayMember = "friendlyname"
                .ValueMember = "portname"
                If cbvalue IsNot Nothing Then  '30.06.2014
                    .SelectedValue = cbvalue
                End If

                If Not String.IsNullOrEmpty(selectComport) Then
                    Try
                        .SelectedValue = selectComport
                    Catch ex As Exception
                    End Try
                End If
            Else
                .DataSource = Nothing
                .Items.Clear()
            End If
        End With

    End Sub
    '
    'Center contents in control
    '
    Sub Center(ByVal c As Control)
        CenterH(c)
        CenterV(c)
    End Sub
    '
    'Center horizontally in control
    '
    Sub CenterH(ByVal c As Control)
        ' Assigning the Double to an Integer rounds half to even: a parent 101 wide with a child
        ' 50 wide gives 25.5, which becomes 26. A child wider than its parent gets a negative
        ' position. Parent must not be Nothing.
        c.Left = (c.Parent.ClientRectangle.Width - c.Width) / 2
    End Sub
    '
    'Center vertically in control
    '
    Sub CenterV(ByVal c As Control)
        c.Top = (c.Parent.ClientRectangle.Height - c.Height) / 2
    End Sub
    '
    ' 21.04.2015
    '
    Function arrayListsIdentical(ByVal a1 As ArrayList, ByVal a2 As ArrayList) As Boolean
        If a1.Count <> a2.Count Then
            Return False
        End If
        ' Items are cast to Comport, and membership relies on Contains, which uses Equals. Order
        ' is ignored and duplicates are not counted, so {a, a, b} and {a, b, b} compare as
        ' identical.
        For Each item As Comport In a1
            If Not a2.Contains(item) Then
                Return False
            End If
        Next
        Return True
    End Function

    Sub changeFontSize(ByVal c As Control, ByVal factor As Single)
        Dim size As Single = c.Font.Size
        Dim name As String = c.Font.Name
        ' Only the font name and scaled size are kept, so bold or italic is lost. A factor of 0 or
        ' less makes the Font constructor throw.
        c.Font = New System.Drawing.Font(name, factor * size)

    End Sub

    Public Function FormIsLoaded(ByVal sName As String) As Boolean
        FormIsLoaded = False

        For Each frmTemp As Form In Application.OpenForms
            ' This compares the form's Name, not its caption, ignoring case.
            If frmTemp.Name.ToLower = sName.ToLower Then
                FormIsLoaded = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' The label is placed once and does not follow later resizes of its parent.
    ''' </summary>
    Public Sub labelDockBottom(ByVal lb As System.Windows.Forms.Label)
        lb.Left = 0
        With lb
            .Width = lb.Parent.ClientRectangle.Width
            .Top = lb.Parent.ClientRectangle.Height - lb.Height
            .TextAlign = ContentAlignment.MiddleCenter
        End With


    End Sub
    Public Function set_control_enable(ByVal c As Control, ByVal enable As Boolean) As Boolean
        ' The previous state is returned so the caller can restore it.
        set_control_enable = c.Enabled
        c.Enabled = enable
    End Function
    '
    'parse a textline into fields
    '
    Public Function textLineToFields(ByVal line As String) As String()

        ' Only leading and trailing brackets and line ends are trimmed. Inner ones stay part of
        ' the fields.
        line = line.Trim("["c, "]"c, ControlChars.Cr, ControlChars.Lf)

        ' All separators are mapped to one character before splitting, so they count as equal. For
        ' example, "[a=1;b]" gives {"a", "1", "b"}. StringSplitOptions.None keeps empty fields, so
        ' "a,,b" gives three fields.
        Dim newSeparator As String = Chr(255)
        Dim separators() As String = {"|", ",", ";", "=", ControlChars.Tab}
        For Each s As String In separators
            If line.Contains(s) Then
                line = line.Replace(s, newSeparator)
            End If
        Next

        Dim dummy() As Char = {newSeparator}
        Return line.Split(dummy, StringSplitOptions.None)

    End Function
    '
    'return only the first word from a string
    '
    Function getFirstWordFromString(ByVal s As String) As String
        ' Text starting with whitespace gives "", since the match must begin at position 0.
        Return System.Text.RegularExpressions.Regex.Match(s, "^\S*").Value
    End Function
    '
    'check if object has a method by name
    '
    Public Function hasMethod(ByVal objectToCheck As Object, ByVal methodName As String)
        ' GetMethod finds public methods only, and throws when the name is overloaded.
        Return Not (objectToCheck.GetType().GetMethod(methodName) Is Nothing)
    End Function

    Function inSquareBrackets(ByVal s As String) As String
        inSquareBrackets = "[" + s + "]"
    End Function
    '
    ' checks whether the pressed key is a number (or backspace / Ctrl+A).
    '
    ' Usage: e.Handled = Not isKeyNumeric(e.KeyChar) ' true if matches a key from filter
    '
    Function isKeyNumeric(ByVal keyChar As Char) As Boolean
        isKeyNumeric = InStr("0123456789" + vbBack + Chr(1), keyChar) > 0
    End Function

    Function isKeyHexDigit(ByVal keyChar As Char) As Boolean
        isKeyHexDigit = InStr("0123456789" + "abcdefABCDEF" + vbBack + Chr(1), keyChar) > 0
    End Function
    '
    ' contains 1 or more numbers (no spaces).
    ' I.e. ^[0-9]+$
    '
    Function isStringUint(ByVal str As String) As Boolean
        If (str Is Nothing) Then
            Return False
        End If
        If (str.Length < 1) Then
            Return False
        End If

        For i As Integer = 0 To str.Length - 1
            ' Like "#" matches one digit 0-9. Signs, spaces and decimal points fail, and there is
            ' no upper limit on the value.
            If (str(i) Like "#" = False) Then
                Return False
            End If
        Next

        Return True
    End Function
    '
    ' return true if text is a number equal to zero, false if string is empty or not a number.
    '
    Function isText_0(ByVal text As String) As Boolean
        If String.IsNullOrEmpty(text) Then
            Return False
        End If
        If Not IsNumeric(text) Then
            Return False
        End If

        Try
            ' IsNumeric has already filtered the text, so "0.00" counts as zero.
            Return Val(text) = 0
        Catch ex As Exception
            Return False
        End Try

    End Function
    '
    ' parameter list can be predefined in XML, so user can't add custom values.
    '
    Sub initComboBoxWithListFromParameter(ByVal cb As ComboBox, ByVal key As String)
        Dim parameter1 As CParameter = myReaderSettings.FindParameterFromKey(key)
        If (parameter1 Is Nothing) Then
            Return
        End If

        ' fill comboBox with CDropdownItems and set Name/ItemData:
        ' note: valueMember must be string!
        cb.BindingContext = New BindingContext() ' weird, but this fixes incorrect values when switching between drop down lists
        cb.DataSource = parameter1.ListItems
        cb.DisplayMember = "Name"
        cb.ValueMember = "ItemData"
        ' No item is preselected after binding.
        cb.SelectedIndex = -1

    End Sub

    Public Function replaceControlCharacters(ByVal text As String) As String
        If (text Is Nothing OrElse text.Length < 1) Then
            Return text
        End If
        ' A literal "\t" already in the text is restored as a tab, so restoreControlCharacters
        ' does not always give back the original text.
        text = Replace(text, ControlChars.Tab, "\t")
        text = Replace(text, ControlChars.Cr, "\r")
        replaceControlCharacters = Replace(text, ControlChars.Lf, "\n")
    End Function

    Public Function restoreControlCharacters(ByVal text As String) As String
        If (text Is Nothing OrElse text.Length < 1) Then
            Return text
        End If
        text = Replace(text, "\t", ControlChars.Tab)
        text = Replace(text, "\r", ControlChars.Cr)
        restoreControlCharacters = Replace(text, "\n", ControlChars.Lf)
    End Function

    Public Sub Wait(ByVal ms As Integer)
        ' The event is never set, so this always blocks the calling thread for the full ms without
        ' pumping messages. -1 waits forever.
        Using manualEvent As New Threading.ManualResetEvent(False)

            manualEvent.WaitOne(ms)

        End Using
    End Sub
    Public Sub updateComboBoxDataSource(ByVal cb As ComboBox, ByVal ds As Object)
        'remember/restore selected index (as changing the datasource resets the selectedindex)
        Dim selectedIndex As Integer = cb.SelectedIndex
        cb.DataSource = ds
        ' The old index must still exist in the new list, otherwise setting SelectedIndex throws.
        cb.SelectedIndex = selectedIndex
        cb.Refresh()
    End Sub
    '
    'Shorten path
    '
    Public Function PathShorten(ByVal Path As String, ByVal Length As Integer, TextFont As System.Drawing.Font) As String
        'http://www.codeproject.com/Articles/9056/Path-ShortenerC-Visual-Basic

        Dim DirArray() As String = Split(Path, "\")
        Dim sb As New System.Text.StringBuilder(Path.Length)
        Dim FileString As String = DirArray(DirArray.Length - 1)
        Dim ReturnString As String = ""

        ' A path that already fits is returned whole. Otherwise leading folders are added while
        ' "folders\...\file" still fits, so "C:\data\farm\f.txt" may become "C:\data\...\f.txt".
        ' If even the first folder does not fit, the result is "".
        If (System.Windows.Forms.TextRenderer.MeasureText(Path, TextFont).Width < Length) Then
            pathShorten = Path
            Return pathShorten
        End If

        For TmpInt As Integer = 0 To DirArray.Length - 1
            sb.Append(DirArray(TmpInt) + "\")
            If System.Windows.Forms.TextRenderer.MeasureText(sb.ToString + "...\" + FileString, TextFont).Width >= Length Then
                Return ReturnString
            End If
            ReturnString = sb.ToString + "...\" + FileString
        Next


        Return ReturnString


    End Function
    '
    ' show form. If translationTool is active, set owner.enabled to false.
    '
    Function openDialog(ByVal f As Form, ByVal owner As Form) As DialogResult
        If Not translationToolActive Then
            Return f.ShowDialog()
        End If

        myForm1.Enabled = False
        f.Show(owner) ' This defines a Form as Owner of the current Form

        ' wait until ToolForm wants to close
        While myForm1.Enabled = False
            modUtl.Wait(100)
            Application.DoEvents()
        End While
        Return f.DialogResult
    End Function

    ''' <summary>
    ''' "COM1" -> "COM: 1". Can handle "COM123" as well.
    ''' </summary>
    Public Function formatComPortName(ByVal portName As String) As String
        ' Digits are collected from the end backwards, so "COM12" gives "COM: 12". A name without
        ' trailing digits is returned unchanged.
        Dim txt As String = ""

        For i As Integer = portName.Length - 1 To 0 Step -1
            Dim digit As String = portName.Substring(i, 1)
            If Not IsNumeric(digit) Then
                Exit For
            End If
            txt = digit + txt
            ' adding current digit to start of numbers gradually constructed from the end of string.
        Next
        If (txt.Length > 0) Then
            Return portName.Substring(0, portName.Length - txt.Length) + ": " + txt
        End If
        Return portName
    End Function
    '
    '  Update the tooltip of a listbox to show item text that doesn't fit in the listbox
    '
    Sub ListBoxMouseMove(ByVal lb As ListBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim szTip As String = ""
        If e.Button = MouseButtons.None Then ' No buttons are down 
            With lb
                Dim oPoint As Point = .PointToClient(Cursor.Position)
                Dim iIndex As Integer = .IndexFromPoint(oPoint) 'Take the Index of the item at the position

                If iIndex >= 0 Then
                    Dim s As String = .Items(iIndex).ToString
                    Dim forceContinue As Boolean = False

                    ' For a TabPage item, its Text is measured instead of ToString. A set
                    ' ToolTipText is shown regardless of width.
                    If TypeOf .Items(iIndex) Is TabPage Then
                        Dim tp As TabPage = .Items(iIndex)
                        If Not tp.ToolTipText = "" Then
                            szTip = tp.ToolTipText 'this tooltip doesn't really work...
                            forceContinue = True
                        Else
                            s = tp.Text
                        End If

                    End If

                    If Not forceContinue Then
                        Using g As System.Drawing.Graphics = .CreateGraphics
                            Dim textWidth As Double = g.MeasureString(s, .Font, 0, StringFormat.GenericTypographic).Width
                            ' The tip appears only when the item text is wider than the list box
                            ' client area.
                            If CInt(textWidth) > .ClientRectangle.Width Then
                                szTip = s
                            End If
                        End Using
                    End If
                End If
            End With
        End If

        ' SetToolTip is only called when the text changes, so the tooltip is not reset on every
        ' mouse move. An empty text hides it.
        If oToolTip.GetToolTip(lb) <> szTip Then 'avoid wild display and some flicker
            oToolTip.SetToolTip(lb, szTip)
        End If
    End Sub

    Sub ListBoxMouseLeave(ByVal lb As ListBox)
        oToolTip.SetToolTip(lb, "")
    End Sub

    Function ctrl_shift_pressed() As Boolean
        Return True
    End Function

    '
    ' same as InRange:
    '
    Public Function minMax(ByVal i As Integer, ByVal minVal As Integer, ByVal maxVal As Integer, Optional ByVal iDef As Integer = 0) As Integer
        Try
            ' If minVal is greater than maxVal, the second check wins: minMax(5, 10, 3) returns 3.
            If i < minVal Then
                i = minVal
            End If
            If i > maxVal Then
                i = maxVal
            End If

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & Err.Description & ") in modUtl")
        End Try
        Return i

    End Function

    ''' <summary>
    ''' Val reads only the leading number, so "12abc" gives 12 and "abc" gives 0, which is then
    ''' clamped. The conversion to Integer rounds half to even, so "7.5" gives 8. iDef is returned
    ''' only when that conversion overflows.
    ''' </summary>
    Public Function valMinMax(ByVal s As String, ByVal minVal As Integer, ByVal maxVal As Integer, Optional ByVal iDef As Integer = 0) As Integer
        Try
            valMinMax = iDef
            Dim i As Integer = Val(s)
            If i < minVal Then
                i = minVal
            End If
            If i > maxVal Then
                i = maxVal
            End If
            valMinMax = i

        Catch ex As Exception
            MsgBox("Error " & Err.Number & " (" & Err.Description & ") in modUtl")
        End Try


    End Function
    '
    ' Justify number to 1 character 
    '
    Public Function p1(ByVal i As Integer) As String
        ' The D formats pad with zeros but never truncate: p2(7) gives "07", p2(123) gives "123",
        ' and p2(-5) gives "-05".
        p1 = String.Format("{0:D1}", i)
    End Function
    '
    ' Justify number to 2 characters 
    '
    Public Function p2(ByVal i As Integer) As String
        p2 = String.Format("{0:D2}", i)
    End Function
    '
    ' Justify number to 3 characters 
    '
    Public Function p3(ByVal i As Integer) As String
        p3 = String.Format("{0:D3}", i)
    End Function

    Public Function stringArrayContains(strArray() As String, strSearch As String) As Boolean
        ' Comparison ignores case. Null array items throw.
        Dim strSearchLower As String = strSearch.ToLower
        For Each item As String In strArray
            If item.ToLower = strSearchLower Then
                Return True
            End If
        Next
        Return False
    End Function
    '
    ' remove substring from textbox content
    '
    Public Sub tb_remove(ByVal tb As TextBox, ByVal strRemove As String)
        Dim s As String = tb.Text.Replace(strRemove, "")
        ' Text is reassigned only when something was removed, so TextChanged is not raised
        ' needlessly.
        If s <> tb.Text Then tb.Text = s
    End Sub
    Public Function removeIllegalCharacters(ByVal filename As String, Optional ByVal strReplace As String = "_") As String
        ' Each invalid character becomes one strReplace: "a<>b" gives "a__b".
        Return String.Join(strReplace, filename.Split(System.IO.Path.GetInvalidFileNameChars()))
    End Function
    ''' <summary>
    ''' Extract high byte
    ''' </summary>
    Public Function hiByte(ByVal u16 As UShort) As Byte
        ' For &H1234, hiByte gives &H12 and loByte gives &H34.
        Return CByte((u16 >> 8) And 255)
    End Function
    ''' <summary>
    ''' Extract low byte
    ''' </summary>
    Public Function loByte(ByVal u16 As UShort) As Byte
        Return CByte(u16 And 255)
    End Function
    ''' <summary>
    ''' Copy selection of listbox items to system clipboard.
    ''' </summary>
    ''' <param name="lb">list box containing selected items</param>
    Sub lb_copyToClipBoard(ByVal lb As ListBox)
        If (lb.SelectedIndices.Count < 1) Then
            Return
        End If

        ' create newline separated list (clipboarded text can be pasted as multiple lines):
        Dim sb As System.Text.StringBuilder = New Text.StringBuilder()
        ' Lines follow the order of SelectedIndices.
        For Each listBoxEntry As Object In lb.SelectedIndices
            If sb.Length > 0 Then
                sb.AppendLine()
            End If
            sb.Append(lb.Items(CInt(listBoxEntry)).ToString)
        Next


        ' Clipboard failures are swallowed, so a failed copy leaves no trace.
        Try
            Clipboard.Clear()
            Clipboard.SetText(sb.ToString())
        Catch ex As Exception
        End Try

    End Sub

    Public Function sformat(ByVal [string] As Object, ByVal ParamArray args As Object()) As String
        ' The escapes are expanded before formatting, and the object must be a String at run time.
        ' Unbalanced braces make String.Format throw.
        [string] = [string].replace("\n", ControlChars.Lf)
        [string] = [string].replace("\r", ControlChars.Cr)
        [string] = [string].replace("\t", ControlChars.Tab)
        sformat = String.Format([string], args)
    End Function
    ''' <summary>
    ''' Show exception in Msg Box
    ''' </summary>
    Public Sub MsgBoxException(ByVal ex As Exception)
        MsgBox(ex.Message & ControlChars.CrLf + ControlChars.CrLf & ex.StackTrace, MsgBoxStyle.Critical)
    End Sub
    ''' <summary>
    ''' Remove everything from the first occurrence of the null character onwards.
    ''' </summary>
    ''' <param name="s">String</param>
    ''' <returns>String</returns>
    Public Function removeNullCharacter(ByVal s As String) As String
        ' For example, "ab" + NullChar + "cd" becomes "ab".
        Dim x As Integer = s.IndexOf(ControlChars.NullChar)

        If (x >= 0) Then
            Return s.Substring(0, x)
        End If

        Return s
    End Function
    ''' <summary>
    ''' Make hexadecimal string from byte array
    ''' </summary>
    ''' <param name="ba">byte array</param>
    ''' <returns>hexadecimal String</returns>
    Function BytesToHex(ByVal ba() As Byte) As String
        Dim hex As Text.StringBuilder = New Text.StringBuilder()

        ' A null array gives "" here, whereas byteArrayToHex needs a non-null array.
        If (ba Is Nothing) Then
            Return ""
        End If

        For Each b As Byte In ba
            hex.AppendFormat("{0:X2}", b)
        Next b

        Return hex.ToString()
    End Function
    ''' <summary>
    ''' Extract bytes from Hexadecimal String
    ''' </summary>
    ''' <param name="s">String</param>
    ''' <returns>Byte array</returns>
    Public Function HexToBytes(ByVal s As String) As Byte()
        Dim bytes As List(Of Byte) = New List(Of Byte)

        Dim size As Integer = s.Length
        Dim loopmax As Integer = size \ 2
        If (size Mod 2 = 0) Then
            loopmax = loopmax - 1 ' array starts at 0!
        Else
            s = "0" + s
        End If

        ' Each pass reads two characters at i * 2. For "0ABC", loopmax is 1, so i runs 0 to 1. A
        ' length of 4 gives 4 \ 2 - 1 = 1 as well.
        For i As Integer = 0 To loopmax
            Try
                bytes.Add(Convert.ToByte(s.Substring(i * 2, 2), 16))
            Catch ex As Exception
                Exit For
            End Try
        Next

        Return bytes.ToArray()
    End Function
    '
    ' split text to lines
    '
    Function getAllTextLines(ByVal text As String) As String()
        Dim lines As New List(Of String)
        ' ReadLine accepts CR, LF and CRLF. A trailing line break adds no empty line, and empty
        ' text gives an empty array.
        Dim oStringReader As New System.IO.StringReader(text)
        Do
            Dim sLine As String = oStringReader.ReadLine()
            If sLine Is Nothing Then
                Exit Do
            End If
            lines.Add(sLine)
        Loop
        Return lines.ToArray()
    End Function
    '
    ' remove a leading non-numeric character from the temperature string
    '
    Public Function getTemperatureFormDownloadString(ByVal strTemperature As String) As String

        ' Strings shorter than two characters are returned untouched. Otherwise one leading
        ' non-digit other than a minus sign is dropped, so "+21.5" becomes "21.5".
        If strTemperature.Length() < 2 Then
            Return strTemperature
        End If

        If Not IsNumeric(strTemperature.Substring(0, 1)) AndAlso strTemperature(0) <> "-"c Then
            Return strTemperature.Substring(1) ' remove first character
        End If

        Return strTemperature
    End Function
    '
    ' set unique virtual ID in WPD mode
    '
    Public Function generateVID(ByVal strPrefix As String, ByVal strEID As String, ByVal numDigits As Integer) As String

        Try
            Dim vid As String = Right(strEID, numDigits)
            If vid.Length > 20 Then ' can't exceed 20 anyway
                Return Right(vid, 20)
            End If
            Dim spaceLeft As Int32 = 20 - vid.Length
            If strPrefix.Length > spaceLeft Then
                strPrefix = Right(strPrefix, spaceLeft)
            End If
            Return strPrefix + vid

        Catch ex As Exception
            If strEID.Length > 20 Then
                Return Right(strEID, 20)
            Else
                Return strEID
            End If
        End Try

    End Function
    ''' <summary>
    ''' Set NumericUpDown maximum and value.
    ''' </summary>
    Public Sub numericUpDown_set_value(ByVal nud As NumericUpDown, ByVal value As Int32, ByVal max As Int32)
        ' Setting Value above the current Maximum throws, so the value is parked at Minimum before
        ' the range changes. value must not be below nud.Minimum.
        If max > nud.Maximum Or value > nud.Maximum Then
            nud.Value = nud.Minimum
        End If

        nud.Maximum = max
        If (value > max) Then
            value = max
        End If
        nud.Value = value
    End Sub
    ''' <summary>
    ''' Move and resize Control according to change in size in its parent control
    ''' </summary>
    ''' <param name="c">Control to move and resize</param>
    ''' <param name="originalRect">Original Control rectangle</param>
    ''' <param name="parentRect">Parent rectangle after resize</param>
    ''' <param name="originalParentRect">Original parent rectangle</param>
    Public Sub moveControl(ByVal c As Control, ByVal originalRect As System.Drawing.Rectangle, ByVal parentRect As System.Drawing.Rectangle, ByVal originalParentRect As System.Drawing.Rectangle)

        ' Each edge keeps its share of the parent. A left of 50 in a 200-wide parent becomes 75 in
        ' a 300-wide one. A zero original parent width or height makes the conversion to Integer
        ' throw.
        Dim x As Double = (originalRect.Left / originalParentRect.Width) * parentRect.Width
        Dim y As Double = (originalRect.Top / originalParentRect.Height) * parentRect.Height
        Dim width As Double = (originalRect.Width / originalParentRect.Width) * parentRect.Width
        Dim height As Double = (originalRect.Height / originalParentRect.Height) * parentRect.Height

        c.Bounds = New System.Drawing.Rectangle(CInt(x), CInt(y), CInt(width), CInt(height))
    End Sub

    Public Sub printLoadedForms()
        For Each frm As Form In My.Application.OpenForms
        Next
    End Sub
    ''' <summary>
    ''' Make TextBox selects all text when focus is moved to it.
    ''' </summary>
    Public Sub Textbox_selectAllOnFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Obtain a reference to the TextBox receiving focus.
        Dim selectBox As TextBox = CType(sender, TextBox)
        selectBox.SelectAll()

    End Sub
    ''' <summary>
    ''' Calculate CRC32 checksum for Byte array
    ''' </summary>
    Public Function gcb(ByVal byteArray() As Byte) As Byte()
        ' The byte order follows BitConverter.IsLittleEndian, so on x86 and x64 the least
        ' significant byte comes first.
        Dim ba() As Byte = BitConverter.GetBytes(Crc32.ComputeChecksum(byteArray))
        Return ba
    End Function
    ''' <summary>
    ''' Decode function from one rev of Web page to be returned from server (not used..)
    ''' </summary>
    Function com_option(ByVal output As String) As String
        Dim input() As Byte = Convert.FromBase64String(output)
        Dim result As System.Text.StringBuilder = New System.Text.StringBuilder()
        Dim x As Integer = 0
        Do While x < input.Length - 1
            Dim y1 As Byte = input(x)
            x = x + 1
            Dim y2 As Byte = input(x)
            x = x + 1
            Dim y4 As Byte = input(x)
            x = x + 1
            Dim y3 As Byte = y4 And y2
            result.Append((Chr(y3)))
            result.Append(Chr(CInt(y1) Xor y2))

            result.Remove(result.Length - 2, 1)
        Loop

        Return result.ToString()
    End Function
    ''' <summary>
    ''' Remove any leading "v" character from string (e.g. when it contains version number).
    ''' </summary>
    ''' <param name="str">string to edit</param>
    ''' <returns>String (with any leading V removed)</returns>
    Public Function remove_leading_v_from_string(ByVal str As String) As String
        If (String.IsNullOrEmpty(str)) Then
            Return ""
        End If

        ' test first char:
        Select Case str(0)
            Case "V"c, "v"c
                str = str.Substring(1)
                Exit Select
        End Select

        Return str

    End Function
End Module
