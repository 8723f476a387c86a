' Holds tabular task data as rows of string fields, plus task summaries. CTaskData keeps column
' headers, a list of string-array records and a prefix and suffix. setRecords loads a row list and
' lifts a single-field first or last row into the prefix or suffix. CTaskDataRecord wraps one row
' and joins its fields for export. CTaskDescription is a five-value task summary that
' newFromFields builds from a row after range checks, returning Nothing on bad input.
Imports System.Text

Public Class CTaskData
    ''' <summary>
    ''' Starts as an empty array, not Nothing, as do the record list and the prefix and suffix
    ''' strings.
    ''' </summary>
    Private m_columnHeaders() As String = {}
    Private m_records As New List(Of String())
    Private m_prefix As String = ""
    Private m_suffix As String = ""

    Public Sub New()
    End Sub

    Public Property TaskPrefix() As String
        Get
            Return (m_prefix)
        End Get
        Set(value As String)
            m_prefix = value
        End Set
    End Property

    Public Property TaskSuffix() As String
        Get
            Return (m_suffix)
        End Get
        Set(value As String)
            m_suffix = value
        End Set
    End Property

    Public Property ColumnHeaders() As String()
        Get
            Return (m_columnHeaders)
        End Get
        Set(value As String())
            m_columnHeaders = value
        End Set
    End Property

    Public Property Records() As List(Of String())
        Get
            Return (m_records)
        End Get
        Set(value As List(Of String()))
            m_records = value
        End Set
    End Property

    ''' <summary>
    ''' An index outside 0 to Count - 1, including any index on an empty list, gives a new empty
    ''' array instead of throwing.
    ''' </summary>
    Public Function Record(idxRecord As Integer) As String()
        If (0 <> m_records.Count) AndAlso (0 <= idxRecord) AndAlso (idxRecord < m_records.Count) Then
            Return (m_records(idxRecord))
        End If
        Return (New String() {})
    End Function

    ''' <summary>
    ''' Copies the rows of l into the existing list, so the list object handed out by Records stays
    ''' the same one. Example: {"HDR"}, {"a","b"}, {"END"} leaves prefix HDR, suffix END and the
    ''' single record a,b.
    ''' </summary>
    Public Sub setRecords(l As List(Of String()))
        m_records.Clear()

        m_records.AddRange(l)

        Dim s As String
        ' A first row with exactly one field is removed even when that field is empty; only a
        ' non-empty value replaces the current prefix.
        If (0 < m_records.Count) AndAlso (1 = m_records(0).Length) Then
            s = m_records(0)(0)
            If (0 < s.Length) Then
                m_prefix = s
            End If
            m_records.RemoveAt(0)
        End If
        ' The last row is checked after the first was removed, so a lone one-field row becomes the
        ' prefix and never the suffix.
        If (0 < m_records.Count) Then
            Dim idx As Integer = (m_records.Count - 1)
            If (1 = m_records(idx).Length) Then
                s = m_records(idx)(0)
                If (0 < s.Length) Then
                    m_suffix = s
                End If
                m_records.RemoveAt(idx)
            End If
        End If
    End Sub

End Class

Public Class CTaskDataRecord
    Private m_fields() As String = {}

    Public Sub New()
    End Sub

    Public Sub New(newFields() As String)
        m_fields = newFields
    End Sub

    Public Property Fields() As String()
        Get
            Return (m_fields)
        End Get
        Set(value As String())
            m_fields = value
        End Set
    End Property

    ''' <summary>
    ''' Fields are joined with commas without quoting. Every field after the first is preceded by a
    ''' comma, empty ones too: {"", "a"} gives ",a".
    ''' </summary>
    Public Function ToStringInExportFile(strSn As String) As String
        Dim strRecord As New StringBuilder()
        Dim first As Boolean = True

        For Each str As String In Fields
            If Not first Then
                strRecord.Append(",")
            End If
            first = False
            strRecord.Append(str)
        Next

        Return (strRecord.ToString)
    End Function
End Class

Public Class CTaskDescription

    Private m_taskIndex As Integer
    Private m_taskName As String
    Private m_taskPrefix As String
    Private m_taskSuffix As String
    Private m_countRecords As Integer

    Public Property taskIndex As Integer
        Get
            Return (m_taskIndex)
        End Get
        Set(value As Integer)
            m_taskIndex = value
        End Set
    End Property
    Public Property taskName As String
        Get
            Return (m_taskName)
        End Get
        Set(value As String)
            m_taskName = value
        End Set
    End Property
    Public Property taskPrefix As String
        Get
            Return (m_taskPrefix)
        End Get
        Set(value As String)
            m_taskPrefix = value
        End Set
    End Property
    Public Property taskSuffix As String
        Get
            Return (m_taskSuffix)
        End Get
        Set(value As String)
            m_taskSuffix = value
        End Set
    End Property
    Public Property countRecords As Integer
        Get
            Return (m_countRecords)
        End Get
        Set(value As Integer)
            m_countRecords = value
        End Set
    End Property

    Public Sub New(idx As Integer, name As String, prefix As String, suffix As String, count As Integer
                   )
        taskIndex = idx
        taskName = name
        taskPrefix = prefix
        taskSuffix = suffix
        countRecords = count
    End Sub

    ''' <summary>
    ''' Expects at least five fields in the order index, name, prefix, suffix, count; extra fields
    ''' are ignored, and any failed check returns Nothing rather than throwing. Example: {"3",
    ''' "Weigh", "P", "S", "12"} gives index 3 and count 12.
    ''' </summary>
    Public Shared Function newFromFields(fields() As String) As CTaskDescription
        Dim idx As Integer
        Dim cnt As Integer

        If (fields.Length < 5) Then
            Return Nothing
        End If
        If False = IsNumeric(fields(0)) Then
            Return Nothing
        End If
        Try
            ' CInt rounds a fractional index to the nearest integer, with halves going to the even
            ' one, so "2.5" gives 2 and passes; the accepted range is 0 to 24.
            idx = CInt(Val(fields(0)))
            If idx < 0 Then
                Return Nothing
            End If
            If idx >= 25 Then
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
        If False = IsNumeric(fields(4)) Then
            Return Nothing
        End If
        Try
            ' A count too large for Integer makes CInt throw an overflow, which the Catch turns
            ' into Nothing.
            cnt = CInt(CDbl(fields(4)))
            If cnt < 0 Then
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
        Return New CTaskDescription(idx, fields(1), fields(2), fields(3), cnt)
    End Function
End Class
