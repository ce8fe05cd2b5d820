Option Strict Off
Option Explicit On
Imports System.Text.RegularExpressions
Friend Class frmHelp
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Loads the help page WebString (a path under the program folder, e.g.
	''' "\Help\Okna\O_programe.htm") as plain text. A missing page raises the error that the
	''' callers answer with text69.
	''' </summary>
	Public Sub zobraz_help()
		Text1.Text = text_stranky(My.Application.Info.DirectoryPath & WebString)
		Text1.Select(0, 0)
	End Sub
	
	''' <summary>
	''' The text of an htm page without its markup: windows-1250 unless the page says utf-8,
	''' line breaks at paragraphs, rows and breaks, entities decoded.
	''' </summary>
	Friend Shared Function text_stranky(ByVal subor As String) As String
		Dim bajty() As Byte
		Dim s As String
		bajty = System.IO.File.ReadAllBytes(subor)
		s = System.Text.Encoding.GetEncoding(1250).GetString(bajty)
		If InStr(1, s, "utf-8", CompareMethod.Text) > 0 Then s = System.Text.Encoding.UTF8.GetString(bajty)
		s = Regex.Replace(s, "<(head|script|style)[^>]*>.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
		s = Regex.Replace(s, "\s+", " ")
		s = Regex.Replace(s, "<(br|/p|/div|/tr|/li|/h[1-6]|/title)[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
		s = Regex.Replace(s, "<[^>]*>", "")
		text_stranky = Trim(System.Net.WebUtility.HtmlDecode(s))
	End Function
	
	Private Sub cmdZatvor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZatvor.Click
		Me.Close()
	End Sub
	
	Private Sub frmHelp_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
		If Me.Visible = False Then Exit Sub
		prepis_jazyk(Me.Text, helpcpt)
	End Sub
End Class
