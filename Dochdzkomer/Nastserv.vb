Option Strict Off
Option Explicit On
''' <summary>
''' Server settings of the terminal link (server mode, mnuCom(100)): server name, Port1..3,
''' PortB, Interval1/2. frmMain keeps them in doch.ini and hands them to mscserial when server
''' mode is chosen.
''' </summary>
Friend Class Nastserv
	Inherits System.Windows.Forms.Form
	
	Private Sub Nastserv_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible = False Then Exit Sub
		prepis_jazyk(Me.Text, Nastserv_caption)
		prepis_jazyk(Command1.Text, Nastserv_command1)
		prepis_jazyk(Command2.Text, Nastserv_command2)
		prepis_jazyk(Label2.Text, Nastserv_label2)
		prepis_jazyk(Label3.Text, Nastserv_label3)
		prepis_jazyk(Label4.Text, Nastserv_label4)
		prepis_jazyk(Label5.Text, Nastserv_label5)
		prepis_jazyk(Label6.Text, Nastserv_label6)
		prepis_jazyk(Label7.Text, Nastserv_label7)
		prepis_jazyk(Label8.Text, Nastserv_label8)
		Text2.Text = server
		Text3.Text = CStr(port1)
		Text4.Text = CStr(port2)
		Text5.Text = CStr(port3)
		Text6.Text = CStr(PortB)
		Text7.Text = CStr(interval1)
		Text8.Text = CStr(Interval2)
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' A value that is not a number leaves every setting as it was.
		On Error GoTo L0
		Dim p1, p2, p3, pb, i1, i2 As Integer
		p1 = CInt(Text3.Text)
		p2 = CInt(Text4.Text)
		p3 = CInt(Text5.Text)
		pb = CInt(Text6.Text)
		i1 = CInt(Text7.Text)
		i2 = CInt(Text8.Text)
		server = Trim(Text2.Text)
		port1 = p1
		port2 = p2
		port3 = p3
		PortB = pb
		interval1 = i1
		Interval2 = i2
		Me.Close()
		Exit Sub
L0:
		msgbox1("Nesprávne číslo portu alebo intervalu.", MsgBoxStyle.OkOnly, "")
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub
End Class
