Option Strict Off
Option Explicit On
''' <summary>
''' Chart options for Frmstatistika: the type of Chartfx1 (values; list nastgraflist1: line, bar,
''' scatter, mark, area, each 3d then 2d) and of Chartfx2 (percentages; nastgraflist2: pie 3d,
''' 2d). The caller sets the four values, shows the dialog and reads them back; only OK changes
''' them.
''' </summary>
Friend Class Frmnastgraf
	Inherits System.Windows.Forms.Form
	Public Chartfx1Chart3d As Boolean
	Public Chartfx1chartType As Short
	Public Chartfx2Chart3d As Boolean
	Public Chartfx2chartType As Short
	' ChartType of each pair of list entries. The chart kinds are numbered by the bit order of
	' the CS_CH* style flags (line 1, bar 2, spline 3, mark 4, pie 5, area 6, pareto 7, scatter 8).
	Private ReadOnly typy1() As Short = {1, 2, 8, 4, 6}
	Private Const TYP_KOLAC As Short = 5
	
	Private Sub Frmnastgraf_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		prepis_jazyk(Me.Text, nastgrafcaption)
		prepis_jazyk(Label1.Text, nastgraflabel1)
		prepis_jazyk(Label2.Text, nastgraflabel2)
		For i = 0 To 9
			List1.Items.Add(nastgraflist1(i))
		Next i
		List2.Items.Add(nastgraflist2(0))
		List2.Items.Add(nastgraflist2(1))
		For i = 0 To 4
			If typy1(i) = Chartfx1chartType Then List1.SelectedIndex = i * 2 + IIf(Chartfx1Chart3d, 0, 1)
		Next i
		List2.SelectedIndex = IIf(Chartfx2Chart3d, 0, 1)
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		If List1.SelectedIndex >= 0 Then
			Chartfx1chartType = typy1(List1.SelectedIndex \ 2)
			Chartfx1Chart3d = (List1.SelectedIndex Mod 2 = 0)
		End If
		Chartfx2chartType = TYP_KOLAC
		Chartfx2Chart3d = (List2.SelectedIndex = 0)
		Me.Close()
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
End Class
