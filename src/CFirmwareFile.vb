''' <summary>
''' Describes one firmware file listed on the update server: its file name and a 32-character
''' signature text, usually parsed from a "name,signature" line.
''' </summary>
Public Class CFirmwareFile
    Private m_key As String
    Private m_filename As String
    Private m_version As String
    Private m_description As String

    Private m_signature As String

    ''' <summary>
    ''' Filename including path
    ''' </summary>
    Private m_path As String

    ''' <summary>
    ''' The trimmed line must have exactly one comma, a name of at least 10 characters and a
    ''' signature of exactly 32 characters; any other line gives Nothing. A blank line falls through
    ''' to the end of the function, which also returns Nothing.
    ''' </summary>
    Public Shared Function newFromTextLine(ByVal line As String) As CFirmwareFile
        line = Trim(line)
        If Not String.IsNullOrEmpty(line) Then
            Dim strArray() As String = line.Split(","c)
            If strArray.Length() <> 2 Then
                Return Nothing
            ElseIf strArray(0).Length < 10 Then
                Return Nothing
            ElseIf strArray(1).Length <> 32 Then
                Return Nothing
            Else
                Return New CFirmwareFile(strArray(0), strArray(1))
            End If
        End If

    End Function
    Public Sub New(ByVal filename As String)
        m_filename = filename
    End Sub

    Public Sub New(ByVal filename As String, ByVal signature As String)
        m_filename = filename
        m_signature = signature
    End Sub

    Public Property KeyInFileList() As String
        Get
            Return m_key
        End Get
        Set(ByVal value As String)
            m_key = value
        End Set
    End Property

    Public Property Filename() As String
        Get
            Return m_filename
        End Get
        Set(ByVal value As String)
            m_filename = value
        End Set
    End Property

    Public Property Signature() As String
        Get
            Return m_signature
        End Get
        Set(ByVal value As String)
            m_signature = value
        End Set
    End Property

End Class
