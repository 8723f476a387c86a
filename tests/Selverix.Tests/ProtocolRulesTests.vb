' The reply tokenizer and the names that stand for item counts and reader numbers.
Public Class ProtocolRulesTests

    Private Shared Function tokenize(ParamArray chunks() As String) As RxMachine
        Dim rx As New RxMachine
        For Each chunk In chunks
            rx.CharactersReceived_Handler(chunk)
        Next
        Return rx
    End Function

    <Fact>
    Public Sub EchoDataAndOkGiveTheCountThatOkNames()
        ' A scalar answer arrives unbracketed between the echo and the OK, split across reads.
        Dim rx = tokenize("[XGPARV|7|5]" & vbCrLf & "6", "0" & vbCrLf & "[XGPAR", "VOK]")
        Assert.Equal(CInt(modCommands.enumCommandResult.OK), rx.Count())
        Assert.Equal("60", rx.Item(1))
        Assert.Equal("[XGPARVOK]", rx.LastItemReceived())
    End Sub

    <Fact>
    Public Sub EchoAndOkAloneGiveTheEmptyAnswerCount()
        Dim rx = tokenize("[XEQMENU][XEQMENUOK]")
        Assert.Equal(CInt(modCommands.enumCommandResult.OK_emptyAnswer), rx.Count())
        Assert.Empty(rx.SubItemsList())
    End Sub

    <Fact>
    Public Sub ListLinesSplitIntoSubItemsWithoutEchoAndOk()
        Dim rx = tokenize("[XGALERT]", "[1|Vaccinate][2|Check weight]", "[XGALERTOK]")
        Dim lines = rx.DataSubItemsList()
        Assert.Equal(2, lines.Count)
        Assert.Equal({"2", "Check weight"}, lines(1))
    End Sub

    <Fact>
    Public Sub ErrorCodesStayBelowEverySuccessCount()
        ' CGesCommands stops at anything below result_OK, CParameter hides a parameter on an ERROR answer.
        For Each code In {modCommands.enumCommandResult.result_TIMEOUT, modCommands.enumCommandResult.result_PortError,
                          modCommands.enumCommandResult.result_ErrorReceived, modCommands.enumCommandResult.result_ErrorTransmit}
            Assert.True(code < modCommands.enumCommandResult.result_OK)
        Next
        Assert.True(modCommands.enumCommandResult.OK_emptyAnswer < modCommands.enumCommandResult.OK)
    End Sub

    <Fact>
    Public Sub NumbersThatTheCodeWritesAsLiteralsMatchTheirNames()
        ' CTask sends option lines by these literal types.
        Assert.InRange(CInt(CTask.FieldType.ft_loop), 81, 84)
        ' The firmware dialog goes to its finish page on ERRCODES.OK and its wait page on err_readerRestart.
        Assert.Equal(CInt(ERRCODES.OK), CInt(DEVICE_STATUS.DS_OK))
        Assert.NotEqual(CInt(ERRCODES.err_readerRestart), CInt(DEVICE_STATUS.DS_NOT_A_SERIAL_PORT))
    End Sub
End Class
