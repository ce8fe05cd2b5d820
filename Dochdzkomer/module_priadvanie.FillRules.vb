' Two Boolean checks read fields 47, 28, 66 and 48 of the recordset's current record by position
' and tell whether that record qualifies.
Partial Module module_priadvanie
#Region "priadvanie"
#Region "FUNCTIONS"
    Public Function moze(ByRef nastrs As DAO.Recordset) As Boolean
        moze = True
        If nastrs.Fields(47).Value Then
            ' Together with the next test, this clears the result when fields 28 and 66 are both
            ' False, whether 48 is True or False.
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = False And nastrs.Fields(48).Value = True Then
                moze = False
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = False And nastrs.Fields(48).Value = False Then
                moze = False
            End If
        End If
    End Function
    Public Function moze1(ByRef nastrs As DAO.Recordset) As Boolean
        moze1 = False
        ' A record with field 47 False passes; with 47 True it needs 28 set and 66 clear.
        If nastrs.Fields(47).Value Then
            If nastrs.Fields(28).Value And nastrs.Fields(66).Value = False Then
                moze1 = True

            End If
        Else
            moze1 = True
        End If


    End Function
#End Region
#End Region
End Module
