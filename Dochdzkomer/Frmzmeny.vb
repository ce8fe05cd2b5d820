Option Strict Off
Option Explicit On
Partial Friend Class Frmzmeny
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Lists the correction log (table zmeny: uzivatel, datumopravy, ukoho, den, popis) for the
	''' chosen days, or for the whole period. The saved log lives in the companion file
	''' FileName &amp; doch_zaznam_sys (zalohuj_vsetko writes it there at each save); entries not
	''' saved yet are still in the Zmenavtabulke_1 arrays and are listed after them.
	''' </summary>
	Private Sub ShowZmeny()
		Dim dbzal As DAO.Database
		Dim qd As DAO.QueryDef
		Dim rs As DAO.Recordset
		Dim od, do1 As Date
		Dim z As Short

		lstZmeny.Items.Clear()
		If chkCele.Checked Then
			Me.Text = frmzmenycaption & frmzmenycele
		Else
			' A date that cannot be read shows frmtext3 and lists nothing.
			On Error GoTo chyba
			od = DateValue(txtOd.Text)
			do1 = DateValue(txtDo.Text)
			Me.Text = frmzmenycaption & frmzmenyobdobie & od & " - " & do1
		End If

		' A missing companion file or table only means nothing was saved yet.
		On Error GoTo neulozene
		dbzal = DAODBEngine_definst.OpenDatabase(FileName & doch_zaznam_sys)
		If chkCele.Checked Then
			rs = dbzal.OpenRecordset("SELECT * FROM zmeny ORDER BY datumopravy")
		Else
			qd = dbzal.CreateQueryDef("", "PARAMETERS pOd DateTime, pDo DateTime; SELECT * FROM zmeny WHERE den >= pOd AND den < pDo ORDER BY datumopravy")
			qd.Parameters("pOd").Value = od
			qd.Parameters("pDo").Value = DateAdd(DateInterval.Day, 1, do1)
			rs = qd.OpenRecordset()
		End If
		Do While Not rs.EOF
			pridaj_riadok(rs.Fields(0).Value, rs.Fields(1).Value, rs.Fields(2).Value, rs.Fields(3).Value, rs.Fields(4).Value)
			rs.MoveNext()
		Loop
		rs.Close()
		dbzal.Close()
neulozene:
		On Error GoTo 0
		For z = 0 To zmenavtabulke_1 - 1
			If chkCele.Checked OrElse (Zmenavtabulke_1_3(z) >= od And Zmenavtabulke_1_3(z) < DateAdd(DateInterval.Day, 1, do1)) Then
				pridaj_riadok(Zmenavtabulke_1_0(z), Zmenavtabulke_1_1(z), Zmenavtabulke_1_2(z), Zmenavtabulke_1_3(z), Zmenavtabulke_1_4(z))
			End If
		Next z
		Exit Sub
chyba:
		msgbox1(frmtext3)
	End Sub

	Private Sub pridaj_riadok(ByVal uzivatel As Object, ByVal datumopravy As Object, ByVal ukoho As Object, ByVal den As Object, ByVal popis As Object)
		Dim polozka As System.Windows.Forms.ListViewItem
		polozka = lstZmeny.Items.Add(IIf(IsDBNull(uzivatel), "", uzivatel))
		polozka.SubItems.Add(IIf(IsDBNull(datumopravy), "", CStr(datumopravy)))
		polozka.SubItems.Add(IIf(IsDBNull(ukoho), "", ukoho))
		polozka.SubItems.Add(IIf(IsDBNull(den), "", VB6.Format(den, "dd.mm.yyyy")))
		polozka.SubItems.Add(IIf(IsDBNull(popis), "", popis))
	End Sub

	Private Sub Frmzmeny_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		chkCele.Text = frmzmenycele
		' The current month up to today.
		txtOd.Text = CStr(DateSerial(Year(Today), Month(Today), 1))
		txtDo.Text = CStr(Today)
		ShowZmeny()
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		ShowZmeny()
	End Sub

	Private Sub chkCele_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkCele.CheckedChanged
		txtOd.Enabled = Not chkCele.Checked
		txtDo.Enabled = Not chkCele.Checked
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub
End Class
