' Lets the user edit a printer barcode configuration string in a rich text box and move it between
' that box, text files and the connected reader. Reading sends XGNCFG and copies the second reply
' field into the box, while writing sends the box text with XSNCFG. The get and set buttons are
' enabled only while the connection reports connected. That state is rechecked whenever the shared
' broadcaster announces a connection change or a GUI update request. File load and save use
' dialogs opened in the configuration folder, and an example string can be pasted in as a starting
' point.
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms


Public Class FormBarcodeCustomConfig

    ' messages from other threads or message pumps or different forms, so that they may update the GUI
    Private WithEvents broadcaster As CBroadCaster = myBroadCaster

    ''' <summary>
    ''' Sample shown by the Example button; it only fills the text box and reaches the reader only
    ''' if the user then presses Set.
    ''' </summary>
    Private Const strConfigExample As String = "^XA" & _
        "^MNM,0" & _
        "^MMP,Y" & _
        "^FO70,20^BCN,100,N,N,N,N^FD>5%CCD%%NIC%^FS" & _
        "^CFA,27,15" & _
        "^FO0,130^FB410,1,0,C,0^FD%CCD%%NIC%^FS" & _
        "^FO0,160^FB410,1,0,C,0^FDID:%UIF%^FS" & _
        "^XZ"

    ''' <summary>
    ''' Passes the reader's stored configuration back through the ByRef argument and returns the
    ''' command result as an Integer. The argument is overwritten only when the command returns OK
    ''' and the reply has at least two fields. With a one-field OK reply the caller's value stays as
    ''' passed, so getConfigFromReader, which passes "", would then empty the box.
    ''' </summary>
    Private Function getBarcodeCustomConfigString(ByRef strConfigBytes As String) As Integer

        Dim result As enumCommandResult
        result = sendCommand("XGNCFG|0")
        If result = enumCommandResult.OK Then
            Dim items() As String = myRxMachine.SubItems(1)
            If items.Length > 1 Then
                strConfigBytes = items(1)
            End If
        End If
        Return result

    End Function

    ''' <summary>
    ''' Sends the box text as the last argument, after a zero and an empty string;
    ''' sendConfigToReader decides what counts as success.
    ''' </summary>
    Private Function setBarcodeCustomConfigString(ByVal strConfigBytes As String) As Integer
        Return sendCommand("XSNCFG", 0, "", strConfigBytes)
    End Function

    ''' <summary>
    ''' Only the two reader buttons depend on the connection; file, example, clear and close stay
    ''' usable while disconnected.
    ''' </summary>
    Private Sub updateGUI()
        Dim bConnected As Boolean = myConnection.Connected
        Me.ButtonGetCustomString.Enabled = bConnected
        Me.ButtonSetCustomString.Enabled = bConnected
    End Sub

    Private Sub broadcaster_BroadcastReceived(ByVal messageId As CBroadCaster.BroadcastMessageId, ByVal iParameter As Integer) Handles broadcaster.BroadcastReceived
        Select Case messageId
            Case CBroadCaster.BroadcastMessageId.MSG_CONNECTION_MADE
                updateGUI()
            Case CBroadCaster.BroadcastMessageId.MSG_CONNECTION_LOST
                updateGUI()
            Case CBroadCaster.BroadcastMessageId.CMD_UPDATE_GUI
                updateGUI()
            ' Disable and enable requests are received but leave the controls as they are.
            Case CBroadCaster.BroadcastMessageId.CMD_DISABLE_GUI
            Case CBroadCaster.BroadcastMessageId.CMD_ENABLE_GUI
        End Select
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim result As System.Windows.Forms.CreateParams = MyBase.CreateParams
            With result
                ' Adds a fixed bit to the class style inherited from the base form before the
                ' window is created.
                .ClassStyle = .ClassStyle + &H20000
            End With
            Return result
        End Get
    End Property

    Private Sub clear()

        Me.RichTextBoxCustomString.Clear()

    End Sub
    Private Sub showExample()

        Me.RichTextBoxCustomString.Text = strConfigExample

    End Sub

    Private Sub loadFromFile()

        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Text (*.txt)|*.txt"
        openFileDialog1.Title = "Load Printer Barcode Config"
        openFileDialog1.InitialDirectory = myPath.Path_configuration

        If openFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Repaints the form once the dialog has closed, before the file is read.
            Me.Refresh()
            Try
                Dim filecontents As String = My.Computer.FileSystem.ReadAllText(openFileDialog1.FileName)
                Me.RichTextBoxCustomString.Text = filecontents
            Catch ex As Exception
                MsgBoxException(ex)
            End Try
        End If

    End Sub

    Public Function saveToFile() As DialogResult

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Text (*.txt)|*.txt"
        saveFileDialog1.Title = "Save Printer Barcode Config"
        saveFileDialog1.InitialDirectory = myPath.Path_configuration
        saveFileDialog1.DefaultExt = "txt"

        ' The function name holds the return value, so each early exit below reports whatever it
        ' currently holds.
        saveToFile = saveFileDialog1.ShowDialog()

        If saveToFile <> System.Windows.Forms.DialogResult.OK Then
            Exit Function
        End If

        ' A name rejected by CPath is reported as Cancel, so a caller cannot tell it apart from
        ' the user cancelling.
        If CPath.is_fileName_allowed(saveFileDialog1.FileName) = False Then
            saveToFile = System.Windows.Forms.DialogResult.Cancel
            Exit Function
        End If

        Try
            ' False makes the write replace an existing file rather than append to it.
            My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, Me.RichTextBoxCustomString.Text, False)
        Catch ex As Exception
            ' A write error is shown, but the function still returns OK.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Function

    Private Sub getConfigFromReader()

        Dim strConfigBytes As String = ""
        Dim result As Integer = getBarcodeCustomConfigString(strConfigBytes)
        ' On failure the box is left unchanged and the numeric result code is shown.
        If result = enumCommandResult.OK Then
            Me.RichTextBoxCustomString.Text = strConfigBytes
        Else
            CGuiHelper.MsgBoxError("failed to read configuration from reader", result)
        End If

    End Sub

    Private Sub sendConfigToReader()

        Dim result As Integer = setBarcodeCustomConfigString(Me.RichTextBoxCustomString.Text)
        ' Only OK_emptyAnswer counts as success here; any other code, including
        ' OK, is reported as a failure.
        If result = enumCommandResult.OK_emptyAnswer Then
            CGuiHelper.MsgBoxInfo("Printer barcode configuration updated successfully!")
        Else
            CGuiHelper.MsgBoxError("failed to set configuration in reader", result)
        End If

    End Sub

    Private Sub ButtonSetCustomString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSetCustomString.Click

        sendConfigToReader()

    End Sub

    Private Sub ButtonGetCustomString_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetCustomString.Click

        getConfigFromReader()

    End Sub

    Private Sub ButtonExample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExample.Click

        showExample()

    End Sub

    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click

        clear()

    End Sub

    Private Sub ButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoad.Click

        loadFromFile()

    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        saveToFile()

    End Sub
End Class
