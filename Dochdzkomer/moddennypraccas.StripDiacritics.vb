' Two functions that rewrite a string one character at a time through a fixed table of accented
' Latin letters, working independently of each other. convert folds each listed letter to a plain
' base letter, so differently accented forms become identical. convert1 instead writes every
' character as a two-character pair, a letter plus a digit, so different letters stay distinct.
' For example, "Žába" becomes "Zaba" through convert and "Z1a1b0a0" through convert1.
Option Strict Off
Option Explicit On
Partial Module moddennypraccas

    Private l As Boolean

    ''' <summary>
    ''' Builds the result by appending one output character per input character, so the result has
    ''' the same length as s1. The String result is returned as Object, and s1 is read but never
    ''' assigned despite being ByRef.
    ''' </summary>
    Public Function convert(ByRef s1 As String) As Object
        Dim s As String
        Dim i As Short
        s = ""
        ' Mid is 1-based, so i runs from 1 to the length. i is a Short, so an input longer than
        ' 32767 characters overflows the loop counter, and an empty input returns an empty string.
        For i = 1 To Len(s1)
            Select Case Mid(s1, i, 1)
                Case "ľ", "ĺ"
                    s = s & "l"
                Case "Ľ", "Ĺ"
                    s = s & "L"
                Case "š"
                    s = s & "s"
                Case "Š"
                    s = s & "S"
                Case "č"
                    s = s & "c"
                Case "Č"
                    s = s & "C"
                Case "ť"
                    s = s & "t"
                Case "Ť"
                    s = s & "T"
                Case "ž"
                    s = s & "z"
                Case "Ž"
                    s = s & "Z"
                Case "ý"
                    s = s & "y"
                Case "Ý"
                    s = s & "Y"
                ' Several accents share one base letter, as with á and ä both giving "a", so this
                ' folding cannot be reversed.
                Case "á", "ä"
                    s = s & "a"
                Case "Á", "Ä"
                    s = s & "A"
                Case "ô", "ó", "ö"
                    s = s & "o"
                Case "Ô", "Ó", "Ö"
                    s = s & "O"
                Case "é", "ě"
                    s = s & "e"
                Case "É", "Ě"
                    s = s & "E"
                Case "ú", "ü"
                    s = s & "u"
                Case "Ú", "Ü"
                    s = s & "U"
                ' ß is written as the capital "B" and not as "ss", which keeps the output at one
                ' character.
                Case "ß"
                    s = s & "B"
                Case "ň"
                    s = s & "n"
                Case "Ň"
                    s = s & "N"
                Case "ŕ", "ř"
                    s = s & "r"
                Case "Ŕ", "Ř"
                    s = s & "R"
                Case "Ď"
                    s = s & "D"
                Case "ď"
                    s = s & "d"
                Case "í"
                    s = s & "i"
                ' Any character not in the table, including plain ASCII, is copied unchanged.
                Case Else
                    s = s & Mid(s1, i, 1)
            End Select
        Next i
        convert = s
    End Function

    ''' <summary>
    ''' Every input character becomes exactly two output characters, so the result is always twice
    ''' the length of s1. Each code in the table is distinct, and unlisted characters get "0", which
    ''' no listed letter uses. Because of this, two different inputs never produce the same output.
    ''' </summary>
    Private Function convert1(ByRef s1 As String) As String
        Dim s As String
        Dim i As Short
        s = ""
        For i = 1 To Len(s1)
            Select Case Mid(s1, i, 1)
                ' The digit tells apart letters that share a base. For example, ľ gives "l1", ĺ
                ' gives "l2", and a plain l gives "l0".
                Case "ľ"
                    s = s & "l1"
                Case "ĺ"
                    s = s & "l2"
                Case "Ľ"
                    s = s & "L1"
                Case "Ĺ"
                    s = s & "L2"
                Case "š"
                    s = s & "s1"
                Case "Š"
                    s = s & "S1"
                Case "č"
                    s = s & "c1"
                Case "Č"
                    s = s & "C1"
                Case "ť"
                    s = s & "t1"
                Case "Ť"
                    s = s & "T1"
                Case "ž"
                    s = s & "z1"
                Case "Ž"
                    s = s & "Z1"
                Case "ý"
                    s = s & "y1"
                Case "Ý"
                    s = s & "Y1"
                Case "á"
                    s = s & "a1"
                Case "ä"
                    s = s & "a2"
                Case "Á"
                    s = s & "A1"
                Case "Ä"
                    s = s & "A2"
                Case "ô"
                    s = s & "o1"
                Case "ó"
                    s = s & "o2"
                Case "ö"
                    s = s & "o3"
                Case "Ô"
                    s = s & "O1"
                Case "Ó"
                    s = s & "O2"
                Case "Ö"
                    s = s & "O3"
                Case "é"
                    s = s & "e1"
                Case "É"
                    s = s & "E1"
                Case "ě"
                    s = s & "e2"
                Case "Ě"
                    s = s & "E2"
                Case "ú"
                    s = s & "u1"
                Case "ü"
                    s = s & "u2"
                Case "Ú"
                    s = s & "U1"
                Case "Ü"
                    s = s & "U2"
                ' ß becomes "B1", while a plain capital B becomes "B0", so the two stay distinct.
                Case "ß"
                    s = s & "B1"
                Case "ň"
                    s = s & "n1"
                Case "Ň"
                    s = s & "N1"
                Case "ŕ"
                    s = s & "r1"
                Case "Ŕ"
                    s = s & "R1"
                Case "ř"
                    s = s & "r2"
                Case "Ř"
                    s = s & "R2"
                Case "Ď"
                    s = s & "D1"
                Case "ď"
                    s = s & "d1"
                Case "í"
                    s = s & "i1"
                Case "Í"
                    s = s & "I1"
                Case Else
                    ' Appending "0" marks the character as unaccented and keeps the
                    ' two-characters-per-input layout.
                    s = s & Mid(s1, i, 1) & "0"
            End Select
        Next i
        convert1 = s
    End Function

End Module
