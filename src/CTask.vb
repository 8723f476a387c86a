' Loads one task from its section of an INI project file into fixed-size arrays of fields, field
' options, groups, conditions and a download sequence, keeping each number within the range passed
' to valMinMax. It then turns that state into the ordered command list sent for the task.
' LoadFromFile runs the readers, which all go through readString or readValue with ProjectFilename
' and SectionName, so both must be set first. makeGesCommands emits CCD, CIN and CIP, then CIH and
' CIE, CIO, the CIG and CIC commands, and finally a CIF per used field with its CIT options.
' getSelectionLists scans the same fields for the selection lists the task refers to.
Option Explicit On
Option Strict On
Option Infer On

Imports Selverix.modTaskProject
Imports Selverix.modUtl

Public Class CTask
    ''' <summary>
    ''' Field type codes (Typ) as the task file and CIF carry them. The first seven are codes of
    ''' modTaskProject.FELDTYPEN; that table holds none for the others, which take free numbers.
    ''' </summary>
    Public Enum FieldType
        ft_transponderReading = FELDTYPEN.FTYP_EIC
        ft_selectionList = FELDTYPEN.FTYP_EXTENDED_SELECTION
        ft_scaleWeight = FELDTYPEN.FTYP_SCALE
        ft_loop = FELDTYPEN.FTYP_LOOP_START
        ft_RecordloopEnd = FELDTYPEN.FTYP_LOOP_END
        ft_Recordloop = FELDTYPEN.FTYP_RECORDLOOP_START
        ft_speedloop = FELDTYPEN.FTYP_SPEEDLOOP
        ft_WeightFromScale = 58
        ft_MultiWeightFromScale = 59
        ft_weighttogs1 = 60
        ft_DelayLoopOnCondition = 90
        ft_conditionalDelay = 91
        ft_conditionalJump = 92
        ft_conditionalCount = 93
        ft_conditionalWeight = 94
    End Enum

    Public Const KEY_TASKNAME As String = "Name"
    Public Const KEY_TASKDESCRIPTION As String = "Description"
    Public Const KEY_READERTYPE As String = "Device"
    Public Const KEY_PREFIX As String = "PreDownload"
    Public Const KEY_SUFFIX As String = "PostDownload"
    Public Const KEY_CONDITION As String = "Condition"
    Public Const KEY_NUMFIELDS As String = "Fields"
    Public Const KEY_NUMCOMP As String = "FieldsCmp"
    Public Const KEY_CONDMOD As String = "ConditionM"
    Public Const KEY_CONDDEL As String = "ConditionD"
    Public Const KEY_DOWNLOADSEQUENCE As String = "FieldsDownload"
    Public Const KEY_GROUP As String = "Class"
    Public Const KEY_RECSHOW As String = "FieldId"
    Public Const KEY_CRC As String = "DownloadOptionC"
    ''' <summary>
    ''' Field and FieldDescription are prefixes completed with the field number, so field 3 reads
    ''' "Field3" and "FieldDescription3".
    ''' </summary>
    Public Const KEY_FIELD As String = "Field"
    Public Const KEY_FIELDDESCRIPTION As String = "FieldDescription"
    Public Const KEY_OPTION As String = "Option"

    Private m_readerType As Short
    Private m_crc As Short
    Private m_num_Fields As Short

    Private m_num_Rec As Int16
    Private m_num_Comp As Short
    Private m_rec_Show As Short
    Private m_condMod As Short
    Private m_condDel As Short

    '///////////////////////////////////////

    Private m_name As String
    Private m_description As String
    Private m_prefix As String
    Private m_suffix As String

    ''' <summary>
    ''' Every slot is rebuilt on load, but only the first m_num_Fields are read from the file and
    ''' sent as commands.
    ''' </summary>
    Private m_fields(MAX_ANZAHL_FIELDS_GDF - 1) As modTaskProject.fieldType

    Private m_options(15) As OPTIONTYPE
    Private m_groups(MAX_ANZAHL_GROUPS_GDF - 1) As GROUPTYPE
    Private m_conditions(49) As CONDITIONTYPE
    Private m_downloadSequence(MAX_ANZAHL_FIELDS_GDF - 1) As Short
    Private m_gesCommands As New List(Of CGesCommand)
    Private m_filename As String
    Private m_sectionname As String

    ''' <summary>
    ''' A task number of 0 or less leaves SectionName unset, so it must be assigned before
    ''' LoadFromFile.
    ''' </summary>
    Public Sub New(Optional taskNumber As Integer = 0)
        If taskNumber > 0 Then
            Me.SectionName = CTaskProject.sectionNameFromTaskNumber(taskNumber)
        End If
    End Sub


    ''' <summary>
    ''' An empty filename keeps the current ProjectFilename. The record count is not read here;
    ''' makeGesCommands derives it from the field repetitions each time.
    ''' </summary>
    Public Sub LoadFromFile(Optional filename As String = "")
        If filename <> "" Then
            Me.ProjectFilename = filename
        End If
        Me.readReaderType()
        Me.readName()
        Me.readDescription()
        Me.readPrefix()
        Me.readSuffix()
        Me.readFields()

        Me.readNumComp()

        Me.readRecShow()
        Me.readCondMod()
        Me.readCondDel()
        Me.readGroups()
        Me.readConditions()
        Me.readDownloadSequence()

        Me.readCRC()
    End Sub

    Public Property ProjectFilename As String
        Get
            Return m_filename
        End Get
        Set(value As String)
            m_filename = value
        End Set
    End Property
    Public Property SectionName As String
        Get
            Return m_sectionname
        End Get
        Set(value As String)
            m_sectionname = value
        End Set
    End Property
    Public Property Name As String
        Get
            Return m_name
        End Get
        Set(value As String)
            m_name = value
        End Set
    End Property
    Public Property Description As String
        Get
            Return m_description
        End Get
        Set(value As String)
            m_description = value
        End Set
    End Property
    Public Property Prefix As String
        Get
            Return m_prefix
        End Get
        Set(value As String)
            m_prefix = value
        End Set
    End Property

    Public ReadOnly Property NumFields As Integer
        Get
            Return Me.m_num_Fields
        End Get
    End Property

    ''' <summary>
    ''' Returns the array itself, so edits made through it change what makeGesCommands sends.
    ''' </summary>
    Friend Function Fields() As modTaskProject.fieldType()
        Return m_fields
    End Function

    Friend Function Conditions() As CONDITIONTYPE()
        Return m_conditions
    End Function

    '///////////////////////////////////////////////////////////////////////////////

    Private Sub readReaderType()
        Me.m_readerType = CShort(readValue(KEY_READERTYPE, 1))
    End Sub
    Private Sub readName()
        Me.m_name = readString(KEY_TASKNAME, "no name")
    End Sub
    Private Sub readDescription()
        Me.m_description = readString(KEY_TASKDESCRIPTION)
    End Sub
    Private Sub readPrefix()
        Me.m_prefix = readString(KEY_PREFIX)
    End Sub
    Private Sub readSuffix()
        Me.m_suffix = readString(KEY_SUFFIX)
    End Sub

    Private Sub readFields()
        ' Kept within 0..MAX_ANZAHL_FIELDS_GDF.
        Me.m_num_Fields = CShort(valMinMax(readString(KEY_NUMFIELDS), 0, MAX_ANZAHL_FIELDS_GDF))

        ' Read the info of the Tasks fields:
        For idx As Integer = 0 To Me.m_fields.Length - 1
            ' Each slot is recreated with its own index before reading. Fields beyond the count
            ' therefore lose anything set earlier, and readField can build its keys from numField.
            Me.m_fields(idx) = New modTaskProject.fieldType(CShort(idx))
            If idx < m_num_Fields Then
                readField(Me.m_fields(idx))
            End If
        Next
    End Sub

    Private Sub readField(ByRef field As modTaskProject.fieldType)
        field.Beschreibung = readString(KEY_FIELDDESCRIPTION & field.numField)
        Dim pos As Integer          ' intermediate position

        ' The Field value is a comma list of up to twelve positions. Positions missing at the end
        ' leave those members as the freshly built fieldType has them.
        Dim us() As String = Split(readString(KEY_FIELD & field.numField), ",") ' intermediate string array (values between the commas)

        '/*** Read position 0: Field name ***/

        pos = 0
        If UBound(us) >= pos Then field.Name = us(pos)

        '/*** Read position 1: Type ***/
        pos = 1
        If UBound(us) >= pos Then field.Typ = CShort(Val(us(pos)))

        '/*** Read position 2: Length ***/
        pos = 2
        If UBound(us) >= pos Then field.Length = CShort(valMinMax(us(pos), 1, 20, 1))

        '/*** Read position 3: Amount of decimals ***/
        pos = 3
        If UBound(us) >= pos Then field.Decimals = CShort(valMinMax(us(pos), 0, 20, 1))

        '/*** Validate number of decimals according to the field's length ***/
        If (field.Decimals >= field.Length) Then field.Decimals = CShort(field.Length - 1I)
        ' Together with the line above, this keeps Decimals below Length and not negative. Length
        ' 5 with Decimals 7 gives 4, and a Length of 0 would give -1 here, which becomes 0.
        If field.Decimals < 0I Then field.Decimals = 0S


        '/*** Read position 4: Alphanumeric characters of a "MATH" field ***/

        pos = 4
        ' Types &H55, &H56 and &H59 allow up to 255 alphanumeric characters. Every other type is
        ' limited to 20 and then to the field's length, so Length 8 with 12 gives 8.
        Select Case field.Typ
            Case &H55, &H56, &H59
                If UBound(us) >= pos Then field.Alphanumeric = CShort(valMinMax(us(pos), 0, 255, 0))
            Case Else
                If UBound(us) >= pos Then field.Alphanumeric = CShort(valMinMax(us(pos), 0, 20, 0))
                If field.Alphanumeric > field.Length Then field.Alphanumeric = field.Length
        End Select

        '/*** Read position 5: Field's group ***/

        pos = 5

        ' The upper bound keeps group a valid index into m_groups.
        If UBound(us) >= pos Then field.group = CShort(valMinMax(us(pos), 0, MAX_ANZAHL_GROUPS_GDF - 1, 0))

        '/*** Read position 6: Number of options ***/

        pos = 6

        ' A selection list field is the type getSelectionLists reads NumOptions from as a list
        ' number rather than an option count, hence the wider range.
        If field.Typ = FieldType.ft_selectionList Then
            If UBound(us) >= pos Then field.NumOptions = CShort(valMinMax(us(pos), 0, 59, 0))
        Else
            If UBound(us) >= pos Then field.NumOptions = CShort(valMinMax(us(pos), 0, 16, 0))
        End If

        '/*** Read position 7: Repetitions of a field (arrays) ***/

        pos = 7

        If UBound(us) >= pos Then field.repetitions = CShort(valMinMax(us(pos), 1, 50, 1))

        '/*** Read position 8: EIC Relevance ***/

        pos = 8

        If UBound(us) >= pos Then field.RecEIC = CShort(valMinMax(us(pos), 0, 39, 0))

        '/*** Read position 9: Creation condition ***/

        pos = 9

        If UBound(us) >= pos Then field.CondNew = CShort(valMinMax(us(pos), 0, 49, 13))

        '/*** Read position 10: Modification condition ***/

        pos = 10

        If UBound(us) >= pos Then field.CondMod = CShort(valMinMax(us(pos), 0, 49, 13))

        '/*** Read position 11: Autoedition ***/

        pos = 11

        If UBound(us) >= pos Then field.Autoedition = CShort(valMinMax(us(pos), 0, 255, 0))

        '/*** Read the options and their contents ***/

        For idx As Integer = LBound(field.options) To UBound(field.options)
            If idx < field.NumOptions Then       ' numOptions defines the number of used options
                field.options(idx).numField = field.numField
                field.options(idx).numOption = idx
                readOption(field.options(idx))
            End If
        Next idx

    End Sub

    ''' <summary>
    ''' Field 3, option 2 gives the key "Option3.2".
    ''' </summary>
    Private Function keyNameOption(numField As Int32, numOption As Int32) As String
        Dim keyName As String = KEY_OPTION & CStr(numField) & "." & CStr(numOption)
        Return keyName
    End Function

    Private Sub readOption(ByRef opt As OPTIONTYPE)
        Dim pos As Integer
        Dim us() As String = Split(readString(keyNameOption(opt.numField, opt.numOption)), ",") ' intermediate string array (values between the commas)

        '/*** Pos 0: The option's description ***/
        pos = 0
        If UBound(us) >= pos Then opt.Name = us(pos)
        '/*** Pos 1: The option's download ***/
        pos = 1
        ' A missing download part becomes empty, while a missing name part leaves Name as it was.
        opt.Download = If(UBound(us) >= pos, us(pos), "")
    End Sub

    ''' <summary>
    ''' These four task values each come from a single key and are limited to the range passed to
    ''' valMinMax. ConditionM and ConditionD default to "13" when the key is absent.
    ''' </summary>
    Private Sub readNumComp()
        m_num_Comp = CShort(valMinMax(readString(KEY_NUMCOMP, "0"), 0, 16))
    End Sub
    Private Sub readRecShow()
        Me.m_rec_Show = CShort(valMinMax(readString(KEY_RECSHOW, "0"), 0, MAX_ANZAHL_FIELDS_GDF))
    End Sub

    Private Sub readCondMod()
        Me.m_condMod = CShort(valMinMax(readString(KEY_CONDMOD, "13"), 0, 255))
    End Sub

    Private Sub readCondDel()
        Me.m_condDel = CShort(valMinMax(readString(KEY_CONDDEL, "13"), 0, 14, 13))
    End Sub

    ''' <summary>
    ''' Every group slot is read whether or not a field uses it, since addGroups sends a fixed set
    ''' of groups.
    ''' </summary>
    Private Sub readGroups()
        '/*** Read the info of the Tasks classes ***/
        For idx As Integer = 0 To Me.m_groups.Length - 1
            Me.m_groups(idx).NumGroup = CShort(idx)
            readGroup(Me.m_groups(idx))
        Next
    End Sub

    Private Function keyNameGroup(group As GROUPTYPE) As String
        Dim keyName As String = KEY_GROUP & CStr(group.NumGroup)
        Return keyName
    End Function

    Private Sub readGroup(ByRef group As GROUPTYPE)
        Dim pos As Integer
        ' An absent Class key reads as "0,1", giving Inheritance 0 and Duplicable 1.
        Dim us() As String = Split(readString((keyNameGroup(group)), "0,1"), ",")
        pos = 0
        If UBound(us) >= pos Then group.Inheritance = CShort(valMinMax(us(pos), 0, 2, 0))
        pos = 1
        If UBound(us) >= pos Then group.Duplicable = CShort(valMinMax(us(pos), 0, 1, 1))
    End Sub

    Private Sub readConditions()
        ' All 50 conditions are read, from Condition0 to Condition49, regardless of which ones the
        ' fields refer to.
        For idx As Integer = 0 To Me.m_conditions.Length - 1
            Me.m_conditions(idx).NumCondition = CShort(idx)
            Me.readCondition(Me.m_conditions(idx))
        Next
    End Sub

    Private Function keyNameCondition(condition As CONDITIONTYPE) As String
        Dim keyName As String = KEY_CONDITION & CStr(condition.NumCondition)
        Return keyName
    End Function

    Private Sub readCondition(ByRef cond As CONDITIONTYPE)
        Dim pos As Integer
        Dim us() As String = Split(readString(Me.keyNameCondition(cond)), ",")
        pos = 0
        If UBound(us) >= pos Then cond.Param_1 = CShort(valMinMax(us(pos), 0, 49, 0))
        pos = 1
        If UBound(us) >= pos Then cond.Param_2 = CShort(valMinMax(us(pos), 0, 50, 0))
        pos = 2
        If UBound(us) >= pos Then cond.Operation = CShort(valMinMax(us(pos), 0, 6, 0))
        pos = 3
        ' Fixed_Val is kept as raw text, with no range check.
        If UBound(us) >= pos Then cond.Fixed_Val = us(pos)
    End Sub

    Private Sub readDownloadSequence()
        Dim pos As Integer
        Dim us() As String = Split(readString(KEY_DOWNLOADSEQUENCE), ",")
        For idx As Integer = 0 To Me.m_downloadSequence.Length - 1
            pos = idx
            ' When the stored sequence is shorter than the array, the remaining slots get
            ' MAX_ANZAHL_FIELDS_GDF. For example, "2,0,1" fills three slots and the rest get MAX_ANZAHL_FIELDS_GDF. An
            ' absent key still fills slot 0 from the single empty element.
            If pos > UBound(us) Then
                ' for backward compatibility: if Downloadsequence not defined, define it dynamically
                Me.m_downloadSequence(idx) = CShort(MAX_ANZAHL_FIELDS_GDF)
            Else
                Me.m_downloadSequence(idx) = CShort(valMinMax(us(pos), 0, 50, 0))
            End If
        Next
    End Sub

    Private Sub readCRC()
        m_crc = CShort(Me.readValue(KEY_CRC))
    End Sub

    ''' <summary>
    ''' All task keys, including per-field, option, group and condition keys, are read from this one
    ''' task section.
    ''' </summary>
    Private Function readString(keyName As String, Optional strDefault As String = "") As String
        Return readIniString(Me.ProjectFilename, Me.SectionName, keyName, strDefault)
    End Function
    ''' <summary>
    ''' Read a numeric value from a key
    ''' </summary>
    Private Function readValue(keyName As String, Optional defaultValue As Integer = 0) As Integer
        Return readIniNumber(Me.ProjectFilename, Me.SectionName, keyName, defaultValue)
    End Function

    '///////////////////////////////////////////////////////////////////////////////

    Private Overloads Sub add(strCommand As String, ParamArray args As String())
        m_gesCommands.Add(New CGesCommand(strCommand, args))
    End Sub

    ''' <summary>
    ''' Clears the shared command list and returns that same instance, so a second call empties the
    ''' list an earlier caller holds. taskNumber0 appears only in CCD and CIN. CIP carries m_crc,
    ''' m_num_Fields, the summed repetitions, m_num_Comp, m_rec_Show, m_condMod and m_condDel in
    ''' that order.
    ''' </summary>
    Friend Function makeGesCommands(taskNumber0 As Integer) As List(Of CGesCommand)
        m_gesCommands.Clear()
        add("CCD", CStr(taskNumber0)) ' create task data

        add("CIN", CStr(taskNumber0), Me.Name) ' create task name
        add("CIP", CStr(Me.m_crc), p2(Me.m_num_Fields), p2(Me.todoNum_Rec), p2(Me.m_num_Comp), p2(Me.m_rec_Show), p2(Me.m_condMod), p2(Me.m_condDel)) ' create task params
        add("CIH", Me.m_prefix)      ' prefix
        add("CIE", Me.m_suffix)      ' suffix
        Me.addDownloadSequence()    ' download sequence
        Me.addGroups()              ' groups
        Me.addConditions()          ' conditions

        Me.addFields()
        Return m_gesCommands
    End Function
    ''' <summary>
    ''' Sums repetitions over the used fields only: three fields with 1, 4 and 1 repetitions give 6.
    ''' </summary>
    Private Function todoNum_Rec() As Integer
        Dim result As Integer
        For idx As Integer = 0 To Me.NumFields - 1
            result += Me.Fields()(idx).repetitions
        Next

        Return result
    End Function

    ''' <summary>
    ''' Sends one CIO with a parameter for every slot. This includes the MAX_ANZAHL_FIELDS_GDF fill
    ''' values for slots the stored sequence did not cover.
    ''' </summary>
    Public Sub addDownloadSequence()
        Dim paramString As New List(Of String)
        Dim value As Short
        For Each value In Me.m_downloadSequence
            paramString.Add(p2(value))
        Next

        add("CIO", paramString.ToArray)

    End Sub

    Private Sub addGroups()
        ' Sends exactly 20 CIG commands, for groups 0 to 19.
        For idx As Integer = 0 To 19
            With Me.m_groups(idx)
                add("CIG", p2(idx), p1(.Inheritance), p1(.Duplicable))
            End With
        Next


    End Sub

    Private Sub addConditions()
        For idx As Integer = 0 To 49
            Dim param2_SecField As String
            With Me.m_conditions(idx)
                ' Operations 0 to 3 send any second parameter of 40 or more as "50". The other
                ' operations pass it through, except 50, the top of its read range, which goes out
                ' as 49. So operation 2 with 45 sends "50", and operation 5 with 50 sends 49.
                Select Case .Operation
                    Case 0, 1, 2, 3
                        If .Param_2 >= 40 Then
                            param2_SecField = "50"
                        Else
                            param2_SecField = p2(.Param_2)

                        End If
                    Case Else
                        If .Param_2 >= 50 Then
                            param2_SecField = p2(49)
                        Else
                            param2_SecField = p2(.Param_2)
                        End If

                End Select
                ' Fixed_Val goes out unformatted as the last parameter.
                add("CIC", p2(idx), p2(.Param_1), param2_SecField, p1(.Operation), CStr(.Fixed_Val))
            End With
        Next
    End Sub

    Private Sub addFields()
        ' One CIF per used field, starting with its index. Option commands follow directly after
        ' their field's CIF, and only for types 0, 1 and 81 to 84.
        For idx As Integer = 0 To Me.m_num_Fields - 1
            With Me.m_fields(idx)
                add("CIF", p2(idx), .Name, p1(.Typ), p2(.Length), p2(.Decimals), p3(.Alphanumeric), p2(.group), p2(.NumOptions), p2(.RecEIC), p2(.CondNew), p2(.CondMod), p2(.repetitions), CStr(.Autoedition))
                Select Case .Typ
                    Case 0, 1, 81 To 84
                        addFieldOptions(idx)
                End Select

            End With
        Next
    End Sub

    Private Sub addFieldOptions(feldIndex As Integer)
        With Me.m_fields(feldIndex)
            For idx As Integer = 0 To .NumOptions - 1
                ' Options with both parts empty are skipped, but the rest keep their slot index.
                ' So filled options 0 and 2 give CIT commands for 0 and 2 with none for 1.
                If .options(idx).Name.Length > 0 OrElse .options(idx).Download.Length > 0 Then
                    add("CIT", p2(feldIndex), p2(idx), .options(idx).Name, .options(idx).Download)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Returns each distinct list number once, in the order the used fields first name it.
    ''' Selection-list fields with NumOptions 3, 1 and 3 give 3, then 1.
    ''' </summary>
    Public Function getSelectionLists() As List(Of Integer)
        Dim slistNumbers As New List(Of Integer)


        For idx As Integer = 0 To Me.m_num_Fields - 1
            With Me.m_fields(idx)
                If .Typ = FieldType.ft_selectionList Then
                    Try
                        Dim slistNumber As Integer = .NumOptions
                        ' NumOptions holds the number of the selection list
                        If Not slistNumbers.Contains(slistNumber) Then
                            slistNumbers.Add(slistNumber)
                        End If

                    Catch ex As Exception

                    End Try

                End If
            End With
        Next
        Return slistNumbers
    End Function

End Class
