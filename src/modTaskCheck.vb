' Validates a task definition: is_ok_TaskSyntax runs a fixed chain of private checks over the
' task's fields and stops at the first one that returns False. Each check walks task.Fields by
' index and keeps earlier loop starts or references in local index variables set to -1 when
' absent. On failure a check writes a multi-line message into the shared taskErrorString through
' makePrompt and returns its default False. Some rules depend on
' myReaderVersion.taskmodeVersionNumber, so the same task can pass or fail depending on that
' value, and selection list references are resolved through myTaskProject.
#Region "Option Statements"

#End Region

#Region "Imports"

Imports Selverix.modTaskProject
Imports Selverix.modInterface

#End Region

Module modTaskCheck

    'Special conditions
    Enum SPECIAL_CONDITIONS
        ''' <summary>
        ''' is_ok_conditions accepts these two condition numbers without looking them up in
        ''' task.Conditions; every other number up to 50 is looked up.
        ''' </summary>
        CONDITION_NEVER = 14
        CONDITION_ALWAYS = 13
    End Enum

    'Error message strings
    Public taskErrorString As String


    'Function to be called to check whether a task definition is OK
    Public Function is_ok_TaskSyntax(ByVal task As CTask)

        'Check rules by calling individual check functions
        is_ok_TaskSyntax = is_ok_loopfields(task)


        ' Each later check runs only while every earlier one has passed, so taskErrorString holds
        ' the message of the first rule broken. The order matters: the loop-position checks rely
        ' on is_ok_loopfields and is_ok_Loops having already rejected duplicate or unclosed loops.
        ' Without an As clause the result comes back as an Object holding a Boolean, and
        ' taskErrorString is not cleared when every check passes.
        If is_ok_TaskSyntax Then is_ok_TaskSyntax = is_ok_Loops(task)
        If is_ok_TaskSyntax Then is_ok_TaskSyntax = is_ok_fieldsBehindLoops(task)
        If is_ok_TaskSyntax Then is_ok_TaskSyntax = is_ok_eic_references(task)
        If is_ok_TaskSyntax Then is_ok_TaskSyntax = is_ok_conditions(task)
        If is_ok_TaskSyntax Then is_ok_TaskSyntax = is_ok_selectionList_references(task)

    End Function

    'Check loops
    '   Each loop start has to be
    '       followed by at least one loop end
    '   Each loop end has to be
    '       preceded by a loop start
    '   Loops can not be nested
    ' 11.08. 2003: Loop counters do no longer affect loop nesting

    Private Function is_ok_Loops(ByVal task As CTask) As Boolean

        ' LoopStartFieldNum holds the index of the currently open loop, or -1 when none is open.
        ' Standard and record loop starts both open a loop, and ft_RecordloopEnd closes either
        ' kind. Example: start at 2, end at 5, start at 7, end at 9 passes; start at 2 then start
        ' at 4 fails at field 4, naming field 2 as the unclosed start. Early exits leave the
        ' result at its default False.
        Dim counter As Integer
        Dim LoopStartFieldNum As Integer = -1 'nested loops not allowed

        For counter = 0 To task.NumFields - 1

            Select Case task.Fields(counter).Typ

                Case CTask.FieldType.ft_loop, CTask.FieldType.ft_Recordloop       'Loop start found

                    If LoopStartFieldNum > -1 Then 'Nested loop 
                        taskErrorString = makePrompt("nested loops not allowed",
                                                     "new loop start in field " & counter,
                                                     "end of loop missing for loopstart in field " & LoopStartFieldNum)

                        Exit Function
                    End If

                    ' RecEIC on a loop start is read as the index of its counter field. It may
                    ' point to this field or an earlier one, but a larger index is rejected, e.g.
                    ' a loop at 3 with RecEIC 5.
                    Dim loopCounterFieldNum As Integer = task.Fields(counter).RecEIC

                    'Loop counter refers to following field: Not possible.
                    If loopCounterFieldNum > counter Then
                        taskErrorString = makePrompt("invalid loop counter reference",
                                                     "loop start in field " & counter,
                                                     "counter reference to field " & loopCounterFieldNum)

                        Exit Function
                    End If

                    LoopStartFieldNum = counter

                Case CTask.FieldType.ft_RecordloopEnd

                    'Loop end and no loop is open: Error
                    If LoopStartFieldNum < 0 Then 'no loop started
                        taskErrorString = makePrompt("loop end without loop start",
                                                     "loop end in field " & counter)
                        Exit Function
                    End If

                    ' Closing resets to -1, so the next loop start is treated as a new, non-nested
                    ' loop.
                    LoopStartFieldNum = -1

                Case Else
                    'Nothing

            End Select

        Next counter

        ' A loop still open after the last field means its end is missing; only the other branch
        ' sets True.
        If LoopStartFieldNum > -1 Then

            taskErrorString = makePrompt("end of loop missing",
                                             "loop start in field " & LoopStartFieldNum)

        Else

            is_ok_Loops = True

        End If

    End Function

    ' Speedloops and Record loops are not allowed in the same task
    Private Function is_ok_loopfields(ByVal task As CTask) As Boolean
        ' Each variable keeps the latest index of one loop kind. Standard loops may appear several
        ' times here, since nesting is left to is_ok_Loops, but record and speed loops only once,
        ' and no two kinds may coexist. Every branch compares against kinds seen earlier, so the
        ' outcome does not depend on which kind comes first: a speed loop at 3 followed by a
        ' standard loop at 7 fails in the ft_loop branch, and the reverse order fails in the
        ' ft_speedloop branch.
        Dim counter As Integer
        Dim StandardLoopStartFieldNum As Integer = -1
        Dim RecordLoopFieldNum As Integer = -1
        Dim SpeedLoopFieldNum As Integer = -1

        For counter = 0 To task.NumFields - 1

            Select Case task.Fields(counter).Typ

                Case CTask.FieldType.ft_loop

                    If RecordLoopFieldNum > -1 Then 'record loop is defined
                        taskErrorString = makePrompt("Standard loops not allowed if a record loop is defined",
                                                     "Invalid loop start in field " & counter,
                                                     "Record loop start defined in field " & RecordLoopFieldNum)

                        Exit Function
                    End If

                    If SpeedLoopFieldNum > -1 Then 'speed loop is defined
                        taskErrorString = makePrompt("Standard loops not allowed if a speed loop is defined",
                                                     "Invalid loop start in field " & counter,
                                                     "Speed loop defined in field " & SpeedLoopFieldNum)

                        Exit Function
                    End If

                    StandardLoopStartFieldNum = counter

                Case CTask.FieldType.ft_Recordloop       'Loop start found
                    If RecordLoopFieldNum > -1 Then 'more than one record loop
                        taskErrorString = makePrompt("Only one record loop allowed",
                                                     "Invalid record loop start in field " & counter,
                                                     "Record loop start defined in field " & RecordLoopFieldNum)

                        Exit Function
                    End If

                    If SpeedLoopFieldNum > -1 Then 'speed loop is defined
                        taskErrorString = makePrompt("Record loop not allowed if a speed loop is defined",
                                                     "Invalid record loop start in field " & counter,
                                                     "Speed loop defined in field " & SpeedLoopFieldNum)

                        Exit Function
                    End If

                    If StandardLoopStartFieldNum > -1 Then 'standard loop 
                        taskErrorString = makePrompt("Record loop not allowed if a standard loop is defined",
                                                     "Invalid record loop start in field " & counter,
                                                     "Loop start defined in field " & StandardLoopStartFieldNum)

                        Exit Function
                    End If

                    RecordLoopFieldNum = counter

                Case CTask.FieldType.ft_speedloop 'SPeed loop

                    If RecordLoopFieldNum > -1 Then 'record loop is defined
                        taskErrorString = makePrompt("Speed loop not allowed if a record loop is defined",
                                                 "Invalid speed loop in field " & counter,
                                                 "Record loop start defined in field " & RecordLoopFieldNum)

                        Exit Function


                    End If

                    If SpeedLoopFieldNum > -1 Then 'speed loop is defined more than one speed loop
                        taskErrorString = makePrompt("Only one speed loop allowed",
                                                     "Invalid speed loop in field " & counter,
                                                     "Speed loop defined in field " & SpeedLoopFieldNum)

                        Exit Function
                    End If

                    If StandardLoopStartFieldNum > -1 Then 'standard loop 
                        taskErrorString = makePrompt("Speed loop not allowed if a standard loop is defined",
                                                     "Invalid speed loop start in field " & counter,
                                                     "Loop start defined in field " & StandardLoopStartFieldNum)

                        Exit Function
                    End If


                    SpeedLoopFieldNum = counter

                Case Else
                    'Nothing

            End Select

        Next
        is_ok_loopfields = True

    End Function

    'No fields allowed behind a record loop
    Private Function is_ok_fieldsBehindRecordLoop(ByVal task As CTask) As Boolean
        ' A field of any other type is rejected once a record loop has started and its end has
        ' been passed, so fields before the loop and between its start and end are accepted. If
        ' the end is missing, every later field counts as inside the loop; is_ok_Loops, which runs
        ' earlier, already rejects that case. A second record loop start would reset
        ' FieldInsideRecordLoop, which is why is_ok_loopfields must run before this.
        Dim counter As Integer
        Dim RecordLoopFieldNum As Integer = -1
        Dim RecordLoopendFieldNum As Integer = -1

        Dim FieldInsideRecordLoop As Boolean


        For counter = 0 To task.NumFields - 1

            Select Case task.Fields(counter).Typ

                Case CTask.FieldType.ft_Recordloop 'loop start
                    RecordLoopFieldNum = counter
                    FieldInsideRecordLoop = True


                Case CTask.FieldType.ft_RecordloopEnd
                    FieldInsideRecordLoop = False
                    RecordLoopendFieldNum = counter

                Case Else
                    ' all other fields

                    If RecordLoopFieldNum > -1 And Not FieldInsideRecordLoop Then
                        ' Both indices in the message are known here, because the error is only
                        ' raised after the loop end has been seen.
                        taskErrorString = makePrompt("Fields following a record loop are not allowed",
                                                                 "Record loop defined in fields " & RecordLoopFieldNum & " - " & RecordLoopendFieldNum,
                                                                 "Following field " & counter & " is invalid")
                        Exit Function
                    End If

            End Select



        Next

        is_ok_fieldsBehindRecordLoop = True

    End Function

    'No fields allowed behind a Speedloop
    Private Function is_ok_fieldsBehindSpeedLoop(ByVal task As CTask, Optional checkAprVersion As Boolean = True) As Boolean

        ' Every field after the speed loop is checked. With checkAprVersion set, a
        ' taskmodeVersionNumber below 208 (shown as 2.8 in the message) accepts nothing after it.
        ' At 208 or above the weight fields are accepted, and ft_DelayLoopOnCondition needs at
        ' least 210 (2.10). Without the version check the same fields pass with a warning box, and
        ' any other type still fails. Example: version 209, speed loop at 4,
        ' ft_DelayLoopOnCondition at 5 fails with the 2.10 message.
        Dim counter As Integer
        Dim SpeedLoopFieldNum As Integer = -1

        For counter = 0 To task.NumFields - 1

            Select Case task.Fields(counter).Typ

                Case CTask.FieldType.ft_speedloop
                    ' Another ft_speedloop would reset this index, but is_ok_loopfields has
                    ' already rejected a second speed loop.
                    SpeedLoopFieldNum = counter
                Case Else
                    If SpeedLoopFieldNum > -1 Then
                        If checkAprVersion Then
                            If myReaderVersion.taskmodeVersionNumber < 208 Then
                                'Show error that fields behind a speedloop are not allowed in APR with TASKVERSION < 2.8
                                taskErrorString = makePrompt("A Speedloop has to be the last field in a task for readers with taskmode version < 2.8",
                                                             "Speed loop defined in field " & SpeedLoopFieldNum,
                                                             "Following field " & counter & " is invalid")
                                Exit Function
                            Else
                                Select Case task.Fields(counter).Typ     'Try to GS1 and WeightFromScale field
                                    ' Weight fields after the speed loop are accepted; the empty
                                    ' branch lets the scan move on to the next field.
                                    Case CTask.FieldType.ft_WeightFromScale, CTask.FieldType.ft_MultiWeightFromScale, CTask.FieldType.ft_weighttogs1
                                    Case CTask.FieldType.ft_DelayLoopOnCondition 'VerbindlicheAwiStd13
                                        If myReaderVersion.taskmodeVersionNumber < 210 Then
                                            taskErrorString = makePrompt("Invalid field following speedloop for readers with taskmode version < 2.10",
                                                                         "Speed loop defined in field " & SpeedLoopFieldNum,
                                                                         "Following field " & counter & " is invalid")

                                            Exit Function
                                        End If
                                        'Ok: gew bis Filter is allowed
                                    Case Else
                                        'or show error
                                        taskErrorString = makePrompt("Invalid field following speedloop",
                                                                             "Speed loop defined in field " & SpeedLoopFieldNum,
                                                                             "Following field " & counter & " is invalid")

                                        Exit Function
                                End Select
                            End If
                        Else
                            Select Case task.Fields(counter).Typ     'Try to OK get some fields no matter which APR firmware version is used
                                Case CTask.FieldType.ft_WeightFromScale, CTask.FieldType.ft_MultiWeightFromScale, CTask.FieldType.ft_weighttogs1  'GS1 und OK to continue without error
                                    ' The field is accepted here: the warning is written to
                                    ' taskErrorString and shown in a message box, then the scan
                                    ' continues, and a later failure replaces this text.
                                    taskErrorString = makePrompt("Possible conflict with older APR firmware:",
                                                                 "Fields following a speedloop are not allowed in APR firmware with TaskModVersion < 2.8",
                                                                 "Field " & counter)
                                    show_prompt_warning(task)
                                Case CTask.FieldType.ft_DelayLoopOnCondition 'VerbindlicheAwiStd13
                                    taskErrorString = makePrompt("Possible conflict with older APR firmware:",
                                                                 "WeightFromScale following a speedloop is not allowed in APR firmware with TaskModVersion < 2.10",
                                                                 "Field " & counter)
                                    show_prompt_warning(task)
                                Case Else
                                    'or show error
                                    taskErrorString = makePrompt("Invalid field following speedloop",
                                                                             "Speed loop defined in field " & SpeedLoopFieldNum,
                                                                             "Following field " & counter & " is invalid")

                                    Exit Function
                            End Select
                        End If
                    End If
            End Select

        Next


        is_ok_fieldsBehindSpeedLoop = True
    End Function


    ''' <summary>
    ''' Runs the record-loop rule first and the speed-loop rule only if it passed; checkAprVersion
    ''' reaches only the speed-loop check, and is_ok_TaskSyntax leaves it at True.
    ''' </summary>
    Private Function is_ok_fieldsBehindLoops(ByVal task As CTask, Optional checkAprVersion As Boolean = True) As Boolean
        Dim mybool As Boolean

        mybool = is_ok_fieldsBehindRecordLoop(task)

        If mybool Then
            mybool = is_ok_fieldsBehindSpeedLoop(task, checkAprVersion)
        End If

        is_ok_fieldsBehindLoops = mybool

    End Function


    'Check counter references
    'Conditions and delays must refer to a transponder reading field in a previous field
    Private Function is_ok_eic_references(ByVal task As CTask, Optional checkVersion As Boolean = True) As Boolean

        ' For each field type in the Case list below, RecEIC holds the index of the field it
        ' refers to. The target must exist, must be a transponder reading or scale weight field,
        ' and must not come after the referring field. A speed loop target is also accepted when
        ' taskmodeVersionNumber is at least 208 or checkVersion is False. Any failure sets the
        ' message and exits, so no flag left True carries over into a later field.
        Dim counter As Integer
        Dim EICnum As Integer
        Dim bad_reference As Boolean
        Dim wrong_fieldType As Boolean
        Dim invalid_reference_to_followingField As Boolean
        Dim invalid_version As Boolean

        For counter = 0 To task.NumFields - 1

            Select Case task.Fields(counter).Typ

                Case CTask.FieldType.ft_weighttogs1, CTask.FieldType.ft_conditionalDelay, CTask.FieldType.ft_conditionalJump,
                        CTask.FieldType.ft_conditionalCount, CTask.FieldType.ft_scaleWeight, CTask.FieldType.ft_conditionalWeight
                    'GS1
                    EICnum = task.Fields(counter).RecEIC
                    wrong_fieldType = False

                    '------------------------------
                    Select Case EICnum
                        ' An index below 0, or at or beyond NumFields, cannot be looked up, e.g.
                        ' RecEIC 8 in a task with 8 fields.
                        Case < 0, >= task.NumFields
                            bad_reference = True
                        Case Else
                            If task.Fields(counter).Typ = CTask.FieldType.ft_transponderReading Then
                                If task.Fields(EICnum).Typ <> CTask.FieldType.ft_transponderReading Then
                                    wrong_fieldType = True
                                End If

                            ElseIf task.Fields(EICnum).Typ <> CTask.FieldType.ft_transponderReading And task.Fields(EICnum).Typ <> CTask.FieldType.ft_scaleWeight Then
                                'Conditions and delays must refer to transponder reading field '
                                wrong_fieldType = True

                            ElseIf EICnum > counter Then
                                'fields may not refer to fields which follow
                                invalid_reference_to_followingField = True
                            End If

                    End Select

                    '------------------------------

                    If bad_reference Then
                        taskErrorString = makePrompt("Field #" & counter & " references field #" & EICnum,
                                       "which does not exist")

                        Exit Function

                    End If

                    If wrong_fieldType Then
                        If checkVersion Then
                            ' With version checking on, a taskmodeVersionNumber below 208 rejects
                            ' any wrong-type target outright.
                            invalid_version = myReaderVersion.taskmodeVersionNumber < 208
                        End If

                        If Not invalid_version Then
                            ' Otherwise the only wrong-type target accepted is a speed loop.
                            ' Example: a conditionalJump at 6 that refers to a speed loop at 2
                            ' passes on version 208 but fails on 207.
                            invalid_version = task.Fields(EICnum).Typ <> CTask.FieldType.ft_speedloop
                        End If

                        If invalid_version Then

                            taskErrorString = makePrompt("Field #" & counter & " references a field which is not a ""transponder reading"" field (#" & EICnum & ")")

                            Exit Function

                        End If

                    End If

                    ' The position test sits in the same ElseIf chain as the type tests, so it is
                    ' applied only to transponder reading and scale weight targets; an accepted
                    ' speed loop target passes at any in-range position.
                    If invalid_reference_to_followingField Then

                        taskErrorString = makePrompt("Field #" & counter & " references field #" & EICnum & " which comes after Field #" & counter,
                                        "That is not allowed")

                        Exit Function


                    End If
            End Select

        Next
        is_ok_eic_references = True

    End Function

    'Check condition references
    Private Function is_ok_conditions(ByVal task As CTask) As Boolean

        ' Unlike the other checks, this one looks at every field and reads CondNew as a condition
        ' number. Numbers above 50 fail at once, and 13 and 14 pass without a lookup. Any other
        ' number must name a condition whose Param_1 and Param_2 differ, unless its operation is
        ' is_NULL. Example: CondNew 7, where condition 7 has Param_1 = Param_2 = 3 and any other
        ' operation, fails and reports condition 7 and that field.
        Dim counter As Integer
        Dim CondNum As Integer
        Dim bad_reference As Boolean

        For counter = 0 To task.NumFields - 1

            CondNum = task.Fields(counter).CondNew

            If CondNum > 50 Then
                bad_reference = True
                Exit For
            End If

            Select Case CondNum
                Case SPECIAL_CONDITIONS.CONDITION_ALWAYS, SPECIAL_CONDITIONS.CONDITION_NEVER
                    ' is ok
                Case Else
                    If task.Conditions(CondNum).Param_1 = task.Conditions(CondNum).Param_2 And
                       Not task.Conditions(CondNum).Operation = CONDITIONTYPE.operations.is_NULL Then
                        bad_reference = True
                    End If
            End Select


            ' Exit For keeps counter at the failing field, which the message below reports.
            If bad_reference Then Exit For

        Next

        If bad_reference Then
            taskErrorString = makePrompt("invalid condition reference",
                                     "reference to condition " & CondNum,
                                     "in field " & counter)

        Else
            is_ok_conditions = True

        End If

    End Function

    'Concatenate multiple error description lines
    Private Function makePrompt(ByVal ParamArray s() As Object) As String
        ' Puts a blank line after the first argument and each later argument on its own line, so
        ' makePrompt("a", "b", "c") gives a, an empty line, b and c joined by CR LF. With one
        ' argument the text is that argument followed by one CR LF. It writes taskErrorString
        ' itself as well as returning it.
        Dim counter As Integer

        taskErrorString = s(0) & vbCrLf

        For counter = 1 To UBound(s)
            taskErrorString = taskErrorString & vbCrLf & s(counter)
        Next

        Return taskErrorString

    End Function


    'Check whether a field of the defined fieldType exists in the task
    Public Function is_defined_fieldType(ByVal task As CTask, fieldType As Integer) As Boolean
        ' Returns True at the first field whose Typ equals fieldType. If none matches, including a
        ' task with no fields, the function falls through and returns its default False.
        Dim i As Integer
        For i = 0 To task.NumFields - 1
            If task.Fields(i).Typ = fieldType Then
                is_defined_fieldType = True
                Exit Function
            End If
        Next
    End Function

    'Check selection list references
    Private Function is_ok_selectionList_references(ByVal task As CTask) As Boolean
        ' For selection list fields, NumOptions is read as the list number. It must lie from 0 to
        ' 59, and myTaskProject must return a list for it that has a name or at least one item; a
        ' list with neither counts as undefined. The first bad field ends the check with its
        ' message.
        Dim counter As Integer
        Dim listNumber As Integer
        Dim bad_reference As Boolean
        Dim list_is_not_defined As Boolean

        For counter = 0 To task.NumFields - 1

            Select Case task.Fields(counter).Typ

                Case CTask.FieldType.ft_selectionList

                    listNumber = task.Fields(counter).NumOptions

                    Select Case listNumber
                        Case < 0,
                             >= 60
                            ' 60 selectionlists (0-59) are supported. This is fixed.
                            bad_reference = True
                        Case Else

                            Dim myselectionList As CSelectionList

                            myselectionList =
                                myTaskProject.findSelectionList(listNumber)

                            If myselectionList Is Nothing Then
                                list_is_not_defined = True
                            Else
                                With myselectionList

                                    If Len(.Name) < 1 And .Items.Count < 1 Then
                                        'list is completly empty
                                        list_is_not_defined = True
                                    End If
                                End With

                            End If

                    End Select

                    ' A range error takes precedence over the lookup result; either flag causes an
                    ' immediate exit, so neither carries over to another field.
                    If bad_reference Then
                        taskErrorString = makePrompt("Field #" & counter & " references invalid selection list #" & listNumber)

                        Exit Function

                    ElseIf list_is_not_defined Then

                        taskErrorString = makePrompt("Field #" & counter & " references undefined selection list #" & listNumber)

                        Exit Function

                    End If

            End Select

        Next
        is_ok_selectionList_references = True

    End Function
    ''' <summary>
    ''' Shows the current taskErrorString as a critical error, with the task name in the title.
    ''' </summary>
    Private Sub show_prompt_error(ByVal task As CTask)

        MsgBox(taskErrorString, MsgBoxStyle.Critical, "Task """ & task.Name & """ : Error in task definition")

    End Sub

    ''' <summary>
    ''' Same as show_prompt_error but with a warning icon; is_ok_fieldsBehindSpeedLoop uses it for
    ''' fields it accepts when the version check is off.
    ''' </summary>
    Private Sub show_prompt_warning(ByVal task As CTask)

        MsgBox(taskErrorString, MsgBoxStyle.Exclamation, "Task """ & task.Name & """ : Warning")

    End Sub

End Module
