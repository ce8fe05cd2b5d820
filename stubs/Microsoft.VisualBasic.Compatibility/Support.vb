' Stand-in for Microsoft.VisualBasic.Compatibility.VB6.Support (VB6 compatibility library) – only the members Dochádzkomer calls.
Option Strict Off
Imports System
Imports System.Drawing
Imports System.Globalization
Imports System.Text
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Enum FormShowConstants
        Modeless = 0
        Modal = 1
    End Enum

    Public Module Support

        Private dpiX As Single, dpiY As Single

        Private Sub ReadDpi()
            If dpiX <> 0 Then Return
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    dpiX = g.DpiX : dpiY = g.DpiY
                End Using
            Catch
                dpiX = 96 : dpiY = 96
            End Try
        End Sub

        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            ReadDpi()
            Return x * dpiX / 1440.0
        End Function

        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            ReadDpi()
            Return y * dpiY / 1440.0
        End Function

        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            ReadDpi()
            Return x * 1440.0 / dpiX
        End Function

        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            ReadDpi()
            Return y * 1440.0 / dpiY
        End Function

        ' VB6 List(i) of a ListBox or ComboBox; an index outside the list (e.g. ListIndex -1) gives "".
        Public Function GetItemString(ByVal ctl As Object, ByVal index As Integer) As String
            Dim items As System.Collections.IList = ItemsOf(ctl)
            If index < 0 OrElse index >= items.Count Then Return ""
            Return ctl.GetItemText(items(index))
        End Function

        ' VB6 List(i) = s of a ListBox or ComboBox; i equal to the count adds the item at the end.
        Public Sub SetItemString(ByVal ctl As Object, ByVal index As Integer, ByVal value As String)
            Dim items As System.Collections.IList = ItemsOf(ctl)
            If index = items.Count Then items.Add(value) Else items(index) = value
        End Sub

        ' Items of a ListBox (CheckedListBox redeclares Items, which late binding cannot choose) or ComboBox.
        Private Function ItemsOf(ByVal ctl As Object) As System.Collections.IList
            If TypeOf ctl Is ListBox Then Return DirectCast(ctl, ListBox).Items
            Return DirectCast(ctl, ComboBox).Items
        End Function

        Public Sub ShowForm(ByVal frm As Form, Optional ByVal modal As Integer = 0, Optional ByVal owner As Form = Nothing)
            If modal = FormShowConstants.Modal Then
                frm.ShowDialog(owner)
            ElseIf owner Is Nothing Then
                frm.Show()
            Else
                frm.Show(owner)
            End If
        End Sub

        Public Function CopyArray(ByVal src As Array) As Array
            If src Is Nothing Then Return Nothing
            Return CType(src.Clone(), Array)
        End Function

        ' What's-this help mode: the help cursor until the next click on the form.
        Public Sub WhatsThisMode(ByVal frm As Form)
            frm.Cursor = Cursors.Help
            Dim h As MouseEventHandler = Nothing
            h = Sub(s, e)
                    frm.Cursor = Cursors.Default
                    RemoveHandler frm.MouseDown, h
                End Sub
            AddHandler frm.MouseDown, h
        End Sub

        ' VB6 Format: number formats (0 # . , literals), date formats (d m y h n s; m after h = minutes),
        ' no format = the value as text. Null gives "".
        Public Function Format(ByVal expression As Object, Optional ByVal style As String = "", Optional ByVal dayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday, Optional ByVal weekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
            ' The dayOfWeek and weekOfYear arguments are ignored here, and named styles such as
            ' "Short Date" or "Percent" are not handled, nor are the AM/PM, w, ww and q tokens. A
            ' name falls to the date branch, and the M of AM/PM prints the month. VB6 Format
            ' honours all of these.
            expression = Unwrap(expression)
            If expression Is Nothing OrElse TypeOf expression Is DBNull Then Return ""
            If style Is Nothing Then style = ""
            Dim dateStyle As Boolean = style <> "" AndAlso IsDateStyle(style)
            If TypeOf expression Is String Then
                Dim s As String = CStr(expression)
                If IsNumeric(s) AndAlso Not (dateStyle AndAlso IsDate(s)) Then
                    expression = CDbl(s)
                ElseIf IsDate(s) AndAlso (dateStyle OrElse style = "") Then
                    expression = CDate(s)
                Else
                    Return s
                End If
            End If
            If style = "" Then
                If TypeOf expression Is Date Then Return CStr(expression)
                If TypeOf expression Is Boolean Then Return CStr(expression)
                Return CStr(CDbl(expression))
            End If
            If dateStyle Then
                Dim d As Date
                If TypeOf expression Is Date Then d = CDate(expression) Else d = Date.FromOADate(CDbl(expression))
                Return FormatDate(d, style)
            End If
            Dim v As Double
            If TypeOf expression Is Date Then v = CDate(expression).ToOADate() Else v = CDbl(expression)
            Return v.ToString(style, CultureInfo.CurrentCulture)
        End Function

        ' A DAO Field (or any object with a Value) stands for its value.
        Private Function Unwrap(ByVal o As Object) As Object
            If o Is Nothing OrElse TypeOf o Is String OrElse TypeOf o Is DBNull OrElse TypeOf o Is Date OrElse o.GetType().IsPrimitive OrElse TypeOf o Is Decimal Then Return o
            Return Unwrap(CallByName(o, "Value", CallType.Get))
        End Function

        ' A style is a date style if it has date/time letters outside quotes and no digit placeholder.
        Private Function IsDateStyle(ByVal style As String) As Boolean
            Dim hasDate As Boolean = False
            Dim i As Integer = 0
            While i < style.Length
                Dim c As Char = style(i)
                If c = "\"c Then
                    i += 1
                ElseIf c = """"c Then
                    i = style.IndexOf(""""c, i + 1)
                    If i < 0 Then Exit While
                ElseIf c = "0"c OrElse c = "#"c Then
                    Return False
                ElseIf "dmyhnsDMYHNS".IndexOf(c) >= 0 Then
                    hasDate = True
                End If
                i += 1
            End While
            Return hasDate
        End Function

        Private Function FormatDate(ByVal d As Date, ByVal style As String) As String
            Dim dtf As DateTimeFormatInfo = CultureInfo.CurrentCulture.DateTimeFormat
            Dim sb As New StringBuilder()
            Dim lastWasHour As Boolean = False
            Dim i As Integer = 0
            While i < style.Length
                Dim c As Char = Char.ToLowerInvariant(style(i))
                If c = "\"c Then
                    If i + 1 < style.Length Then sb.Append(style(i + 1))
                    i += 2
                    Continue While
                End If
                If style(i) = """"c Then
                    Dim j As Integer = style.IndexOf(""""c, i + 1)
                    If j < 0 Then j = style.Length
                    sb.Append(style, i + 1, j - i - 1)
                    i = j + 1
                    Continue While
                End If
                If "dmyhns".IndexOf(c) < 0 Then
                    sb.Append(style(i))
                    i += 1
                    Continue While
                End If
                Dim n As Integer = 1
                While i + n < style.Length AndAlso Char.ToLowerInvariant(style(i + n)) = c
                    n += 1
                End While
                Select Case c
                    Case "d"c
                        Select Case n
                            Case 1 : sb.Append(d.Day)
                            Case 2 : sb.Append(d.Day.ToString("00"))
                            Case 3 : sb.Append(dtf.GetAbbreviatedDayName(d.DayOfWeek))
                            Case 4 : sb.Append(dtf.GetDayName(d.DayOfWeek))
                            Case 5 : sb.Append(d.ToString("d"))
                            Case Else : sb.Append(d.ToString("D"))
                        End Select
                    Case "m"c
                        If lastWasHour AndAlso n <= 2 Then
                            sb.Append(If(n = 1, d.Minute.ToString(), d.Minute.ToString("00")))
                        Else
                            Select Case n
                                Case 1 : sb.Append(d.Month)
                                Case 2 : sb.Append(d.Month.ToString("00"))
                                Case 3 : sb.Append(dtf.GetAbbreviatedMonthName(d.Month))
                                Case Else : sb.Append(dtf.GetMonthName(d.Month))
                            End Select
                        End If
                    Case "y"c
                        Select Case n
                            Case 1 : sb.Append(d.DayOfYear)
                            Case 2 : sb.Append((d.Year Mod 100).ToString("00"))
                            Case Else : sb.Append(d.Year.ToString("0000"))
                        End Select
                    Case "h"c
                        sb.Append(If(n = 1, d.Hour.ToString(), d.Hour.ToString("00")))
                    Case "n"c
                        sb.Append(If(n = 1, d.Minute.ToString(), d.Minute.ToString("00")))
                    Case "s"c
                        sb.Append(If(n = 1, d.Second.ToString(), d.Second.ToString("00")))
                End Select
                lastWasHour = (c = "h"c)
                i += n
            End While
            Return sb.ToString()
        End Function

    End Module

End Namespace
