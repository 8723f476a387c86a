''' <summary>
''' Validates and converts one imported record, which is held as an array of text fields. Column
''' indexes pick out the EID, VID, AN, CC and NID values, and a negative index leaves that column
''' unmapped. Each getError* method returns one of the ERR_ codes. Its getText* partner calls it
''' first, so a rejected value comes back as the invalid-value caption. An EID comes from its own
''' column, or else from NID plus CC, or is built from "0" when only VID is mapped; getError reports
''' EID first, then VID, then AN.
''' </summary>
Public Class CImportTag
    ''' <summary>
    ''' ERR_OK is zero and every failure code is negative, so a non-zero result means some check
    ''' failed.
    ''' </summary>
    Public Const ERR_OK As Integer = 0
    Public Const ERR_FORMAT As Integer = -1
    Public Const ERR_INVALID_VALUE As Integer = -2
    Public Const ERR_MISSING_VALUE As Integer = -3
    Private m_importFields() As String
    ''' <summary>
    ''' The default -1 means unmapped: every reader treats a negative index, or one at or past the
    ''' end of ImportFields, as an absent value.
    ''' </summary>
    Private m_fieldIndexEID As Object = -1
    Private m_fieldIndexVID As Object = -1
    Private m_fieldIndexAN As Object = -1
    Private m_fieldIndexCC As Object = -1
    Private m_fieldIndexNID As Object = -1
    Private m_optionEidIsHex As Boolean = False

    Public Sub New(ByVal newImportFields() As String)
        m_importFields = newImportFields
    End Sub


    Public Sub New(ByVal newImportFields() As String, _
                   ByVal fIdxEID As Integer, _
                   ByVal fIdxVID As Integer, _
                   ByVal fIdxAN As Integer, _
                   ByVal fIdxCC As Integer, _
                   ByVal fIdxNID As Integer)
        Me.New(newImportFields)
        FieldIndexEID = fIdxEID
        FieldIndexVID = fIdxVID
        FieldIndexAN = fIdxAN
        FieldIndexCC = fIdxCC
        FieldIndexNID = fIdxNID
    End Sub


    ''' <summary>
    ''' Field index 0 maps to sub-item indexStartField. For example, with 5 sub-items and a start of
    ''' 2, fields 0 to 2 hold sub-items 2 to 4. A start at or past the count gives an empty array,
    ''' so every column reads as absent.
    ''' </summary>
    Public Sub New(ByVal lviImportData As ListViewItem, _
                   ByVal indexStartField As Integer)
        Dim import_field_list As New List(Of String)
        While indexStartField < lviImportData.SubItems.Count
            import_field_list.Add(lviImportData.SubItems(indexStartField).Text)
            indexStartField += 1
        End While
        ImportFields = import_field_list.ToArray
    End Sub


    Public Sub New(ByVal lviImportData As ListViewItem, _
                   ByVal indexStartField As Integer, _
                   ByVal fIdxEID As Integer, _
                   ByVal fIdxVID As Integer, _
                   ByVal fIdxAN As Integer, _
                   ByVal fIdxCC As Integer, _
                   ByVal fIdxNID As Integer)
        Me.New(lviImportData, indexStartField)
        FieldIndexEID = fIdxEID
        FieldIndexVID = fIdxVID
        FieldIndexAN = fIdxAN
        FieldIndexCC = fIdxCC
        FieldIndexNID = fIdxNID
    End Sub


    Public Property ImportFields() As String()
        Get
            Return m_importFields
        End Get
        Set(ByVal value As String())
            m_importFields = value
        End Set
    End Property


    Public Property FieldIndexEID() As Integer
        Get
            Return m_fieldIndexEID
        End Get
        Set(ByVal value As Integer)
            m_fieldIndexEID = value
        End Set
    End Property


    Public Property FieldIndexVID() As Integer
        Get
            Return m_fieldIndexVID
        End Get

        Set(ByVal value As Integer)
            m_fieldIndexVID = value
        End Set
    End Property


    Public Property FieldIndexAN() As Integer
        Get
            Return m_fieldIndexAN
        End Get

        Set(ByVal value As Integer)
            m_fieldIndexAN = value
        End Set
    End Property


    Public Property FieldIndexCC() As Integer
        Get
            Return m_fieldIndexCC
        End Get

        Set(ByVal value As Integer)
            m_fieldIndexCC = value
        End Set
    End Property


    Public Property FieldIndexNID() As Integer
        Get
            Return m_fieldIndexNID
        End Get

        Set(ByVal value As Integer)
            m_fieldIndexNID = value
        End Set
    End Property


    Public Property OptionEidIsHex() As Boolean
        Get
            Return m_optionEidIsHex
        End Get

        Set(ByVal value As Boolean)
            m_optionEidIsHex = value
        End Set
    End Property


    ''' <summary>
    ''' Reads the raw VID text without an error check, so getErrorVID can use it without calling
    ''' getTextVID, which calls getErrorVID.
    ''' </summary>
    Private Function get_text_from_vid_field() As String
        Dim strText As String
        If FieldIndexVID < 0 Then
            strText = String.Empty
        ElseIf FieldIndexVID >= ImportFields.Length Then
            strText = String.Empty
        Else
            strText = removeNullCharacter(ImportFields(FieldIndexVID))
        End If
        Return strText
    End Function


    Public Function getTextVID() As String
        Dim strText As String
        ' getErrorVID only fails when free_tag_possible holds and the VID text is empty; that case
        ' returns the invalid-value caption instead of empty text.
        If getErrorVID() <> ERR_OK Then
            strText = invalid_value_text()

        ElseIf FieldIndexVID < 0 Then
            strText = String.Empty

        ElseIf FieldIndexVID >= ImportFields.Length Then
            strText = String.Empty

        Else
            strText = removeNullCharacter(ImportFields(FieldIndexVID))
        End If
        Return strText
    End Function


    Public Function getErrorVID() As Integer
        If free_tag_possible() AndAlso get_text_from_vid_field.Length < 1 Then
            Return ERR_MISSING_VALUE
        End If
        Return ERR_OK
    End Function


    Public Function getTextAN() As String
        Dim strText As String

        If getErrorAN() <> ERR_OK Then
            strText = invalid_value_text()

        ElseIf FieldIndexAN < 0 Then
            strText = String.Empty

        ElseIf FieldIndexAN >= ImportFields.Length Then
            strText = String.Empty

        Else
            strText = removeNullCharacter(ImportFields(FieldIndexAN))
        End If
        Return strText
    End Function


    ''' <summary>
    ''' AN is optional: an unmapped column or empty text passes. Otherwise the text must be numeric
    ''' and its Val must lie in 0 to 250 inclusive. For example, "abc" gives ERR_FORMAT, "251" and
    ''' "-1" give ERR_INVALID_VALUE, and "250" gives ERR_OK.
    ''' </summary>
    Public Function getErrorAN() As Integer
        If FieldIndexAN < 0 Then
            Return ERR_OK

        ElseIf FieldIndexAN >= ImportFields.Length Then
            Return ERR_OK

        Else
            Dim text_an As String = removeNullCharacter(ImportFields(FieldIndexAN))
            If String.IsNullOrEmpty(text_an) Then
                Return ERR_OK

            ElseIf Not IsNumeric(text_an) Then
                Return ERR_FORMAT

            ElseIf Val(text_an) < 0 Then
                Return ERR_INVALID_VALUE

            ElseIf Val(text_an) > 250 Then
                Return ERR_INVALID_VALUE

            Else
                Return ERR_OK

            End If
        End If
    End Function


    ''' <summary>
    ''' A rejected AN and an empty or unmapped AN both give 0, so only getErrorAN tells them apart.
    ''' </summary>
    Public Function getValueAN() As Integer
        If getErrorAN() <> ERR_OK Then
            Return 0
        End If
        Return Val(getTextAN())
    End Function


    ''' <summary>
    ''' Order matters: error check, then the free_tag_possible case, then the EID column, and only
    ''' without a usable EID column, NID with CC. A missing value yields an empty string; any other
    ''' error yields the invalid-value caption.
    ''' </summary>
    Public Function getTextEID() As String
        Dim new_tag As CTag
        Dim err_an As Integer = getErrorEID()
        Dim country_code As String

        Select Case err_an
            Case ERR_OK
                'continue

            Case ERR_MISSING_VALUE
                Return String.Empty

            Case Else
                Return invalid_value_text()

        End Select

        ' check for free tag
        If free_tag_possible() Then
            ' With only VID mapped there is no EID text, so the tag is built from "0".
            new_tag = CTag.NewFromString("0", OptionEidIsHex)
            If Not new_tag Is Nothing Then
                Return new_tag.Eid
            End If
        End If

        'Check regular eid value
        If FieldIndexEID >= 0 AndAlso FieldIndexEID < ImportFields.Length() Then
            new_tag = CTag.NewFromString(removeNullCharacter(ImportFields(FieldIndexEID)), OptionEidIsHex)
            If Not new_tag Is Nothing Then
                Return new_tag.Eid
            Else
                Return String.Empty
            End If
        End If


        'Check NID value
        If FieldIndexNID < 0 Then
            Return String.Empty

        ElseIf FieldIndexNID >= ImportFields.Length Then
            Return String.Empty

        Else
            Dim text_nid As String = removeNullCharacter(ImportFields(FieldIndexNID))

            ' CC defaults to "0" when unmapped or out of range, so NID can stand alone;
            ' getErrorEID uses the same default.
            country_code = "0"
            If FieldIndexCC >= 0 AndAlso FieldIndexCC < ImportFields.Length Then
                country_code = removeNullCharacter(ImportFields(FieldIndexCC))
            End If

            new_tag = CTag.NewFromStringWithCountryCode(text_nid, country_code)
            If Not new_tag Is Nothing Then
                Return new_tag.Eid
            Else
                Return String.Empty
            End If

        End If
    End Function


    ''' <summary>
    ''' Takes the same branches as getTextEID for the same mapping. An empty EID or NID, or no
    ''' usable EID or NID column, gives ERR_MISSING_VALUE. Text that CTag returns Nothing for gives
    ''' ERR_FORMAT.
    ''' </summary>
    Public Function getErrorEID() As Integer
        If free_tag_possible() Then
            Return ERR_OK
        End If

        'Check regular eid value
        If FieldIndexEID >= 0 AndAlso FieldIndexEID < ImportFields.Length() Then
            Dim text_eid As String = removeNullCharacter(ImportFields(FieldIndexEID))
            If String.IsNullOrEmpty(text_eid) Then
                Return ERR_MISSING_VALUE
            End If

            If CTag.NewFromString(text_eid, OptionEidIsHex) Is Nothing Then
                Return ERR_FORMAT
            Else
                Return ERR_OK
            End If
        End If

        'Check NID value
        If FieldIndexNID < 0 Then
            Return ERR_MISSING_VALUE

        ElseIf FieldIndexNID >= ImportFields.Length Then
            Return ERR_MISSING_VALUE

        Else
            Dim text_nid As String = removeNullCharacter(ImportFields(FieldIndexNID))
            Dim country_code As String

            If String.IsNullOrEmpty(text_nid) Then
                Return ERR_MISSING_VALUE
            End If

            country_code = "0"
            If FieldIndexCC >= 0 AndAlso FieldIndexCC < ImportFields.Length Then
                country_code = removeNullCharacter(ImportFields(FieldIndexCC))
            End If

            If CTag.NewFromStringWithCountryCode(text_nid, country_code) Is Nothing Then
                Return ERR_FORMAT
            Else
                Return ERR_OK
            End If

        End If
    End Function


    ''' <summary>
    ''' Returns the first failure only, so a bad EID hides a bad AN.
    ''' </summary>
    Public Function getError() As Integer
        Dim error_code As Integer
        error_code = getErrorEID()
        If error_code <> ERR_OK Then
            Return error_code
        End If

        error_code = getErrorVID()
        If error_code <> ERR_OK Then
            Return error_code
        End If

        error_code = getErrorAN()
        Return error_code
    End Function


    Private Function invalid_value_text() As String
        Return modTranslation.getCaption("20.800")
    End Function


    ''' <summary>
    ''' True only when EID, NID and CC indexes are all negative and VID's is not. An index past the
    ''' array end still counts as mapped here. For example, EID=-1, NID=-1, CC=-1, VID=2 gives True.
    ''' </summary>
    Private Function free_tag_possible() As Boolean
        If FieldIndexEID >= 0 Then
            Return False

        ElseIf FieldIndexNID >= 0 Then
            Return False

        ElseIf FieldIndexCC >= 0 Then
            Return False

        Else
            Return FieldIndexVID >= 0

        End If

    End Function

End Class
