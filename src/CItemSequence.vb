''' <summary>
''' Describes which named items appear, and in what order, in a comma-separated sequence such as
''' "SN,EID,VID", and writes current values as one separated line in that order. A key counts only
''' if it matches, ignoring case, a key of the default sequence that subclasses assign. With default
''' binary comparison it is active only when already upper case, so "sn" is listed but not output.
''' Each value setter also stores its text in currentItems, which makeCsvLine reads.
''' DefaultSequenceString must be set before any key is valid.
''' </summary>
Public Class CItemSequence
    Private m_sequenceString As String
    Private m_defaultSequenceString As String
    ''' <summary>
    ''' Filled from DefaultSequenceString by its setter; Nothing until then, which makes
    ''' is_valid_key reject every key.
    ''' </summary>
    Private m_defaultItemKeys() As String

    Private m_separator As String

    Private m_sequentialNumber As String
    Private m_date As String
    Private m_time As String
    Private m_eid As String
    Private m_vid As String
    Private m_alertNumber As String
    Private m_alertText As String
    Private m_tagType As String
    Private m_timestamp As Date
    Private m_jdWeight As String
    Private m_jdBarcode As String
    Private m_jdBarcodeType As String
    Private m_jdTemperature As String

    ''' <summary>
    ''' Keyed by the fixed upper-case codes used in the setters below; makeCsvLine looks active keys
    ''' up here, so keys without a setter call are skipped.
    ''' </summary>
    Protected currentItems As New Dictionary(Of String, String)


    Public Property SequenceString() As String
        Get
            ' With no active key the default sequence is reported instead, so an empty or
            ' all-inactive setting still yields a usable order.
            If getActiveItemKeys.Length() < 1 Then
                Return m_defaultSequenceString
            Else
                Return m_sequenceString
            End If
        End Get

        Set(ByVal value As String)
            m_sequenceString = value
        End Set
    End Property

    Public Property DefaultSequenceString() As String
        Get
            Return m_defaultSequenceString
        End Get

        Set(ByVal value As String)
            m_defaultSequenceString = value
            m_defaultItemKeys = m_defaultSequenceString.Split(","c)
        End Set
    End Property

    Public Property Separator() As String
        Get
            Return m_separator
        End Get

        Set(ByVal value As String)
            m_separator = value
        End Set
    End Property


    Public Property strSn() As String
        Get
            Return m_sequentialNumber
        End Get
        Set(ByVal value As String)
            m_sequentialNumber = value
            currentItems("SN") = m_sequentialNumber
        End Set
    End Property


    Public Property strEid() As String
        Get
            Return m_eid
        End Get
        Set(ByVal value As String)
            m_eid = value
            currentItems("EID") = m_eid
        End Set
    End Property

    Public Property strVid() As String
        Get
            Return m_vid
        End Get
        Set(ByVal value As String)
            m_vid = value
            currentItems("VID") = m_vid
        End Set
    End Property

    Public Property strAn() As String
        Get
            Return m_alertNumber
        End Get
        Set(ByVal value As String)
            m_alertNumber = value
            currentItems("AN") = m_alertNumber
        End Set
    End Property

    Public Property strAt() As String
        Get
            Return m_alertText
        End Get
        Set(ByVal value As String)
            m_alertText = value
            currentItems("AT") = m_alertText
        End Set
    End Property

    Public Property strDate() As String
        Get
            Return m_date
        End Get
        Set(ByVal value As String)
            m_date = value
            currentItems("DATE") = m_date
        End Set
    End Property

    Public Property strTime() As String
        Get
            Return m_time
        End Get
        Set(ByVal value As String)
            m_time = value
            currentItems("TIME") = m_time
        End Set
    End Property


    Public Property strTagType() As String
        Get
            Return m_tagType
        End Get
        Set(ByVal value As String)
            m_tagType = value
            currentItems("TT") = m_tagType
        End Set
    End Property


    Public Property Timestamp() As Date
        Get
            Return m_timestamp
        End Get
        Set(ByVal value As Date)
            m_timestamp = value
            ' Date and time texts are derived here in the current culture's short date and long
            ' time formats, updating DATE and TIME too.
            strTime = m_timestamp.ToLongTimeString()
            strDate = m_timestamp.ToShortDateString()
        End Set
    End Property

    Public Property strJdWeight() As String
        Get
            Return m_jdWeight
        End Get
        Set(ByVal value As String)
            m_jdWeight = value
            currentItems("JDW") = m_jdWeight
        End Set
    End Property


    Public Property strJdBarcode() As String
        Get
            Return m_jdBarcode
        End Get
        Set(ByVal value As String)
            m_jdBarcode = value
            currentItems("JDB") = m_jdBarcode
        End Set
    End Property


    Public Property strJdBarcodeType() As String
        Get
            Return m_jdBarcodeType
        End Get
        Set(ByVal value As String)
            m_jdBarcodeType = value
            currentItems("JDBT") = m_jdBarcodeType
        End Set
    End Property

    Public Property strJdTemperature() As String
        Get
            Return m_jdTemperature
        End Get
        Set(ByVal value As String)
            m_jdTemperature = value
            currentItems("JDT") = m_jdTemperature
        End Set
    End Property


    Public Function getItemKeys(ByVal includeAll As Boolean) As String()
        ' Unknown keys are dropped; includeAll False also drops keys that differ from their
        ' upper-case form.
        Dim key_array() As String = m_sequenceString.Split(","c)
        Dim item_key_list As New List(Of String)
        If m_sequenceString.Length > 0 Then
            For Each key In key_array
                If is_valid_key(key) Then
                    If includeAll OrElse key.ToUpper = key Then
                        item_key_list.Add(key)
                    End If
                End If
            Next
        End If
        Return item_key_list.ToArray
    End Function


    Public Function getAllItemKeys() As String()
        Return getItemKeys(True)
    End Function


    Public Function getActiveItemKeys() As String()
        Return getItemKeys(False)
    End Function


    Public Function makeCsvLine() As String
        Dim ssb As New System.Text.StringBuilder
        Dim active_keys() As String = getActiveItemKeys()
        Dim index As Integer = 0
        For Each key In active_keys
            If currentItems.ContainsKey(key) Then
                With ssb
                    ' index counts written values, so separators go only between values actually
                    ' present.
                    If index > 0 Then .Append(Separator)
                    Dim newText As String = currentItems(key)
                    ' Only values containing the separator are quoted, with inner quotes doubled:
                    ' with ";" the value x"y;z becomes "x""y;z".
                    If newText.Contains(Separator) Then newText = String.Format("""{0}""", newText.Replace("""", """"""))
                    .Append(newText)

                End With
                index += 1
            End If
        Next
        Return ssb.ToString()
    End Function

    Public Sub New(ByVal strItemSequenceString As String)
        SequenceString = strItemSequenceString
    End Sub

    Private Function is_valid_key(ByVal strKey As String) As Boolean
        If m_defaultItemKeys Is Nothing Then
            Return False
        End If

        For Each key In m_defaultItemKeys
            If StrComp(key, strKey, CompareMethod.Text) = 0 Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function getValidActiveItemKeys() As String()
        Dim active_keys() As String = getActiveItemKeys()
        If active_keys.Length() < 1 Then
            ' Falls back to every default key, active or not.
            Return m_defaultItemKeys
        End If
        Return active_keys
    End Function


    Public Function getSeqNoPos() As Integer
        Dim active_keys() As String = getActiveItemKeys()
        For index As Integer = 0 To active_keys.Length - 1
            If active_keys(index) = "SN" Then
                Return index
            End If
        Next
        Return -1
    End Function


    ''' <summary>
    ''' Appends ",key" only when no entry matches ignoring case; "SN,eid" with "EID" stays
    ''' unchanged, so this never activates a lower-case key. ByRef updates the caller's string.
    ''' </summary>
    Public Shared Sub checkSequenceForKey(ByVal key As String, _
                                          ByRef itemSequence As String)
        Dim key_array() As String = itemSequence.Split(","c)
        For Each key_entry In key_array
            If StrComp(key_entry, key, CompareMethod.Text) = 0 Then Exit Sub
        Next
        itemSequence &= "," & key
    End Sub

End Class
