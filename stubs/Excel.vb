' Stand-in for Excel (ProgId "Excel.Application"), which this machine lacks: it keeps the cells that modExcel writes and, when the workbook is made visible, writes the sheet as a tab-separated text file "Excel <timestamp>.txt" into the program's data folder.

''' <summary>
''' Found by CreateObject("Excel.Application") through its ProgId: Mono's Microsoft.VisualBasic has
''' no COM and makes the class of the calling program whose ProgId (or else full name) fits.
''' Holds only the members modExcel calls.
''' </summary>
<Runtime.InteropServices.ProgId("Excel.Application")>
Public Class ExcelApplication
    Private ReadOnly m_workbooks As New ExcelWorkbooks
    Private m_visible As Boolean

    Public ReadOnly Property Workbooks As ExcelWorkbooks
        Get
            Return m_workbooks
        End Get
    End Property

    ''' <summary>The sheets of the workbook added last, as Excel gives those of the active one.</summary>
    Public Function Worksheets(index As Integer) As ExcelWorksheet
        If m_workbooks.Active Is Nothing Then Throw New InvalidOperationException("No workbook open")
        If index <> 1 Then Throw New ArgumentOutOfRangeException(NameOf(index), "The stand-in's workbook has one sheet")
        Return m_workbooks.Active.Sheet
    End Function

    ''' <summary>Handing the workbook to the user writes its sheet to a text file.</summary>
    Public Property Visible As Boolean
        Get
            Return m_visible
        End Get
        Set(value As Boolean)
            m_visible = value
            If value AndAlso m_workbooks.Active IsNot Nothing Then
                Dim folder = CPath.getSelverixDataPath()
                IO.Directory.CreateDirectory(folder)
                m_workbooks.Active.Sheet.WriteTsv(IO.Path.Combine(folder, "Excel " & Now.ToString("yyyy-MM-dd_HH-mm-ss-fff") & ".txt"))
            End If
        End Set
    End Property
End Class

Public Class ExcelWorkbooks
    Friend Active As ExcelWorkbook

    Public Function Add() As ExcelWorkbook
        Active = New ExcelWorkbook
        Return Active
    End Function
End Class

Public Class ExcelWorkbook
    Friend ReadOnly Sheet As New ExcelWorksheet
End Class

Public Class ExcelWorksheet
    ' Keyed by (column, row).
    Private ReadOnly m_cells As New Dictionary(Of Point, ExcelRange)

    Public Function Cells(row As Integer, column As Integer) As ExcelRange
        Dim key As New Point(column, row)
        If Not m_cells.ContainsKey(key) Then m_cells(key) = New ExcelRange
        Return m_cells(key)
    End Function

    Public Function Columns(column As Integer) As ExcelRange
        Return New ExcelRange
    End Function

    ''' <summary>Rows by row index, columns by column index, each row up to its last cell with a value.</summary>
    Friend Sub WriteTsv(path As String)
        Dim filled = m_cells.Where(Function(kv) kv.Value.Value IsNot Nothing).Select(Function(kv) kv.Key).ToList()
        Dim lines As New List(Of String) From {"Excel stand-in: the sheet's cells, tab-separated"}
        For row = 1 To If(filled.Count = 0, 0, filled.Max(Function(p) p.Y))
            Dim r = row
            Dim last = filled.Where(Function(p) p.Y = r).Select(Function(p) p.X).DefaultIfEmpty(0).Max()
            Dim fields As New List(Of String)
            For column = 1 To last
                Dim cell As ExcelRange = Nothing
                Dim text = If(m_cells.TryGetValue(New Point(column, row), cell) AndAlso cell.Value IsNot Nothing, CStr(cell.Value), "")
                fields.Add(text.Replace(vbTab, " ").Replace(vbCr, " ").Replace(vbLf, " "))
            Next
            lines.Add(String.Join(vbTab, fields))
        Next
        IO.File.WriteAllLines(path, lines)
    End Sub
End Class

''' <summary>A cell, or a column when it comes from Columns.</summary>
Public Class ExcelRange
    Public Property Value As Object
    Public Property NumberFormat As Object
    Public Property HorizontalAlignment As Object

    Public Function Errors(index As Integer) As ExcelError
        Return New ExcelError
    End Function

    Public ReadOnly Property EntireColumn As ExcelRange
        Get
            Return Me
        End Get
    End Property

    Public Sub AutoFit()
    End Sub
End Class

Public Class ExcelError
    Public Property Ignore As Boolean
End Class
