''' <summary>
''' Holds a 64-bit tag number and converts it between formats. The constructor decodes a
''' 16-character hex string or a 22-digit decimal string, with digit groups clamped to fit, into
''' flag, retagging counter, species, reserved zone, data-block bit, 10-bit country code and 38-bit
''' national code, keeping the packed value; other input, or hex that fails to parse, leaves every
''' field zero, which isNumberNull reports. TagNumber64 repacks the fields at the same bit offsets,
''' so hex output follows the setters, while the R form of strIsoLong reads the value packed at
''' construction. strTagNumber dispatches on a settings enum, defaulting to the space-separated
''' form.
''' </summary>
Public Class CTagNumber
Private m_tagNumber64 As ULong = 0

Private m_countryCode As Integer
Private m_nationalIdentificationCode As ULong
Private m_advancedIsoBits As Integer
Private m_animalFlag As Boolean
Private m_retaggingCounter As Integer
Private m_speciesCode As Integer
Private m_reservedZone As Integer
Private m_dataBlockPresent As Boolean

Public Sub New(ByVal strIso24631 As String)
    If strIso24631.Length = 16 Then
        strHexToTagNumber(strIso24631)
    Else
        strIso24631ToTagNumber(strIso24631)
    End If
End Sub

Public Property AnimalFlag() As Boolean
    Get
        Return (m_animalFlag)
    End Get
    Set(value As Boolean)
        m_animalFlag = value
    End Set
End Property

Public Function strAnimalFlag() As String
    If True <> m_animalFlag Then
        Return ("0")
    Else
        Return ("1")
    End If
End Function

Public Property CountryCode() As Integer
    Get
        Return (m_countryCode)
    End Get
    Set(value As Integer)
        m_countryCode = value
    End Set
End Property

Public Property Nic() As ULong
    Get
        Return (m_nationalIdentificationCode)
    End Get
    Set(value As ULong)
        m_nationalIdentificationCode = value
    End Set
End Property

Public Property RetaggingCounter() As Integer
    Get
        Return (m_retaggingCounter)
    End Get
    Set(value As Integer)
        m_retaggingCounter = value
    End Set
End Property

Public Property SpeciesCode() As Integer
    Get
        Return (m_speciesCode)
    End Get
    Set(value As Integer)
        m_speciesCode = value
    End Set
End Property

Public Property ReservedZone() As Integer
    Get
        Return (m_reservedZone)
    End Get
    Set(value As Integer)
        m_reservedZone = value
    End Set
End Property

Public Property DataBlockPresent() As Boolean
    Get
        Return (m_dataBlockPresent)
    End Get
    Set(value As Boolean)
        m_dataBlockPresent = value
    End Set
End Property

Public Function strDataBlockPresent() As String
    If True <> m_dataBlockPresent Then
        Return ("0")
    Else
        Return ("1")
    End If
End Function

Public Function strDataBlockPresentIsoLong() As String
    If True <> m_dataBlockPresent Then
        Return ("0")
    Else
        Return ("D")
    End If
End Function

Public Function strIso24631() As String
    Return (String.Format("{0}{1}{2:D2}{3:D2}{4}{5:D3}{6:D12}", strAnimalFlag(), RetaggingCounter, SpeciesCode, ReservedZone, strDataBlockPresent(), CountryCode, Nic))
End Function

Public Function strASCII15() As String
    Return (String.Format("{0:D3}{1:D12}", CountryCode, Nic))
End Function

Public Function strASCII16() As String
    Return (String.Format("{0:D4}{1:D12}", CountryCode, Nic))
End Function

Public Function strNLIS() As String
    Return (String.Format("{0:D3} {1:D12}", CountryCode, Nic))
End Function

Public Function strHEX() As String
    Return (String.Format("{0:X16}", TagNumber64()))
End Function

Public Function str4002() As String
    Return (strHEX())
End Function

Public Function strTagNumber(ByVal eidFormat As CAppSettings.enumEidFormats) As String
    Select Case eidFormat
        Case CAppSettings.enumEidFormats.Hex
            Return (strHEX())
        Case CAppSettings.enumEidFormats.ISO_long
            Return (strIsoLong())
        Case CAppSettings.enumEidFormats.ISO24631
            Return (strIso24631())
        Case CAppSettings.enumEidFormats.ShortASCII15
            Return (strASCII15())
        Case CAppSettings.enumEidFormats.ShortASCII16
            Return (strASCII16())
        Case Else
            Return (strNLIS())
    End Select
End Function

Public Function strIsoLong() As String
    Dim strTagNumberIsoLong As String = ""
    If True = AnimalFlag Then
        strTagNumberIsoLong = String.Format("A{0}{1:D2}{2:D2}{3}{4:D4}{5:D12}", RetaggingCounter, SpeciesCode, ReservedZone, strDataBlockPresentIsoLong(), CountryCode, Nic)
    Else
        Dim ma As Integer = CInt((m_tagNumber64 >> 52) And &HFFF)
        Dim au As Long = (CLng(m_tagNumber64) And &HFFFFFFFFFFFFF)
        strTagNumberIsoLong = String.Format("R{0:D4}{1:D16}", ma, au)
    End If

    Return (strTagNumberIsoLong)
End Function

Private Sub strHexToTagNumber(ByVal strHex As String)
    m_tagNumber64 = strHexToUInt64(strHex)

    ' Calculate derived values from 64-bit number
    m_countryCode = CInt((m_tagNumber64 >> 38) And &H3FF)
    m_nationalIdentificationCode = (m_tagNumber64 And &H3FFFFFFFFF)
    m_advancedIsoBits = CInt((m_tagNumber64 >> 48) And &HFFFF)
    m_animalFlag = (m_advancedIsoBits And (1 << 15))
    m_retaggingCounter = ((m_advancedIsoBits >> 12) And 7)
    m_speciesCode = ((m_advancedIsoBits >> 7) And 31)
    m_reservedZone = ((m_advancedIsoBits >> 1) And 63)
    m_dataBlockPresent = (m_advancedIsoBits And 1)

End Sub

Private Function strHexToUInt64(ByVal strHex As String) As ULong
    Dim retVal As ULong = 0

    If (strHex.Length > 16) Then
        strHex = strHex.Substring(0, 16)
    End If

    ulong.TryParse(strHex, System.Globalization.NumberStyles.HexNumber, Nothing, retVal)

    Return (retVal)
End Function

Private Function _max(ByVal strNum As String, ByVal maxValue As ULong) As ULong
    Dim intNum As ULong = CULng(Val(strNum))
    If intNum > maxValue Then
        Return (maxValue)
    End If
    Return (intNum)
End Function

Private Sub strIso24631ToTagNumber(ByVal strIso24631 As String)
    Dim uval As ULong

    m_tagNumber64 = 0
    If (22 = strIso24631.Length) AndAlso (True = IsNumeric(strIso24631)) Then
        uval = _max(strIso24631.Substring(0, 1), 1)
        m_animalFlag = (uval)
        m_tagNumber64 = (m_tagNumber64 Or (uval << 63))
        uval = _max(strIso24631.Substring(1, 1), 7)
        m_retaggingCounter = CInt(uval)
        m_tagNumber64 = (m_tagNumber64 Or (uval << 60))
        uval = _max(strIso24631.Substring(2, 2), 31)
        m_speciesCode = CInt(uval)
        m_tagNumber64 = (m_tagNumber64 Or (uval << 55))
        uval = _max(strIso24631.Substring(4, 2), 63)
        m_reservedZone = CInt(uval)
        m_tagNumber64 = (m_tagNumber64 Or (uval << 49))
        uval = _max(strIso24631.Substring(6, 1), 1)
        m_dataBlockPresent = (uval)
        m_tagNumber64 = (m_tagNumber64 Or (uval << 48))
        uval = _max(strIso24631.Substring(7, 3), 999)
        m_countryCode = CInt(uval)
        m_tagNumber64 = (m_tagNumber64 Or (uval << 38))
        uval = _max(strIso24631.Substring(10, 12), &H3FFFFFFFFF)
        m_nationalIdentificationCode = uval
        m_tagNumber64 = (m_tagNumber64 Or (uval))
    End If
End Sub

Public Function TagNumber64() As ULong
    Return (If(m_animalFlag, 1UL, 0UL) << 63) Or (CULng(m_retaggingCounter) << 60) Or (CULng(m_speciesCode) << 55) Or (CULng(m_reservedZone) << 49) Or (If(m_dataBlockPresent, 1UL, 0UL) << 48) Or (CULng(m_countryCode) << 38) Or m_nationalIdentificationCode
End Function

Public Function isNumberNull() As Boolean
    Return ((m_countryCode = 0) AndAlso (m_nationalIdentificationCode = 0))
End Function

End Class '  CTagNumber
