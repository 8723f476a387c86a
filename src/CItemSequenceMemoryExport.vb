''' <summary>
''' Export twin of the memory display sequence, reading and updating the export setting instead. Its
''' defaults make sn inactive and TT active, with the same joined-data keys when that feature is on.
''' Its standard and ini strings list SN in upper case.
''' </summary>
Public Class CItemSequenceMemoryExport
    Inherits CItemSequence

    Public Sub New()
        Me.New(mySettings.ExportItemSequenceMemory)
    End Sub

    Public Sub New(ByVal strItemSequenceString As String)
        MyBase.New(strItemSequenceString)
        Dim key_array() As String = New String() _
            {"SN".ToLower, _
             "DATE", _
             "TIME", _
             "EID", _
             "VID", _
             "AT", _
             "TT"}
        DefaultSequenceString = String.Join(",", key_array)

        If myAppSettings.hasFeatureJoinedData Then
            Dim active_keys As New List(Of String)(key_array)
            active_keys.Add("JDW")
            active_keys.Add("JDB")
            active_keys.Add("JDBT".ToLower())
            active_keys.Add("JDT")
            DefaultSequenceString = String.Join(",", active_keys.ToArray)
        End If

    End Sub


    Function DefaultIniString()
        Dim key_array() As String = New String() _
            {"SN", _
             "DATE", _
             "TIME", _
             "EID", _
             "VID", _
             "AT", _
             "TT"}
        Return String.Join(",", key_array)
    End Function


    ''' <summary>
    ''' Example: with the feature on and "SN,EID,jdw" stored, the result is the base list plus JDW,
    ''' since presence is checked over all keys.
    ''' </summary>
    Public Function Sequence_recordedDataStandard() As String
        Dim key_array() As String = New String() _
            {"SN", _
             "DATE", _
             "TIME", _
             "EID", _
             "VID", _
             "AT", _
             "TT"}

        Dim active_keys As New List(Of String)(key_array)

        If myAppSettings.hasFeatureJoinedData Then
            Dim act_keys_1() As String = getAllItemKeys()
            If stringArrayContains(act_keys_1, "JDW") Then
                active_keys.Add("JDW")
            End If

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
        CItemSequence.checkSequenceForKey(key, mySettings.ExportItemSequenceMemory)
    End Sub

    Public Shared Sub appendKey_jdWeight()
        checkForJdWeight()
    End Sub


    Private Shared Sub checkForJdBarcode(Optional ByVal setActive As Boolean = True)
        Dim key As String = If(setActive, "JDB", "JDB".ToLower)
        CItemSequence.checkSequenceForKey(key, mySettings.ExportItemSequenceMemory)
    End Sub

    ''' <summary>
    ''' Inactive by default, so the barcode type is appended as jdbt.
    ''' </summary>
    Private Shared Sub checkForJdBarcodeType(Optional ByVal setActive As Boolean = False)
        Dim key As String = If(setActive, "JDBT", "JDBT".ToLower)
        CItemSequence.checkSequenceForKey(key, mySettings.ExportItemSequenceMemory)
    End Sub


    Public Shared Sub appendKeys_jdBarcodeAndType()
        checkForJdBarcode()
        checkForJdBarcodeType()
    End Sub


    Private Shared Sub checkForJdTemperature(Optional ByVal setActive As Boolean = True)
        Dim key As String = If(setActive, "JDT", "JDT".ToLower)
        CItemSequence.checkSequenceForKey(key, mySettings.ExportItemSequenceMemory)
    End Sub

    Public Shared Sub appendKey_jdTemperature()
        checkForJdTemperature()
    End Sub


End Class
