' Builds a caption by picking a text from typy1 by a numeric type code, then appending the caption
' from moddennypraccas and the fixed text " za ".
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Modulespol
    ''' <summary>
    ''' t is passed ByRef but only read. Any code not listed keeps s empty, so the result is then
    ''' only the appended suffix.
    ''' </summary>
    Public Function GetPrezCaption(ByRef t As Short) As String
        Dim s As String = ""
        ' Codes do not map to indexes in order. For example, 7 gives index 0 and 3 gives index 9.
        Select Case t
            Case 7
                s = typy1(0)
            Case 19
                s = typy1(1)
            Case 17
                s = typy1(2)
            Case 5
                s = typy1(6)
            Case 13
                s = typy1(7)
            Case 15
                s = typy1(8)
            Case 9
                s = typy1(4)
            Case 3
                s = typy1(9)
            Case 23
                s = typy1(3)
            Case 25
                s = typy1(5)
            Case 10
                s = typy1(10)
            Case 11
                s = typy1(11)
            Case 12
                s = typy1(12)
            Case 32
                s = typy1(13)
            Case 33
                s = typy1(14)
            Case 37
                s = typy1(15)
            Case 38
                s = typy1(16)
            Case 39
                s = typy1(17)
            Case 40
                s = typy1(18)
            ' Codes 41–43 use indexes 23–25, while 44–47 use 19–22. So t=41 returns typy1(23), not
            ' typy1(19).
            Case 41
                s = typy1(23)
            Case 42
                s = typy1(24)
            Case 43
                s = typy1(25)
            Case 44
                s = typy1(19)
            Case 45
                s = typy1(20)
            Case 46
                s = typy1(21)
            Case 47
                s = typy1(22)
            Case 48
                s = typy1(26)
            Case 49
                s = typy1(27)
            Case 50
                s = typy1(28)
            Case 51
                s = typy1(29)
            Case 52
                s = typy1(30)
            Case 53
                s = typy1(31)
            Case 58
                s = typy1(KEY_CREATE_LINK)
        End Select
        ' Runs for every t, including unmatched ones.
        s = s & moddennypraccas.pom_GetPrezCaption & " za "
        Return s
    End Function

End Module
