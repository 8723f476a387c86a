' Installer stand-in: a plain program that the update package carries in place of the real setup program; it installs nothing.

Public Module Program
    ''' <summary>
    ''' Says what it is, and writes a line to installer-stand-in.log beside itself, so a run can be
    ''' seen after the program has closed. Exit code 0.
    ''' </summary>
    Public Function Main(args As String()) As Integer
        Dim text = String.Format("{0:s} installer stand-in started (installs nothing), arguments: {1}",
                                 DateTime.Now, String.Join(" ", args))
        Console.WriteLine(text)
        Dim folder = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location)
        IO.File.AppendAllText(IO.Path.Combine(folder, "installer-stand-in.log"), text & Environment.NewLine)
        Return 0
    End Function
End Module
