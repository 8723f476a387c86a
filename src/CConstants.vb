Public Class CConstants
    Public Enum ProgramUpdateInterval
        Never = 0
        Always = 1
        Weekly = 2
        Monthly = 3
    End Enum

    ''' <summary>
    ''' These numbers are written as-is to the reader's tag format parameter by CReaderCommands.
    ''' </summary>
    Public Enum TagDownloadFormat
        ISO_long = 0
        ShortASCII15 = 1
        ShortASCII16 = 2
        NLIS = 3
        ISO24631 = 4
        Hex = 5
        ' The link list download format (tag number, VID and alert number); FormLinkList restores
        ' the previous format unless it was this one (5).
        LrTagLongAlert = 5
        ' The memory download format that carries every field of a record.
        ALL_ITEMS = 6
        UseCurrent = 999
    End Enum

    Public Enum TaskdataTimestampDownloadFormat
        [Default] = 0
        HHMM = 20
        HHMMSS = 21
        UseCurrent = 999
    End Enum
End Class
