' Fills the statistics form's charts and person grid from arrays and labels filled elsewhere in
' the class. show_doch_graf draws attendance categories, and the two lateness routines draw
' lateness series. Each pairs a per-period chart, Chartfx1, with percentage charts, Chartfx2 and
' Chartfx3. Every chart is written the same way: open block 3 and set colours, close it, then open
' block 1 and set values, close it, then set Adm slots 0 and 1 and a gap. The arrays pocetho and
' pocetsm are indexed by category row and 1-based period column, with kolko periods. Option
' handlers and the toolbar route choices to these routines or to pomoc.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class Frmstatistika
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the checked attendance categories, one series per category over kolko periods, and a
    ''' percentage chart whose first point is whatever the checked labels leave of 100.
    ''' </summary>
    Sub show_doch_graf()
        Chartfx1.Decimals = 0
        Chartfx2.Decimals = 0
        Chartfx3.Decimals = 0
        Dim i As Short, indx
        Dim pom5 As Single = 1
        Dim ss As Short
        Dim poradie As Short
        ss = 1
        ' ss becomes 1 plus the number of checked boxes among 0–10 and 16–24; jumping i to 16 at
        ' 11 skips 11–15. The extra 1 is the remainder slot.
        For i = 0 To 24
            If (i = 11) Then i = 16
            If (optdochachadzka.Item(i).CheckState = System.Windows.Forms.CheckState.Checked) Then ss = ss + 1
        Next i
        Chartfx3.Visible = False
        Chartfx1.Visible = True
        Chartfx2.Visible = True
        Chartfx2.OpenDataEx(3, ss, 1)
        ' Colour slot 0 of the percentage chart is the remainder, so category colours start at
        ' slot 1 in the same order as the values written later.
        Chartfx2.set_Color(0, fillcolor1(Shpdochadzka.Item(11)))
        Dim pom, ppp
        pom = 1
        ppp = 0
        For i = 0 To 24
            If (i = 11) Then i = 16
            If (optdochachadzka.Item(i).CheckState) Then
                Chartfx2.set_Color(pom, fillcolor1(Shpdochadzka.Item(i)))
                pom = pom + 1
                ' Sums the label texts as numbers; the sum is later subtracted from 100 to get the
                ' remainder point.
                ppp = ppp + lblperc.Item(i).Text
            End If
        Next i

        ' Box 14 is outside the loop range above, so it is counted here separately to size
        ' Chartfx1's series count.
        If optdochachadzka.Item(14).CheckState Then
            pom = pom + 1
        End If
        Chartfx1.OpenDataEx(3, pom, kolko)
        'serie na odpracovane hodiny
        poradie = 0
        ' This loop visits 0–12 and 16–24 and maps each through preved2, so its order, not the raw
        ' box index, decides which series number a category gets.
        For i = 0 To 24
            If (i = 13) Then i = 16
            If optdochachadzka.Item(preved2(i)).CheckState Then
                ' Colours are assigned by the same running counter the value loop uses, so series
                ' colour and series data stay paired only while both loops keep identical skip
                ' rules and mapping.
                Chartfx1.set_Color(poradie, fillcolor1(Shpdochadzka.Item(preved2(i))))
                poradie = poradie + 1
            End If
        Next i
        Chartfx1.CloseData(3)

        'serie na hodiny
        Chartfx1.OpenDataEx(1, pom, kolko)
        poradie = 0
        For i = 0 To 24
            If (i = 13) Then i = 16
            If (optdochachadzka.Item(preved2(i)).CheckState = System.Windows.Forms.CheckState.Checked) Then
                Chartfx1.ThisSerie = poradie
                For indx = 0 To kolko - 1
                    ' Opthod(0) picks pocetho, otherwise pocetsm. Category 11 reads row 0, and
                    ' every other category reads row 1+category, so category 3 reads row 4.
                    If (Opthod.Item(0).Checked) Then
                        If (preved2(i) <> 11) Then
                            Chartfx1.set_Value(indx, pocetho(1 + preved2(i), indx + 1))
                        Else
                            Chartfx1.set_Value(indx, pocetho(0, indx + 1))
                            ' pom5 starts at 1 and grows only from row-0 values, so the axis
                            ' maximum follows category 11 alone and never falls below 1.
                            If (pom5 <= pocetho(0, indx + 1)) Then
                                pom5 = pocetho(0, indx + 1)
                            End If
                        End If
                    Else
                        If (preved2(i) <> 11) Then
                            Chartfx1.set_Value(indx, pocetsm(1 + preved2(i), indx + 1))
                        Else
                            Chartfx1.set_Value(indx, pocetsm(0, indx + 1))
                            If (pom5 <= pocetsm(0, indx + 1)) Then
                                pom5 = pocetsm(0, indx + 1)
                            End If
                        End If
                    End If
                Next indx
                poradie = poradie + 1
            End If
        Next i
        Chartfx1.CloseData(1)

        pom = 1
        Chartfx2.CloseData(3)
        ' One series with ss points: point 0 is the remainder and points 1 onward are the checked
        ' percentages. With labels 20 and 30 checked, the points are 50, 20 and 30.
        Chartfx2.OpenDataEx(1, 1, ss)
        Chartfx2.ThisSerie = 0
        Chartfx2.set_Value(0, 100 - ppp)

        For indx = 0 To 24
            If (indx = 11) Then indx = 16
            If (optdochachadzka.Item(indx).CheckState = System.Windows.Forms.CheckState.Checked) Then
                Chartfx2.set_Value(pom, CDbl(lblperc.Item(indx).Text))
                pom = pom + 1
            End If
        Next indx
        Chartfx2.CloseData(1)
        Chartfx1.set_Adm(0, 0)
        Chartfx1.set_Adm(1, pom5)
        ' ss is at least 1, so only kolko = 0 takes the fixed 50. Otherwise the gap is the width
        ' in twips divided by 1.5 per bar, capped at 50. A 600-pixel chart at 15 twips per pixel
        ' is 9000 twips; with ss 5 and kolko 31, 9000/232.5 ≈ 38.7, so CShort gives 39.
        If ss * kolko <> 0 Then
            Chartfx1.FixedGap = CShort(IIf(VB6.PixelsToTwipsX(Chartfx1.Width) / (ss * kolko * 1.5) > 50, 50, VB6.PixelsToTwipsX(Chartfx1.Width) / (ss * kolko * 1.5)))
        Else
            Chartfx1.FixedGap = 50
        End If
        Chartfx1.Refresh()
    End Sub


    Private Sub Option1_Click()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so work runs only for the newly checked
    ''' option. The other two options are cleared by hand, and the lateness chart is drawn after
    ''' nastav_jednotlive.
    ''' </summary>
    Private Sub Optoneskorenie_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optoneskorenie.CheckedChanged
        If eventSender.Checked Then
            Optoppr.Checked = False
            Optdochadzka.Checked = False
            nastav_jednotlive()
            show_oneskorenie_graf()
            show_oneskorenie_graf()
        End If
    End Sub

    Private Sub Optoppr_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optoppr.CheckedChanged
        If eventSender.Checked Then
            Optoneskorenie.Checked = False
            Optdochadzka.Checked = False
            nastav_jednotlive()
            show_oneskoreniepripr_graf()
            show_oneskoreniepripr_graf()
            show_oneskoreniepripr_graf()
        End If
    End Sub

    ''' <summary>
    ''' Draws row 0 of pocetsm as series 0. When Check1 is set, it adds row 12 as series 1 and
    ''' splits the percentage chart by lblopperc(1).
    ''' </summary>
    Private Sub show_oneskorenie_graf()
        Chartfx3.Visible = False
        Dim i, pom5 As Object
        Dim ss As Short
        ' pom5 starts at -1 and takes the largest series-0 value only. Row 12 values do not raise
        ' the axis maximum.
        pom5 = -1
        If Check1.CheckState Then
            Chartfx1.Visible = True
            Chartfx2.Visible = True
            ss = 2
        Else
            Chartfx1.Visible = True
            Chartfx2.Visible = True
            ss = 1
        End If

        Chartfx2.OpenDataEx(3, 2, 1)
        Chartfx2.set_Color(0, fillcolor1(Shpdochadzka.Item(11)))
        Chartfx2.set_Color(1, fillcolor1(Shape2))
        Chartfx2.CloseData(3)
        Chartfx1.OpenDataEx(3, ss, kolko)
        Chartfx1.set_Color(0, fillcolor1(Shape1))
        If ss = 2 Then Chartfx1.set_Color(1, fillcolor1(Shape2))
        Chartfx1.CloseData(3)
        Chartfx1.OpenDataEx(1, ss, kolko)
        Chartfx1.ThisSerie = 0
        For i = 0 To kolko - 1
            Chartfx1.set_Value(i, pocetsm(0, i + 1))
            If pom5 <= pocetsm(0, i + 1) Then pom5 = pocetsm(0, i + 1)
        Next i
        If ss = 2 Then
            Chartfx1.ThisSerie = 1
            For i = 0 To kolko - 1
                Chartfx1.set_Value(i, pocetsm(12, i + 1))
            Next i
            Chartfx1.CloseData(1)
        End If
        Chartfx2.OpenDataEx(1, ss, 1)

        If ss = 2 Then
            ' CShort rounds the label, so a label of 12.6 gives points 87 and 13.
            Chartfx2.set_Value(0, CShort(100 - lblopperc.Item(1).Text))
            Chartfx2.set_Value(1, CShort(lblopperc.Item(1).Text))
        Else
            Chartfx2.set_Value(0, 100)
        End If

        Chartfx2.CloseData(1)
        Chartfx2.Refresh()
        Chartfx1.set_Adm(0, 0)
        Chartfx1.set_Adm(1, pom5)
        If ss * kolko <> 0 Then
            Chartfx1.FixedGap = CShort(IIf(VB6.PixelsToTwipsX(Chartfx1.Width) / (ss * kolko * 1.5) > 50, 50, VB6.PixelsToTwipsX(Chartfx1.Width) / (ss * kolko * 1.5)))
        Else
            Chartfx1.FixedGap = 50
        End If

    End Sub

    ''' <summary>
    ''' Draws row 0 of pocetsm plus up to two pocetho rows, 13 for Check2 and 14 for Check3. It also
    ''' fills one two-point percentage chart per box.
    ''' </summary>
    Private Sub show_oneskoreniepripr_graf()
        Dim i As Integer
        Dim pom5 As Single
        i = 0
        Chartfx3.Visible = True
        Chartfx2.Visible = True
        Dim pom As Short
        pom = 0
        pom5 = -1
        ' pom counts the checked boxes (0–2). Chartfx1 gets pom+1 series.
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            pom = 1
        End If
        If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
            pom = pom + 1
        End If
        If pom = 0 Then
            Chartfx1.Visible = True
        Else
            Chartfx1.Visible = True
        End If
        'najprv graf na smenu
        Chartfx2.OpenDataEx(3, 2, 1)
        Chartfx2.set_Color(0, fillcolor1(Shpdochadzka.Item(11)))
        Chartfx2.set_Color(1, fillcolor1(shpopp.Item(1)))
        Chartfx2.CloseData(3)
        Chartfx3.OpenDataEx(3, 2, 1)
        Chartfx3.set_Color(0, fillcolor1(Shpdochadzka.Item(11)))
        Chartfx3.set_Color(1, fillcolor1(shpopp.Item(2)))
        Chartfx3.CloseData(3)

        Chartfx1.OpenDataEx(3, pom + 1, kolko)

        Chartfx1.set_Color(0, fillcolor1(shpopp.Item(0)))
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            Chartfx1.set_Color(1, fillcolor1(shpopp(1)))
        End If
        If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' With both boxes checked, pom is 2, so row 14 goes to series 2. With only Check3, pom
            ' is 1 and row 14 takes series 1.
            Chartfx1.set_Color(pom, fillcolor1(shpopp(2)))
        End If
        Chartfx1.CloseData(3)
        Chartfx1.OpenDataEx(1, pom + 1, kolko)
        Chartfx1.ThisSerie = 0
        For i = 0 To kolko - 1
            Chartfx1.set_Value(i, pocetsm(0, i + 1))
            If pom5 <= pocetsm(0, i + 1) Then pom5 = pocetsm(0, i + 1)
        Next i
        'graf Odstrihajucej
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            Chartfx1.ThisSerie = 1
            For i = 0 To kolko - 1
                Chartfx1.set_Value(i, pocetho(13, i + 1))
                ' Unlike the other routines, pom5 here takes the maximum over every drawn series.
                If pocetho(13, i + 1) > pom5 Then pom5 = pocetho(13, i + 1)
            Next i
        End If
        'end graf Odstrihajucej
        If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
            Chartfx1.ThisSerie = pom
            For i = 0 To kolko - 1
                Chartfx1.set_Value(i, pocetho(14, i + 1))
                If pocetho(14, i + 1) > pom5 Then pom5 = pocetho(14, i + 1)
            Next i
        End If
        'graf os1
        Chartfx1.CloseData(1)
        'graf 01 smena 
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
            Chartfx2.OpenDataEx(1, 1, 2)
            ' The box's percentage and its complement to 100 become the two points. An unchecked
            ' box shows 100 and 0.
            Chartfx2.set_Value(0, 100 - CDbl(lbloppperc.Item(1).Text))
            Chartfx2.set_Value(1, CDbl(lbloppperc.Item(1).Text))
            Chartfx2.CloseData(1)
        Else
            Chartfx2.OpenDataEx(1, 1, 2)
            Chartfx2.set_Value(0, 100)
            Chartfx2.set_Value(1, 0)
            Chartfx2.CloseData(1)
        End If
        'graf 02 smena 
        If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
            Chartfx3.OpenDataEx(1, 1, 2)
            Chartfx3.set_Value(0, 100 - CDbl(lbloppperc.Item(2).Text))
            Chartfx3.set_Value(1, CDbl(lbloppperc.Item(2).Text))
            Chartfx3.CloseData(1)
        Else
            Chartfx3.OpenDataEx(1, 1, 2)
            Chartfx3.set_Value(0, 100)
            Chartfx3.set_Value(1, 0)
            Chartfx3.CloseData(1)
            Chartfx3.OpenDataEx(1, 1, 2)
            Chartfx3.set_Value(0, 100)
            Chartfx3.set_Value(1, 0)
            Chartfx3.CloseData(1)
        End If
        Chartfx3.Refresh()
        Chartfx2.Refresh()
        Chartfx1.set_Adm(0, 0)
        Chartfx1.set_Adm(1, pom5)
        ' With neither box checked, pom is 0 and FixedGap keeps its previous value.
        If pom * kolko <> 0 Then
            Chartfx1.FixedGap = CShort(IIf(VB6.PixelsToTwipsX(Chartfx1.Width) / (pom * kolko * 1.5) > 50, 50, VB6.PixelsToTwipsX(Chartfx1.Width) / (pom * kolko * 1.5)))
        End If

        Chartfx2.Refresh()

    End Sub

    'vypis osob v systeme

    Sub ShowPersons()
        Dim i, j, numselectedrows As Short, cell As Object
        ' An empty recordset clears the grid and returns before MoveLast, which would otherwise be
        ' called on no records.
        If SelPersRS.BOF Then
            dbgpersons.Rows = 0
            cell = False
            Exit Sub
        End If
        numselectedrows = 1
        ' Column 0 always holds field 0, and each true ViewCell flag adds one column.
        For i = 1 To 7
            If ViewCell(i) Then
                numselectedrows = numselectedrows + 1
            End If
        Next i
        With dbgpersons
            .Redraw = False
            .Cols = numselectedrows
            'nastavim si sirku stlpcov
            For i = 0 To .Cols - 1
                ' Every column is first set to the full grid width converted to twips.
                .ColWidth(i) = VB6.PixelsToTwipsX(.Width)
                .ColAlignment(i) = 1
            Next i
            'spocitam zazanmy a nadefinujem si gred
            SelPersRS.MoveLast()
            .Rows = SelPersRS.RecordCount()
            SelPersRS.MoveFirst()
            i = 0
            Do While Not SelPersRS.EOF
                'naplnim si gred
                .TextArray(i * .Cols + 0) = SelPersRS.Fields(0).Value
                j = 1
                ' Columns are filled in the order flags 6, 7, 1, 2, 3, 4, 5, not by flag number,
                ' mapping to fields 2, 3, 5, 6, 7, 13, 14. Appending "" turns a Null field into
                ' empty text.
                If ViewCell(6) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(2).Value & ""
                    j = j + 1
                End If
                If ViewCell(7) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(3).Value & ""
                    j = j + 1
                End If
                If ViewCell(1) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(5).Value & ""
                    j = j + 1
                End If
                If ViewCell(2) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(6).Value & ""
                    j = j + 1
                End If
                If ViewCell(3) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(7).Value & ""
                    j = j + 1
                End If
                If ViewCell(4) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(13).Value & ""
                    j = j + 1
                End If
                If ViewCell(5) Then
                    .TextArray(i * .Cols + j) = SelPersRS.Fields(14).Value & ""
                End If
                SelPersRS.MoveNext()
                i = i + 1
            Loop

            .Redraw = True
        End With
        cell = True
    End Sub

    Private Sub mnuprint_click()
    End Sub

    ''' <summary>
    ''' Each period option reacts only when it becomes checked, so switching periods calls pomoc
    ''' once rather than also for the option being cleared.
    ''' </summary>
    Private Sub Optpodnoch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optpodnoch.CheckedChanged
        If eventSender.Checked Then
            pomoc()
        End If
    End Sub

    Private Sub optpomesiacoch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optpomesiacoch.CheckedChanged
        If eventSender.Checked Then
            pomoc()
        End If
    End Sub

    Private Sub Optpopolroku_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optpopolroku.CheckedChanged
        If eventSender.Checked Then
            pomoc()
        End If
    End Sub

    Private Sub Optporoku_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Optporoku.CheckedChanged
        If eventSender.Checked Then
            pomoc()
        End If
    End Sub

    Private Sub optpostvrtroku_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optpostvrtroku.CheckedChanged
        If eventSender.Checked Then
            pomoc()
        End If
    End Sub

    Private Sub optpotyzdnoch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optpotyzdnoch.CheckedChanged
        If eventSender.Checked Then
            pomoc()
        End If
    End Sub

    ''' <summary>
    ''' Buttons are told apart by their Tag text. A tag matching none of the three cases does
    ''' nothing.
    ''' </summary>
    Private Sub Toolbar1_ButtonClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Toolbar1_Button1.Click, _Toolbar1_Button2.Click, _Toolbar1_Button3.Click, _Toolbar1_Button4.Click, _Toolbar1_Button5.Click, _Toolbar1_Button6.Click, _Toolbar1_Button7.Click, _Toolbar1_Button8.Click
        Dim Button As System.Windows.Forms.ToolStripItem = eventSender
        'eval as old style button.Index does not exist in .NET
        Select Case Button.Tag
            Case "Hytoria"
                Call mnuhist()
            Case "Preview"
                My.Forms.frmPreview.ShowDialog()
            Case "Print"
                Call mnuPrint()
        End Select
    End Sub

    ''' <summary>
    ''' prepni is a flag shared with the history dialog. 3 is set before opening it, and if the
    ''' dialog leaves 4, the statistics are rebuilt through pomoc. It is reset to 0 afterwards.
    ''' </summary>
    Private Sub mnuhist()
        frmhiststat1.prepni = 3
        frmhiststat1.ShowDialog()
        If frmhiststat1.prepni = 4 Then Call pomoc()
        frmhiststat1.prepni = 0
    End Sub

    ''' <summary>
    ''' Finds the first grid row whose column-0 text starts with the typed text, ignoring case, so
    ''' "ab" matches "Abcd". It selects that row through the last column and scrolls it to the top.
    ''' Empty text does nothing.
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
        Dim i As Short
        If Not txtSearch.Text = "" Then
            With dbgpersons
                For i = 0 To .Rows - 1
                    If UCase(txtSearch.Text) = UCase(VB.Left(.TextArray(i * .Cols + 0), Len(txtSearch.Text))) Then
                        .Row = CInt(i)
                        .ColSel = .Cols - 1
                        .TopRow = i
                        ' Setting i to Rows ends the loop after the first match.
                        i = .Rows
                    End If
                Next i
            End With
        End If
    End Sub
End Class
