Option Explicit On
Option Strict On
Option Infer Off

Module INIAccess

#Region "Private Declarations"
    ''' <summary>
    ''' The W variants pass Unicode text unchanged. The A variants below use the ANSI code page,
    ''' where other characters may not survive.
    ''' </summary>


#End Region

#Region "This function can be used for UNICODE (I needed for Arabic)"

    Public Function INIReadU(ByVal INIPath As String,
                                       ByVal SectionName As String,
                                       ByVal KeyName As String,
                                       ByVal DefaultValue As String) As String

        ' The buffer holds 8192 characters, and longer values come back cut off. The API returns
        ' the number of characters copied.
        Dim StringBuffer As String = Space(8192)
        Dim StringBase As Integer = uGetPrivateProfileString(SectionName, KeyName, DefaultValue, StringBuffer, StringBuffer.Length, INIPath)

        ' A missing key returns the default, because the API copies it into the buffer. A missing
        ' key with an empty default gives "".
        INIReadU = If(StringBase > 0, StringBuffer.Substring(0, StringBase), "")

    End Function

#End Region




    'string INIREAD(path, section, key, Val default)
    'This function retrieves a value from a given ini file, if you do not supply a section it will
    'return the name of the sections in that ini file, if you don't give it a key it will return the
    'names of the keys in that ini file. If you give it a default value it will substitute it for any
    'errors it encounters for instance a missing section, key or value.
    Public Function INIRead(ByVal INIPath As String, _
                               ByVal SectionName As String, _
                               ByVal KeyName As String, _
                               ByVal DefaultValue As String) As String

        Dim StringBuffer As String = Space(8192)
        Dim StringBase As Integer = GetPrivateProfileString(SectionName, KeyName, DefaultValue, StringBuffer, StringBuffer.Length, INIPath)

        INIRead = If(StringBase > 0, StringBuffer.Substring(0, StringBase), "")

    End Function
    Public Function INIRead(ByVal INIPath As String, _
                               ByVal SectionName As String, _
                               ByVal KeyName As String) As String

        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    Public Function INIRead(ByVal INIPath As String, _
                               ByVal SectionName As String) As String

        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function

    Public Function INIReadKeyNames(ByVal INIPath As String, _
                               ByVal SectionName As String) As String()

        ' With no key, the API returns every key name in the section, separated by NUL characters.
        Return Split(INIRead(INIPath, SectionName, Nothing, ""), vbNullChar)
    End Function

    Public Function INIRead(ByVal INIPath As String) As String
        Return INIRead(INIPath, Nothing, Nothing, "")
    End Function

    Public Function INIReadSectionNames(ByVal INIPath As String) As String()
        ' With no section, the API returns every section name, separated by NUL characters.
        Return Split(INIRead(INIPath, Nothing, Nothing, ""), vbNullChar)
    End Function

    'sub INIWrite(path,section,key,newvalue)
    'This sub allows you to write a new value or overwrite an old value in an INI file.
    Public Sub INIWrite(ByVal INIPath As String, _
                       ByVal SectionName As String, _
                       ByVal KeyName As String, _
                       ByVal TheValue As String)

        ' WritePrivateProfileString creates the file and the section when they do not exist.
        Dim Result As Integer = WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub

    Public Sub INIDelete(ByVal INIPath As String, _
                         ByVal SectionName As String, _
                         ByVal KeyName As String)

        ' A null value removes the key.
        WritePrivateProfileString(SectionName, KeyName, vbNullString, INIPath)

    End Sub

    Public Sub INIDelete(ByVal INIPath As String, _
                         ByVal SectionName As String)

        ' A null key removes the whole section with all its keys.
        WritePrivateProfileString(SectionName, vbNullString, vbNullString, INIPath)

    End Sub


#Region "custom implementation"

    ''' <summary>
    ''' read config file *.ini (2 digits entry).
    ''' </summary>
    ''' <param name="filename">
    ''' ini file
    ''' </param>
    ''' <param name="sectionname">
    ''' name of section
    ''' </param>
    ''' <param name="keyName">
    ''' name of entry
    ''' </param>
    ''' <param name="strDefault">possible default value</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function readIniString(ByVal filename As String, ByVal sectionname As String, ByVal keyName As String, Optional strDefault As String = "") As String
        'here I can convert any special character here 
        Return Replace(Replace(INIRead(filename, sectionname, keyName, strDefault), "\r\n", vbCrLf), "\t", vbTab)
    End Function

    ''' <summary>
    ''' Retrieves a number (Integer).
    ''' </summary>
    ''' <param name="filename"></param>
    ''' <param name="sectionname"></param>
    ''' <param name="keyName"></param>
    ''' <param name="defaultValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function readIniNumber(ByVal filename As String, ByVal sectionname As String, ByVal keyName As String, Optional defaultValue As Int32 = 0) As Int32
        Dim number As Int32 = defaultValue
        Try
            ' A value that is not a number throws and the default is kept. CInt rounds, so "12.7"
            ' gives 13.
            number = CInt(INIRead(filename, sectionname, keyName, defaultValue.ToString))
        Catch ex As Exception
            'nop - returns first error, then default
        End Try
        Return number
    End Function

#End Region

End Module
