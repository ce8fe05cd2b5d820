Option Strict Off
Option Explicit On
''' <summary>
''' Notice that the licence ends soon; zisti_druhe_cislo sets the text and shows it.
''' </summary>
Friend Class frmlicencia
	Inherits System.Windows.Forms.Form
	
	Public Property label_text() As String
		Get
			label_text = Label1.Text
		End Get
		Set(ByVal Value As String)
			Label1.Text = Value
		End Set
	End Property
End Class
