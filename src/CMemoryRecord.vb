''' <summary>
''' Holds one entry downloaded from a reader's memory: index, date and time strings, eid, vid,
''' alert, tag type and action codes, plus weight, barcode and temperature values chosen by the
''' action code. NewRecordFromFields parses a split text line into a record and fills those extra
''' values. The constructor derives a DateTime from the date and time strings and wraps a
''' 22-character eid in a CTagNumber, which the Eid property and strEid then use for formatting.
''' ToStringInFile and ToStringInExportFile write the record back out as text.
''' </summary>
Public Class CMemoryRecord
    Private m_index As Integer
    Private m_date As String
    Private m_time As String
    Private m_eid As String
    Private m_vid As String
    Private m_alert As String
    Private m_tagType As String
    Private m_actionCode As String
    Private m_actionCodePlus As String
    Private m_timestamp As DateTime
    ''' <summary>
    ''' Only NewRecordFromFields sets this, when the eid field is empty. Records built directly by
    ''' the constructor are never separators.
    ''' </summary>
    Private m_isGroupSeparator As Boolean = False
    ''' <summary>
    ''' Set only when the eid passed to the constructor is exactly 22 characters long. Otherwise it
    ''' stays Nothing and the raw eid text is returned everywhere.
    ''' </summary>
    Private m_tagNumber As CTagNumber

    Public Const JD_RECORD_ID_BARCODE = 129 '&H81
    Public Const JD_RECORD_ID_WEIGHT = 130 '&H82

    Private m_jdBarcode As String = ""
    Private m_jdBarcodeType As String = ""
    Private m_jdWeight As String = ""
    Private m_iActionCode As Integer = 0

    Private m_jdTemperature As String = ""

    ''' <summary>
    ''' The flag and JD_RECORD_ID_TEMP share the value 132. NewRecordFromFields compares the action
    ''' code against these values written as literals.
    ''' </summary>
    Public Const JD_RECORD_FLAG_TEMPERATURE_INFO = 132 '&H84
    Public Const JD_RECORD_ID_TEMP = 132 '&H84
    Public Const JD_RECORD_ID_BARCODE_AND_TEMP = 133 '&H85
    Public Const JD_RECORD_ID_WEIGHT_AND_TEMP = 134 '&H86


    ''' <summary>
    ''' Both action code strings start as "0" and m_iActionCode as 0. Only the ActionCode and
    ''' iActionCode setters change them afterwards.
    ''' </summary>
    Public Sub New(ByVal index As Integer, ByVal newEid As String, ByVal newVid As String, ByVal newDate As String, ByVal newTime As String, ByVal newAlert As String, ByVal tagType As String)
        m_index = index
        m_eid = newEid
        m_vid = newVid
        m_date = newDate
        m_time = newTime
        m_alert = newAlert
        m_tagType = tagType
        m_actionCode = "0"
        m_actionCodePlus = "0"

        buildTimeStamp()

        If newEid.Length = 22 Then
            m_tagNumber = New CTagNumber(newEid)
        End If
    End Sub

    Public Property Index() As Integer
        Get
            Return m_index
        End Get
        Set(ByVal value As Integer)
            m_index = value
        End Set
    End Property

    Public Property Eid() As String
        Set(ByVal Value As String)
            m_eid = Value
        End Set

        Get
            ' The setter writes only m_eid and leaves m_tagNumber in place. Once a CTagNumber
            ' exists, this getter keeps returning its formatted number even after a new Eid is
            ' assigned.
            If m_tagNumber Is Nothing Then
                Return m_eid
            Else
                Return m_tagNumber.strTagNumber(myAppSettings.EidDisplayFormat)
            End If
        End Get
    End Property

    Public Function strEid(ByVal tagType As String) As String
        If m_tagNumber Is Nothing Then
            Return m_eid
        Else
            ' Tag type "4002" always uses str4002, whatever display format is set.
            If (tagType = "4002") Then
                Return m_tagNumber.str4002()
            Else
                Return m_tagNumber.strTagNumber(myAppSettings.EidDisplayFormat)
            End If
        End If
    End Function

    Public Function strEid(ByVal tagType As String, ByVal tagFormat As CAppSettings.enumEidFormats) As String
        If m_tagNumber Is Nothing Then
            Return m_eid
        Else
            If (tagType = "4002") Then
                Return m_tagNumber.str4002()
            Else
                Return m_tagNumber.strTagNumber(tagFormat)
            End If
        End If
    End Function

    Public Property Vid() As String
        Get
            Return m_vid
        End Get
        Set(ByVal value As String)
            m_vid = value
        End Set
    End Property


    Public Property DateString() As String
        Set(ByVal Value As String)
            m_date = Value
        End Set

        Get
            Return m_date
        End Get
    End Property

    Public Property TimeString() As String
        Set(ByVal Value As String)
            m_time = Value
        End Set

        Get
            Return m_time
        End Get
    End Property

    Public Property AlertString() As String
        Set(ByVal Value As String)
            m_alert = Value
        End Set

        Get
            Return m_alert
        End Get
    End Property

    Public Property TagType() As String
        Set(ByVal Value As String)
            m_tagType = Value
        End Set

        Get
            Return m_tagType
        End Get
    End Property

    Public Property ActionCode() As String
        Set(ByVal Value As String)
            m_actionCode = Value

            ' Val reads the leading number, so "130" gives 130 and "abc" gives 0. The Try catches
            ' CInt overflow on very large values and then leaves the previous integer in place.
            Try
                m_iActionCode = CInt(Val(Value))
            Catch ex As Exception

            End Try
        End Set

        Get
            Return m_actionCode
        End Get
    End Property

    Public Property iActionCode() As Integer
        Set(ByVal Value As Integer)
            ' Only the integer is changed, so the ActionCode string can afterwards disagree with
            ' it.
            m_iActionCode = Value

        End Set

        Get
            Return m_iActionCode
        End Get
    End Property

    Public Property jdWeight() As String
        Set(ByVal Value As String)
            m_jdWeight = Value
        End Set

        Get
            Return m_jdWeight
        End Get
    End Property

    Public Property jdBarcode() As String
        Set(ByVal Value As String)
            m_jdBarcode = Value
        End Set

        Get
            Return m_jdBarcode
        End Get
    End Property

    Public Property jdBarcodeType() As String
        Set(ByVal Value As String)
            m_jdBarcodeType = Value
        End Set

        Get
            Return m_jdBarcodeType
        End Get
    End Property


    Public Property jdTemperature() As String
        Set(ByVal Value As String)
            m_jdTemperature = Value
        End Set

        Get
            Return m_jdTemperature
        End Get

    End Property

    Public ReadOnly Property IsGroupSeparator() As Boolean
        Get
            Return m_isGroupSeparator
        End Get
    End Property
    Public Function GetTimeStamp() As DateTime
        Return m_timestamp
    End Function

    Public Function brauchichdasnochToStringInFile() As String
        ' Index + 1 is added before concatenation, so index 4 is written as "5".
        Return Index + 1 & "," & strEid(TagType) & "," & Vid & "," & TimeString & "," & DateString & "," & AlertString
    End Function

    Public Function ToStringInFile() As String
        ' After "n=" the values follow the same order as fields 1 to 8 in NewRecordFromFields. The
        ' eid is always written in ISO24631 format here, whatever the display setting.
        Return Index + 1 & "=" & DateString & "," & TimeString & "," & m_actionCode & "," & m_actionCodePlus & "," & TagType & "," & strEid(TagType, CAppSettings.enumEidFormats.ISO24631) & "," & Vid & "," & AlertString
    End Function

    Public Function ToStringInExportFile(ByVal strSn As String) As String
        ' Date and time come from the parsed timestamp in the current culture's short-date and
        ' long-time formats, not from the raw strings.
        Dim sDate = GetTimeStamp.ToShortDateString
        Dim sTime = GetTimeStamp.ToLongTimeString
        ' The export format setting is cast to enumEidFormats, and tag type "4002" still overrides
        ' it through strEid.
        Dim sEid = strEid(TagType, CType(mySettings.EidExportFormat, CAppSettings.enumEidFormats))
        Dim sVid = Vid
        Dim sAlert = AlertString
        Dim strTagType = TagType
        Dim strResult As String

        ' With joined data enabled, weight, barcode, barcode type and temperature are passed on as
        ' well.
        If myAppSettings.hasFeatureJoinedData Then
            strResult = modExport.buildExportLine_memory(strSn, sDate, sTime, sEid, Vid, AlertString, TagType, jdWeight, jdBarcode, jdBarcodeType, jdTemperature)
        Else
            strResult = buildExportLine_memory(strSn, sDate, sTime, sEid, sVid, sAlert, strTagType)
        End If

        Return strResult
    End Function

    Public Shared Function NewRecordFromFields(ByVal fields() As String) As CMemoryRecord
        ' With fewer than 7 fields the result is Nothing, so callers must check for it before use.
        If fields.Length < 7 Then
            Return Nothing
        End If
        Dim sdatum As String = ""
        Dim stime As String = ""
        Dim seid As String = ""
        Dim svid As String = ""

        Dim textAlert As String = ""
        Dim sTagType As String = ""
        Dim recIndex As Integer = 0
        Dim action As Integer = 0

        Dim actionPlus As Integer = 0

        recIndex = CInt(Val(fields(0)))
        sdatum = fields(1)
        stime = fields(2)
        action = CInt(Val(fields(3)))
        actionPlus = CInt(Val(fields(4)))
        sTagType = fields(5)
        seid = fields(6)
        If fields.Length > 7 Then svid = fields(7)
        If fields.Length > 8 Then textAlert = fields(8)

        Dim rec As New CMemoryRecord(recIndex, seid, svid, sdatum, stime, textAlert, sTagType)

        If seid.Length < 1 Then
            rec.m_isGroupSeparator = True
        End If

        ' Going through the ActionCode property keeps m_iActionCode in step with the string.
        ' m_actionCodePlus has no integer twin and is written directly.
        rec.ActionCode = CStr(action)
        rec.m_actionCodePlus = CStr(actionPlus)

        ' The extra values start at field 9. Weight and barcode come first, then the barcode type,
        ' and temperature comes last. Any other action code leaves all extras empty.
        Select Case action
            Case 130 'JD_RECORD_ID_WEIGHT
                If fields.Length > 9 Then rec.m_jdWeight = fields(9)
            Case 134 'JD_RECORD_ID_WEIGHT_AND_TEMP
                If fields.Length > 9 Then rec.m_jdWeight = fields(9)
                If fields.Length > 10 Then rec.m_jdTemperature = fields(10)
            Case 129 'JD_RECORD_ID_BARCODE
                If fields.Length > 9 Then rec.m_jdBarcode = fields(9)
                If fields.Length > 10 Then rec.m_jdBarcodeType = fields(10)
            Case 133 'JD_RECORD_ID_BARCODE_AND_TEMP
                If fields.Length > 9 Then rec.m_jdBarcode = fields(9)
                If fields.Length > 10 Then rec.m_jdBarcodeType = fields(10)
                If fields.Length > 11 Then rec.m_jdTemperature = fields(11)
            Case 132 'JD_RECORD_ID_TEMP
                If fields.Length > 9 Then rec.m_jdTemperature = fields(9)
        End Select

        ' Every record passes its temperature through this conversion, including records that have
        ' no temperature field.
        rec.m_jdTemperature = modUtl.getTemperatureFormDownloadString(rec.m_jdTemperature)

        NewRecordFromFields = rec
    End Function

    ''' <summary>
    ''' The date is read as ddMMyyyy and the time as HHmmss by fixed positions. Starting from
    ''' 0001-01-01 00:00:00, each part is moved by the difference. For "15032024" and "143005",
    ''' adding 2 months, 2023 years, 14 days, 14 hours, 30 minutes and 5 seconds gives 15 March 2024
    ''' 14:30:05.
    ''' </summary>
    Private Sub buildTimeStamp()
        Dim dDay As Integer
        Dim dMonth As Integer
        Dim dYear As Integer

        Dim dHour As Integer
        Dim dMinute As Integer
        Dim dSecond As Integer
        Dim stampTmp As DateTime

        stampTmp = New DateTime(1, 1, 1, 0, 0, 0)
        ' A string that is too short, or Nothing, makes Substring throw. Parsing then stops, and
        ' every part not read yet stays 0.
        Try
            dDay = CInt(Val(m_date.Substring(0, 2)))
            dMonth = CInt(Val(m_date.Substring(2, 2)))
            dYear = CInt(Val(m_date.Substring(4, 4)))

            dHour = CInt(Val(m_time.Substring(0, 2)))
            dMinute = CInt(Val(m_time.Substring(2, 2)))
            dSecond = CInt(Val(m_time.Substring(4, 2)))
        Catch e As Exception
        End Try

        ' Each step has its own Try, so a step that would leave the DateTime range, such as month
        ' 0 from January of year 1, is skipped and that part keeps its start value.
        Try
            stampTmp = stampTmp.AddMonths(dMonth - stampTmp.Month)
        Catch ex As Exception
        End Try
        Try
            stampTmp = stampTmp.AddYears(dYear - stampTmp.Year)
        Catch ex As Exception
        End Try
        Try
            ' The day is set once year and month stand, so 29 February of a leap year stays the 29th.
            stampTmp = stampTmp.AddDays(dDay - stampTmp.Day)
        Catch ex As Exception
        End Try
        Try
            stampTmp = stampTmp.AddHours(dHour - stampTmp.Hour)
        Catch ex As Exception
        End Try
        Try
            stampTmp = stampTmp.AddMinutes(dMinute - stampTmp.Minute)
        Catch ex As Exception
        End Try
        Try
            stampTmp = stampTmp.AddSeconds(dSecond - stampTmp.Second)
        Catch ex As Exception
        End Try

        Try
            m_timestamp = stampTmp
        Catch ex As Exception
        End Try
    End Sub

End Class
