''' <summary>
''' Defines the percent-delimited tokens a format string may contain, and fills in the date and time
''' tokens with two-digit values. formatStringReplaceDateTime_read runs
''' formatStringReplaceDateTime_now first, so %N..% tokens get the time of the call and %R..% tokens
''' get the supplied read time. These functions leave every other token unchanged in the returned
''' string.
''' </summary>
Module modPlaceHolders

    Public Const FS_ANIMAL_BIT As String = "%ABT%"
    Public Const FS_RETAGGING_COUNTER As String = "%RTC%"
    Public Const FS_USER_INFORMATION_FIELD As String = "%UIF%"
    Public Const FS_RESERVED_ZONE As String = "%RZO%"
    Public Const FS_DATA_BLOCK_FLAG As String = "%DBF%"
    Public Const FS_COUNTRY_CODE As String = "%CCD%"
    Public Const FS_NATIONAL_IDENTIFICATION_CODE As String = "%NIC%"
    Public Const FS_READ_DAY As String = "%RDD%"
    Public Const FS_READ_MONTH As String = "%RMM%"
    Public Const FS_READ_YEAR As String = "%RYY%"
    Public Const FS_READ_HOUR As String = "%RHH%"
    Public Const FS_READ_MINUTE As String = "%RNN%"
    Public Const FS_READ_SECOND As String = "%RSS%"
    Public Const FS_VISUAL_ID As String = "%VID%"
    Public Const FS_HEX As String = "%HEX%"
    Public Const FS_CR As String = "%CR%"
    Public Const FS_LF As String = "%LF%"
    Public Const FS_TAB As String = "%TAB%"
    Public Const FS_TRANSPONDER_TYPE_NUMERIC As String = "%TTN%"
    Public Const FS_TRANSPONDER_TYPE_ALPHANUMERIC As String = "%TTA%"
    Public Const FS_NATIONAL_IDENTIFICATION_CODE_STRIP_LEADING_ZEROS As String = "%NIZ%"
    Public Const FS_ALL_DECIMAL20 As String = "%D20%"
    Public Const FS_NOW_DAY As String = "%NDD%"
    Public Const FS_NOW_MONTH As String = "%NMM%"
    Public Const FS_NOW_YEAR As String = "%NYY%"
    Public Const FS_NOW_HOUR As String = "%NHH%"
    Public Const FS_NOW_MINUTE As String = "%NNN%"
    Public Const FS_NOW_SECOND As String = "%NSS%"

    Public Function formatStringReplaceDateTime_now(formatString As String) As String
        ' This function is basically the same as formatStringReplaceDateTime_read below, except that this one replaces
        ' data/time place-holders by the current data/time instead of a given
        '
        Dim dtNow As Date = Now()
        ' Now() is captured once in dtNow so every token comes from the same instant, and a minute
        ' or second cannot roll over between two Replace calls. D2 zero-pads each value and the
        ' year is reduced Mod 100, so a four-digit year keeps its last two digits and a minute of
        ' 7 becomes 07.
        Return formatString.Replace(FS_NOW_DAY, [String].Format("{0:D2}", dtNow.Day)).Replace(FS_NOW_MONTH, [String].Format("{0:D2}", dtNow.Month)).Replace(FS_NOW_YEAR, [String].Format("{0:D2}", dtNow.Year Mod 100)).Replace(FS_NOW_HOUR, [String].Format("{0:D2}", dtNow.Hour)).Replace(FS_NOW_MINUTE, [String].Format("{0:D2}", dtNow.Minute)).Replace(FS_NOW_SECOND, [String].Format("{0:D2}", dtNow.Second))
    End Function
    Public Function formatStringReplaceDateTime_read(formatString As String, dtRead As Date) As String
        ' Note that this also replaces the the current time stamp place-holders (%NXX%) by the current time on which
        ' this function is called. Therefore we call formatStringReplaceDateTime_now first
        '
        If (dtRead = Nothing) Then
            dtRead = Now()
        End If
        ' The two token sets are distinct and the inserted values are digits only, so the order of
        ' the Replace calls cannot create or consume another token.
        Return formatStringReplaceDateTime_now(formatString).Replace(FS_READ_DAY, [String].Format("{0:D2}", dtRead.Day)).Replace(FS_READ_MONTH, [String].Format("{0:D2}", dtRead.Month)).Replace(FS_READ_YEAR, [String].Format("{0:D2}", dtRead.Year Mod 100)).Replace(FS_READ_HOUR, [String].Format("{0:D2}", dtRead.Hour)).Replace(FS_READ_MINUTE, [String].Format("{0:D2}", dtRead.Minute)).Replace(FS_READ_SECOND, [String].Format("{0:D2}", dtRead.Second))
    End Function
End Module
