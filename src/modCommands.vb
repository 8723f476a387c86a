Imports System.Text
Imports Selverix.util
Imports Selverix.global_constants
Imports System.Threading

Module modCommands
    ' *****************************************************************************************************************************
    ' Calypso 1.6.0 CSV
    ' commands supported: codes return values: arguments request value:
    '                       OK ERROR + see list in Firmware v1.0.0 or later
    ' *****************************************************************************************************************************
    Public commandTimeout As Single = 5
    Public receiveCallBack As callBack

    Public Const CMD_GET_VERSION = "CSV"
    Public Const CMD_GET_SERIALNO = "CSS"
    Public Const CMD_GET_MEMINFO = "XGMEMINFO"

    Public Const CMD_SET_CLOCK = "XSCLOCK"
    Public Const CMD_GET_MEMORY = "XGMEM"
    Public Const CMD_GET_MEMORY_WITH_ALERTS = "XGMEMA"
    Public Const CMD_GET_DATBASE_STATE = "XGDBSTAT"
    Public Const CMD_INIT_DATBASE = "XIDB"
    Public Const CMD_INIT_DATBASE_FIELD = "XIDBFIELD"
    Public Const CMD_GET_DATBASE_FIELD = "XGDBFIELD"
    Public Const CMD_ERASE_TAGLIST = "XETAGLIST"
    Public Const CMD_GET_TAGLIST = "XGTAGLIST"

    Public Const CMD_GET_ALERTSTRING = "XGALERT"
    Public Const CMD_ERASE_ALERTSTRING = "XEALERT"
    Public Const CMD_SET_ALERTSTRING = "XSALERT"
    Public Const CMD_GET_DATBASE_VERSION = "XGDBVER"
    Public Const CMD_GET_DATBASE_INFO = "XGDBINFO"

    Public Const CMD_GET_DATASET = "XGDATASET"
    Public Const CMD_SET_DATASET = "XSDATASET"
    Public Const CMD_APPEND_DATASET = "XADATASET"
    Public Const CMD_UPDATE_DATASET = "XUDATASET"
    Public Const CMD_ERASE_DATASETS = "XEDATASETS"

    Public Const CMD_SET_OPTIONLIST = "XSELD"
    Public Const CMD_GET_OPTIONLIST = "XGELD"
    Public Const CMD_SET_OPTIONLISTOPTION = "XSELO"
    Public Const CMD_GET_OPTIONLISTOPTION = "XGELO"
    Public Const CMD_GET_READERSTRINGS = "XGSTRINGS"

    Public Const CMD_GET_DATBASE_LIST = "XLDB"
    Public Const CMD_GET_DATBASE_SELECTED = "XGDB"
    Public Const CMD_SET_DATBASE_SELECTED = "XSDB"
    Public Const CMD_GET_SCREEN = "XGSCREEN"

    Public Const CMD_GET_HOTKEY_CONFIG = "XGQMENU"
    Public Const CMD_SET_HOTKEY_CONFIG = "XSQMENU"
    Public Const CMD_ERASE_HOTKEY_CONFIG = "XEQMENU"
    Public Const CMD_LIST_HOTKEY_CONFIG = "XLQMENU"

    Public Const CMD_GET_PARAMETER_VALUE = "XGPARV"
    Public Const CMD_SET_PARAMETER_VALUE = "XSPARV"

    Public Const CMD_INIT_TASK_DEFINITIONS = "CIB"
    Public Const CMD_ERASE_TASKDATA = "CEW"
    Public Const CMD_RESTART_AS_MSD = "XRMSC"

    Public Delegate Sub callBack(ByVal numItems As Integer)
    ''' <summary>
    ''' Error codes are negative; a command that succeeded returns its item count, so callers can
    ''' compare the return with OK (echo, one data item and OK) or OK_emptyAnswer (echo and OK).
    ''' </summary>
    Public Enum enumCommandResult
        OK = 3
        OK_emptyAnswer = 2
        result_OK = 0
        result_TIMEOUT = -1
        result_PortError = -2
        result_ErrorReceived = -3
        result_ErrorTransmit = -4
    End Enum

    ' ********************************************************************************
    ' buildCommand
    ' compose the command line with a variable number of optional arguments
    ' ********************************************************************************
    Public Function buildCommand(ByVal command As String, ByVal ParamArray arguments() As String)
        ' This joins with "|" but adds no brackets, so buildCommand("XSDB", "2") gives "XSDB|2".
        Dim item As String = command
        For Each argument As String In arguments
            item = item & "|" & argument
        Next
        Return item
    End Function
    ' *****************************************************************************************************************************
    ' cmd_getVersion
    ' Send a command to the reader. Return immediately after command is written, 
    ' so reader has to send his item and we need to catch it (must be polled every 50ms)
    ' Return the reader's version string 
    ' e.g. Version: V1.6.0 (CSV)
    ' *****************************************************************************************************************************
    Public Function cmd_getVersion() As String
        Dim version As String
        Dim numItems As Integer
        Dim x() As String

        version = ""
        numItems = sendCommand(CMD_GET_VERSION)
        If numItems > 0 Then
            ' Item 1 must split into exactly one part; otherwise an empty string is returned.
            x = myRxMachine.SubItems(1)
            If x.Length = 1 Then version = x(0)
        End If
        Return version
    End Function
    ' *****************************************************************************************************************************
    ' cmd_getSerialNo
    ' CSS
    ' output to MsgBox
    ' *****************************************************************************************************************************
    Public Sub cmd_getSerialNo()
        Dim numItems As Integer

        numItems = sendCommand(CMD_GET_SERIALNO)
        ' Item 1 is the data line between the echo and the OK answer.
        If numItems = 3 Then
            MsgBox(myRxMachine.Item(1), MsgBoxStyle.Information, "APR SerialNo")
        End If
    End Sub
    ' ********************************************************************************
    ' cmd_getMemInfo
    ' *****************************************************************************************************************************
    Public Sub cmd_getMemInfo()
        Dim numItems As Integer
        Dim x() As String

        numItems = sendCommand(CMD_GET_MEMINFO)
        If numItems = 3 Then
            x = myRxMachine.SubItems(1)
            ' The six parts are three used/max pairs. {0} is the line break, so the parts start at
            ' {1}.
            If x.Length = 6 Then
                MsgBox(String.Format("Datasets: {1}/{2}{0}Taglist: {3}/{4}{0}ActionCodes: {5}/{6}",
                                New String() {(vbCrLf), x(0), x(1), x(2), x(3), x(4), x(5)}).ToString, MsgBoxStyle.Information, "APR Memory Info (Classic Mode)")
            End If
        End If
    End Sub
    ' *****************************************************************************************************************************
    ' cmd_getDatabaseVersion
    ' XGDBVER
    ' *****************************************************************************************************************************
    Public Sub cmd_getDatabaseVersion()
        Dim numItems As Integer
        Dim x() As String

        numItems = sendCommand(CMD_GET_DATBASE_VERSION)
        If numItems = 3 Then
            x = myRxMachine.SubItems(1)
            If x.Length >= 2 Then
                ' An empty database version is shown as " ---" so the line is not left blank.
                If x(1).Length < 1 Then x(1) = " ---"
                MsgBox(String.Format("DB engine: {1}{0}Database: {2}",
                                     New String() {(vbCrLf), x(0), x(1)}).ToString,
                                     MsgBoxStyle.Information, "APR Database version")
            End If
        End If
    End Sub
    ' *****************************************************************************************************************************
    ' cmd_getDatabaseState
    ' XGDBSTAT
    ' *****************************************************************************************************************************
    Public Sub cmd_getDatabaseState()
        Dim numItems As Integer
        Dim x() As String

        numItems = sendCommand(CMD_GET_DATBASE_STATE)
        If numItems = 3 Then
            x = myRxMachine.SubItems(1)
            ' Fields: 4/10 - Datasets: 0/1000|0100
            If x.Length = 4 Then
                MsgBox(String.Format(
                        "Fields: {1} / initialized: {2}{0}Datasets: {3} / Max: {4}",
                        New String() {(vbCrLf), x(1), x(0), x(2), x(3)}).ToString,
                        MsgBoxStyle.Information, "APR Database Info")
            End If
        End If
    End Sub
    ' *****************************************************************************************************************************
    ' cmd_getDatabaseParameter
    ' XGDBINFO
    ' *****************************************************************************************************************************
    Public Sub cmd_getDatabaseInfo()
        Dim numItems As Integer
        Dim x() As String

        numItems = sendCommand(CMD_GET_DATBASE_INFO)
        ' DB engine version: 1.1.0 Database version: 1
        '             Fields: 5/20 - Datasets: 2/2000|0400
        If numItems = 3 Then
            x = myRxMachine.SubItems(1)
            If x.Length >= 6 Then
                If x(1).Length < 1 Then x(1) = " ---"
                MsgBox(String.Format(
                        "DB engine: {1}{0}Database: {2}{0}Fields: {3} / initialized: {4}{0}Datasets: {5} / Max: {6}",
                        New String() {(vbCrLf), x(0), x(1), x(2), x(3), x(4), x(5)}).ToString,
                        MsgBoxStyle.Information, "APR Database Info")
            End If
        End If
    End Sub
    ' *****************************************************************************************************************************
    ' cmd_getDatabaseFields
    ' XGDBFIELD
    ' *****************************************************************************************************************************
    Public Sub cmd_getDatabaseFields()
        Dim i As Integer
        Dim numItems As Integer
        Dim x() As String
        Dim s As String

        numItems = sendCommand(CMD_GET_DATBASE_FIELD)
        If numItems >= 3 Then
            ' Item 0 is the echo and the last item is the OK answer, so items 1 to Count - 2 are
            ' field lines. A reply of 7 items gives 5 fields.
            numItems = myRxMachine.Count - 2
            s = ""
            For i = 1 To numItems
                x = myRxMachine.SubItems(i)
                ' A single line with fewer than three parts ends the method with no message, and
                ' the lines already collected are discarded.
                If x.Length < 3 Then GoTo abc
                ' Lines with five or more parts also show flags and type, while three or four
                ' parts show only name and length. x(0) must be numeric for CInt.
                If x.Length > 4 Then
                    s = s & String.Format("Field {0:00} - Name: {1} / Length: {2} / Flags: {3} / Type: {4}{5}", CInt(x(0)), x(1), x(2), x(3), x(4), vbCrLf)
                Else
                    s = s & String.Format("Field {0:00} - Name: {1} / Length: {2}{3}", CInt(x(0)), x(1), x(2), vbCrLf)
                End If
            Next
            MsgBox(s.ToString, MsgBoxStyle.Information, "APR Database Fields")
        End If
abc:
    End Sub
    ' *****************************************************************************************************************************
    ' cmd_getDatabaseList
    ' XLDB
    ' *****************************************************************************************************************************
    Public Sub cmd_getDatabaseList()
        Dim i As Integer
        Dim numItems As Integer
        Dim x() As String
        Dim s As New StringBuilder
        Dim currentlySelectedDB As Integer = -1
        Dim availableDBs As Integer = 0
        Dim currentlySelectedStr As String = String.Empty

        ' first get the currently selected RFID database
        '
        numItems = sendCommand(CMD_GET_DATBASE_SELECTED)
        ' A three-item reply holds the echo, one data line and the OK answer. If this query fails,
        ' currentlySelectedDB stays -1 and no list entry gets the asterisk.
        If numItems = 3 Then
            Try
                x = myRxMachine.SubItems(1)
                currentlySelectedDB = Val(x(0))
                currentlySelectedStr = String.Format("{0}{0}Currently selected:{0}DB #{1} | '{2}' | {3} datasets", vbCrLf, x(0), x(1), x(2))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If

        ' Second actually get the list of databases
        numItems = sendCommand(CMD_GET_DATBASE_LIST)
        ' Two items means echo and OK with no database lines, which is reported as "None".
        If numItems >= 2 Then
            s.AppendLine("Databases on the device:")
            For i = 1 To myRxMachine.Count - 1
                Try
                    x = myRxMachine.SubItems(i)
                    ' Lines with fewer than three parts are skipped and not counted as databases.
                    If x.Length < 3 Then Continue For
                    ' if here we have a good line to parse
                    s.Append(String.Format("DB #{0} | '{1}' | {2} datasets", x(0), x(1), x(2)))
                    ' mark the currently selected database with an asterisk (*)
                    s.AppendLine(If(Val(x(0)) = currentlySelectedDB, " *", "")) ' need a new line
                    ' increment valid number of available databases we've parsed
                    availableDBs += 1
                Catch ex As Exception
                    ' A line that throws is reported, and the loop goes on with the next line.
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            Next
            If availableDBs < 1 Then
                s.AppendLine("None")
            Else
                ' The selected-database text is added only when at least one database line was
                ' parsed.
                s.Append(currentlySelectedStr)
            End If

            MsgBox(s.ToString, MsgBoxStyle.Information, "Databases")
        End If
    End Sub
    ' *****************************************************************************************************************************
    ' cmd_selectDatabase
    ' XSDB|
    ' *****************************************************************************************************************************
    Public Sub cmd_selectDatabase(ByVal dbNumber As Integer)
        Dim numItems As Integer
        Dim x() As String
        Dim s As New StringBuilder

        numItems = sendCommand(CMD_SET_DATBASE_SELECTED, dbNumber.ToString)
        ' Selection counts as done only when the reply is exactly the echo and the OK answer, two
        ' items.
        If numItems <> 2 Then
            MsgBox("failed to select database!", MsgBoxStyle.Critical)
            Return
        End If

        ' Now, let's get the detais of the selected database
        numItems = sendCommand(CMD_GET_DATBASE_SELECTED)
        If numItems = 3 Then
            Try
                x = myRxMachine.SubItems(1)
                ' DB #0 | 'Main database' | 2000/2000|2000
                s.AppendLine("Currently selected:")
                s.AppendLine(String.Format("DB #{0} | '{1}' | {2} datasets", x(0), x(1), x(2)))
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If
        MsgBox(s.ToString, MsgBoxStyle.Information, "Select Database")
    End Sub

    ' *****************************************************************************************************************************
    ' cmd_set_apr_clock
    ' 
    ' *****************************************************************************************************************************
    Public Function cmd_set_apr_clock() As Integer
        Dim dtm As Date
        Dim d, m, y, hr, mins, sec As String
        Dim numItems As Integer

        dtm = Now()

        ' Each part is sent unpadded, so 5 minutes goes out as "5". The year is sent as the number
        ' of years after 2000.
        d = CStr(DateAndTime.Day(dtm))
        m = CStr(Month(dtm))
        y = CStr(Year(dtm) - 2000)
        hr = CStr(DateAndTime.Hour(dtm))
        mins = CStr(Minute(dtm))
        sec = CStr(Second(dtm))

        ' The reader receives the arguments in the order year, month, day, hour, minutes, seconds.
        numItems = sendCommand(CMD_SET_CLOCK, y, m, d, hr, mins, sec)
        Return numItems ' <- return error if number if not 2

    End Function
    ' *****************************************************************************************************************************
    ' cmd_getEidTagFormatDownload(void)
    ' *****************************************************************************************************************************
    Public Function cmd_getEidTagFormatDownload() As Integer
        Dim formatNumber As Integer = -1
        Dim numItems As Integer

        ' The getter and setter pass the same two parameter arguments, 49 and 64, and these must
        ' stay in step.
        numItems = sendCommand(CMD_GET_PARAMETER_VALUE, CStr(49), CStr(64))
        ' The result stays -1 unless the reply has three items. Val turns text that does not start
        ' with a number into 0.
        If numItems = 3 Then
            Try
                formatNumber = Val(myRxMachine.Item(1))
            Catch ex As Exception
            End Try
        End If
        Return formatNumber
    End Function
    ' *****************************************************************************************************************************
    ' cmd_setEidTagFormatDownload
    ' *****************************************************************************************************************************
    Public Function cmd_setEidTagFormatDownload(ByVal formatNumber As Integer) As Integer
        cmd_setEidTagFormatDownload = sendCommand(CMD_SET_PARAMETER_VALUE, CStr(49), CStr(64), CStr(formatNumber))
    End Function
    '
    ' *****************************************************************************************************************************
    ' cmc_initTaskDefinitions
    ' raise the timeout first to say 30 secs
    ' *****************************************************************************************************************************
    Public Function cmd_initTaskDefinitions() As Integer
        Dim Errorcode As Integer
        Dim timevalue As Integer

        ' The previous timeout is put back after the call, so the 30 s limit applies to this
        ' command only.
        timevalue = commandTimeout
        commandTimeout = 30
        Errorcode = sendCommand(CMD_INIT_TASK_DEFINITIONS, _
                              CStr(1000), _
                              CStr(9))
        commandTimeout = timevalue
        Return Errorcode
    End Function
    ' *****************************************************************************************************************************
    ' buildCommandLine
    ' Build the command item from the commandWord and given arguments
    ' *****************************************************************************************************************************
    Private Function buildCommandLine(ByVal commandWord As String, ByVal ParamArray arguments() As String) As String
        Dim strCommandLine As String
        ' Brackets frame the whole line: buildCommandLine("XSDB", "2") gives "[XSDB|2]", and a
        ' call with no arguments gives "[CSV]". The echo check compares against this exact text.
        strCommandLine = "[" & commandWord
        For Each argument As String In arguments
            strCommandLine = strCommandLine & "|" & argument
        Next
        strCommandLine = strCommandLine & "]"
        Return strCommandLine
    End Function
    ' *****************************************************************************************************************************
    ' commandTimeout [s]
    ' default 5s, but can be set to 30s long time commands
    ' *****************************************************************************************************************************
    Public Function get_commandTimeout() As Single
        Return commandTimeout
    End Function
    Public Sub set_commandTimeout(ByVal timeout As Single)
        commandTimeout = timeout
    End Sub
    ' *****************************************************************************************************************************
    ' Send & wait function for command/reply
    ' Send the command and wait for the response from the reader.  The response must both start with the appropriate
    ' command to indicate success and end with OK.
    ' The function returns the number of items received in the command response for success, a negative result code otherwise.
    ' *****************************************************************************************************************************
    Public Function send_command(ByVal strCommandLine As String, Optional ByVal strAnswerOK As String = "", Optional ByVal strAnswerError As String = "") As enumCommandResult
        Dim itRxCommandItem As String
        Dim numItems As Integer
        Dim timeout As Double

        ' Re-disable DLE processing - it may have been turned off by a set of events being received, and we might get
        ' here again before it has chance to turn back on.
        bDleProt = False
        ' Send returns 0 on success. Any other value is already a negative result code and is
        ' passed back unchanged.
        numItems = Send(strCommandLine)
        If numItems <> enumCommandResult.result_OK Then Return numItems
        ' The deadline uses Timer, which counts seconds since midnight, and commandTimeout is in
        ' seconds, so the default of 5 allows five seconds of waiting.
        timeout = DateAndTime.Timer + commandTimeout
        Do While DateAndTime.Timer < timeout
            My.Application.DoEvents()
            ' A dropped connection ends the wait at once instead of running on to the deadline.
            If myConnection.Connected = False Then
                Return enumCommandResult.result_PortError
            End If

            ' Synchhronization by expected preamble and post-amble
            itRxCommandItem = myRxMachine.LastItemReceived ' do we get something from the reader ?
            If (String.IsNullOrEmpty(itRxCommandItem) = False) Then
                ' Each poll that finds a received item pushes the deadline out again.
                ' commandTimeout therefore limits the gap between polls that find data, not the
                ' length of the whole reply.
                timeout = DateAndTime.Timer + commandTimeout ' reset timeout by time between received items ' 3 items only - no postamble
                ' With both answers empty, as sendCommandW passes them, success is the echo of the
                ' command line itself. The count is taken at that moment, so items after the echo
                ' are not waited for.
                If strAnswerOK = String.Empty And strAnswerError = String.Empty Then
                    If itRxCommandItem = strCommandLine Then
                        Return myRxMachine.Count
                    End If
                End If
                ' The error answer is tested before the OK answer, so a reply ending in the error
                ' answer is never counted as success.
                If strAnswerError <> String.Empty Then ' (wait for) we got an ERROR code
                    If itRxCommandItem = strAnswerError Then
                        Return enumCommandResult.result_ErrorReceived
                    End If
                End If
                If strAnswerError <> String.Empty Then ' we got an OK code
                    If itRxCommandItem = strAnswerOK Then
                        ' An OK answer counts only when the first item is the exact echo of the
                        ' bracketed command line. Any other first item gives result_ErrorTransmit.
                        If myRxMachine.FirstItemReceived = strCommandLine Then ' even right echo received ?
                            Return myRxMachine.Count
                        Else
                            Return enumCommandResult.result_ErrorTransmit
                        End If
                    End If
                End If
            End If
        Loop ' else fall through to timeout procedure
        Return enumCommandResult.result_TIMEOUT
    End Function
    Public Function send_command_1_0_15(ByVal strCommandLine As String, _
                                        Optional ByVal strAnswerOK As String = "", _
                                        Optional ByVal strAnswerError As String = "") As Integer
        Dim itRxCommandItem As String
        Dim numItems As Integer
        Dim timeout As Double

        ' This variant does not reset bDleProt and does not check the connection while waiting. It
        ' reports each outcome in myStateIndicator as well as in the return value.
        numItems = Send(strCommandLine)
        If numItems <> 0 Then Return numItems
        timeout = DateAndTime.Timer + commandTimeout
        Do While DateAndTime.Timer < timeout
            My.Application.DoEvents()
            ' Synchhronization by expected preamble and post-amble
            '
            itRxCommandItem = myRxMachine.LastItemReceived ' do we get something from the reader ?
            If (String.IsNullOrEmpty(itRxCommandItem) = False) Then
                If strAnswerOK = String.Empty And strAnswerError = String.Empty Then
                    If itRxCommandItem = strCommandLine Then
                        myStateIndicator.Text = "received OK"
                        Return myRxMachine.Count
                    End If
                End If
                If strAnswerError <> String.Empty Then ' we got an ERROR code
                    If itRxCommandItem = strAnswerError Then
                        myStateIndicator.Text = "received ERROR"
                        Return enumCommandResult.result_ErrorReceived
                    End If
                End If
                If strAnswerError <> String.Empty Then ' we got an OK code
                    If itRxCommandItem = strAnswerOK Then
                        If myRxMachine.FirstItemReceived = strCommandLine Then ' even right echo received ?
                            myStateIndicator.Text = "received OK"
                            Return myRxMachine.Count
                        Else
                            myStateIndicator.Text = "transmission error"
                            Return enumCommandResult.result_ErrorTransmit
                        End If
                    End If
                End If
            End If
        Loop ' else fall through to timeout procedure
        myStateIndicator.Text = "timeout"
        Return enumCommandResult.result_TIMEOUT
    End Function
    ' *****************************************************************************************************************************
    ' send_command2
    ' This function is a specific copy of the original function send_command before (version 1.5.1.)
    ' the reason for this function is that the present version of send_command does not work with the REMOTE CONTROL functionality
    ' for the reason that the remote control thread has to be synchronized to the main thread, 
    ' and myDoEvents is no longer available
    ' *****************************************************************************************************************************
    Public Function send_command2(ByVal strCommandLine As String, Optional ByVal strAnswerOK As String = "", Optional ByVal strAnswerError As String = "") As enumCommandResult
        Dim itRxCommandItem As String
        Dim numItems As Integer

        ' Re-disable DLE processing - it may have been turned off by a set of events being received, and we might get
        ' here again before it has chance to turn back on.
        bDleProt = False
        numItems = Send(strCommandLine)
        If numItems <> enumCommandResult.result_OK Then Return numItems
        ' 2 seconds response time are plenty enough because the engenius radio takes an average of 500ms for invoking
        Dim waitTimer As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        Do While waitTimer.ElapsedMilliseconds < 2000
            ' protect from failure
            If bCancelRemoteControl = True Then
                Return enumCommandResult.result_TIMEOUT
            End If
            If remote_control_running() = False Then
                Return enumCommandResult.result_TIMEOUT
            End If
            ' Sleeping 10 ms per poll keeps the loop from spinning between checks of the reply.
            Thread.Sleep(10)
            myDoEvents()
            If myConnection.Connected = False Then
                Return enumCommandResult.result_PortError
            End If

            ' Synchhronization by expected preamble and post-amble
            itRxCommandItem = myRxMachine.LastItemReceived ' do we get something from the reader ?
            If (String.IsNullOrEmpty(itRxCommandItem) = False) Then
                If strAnswerOK = String.Empty And strAnswerError = String.Empty Then
                    If itRxCommandItem = strCommandLine Then
                        Return myRxMachine.Count
                    End If
                End If
                If strAnswerError <> String.Empty Then ' we got an ERROR code
                    If itRxCommandItem = strAnswerError Then
                        Return enumCommandResult.result_ErrorReceived
                    End If
                End If
                If strAnswerError <> String.Empty Then ' we got an OK code
                    If itRxCommandItem = strAnswerOK Then
                        If myRxMachine.FirstItemReceived = strCommandLine Then ' even right echo received ?
                            Return myRxMachine.Count
                        Else
                            Return enumCommandResult.result_ErrorTransmit
                        End If
                    End If
                End If
            End If
        Loop ' else fall through to timeout procedure
        Return enumCommandResult.result_TIMEOUT
    End Function
    ' *****************************************************************************************************************************
    ' sendCommand2
    ' This function is a specific copy of the original function sendCommand before 
    ' the reason for this function is that the present version of sendCommand does not work with the REMOTE CONTROL functionality
    ' for the reason that the remote control thread has to be synchronized to the main thread, but a timeout has been introduced
    ' *****************************************************************************************************************************
    Public Function sendCommand2(ByVal commandWord As String, ByVal ParamArray arguments() As String) As enumCommandResult
        Dim success_ As String
        Dim error_ As String
        Dim strCommandWord As String
        Dim pos As Integer

        ' ISSUE no 22112010 - if connection is lost be verbose
        If myConnection.Connected = False Then
            modTodo.msgBoxNotConnected()
            Return enumCommandResult.result_PortError
        End If

        ' truncate any trailing parameters, if any are included in the command
        strCommandWord = commandWord
        ' Only the part before the first "|" forms the expected answers. For "XGPARV|7" they are
        ' "[XGPARVOK]" and "[XGPARVERROR]", while the full text still goes into the command line.
        ' A "|" at position 0 is not cut.
        pos = strCommandWord.IndexOf("|")
        If pos > 0 Then strCommandWord = strCommandWord.Substring(0, pos)
        success_ = "[" & strCommandWord & "OK]"
        error_ = "[" & strCommandWord & "ERROR]"

        Return send_command2(buildCommandLine(commandWord, arguments), success_, error_)

    End Function
    ' *****************************************************************************************************************************
    ' sendCommand
    ' Send the given command word to the reader, with a variable number of optional arguments using the buildCommandLine function.
    ' Return the number of items received in response to the command.
    ' *****************************************************************************************************************************
    Public Function sendCommand(ByVal commandWord As String, ByVal ParamArray arguments() As String) As enumCommandResult
        Dim success_ As String
        Dim error_ As String
        Dim strCommandWord As String
        Dim pos As Integer

        ' ISSUE no 22112010 - if connection is lost be verbose
        If myConnection.Connected = False Then
            modTodo.msgBoxNotConnected()
            Return enumCommandResult.result_PortError
        End If

        ' truncate any trailing parameters, if any are included in the command
        strCommandWord = commandWord
        pos = strCommandWord.IndexOf("|")
        If pos > 0 Then strCommandWord = strCommandWord.Substring(0, pos)
        success_ = "[" & strCommandWord & "OK]"
        error_ = "[" & strCommandWord & "ERROR]"

        ' On success the item count is returned, so echo plus OK gives 2 and echo, one data line
        ' and OK gives 3. Failures are the negative enumCommandResult values.
        Return send_command(buildCommandLine(commandWord, arguments), success_, error_)

    End Function
    Public Function sendCommandW(ByVal commandWord As String, ByVal ParamArray arguments() As String) As Integer
        ' No OK or error answer is expected, so this returns as soon as the echo arrives.
        sendCommandW = send_command(buildCommandLine(commandWord, arguments), "", "")

    End Function
    ' *****************************************************************************************************************************
    ' Send
    ' Sends a command message to the reader.  Empty the receive buffer before transmission, as any response to the command
    ' will start to fill the buffer straight away.
    ' Return result_PortError if there's a port error.
    ' *****************************************************************************************************************************
    Public Function Send(ByVal text As String) As enumCommandResult
        ' The buffer must be cleared before the write, because the reply starts filling it as soon
        ' as the text goes out. Clearing afterwards could drop the echo.
        myRxMachine.Clear()
        mySerialMonitor.Append(text, True) ' add a new line

        If myConnection.SendText(text) = False Then
            myStateIndicator.Text = "port error"
            Return enumCommandResult.result_PortError
        End If
        Return enumCommandResult.result_OK
    End Function
End Module
