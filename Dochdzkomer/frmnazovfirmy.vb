Option Strict Off
Option Explicit On
''' <summary>
''' Company name and IČO, kept in the database properties firmanazov, firmaIco and Firmaco
''' (True = firma, False = inštitúcia) that OpenFile reads into Firmanazov, FirmaIco and Firmaco
''' for the printouts.
''' </summary>
Friend Class frmnazovfirmy
	Inherits System.Windows.Forms.Form
	
	Private Sub frmnazovfirmy_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible = False Then Exit Sub
		prepis_jazyk(Me.Text, frmnazovfirmy_caption)
		prepis_jazyk(Label1.Text, frmnazovfirmy_label1)
		prepis_jazyk(Label2.Text, frmnazovfirmy_label2)
		prepis_jazyk(Option1.Text, frmnazovfirmy_option1)
		prepis_jazyk(Option2.Text, frmnazovfirmy_option2)
		Text1.Text = Trim(Firmanazov)
		Text2.Text = Trim(FirmaIco)
		Option1.Checked = Firmaco
		Option2.Checked = Not Firmaco
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Firmanazov = Text1.Text
		FirmaIco = Text2.Text
		Firmaco = Option1.Checked
		datadb.Properties("firmanazov").Value = Firmanazov
		datadb.Properties("firmaIco").Value = FirmaIco
		datadb.Properties("Firmaco").Value = Firmaco
		Call posledna_zmena()
		FileDirty = True
		Me.Close()
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZrus.Click
		Me.Close()
	End Sub
End Class
