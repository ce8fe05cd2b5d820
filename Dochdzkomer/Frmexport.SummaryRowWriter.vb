' Collects one summary row in the shared co array and then emits it, either as a fixed-width text
' line through ts or as a new record in tbl. sprav must run before zapis1, which reads the same co
' slots and clears them; zobrazpamkod and frmzobrazsumar(7) act as 0/1 column offsets.
Partial Friend Class Frmexport
    Inherits Form

#Region "DefinĂ­cie premennĂ˝ch"

    Private Sub zapis1()
        On Error GoTo chyba
        ' While dopam is True nothing is written and co keeps its values.
        If dopam = True Then Exit Sub
        Dim a As Object
        If dotext = True Then
            If zobrazpamkod = 1 Then a = dopln(co(0), 17) & dopln(co(1), 30) Else a = dopln(co(0), 30)
            co(0) = ""
            If frmzobrazsumar(7) = 1 Then a = a & dopln(co(1 + zobrazpamkod), 17): co(1 + zobrazpamkod) = ""
            ' Example: with both offsets 1, hours come from co(3) and the differing text from
            ' co(4).
            a = a & dopln(co(1 + zobrazpamkod + frmzobrazsumar(7)), 17): co(1 + frmzobrazsumar(7) + zobrazpamkod) = ""
            a = a & dopln(co(2 + zobrazpamkod + frmzobrazsumar(7)), 17): co(2 + frmzobrazsumar(7) + zobrazpamkod) = ""
            ts.Write((a & vbCrLf))
        Else
            ' Table mode stores only co(0) to co(2).
            tbl.AddNew()
            tbl.Fields(0).Value = co(0)
            tbl.Fields(1).Value = co(1)
            tbl.Fields(2).Value = co(2)
            co(0) = ""
            co(1) = ""
            co(2) = ""
            tbl.Update()
            posledna_zmena()
        End If
        Exit Sub
chyba:
        Call msgbox1("Chyba pri zápise dát " & crlf & "veľké číslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub

#End Region

    ''' <summary>
    ''' toto je na prevzatie dat 
    ''' </summary>
    ''' <param name="kodpam">povodny nazov premennej pamkod</param>
    ''' <param name="covypysat">povodny nazov premennej cistyden</param>
    ''' <param name="txsdni">povodny nazov premennej txtsumcislodni</param>
    ''' <param name="txshod">povodny nazov premennej txtsumhodcery</param>
    ''' <param name="txspre">povodny nazov premennej text2</param>
    ''' <remarks>historicky dovod</remarks>
    Public Sub sprav(ByRef kodpam As String, ByRef covypysat As String, ByRef txsdni As String, ByRef txshod As String, ByRef txspre As String)
        If dotext = True Then
            co(0) = kodpam
            ' When zobrazpamkod is 0, this overwrites kodpam in co(0).
            co(0 + zobrazpamkod) = covypysat
            If frmzobrazsumar(7) = 1 Then co(1 + zobrazpamkod) = txsdni
            co(1 + frmzobrazsumar(7) + zobrazpamkod) = txshod
            ' The last column stays empty when both texts match.
            co(2 + frmzobrazsumar(7) + zobrazpamkod) = CStr(IIf(txshod <> txspre, txspre, ""))
            co(3 + frmzobrazsumar(7) + zobrazpamkod) = ""
        Else
            co(0) = covypysat
            co(1) = txshod
        End If
    End Sub
End Class
