''' <summary>
''' Builds filter strings for open and save dialogs in the description|pattern|description|pattern
''' form. Each filter ends with an all-files entry, and the descriptions are localised text looked
''' up through _SID.
''' </summary>
Module modFileFilter
    ''' <summary>
    ''' The integer is cast to SID to look up the description. For example, the extension "alAlert"
    ''' gives "&lt;caption&gt;|*.alAlert|&lt;all files caption&gt;|*.*".
    ''' </summary>
    Public Function getFileFilter(ByVal sidFileTypeName As Integer, ByVal strExtension As String) As String
        Dim filt As New System.Text.StringBuilder

        filt.Append(_SID(CType(sidFileTypeName, SID)))
        filt.Append(String.Format("|*.{0}", strExtension))

        filt.Append("|")
        filt.Append(_SID(SID.FILEFILTER_fileType_all))
        filt.Append("|*.*")

        Return filt.ToString
    End Function

    Public Function getFileFilter_alertList() As String
        Return getFileFilter(1321, "alAlert")
    End Function

    Public Function getFileFilter_linkList() As String
        Return getFileFilter(1322, "alLink")
    End Function

    Public Function getFileFilter_reader_settings() As String
        Return getFileFilter(1323, "alSettings")
    End Function

    Public Function getFileFilter_recorded_data() As String
        Return getFileFilter(1324, "alRecords")
    End Function

    ''' <summary>
    ''' Text comes first, then CSV, then all files, so the dialog's default first entry is the text
    ''' filter.
    ''' </summary>
    Public Function getFileFilterExport() As String
        Dim filt As New System.Text.StringBuilder

        filt.Append(String.Format("{0}|*.txt", _SID(SID.FILEFILTER_fileType_text)))
        filt.Append("|")
        filt.Append(String.Format("{0}|*.csv", _SID(SID.FILEFILTER_fileType_text_csv)))
        filt.Append("|")
        filt.Append(String.Format("{0}|*.*", _SID(SID.FILEFILTER_fileType_all)))

        Return filt.ToString
    End Function

    Public Function getFileFilter_task_definitions() As String
        Return getFileFilter(1327, "apr")
    End Function

    Public Function getFileFilterImport() As String
        Dim filt As New System.Text.StringBuilder

        filt.Append(String.Format("{0}|*.csv", _SID(SID.FILEFILTER_fileType_csv)))
        filt.Append("|")
        filt.Append(String.Format("{0}|*.*", _SID(SID.FILEFILTER_fileType_all)))

        Return filt.ToString
    End Function
End Module
