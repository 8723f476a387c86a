''' <summary>
''' Appends to one log file per assembly name in the log folder. The file is never truncated.
''' </summary>
Public Class CLogFile
    Private m_logFileName As String
    Private bSomethingLogged As Boolean

    Public Sub New()
        m_logFileName = IO.Path.Combine(myPath.Path_log, My.Application.Info.AssemblyName)
        ' ChangeExtension replaces anything after the last dot of the assembly name. For example,
        ' "Agri.Tool" becomes "Agri.log".
        m_logFileName = IO.Path.ChangeExtension(m_logFileName, ".log")
    End Sub

    Public Function Filename() As String
        Return m_logFileName
    End Function

    Public Sub Log_msg(msg As String)
        ' The first message of each instance first writes a blank line and a start banner with the
        ' program start time, so runs are separated in the appended file.
        If Not bSomethingLogged Then
            Dim Text As String = String.Format("{0}{1} started {2}{0}", _
                                                Environment.NewLine,
                                                CApp.getAppName(),
                                                myStartDate.ToString("yyyy-MM-dd_HH-mm-ss"))
            My.Computer.FileSystem.WriteAllText(m_logFileName, Text, True)
            bSomethingLogged = True
        End If
        ' Each call opens and closes the file, so no handle stays open between messages.
        My.Computer.FileSystem.WriteAllText(m_logFileName, strTimestamp() + ": " + msg + vbNewLine, True)
    End Sub

    Public Sub Log_ex(ex As Exception)
        Dim Text As New System.Text.StringBuilder
        Text.AppendLine("EXCEPTION")
        Text.AppendLine(ex.ToString)
        Text.AppendLine("END EXCEPTION")
        Me.Log_msg(Text.ToString)
    End Sub

    Public Sub Log_fileNotFound(filename As String)
        Log_msg(String.Format("FILE NOT FOUND: {0}", filename))
    End Sub

    Public Sub Log_fileCorrupt(filename As String)
        Log_msg(String.Format("FILE CORRUPT: {0}", filename))
    End Sub

    Public Sub Log_error(Text As String)
        Log_msg(String.Format("ERROR {0}", Text))
    End Sub

    Private Function strTimestamp() As String
        Return Now().ToString("yyyy-MM-dd_HH-mm-ss")
    End Function
End Class
