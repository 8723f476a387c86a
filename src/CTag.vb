''' <summary>
''' Represents one ear tag as an EID string with an optional parsed CTagNumber, a VID and an alert
''' id from 0 to 255. When a CTagNumber is present it takes over: Eid and the ToString helpers
''' format it in the configured or required format. The raw EID text is used only when no number was
''' parsed. The shared factories recognise layouts of country code and national id, then build the
''' 22-digit form through the country-code constructor.
''' </summary>
Public Class CTag
    Private m_eid As String
    Private m_vid As String
    Private m_alertId As Integer
    Private m_selected As Boolean = False
    Private m_tagNumber64 As CTagNumber

    ' Constructors -----------------------------------------------------------------------------------------------------
    Public Sub New(ByVal NewEid As String)
        Eid = NewEid
        ' Only a 22-character EID is parsed into a CTagNumber; any other length stays a plain
        ' string.
        If NewEid.Length = 22 Then
            m_tagNumber64 = New CTagNumber(NewEid)
        End If
    End Sub
    Public Sub New(ByVal newEid As String, ByVal hexAllowed As Boolean)
        Me.New(newEid)
        ' A 16-character EID is parsed as well, but only when hexAllowed is True; the chained call
        ' has already handled the 22-character case.
        If (hexAllowed = True) And (newEid.Length = 16) Then
            m_tagNumber64 = New CTagNumber(newEid)
        End If
    End Sub
    Public Sub New(ByVal newEid As String, ByVal newVid As String)
        Me.New(newEid)
        Vid = newVid
    End Sub
    Public Sub New(ByVal newEid As String, ByVal newVid As String, ByVal newAlertID As Integer)
        Me.New(newEid, newVid)
        AlertId = newAlertID
    End Sub
    Public Sub New(ByVal cloneTag As CTag)
        Me.New(cloneTag.Eid, cloneTag.Vid, cloneTag.AlertId)
        ' The Eid passed to the chained call is the source's formatted value, and the source's
        ' CTagNumber reference is then taken over directly.
        m_tagNumber64 = cloneTag.Tagnumber
    End Sub
    Public Sub New(
        ByVal newCC As Integer,
        ByVal newNic As ULong,
        ByVal newVid As String,
        ByVal newAlertId As Integer
    )
        ' Builds the 22-digit number from "1000000", the country code padded to three digits and
        ' the national id padded to twelve; for example, cc 951 and nic 123 give
        ' "1000000951000000000123".
        Dim strTagNumber24 As String = String.Format("1000000{0:D3}{1:D12}", newCC, newNic)
        If m_tagNumber64 Is Nothing Then
            m_tagNumber64 = New CTagNumber(strTagNumber24)
        End If
        Vid = newVid
        AlertId = newAlertId
        ' The raw EID is stored as the NLIS string, but the Eid getter still returns the tag
        ' number in the display format.
        Eid = m_tagNumber64.strNLIS()
    End Sub

    Public Property Tagnumber() As CTagNumber
        Get
            Return m_tagNumber64
        End Get
        Set(ByVal value As CTagNumber)
            m_tagNumber64 = value
        End Set
    End Property
    Public Property AlertId() As Integer
        Get
            Return m_alertId
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0..255 are ignored silently, leaving the previous id in place (0 for
            ' a new tag).
            If (value >= 0 And value <= 255) Then
                m_alertId = value
            End If
        End Set
    End Property

    ' Property: eid ----------------------------------------------------------------------------------------------------
    Public Property Eid() As String
        Get
            If m_tagNumber64 Is Nothing Then
                Return m_eid
            Else
                Return m_tagNumber64.strTagNumber(modGlobal.myAppSettings.EidDisplayFormat)
            End If
        End Get
        Set(ByVal value As String)
            m_eid = value
        End Set
    End Property
    ' Property: vid ----------------------------------------------------------------------------------------------------
    Public Property Vid() As String
        Get
            Return m_vid
        End Get
        Set(ByVal value As String)
            m_vid = value
        End Set
    End Property

    Public Function getEid(ByVal format As CAppSettings.enumEidFormats) As String
        ' Needs a parsed tag number, because a raw EID alone has nothing to format.
        Return m_tagNumber64.strTagNumber(format)
    End Function

    ' Property: select.
    Public Property Selected() As Boolean
        Get
            Return m_selected
        End Get
        Set(ByVal value As Boolean)
            m_selected = value
        End Set
    End Property

    Public Function ToStringInLinklistFile() As String
        Dim s As String
        s = m_eid
        If Not m_tagNumber64 Is Nothing Then
            s = m_tagNumber64.strTagNumber(CAppSettings.enumEidFormats.ISO24631)
        End If
        ' Produces "eid,vid,alertId", with a parsed EID always in ISO 24631 form.
        Return s & "," + Vid + "," + AlertId.ToString
    End Function
    Public Function ToStringInExportFile(strSn As String) As String
        Dim s As String
        s = m_eid
        If Not m_tagNumber64 Is Nothing Then
            s = m_tagNumber64.strTagNumber(mySettings.EidExportFormat)
        End If
        Return addPrefixSuffix_linklist(buildExportLine_linkList(strSn, s, Vid, AlertId.ToString))
    End Function

    Public Function ToStringInShowDoubles() As String
        Dim s As String
        s = m_eid
        If Not m_tagNumber64 Is Nothing Then
            s = m_tagNumber64.strTagNumber(mySettings.EidDisplayFormat)
        End If
        Return s + ", " + Vid
    End Function

    Shared Function NewTagFromTextLine(line As String) As CTag
        Dim fields() As String = textLineToFields(line)
        ' A Nothing or empty field list yields no tag. Missing VID and alert fields default to ""
        ' and 0, and a non-numeric alert field reads as 0 through Val.
        If fields Is Nothing Then
            Return Nothing
        End If
        If fields.Length < 1 Then
            Return Nothing
        End If
        Dim eid As String = fields(0)
        Dim vid As String = ""
        Dim alertId As Integer = 0
        If fields.Length > 1 Then
            vid = fields(1)
        End If
        If fields.Length > 2 Then
            alertId = Val(fields(2))
        End If
        Return New CTag(eid, vid, alertId)
    End Function

    Public Shared Function NewFromString(str As String, Optional eidLen16IsHex As Boolean = False) As CTag
        Dim cc As Integer = -1
        Dim nic As Long = -1

        ' 000 ####
        ' 000 ########
        ' 000 ############
        Select Case True
            ' Cases are tested in order, so "951 000000000123" matches the spaced pattern before
            ' the length-16 hex case is reached, even when eidLen16IsHex is True.
            Case str Like "###############"
                cc = Val(str.Substring(0, 3))
                nic = Val(str.Substring(3, 12))
            Case str Like "### ############"
                cc = Val(str.Substring(0, 3))
                nic = Val(str.Substring(4, 12))

                ' ISO 24631
            Case str Like "######################"
                Return New CTag(str)
            Case str Like "A######################"
                ' The A-prefixed form skips the letter and the seven leading digits, so
                ' "A1000000951000000000123" yields cc 951 and nic 123.
                cc = Val(str.Substring(8, 3))
                nic = Val(str.Substring(11, 12))

                ' Hex
            Case str.Length = 16
                If eidLen16IsHex = True Then
                    Return New CTag(str, eidLen16IsHex)
                Else
                    ' A 16-character string that is neither hex-enabled nor "0" plus 15 digits
                    ' leaves cc at -1, so Nothing is returned.
                    If (str Like "0###############") Then
                        cc = Val(str.Substring(1, 3))
                        nic = Val(str.Substring(4, 12))
                    End If
                End If

            Case Else
                ' A bare numeric id of up to twelve characters gets country code 0.
                If (str.Length >= 1) And (str.Length <= 12) Then
                    If IsNumeric(str) Then
                        cc = 0
                        nic = Val(str)
                    End If
                End If
        End Select
        If (cc > -1) And (nic > -1) Then
            Return New CTag(cc, nic, "", 0)
        Else
            Return Nothing
        End If
    End Function
    Public Shared Function NewFromStringWithCountryCode(strNID As String, strCC As String) As CTag
        If strNID.Length < 1 Then
            Return Nothing
        End If
        If strNID.Length > 12 Then
            Return Nothing
        End If
        If Not IsNumeric(strNID) Then
            Return Nothing
        End If

        Dim cc As Integer = -1
        Dim nic As Long = Val(strNID)
        Select Case True
            Case String.IsNullOrEmpty(strCC)
                cc = 0
            ' Country codes of one to three digits are read as numbers. Anything else leaves cc at
            ' -1 and no tag is returned, so "0951" gives Nothing while "4" gives cc 4.
            Case strCC Like "###"
                cc = Val(strCC)
            Case strCC Like "##"
                cc = Val(strCC)
            Case strCC Like "#"
                cc = Val(strCC)
        End Select

        ' This also rejects a negative id such as "-5", which passes IsNumeric but yields nic -5.
        If (cc > -1) And (nic > -1) Then
            Return New CTag(cc, nic, "", 0)
        Else
            Return Nothing
        End If
    End Function

End Class
