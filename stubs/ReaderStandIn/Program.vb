' The reader stand-in's entry point: starts a plain stand-in for a handheld reader on 127.0.0.1 (not the firmware).

Public Module Program
    ''' <summary>Arguments: port (default 5000), model (default AWR300), optional feature mask (parameter 0|1, default 1027).</summary>
    Public Function Main(args As String()) As Integer
        Dim port = 5000, model = "AWR300", mask = 1027
        If args.Length > 0 AndAlso Not Integer.TryParse(args(0), port) OrElse
           args.Length > 2 AndAlso Not Integer.TryParse(args(2), mask) Then
            Console.Error.WriteLine("usage: ReaderStandIn.exe <port> <model> [featureMask]")
            Return 2
        End If
        If args.Length > 1 Then model = args(1)
        Dim reader As New Reader(model, mask)
        reader.Start(port)
        Console.WriteLine(reader.FirstLine)
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function
End Module
