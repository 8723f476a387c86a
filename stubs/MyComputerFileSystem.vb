' Stand-in for a run-time member that fails under Mono: My.Computer.FileSystem. Mono's proxy takes
' CopyFile(source, destination, UIOption, UICancelOption) for a folder copy; this FileSystem hands the
' members the program calls on to Microsoft.VisualBasic.FileIO.FileSystem, which copies the file.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly m_FileSystem As New MyFileSystem

        Public Shadows ReadOnly Property FileSystem As MyFileSystem
            Get
                Return m_FileSystem
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Only these file members exist here, each passed unchanged to FileIO.FileSystem;
    ''' Microsoft.VisualBasic's FileSystemProxy behind My.Computer.FileSystem also has DeleteFile,
    ''' CopyDirectory, GetFiles and more.
    ''' </summary>
    Friend Class MyFileSystem

        Public Sub CopyFile(sourceFileName As String, destinationFileName As String, showUI As FileIO.UIOption, onUserCancel As FileIO.UICancelOption)
            FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, showUI, onUserCancel)
        End Sub

        Public Sub CopyFile(sourceFileName As String, destinationFileName As String, overwrite As Boolean)
            FileIO.FileSystem.CopyFile(sourceFileName, destinationFileName, overwrite)
        End Sub

        Public Sub CreateDirectory(directory As String)
            FileIO.FileSystem.CreateDirectory(directory)
        End Sub

        Public Function DirectoryExists(directory As String) As Boolean
            Return FileIO.FileSystem.DirectoryExists(directory)
        End Function

        Public Function GetFileInfo(file As String) As IO.FileInfo
            Return FileIO.FileSystem.GetFileInfo(file)
        End Function

        Public Function ReadAllText(file As String) As String
            Return FileIO.FileSystem.ReadAllText(file)
        End Function

        Public Sub WriteAllBytes(file As String, data() As Byte, append As Boolean)
            FileIO.FileSystem.WriteAllBytes(file, data, append)
        End Sub

        Public Sub WriteAllText(file As String, text As String, append As Boolean)
            FileIO.FileSystem.WriteAllText(file, text, append)
        End Sub

        Public Sub WriteAllText(file As String, text As String, append As Boolean, encoding As Text.Encoding)
            FileIO.FileSystem.WriteAllText(file, text, append, encoding)
        End Sub
    End Class
End Namespace
