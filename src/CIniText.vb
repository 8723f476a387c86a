' Holds INI-style text as lines from getAllTextLines and reads values either anywhere by key or
' only inside a named [section]. Option Compare Text makes the Like and = comparisons
' case-insensitive, so "port=" matches "Port=". Each section reader skips lines up to the
' requested header, which is itself never read as content, and stops at the next header, so only
' the first section with that name is read.
Option Compare Text

Public Class CIniText
    Private m_textLines() As String


    Public Sub New(ByVal newText As String)
        Me.Text = newText
    End Sub


    Public WriteOnly Property Text() As String
        Set(ByVal value As String)
            m_textLines = getAllTextLines(value)
        End Set
    End Property


    Public ReadOnly Property TextLines() As String()
        Get
            Return m_textLines
        End Get
    End Property


    Public Function getValue(ByVal strKey As String, _
                             Optional ByVal strKeySeparator As String = "=") As String
        ' The key is used as a Like pattern followed by "*", and the first matching line in the
        ' whole text wins, ignoring sections. For example, "  Port=COM3 " gives "COM3 ", because
        ' only leading blanks are trimmed. No match returns String.Empty.
        strKey &= strKeySeparator
        For Each row In m_textLines
            If row.Trim Like strKey & "*" Then
                Return row.TrimStart.Substring(strKey.Length)
            End If
        Next
        Return String.Empty
    End Function


    Public Function getValueFromSection(ByVal strKey As String, _
                                        ByVal strSectionName As String) As String
        Dim inside_section As Boolean = False
        For Each row In m_textLines

            If Not inside_section Then
                inside_section = isSectionHeader(row, strSectionName)
                Continue For
            End If

            If isSectionHeader(row) Then Exit For

            row = Trim(row)

            ' Comparing a string with Nothing treats Nothing as "", so blank lines are skipped; no
            ' match returns Nothing, unlike getValue.
            If row <> Nothing Then
                Dim index_equal As Integer = InStr(row, "=")
                If index_equal >= 1 Then
                    ' The key part is not trimmed, so "Port = x" yields "Port " and does not match
                    ' "Port".
                    If row.Substring(0, index_equal - 1) Like strKey Then
                        Return row.Substring(index_equal)
                    End If
                End If
            End If


        Next
        Return Nothing
    End Function


    Public Function getSectionLines(ByVal strSectionName As String) As List(Of String)
        Dim section_line_list As New List(Of String)
        Dim inside_section As Boolean = False
        For Each row In m_textLines

            If Not inside_section Then
                inside_section = isSectionHeader(row, strSectionName)
                Continue For
            End If

            If isSectionHeader(row) Then Exit For

            row = Trim(row)

            If row = Nothing Then Continue For
            If Left(row, 1) = ";" Then Continue For

            section_line_list.Add(row)
        Next
        Return section_line_list
    End Function


    Public Function getSectionValues(ByVal strSectionName As String) As List(Of KeyValuePair(Of String, String))
        Dim section_value_list As New List(Of KeyValuePair(Of String, String))
        Dim inside_section As Boolean = False
        For Each row In m_textLines

            If Not inside_section Then
                inside_section = isSectionHeader(row, strSectionName)
                Continue For
            End If

            If isSectionHeader(row) Then Exit For
            row = Trim(row)
            If row = Nothing Then Continue For
            If Left(row, 1) = ";" Then Continue For

            ' Splits at the first "=" only: "a=b=c" gives key "a" and value "b=c"; lines with no
            ' "=" are dropped.
            Dim index_equal As Integer = InStr(row, "=")
            If index_equal >= 1 Then
                section_value_list.Add( _
                    New KeyValuePair(Of String, String)( _
                        row.Substring(0, index_equal - 1), _
                        row.Substring(index_equal)))
            End If
        Next
        Return section_value_list
    End Function


    Public Function getSectionText(ByVal strSectionName As String) As String
        Dim section_text As String = ""
        Dim inside_section As Boolean = False
        For Each row In m_textLines

            If inside_section Then
                If isSectionHeader(row) Then Exit For
                ' Lines are kept raw, with comments and blanks, but blank lines before the first
                ' text are lost because nothing has been added yet.
                If Len(section_text) > 0 Then
                    section_text &= vbNewLine
                End If
                section_text &= row

            Else
                inside_section = isSectionHeader(row, strSectionName)

            End If

        Next
        Return section_text
    End Function


    Private Function isSectionHeader(ByVal textLine As String) As Boolean
        ' "[[]" matches a literal "[", so any trimmed line shaped like "[Name]" counts as a
        ' header.
        Return textLine.Trim Like "[[]*]"
    End Function


    Private Function isSectionHeader(ByVal textLine As String, _
                                     ByVal sectionName As String) As Boolean
        Return StrComp(textLine.Trim(), makeSectionHeader(sectionName), CompareMethod.Text) = 0
    End Function

    Private Function makeSectionHeader(ByVal sectionName As String) As String
        Return String.Format("[{0}]", sectionName)
    End Function
End Class
