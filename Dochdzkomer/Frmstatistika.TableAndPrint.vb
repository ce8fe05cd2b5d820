' Fills the statistics form's table labels from the hour and shift arrays pocetho and pocetsm,
' derives a combined row and percentage figures, and keeps the period option buttons consistent
' with the chosen date range. zmena turns a start and end date into a period index for whichever
' granularity button is checked. Zaskrtnimozne disables any granularity that would give more than
' 12 periods, and preved maps input codes to table indices. mnuPrint swaps the scrolling controls
' and charts for static copies so the form capture shows them, then restores them. The remaining
' handlers scroll the grid and panel and refilter the persons recordset when a tree node is
' chosen.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Frmstatistika
    Inherits System.Windows.Forms.Form

    Public Sub vypis_do_tabulky()
        Dim i As Short

        Dim sumhod As Object = 0
        Dim sumsmen As Single = 0

        ' Label index i shows array row i + 1, column 0, so labels 0 to 10 cover rows 1 to 11 and
        ' labels 16 to 24 cover rows 17 to 25.
        For i = 0 To 10
            lblhod(i).Text = VB6.Format(pocetho(1 + i, 0), "0.00")
            sumhod = sumhod + pocetho(1 + i, 0)
            lblsmen(i).Text = VB6.Format(pocetsm(1 + i, 0), "0.00")
        Next i
        For i = 16 To 24
            lblhod(i).Text = VB6.Format(pocetho(1 + i, 0), "0.00")
            sumhod = sumhod + pocetho(1 + i, 0)
            lblsmen(i).Text = VB6.Format(pocetsm(1 + i, 0), "0.00")
        Next i

        ' Row 15 becomes the column-by-column sum of rows 1, 6 and 7 for columns 1 to 15, and its
        ' column 0 shift total is then rebuilt from those columns. pocetho(15, 0) is not
        ' recomputed here, so label 14 shows whatever it already held.
        For i = 1 To 15
            pocetho(15, i) = pocetho(1, i) + pocetho(6, i) + pocetho(7, i)
            pocetsm(15, i) = pocetsm(1, i) + pocetsm(6, i) + pocetsm(7, i)
        Next i
        pocetsm(15, 0) = 0
        For i = 1 To 15
            pocetsm(15, 0) = pocetsm(15, 0) + pocetsm(15, i)
        Next i
        lblhod(14).Text = VB6.Format(pocetho(15, 0), "0.00")
        lblsmen(14).Text = VB6.Format(pocetsm(15, 0), "0.00")
        For i = 0 To 10
            sumsmen = sumsmen + pocetsm(1 + i, 0)
        Next i
        ' Row 0 is cleared in columns 0 to 15 so it starts at zero when
        ' vypocitaj_fond_pracovneho_casu runs; the totals below read row 0 afterwards.
        For i = 0 To 15
            pocetsm(0, i) = 0
            pocetho(0, i) = 0
        Next i

        sumhod = 0
        sumsmen = 0

        vypocitaj_fond_pracovneho_casu()

        For i = 0 To 24
            sumsmen = sumsmen + pocetsm(0, i)
            sumhod = sumhod + pocetho(0, i)
        Next i
        Lbldochspoluhod.Text = VB6.Format(sumhod, "0.00")
        lbldochspolusmien.Text = VB6.Format(sumsmen, "0.00")
        ' Setting i to 15 when it reaches 14 skips array row 15, the combined row, so rows 1, 6
        ' and 7 are not counted twice. Rows 1 to 14 and 16 to 25 are added on top of the row 0
        ' totals, which are not reset first.
        For i = 0 To 24
            If i = 14 Then i = 15
            sumsmen = sumsmen + pocetsm(1 + i, 0)
            sumhod = sumhod + pocetho(1 + i, 0)
        Next i


        lbloppocet(0).Text = sumsmen : lblopppocet(0).Text = sumsmen

        lbloppocet(1).Text = pocetsm(12, 0) : lblopppocet(1).Text = pocetsm(13, 0)

        lblopppocet(2).Text = pocetsm(14, 0)

        ' CShort rounds half to even, so a label reading "12.50" becomes 12. With 3 of 40 shifts,
        ' 3 / 40 * 100 = 7.5 rounds to 8. The zero check on the total is repeated before each
        ' division.
        If CShort(lbldochspolusmien.Text) <> 0 Then _
        lblopperc(1).Text = CStr(CShort(CShort(lbloppocet(1).Text) / CShort(lbldochspolusmien.Text) * 100))
        If CShort(lbldochspolusmien.Text) <> 0 Then _
        lbloppperc(1).Text = CStr(CShort(CShort(lblopppocet(1).Text) / CShort(lbldochspolusmien.Text) * 100))
        If CShort(lbldochspolusmien.Text) <> 0 Then _
        lbloppperc(2).Text = CStr(CShort(CShort(lblopppocet(2).Text) / CShort(lbldochspolusmien.Text) * 100))

        ' Called directly with the first Opthod button so the display refreshes as if that option
        ' had just changed.
        Opthod_CheckedChanged(Opthod.Item(0), New System.EventArgs())

    End Sub

    Private Sub Zaskrtnimozne(ByVal Sdate As Date, ByVal edate As Date)

        Dim pom As Short

        ' Days are approximated as year * 365 + month * 30 + day; from the 28th of one month to
        ' the 2nd of the next gives 30 + 2 - 28 = 4. Only results from 0 to 12 keep the daily
        ' option enabled.
        pom = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 365 + _
            DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) * 30 + _
            DatePart(Microsoft.VisualBasic.DateInterval.Day, edate) - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 365 - _
            Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Month, Sdate) * 30 - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Day, Sdate)
        If pom <= 12 And pom >= 0 Then
            Optpodnoch.Enabled = True
        Else
            Optpodnoch.Enabled = False
            ' When the checked option becomes disabled, the whole-period option is checked
            ' instead, so a disabled button is never left checked.
            If Optpodnoch.Checked = True Then optceleobdpbie.Checked = True
        End If
        ' Weeks count as year * 52 plus week of year, so the difference is the number of week
        ' boundaries crossed.
        pom = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 52 + _
            DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, edate) - _
            DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, Sdate) - _
            Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 52
        If pom <= 12 And pom >= 0 Then
            optpotyzdnoch.Enabled = True
        Else
            optpotyzdnoch.Enabled = False
            If optpotyzdnoch.Checked = True Then optceleobdpbie.Checked = True
        End If
        pom = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 12 + _
            DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) - _
            DatePart(Microsoft.VisualBasic.DateInterval.Month, Sdate) - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 12
        If pom <= 12 And pom >= 0 Then
            optpomesiacoch.Enabled = True
        Else
            optpomesiacoch.Enabled = False
            If optpomesiacoch.Checked = True Then optceleobdpbie.Checked = True
        End If

        ' Quarters and half-years are judged here by year difference alone: one year apart gives 4
        ' quarters or 2 halves, so quarters stay enabled for up to three years apart and halves
        ' for up to six.
        pom = (DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 4 - _
            Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 4)
        If pom <= 12 And pom >= 0 Then
            optpostvrtroku.Enabled = True
        Else
            optpostvrtroku.Enabled = False
            If optpostvrtroku.Checked = True Then optceleobdpbie.Checked = True
        End If
        pom = (DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 2 - _
            Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 2)
        If pom <= 12 And pom >= 0 Then
            Optpopolroku.Enabled = True
        Else
            Optpopolroku.Enabled = False
            If Optpopolroku.Checked = True Then optceleobdpbie.Checked = True
        End If
        pom = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) - _
            Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate)
        If pom <= 12 And pom >= 0 Then
            Optporoku.Enabled = True
        Else
            Optporoku.Enabled = False
            If Optporoku.Checked = True Then optceleobdpbie.Checked = True
        End If
    End Sub


    Public Sub mnuPrint()


        Dim Printer As New Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer
        Dim i As Short

        ' Every failure in the steps below jumps to L0; both paths then reach L1, which hides the
        ' print copies and shows the scroll boxes again.
        On Error GoTo L0

        'Zmenšení okna s grafmi aby sa dali vytlačiť grafy
        ScrollBoxX1.Visible = False
        ScrollBoxX2.Visible = False

        ' TreeView4 is filled by frmMain.ShowGroups and given the node at the same index as
        ' frmMain.TreeView1's selection, then laid over ScrollBoxX2 so the printout shows the
        ' group tree.
        frmMain.ShowGroups(TreeView4, Nothing, Nothing, Nothing)
        TreeView4.SelectedNode = TreeView4.Nodes.Item(frmMain.TreeView1.SelectedNode.Index)
        With TreeView4
            .Left = ScrollBoxX2.Left
            .Top = ScrollBoxX2.Top
            .Height = ScrollBoxX2.Height
            .Width = ScrollBoxX2.Width
            .Visible = True
        End With

        ' MSFlexGrid2 takes the position, size, scroll position and first-column layout of
        ' dbgpersons; Redraw is off during the copy so the grid paints once at the end.
        With MSFlexGrid2
            .Redraw = False
            .Left = ScrollBoxX1.Left
            .Top = ScrollBoxX1.Top
            .Height = ScrollBoxX1.Height
            .Width = ScrollBoxX1.Width
            .Rows = dbgpersons.Rows
            .Cols = dbgpersons.Cols
            .Row = dbgpersons.Row
            .Col = dbgpersons.Col
            .set_ColWidth(0, dbgpersons.get_ColWidth(0))
            .set_ColAlignment(0, dbgpersons.get_ColAlignment(0))
            .TopRow = dbgpersons.TopRow
            ' TextArray index i * Cols is row i, column 0, so only the first column's text is
            ' copied.
            For i = 0 To .Rows - 1
                .set_TextArray(i * .Cols, dbgpersons.get_TextArray(i * .Cols))
            Next
            .Redraw = True
            .Visible = True
        End With


        'Tlačí sa komponenta chartFX. V tomto prostredí sa nepodarilo vytlačiť.
        'Preto sa najskôr vytlačí oblasť okna
        'a nakoniec sa prekreslí vygenerovaným obrázkom z chartFX

        If Chartfx1.Visible = True Then
            ' CopyBitmap puts the chart image on the clipboard, which is then read back into a
            ' picture box shown over the chart.
            Chartfx1.CopyBitmap()
            Picture1.Image = My.Computer.Clipboard.GetImage
            Picture1.Visible = True
        End If

        ' DoEvents lets the newly shown controls paint before the form is captured.
        Application.DoEvents()

        If Chartfx2.Visible = True Then
            Chartfx2.CopyBitmap()
            Picture2.BackgroundImageLayout = ImageLayout.Center
            Picture2.BackgroundImage = My.Computer.Clipboard.GetImage
            Picture2.Visible = True
        End If

        Application.DoEvents()

        If Chartfx3.Visible = True Then
            Chartfx3.CopyBitmap()
            Picture3.Image = My.Computer.Clipboard.GetImage
            Picture3.Visible = True
        End If

        Application.DoEvents()

        ' Prints only the form's client area, as currently painted, including the temporary
        ' copies.
        PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.CompatibleModeClientAreaOnly)

        Printer.EndDoc()

        Picture1.Visible = False
        Picture2.Visible = False
        Picture3.Visible = False

        GoTo L1
L0:
        msgbox1("Tlačenie grafov sa neuskutočnilo", MsgBoxStyle.ApplicationModal, "", Nothing, Nothing)
L1:
        TreeView4.Visible = False
        MSFlexGrid2.Visible = False
        ScrollBoxX1.Visible = True
        ScrollBoxX2.Visible = True

    End Sub


    ''' <summary>
    ''' Unlisted codes return 0, the same as code 0. Codes 10 and 39 both give 4, and 2 and 44 both
    ''' give 2; results cover 0 to 10 and 16 to 24, the same index ranges vypis_do_tabulky shows.
    ''' </summary>
    Public Function preved(ByRef co As Short) As Short
        Select Case co
            Case 0
                preved = 0
            Case 1
                preved = 1
            Case 2
                preved = 2
            Case 3
                preved = 3
            Case 4
                preved = 7
            Case 5
                preved = 8
            Case 6
                preved = 9
            Case 7
                preved = 5
            Case 8
                preved = 6
            Case 9
                preved = 10
            Case 10
                preved = 4
            Case 28 ' 1 dovolenka
                preved = 16
            Case 29
                preved = 17
            Case 30
                preved = 18
            Case 37 ' lekar dieta
                preved = 19
            Case 38 ' starostlivost dieta
                preved = 20
            Case 39
                preved = 4
            Case 40
                preved = 21
            Case 41
                preved = 22
            Case 42
                preved = 23
            Case 43
                preved = 24
            Case 44
                preved = 2 ' skolenie odborom
        End Select
    End Function

    ''' <summary>
    ''' Returns 0 when no granularity button is checked, meaning the whole period. Days and weeks
    ''' use the same approximations as Zaskrtnimozne.
    ''' </summary>
    Public Function zmena(ByVal Sdate As Date, ByVal edate As Date) As Short
        zmena = 0
        If Optpodnoch.Checked = True Then
            zmena = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 365 + _
                DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) * 30 + _
                DatePart(Microsoft.VisualBasic.DateInterval.Day, edate) - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 365 - _
                DatePart(Microsoft.VisualBasic.DateInterval.Month, Sdate) * 30 - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Day, Sdate)
        End If
        If optpotyzdnoch.Checked = True Then
            zmena = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 52 + _
                DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, edate) - DatePart(Microsoft.VisualBasic.DateInterval.WeekOfYear, Sdate) - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 52
        End If
        If optpomesiacoch.Checked = True Then
            zmena = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 12 + _
                DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) - DatePart(Microsoft.VisualBasic.DateInterval.Month, Sdate) - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 12
        End If
        If optpostvrtroku.Checked = True Then ' The quarter of month m is (m - 1) \ 3, so January to March give 0 and October to December 3.
            zmena = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 4 + (DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) - 1) \ 3 - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 4 - (DatePart(Microsoft.VisualBasic.DateInterval.Month, Sdate) - 1) \ 3
        End If
        If Optpopolroku.Checked = True Then
            ' (month - 1) \ 6 gives 0 for January to June and 1 for July to December; from
            ' November of one year to February of the next gives 2 + 0 - 1 = 1.
            zmena = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 2 + (DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) - 1) \ 6 - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate) * 2 - (DatePart(Microsoft.VisualBasic.DateInterval.Month, Sdate) - 1) \ 6
        End If

        If Optporoku.Checked = True Then
            zmena = DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) - Microsoft.VisualBasic.DateAndTime.DatePart(Microsoft.VisualBasic.DateInterval.Year, Sdate)
        End If
    End Function

    Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
        ' A negative wheel delta scrolls the grid down one row, stopping at the last row; a
        ' positive one scrolls up, stopping at FixedRows.
        If (eventArgs.wheeldelta < 0) Then
            If dbgpersons.TopRow < dbgpersons.Rows - 1 Then dbgpersons.TopRow = dbgpersons.TopRow + 1
        Else
            If dbgpersons.TopRow > dbgpersons.FixedRows Then dbgpersons.TopRow = dbgpersons.TopRow - 1
        End If
    End Sub
    Private Sub ScrollBoxX2_OnCanResize(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_OnCanResizeEvent) Handles ScrollBoxX2.OnCanResize

    End Sub
    Private Sub ScrollBoxX2_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX2.onmousewheel

    End Sub

    Private Sub VScroll1_Change(ByVal newScrollValue As Integer)

        ' The scrollable distance is Frame3's height minus Frame2's, in twips, spread over Maximum
        ' - LargeChange + 1, the highest value a user can reach. With 3000 and 2000 twips, Maximum
        ' 100 and LargeChange 11, value 45 gives -(1000 / 90) * 45 = -500 twips, moving Frame3 up.
        Frame3.Top = VB6.TwipsToPixelsY(-((VB6.PixelsToTwipsY(CDbl(Frame3.Height)) - VB6.PixelsToTwipsY(CDbl(Frame2.Height))) / (VScroll1.Maximum - VScroll1.LargeChange + 1)) * newScrollValue)

    End Sub

    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
        Dim scrollType As System.Windows.Forms.ScrollEventType = eventArgs.Type
        ' Only EndScroll applies the value, so Frame3 moves once when a drag ends rather than on
        ' every step.
        If scrollType = System.Windows.Forms.ScrollEventType.EndScroll Then VScroll1_Change(eventArgs.NewValue)
    End Sub


    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' The node tag from its eighth character on is the condition; SelDatabase 2 adds State = 1
        ' and 3 adds State = 0. DAO applies Filter only to recordsets opened from PersonsRS
        ' afterwards, hence the new snapshot.
        PersonsRS.Filter = "(" & Mid(TreeView1.SelectedNode.Tag, 8) & ")" & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "")
        SelPersRS = PersonsRS.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ShowPersons()

    End Sub


End Class
