' Keeps the ordered list of memory groups, writes the selected ones to an export file or an
' INI-style save file, and reads such a save file back. A save file holds a header and reader info
' from CFile, a [Groups] section with one numbered line per selected group, then one [GroupN]
' section per selected group. Both parts number groups with the same running count of selected
' groups, so section GroupN belongs to key N. loadFromFile checks the file type first, then loads
' each [Groups] key and its matching section.
#Region "Imports"

Imports System.IO
Imports System.Text

#End Region ' Imports

Public Class CMemoryGroupsList

#Region "Constants"
    Const FILE_TYPE_MEMORY As String = "Memory File"
    Const FILE_VERSION_MEMORY As String = "File Version 1.00"

    Const INISECTIONNAME_GROUPSLIST As String = "Groups"
    Const INISECTIONNAME_GROUP As String = "Group"
#End Region ' Constants

#Region "Private Variables"
    Private m_groupsList As New List(Of CMemoryGroup)
#End Region ' Private Variables

#Region "Functions"
    Public Function MemoryGroups() As List(Of CMemoryGroup)
        Return m_groupsList
    End Function

    ''' <summary>
    ''' Returns Nothing for an index past the end. A negative index is not checked and makes the
    ''' list throw.
    ''' </summary>
    Public Function MemoryGroups(ByVal index As Integer) As CMemoryGroup
        If index >= m_groupsList.Count Then
            Return Nothing
        Else
            Return m_groupsList(index)
        End If
    End Function

    Public Sub Add(ByVal memoryGroup As CMemoryGroup)
        m_groupsList.Add(memoryGroup)
    End Sub

    Public Sub Clear()
        m_groupsList.Clear()
    End Sub

    Public Function Count() As Integer
        Return m_groupsList.Count
    End Function
#End Region ' Functions

    Public Sub New()
    End Sub

#Region "Export"
    ''' <summary>
    ''' Only selected groups are included, and each one brings its own group header line before its
    ''' records.
    ''' </summary>
    Public Function build_export_string() As String
        Dim all As New StringBuilder
        For Each mg As CMemoryGroup In MemoryGroups()
            If mg.Selected Then
                all.Append(mg.records_to_export_string)
            End If
        Next
        Return all.ToString
    End Function

    ''' <summary>
    ''' Writes an optional column header row, then the selected groups, using the configured code
    ''' page. Errors are shown in a message box and swallowed.
    ''' </summary>
    Public Sub exportToFile(path As String)
        Dim exportText As New System.Text.StringBuilder

        Try
            If mySettings.ExportColumnHeaderMemory Then
                exportText.AppendLine(buildColumnHeadersMemory())
            End If

            exportText.Append(build_export_string)

            Using sw As StreamWriter = New StreamWriter(path, False, myAppSettings.getCodpage)
                sw.WriteLine(exportText.ToString)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "Save"
    ''' <summary>
    ''' The counter advances only for selected groups. With A selected, B not and C selected, A gets
    ''' [Group1] and C gets [Group2], matching keys 1 and 2 written by makeSaveText_groupsSection.
    ''' </summary>
    Public Function makeSaveText_groups() As String
        Dim gg As New StringBuilder

        Dim iGroupCounterReal As Integer = 0
        For Each mg As CMemoryGroup In MemoryGroups()
            If mg.Selected Then
                iGroupCounterReal = iGroupCounterReal + 1
                gg.AppendLine(String.Format("[{0}{1}]", INISECTIONNAME_GROUP, iGroupCounterReal))
                gg.Append(mg.records_to_save_string)
            End If
        Next

        Return gg.ToString()
    End Function

    ''' <summary>
    ''' Uses the same selected-only numbering as makeSaveText_groups, so keys and section names stay
    ''' paired.
    ''' </summary>
    Public Function makeSaveText_groupsSection(mgl As CMemoryGroupsList) As String
        Dim saveText As New StringBuilder

        saveText.AppendLine(modUtl.inSquareBrackets(INISECTIONNAME_GROUPSLIST))

        Dim iGroupCounterReal As Integer = 0
        For ikey = 0 To mgl.MemoryGroups().Count - 1 Step 1
            With mgl.MemoryGroups(ikey)
                If .Selected Then
                    iGroupCounterReal = iGroupCounterReal + 1
                    saveText.AppendLine(CStr(iGroupCounterReal) + "=" + .group_info_to_save_string())
                End If
            End With
        Next

        Return saveText.ToString

    End Function

    Public Sub saveToFile(path As String)
        Dim saveText As New StringBuilder

        Try

            saveText.AppendLine(CFile.makeFileHeader(makeFileTypeString_memory()))
            saveText.AppendLine(CFile.makeReaderInfo(myReaderVersion))

            saveText.AppendLine(makeSaveText_groupsSection(Me))
            saveText.Append(makeSaveText_groups())

            Using sw As StreamWriter = New StreamWriter(path, False, myAppSettings.getCodpage)
                sw.WriteLine(saveText.ToString)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Function makeFileTypeString_memory() As String
        Return CApp.getAppName() & " " & FILE_TYPE_MEMORY & ", " & FILE_VERSION_MEMORY
    End Function

    ''' <summary>
    ''' A wrong file type or an empty [Groups] section shows a message and leaves the list as it
    ''' was. Otherwise this list is cleared and the loaded groups are added to myMemoryGroupsList.
    ''' </summary>
    Public Sub loadFromFile(path As String)
        Dim file As New Selverix.CFile(path)
        file.ReadFileHeader()

        If file.FileType <> makeFileTypeString_memory() Then
            CGuiHelper.MsgBoxError_wrong_file_type()
            Exit Sub
        End If

        Dim arrKeys() As String = INIAccess.INIReadKeyNames(path, INISECTIONNAME_GROUPSLIST)

        Dim arrIndices As String()
        Dim newMg As CMemoryGroup
        If arrKeys.Length < 1 Then
            MsgBox("no data")
            Exit Sub
        End If
        MemoryGroups().Clear()

        For Each key As String In arrKeys
            If key <> String.Empty Then
                ' A saved line reads name,date,time,count. Index 3 is the record count, so a line
                ' with fewer than four fields throws.
                arrIndices = INIAccess.INIRead(path, INISECTIONNAME_GROUPSLIST, key, "").Split(CChar(","))
                If arrIndices.Length > 0 Then
                    newMg = New CMemoryGroup()
                    With newMg
                        .Name = arrIndices(0)
                        .loadFromIniFile(path, INISECTIONNAME_GROUP + key, arrIndices(3))
                        ' The expected count becomes the number of records actually loaded. The
                        ' creation time is taken from the first record, not from the saved date
                        ' and time fields.
                        .CountExpected = .Count
                        If (.Count > 0) Then
                            .CreationTimeStamp = .GetRecord(0).GetTimeStamp
                        End If
                    End With
                    myMemoryGroupsList.Add(newMg)
                End If
            End If
        Next

    End Sub

#End Region ' Save
End Class
