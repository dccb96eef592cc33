''' <summary>
''' Converts single hex digit characters to their byte value and formats bytes or integers as
''' zero-padded uppercase hexadecimal strings of fixed width.
''' </summary>
Module Utility

    Public strCurrentDir As String

    Public Function str2dec(ByVal word As String) As Byte

        ' Any other character yields 255, which callers can treat as not a hex digit; for example
        ' "c" gives 99 - 97 + 10 = 12.
        If (word >= "0" And word <= "9") Then

            str2dec = Asc(word) - Asc("0")

        ElseIf (word >= "a" And word <= "f") Then

            str2dec = Asc(word) - Asc("a") + 10

        ElseIf (word >= "A" And word <= "F") Then

            str2dec = Asc(word) - Asc("A") + 10

        Else

            str2dec = 255

        End If

        Return str2dec

    End Function

    Public Function dec2hex(ByVal dec As Byte) As String

        ' Pads to two digits, so 10 becomes "0A".
        If dec < 16 Then
            Return "0" & Hex(dec)
        Else
            Return Hex(dec)
        End If

    End Function

    Public Function dec2hex(ByVal dec As Integer, ByVal digit As Integer) As String

        Dim wk As String

        ' Hex of a negative Integer is already eight two's-complement digits, so -1 gives
        ' "FFFFFFFF".
        If dec < 0 Then
            wk = Hex(dec)
        ElseIf dec < 16 Then
            wk = "0000000" & Hex(dec)
        ElseIf dec < 256 Then
            wk = "000000" & Hex(dec)
        ElseIf dec < 4096 Then
            wk = "00000" & Hex(dec)
        ElseIf dec < 65536 Then
            wk = "0000" & Hex(dec)
        ElseIf dec < 1048576 Then
            wk = "000" & Hex(dec)
        ElseIf dec < 16777216 Then
            wk = "00" & Hex(dec)
        ElseIf dec < 268435456 Then
            wk = "0" & Hex(dec)
        Else
            wk = Hex(dec)
        End If

        ' Each branch yields eight characters and this keeps the rightmost digit of them, so digit
        ' must be 1 to 8; 300 with digit 4 gives "0000012C", then "012C".
        Return Mid(wk, 9 - digit, digit)

    End Function

End Module
