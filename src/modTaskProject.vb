''' <summary>
''' Defines the limits and record layouts for task definitions: counts of tasks, fields, groups,
''' conditions, options and external selection lists, structures for conditions, fields, groups and
''' options, and the numeric field type codes. A fieldType built with New gets its field number and
''' an options array of MAX_ANZAHL_OPTIONS entries, indexed 0 to 15; the default parameterless
''' instance leaves options unallocated. getMaxNumTasks gives 9 when myReaderVersion.IsApr500Family
''' is set and 25 otherwise, and getMaxTaskIndex is one less, the last zero-based slot.
''' </summary>
Module modTaskProject
    Public Const MAX_NUM_TASK_DEFINITIONS As Integer = 25

    Public Structure CONDITIONTYPE
        Dim NumCondition As Short
        Dim Param_1 As Short
        Dim Param_2 As Short
        Dim Operation As Short
        Dim Fixed_Val As String
        ' Operations 0 to 3 compare with a second field; is_NULL needs none.
        Public Enum operations
            is_NULL = 4
        End Enum
    End Structure

    Public Const MAX_ANZAHL_FIELDS_GDF As Integer = 40
    Public Const MAX_ANZAHL_GROUPS_GDF As Integer = 20
    Public Const MAX_ANZAHL_CONDITIONS_GDF As Integer = 50

    Public Structure fieldType
        Dim Beschreibung As String
        Dim numField As Short
        Dim Name As String
        Dim Typ As Short
        Dim Length As Short
        Dim Decimals As Short
        Dim Alphanumeric As Short
        Dim group As Short
        Dim NumOptions As Short
        Dim RecEIC As Short
        Dim CondNew As Short
        Dim CondMod As Short
        Dim repetitions As Short
        Dim Autoedition As Short

        Dim options() As OPTIONTYPE

        Sub New(ByVal fieldNum As Short)
            numField = fieldNum
            ReDim options(MAX_ANZAHL_OPTIONS - 1)
        End Sub
    End Structure
    Public Structure GROUPTYPE
        Dim NumGroup As Short
        Dim Inheritance As Short
        Dim Duplicable As Short
        Dim Autoincrement As Short
    End Structure
    Public Enum FELDTYPEN
        FTYP_FIXED = 0
        FTYP_SELECTION = 1  '' von Option_Liste
        FTYP_NUMERIC = 2
        FTYP_ALPHA = 3
        FTYP_DATE = 4
        FTYP_TIME = 5
        FTYP_SERIALPORT = 6
        FTYP_EIC = 7
        FTYP_ENTEREDEIC = 8
        FTYP_CIC = 9
        FTYP_SCALE = 56
        FTYP_BARCODE = 57

        FTYP_EXTENDED_SELECTION = 51             ' // v1.55 -> Option_Liste_extended
        FTYP_LOOP_START = 81
        FTYP_LOOP_END = 82

        FTYP_RECORDLOOP_START = 83    ' // v1.55
        FTYP_SPEEDLOOP = 84             ' //f3600v14 -> Schleifenkopierfunktion
        '// Datenbank-Funktionen (x600)
        FTYP_DBINFO = 85
        FTYP_DBEDIT = 86
        FTYP_DBSHOWALERT = 87
        FTYP_DBSEARCHVID = 88
        FTYP_DBCHECK = 89
    End Enum
    Public Structure OPTIONTYPE
        Dim numField As Integer
        Dim numOption As Integer
        Dim Name As String
        Dim Download As String
    End Structure
    Public Const MAX_NUM_EXTERN_OPTION_LISTS As Integer = 60
    Public Const MAX_INDEX_EXTERN_OPTION_LISTS As Integer = 59
    Public Const MAX_LENGTH_EXTERN_OPTION As Integer = 24
    Public Const MAX_EXTERN_OPTIONS_PER_LIST As Integer = 300
    Public Const MAX_INDEX_EXTERN_OPTIONS As Integer = 299

    Private Const INISECTIONLIKE_TASK As String = "Task.#.Definition"
    Private Const INISECTIONLIKE_TASK2 As String = "Task.##.Definition"
    Private Const INISECTIONLIKE_TASK3 As String = "Task.###.Definition"

    Private Const MAX_NUM_TASKS_APR As Integer = 9
    Private Const MAX_NUM_TASKS_AWR As Integer = 25

    Public Function getMaxNumTasks() As Integer
        If myReaderVersion.IsApr500Family Then
            Return 9
        Else
            Return 25
        End If
    End Function

    Public Function getMaxTaskIndex() As Integer
        Return getMaxNumTasks() - 1
    End Function

    Public Const MAX_ANZAHLREPETITIONS_FELD As Integer = 50

    Public Const MAX_NUM_COMP As Integer = 16
    Public Const MAX_ANZAHL_OPTIONS As Integer = 16
    Public Const MAX_ANZAHLZEICHEN_INPUT As Integer = 20
End Module
