' Provides in-place cell editing for the dbgDoch grid. mshflexgridedit lays an editor control over
' the current cell and stores that cell in poslrow/poslcol. editkeycode then cancels on Escape or,
' on Enter, validates the value and asks the user to confirm. It checks neighbouring times, the
' Settings row in force for the date, and column limits, then writes the text of whichever editor
' is visible into the grid and calls dbgDochView. mshflexgridedit must run first, because the
' TextFix1 commit path returns to the cell through poslrow/poslcol. The dropdown handlers open
' each combo's list just below its box.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms.Form
Imports System
Imports System.Windows.Forms
Imports DAO
Imports AxMSFlexGridLib

Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only Escape (27) and Enter (13) are acted on; any other key code falls through with no
    ''' effect. When i1 is 1, combo1's text is committed whether or not combo1 is visible.
    ''' </summary>
    Public Sub editkeycode(ByRef mshflexgrid As AxMSFlexGrid, ByRef edt As Control, ByRef KeyCode As Short, ByRef Shift As Short, ByRef i1 As Short)
        Dim rs1 As Recordset
        Dim msgvrat As Short
        Dim smena As Object
        Dim LastRow1 As Short
        Dim LastCol1 As Short
        Dim riadok As Object
        Select Case KeyCode
            Case 27
                ' Escape hides the editor and puts fixed text back into it without changing the
                ' grid.
                edt.Text = "01:11  -  12:12" : edt.Visible = False
                mshflexgrid.Focus()
            Case 13
                ' A visible TextFix1 must first be approved by LostFocus_Renamed; otherwise a
                ' message is shown and nothing is committed.
                If TextFix1.Visible And Not LostFocus_Renamed() Then
                    Call msgbox1(text70, 0, "")
                    Exit Sub
                End If
                LastRow = dbgDoch.Row
                LastCol = dbgDoch.Col
                If LastRow > 1 Then
                    If dbgDoch.Col = 1 Then
                        dbgDoch.Col = 2
                        Do
                            If dbgDoch.Row > 1 Then
                                dbgDoch.Row = dbgDoch.Row - 1
                            Else
                                Exit Do
                            End If
                        Loop Until dbgDoch.Text <> ""
                    End If
                    ' The scan above only moves the current cell, so the edited cell is restored
                    ' before the next check.
                    dbgDoch.Row = LastRow
                    dbgDoch.Col = LastCol
                End If
                If dbgDoch.Col = 2 Then
                    dbgDoch.Col = 1
                    ' When column 2 is edited, the new text must not sort before column 1 of the
                    ' same row. This is a string comparison, so a column 1 of "08:00" rejects
                    ' "07:30" in column 2.
                    If TextFix1.Text < dbgDoch.Text Then
                        Call msgbox1("   Neplatný údaj!   ", 0, "")
                        dbgDoch.Row = LastRow
                        dbgDoch.Col = LastCol
                        Exit Sub
                    End If
                End If
                dbgDoch.Row = LastRow : dbgDoch.Col = LastCol
                If LastCol = 9 Or LastCol = 8 Then   '9-pocet hodin 8-cas
                    ' Settings rows for SelectedIndex are sorted by Time1, so FindLast picks the
                    ' latest row starting on or before the target date. For example, rows starting
                    ' on day 1 and day 20 give the day-1 row for day 10.
                    rs1 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                    On Error GoTo chyba
                    ' Grid row n maps to record n-1 of dochpecrs, and field 8 supplies that row's
                    ' date. If positioning fails, the handler at chyba uses Combo5's date, or d2
                    ' when Combo5 is empty, with apostrophes doubled.
                    dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                    rs1.FindLast("DateValue(Time1) <= DateValue('" & dochpecrs.Fields(8).Value & "')")
                    GoTo chyba1
chyba:              rs1.FindLast("DateValue(Time1) <= DateValue('" & Replace(IIf(Combo5.Text = "", d2, Combo5.Text), "'", "''") & "')")
chyba1:
                    ' From here on, errors are ignored, and the edit is abandoned unless vypis1
                    ' returns True.
                    On Error Resume Next : If Not vypis1() Then rs1.Close() : Exit Sub

                    If LastCol <> 8 Then
                        dbgDoch.Redraw = False
                        dbgDoch.Col = 8
                        ' When column 9 is edited, the hours in Pocet1 must lie between 0 and
                        ' column 8's value, both read through preved_pov. If column 8 gives 8,
                        ' entering 9 is rejected. Redraw stays off while the column is switched
                        ' temporarily.
                        If preved_pov(Pocet1.Text) > preved_pov(dbgDoch.Text) Or preved_pov(Pocet1.Text) < 0 Then
                            dbgDoch.Col = LastCol : dbgDoch.Redraw = True
                            Call msgbox1(text70, 0, "")
                            edt.Visible = False
                            mshflexgrid.Focus()
                            rs1.Close()
                            Exit Sub
                        End If
                    End If
                    rs1.Close()
                    dbgDoch.Col = LastCol
                    dbgDoch.Redraw = True
                End If
                ' Columns 12 and 13 must also pass vypis1.
                If LastCol = 12 Or LastCol = 13 Then
                    If Not vypis1() Then Exit Sub
                End If
                ' The confirmation appears only while the form is visible. When it is hidden,
                ' msgvrat stays 0 and the edit goes ahead without asking.
                If Me.Visible Then msgvrat = msgbox1(TEXT56 & mshflexgrid.Text & " na " & edt.Text & "?", 1, "")
                If Me.Visible And msgvrat = vbCancel Then
                    edt.Visible = False : mshflexgrid.Focus()
                    Exit Sub
                End If
                zmenavtabulke = TEXT56 & mshflexgrid.Text & " na " & edt.Text & "?"
                ' zmenavtabulke is left empty when the old and new text are equal after trimming.
                If Trim(mshflexgrid.Text) = Trim(edt.Text) Then zmenavtabulke = ""
                If Me.Visible Then
                    mshflexgrid.Focus()
                End If

                If TextFix1.Visible = False Then

                    ' The first match wins, in this order: combo1 (or i1 = 1), combo2, Combo3,
                    ' Pocet1, combo4, Textt1. If none is visible, the grid is not written.
                    If combo1.Visible = False And i1 <> 1 Then
                        If combo2.Visible = False Then
                            If Combo3.Visible = False Then
                                If Pocet1.Visible = False Then
                                    If combo4.Visible = False Then
                                        If Textt1.Visible = True Then
                                            dbgDoch.Text = Textt1.Text
                                            LastRow1 = dbgDoch.Row : LastCol1 = dbgDoch.Col
                                            Textt1.Visible = False
                                        End If
                                    Else
                                        dbgDoch.Text = combo4.Text : LastRow1 = dbgDoch.Row : LastCol1 = dbgDoch.Col : combo4.Visible = False
                                        ' combo4 also sets the next column: a single-space choice
                                        ' clears it, and any other choice fills it with 1 when it
                                        ' is empty.
                                        If dbgDoch.Text = " " Then
                                            dbgDoch.Col = dbgDoch.Col + 1 : dbgDoch.Text = ""
                                        Else
                                            dbgDoch.Col = dbgDoch.Col + 1
                                            If dbgDoch.Text = "" Then dbgDoch.Text = 1
                                        End If
                                    End If
                                Else
                                    dbgDoch.Text = Pocet1.Text : LastRow1 = dbgDoch.Row : LastCol1 = dbgDoch.Col : Pocet1.Visible = False
                                End If

                            Else
                                ' Shift choices are checked against the Settings row in force on
                                ' Combo5's date.
                                rs1 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                                rs1.FindLast("DateValue(Time1) <= DateValue('" & DateValue(Combo5.Text) & "')")
                                Select Case Combo3.Text
                                    ' Shift 2 requires settings field 7 to be at least 1, and
                                    ' shift 3 requires at least 2. With no settings row in force
                                    ' that day, neither is accepted.
                                    Case "2" & tabsmena
                                        If rs1.NoMatch OrElse rs1.Fields(7).Value < 1 Then
                                            Call msgbox1("   Neplatný údaj!   ", 0, "")
                                        Else
                                            dbgDoch.Text = Combo3.Text
                                        End If
                                    Case "3" & tabsmena
                                        If rs1.NoMatch OrElse rs1.Fields(7).Value < 2 Then
                                            Call msgbox1("   Neplatný údaj!   ", 0, "")
                                        Else
                                            dbgDoch.Text = Combo3.Text
                                        End If
                                    Case Else
                                        dbgDoch.Text = Combo3.Text
                                End Select

                                ' A rejected shift leaves the cell unchanged, but Combo3 is still
                                ' hidden.
                                rs1.Close()
                                LastRow1 = dbgDoch.Row : LastCol1 = dbgDoch.Col : Combo3.Visible = False
                            End If
                        Else

                            dbgDoch.Text = combo2.Text : LastRow1 = dbgDoch.Row
                            LastCol1 = dbgDoch.Col : combo2.Visible = False
                            ' As with combo4, a blank choice clears the next column; otherwise
                            ' that column defaults to 1 when empty. Here the text is trimmed
                            ' before the test.
                            If Trim(dbgDoch.Text) = "" Then
                                dbgDoch.Col = dbgDoch.Col + 1 : dbgDoch.Text = ""
                            Else
                                dbgDoch.Col = dbgDoch.Col + 1
                                If dbgDoch.Text = "" Then dbgDoch.Text = 1
                            End If
                        End If
                    Else
                        dbgDoch.Text = combo1.Text : LastRow1 = dbgDoch.Row : LastCol1 = dbgDoch.Col : combo1.Visible = False

                    End If

                Else
                    ' The previous column-1 text is saved in oldtime before it is overwritten. The
                    ' cell is then reset from poslrow/poslcol, which mshflexgridedit recorded.
                    If dbgDoch.Col = 1 Then oldtime = dbgDoch.Text
                    dbgDoch.Text = TextFix1.Text : dbgDoch.Col = poslcol : dbgDoch.Row = poslrow
                    LastRow1 = dbgDoch.Row : LastCol1 = dbgDoch.Col : TextFix1.Visible = False
                    ' TextArray is indexed as row * Cols + col, so with 14 columns, row 3 column 4
                    ' is index 46. An empty shift cell receives the last non-empty column-4 value
                    ' in the grid, or "1" & tabsmena if there is none.
                    If dbgDoch.get_TextArray(poslrow * dbgDoch.Cols + 4) = "" Then
                        smena = "1" & tabsmena
                        For riadok = 1 To dbgDoch.Rows - 1
                            If dbgDoch.get_TextArray(riadok * dbgDoch.Cols + 4) <> "" Then smena = dbgDoch.get_TextArray(riadok * dbgDoch.Cols + 4)
                        Next
                        dbgDoch.set_TextArray(poslrow * dbgDoch.Cols + 4, smena)
                    End If
                    ' zmenadatum is set from Combo5 before frmMain.zapiszmenu is called.
                    zmenadatum = DateValue(Combo5.Text)
                    Call frmMain.zapiszmenu()
                End If

                ' zmenilcas is raised only when the row already has column-1 text and the edit is
                ' in columns 1 to 4.
                If dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + 1) <> "" Then
                    If dbgDoch.Col <= 4 Then zmenilcas = True
                End If

                Call dbgDochView()

        End Select
    End Sub

    ''' <summary>
    ''' teraz is set on every call.
    ''' </summary>
    Public Sub mshflexgridedit(ByRef mshflexgrid As AxMSFlexGrid, ByRef edt As Control, ByRef KeyAscii As Short)
        teraz = True
        Select Case KeyAscii
            ' Control keys and space (0 to 32) preload the editor with the cell's current text;
            ' other keys leave the editor text as it is.
            Case 0 To 32
                edt.Text = mshflexgrid.Text
        End Select
        poslrow = mshflexgrid.Row
        poslcol = mshflexgrid.Col
        ' CellLeft and CellTop are twips relative to the grid. The grid's pixel position is
        ' therefore converted to twips, offset, and converted back. Only X, Y and width are
        ' applied, so the editor keeps its own height.
        edt.SetBounds(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(mshflexgrid.Left) + mshflexgrid.CellLeft), VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(mshflexgrid.Top) + mshflexgrid.CellTop), VB6.TwipsToPixelsX(mshflexgrid.CellWidth), 0, System.Windows.Forms.BoundsSpecified.X Or System.Windows.Forms.BoundsSpecified.Y Or System.Windows.Forms.BoundsSpecified.Width)
        edt.Visible = True : edt.Focus()
    End Sub


    Private Sub combo1_DropDown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles combo1.DropDown
        ' The list is placed 25 units below the form top plus the combo's top and height, and
        ' shifted 2 to the right.
        combo1.show_s(CShort(25 + Me.Top + combo1.Top + combo1.Height), Me.Left + combo1.Left + 2, Nothing)
    End Sub

    Private Sub combo4_DropDown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles combo4.DropDown
        ' Same placement as combo1, but without the 2-unit horizontal shift.
        combo4.show_s(CShort(25 + Me.Top + combo4.Top + combo4.Height), Me.Left + combo4.Left, Nothing)
    End Sub


    Private Sub combo2_DropDown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles combo2.DropDown
        combo2.show_s(CShort(25 + Me.Top + combo2.Top + combo2.Height), Me.Left + combo2.Left + 2, Nothing)
    End Sub
End Class
