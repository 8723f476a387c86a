''' <summary>
''' Gives the number of characters per printed line for a printer type id and a font size index.
''' Each display name printerType_N pairs with the integer constant of value N. getCharactersPerLine
''' dispatches on the type to a per-model table read with Choose, and the QLN models share the QL
''' tables. Any other type id uses the PrinterCharactersPerLine setting from myReaderSettings, or 32
''' when that setting is absent.
''' </summary>
Module modPrinters
    Public Const printerType_0 As String = "Generic Printer (Text only)"
    Public Const printerType_1 As String = "Able Systems AP1300"
    Public Const printerType_2 As String = "Extech APEX 2"
    Public Const printerType_3 As String = "Extech APEX 3"
    Public Const printerType_4 As String = "Extech APEX 4"
    Public Const printerType_5 As String = "Zebra QL220"
    Public Const printerType_6 As String = "Zebra QL320"
    Public Const printerType_7 As String = "Zebra QL420"
    Public Const printerType_8 As String = "Zebra QLN220"
    Public Const printerType_9 As String = "Zebra QLN320"
    Public Const printerType_10 As String = "Zebra QLN420"
    Public Const printerType_11 As String = "Martel MCP 1880/7880"
    Public Const printerType_12 As String = "MTP-3"
    Public Const printerType_generic As Integer = 0
    Public Const printerType_able As Integer = 1
    Public Const printerType_apex2 As Integer = 2
    Public Const printerType_apex3 As Integer = 3
    Public Const printerType_apex4 As Integer = 4
    Public Const printerType_ql220 As Integer = 5
    Public Const printerType_ql320 As Integer = 6
    Public Const printerType_ql420 As Integer = 7
    Public Const printerType_qln220 As Integer = 8
    Public Const printerType_qln320 As Integer = 9
    Public Const printerType_qln420 As Integer = 10
    Public Const printerType_martel As Integer = 11
    Public Const printerType_mtp3 As Integer = 12

    ''' <summary>
    ''' Choose is 1-based, so the index is clamped to 0..3 and then shifted up by one: -2 becomes 1
    ''' and selects the first entry, and 7 becomes 4 and selects the last.
    ''' </summary>
    Private Function selectedFontSize(fontSize As Integer) As Integer
        ' the parameter 'fontSize' is just the Index of the choosen font size and starts from 0.
        ' Get the actually displayed font size value that starts from 1.
        '   
        If fontSize < 0 Then
            fontSize = 0
        End If
        If fontSize > 3 Then
            fontSize = 3
        End If
        Return fontSize + 1
    End Function

    ''' <summary>
    ''' Each table lists the line widths for font indexes 0 to 3 in order, and the widths shrink as
    ''' the index grows, e.g. index 2 gives 21 here.
    ''' </summary>
    Private Function getCharactersPerLine_able(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 42, 32, 21, 16)
    End Function
    Private Function getCharactersPerLine_apex2(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 42, 32, 19, 16)
    End Function
    Private Function getCharactersPerLine_apex3(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 64, 48, 28, 24)
    End Function
    Private Function getCharactersPerLine_apex4(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 92, 69, 41, 34)
    End Function
    Private Function getCharactersPerLine_ql220(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 32, 21, 16, 12)
    End Function
    Private Function getCharactersPerLine_ql320(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 48, 32, 24, 19)
    End Function
    Private Function getCharactersPerLine_ql420(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 70, 46, 35, 27)
    End Function
    Private Function getCharactersPerLine_martel(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 48, 32, 24, 16)
    End Function
    Private Function getCharactersPerLine_mtp3(fontsize As Integer) As Integer
        Return Choose(selectedFontSize(fontsize), 64, 48, 32, 24)
    End Function
    Private Function getCharactersPerLine_generic() As Integer
        ' Val parses the leading number of the stored text, so "40" gives 40 and non-numeric text
        ' gives 0; a missing or empty parameter falls back to 32.
        Dim p As CParameter = myReaderSettings.FindParameterFromKey("PrinterCharactersPerLine")
        Dim ret As Integer
        If p IsNot Nothing AndAlso p.Value <> "" Then
            ret = Val(p.Value)
        Else
            ret = 32
        End If
        Return ret
    End Function

    Public Function getCharactersPerLine(printerType As Integer, fontSize As Integer) As Integer
        ' The starting 21 is always overwritten, since Case Else covers every type that no other
        ' branch takes.
        Dim ret As Integer = 21
        Select Case printerType
            Case printerType_able
                ret = getCharactersPerLine_able(fontSize)
            Case printerType_apex2
                ret = getCharactersPerLine_apex2(fontSize)
            Case printerType_apex3
                ret = getCharactersPerLine_apex3(fontSize)
            Case printerType_apex4
                ret = getCharactersPerLine_apex4(fontSize)
            ' The QLN variants reuse the tables of the QL model with the same width.
            Case printerType_ql220, printerType_qln220
                ret = getCharactersPerLine_ql220(fontSize)
            Case printerType_ql320, printerType_qln320
                ret = getCharactersPerLine_ql320(fontSize)
            Case printerType_ql420, printerType_qln420
                ret = getCharactersPerLine_ql420(fontSize)
            Case printerType_martel
                ret = getCharactersPerLine_martel(fontSize)
            Case printerType_mtp3
                ret = getCharactersPerLine_mtp3(fontSize)
            ' This branch covers printerType_generic and any unknown id, and it ignores fontSize.
            Case Else
                ret = getCharactersPerLine_generic()
        End Select
        Return ret
    End Function


End Module
