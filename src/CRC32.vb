Imports System.IO
''' <summary>
''' The standard CRC-32, the one zip uses: "123456789" gives CBF43926.
''' </summary>
Public Class CRC32
    Private Shared ReadOnly table As UInteger() = MakeTable()

    Private Shared Function MakeTable() As UInteger()
        Dim entries(255) As UInteger
        For n As UInteger = 0 To 255
            Dim c As UInteger = n
            For k As Integer = 0 To 7
                If (c And 1UI) <> 0 Then c = &HEDB88320UI Xor (c >> 1) Else c = c >> 1
            Next
            entries(n) = c
        Next
        Return entries
    End Function

    ''' <summary>
    ''' Reads the stream to its end in blocks; the CRC's 32 bits come back as an Integer.
    ''' </summary>
    Public Function GetCrc32(ByVal stream As Stream) As Integer
        Dim crc As UInteger = &HFFFFFFFFUI
        Dim buffer(8191) As Byte
        Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
        Do While count > 0
            For i As Integer = 0 To count - 1
                crc = table((crc Xor buffer(i)) And &HFFUI) Xor (crc >> 8)
            Next
            count = stream.Read(buffer, 0, buffer.Length)
        Loop
        Return BitConverter.ToInt32(BitConverter.GetBytes(Not crc), 0)
    End Function
End Class
