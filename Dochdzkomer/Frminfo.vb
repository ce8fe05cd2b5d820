' Shows, for each department with OIndex below 500, how many persons belong to it, as a grid of
' name, percentage share and count plus two charts. The Load handler sets captions from
' moddennypraccas strings and opens rs on departments and rs1 on persons. It then calls LoadGroups
' and closes both recordsets, so LoadGroups relies on both being open. LoadGroups fills the grid
' first and then feeds both charts from the grid's own cells.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Public Class Frminfo
	Inherits System.Windows.Forms.Form

	Dim rs As DAO.Recordset
	''' <summary>
	''' Person rows; its Filter is changed for each department, and a filtered recordset is opened
	''' from it.
	''' </summary>
	Dim rs1 As DAO.Recordset

	Private Sub LoadGroups()

		Dim i As Short
		Dim X As Object
		Dim zamestnanci As Short
		Dim rs2 As DAO.Recordset
		Dim maxhodnota As Single
		Dim coefsmer As Integer
		Dim k As Object

		rs2 = Nothing
		maxhodnota = -1
		i = 0
		MSFlexGrid1.Clear()

		MSFlexGrid1.set_ColWidth(1, CInt(VB6.PixelsToTwipsX(MSFlexGrid1.Width) / 2 + 50))
		MSFlexGrid1.set_ColWidth(2, CInt(VB6.PixelsToTwipsX(MSFlexGrid1.Width) / 2 - 1550))
		MSFlexGrid1.set_ColWidth(3, 800)
		MSFlexGrid1.set_ColWidth(0, 300)

		If rs.BOF Then
			Label1.Text = moddennypraccas.frminfotext1 & "  " & "0"
			Chartfx1.Visible = False
			Chartfx2.Visible = False
			Exit Sub 'ked neboli ziadne nacitaj grafy nebudu 
		Else
			Chartfx1.Visible = True
			Chartfx2.Visible = True
		End If

		' AbsolutePosition is zero-based, so with five departments the last record is at 4 and the
		' grid gets 5 rows.
		rs.MoveLast()

		MSFlexGrid1.Rows = rs.AbsolutePosition + 1

		rs.MoveFirst()

		Do While Not rs.EOF
			MSFlexGrid1.set_ColAlignment(1, 2)
			MSFlexGrid1.set_ColAlignment(2, 2)
			MSFlexGrid1.set_ColAlignment(3, 2)
			' The grid is addressed as a flat array of four cells per row, so i * 4 + 1 is column
			' 1 of row i.
			MSFlexGrid1.set_TextArray(i * 4 + 1, rs.Fields(1).Value)
			rs1.Filter = "oindex = " & rs.Fields(0).Value

			If Not rs2 Is Nothing Then rs2.Close()
			rs2 = Nothing

			rs2 = rs1.OpenRecordset()
			' Moving to the last record makes RecordCount give the full count for the department.
			If Not rs2.EOF Then rs2.MoveLast()

			X = rs2.RecordCount
			MSFlexGrid1.set_TextArray(i * 4 + 3, X)
			If maxhodnota <= X Then maxhodnota = X
			zamestnanci += X
			i = i + 1
			rs.MoveNext()
		Loop
		If Not rs2 Is Nothing Then rs2.Close()
		rs2 = Nothing
		' Removes trailing rows whose name cell is still empty.
		Do While MSFlexGrid1.get_TextArray((MSFlexGrid1.Rows - 1) * 4 + 1) = ""
			MSFlexGrid1.Rows = MSFlexGrid1.Rows - 1
		Loop

		Label1.Text = moddennypraccas.frminfotext1 & ":  " & zamestnanci

		coefsmer = 1
		For i = 0 To MSFlexGrid1.Rows - 1
			If zamestnanci = 0 Then
				MSFlexGrid1.set_TextArray(i * 4 + 2, "0")
			Else
				' The share is count * 100 / total, for example 3 of 12 persons gives "25.0"; a
				' zero total writes "0" instead.
				MSFlexGrid1.set_TextArray(i * 4 + 2, VB6.Format(MSFlexGrid1.get_TextArray(i * 4 + 3) * 100 / zamestnanci, "0.0"))
			End If
			coefsmer = (coefsmer * 157) Mod 100000
		Next i

		Dim hodnota As Single
		hodnota = 0

		For i = 0 To MSFlexGrid1.Rows - 2
			hodnota = hodnota + MSFlexGrid1.get_TextArray(i * 4 + 2)
		Next i

		Chartfx2.OpenDataEx(3, MSFlexGrid1.Rows, 1)
		coefsmer = 1
		' The colour sequence restarts at 1 and is multiplied by 157 mod 100000 each step (1, 157,
		' 24649, ...). The grid's column 0 cell and the chart colours therefore match row by row.
		For i = 0 To MSFlexGrid1.Rows - 1

			Chartfx2.set_Color(i, coefsmer)
			MSFlexGrid1.Col = 0
			MSFlexGrid1.Row = i
			MSFlexGrid1.CellBackColor = System.Drawing.ColorTranslator.FromOle(coefsmer)

			coefsmer = (coefsmer * 157) Mod 100000
		Next i
		Chartfx2.CloseData(3)

		Chartfx2.OpenDataEx(1, 1, MSFlexGrid1.Rows)

		Chartfx2.ThisSerie = 0
		For k = 0 To MSFlexGrid1.Rows - 1

			Chartfx2.set_Value(k, MSFlexGrid1.get_TextArray(k * 4 + 2))

		Next k
		Chartfx2.CloseData(1)


		Chartfx1.OpenDataEx(3, MSFlexGrid1.Rows, 1)
		coefsmer = 1
		For i = 0 To MSFlexGrid1.Rows - 1
			Chartfx1.set_Color(i, coefsmer)
			coefsmer = (coefsmer * 157) Mod 100000
		Next i
		Chartfx1.CloseData(3)


		' Chartfx1 gets one series per department holding its count, while Chartfx2 above gets the
		' percentages as points of a single series.
		Chartfx1.OpenDataEx(1, MSFlexGrid1.Rows, 1)

		For k = 0 To MSFlexGrid1.Rows - 1
			Chartfx1.ThisSerie = k
			Chartfx1.set_Value(0, MSFlexGrid1.get_TextArray(k * 4 + 3))
		Next k
		Chartfx1.CloseData(1)
		Chartfx1.Decimals = 0
		Chartfx2.Decimals = 1

		Chartfx1.set_Adm(0, (0))
		' One above the largest count.
		Chartfx1.set_Adm(1, maxhodnota + 1)

		' With more than one row the gap is width / (rows * 1.5) twips, capped at 50. For example,
		' 3000 twips and 60 rows gives 33.3.
		If MSFlexGrid1.Rows - 1 Then
			Chartfx1.FixedGap = IIf(VB6.PixelsToTwipsX(Chartfx1.Width) / (MSFlexGrid1.Rows * 1.5) > 50, 50, VB6.PixelsToTwipsX(Chartfx1.Width) / (MSFlexGrid1.Rows * 1.5))
		Else
			Chartfx1.FixedGap = 50
		End If
		Chartfx1.Refresh()

	End Sub
	Private Sub Cmdvybergrafu_Click()
		
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
	
	Private Sub Frminfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Text = moddennypraccas.frminfocaption
		Label2.Text = moddennypraccas.frminfolabel2
		Label4.Text = moddennypraccas.frminfolabel4
		Command1.Text = moddennypraccas.novyzamok

		rs = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
		rs1 = datadb.OpenRecordset("SELECT oindex,pindex FROM persons WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)

		With MSFlexGrid1
			.set_ColAlignment(0, 1)
			.set_ColAlignment(1, 1)
			.set_ColAlignment(2, 1)
		End With

		LoadGroups()

		' Both recordsets are closed here, so LoadGroups cannot run again without reopening them.
		rs1.Close()
		rs.Close()
	End Sub
End Class
