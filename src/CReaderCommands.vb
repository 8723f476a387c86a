' Shared helpers that send reader commands for generic parameter get and set and for memory info,
' plus wrappers for the tag download format held at parameter group 49, number 64. A set counts as
' successful when sendCommand returns a value above zero. A get needs the result OK and then reads
' field 1 of the reply from myRxMachine, returning -1 when the command fails.
Imports Selverix.modCommands
Imports Selverix.modGlobal

Public Class CReaderCommands
    Private Enum parameterNumber As Integer
        PAR_GROUP_APR500_TASKMODE = 49
        PAR_TASKMODE_TAGFORMAT = 64
    End Enum



#Region "Generic commands for Get/Set"
    Public Shared Function get_memory_info() As Boolean
        Return sendCommand("XGMEMINFO") = enumCommandResult.OK
    End Function

    ''' <summary>
    ''' Set reader parameter value
    ''' </summary>
    ''' <param name="group">Parameter group</param>
    ''' <param name="parameter">Parameter number</param>
    ''' <param name="Value">Parameter value</param>
    ''' <returns>Success state</returns>
    Public Shared Function set_parameter_value(group As Byte, parameter As Byte, Value As Integer) As Boolean
        ' Any result above zero counts as success, not only enumCommandResult.OK.
        Return sendCommand("XSPARV", group, parameter, Value) > 0
    End Function

    ''' <summary>
    ''' Get reader parameter value
    ''' </summary>
    ''' <param name="group">Parameter group</param>
    ''' <param name="parameter">Paramter number</param>
    ''' <returns>Parameter value</returns>
    Public Shared Function get_parameter_value(group As Byte, parameter As Byte) As Integer
        Dim value As Integer = -1
        If sendCommand("XGPARV", group, parameter) = enumCommandResult.OK Then
            Try
                ' Any exception while reading the reply leaves -1, and Val turns a non-numeric
                ' field into 0.
                value = Val(myRxMachine.Item(1))
            Catch ex As Exception
            End Try
        End If
        Return value
    End Function
#End Region

#Region "Parameter specific Get/Set functions"
    ''' <summary>
    ''' If the format cannot be read, oldDownloadFormat stays -1 and no set is sent. For example,
    ''' with a current format of 3 and a requested format of 5, old becomes 3 and the set is sent;
    ''' with a current format of 5, no command is sent and the result is True.
    ''' </summary>
    Public Shared Function set_download_format(formatNumber As CConstants.TagDownloadFormat, ByRef oldDownloadFormat As CConstants.TagDownloadFormat) As Boolean
        Dim success As Boolean = False
        oldDownloadFormat = -1
        Dim currentDownloadFormat As Integer = get_eid_download_format()
        If currentDownloadFormat >= 0 Then
            oldDownloadFormat = currentDownloadFormat
            If currentDownloadFormat <> formatNumber Then
                success = set_eid_download_format(formatNumber)
            Else
                success = True 'Download format did not need to be changed
            End If
        End If
        Return success
    End Function


    ''' <summary>
    ''' Sets the format without reading it first, so no previous value is reported.
    ''' </summary>
    Public Shared Function set_download_format(formatNumber As CConstants.TagDownloadFormat) As Boolean
        Return set_eid_download_format(formatNumber)
    End Function

    Public Shared Function set_eid_download_format(formatNumber As CConstants.TagDownloadFormat) As Boolean
        Return set_parameter_value(parameterNumber.PAR_GROUP_APR500_TASKMODE, parameterNumber.PAR_TASKMODE_TAGFORMAT, formatNumber)
    End Function

    Public Shared Function get_eid_download_format() As Integer
        Return get_parameter_value(parameterNumber.PAR_GROUP_APR500_TASKMODE, parameterNumber.PAR_TASKMODE_TAGFORMAT)
    End Function
#End Region
End Class
