' Tasks page: a task project file read by CTaskProject, checked by modTaskCheck, sent to the reader stand-in
' over TCP the way the program sends it, task data downloaded into tabs of FormTaskDefs.
Public Class TaskProjectTests

    ''' <summary>
    ''' The header that project files start with; a file without it gives 3 from
    ''' check_fileHeader_taskProject.
    ''' </summary>
    Private Const Header As String = "[Project]" & vbCrLf & "FileType=20562" & vbCrLf & "FileVersion=1" & vbCrLf
    ''' <summary>
    ''' List 0, named Colours with Id 7, has three options; it is appended after the task in every
    ''' project built here.
    ''' </summary>
    Private Const Lists As String = "[SelectionList.00]" & vbCrLf & "Name=Colours" & vbCrLf & "Id=7" & vbCrLf &
        "[SelectionList.00.Options]" & vbCrLf & "0=Red,R" & vbCrLf & "1=Green,G" & vbCrLf & "2=Blue,B" & vbCrLf

    ''' <summary>A project file with one task of the given fields (name,type,...) and list 0; loaded into myTaskProject.</summary>
    Private Shared Function LoadProject(ParamArray fields() As String) As String
        Dim sb As New Text.StringBuilder(Header)
        ' FieldsDownload lists every field index; for example, four fields give "0,1,2,3".
        sb.AppendLine("[Task.1.Definition]").AppendLine("Name=Weigh").AppendLine("PreDownload=WG").AppendLine("Fields=" & fields.Length)
        sb.AppendLine("FieldsDownload=" & String.Join(",", Enumerable.Range(0, fields.Length)))
        For i = 0 To fields.Length - 1
            ' "name,type[,options]": a selection field (1) gets 2 options, a list field (51) list 0.
            Dim p = (fields(i) & ",").Split(","c)
            ' Worked cases: "Colour,51" gives 0 (list 0), "Treatment,1" gives 2 (two options), and
            ' "Colour,51,5" gives 5, a list that the project lacks.
            Dim opts = If(p(2) <> "", p(2), If(p(1) = "1", "2", "0"))
            ' Only the name, the type and the seventh value vary; for example,
            ' Field3=Treatment,1,10,0,0,0,2,1,0,13,13,0.
            sb.AppendLine(String.Format("Field{0}={1},{2},10,0,0,0,{3},1,0,13,13,0", i, p(0), p(1), opts))
        Next
        ' Option3.* are the two options of field 3, which is Treatment in Weigh, matching its
        ' default of 2.
        sb.AppendLine("Option3.0=None,N").AppendLine("Option3.1=Wormer,W1").Append(Lists)
        ' A GUID name for each call keeps projects from different tests out of the same file.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "tasks-test-" & Guid.NewGuid().ToString("N") & ".apr")
        IO.File.WriteAllText(file, sb.ToString())
        ' A new project replaces the shared one, so nothing from an earlier test remains.
        myTaskProject = New CTaskProject
        myTaskProject.LoadFromFile(file)
        Return file
    End Function

    ''' <summary>
    ''' Types 7, 2, 51 and 1, in this order, are what the upload test expects to find on the reader.
    ''' </summary>
    Private Shared ReadOnly Weigh() As String = {"EID,7", "Weight,2", "Colour,51", "Treatment,1"}

    ''' <summary>Runs the body with a new stand-in, connected on the main window's connection page (which feeds myRxMachine); disconnects and stops it after.</summary>
    Private Shared Sub WithReader(body As Action(Of ReaderStandIn.Reader))
        Dim reader As New ReaderStandIn.Reader("AWR300")
        reader.Start(0)
        Connect(reader)
        ' Checks that the connection answers before the body runs, so a dead connection fails here
        ' and not deep inside the body.
        Assert.Equal(0, myReaderVersion.GetVersion())
        ' Disconnect and Stop run even when the body fails, so the next test's new reader starts
        ' fresh.
        Try
            body(reader)
        Finally
            Disconnect()
            reader.Stop()
        End Try
    End Sub

    ''' <summary>What uploadAll sends: CIB, then each task that passes the check, then all lists.</summary>
    Private Shared Function UploadAll() As modCommands.enumCommandResult
        ' Any negative result, from this call or a later one, stops the remaining steps.
        Dim rtc = CType(cmd_initTaskDefinitions(), modCommands.enumCommandResult)
        For slot = 0 To myTaskProject.Tasks.Count - 1
            If rtc < 0 Then Exit For
            ' slot is the task's place in the list, and a task that fails the check is skipped
            ' without moving the slots of the tasks after it.
            If CBool(is_ok_TaskSyntax(myTaskProject.Tasks(slot))) Then rtc = CGesCommands.Send(myTaskProject.Tasks(slot).makeGesCommands(slot))
        Next
        ' Lists are sent only if everything before them succeeded.
        If rtc >= 0 Then rtc = myTaskProject.SendAllSelectionLists()
        Return rtc
    End Function

    <Fact>
    Public Sub LoadsTasksAndListsAndRefusesOtherFiles()
        OnUi(Sub()
        LoadProject(Weigh)
        Assert.Equal("Weigh", myTaskProject.Tasks(0).Name)
        ' Only the Colour field refers to a list, so Weigh uses only list 0.
        Assert.Equal({0}, myTaskProject.Tasks(0).getSelectionLists().ToArray())
        Assert.Equal({"Red", "Green", "Blue"}, myTaskProject.findSelectionList(0).Items.Select(Function(e) e.DisplayString).ToArray())
        Dim other = IO.Path.GetTempFileName()
        IO.File.WriteAllText(other, "[Settings]" & vbCrLf & "A=1" & vbCrLf)
        ' 3 is what the header check returns for a file whose section is [Settings] instead of
        ' [Project].
        Assert.Equal(3, CTaskProject.check_fileHeader_taskProject(other))
        End Sub)
    End Sub

    ''' <summary>
    ''' Each row gives the expected error text and then the field specs; the messages pair type 81
    ''' with a loop start, 82 with its end and 83 with a record loop.
    ''' </summary>
    <Theory>
    <InlineData("end of loop missing", "EID,7", "Rounds,81", "Weight,2")>
    <InlineData("loop end without loop start", "EID,7", "End,82")>
    <InlineData("nested loops not allowed", "Rounds,81", "Inner,81", "End,82")>
    <InlineData("Only one record loop allowed", "Rec,83", "End,82", "Rec2,83", "End,82")>
    <InlineData("Fields following a record loop are not allowed", "Rec,83", "EID,7", "End,82", "Weight,2")>
    <InlineData("references undefined selection list #5", "EID,7", "Colour,51,5")>
    Public Sub SyntaxCheckReportsTheBrokenRule(expected As String, ParamArray fields() As String)
        OnUi(Sub()
        LoadProject(fields)
        Assert.False(CBool(is_ok_TaskSyntax(myTaskProject.Tasks(0))))
        ' Matched as a substring, so any extra wording in taskErrorString does not matter.
        Assert.Contains(expected, taskErrorString)
        End Sub)
    End Sub

    <Fact>
    Public Sub ConditionWithEqualFieldsPassesOnlyAsIsNull()
        OnUi(Sub()
        LoadProject(Weigh)
        Dim task = myTaskProject.Tasks(0)
        ' Field 1 (Weight) gets condition 2; the check accepts it with is_NULL and rejects it with
        ' operation 0.
        task.Fields()(1).CondNew = 2
        task.Conditions()(2).Operation = CShort(CONDITIONTYPE.operations.is_NULL)
        Assert.True(CBool(is_ok_TaskSyntax(task)))
        task.Conditions()(2).Operation = 0
        Assert.False(CBool(is_ok_TaskSyntax(task)))
        Assert.Contains("invalid condition reference", taskErrorString)
        End Sub)
    End Sub

    <Fact>
    Public Sub UploadPutsTasksAndListsIntoTheReader()
        OnUi(Sub()
        LoadProject(Weigh)
        WithReader(Sub(reader)
            Assert.True(UploadAll() >= 0)
            ' Locking State keeps it from changing while several of its members are read.
            SyncLock reader.State
                Dim t = reader.State.Tasks(0)
                Assert.Equal("Weigh", t.Name)
                Assert.Equal("WG", t.Prefix)
                Assert.Equal({7, 2, 51, 1}, t.Fields.Values.Select(Function(f) f.Type).ToArray())
                ' Field 3 is Treatment, with the two options written by Option3.*.
                Assert.Equal(2, t.Fields(3).Options.Count)
                ' Only one task was uploaded, so slot 1 stays empty.
                Assert.Null(reader.State.Tasks(1))
                Assert.Equal("Colours", reader.State.SelectionLists(0).Name)
                ' Entries(2) is the third option, "Blue,B", split into its two parts.
                Assert.Equal({"Blue", "B"}, reader.State.SelectionLists(0).Entries(2))
            End SyncLock
        End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub EmptyOptionIsNotSentAndTheOthersKeepTheirNumbers()
        OnUi(Sub()
        Dim file = LoadProject("EID,7", "Weight,2", "Colour,51", "Treatment,1,3")
        ' Option 1 becomes empty and Wormer moves to number 2, matching the three options given to
        ' Treatment; the project is loaded again because LoadProject read the file before this
        ' edit.
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("Option3.1=Wormer,W1", "Option3.1=" & vbCrLf & "Option3.2=Wormer,W1"))
        myTaskProject = New CTaskProject
        myTaskProject.LoadFromFile(file)
        WithReader(Sub(reader)
            Assert.True(UploadAll() >= 0)
            SyncLock reader.State
                Dim opts = reader.State.Tasks(0).Fields(3).Options
                ' Keys 0 and 2: the empty option 1 is left out and Wormer keeps its number 2.
                Assert.Equal({0, 2}, opts.Keys.ToArray())
                Assert.Equal({"Wormer", "W1"}, opts(2))
            End SyncLock
        End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub BrokenTaskIsNotSent()
        OnUi(Sub()
        ' "Rounds,81" has no end of loop, so the check fails and UploadAll skips the task.
        LoadProject("Rounds,81", "EID,7")
        WithReader(Sub(reader)
            UploadAll()
            SyncLock reader.State
                Assert.DoesNotContain(reader.State.Received, Function(l) l.StartsWith("[CIN"))
            End SyncLock
        End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub EditedListIsSentAndWrittenBack()
        OnUi(Sub()
        Dim file = LoadProject(Weigh)
        Dim list = myTaskProject.findSelectionList(0)
        ' Trace: Red,Green,Blue; adding Black gives four entries; Green becomes Yellow; removing
        ' Red leaves Yellow,Blue,Black; moving the first entry to the end gives Blue,Black,Yellow.
        list.Add(New CSelectionListEntry("Black", "K"))
        list.Item(1).DisplayString = "Yellow"
        list.Remove(list.Item(0))
        Dim moved = list.Item(0)
        list.Items.RemoveAt(0) : list.Items.Add(moved)
        ' Marked dirty explicitly after editing Items directly; the assertion after SaveProject
        ' shows that saving clears the mark.
        list.SetDirtyFlag()
        WithReader(Sub(reader)
            Assert.True(myTaskProject.SendAllSelectionLists() >= 0)
            SyncLock reader.State
                Assert.Equal({"Blue", "Black", "Yellow"}, reader.State.SelectionLists(0).Entries.Values.Select(Function(e) e(0)).ToArray())
            End SyncLock
        End Sub)
        ' Saves to the file it was loaded from, which the fresh project then reads back.
        myTaskProject.SaveProject()
        Assert.False(myTaskProject.GetListsDirtyFlag())
        Dim again As New CTaskProject
        again.LoadFromFile(file)
        Assert.Equal({"Blue", "Black", "Yellow"}, again.findSelectionList(0).Items.Select(Function(e) e.DisplayString).ToArray())
        Assert.Equal("Weigh", again.Tasks(0).Name)
        End Sub)
    End Sub

    <Fact>
    Public Sub TaskDataComesIntoOneTabPerTaskAndIsErased()
        OnUi(Sub()
        LoadProject(Weigh)
        WithReader(Sub(reader)
            Assert.True(UploadAll() >= 0)
            Dim form = myFormTaskdefs ' the tasks page of the main window
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' getTaskList is private and is reached by reflection; its single entry is task index
            ' 0.
            Dim taskList = CType(GetType(FormTaskDefs).GetMethod("getTaskList", flags).Invoke(form, Nothing), List(Of CTaskDescription))
            Assert.Equal({0}, taskList.Select(Function(d) d.taskIndex).ToArray())
            ' get_task_data has overloads, so the one whose first parameter is a CTaskDescription
            ' is chosen.
            Dim getData = GetType(FormTaskDefs).GetMethods(flags).First(Function(m) m.Name = "get_task_data" AndAlso m.GetParameters()(0).ParameterType Is GetType(CTaskDescription))
            Assert.True(CBool(getData.Invoke(form, {taskList(0)})))
            Dim tab = CType(form.TabControlTaskData.TabPages(0), TaskTabPage)
            Assert.Equal("Weigh", tab.Text)
            ' The tab holds one row for each record that the reader reported for the task.
            Assert.Equal(taskList(0).countRecords, tab.ListView.Items.Count)
            Assert.Equal("Colour", tab.ListView.Columns(2).Text)
            Dim file = IO.Path.GetTempFileName()
            ' Exporting with ";" checks that the column headers reach the file.
            lv_exportToFile(file, tab.ListView, True, ";", (New CItemSequenceTaskDataExport()).getSnCopyPos, "", "")
            Assert.Contains("Colour", IO.File.ReadAllText(file))
            Assert.True(sendCommand("CEW") >= 0)
            Assert.Equal(0, getTaskList_count(form, flags))
        End Sub)
        End Sub)
    End Sub

    Private Shared Function getTaskList_count(form As FormTaskDefs, flags As Reflection.BindingFlags) As Integer
        Dim l = CType(GetType(FormTaskDefs).GetMethod("getTaskList", flags).Invoke(form, Nothing), List(Of CTaskDescription))
        ' The record counts of all tasks added together, which must be 0 after CEW.
        Return l.Sum(Function(d) d.countRecords)
    End Function
End Class
