' Adds TLS 1.2 to the process-wide ServicePointManager.SecurityProtocol set, keeping any protocols
' already enabled, and records success in a flag that TLS12enabled reports; if the assignment
' throws, the exception and runtime version are logged instead.
Imports System.Net

Module modTLS
    Const Tls12 As SecurityProtocolType = 3072
    Const Tls11 As SecurityProtocolType = 768

    Private m_Tsl12Activated As Boolean = False

    Public Sub enableTLS12()
        Try
            ' Use TLS 1.2 as default connection
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or Tls12
            m_Tsl12Activated = True
        Catch ex As Exception
            myLogFile.Log_ex(ex)
            myLogFile.Log_msg("System.Environment.Version=" & System.Environment.Version.ToString)
        End Try
    End Sub

    Public Function TLS12enabled() As Boolean
        Return m_Tsl12Activated
    End Function
End Module
