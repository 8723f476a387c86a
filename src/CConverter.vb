' Reverses the byte order of a 64-bit unsigned value, using a structure whose fields all overlay
' the same eight bytes.
Imports System.Runtime.InteropServices

Public Class CConverter

    ''' <summary>
    ''' Every field sits at a fixed offset in one 8-byte block, so a value written through u64 can
    ''' be read back through the Int32, Int16 or Byte views.
    ''' </summary>
    <StructLayout(LayoutKind.Explicit)> _
    Public Structure HiLoCalc
        <FieldOffset(0)> Public u64 As ULong

        <FieldOffset(0)> Public l As Long

        <FieldOffset(0)> Public int0 As Int32
        <FieldOffset(4)> Public int1 As Int32

        <FieldOffset(0)> Public s0 As Int16
        <FieldOffset(2)> Public s1 As Int16
        <FieldOffset(4)> Public s2 As Int16
        <FieldOffset(6)> Public s3 As Int16

        <FieldOffset(0)> Public byte0 As Byte
        <FieldOffset(1)> Public byte1 As Byte
        <FieldOffset(2)> Public byte2 As Byte
        <FieldOffset(3)> Public byte3 As Byte
        <FieldOffset(4)> Public byte4 As Byte
        <FieldOffset(5)> Public byte5 As Byte
        <FieldOffset(6)> Public byte6 As Byte
        <FieldOffset(7)> Public byte7 As Byte
    End Structure
    ''' <summary>
    ''' Copies byte k to byte 7-k, so &amp;H0102030405060708 comes back as &amp;H0807060504030201
    ''' whatever the machine byte order.
    ''' </summary>
    Public Shared Function revertU64(ByVal u64in As ULong) As ULong
        Dim aIn As New HiLoCalc
        aIn.u64 = u64in

        Dim aOut As New HiLoCalc
        aOut.byte0 = aIn.byte7
        aOut.byte1 = aIn.byte6
        aOut.byte2 = aIn.byte5
        aOut.byte3 = aIn.byte4
        aOut.byte4 = aIn.byte3
        aOut.byte5 = aIn.byte2
        aOut.byte6 = aIn.byte1
        aOut.byte7 = aIn.byte0

        Return aOut.u64
    End Function
End Class
