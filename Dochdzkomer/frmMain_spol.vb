Option Strict Off
Option Explicit On

''' <summary>
''' What frmMain shares with the other forms: settings read from doch.ini and the refill of the
''' grid editors.
''' </summary>
Module frmMain_spol
	Public prvyden As Short
	Public nastav_pindex As Short
	Public frmautom_pocet As Short
	Public frmautom_jednotlive() As String
	Public frmautom_ktory_subor As String

	''' <summary>
	''' Refills the grid editors of frmMain and frmNewPec after the texts or the reason tables
	''' (dovod) change. combo1 gets the departure reasons that GetOdchodTypeInt knows, the two others
	''' the shifts and day types of the "Iné" column, in frmVloz's order. Headers of the sub-lists
	''' get their marker from refresh_combo_pod.
	''' </summary>
	Public Sub uprav_combo1_combo2_combo4(ByRef combo1 As UserControl1, ByRef combo2 As UserControl1, ByRef combo4 As UserControl1)
		Dim c As UserControl1
		Dim i As Short
		combo1.clear()
		For Each i In New Short() {0, 1, 2, 3, 4, 28, 29, 30, 31, 32, 33, 34, 36, 5}
			combo1.Additem(tabodchod(i))
		Next
		combo1.refresh_combo_pod(True)
		For Each c In New UserControl1() {combo2, combo4}
			c.clear()
			For i = 1 To 3
				c.Additem(CStr(i) & tabsmena)
			Next i
			For Each i In New Short() {6, 7, 8, 19, 27, 9, 10, 14, 11, 12, 37, 13, 17, 20, 21, 22, 23, 24, 25, 26, 35, 18, 5}
				' Work types have no header of their own in refresh_combo_pod.
				c.Additem(tabodchod(i), IIf(i = 37 And typodchodovPracovne(0).pocet >= 0, 5, Nothing))
			Next
			c.refresh_combo_pod(False)
		Next
	End Sub
End Module
