' Holds one named selection list whose entries are stored in an INI project file. The list's Name
' and Id sit under SectionName, and each entry sits under a companion section made from
' SectionName plus ".Options". LoadFromFile replaces the entries from the file. writeList deletes
' both sections and rewrites them. makeGesCommands turns the in-memory list into one XSELD header
' command followed by one XSELO command per entry. ProjectFilename and SectionName must both be
' set first, through the constructor or the properties, because every INI call takes them.
Option Explicit On
Option Strict On
Option Infer On

Public Class CSelectionList
    Private Const INIKEY_NAME As String = "Name"
    Private Const INIKEY_ID As String = "Id"

    Private m_listNumber As Integer
    Private m_name As String
    Private m_id As Integer
    Private m_filename As String
    Private m_items As New List(Of CSelectionListEntry)
    Private m_sectionName As String
    Private m_sectionNameOptions As String
    Private m_gesCommands As New List(Of CGesCommand)
    ''' <summary>
    ''' Set by SetDirtyFlag or the property and cleared only by writeList. Add, Remove and the
    ''' indexer leave it unchanged, so callers that edit the entries must mark the list themselves.
    ''' </summary>
    Private m_dirtyFlag As Boolean = False


    Public Property ListNumber As Integer
        Get
            Return m_listNumber
        End Get
        Set(value As Integer)
            m_listNumber = value
        End Set
    End Property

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
            Return m_sectionName
        End Get
        Set(value As String)
            m_sectionName = value
            ' The options section name is derived only here, so it stays in step with SectionName:
            ' for a section named "List1" the entries are read from and written to
            ' "List1.Options".
            m_sectionNameOptions = m_sectionName & ".Options"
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

    Public Property Id As Integer
        Get
            Return m_id
        End Get
        Set(value As Integer)
            m_id = value
        End Set
    End Property

    Public Property DirtyFlag As Boolean
        Get
            Return m_dirtyFlag
        End Get
        Set(value As Boolean)
            m_dirtyFlag = value
        End Set
    End Property

    Public Sub SetDirtyFlag()
        m_dirtyFlag = True
    End Sub


    ''' <summary>
    ''' Returns the live list rather than a copy, so changes made through it show up in later writes
    ''' and commands without going through Add or Remove.
    ''' </summary>
    Public Function Items() As List(Of CSelectionListEntry)
        Return m_items
    End Function
    Default Public Property Item(idx As Integer) As CSelectionListEntry
        Get
            Return m_items(idx)
        End Get
        Set(value As CSelectionListEntry)
            m_items(idx) = value
        End Set
    End Property

    ''' <summary>
    ''' Builds one row per entry, numbered from 1 in the first column with the display text in the
    ''' second. The entry itself goes in Tag so a selected row leads back to its object.
    ''' </summary>
    Private Function ListViewItems() As ListViewItem()
        Dim lvitems As New List(Of ListViewItem)
        Dim big As Integer = 1
        For Each listOptionEntry As CSelectionListEntry In m_items
            Dim item As New ListViewItem(CStr(big))
            item.SubItems.Add(listOptionEntry.DisplayString)

            item.Tag = listOptionEntry
            lvitems.Add(item)
            big += 1
        Next
        Return lvitems.ToArray()
    End Function

    Public Sub ItemsToListview(lv As ListView)
        With lv
            ' BeginUpdate and EndUpdate bracket the clear, the refill and the column resize so the
            ' control redraws once at the end.
            .BeginUpdate()
            .Items.Clear()
            .Items.AddRange(ListViewItems())
            CGuiHelper.listViewAutoResizeLastColumn(lv)
            .EndUpdate()
        End With
    End Sub

    Public Function Count() As Integer
        Return m_items.Count
    End Function

    Public Sub Add(listOption As CSelectionListEntry)
        m_items.Add(listOption)
    End Sub
    Public Sub Remove(listOption As CSelectionListEntry)
        m_items.Remove(listOption)
    End Sub

    ''' <summary>
    ''' An empty filename keeps the current ProjectFilename. Loading overwrites Name, Id and all
    ''' entries, and leaves DirtyFlag as it was.
    ''' </summary>
    Public Sub LoadFromFile(ByVal filename As String)
        If filename <> "" Then
            ProjectFilename = filename
        End If
        Me.Name = readIniString(Me.ProjectFilename, Me.SectionName, INIKEY_NAME)
        Me.Id = readIniNumber(Me.ProjectFilename, Me.SectionName, INIKEY_ID)
        Me.readItems()
    End Sub

    Private Sub readItems()
        m_items.Clear()
        ' Each key in the options section becomes one entry, taken in the order the key names are
        ' returned; the key text itself is never parsed.
        Dim itemKeys As String() = INIReadKeyNames(Me.ProjectFilename, m_sectionNameOptions)
        For Each itemKey As String In itemKeys
            Me.readItem(itemKey)
        Next

    End Sub

    Private Sub readItem(keyname As String)
        Dim itemData As String = readIniString(Me.ProjectFilename, m_sectionNameOptions, keyname)
        ' Values split on commas. "Red,R" gives display Red and download R, and a bare "Red" uses
        ' Red for both. Any text after a second comma is dropped, and keys with an empty value add
        ' nothing.
        If itemData <> "" Then
            Dim subitems As String() = itemData.Split(","c)
            If subitems.Length > 1 Then
                Dim displayString As String = subitems(0)
                Dim downloadString As String = subitems(1)
                m_items.Add(New CSelectionListEntry(displayString, downloadString))
            Else
                m_items.Add(New CSelectionListEntry(subitems(0), subitems(0)))
            End If
        End If

    End Sub

    ''' <summary>
    ''' With the default of -1 the SectionName stays unset, so the caller must assign it before
    ''' loading or writing.
    ''' </summary>
    Public Sub New(Optional newListNumber As Integer = -1)
        If newListNumber >= 0 Then
            Me.ListNumber = newListNumber
            Me.SectionName = CTaskProject.sectionNameFromSelectionlistNumber(Me.ListNumber)
        End If
    End Sub

    ''' <summary>
    ''' Overloads the public Add by its string parameters, so Add calls with a command name go to
    ''' the command list rather than the entries.
    ''' </summary>
    Private Sub Add(strCommand As String, ParamArray args As String())
        m_gesCommands.Add(New CGesCommand(strCommand, args))
    End Sub

    ''' <summary>
    ''' Clears the shared command list and returns that same instance, so a later call empties what
    ''' an earlier caller holds. XSELD carries the list number, the entry count and the name, with
    ''' the list number repeated last. Each XSELO carries the list number, the zero-based entry
    ''' index, then display and download text.
    ''' </summary>
    Friend Function makeGesCommands() As List(Of CGesCommand)
        m_gesCommands.Clear()

        Add("XSELD", CStr(Me.ListNumber), CStr(Me.Count), Me.Name, CStr(Me.ListNumber))
        For idxOption As Integer = 0 To Me.Count - 1
            Add("XSELO", CStr(Me.ListNumber), CStr(idxOption), Me(idxOption).DisplayString, Me(idxOption).DownloadString)
        Next
        Return m_gesCommands
    End Function

    Public Sub writeList()
        ' Both sections are deleted first so entries removed since the last write leave no stale
        ' keys. Entries are then rewritten under keys "0", "1" and so on, in list order, each as
        ' "display,download".
        INIDelete(Me.ProjectFilename, Me.SectionName)
        INIDelete(Me.ProjectFilename, m_sectionNameOptions)

        INIWrite(Me.ProjectFilename, Me.SectionName, INIKEY_NAME, Me.Name)
        INIWrite(Me.ProjectFilename, Me.SectionName, INIKEY_ID, CStr(Me.Id))
        For idx As Integer = 0 To m_items.Count - 1
            myProgress.UpdateAuto()
            Me.writeItem(CStr(idx), String.Format("{0},{1}", Me(idx).DisplayString, Me(idx).DownloadString))
        Next
        ' Cleared only once every entry has been written.
        m_dirtyFlag = False
    End Sub

    Private Sub writeItem(keyName As String, value As String)
        INIWrite(Me.ProjectFilename, m_sectionNameOptions, keyName, value)
    End Sub

End Class
