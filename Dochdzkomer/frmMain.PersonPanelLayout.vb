' Lays out the person panel and handles several form events. Frame1Resize places Frame1, Label1
' and lblTime at fixed twip positions depending on whether mnuViewCon(1) is checked, then sizes
' the nested person views from Frame1's height. nowodd appends a department row to the Oddelenia
' table and refreshes the groups. The scroll handlers hide in-grid editors or update the column
' caption. prekresli_menu paints the menu bar and its drop-downs with cached GDI brushes.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	Private Sub Frame1Resize()

		If mnuViewCon(1).Checked Then
			Frame1.Top = VB6.TwipsToPixelsY(3460)
			' The bottom margin grows by 200 twips when mnuViewCon(2) is also checked; for
			' example, a 9000-twip form gives Frame1 9000-4250=4750.
			Frame1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - IIf(mnuViewCon(2).Checked, 4250, 4050))
			Label1.Top = VB6.TwipsToPixelsY(2280)
			lblTime.Top = VB6.TwipsToPixelsY(2520)
			' Only one of the two cmdHore buttons is visible at a time, chosen by the layout mode.
			cmdHore(1).Visible = False
			cmdHore(0).Visible = True
		Else
			Frame1.Top = VB6.TwipsToPixelsY(1580)
			Frame1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - IIf(mnuViewCon(2).Checked, 2370, 2140))
			Label1.Top = VB6.TwipsToPixelsY(800)
			lblTime.Top = VB6.TwipsToPixelsY(1040)
			cmdHore(0).Visible = False
			cmdHore(1).Visible = True
		End If

		' Heights cascade: fraPersons is 650 twips shorter than Frame1, and each list is 1070
		' shorter than fraPersons, so 4750 gives 4100 and then 3030.
		fraPersons.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Height) - 650)
		ScrollBoxX1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraPersons.Height) - 1070)
		TreeView1.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraPersons.Height) - 1070)
		ScrollBoxX2.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(fraPersons.Height) - 1070)
		dbgPersons.Height = TreeView1.Height

	End Sub

	Private Sub nowodd()


        Dim nazovodd As String
        Dim ta As DAO.Recordset
        Dim indko As Short

        ' When this test holds, no row is added; which message is shown depends on iba_na_citanie.
        If (frmhesloktory > 0 Or iba_na_citanie = False) AndAlso (frmheslozmeny(CShort(frmhesloktory)) = False And frmhesloktory <> 0 Or iba_na_citanie = False) Then
            If iba_na_citanie = False Then
                Call msgbox1("Súbor je otvorený iba na čítanie")
            Else
                Call msgbox1(text76)
            End If
            Exit Sub
        End If

        ' The new index is the first field of the last row in OIndex order plus one, so a last
        ' OIndex of 7 gives 8, and an empty table gives 1.
        ta = datadb.OpenRecordset("SELECT * FROM Oddelenia ORDER BY OIndex", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If ta.BOF Then
            indko = 1
        Else
            ta.MoveLast()
            indko = ta.Fields(0).Value + 1
        End If

        nazovodd = InputBox("Zadajte názov oddelenia.", "Oddelenie")

        ' An empty answer, including Cancel on InputBox, closes the recordset and leaves without
        ' adding a row.
        If nazovodd <> "" Then

            ta.AddNew()


            ' Fields are set by ordinal position, so this depends on the column order of
            ' Oddelenia.
            ta.Fields(0).Value = indko
            ta.Fields(1).Value = nazovodd
            ta.Fields(2).Value = -143
            ta.Fields(3).Value = convert1(nazovodd)
            ta.Fields(4).Value = -1
            ta.Update()

            posledna_zmena()

            FileDirty = True
        Else
            ta.Close()
            Exit Sub
        End If

        ta.Close()

        ' The group list is rebuilt only after the recordset is closed, and then NewPerson runs.
        Call ShowGroups()


        Call NewPerson()

    End Sub




	Private Sub dbgDoch_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgDoch.Scroll

		' Every floating cell editor is hidden whenever the grid scrolls.
		combo1.Visible = False
		UserControl11.Visible = False
		Combo3.Visible = False
		combo4.Visible = False
		TextFix1.Visible = False
		Textt1.Visible = False
		Pocet1.Visible = False

	End Sub

    Private Sub dbgPersons_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgPersons.Scroll
        Dim ii As Integer
        Dim col As Byte

        ' col ends as the highest visible column index, and a value above 8 leaves the caption
        ' unchanged.
        For ii = 0 To dbgPersons.Cols - 1
            If dbgPersons.ColIsVisible(ii) = True Then
                col = ii
            End If
        Next ii

        If col = 0 Then
            lblPersoncell.Text = novyzamlab(0)
        End If
        If col = 3 Then
            lblPersoncell.Text = novyzamnastup
        End If

        If col = 2 Then
            lblPersoncell.Text = novyzamlab(2)
        End If

        If col = 1 Then
            lblPersoncell.Text = "Osobné číslo"
        End If

        If col = 4 Then
            lblPersoncell.Text = mnuViewCell.Item(1).Text
        End If
        If col = 5 Then
            lblPersoncell.Text = mnuViewCell.Item(2).Text
        End If
        If col = 6 Then
            lblPersoncell.Text = mnuViewCell.Item(3).Text
        End If
        If col = 7 Then
            lblPersoncell.Text = mnuViewCell.Item(4).Text
        End If

        If col = 8 Then
            lblPersoncell.Text = mnuViewCell.Item(5).Text
        End If


    End Sub




    ''' <summary>
    ''' Brush handles are created once, on the first call, and then reused.
    ''' </summary>
    Private hbrMenuBar As Integer
    Private hbrMenuDrop As Integer

    Sub prekresli_menu()
        Dim tMenuInfo As MENUINFO

        With tMenuInfo
            ' SetMenuInfo reads cbSize to know the structure size.
            .cbSize = Len(tMenuInfo)
            .fMask = MIM_BACKGROUND
            If hbrMenuBar = 0 Then hbrMenuBar = CreateSolidBrush(RGB(121, 133, 234))
            .hbrBack = hbrMenuBar


            SetMenuInfo(GetMenu(Me.Handle.ToInt32), tMenuInfo)
        End With

        ' The same structure is reused, and only the background brush changes for the drop-downs.
        With tMenuInfo
            .fMask = MIM_BACKGROUND
            If hbrMenuDrop = 0 Then hbrMenuDrop = CreateSolidBrush(System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.White))
            .hbrBack = hbrMenuDrop
        End With

            ' Drop-down menus 0 to 6 each get the white brush.
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 0), tMenuInfo)
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 1), tMenuInfo)
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 2), tMenuInfo)
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 3), tMenuInfo)
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 4), tMenuInfo)
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 5), tMenuInfo)
            SetMenuInfo(GetSubMenu(GetMenu(Me.Handle.ToInt32), 6), tMenuInfo)

        ' Repaints the menu bar so the new background shows immediately.
        DrawMenuBar(Me.Handle.ToInt32)

    End Sub
End Class
