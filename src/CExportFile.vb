''' <summary>
''' Holds the path of an exported file, passes it to myForm1.showButtonExportFile when it is set,
''' and opens the file with its associated program or selects it in Explorer.
''' </summary>
Public Class CExportFile
    Private m_fullFileName As String = ""

    Public Property FullFileName() As String
        Get
            Return m_fullFileName
        End Get
        Set(ByVal value As String)
            m_fullFileName = value
            myForm1.showButtonExportFile(m_fullFileName)
        End Set
    End Property

    Public Sub Open()
        ' An empty path does nothing; a missing file or a failure to start the process is reported
        ' in a message box instead of being thrown.
        If Not String.IsNullOrEmpty(FullFileName) Then
            Try
                If System.IO.File.Exists(FullFileName) Then
                    Process.Start(FullFileName)
                Else
                    CGuiHelper.MsgBoxError_file_not_found(FullFileName)
                End If

            Catch ex As System.Exception
                CGuiHelper.MsgBoxError(ex.Message, 0)
            End Try
        End If
    End Sub

    Public Sub OpenInExplorer()
        If Not String.IsNullOrEmpty(FullFileName) Then
            ' With /select, Explorer opens the containing folder with the file highlighted; the
            ' quotes keep paths with spaces together.
            Dim arguments As String = String.Format("/select,""{0}""", FullFileName)
            Try
                If System.IO.File.Exists(FullFileName) Then
                    Process.Start("explorer.exe", arguments)
                Else
                    CGuiHelper.MsgBoxError_file_not_found(FullFileName)
                End If
            Catch ex As System.Exception
                CGuiHelper.MsgBoxError(ex.Message, 0)
            End Try
        End If
    End Sub
End Class
