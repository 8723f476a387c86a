''' <summary>
''' Item sequence for the memory display, with default keys SN, DATE, TIME, EID, VID, AT and
''' inactive tt. The joined-data feature adds JDW, JDB, inactive jdbt and JDT. The shared helpers
''' append missing keys to the display setting itself, and Sequence_recordedDataStandard rebuilds a
''' standard list that keeps only the joined-data keys already present.
''' </summary>
Public Class CItemSequenceMemoryDisplay
    Inherits CItemSequence

    Public Sub New()
        Me.New(mySettings.DisplayItemSequenceMemory)
    End Sub

    Public Sub New(ByVal strItemSequenceString As String)
        MyBase.New(strItemSequenceString)
        Dim key_array() As String = New String() _
            {"SN", _
             "DATE", _
             "TIME", _
             "EID", _
             "VID", _
             "AT", _
             "TT".ToLower}
        DefaultSequenceString = String.Join(",", key_array)

        ' Replaces the default string so the joined-data keys also pass is_valid_key.
        If myAppSettings.hasFeatureJoinedData Then
            Dim active_keys As New List(Of String)(key_array)
            active_keys.Add("JDW")
            active_keys.Add("JDB")
            active_keys.Add("JDBT".ToLower())
            active_keys.Add("JDT")
            DefaultSequenceString = String.Join(",", active_keys.ToArray)
        End If

    End Sub


    ''' <summary>
    ''' Base list only, without the joined-data keys even when that feature is on.
    ''' </summary>
    Function DefaultIniString() As String
        Dim key_array() As String = New String() _
            {"SN", _
             "DATE", _
             "TIME", _
             "EID", _
             "VID", _
             "AT", _
             "TT".ToLower}
        Return String.Join(",", key_array)
    End Function

    Public Function Sequence_recordedDataStandard() As String
        Dim key_array() As String = New String() _
            {"SN", _
             "DATE", _
             "TIME", _
             "EID", _
             "VID", _
             "AT", _
             "TT".ToLower}
        Dim active_keys As New List(Of String)(key_array)

        If myAppSettings.hasFeatureJoinedData Then
            Dim act_keys_1() As String = getAllItemKeys()
            If stringArrayContains(act_keys_1, "JDW") Then
                active_keys.Add("JDW")
            End If

            ' JDB and jdbt are added as a pair when either is present in any case.
            If stringArrayContains(act_keys_1, "JDB") _
            Or stringArrayContains(act_keys_1, "JDBT") Then
                active_keys.Add("JDB")
                active_keys.Add("JDBT".ToLower())
            End If

            If stringArrayContains(act_keys_1, "JDT") Then
                active_keys.Add("JDT")
            End If
        End If

        Return String.Join(",", active_keys.ToArray)
    End Function


    Private Shared Sub checkForJdWeight(Optional ByVal setActive As Boolean = True)
        Dim key As String = If(setActive, "JDW", "JDW".ToLower)
        ' The setting is passed ByRef, so the appended key is stored back into it; a key already
        ' present in any case is left untouched.
        CItemSequence.checkSequenceForKey(key, mySettings.DisplayItemSequenceMemory)
    End Sub

    Public Shared Sub appendKey_jdWeight()
        checkForJdWeight()
    End Sub


    Private Shared Sub checkForJdBarcode(Optional ByVal setActive As Boolean = True)
        Dim key As String = If(setActive, "JDB", "JDB".ToLower)
        CItemSequence.checkSequenceForKey(key, mySettings.DisplayItemSequenceMemory)
    End Sub

    ''' <summary>
    ''' Defaults to inactive, so appendKeys_jdBarcodeAndType adds active JDB but inactive jdbt.
    ''' </summary>
    Private Shared Sub checkForJdBarcodeType(Optional ByVal setActive As Boolean = False)
        Dim key As String = If(setActive, "JDBT", "JDBT".ToLower)
        CItemSequence.checkSequenceForKey(key, mySettings.DisplayItemSequenceMemory)
    End Sub


    Public Shared Sub appendKeys_jdBarcodeAndType()
        checkForJdBarcode()
        checkForJdBarcodeType()
    End Sub


    Private Shared Sub checkForJdtemperature(Optional ByVal setActive As Boolean = True)
        Dim key As String = If(setActive, "JDT", "JDT".ToLower)
        CItemSequence.checkSequenceForKey(key, mySettings.DisplayItemSequenceMemory)
    End Sub

    Public Shared Sub appendKey_jdTemperature()
        checkForJdtemperature()
    End Sub


End Class
