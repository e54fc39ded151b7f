''' <summary>
''' Converts numbers to and from fixed-length strings in which each character carries one byte,
''' least significant byte first. CVD and CVS read the exponent from the last byte, where zero means
''' the value is zero. They take the sign from the top bit of the byte before it, force that bit on
''' as the leading mantissa bit, and scale by 2^(exponent-152). MKS writes the four-byte form that
''' CVS reads. CVL, CVI and MKI handle plain little-endian integers, and CVD and CVS use CVL to
''' assemble their mantissas.
''' </summary>
Public Class MBF

    Function CVD(ByVal cmbf As String) As Double
        ' Byte 8 contains the exponent
        Dim ws_exp As Integer = 0
        Dim ws_low As Integer = 0
        Dim ws_sign As Integer = 0
        Dim ws_cbmf(2) As String
        Dim ws_high As Integer = 0

        ws_exp = Asc(Mid(cmbf, 8, 1))

        If ws_exp = 0 Then
            CVD = 0
            Exit Function
        End If

        ws_low = Asc(Mid(cmbf, 7, 1))

        If ws_low >= 128 Then
            ws_sign = -1
        Else
            ws_sign = 1
            ws_low = ws_low + 128
        End If

        ws_cbmf(0) = Mid(cmbf, 1, 3) & Chr(0)
        ws_cbmf(1) = Mid(cmbf, 5, 2) & Chr(ws_low) & Chr(0)

        ws_high = Asc(Mid(cmbf, 4, 1))

        ' Bytes 5 to 7 give the 24-bit mantissa, byte 4 adds 1/256 steps and bytes 1 to 3 add
        ' 1/2^32 steps, so the leading bit is worth 2^23.
        CVD = CVL(ws_cbmf(0)) / 4294967296 + CVL(ws_cbmf(1)) + ws_high / 256
        ' 152 is 128 plus 24 mantissa bits: exponent 129 with byte 7 = 0 gives 2^23 × 2^-23 = 1.
        CVD = CVD * (2 ^ (ws_exp - 152)) * ws_sign

    End Function
    Function MKS(ByVal getal As Single) As String
        Dim ws_sign As Short
        Dim ws_temp As UInteger
        Dim ws_byte() As Byte
        Dim ws_mks As String

        If getal < 0 Then
            ws_sign = 128
        End If
        ws_mks = Chr(0) & Chr(0) & Chr(0) & Chr(0)
        ' Zero is four zero bytes: the exponent below must not become 2.
        If getal = 0 Then
            MKS = ws_mks
            Exit Function
        End If
        ws_byte = BitConverter.GetBytes(getal)

        ws_temp = System.BitConverter.ToUInt32(ws_byte, 0)
        ' Shifts the IEEE exponent field up one bit so it fills the top byte and keeps the 23
        ' mantissa bits. This drops the IEEE sign and leaves bit 23 clear for the sign added
        ' below.
        ws_temp = (ws_temp And &H7F800000UL) << 1 Or ws_temp And 0UL Or ws_temp And &H7FFFFFUL
        ws_byte = BitConverter.GetBytes(ws_temp)

        ' Adding 2 turns the IEEE bias of 127 into the bias of 129 that CVS reads: 1.0
        ' (0x3F800000) becomes bytes 0, 0, 0, 129.
        ws_mks = Chr(ws_byte(0)) & Chr(ws_byte(1)) & Chr(ws_byte(2) + ws_sign) & Chr(ws_byte(3) + &H2)
        MKS = ws_mks

    End Function
    Function CVS(ByVal cmbf As String) As Single
        Dim ws_exp As Integer = 0
        Dim ws_low As Integer = 0
        Dim ws_1 As Integer = 0
        Dim ws_2 As Integer = 0
        Dim ws_sign As Integer = 0
        ws_exp = Asc(Mid(cmbf, 4, 1))
        ws_low = Asc(Mid(cmbf, 3, 1))
        ws_2 = Asc(Mid(cmbf, 2, 1))
        ws_1 = Asc(Mid(cmbf, 1, 1))

        ' A zero exponent together with a zero third byte reads as zero, matching what MKS writes
        ' for 0.
        If ws_exp = 0 And ws_low = 0 Then
            CVS = 0
        Else
            ws_low = Asc(Mid(cmbf, 3, 1))
            If ws_low >= 128 Then
                ws_sign = -1
            Else
                ws_sign = 1
                ws_low = ws_low + 128
            End If
            Dim ws_cbmf As String

            ws_cbmf = Mid(cmbf, 1, 2) & Chr(ws_low) & Chr(0)
            CVS = CVL(ws_cbmf) * 2 ^ (ws_exp - 152) * ws_sign

            CVS = CVS
        End If

    End Function
    Function CVL(ByVal cmkl As String) As Integer

        ' The Long literals make the sum Long arithmetic, so bytes 1, 0, 0, 0 give 1.
        CVL = Asc(Mid(cmkl, 1, 1)) _
            + Asc(Mid(cmkl, 2, 1)) * 256& _
            + Asc(Mid(cmkl, 3, 1)) * 65536& _
            + Asc(Mid(cmkl, 4, 1)) * 16777216&

    End Function
    Function CVI(ByVal cmbf As String) As Single
        Dim ws_1 As Integer = 0
        Dim ws_2 As Integer = 0

        ws_1 = Asc(Mid(cmbf, 1, 1))
        ws_2 = Asc(Mid(cmbf, 2, 1))

        If (ws_1 + ws_2) = 0 Then
            CVI = 0
        Else
            ' Unsigned little-endian, so the result ranges from 0 to 65535.
            CVI = ws_2 * 256 + ws_1
        End If

    End Function
    Function MKI(ByVal i As Integer) As String
        Dim ws_high_byte As Integer = 0
        Dim ws_low_byte As Integer = 0
        Dim ws_mki As String
        ws_mki = Chr(0) & Chr(0)
        ' Int floors the quotient: 300 gives high byte 1 and low byte 44, which CVI reads back as
        ' 300.
        ws_high_byte = Int(i / 256)
        ws_low_byte = i - Int(ws_high_byte * 256)
        Mid(ws_mki, 1, 1) = Chr(ws_low_byte)
        Mid(ws_mki, 2, 1) = Chr(ws_high_byte)
        MKI = ws_mki
    End Function
End Class
