''' <summary>
''' Prepares a file dialog from the most recently used file path. If that folder still exists, the
''' dialog opens there, and the filter entry whose pattern matches the file's extension is
''' preselected.
''' </summary>
Module modFileDialog
    Public Sub set_fileDialogProps(ByVal fd As FileDialog, ByVal recentFile As String)
        Dim strDir As String
        Dim strExt As String
        Dim strFilterParts() As String
        Dim i As Integer

        If ((recentFile IsNot Nothing) AndAlso (recentFile <> String.Empty)) Then
            'set initial dir to last used
            strDir = System.IO.Path.GetDirectoryName(recentFile)
            If ((strDir <> String.Empty) AndAlso (My.Computer.FileSystem.DirectoryExists(strDir))) Then
                fd.InitialDirectory = strDir
            End If

            'find filterIndex for last extension
            strExt = System.IO.Path.GetExtension(recentFile).ToLower
            If ((strExt IsNot Nothing) AndAlso (strExt <> String.Empty) AndAlso (strExt Like ".*")) Then
                strExt = "*" + strExt
                ' The filter string alternates description and pattern, so patterns sit at odd
                ' indexes. FilterIndex is 1-based, so index i maps to (i+1)/2. For example, in
                ' "Text|*.txt|CSV|*.csv|All|*.*", "*.csv" at i=3 gives FilterIndex 2. A pattern is
                ' matched only when it equals the extension exactly.
                strFilterParts = fd.Filter.Split("|"c)
                i = 1
                Do While (i <= strFilterParts.Length - 1)
                    If (StrComp(strFilterParts(i), strExt, CompareMethod.Text) = 0) Then
                        fd.FilterIndex = CInt((i + 1) / 2)
                        Exit Do
                    End If
                    i = i + 2
                Loop
            End If
        End If
    End Sub
End Module
