''' <summary>
''' Builds a sample printer output line from the current reader settings so the effect of the
''' printer format flags can be seen. The constructor reads the format flags and the separator
''' character once. strPreview reads the line-start character on each call and appends fixed sample
''' fields in a set order. print_separator puts the separator before each field except when nothing
''' has been written yet.
''' </summary>
Public Class CPrintPreview
    Dim m_exampleTagNumber As New CTagNumber("1000000999000000002768")
    Dim printFlags As CFlags
    Dim separatorCharacter As String = ""
    Dim bAddSpace As Boolean

    ''' <summary>
    ''' Returns 0 when the parameter is missing or empty, so an absent setting behaves like all
    ''' flags clear or no character.
    ''' </summary>
    Private Function getParameterValue(ByVal parameterKey As String) As UInt32
        Dim cParNumber As CParameter
        cParNumber = Nothing
        Dim ParValue As UInt32 = 0
        cParNumber = myReaderSettings.FindParameterFromKey(parameterKey)
        If cParNumber IsNot Nothing AndAlso cParNumber.Value <> "" Then
            ParValue = cParNumber.Value
        End If
        Return ParValue
    End Function

    Public Sub New()
        printFlags = New CFlags(getParameterValue("PrinterFormatFlags"))

        Dim separatorCharacterVal As UInt32 = getParameterValue("PrinterSeparatorCharacter")
        If separatorCharacterVal <> 0 Then
            ' Only the low byte is used; for example a value of &H12C keeps &H2C.
            separatorCharacter = Chr(separatorCharacterVal And &HFF)
        End If
    End Sub

    Dim m_strPreview As String
    Public Function strPreview() As String
        m_strPreview = ""

        'Weight unit
        If printFlags.isBitMaskSet(&H100) Then
            m_strPreview += "   "
        End If

        'start character
        Dim newStartChar As UInt32 = getParameterValue("PrinterLineStartCharacter")
        If newStartChar <> 0 Then
            m_strPreview += Chr(newStartChar And &HFF)
        End If

        'Line
        If printFlags.isBitMaskSet(1) Then
            print_separator()
            m_strPreview += "0123"
        End If

        ' Bit 2 prints one hex form in place of the country code, number and "A" fields; bit 16
        ' adds "HDX" in either branch.
        If printFlags.isBitMaskSet(2) Then
            print_separator()
            m_strPreview += "8100F9C000000AE2"
            If printFlags.isBitMaskSet(16) Then
                print_separator()
                m_strPreview += "HDX"
            End If
        Else
            If printFlags.isBitMaskSet(4) Then
                print_separator()
                print_countryCode()
            End If
            print_separator()
            m_strPreview += "000000002768"
            If printFlags.isBitMaskSet(8) Then
                print_separator()
                m_strPreview += "A"
            End If
            If printFlags.isBitMaskSet(16) Then
                print_separator()
                m_strPreview += "HDX"
            End If
        End If

        'Time
        If printFlags.isBitMaskSet(&H20) Then
            print_separator()
            m_strPreview += "12:13:14"
        End If

        'Date
        If printFlags.isBitMaskSet(&H40) Then
            print_separator()
            m_strPreview += "09.10.16"
        End If
        Return m_strPreview
    End Function

    Private Sub print_separator()
        ' Nothing is written before the first field of an empty line.
        If Len(m_strPreview) < 1 Then
            Exit Sub
        End If

        Dim bBlankAroundSeperator As Boolean = printFlags.isBitMaskSet(&H80)
        If bBlankAroundSeperator Then
            m_strPreview += " "
        End If
        ' With bit &H80 set but no separator character, only a single blank is added.
        If separatorCharacter.Length > 0 Then
            m_strPreview += separatorCharacter
            If bBlankAroundSeperator Then
                m_strPreview += " "
            End If
        End If
    End Sub

    Private Sub print_countryCode()
        Dim result As String = "999"
        Dim myRegionInfo As System.Globalization.CultureInfo = System.Globalization.CultureInfo.CurrentUICulture
        ' With bit &H10000 the uppercased two-letter UI language code is printed, with "GB" and
        ' "EN" shown as "UK"; without it the fixed "999" is used.
        If printFlags.isBitMaskSet(&H10000) Then
            result = myRegionInfo.TwoLetterISOLanguageName.ToUpper()
            Select Case result.ToUpper()
                Case "GB", "EN"
                    result = "UK"
            End Select
        End If
        m_strPreview += result
    End Sub
End Class
