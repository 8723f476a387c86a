''' <summary>
''' Computes the standard CRC-32 of a byte array using the reflected polynomial below. The shared
''' constructor builds the 256-entry lookup table once, before first use. ComputeChecksum starts
''' from all ones, folds in each byte through the table and returns the inverted result, so an empty
''' array gives 0.
''' </summary>
Public Class Crc32
    Shared table As UInteger()

    Shared Sub New()
        Dim ulPolynomial As UInteger = &HEDB88320UI
        table = New UInteger(255) {}
        Dim dwCrc As UInteger = 0
        Dim i As UInteger = 0
        Do While i <= table.Length - 1
            dwCrc = i
            For j As Integer = 8 To 1 Step -1
                If (dwCrc And 1) = 1 Then
                    dwCrc = CUInt((dwCrc >> 1) Xor ulPolynomial)
                Else
                    dwCrc >>= 1
                End If
            Next

            table(i) = dwCrc
            i += 1
        Loop
    End Sub

    Public Shared Function ComputeChecksum(bytes As Byte()) As UInteger
        Dim crc32Result As UInteger = &HFFFFFFFFL
        Dim i As Integer = 0
        Do While i <= bytes.Length - 1
            Dim b As Byte = CByte((crc32Result And 255) Xor bytes(i))
            crc32Result = CUInt((crc32Result >> 8) Xor table(b))
            i += 1
        Loop

        Return Not crc32Result
    End Function
End Class
