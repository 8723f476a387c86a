Public Class Linklist

    Public Shared Function downloadLinklist() As Integer
        Dim len As Integer = sendCommand("XGTAGLIST")
        Return len
    End Function

    Public Shared Function getEmptyLinklist() As DataTable
        Dim dt As DataTable = New DataTable()
        dt.Columns.Add("TagNumber")
        dt.Columns.Add("Alias")
        dt.Columns.Add("Alert")
        Return dt
    End Function

    Public Shared Function getLinklist(rx As RxMachine) As DataTable
        Dim dtLinklist As DataTable = getEmptyLinklist()

        ' The first and last entries of rx are skipped. With fewer than three entries no rows are
        ' added and the empty table is returned.
        For i = 1 To rx.Count() - 2
            Dim value As String = rx.Item(i)
            Dim ss() As String = Split(value.Trim(New Char() {"[", "]"}), "|")
            ' A leading "E" is dropped from the tag number, so "E12" is stored as "12".
            If ss(0).StartsWith("E") Then ss(0) = ss(0).Substring(1)
            Dim dr As DataRow = dtLinklist.NewRow()
            Try
                ' More fields than the three columns makes this throw. The message is shown and
                ' reading stops, keeping the rows added so far.
                dr.ItemArray = ss
                dtLinklist.Rows.Add(dr)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit For
            End Try
        Next

        Return dtLinklist
    End Function

    Private Function ReadCSV(path As String) As DataTable
        Dim ss() As String
        Dim dt As DataTable = New DataTable()

        dt.Columns.Add("TagNumber")
        dt.Columns.Add("Alias")
        For Each line In My.Computer.FileSystem.ReadAllText(path).Split(vbCrLf)
            Dim dr As DataRow
            Dim newline As String = line

            ' Line-end characters are trimmed as well, so leftovers from splitting never reach the
            ' fields.
            newline = newline.TrimStart(New Char() {"[", "E", vbCr, vbLf})
            newline = newline.TrimEnd(New Char() {"]", vbCr, vbLf})
            newline = newline.Trim
            If newline.Length < 1 Then Continue For

            newline = newline.Replace("|", ",")
            ss = newline.Split(",")
            ' With three or more fields, the first two are joined by a space and the third becomes
            ' the Alias. For example, "12,3,Cow" gives "12 3" and "Cow".
            If ss.Length > 2 Then ss = (ss(0) & " " & ss(1) & "," & ss(2)).Split(",")
            dr = dt.NewRow()
            Try
                dr.ItemArray = ss
                dt.Rows.Add(dr)
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit For
            End Try
        Next

        Return dt
    End Function

End Class
