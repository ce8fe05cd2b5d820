' Copies export settings between the exportpam table and this form's controls, in both directions.
' loadtable reads the table from its first row and savetable writes it in the same order, so a
' row's position alone decides which controls it feeds; both assume the same fixed layout of 53
' rows. Field 0 holds a text value, field 1 the main check flag, and fields 2 and 3 two option
' flags. Ten rows pack a multi-part code into field 0. After the last row is written, savetable
' also copies the per-group controls into the five typodchodov arrays.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System
Imports Microsoft.VisualBasic.Compatibility

#End Region

Partial Public Class Nastavenie_kodov
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Elements 0 to 9 of Combo1, Combo2, Text2, Text3 and Text4 each show one part of the packed
  ''' code rows, which are paired with Check1 of the same index.
  ''' </summary>
  Public WithEvents Combo1 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
  Public WithEvents Combo2 As Microsoft.VisualBasic.Compatibility.VB6.ComboBoxArray
  Public WithEvents Text2 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
  Public WithEvents Text3 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
  Public WithEvents Text4 As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

  ''' <summary>
  ''' Fills the controls from exportpam by walking the recordset one row at a time with MoveNext, so
  ''' each block below has to consume exactly as many rows as savetable writes for it.
  ''' </summary>
  Private Sub loadtable()
    treba = False
    ' Check3 starts checked, so it keeps that state if reading stops before the row that holds it.
    Check3.CheckState = 1
    Dim ii As Short
    Dim rsLoad As DAO.Recordset
    rsLoad = datadb.OpenRecordset("Select * from exportpam")
    ' MoveFirst runs before the error handler is set, so a failure here is not routed to L0.
    rsLoad.MoveFirst()
    ' From here on, any error jumps to L0, which closes the recordset and leaves the controls
    ' filled so far as they are.
    On Error GoTo L0
    For ii = 0 To 20
      If ii <= 14 Then
        If Not IsDBNull(rsLoad.Fields(2).Value) Then
          ' Rows 0 to 14 fill the option boxes in reverse order: row 0 goes to Option1(15) and row
          ' 14 to Option1(1). Option 0 is filled later, from row 31.
          Option1(15 - ii).CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
        Else
          Option1(15 - ii).CheckState = 0
        End If
        If Not IsDBNull(rsLoad.Fields(3).Value) Then
          Option2(15 - ii).CheckState = IIf(rsLoad.Fields(3).Value, 1, 0)
        Else
          Option2(15 - ii).CheckState = 0
        End If
      End If
      Check2(ii).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
      ' A single space in field 0 means an empty text, because savetable never stores an empty
      ' string.
      Text1(ii).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
      rsLoad.MoveNext()
    Next
    ' The next ten rows hold packed codes: character 1 is the Combo1 index or "_", characters 2 to
    ' 9 are Text2, character 10 is the Combo2 index or "_", characters 11 to 13 are Text3, and the
    ' rest is Text4.
    For ii = 0 To 9
      Check1(ii).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
      If rsLoad.Fields(0).Value <> " " Then
        ' "_" stands for no selection (-1). Otherwise the single digit becomes the index, so only
        ' indexes 0 to 9 round-trip. For example, "2AB      _X  Q " gives Combo1 2, Text2 "AB",
        ' Combo2 -1, Text3 "X", Text4 "Q".
        Combo1(ii).SelectedIndex = IIf(VB.Left(rsLoad.Fields(0).Value, 1) = "_", -1, VB.Left(rsLoad.Fields(0).Value, 1))
        Dim kodText As String = Mid(rsLoad.Fields(0).Value, 2)
        Text2(ii).Text = Trim(VB.Left(kodText, 8))
        kodText = Mid(kodText, 9)
        Combo2(ii).SelectedIndex = IIf(VB.Left(kodText, 1) = "_", -1, VB.Left(kodText, 1))
        kodText = Mid(kodText, 2)
        Text3(ii).Text = Trim(VB.Left(kodText, 3))
        kodText = Mid(kodText, 4)
        Text4(ii).Text = Trim(kodText)
      End If
      rsLoad.MoveNext()
    Next

    ' Row 31 supplies element 21 of Text1 and Check2, plus the option pair at index 0.
    Check2(21).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
    Text1(21).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
    If Not IsDBNull(rsLoad.Fields(2).Value) Then
      Option1(0).CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
    Else
      Option1(0).CheckState = 0
    End If
    If Not IsDBNull(rsLoad.Fields(3).Value) Then
      Option2(0).CheckState = IIf(rsLoad.Fields(3).Value, 1, 0)
    Else
      Option2(0).CheckState = 0
    End If
    rsLoad.MoveNext()

    ' Row 32 holds two flags for Check3 and Check4 in fields 1 and 2, and field 0 is not used.
    Check3.CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
    Check4.CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
    rsLoad.MoveNext()

    Check2(22).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
    Text1(22).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
    rsLoad.MoveNext()

    ' Rows 34 to 36 map elements 23 to 25 onto options 16 to 18.
    For ii = 23 To 25
      If Not IsDBNull(rsLoad.Fields(2).Value) Then
        Option1(ii - 7).CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
      Else
        Option1(ii - 7).CheckState = 0
      End If
      If Not IsDBNull(rsLoad.Fields(3).Value) Then
        Option2(ii - 7).CheckState = IIf(rsLoad.Fields(3).Value, 1, 0)
      Else
        Option2(ii - 7).CheckState = 0
      End If

      Check2(ii).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
      Text1(ii).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
      rsLoad.MoveNext()
    Next

    ' Rows 37 to 42 carry only text and the check flag.
    For ii = 26 To 31
      Check2(ii).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
      Text1(ii).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
      rsLoad.MoveNext()
    Next
    ' Rows 43 to 50 map elements 32 to 39 onto options 19 to 26.
    For ii = 32 To 39
      Check2(ii).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
      Text1(ii).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
      If Not IsDBNull(rsLoad.Fields(2).Value) Then
        Option1(ii - 13).CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
      Else
        Option1(ii - 13).CheckState = 0
      End If
      If Not IsDBNull(rsLoad.Fields(3).Value) Then
        Option2(ii - 13).CheckState = IIf(rsLoad.Fields(3).Value, 1, 0)
      Else
        Option2(ii - 13).CheckState = 0
      End If
      rsLoad.MoveNext()
    Next

    ' The last two rows fill only Option1 (27 and 28), and their field 3 is not read.
    Check2(40).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
    Text1(40).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
    If Not IsDBNull(rsLoad.Fields(2).Value) Then
      Option1(27).CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
    Else
      Option1(27).CheckState = 0
    End If
    rsLoad.MoveNext()
    Check2(41).CheckState = IIf(rsLoad.Fields(1).Value, 1, 0)
    Text1(41).Text = IIf(rsLoad.Fields(0).Value = " ", "", rsLoad.Fields(0).Value)
    If Not IsDBNull(rsLoad.Fields(2).Value) Then
      Option1(28).CheckState = IIf(rsLoad.Fields(2).Value, 1, 0)
    Else
      Option1(28).CheckState = 0
    End If
L0:
    rsLoad.Close()
  End Sub

  ''' <summary>
  ''' Writes the controls back to exportpam in the same row order loadtable reads. It then refreshes
  ''' the in-memory group arrays from the per-group controls.
  ''' </summary>
  Private Sub savetable()
    Dim ii As Short
    Dim rssave As DAO.Recordset
    rssave = datadb.OpenRecordset("Select * from exportpam", , 3)
    rssave.MoveFirst()
    For ii = 0 To 20
      rssave.Edit()
      ' The second "=" is a comparison, so the field receives True only for a fully checked box,
      ' and any other state is stored as False.
      rssave.Fields(1).Value = Check2(ii).CheckState = 1
      ' An empty text is stored as a single space, which loadtable turns back into "".
      rssave.Fields(0).Value = IIf(Text1(ii).Text = "", " ", Text1(ii).Text)
      If ii < 15 Then
        rssave.Fields(2).Value = Option1(15 - ii).CheckState = 1
        rssave.Fields(3).Value = Option2(15 - ii).CheckState = 1
      End If
      rssave.Update()
      posledna_zmena()
      rssave.MoveNext()
    Next
    For ii = 0 To 9
      rssave.Edit()
      rssave.Fields(1).Value = Check1(ii).CheckState = 1
      ' The trailing spaces make the fixed-width Left calls below always return full-width pieces,
      ' so the character positions loadtable relies on stay aligned.
      Text2(ii).Text = Text2(ii).Text & "                 "
      Text3(ii).Text = Text3(ii).Text & "   "
      Text4(ii).Text = Text4(ii).Text & "    "
      ' The packed value is 15 characters long. For example, Combo1 2, Text2 "AB", no Combo2
      ' selection, Text3 "X" and Text4 "Q" give "2AB      _X  Q ". Only two characters of Text4
      ' are kept.
      rssave.Fields(0).Value = IIf(Combo1(ii).SelectedIndex = -1, "_", Combo1(ii).SelectedIndex) & _
         VB.Left(Text2(ii).Text, 8) & _
         IIf(Combo2(ii).SelectedIndex = -1, "_", Combo2(ii).SelectedIndex) & _
         VB.Left(Text3(ii).Text, 3) & _
         VB.Left(Text4(ii).Text, 2)
      rssave.Update()
      posledna_zmena()
      rssave.MoveNext()
    Next

    rssave.Edit()
    rssave.Fields(1).Value = Check2(21).CheckState = 1
    rssave.Fields(0).Value = IIf(Text1(21).Text = "", " ", Text1(21).Text)
    rssave.Fields(2).Value = Option1(0).CheckState = 1
    rssave.Fields(3).Value = Option2(0).CheckState = 1
    rssave.Update()
    posledna_zmena()
    rssave.MoveNext()

    ' This row stores only the Check3 and Check4 flags and leaves field 0 as it is.
    rssave.Edit()
    rssave.Fields(1).Value = Check3.CheckState = 1
    rssave.Fields(2).Value = Check4.CheckState = 1
    rssave.Update()
    posledna_zmena()
    rssave.MoveNext()

    rssave.Edit()
    rssave.Fields(1).Value = Check2(22).CheckState = 1
    rssave.Fields(0).Value = IIf(Text1(22).Text = "", " ", Text1(22).Text)
    rssave.Fields(2).Value = Option1(0).CheckState = 1
    rssave.Fields(3).Value = Option2(0).CheckState = 1
    rssave.Update()
    posledna_zmena()
    rssave.MoveNext()

    For ii = 23 To 25
      rssave.Edit()
      rssave.Fields(1).Value = Check2(ii).CheckState = 1
      rssave.Fields(0).Value = IIf(Text1(ii).Text = "", " ", Text1(ii).Text)
      rssave.Fields(2).Value = Option1(ii - 7).CheckState = 1
      rssave.Fields(3).Value = Option2(ii - 7).CheckState = 1
      rssave.Update()
      posledna_zmena()
      rssave.MoveNext()
    Next

    For ii = 26 To 31
      rssave.Edit()
      rssave.Fields(1).Value = Check2(ii).CheckState = 1
      rssave.Fields(0).Value = IIf(Text1(ii).Text = "", " ", Text1(ii).Text)
      rssave.Update()
      posledna_zmena()
      rssave.MoveNext()
    Next
    For ii = 32 To 39
      rssave.Edit()
      rssave.Fields(1).Value = Check2(ii).CheckState = 1
      rssave.Fields(0).Value = IIf(Text1(ii).Text = "", " ", Text1(ii).Text)
      rssave.Fields(2).Value = Option1(ii - 13).CheckState = 1
      rssave.Fields(3).Value = Option2(ii - 13).CheckState = 1
      rssave.Update()
      posledna_zmena()
      rssave.MoveNext()
    Next

    rssave.Edit()
    rssave.Fields(1).Value = Check2(40).CheckState = 1
    rssave.Fields(0).Value = IIf(Text1(40).Text = "", " ", Text1(40).Text)
    rssave.Fields(2).Value = Option1(27).CheckState = 1
    rssave.Fields(3).Value = Option2(27).CheckState = 1
    rssave.Update()
    FileDirty = True
    rssave.MoveNext()

    rssave.Edit()
    rssave.Fields(1).Value = Check2(41).CheckState = 1
    rssave.Fields(0).Value = IIf(Text1(41).Text = "", " ", Text1(41).Text)
    rssave.Fields(2).Value = Option1(28).CheckState = 1
    rssave.Fields(3).Value = Option2(28).CheckState = 1
    rssave.Update()
    ' nacitaj_pamkody runs after the last row is updated, before the recordset is closed.
    nacitaj_pamkody()
    FileDirty = True
    ' Each of the five loops copies one group (first index 0 to 4 of the _ost controls) into its
    ' array. It runs from 0 to the count kept in element 0's pocet and writes to elements 1 to
    ' pocet+1.
    For ii = 0 To typodchodovNPV(0).pocet
      typodchodovNPV(ii + 1).export_check1 = check1_ost(0, ii).Checked
      typodchodovNPV(ii + 1).export_Text1 = Text1_ost(0, ii).Text
      typodchodovNPV(ii + 1).export_option2 = option2_ost(0, ii).Checked
      typodchodovNPV(ii + 1).export_option1 = option1_ost(0, ii).Checked
    Next
    For ii = 0 To typodchodovPV(0).pocet
      typodchodovPV(ii + 1).export_check1 = check1_ost(1, ii).Checked
      typodchodovPV(ii + 1).export_Text1 = Text1_ost(1, ii).Text
      typodchodovPV(ii + 1).export_option2 = option2_ost(1, ii).Checked
      typodchodovPV(ii + 1).export_option1 = option1_ost(1, ii).Checked
    Next
    For ii = 0 To typodchodovSC(0).pocet
      typodchodovSC(ii + 1).export_check1 = check1_ost(2, ii).Checked
      typodchodovSC(ii + 1).export_Text1 = Text1_ost(2, ii).Text
      typodchodovSC(ii + 1).export_option2 = option2_ost(2, ii).Checked
      typodchodovSC(ii + 1).export_option1 = option1_ost(2, ii).Checked
    Next
    For ii = 0 To typodchodovPracovne(0).pocet
      typodchodovPracovne(ii + 1).export_check1 = check1_ost(3, ii).Checked
      typodchodovPracovne(ii + 1).export_Text1 = Text1_ost(3, ii).Text
      typodchodovPracovne(ii + 1).export_option2 = option2_ost(3, ii).Checked
      typodchodovPracovne(ii + 1).export_option1 = option1_ost(3, ii).Checked
    Next

    For ii = 0 To typodchodovPrestavka(0).pocet
      typodchodovPrestavka(ii + 1).export_check1 = check1_ost(4, ii).Checked
      typodchodovPrestavka(ii + 1).export_Text1 = Text1_ost(4, ii).Text
      typodchodovPrestavka(ii + 1).export_option2 = option2_ost(4, ii).Checked
      typodchodovPrestavka(ii + 1).export_option1 = option1_ost(4, ii).Checked
    Next
    rssave.Close()
  End Sub

  Private Sub Combo7_Change()
  End Sub
  Private Sub Combo9_Change()
  End Sub

End Class
