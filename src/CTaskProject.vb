' Holds one task project read from an INI-format file: a list of task definitions, a list of
' selection lists, and a shared buffer of CGesCommand objects built from them. LoadFromFile checks
' the file header and records the file and its folder in the settings. It then calls LoadProject,
' which rebuilds both lists from the file's section names. The build functions return commands in
' fresh lists, while the make functions refill m_gesCommands; SendGesCommands sends whatever
' m_gesCommands holds, so a make call must come first. Saving writes only the selection lists that
' report changes.
Imports System.IO

Public Class CTaskProject
    Private Const INISECTION_PROJECT As String = "Project"
    Private Const INIKEY_FILETYPE As String = "FileType"
    ''' <summary>
    ''' A project file must carry exactly this FileType value in its Project section; a missing key
    ''' reads as 0 and fails the check.
    ''' </summary>
    Private Const PROJECTFILETYPE As Integer = 20562
    Private Const INIKEY_FILEVERSION As String = "FileVersion"
    ''' <summary>
    ''' Highest accepted FileVersion; 0 or anything above this is rejected.
    ''' </summary>
    Private Const PROJECTFILEVERSION As Integer = 1
    ''' <summary>
    ''' Like patterns in which each # matches one digit, so the three patterns together accept task
    ''' numbers of one to three digits, e.g. Task.7.Definition or Task.12.Definition.
    ''' </summary>
    Private Const INISECTIONLIKE_TASK As String = "Task.#.Definition"
    Private Const INISECTIONLIKE_TASK2 As String = "Task.##.Definition"
    Private Const INISECTIONLIKE_TASK3 As String = "Task.###.Definition"
    Public Const INISECTION_SELECTIONLISTS As String = "SelectionLists"
    ''' <summary>
    ''' Same scheme for selection list sections; sectionNameFromSelectionlistNumber writes two-digit
    ''' numbers such as SelectionList.05.
    ''' </summary>
    Private Const INISECTIONLIKE_SELECTIONLIST As String = "SelectionList.#"
    Private Const INISECTIONLIKE_SELECTIONLIST2 As String = "SelectionList.##"
    Private Const INISECTIONLIKE_SELECTIONLIST3 As String = "SelectionList.###"

    ''' <summary>
    ''' Path of the loaded project; LoadProject and LoadProject_org read every section from it.
    ''' </summary>
    Private m_filename As String
    Private m_tasks As List(Of CTask)
    Private m_lists As List(Of CSelectionList)
    ''' <summary>
    ''' Shared command buffer: the make functions clear and refill it, SendGesCommands sends its
    ''' contents, and GesCommands hands out this same list object.
    ''' </summary>
    Private m_gesCommands As List(Of CGesCommand)

    Public Sub New()
        m_tasks = New List(Of CTask)
        m_lists = New List(Of CSelectionList)
        m_gesCommands = New List(Of CGesCommand)
    End Sub

    Public Property ProjectFilename() As String
        Get
            Return m_filename
        End Get
        Set(ByVal value As String)
            m_filename = value
        End Set
    End Property

    ''' <summary>
    ''' Loads only when a name is given and the header check returns 0; for any other code
    ''' CheckProjectSection has already shown an error and nothing changes. The filename must be
    ''' stored before LoadProject, which reads ProjectFilename instead of taking a parameter.
    ''' </summary>
    Public Sub LoadFromFile(ByVal filename As String)
        If filename <> "" AndAlso CheckProjectSection(filename) = 0 Then
            myPath.Path_taskDefinitions = Path.GetDirectoryName(filename)
            mySettings.RecentTaskDefinitionsFileName = filename
            ProjectFilename = filename
            Cursor.Current = Cursors.WaitCursor
            LoadProject()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the user cancels, and False when nothing is dirty or the user
    ''' declines. After Yes the loop checks the dirty flags again, so the question is repeated while
    ''' any list still reports changes after SaveProject.
    ''' </summary>
    Public Function needsToBeSaved() As Boolean
        While GetListsDirtyFlag()
            Select Case CGuiHelper.MsgBoxConfirm(SID.CONFIRM_tasksproject_has_changed_save)
                Case MsgBoxResult.Yes
                    SaveProject()
                Case MsgBoxResult.Cancel
                    Return True
                Case MsgBoxResult.No
                    Return False
            End Select
        End While
        Return False
    End Function

    Friend Function GesCommands() As List(Of CGesCommand)
        Return m_gesCommands
    End Function

    ''' <summary>
    ''' An empty name from a cancelled dialog loads nothing.
    ''' </summary>
    Public Sub GetProjectFileNameAndLoadFromFile()
        Dim filename As String = GetFileNameOpen()
        If filename <> "" Then
            LoadFromFile(filename)
        End If
    End Sub

    ''' <summary>
    ''' Prefers the most recently used project file. If none is recorded, it loads from the task
    ''' definitions folder only when that folder holds exactly one .apr file, so zero or several
    ''' candidates leave the project empty.
    ''' </summary>
    Public Sub AutoLoadProject()
        Dim filename As String = mySettings.RecentTaskDefinitionsFileName
        If filename <> "" Then
            If File.Exists(filename) Then
                LoadFromFile(filename)
            Else
                CGuiHelper.MsgBoxError_file_not_found(filename)
            End If
        Else
            Dim dirInfo As New DirectoryInfo(myPath.Path_taskDefinitions)
            Dim files As FileInfo() = dirInfo.GetFiles("*.apr")
            If files.Length = 1 Then
                LoadFromFile(files(0).FullName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the matching error for codes 2, 3 and 4 and returns the code unchanged, so callers
    ''' test for 0.
    ''' </summary>
    Public Function CheckProjectSection(ByVal filename As String) As Integer
        Dim result As Integer = check_fileHeader_taskProject(filename)
        Select Case result
            Case 2
                CGuiHelper.MsgBoxError_file_not_found(filename)
            Case 3
                CGuiHelper.MsgBoxError_wrong_file_type()
            Case 4
                CGuiHelper.MsgBoxError_wrong_file_type()
            Case 0
            Case 1
        End Select
        Return result
    End Function

    ''' <summary>
    ''' Returns 2 if the file is missing and 3 if the Project section's FileType differs from
    ''' PROJECTFILETYPE. Returns 4 if FileVersion is missing, 0 or greater than PROJECTFILEVERSION.
    ''' Otherwise it returns 0, the unset default. Example: FileVersion=2 gives 4, and FileVersion=1
    ''' gives 0.
    ''' </summary>
    Public Shared Function check_fileHeader_taskProject(ByVal filename As String) As Integer
        Dim result As Integer
        If Not File.Exists(filename) Then
            result = 2
        Else
            Dim fileType As Integer = INIAccess.readIniNumber(filename, INISECTION_PROJECT, INIKEY_FILETYPE, 0)
            If fileType <> PROJECTFILETYPE Then
                result = 3
            Else
                Dim fileVersion As Integer = INIAccess.readIniNumber(filename, INISECTION_PROJECT, INIKEY_FILEVERSION, 0)
                If fileVersion = 0 OrElse fileVersion > PROJECTFILEVERSION Then
                    result = 4
                End If
            End If
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns an empty string when the dialog is not confirmed.
    ''' </summary>
    Private Function GetFileNameOpen() As String
        Dim dlg As New OpenFileDialog()
        dlg.Filter = getFileFilter_task_definitions()
        dlg.Title = _SID(SID.DIALOG_TITLE_load_taskProject)
        dlg.InitialDirectory = myPath.Path_taskDefinitions
        If dlg.ShowDialog() = DialogResult.OK Then
            Return dlg.FileName
        Else
            Return ""
        End If
    End Function

    Public Function Tasks() As List(Of CTask)
        Return m_tasks
    End Function

    Public Function SelectionLists() As List(Of CSelectionList)
        Return m_lists
    End Function

    ''' <summary>
    ''' True as soon as one list is dirty; an empty list collection gives False. Tasks are not
    ''' checked.
    ''' </summary>
    Public Function GetListsDirtyFlag() As Boolean
        For Each list As CSelectionList In m_lists
            If list.DirtyFlag Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Walks the sections in file order and takes the numbers from their names; task numbers must
    ''' be above 0, while list numbers may be 0. It accepts one to three unpadded digits, so
    ''' SelectionList.5 is loaded here but not by LoadProject, which only looks for
    ''' SelectionList.05.
    ''' </summary>
    Public Sub LoadProject_org()
        m_tasks.Clear()
        m_lists.Clear()
        Dim number As Integer
        For Each sectionName As String In INIAccess.INIReadSectionNames(ProjectFilename)
            number = taskNumberFromSectionName(sectionName)
            If number > 0 Then
                Dim task As New CTask(number)
                task.LoadFromFile(ProjectFilename)
                m_tasks.Add(task)
            End If
            number = selectionlistNumberFromSectionName(sectionName)
            If number >= 0 Then
                Dim list As New CSelectionList(number)
                list.LoadFromFile(ProjectFilename)
                m_lists.Add(list)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Probes fixed names instead of parsing them: task numbers 1 to MAX_NUM_TASK_DEFINITIONS, then
    ''' list numbers 0 to MAX_INDEX_EXTERN_OPTION_LISTS. Both lists therefore end up sorted by
    ''' number, and any section outside these names or ranges is ignored. Each object is created
    ''' with its number and then reads its own data from ProjectFilename.
    ''' </summary>
    Public Sub LoadProject()
        m_tasks.Clear()
        m_lists.Clear()
        Dim sectionNames As String() = INIAccess.INIReadSectionNames(ProjectFilename)
        Dim number As Integer
        For number = 1 To MAX_NUM_TASK_DEFINITIONS
            If stringArrayContains(sectionNames, sectionNameFromTaskNumber(number)) Then
                Dim task As New CTask(number)
                task.LoadFromFile(ProjectFilename)
                m_tasks.Add(task)
            End If
        Next
        For number = 0 To MAX_INDEX_EXTERN_OPTION_LISTS
            If stringArrayContains(sectionNames, sectionNameFromSelectionlistNumber(number)) Then
                Dim list As New CSelectionList(number)
                list.LoadFromFile(ProjectFilename)
                m_lists.Add(list)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes only dirty selection lists; tasks are not written here.
    ''' </summary>
    Public Sub SaveProject()
        Cursor.Current = Cursors.WaitCursor
        For Each list As CSelectionList In m_lists
            If list.DirtyFlag Then
                list.writeList()
            End If
        Next
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns -1 for names that match none of the patterns; Split takes the middle part, so
    ''' Task.12.Definition gives 12.
    ''' </summary>
    Private Function taskNumberFromSectionName(ByVal sectionName As String) As Integer
        If sectionName Like INISECTIONLIKE_TASK OrElse sectionName Like INISECTIONLIKE_TASK2 OrElse sectionName Like INISECTIONLIKE_TASK3 Then
            Return CInt(sectionName.Split("."c)(1))
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' No padding: 7 gives Task.7.Definition and 12 gives Task.12.Definition.
    ''' </summary>
    Public Shared Function sectionNameFromTaskNumber(ByVal taskNumber As Integer) As String
        Return Replace(INISECTIONLIKE_TASK, "#", taskNumber.ToString())
    End Function

    ''' <summary>
    ''' Works like taskNumberFromSectionName; SelectionList.05 splits to 05, which CInt turns into
    ''' 5.
    ''' </summary>
    Private Function selectionlistNumberFromSectionName(ByVal sectionName As String) As Integer
        If sectionName Like INISECTIONLIKE_SELECTIONLIST OrElse sectionName Like INISECTIONLIKE_SELECTIONLIST2 OrElse sectionName Like INISECTIONLIKE_SELECTIONLIST3 Then
            Return CInt(sectionName.Split("."c)(1))
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Pads to two digits with D2: 5 gives SelectionList.05 and 42 gives SelectionList.42.
    ''' </summary>
    Public Shared Function sectionNameFromSelectionlistNumber(ByVal selectionlistNumber As Integer) As String
        Return Replace(INISECTIONLIKE_SELECTIONLIST, "#", selectionlistNumber.ToString("D2"))
    End Function

    ''' <summary>
    ''' Returns the first list with the given ListNumber, or Nothing when no such list is loaded.
    ''' </summary>
    Friend Function findSelectionList(ByVal listNumber As Integer) As CSelectionList
        For Each list As CSelectionList In m_lists
            If list.ListNumber = listNumber Then
                Return list
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Collects the distinct list numbers used by the first maxNumTasks loaded tasks, in first-seen
    ''' order; tasks using lists 3 and 5, then 5 and 7, give 3, 5, 7. Tasks are indexed directly, so
    ''' maxNumTasks must not exceed the number of loaded tasks.
    ''' </summary>
    Private Function getRequiredListForAllTasks(ByVal maxNumTasks As Integer) As List(Of Integer)
        Dim result As New List(Of Integer)
        For i As Integer = 0 To maxNumTasks - 1
            Dim taskLists As List(Of Integer) = m_tasks(i).getSelectionLists()
            For Each listNumber As Integer In taskLists
                If Not result.Contains(listNumber) Then
                    result.Add(listNumber)
                End If
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Referenced lists that are not loaded are skipped without notice, so the result may cover
    ''' fewer lists than the tasks reference.
    ''' </summary>
    Private Function buildGesCommandsForAllRequiredSelectionLists(ByVal maxNumTasks As Integer) As List(Of CGesCommand)
        Dim result As New List(Of CGesCommand)
        Dim requiredLists As List(Of Integer) = getRequiredListForAllTasks(maxNumTasks)
        If requiredLists.Count > 0 Then
            For Each listNumber As Integer In requiredLists
                Dim list As CSelectionList = findSelectionList(listNumber)
                If list IsNot Nothing Then
                    result.AddRange(list.makeGesCommands())
                End If
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Builds into a new list and leaves m_gesCommands untouched.
    ''' </summary>
    Friend Function buildGesCommandsForAllSelectionLists() As List(Of CGesCommand)
        Dim result As New List(Of CGesCommand)
        For Each list As CSelectionList In m_lists
            If list IsNot Nothing Then
                result.AddRange(list.makeGesCommands())
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' The slot number is passed through to the task so that its commands address that slot.
    ''' </summary>
    Friend Shared Function buildGesCommandsForTask(ByVal task As CTask, ByVal taskSlotNumber As Integer) As List(Of CGesCommand)
        Dim result As New List(Of CGesCommand)
        result.AddRange(task.makeGesCommands(taskSlotNumber))
        Return result
    End Function

    ''' <summary>
    ''' The slot number also serves as an index into m_tasks, so slot 0 is the first loaded task,
    ''' not task 1: with tasks 2 and 5 loaded, slot 1 builds task 5.
    ''' </summary>
    Friend Function buildGesCommandsForTask(ByVal taskSlotNumber As Integer) As List(Of CGesCommand)
        Return buildGesCommandsForTask(m_tasks(taskSlotNumber), taskSlotNumber)
    End Function

    ''' <summary>
    ''' Builds only slots below getMaxTaskIndex; for the nine-task reader family getMaxTaskIndex is
    ''' 8, so slots 0 to 7 are built even when maxNumTasks is 9.
    ''' </summary>
    Friend Function buildGesCommandsForAllTasks(ByVal maxNumTasks As Integer) As List(Of CGesCommand)
        Dim result As New List(Of CGesCommand)
        For i As Integer = 0 To maxNumTasks - 1
            If i < getMaxTaskIndex() Then
                result.AddRange(Me.buildGesCommandsForTask(i))
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Slots are built in the given order, and a repeated slot yields its commands twice.
    ''' </summary>
    Friend Function buildGesCommandsForTasks(ByVal slotNumbers As List(Of Integer)) As List(Of CGesCommand)
        Dim result As New List(Of CGesCommand)
        For Each slotNumber As Integer In slotNumbers
            result.AddRange(Me.buildGesCommandsForTask(slotNumber))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Fills the shared buffer with the task's own commands, followed by those of each referenced
    ''' selection list that is loaded, ready for SendGesCommands. The returned object is
    ''' m_gesCommands itself, so a later make call changes it.
    ''' </summary>
    Friend Function makeGesCommandsForTask(ByVal task As CTask, ByVal taskSlotNumber As Integer) As List(Of CGesCommand)
        m_gesCommands.Clear()
        m_gesCommands.AddRange(task.makeGesCommands(taskSlotNumber))
        Dim taskLists As List(Of Integer) = task.getSelectionLists()
        If taskLists.Count > 0 Then
            For Each listNumber As Integer In taskLists
                Dim list As CSelectionList = findSelectionList(listNumber)
                If list IsNot Nothing Then
                    m_gesCommands.AddRange(list.makeGesCommands())
                End If
            Next
        End If
        Return m_gesCommands
    End Function

    Friend Function makeGesCommandsForAllSelectionLists() As List(Of CGesCommand)
        m_gesCommands.Clear()
        For Each list As CSelectionList In m_lists
            If list IsNot Nothing Then
                m_gesCommands.AddRange(list.makeGesCommands())
            End If
        Next
        Return m_gesCommands
    End Function

    ''' <summary>
    ''' With no lists loaded, nothing is sent and the result is OK; otherwise the buffer is refilled
    ''' and sent.
    ''' </summary>
    Friend Function SendAllSelectionLists() As enumCommandResult
        If m_lists.Count < 1 Then
            Return enumCommandResult.result_OK
        Else
            m_gesCommands = makeGesCommandsForAllSelectionLists()
            Return SendGesCommands()
        End If
    End Function

    ''' <summary>
    ''' Sends the buffer in order and stops at the first negative result after showing its code. The
    ''' progress display receives the running count of successful sends, and the returned value is
    ''' the last command's result.
    ''' </summary>
    Friend Function SendGesCommands() As enumCommandResult
        Dim result As enumCommandResult
        Dim count As Integer = 0
        For Each command As CGesCommand In m_gesCommands
            result = command.Send()
            If result < 0 Then
                MsgBox(result, MsgBoxStyle.OkOnly)
                Exit For
            End If
            count += 1
            myProgress.Update(count)
        Next
        Return result
    End Function
End Class
