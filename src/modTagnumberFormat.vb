''' <summary>
''' Formats a tag number string in a chosen display format by wrapping it in CTagNumber and calling
''' the matching formatting method. The one-argument overload passes a fixed string as the
''' strIso24631 input, so callers can show how each format looks.
''' </summary>
Module modTagnumberFormat

    Public Function sampleTagNumber(tagNumberFormat As CAppSettings.enumEidFormats) As String
        Const mystrIso24631 = "1000000999000012345678"

        Return sampleTagNumber(mystrIso24631, tagNumberFormat)

    End Function

    Public Function sampleTagNumber(ByVal strIso24631 As String, ByVal tagNumberFormat As CAppSettings.enumEidFormats) As String
        Dim myTagnumber As New CTagNumber(strIso24631)
        Dim result As String

        Select Case tagNumberFormat
            Case CAppSettings.enumEidFormats.ShortASCII15
                result = myTagnumber.strASCII15()
            Case CAppSettings.enumEidFormats.ShortASCII16
                result = myTagnumber.strASCII16()
            Case CAppSettings.enumEidFormats.ISO24631
                result = myTagnumber.strIso24631()
            Case CAppSettings.enumEidFormats.Hex
                result = myTagnumber.strHEX()
            Case CAppSettings.enumEidFormats.ISO_long
                result = myTagnumber.strIsoLong()
            ' Any format value not listed above falls back to the NLIS form.
            Case Else
                result = myTagnumber.strNLIS()

        End Select

        Return result
    End Function

End Module
