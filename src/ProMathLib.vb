' Provides small math helpers: a two-field complex structure, conversion of binary digit strings
' to decimal and to hex, and a base-10 log guarded against zero. b2d and b2h loop with the
' module-wide i, and b2h also writes the shared byt array.
Option Explicit On
Partial Module ProMathLib


    ' CONSTANTS
    Public Const alfa As Double = 0.54
    Public Const PmArrayBase As Short = 1           ' starts arrays at 1
    Public Const Pi As Double = 3.14159265358979
    Public Const Pi2 As Double = Pi / 2#
    Public Const max_hist As Short = 1000
    Public Const tvc As Double = 0.0021

    Public Structure complex
        Dim X As Double
        Dim Y As Double
    End Structure

    'Function to convert from Binary to Decimal numbers
    Public Function b2d(ByRef tx As String) As Short
        Dim y As Short
        y = 0
        ' Digits are read from the right, with digit i weighted by 2^i, so "101" gives 1*1 + 0*2 +
        ' 1*4 = 5; the total must stay within Short range, at most 32767.
        For i = 0 To Len(tx) - 1
            y = y + Val(Mid(tx, Len(tx) - i, 1)) * 2 ^ i
        Next i
        b2d = y
    End Function

    'Function to convert from Binary to Hexadecimal numbers
    Public Function b2h(ByRef t As String) As String
        Dim s As String = ""
        Dim b2h0 As String
        ' Len(t)/4 is not rounded, so a 6-bit string loops once and its two leftmost bits are
        ' dropped; "10100011" yields "3" and then "A" prepended, giving "A3".
        For i = 1 To Len(t) / 4
            b2h0 = Mid(t, Len(t) - 4 * i + 1, 4)
            Select Case b2h0
                Case "0000"
                    byt(i) = "0"
                Case "0001"
                    byt(i) = "1"
                Case "0010"
                    byt(i) = "2"
                Case "0011"
                    byt(i) = "3"
                Case "0100"
                    byt(i) = "4"
                Case "0101"
                    byt(i) = "5"
                Case "0110"
                    byt(i) = "6"
                Case "0111"
                    byt(i) = "7"
                Case "1000"
                    byt(i) = "8"
                Case "1001"
                    byt(i) = "9"
                Case "1010"
                    byt(i) = "A"
                Case "1011"
                    byt(i) = "B"
                Case "1100"
                    byt(i) = "C"
                Case "1101"
                    byt(i) = "D"
                Case "1110"
                    byt(i) = "E"
                Case "1111"
                    byt(i) = "F"
                Case Else
                    byt(i) = "0"
            End Select
            s = byt(i) + s
        Next i
        b2h = s

    End Function

    ' function for log function in base 10
    Public Function log10(ByRef X)
        ' X is passed ByRef, so a zero argument is replaced in the caller by 1E-12, and the result
        ' is then -12.
        If X = 0 Then
            X = 1.0E-12
        End If
        log10 = Math.Log(X) / Math.Log(10)
    End Function

End Module
