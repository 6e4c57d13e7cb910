''' <summary>
''' Computes the standard reflected CRC-32 with polynomial 0xEDB88320, using a 256-entry table that
''' the shared constructor builds once.
''' </summary>
Public Class myCrc32
    Private Shared table As UInteger()

    Shared Sub New()
        Dim poly As UInteger = &HEDB88320UI
        table = New UInteger(255) {}
        Dim temp As UInteger = 0
        Dim i As UInteger
        Dim j As Integer

        ' Each entry is its index run through eight bit steps, XORing in the polynomial whenever
        ' the low bit is set.
        For i = 0 To CUInt(table.Length - 1)
            temp = i
            For j = 8 To 1 Step -1
                If (temp And 1UL) = 1UL Then
                    temp = (temp >> 1) Xor poly
                Else
                    temp >>= 1
                End If
            Next
            table(CInt(i)) = temp
        Next
    End Sub

    Public Shared Function ComputeChecksum(ByVal bytes As Byte()) As UInteger
        ' Starts from all ones and complements the result at the end, so the ASCII bytes
        ' "123456789" give 0xCBF43926.
        Dim crc As UInteger = &HFFFFFFFFUI
        Dim i As Integer
        Dim index As Byte

        For i = 0 To bytes.Length - 1
            ' The low byte of the running CRC XOR the input byte selects the table entry.
            index = CByte((crc And &HFFUL) Xor bytes(i))
            crc = (crc >> 8) Xor table(index)
        Next
        Return Not crc
    End Function
End Class
