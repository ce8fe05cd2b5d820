' The form lets the user pick a reporting period inside the span from Sdate to edate and turns it
' into a filter on the Time1 column (sqlprikaz) and a caption (vypisat). The period can be one
' week, one month or one year, or a custom range of dates, weeks, months or years. Callers set
' Sdate and edate before the form loads, and Load fills the week, month and year lists from that
' span. The option handlers refill List1 and enable only the inputs of the chosen mode. Command1
' and Command3 read the controls, while cmdok1 builds the same week or month filter from public
' fields. Callers read the results from the public fields after the form closes.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Frmhiststat
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Start of the span offered in the lists. It is typed Object and converted to Date where Load
	''' and the option handlers assign it to datum1.
	''' </summary>
	Public Sdate As Object
	Public edate As Date
	''' <summary>
	''' Filter condition text built from the selection. In the Option8 branch of Command3 it also
	''' carries an ORDER BY clause, so it must end the query.
	''' </summary>
	Public sqlprikaz As String
	Public vypisat As String
	Public syear As Short
	''' <summary>
	''' Inputs for cmdok1 only; they replace Option1.Checked, Option2.Checked and Txtyear.Text when
	''' no controls are used.
	''' </summary>
	Public option1value As Boolean
	Public option2value As Boolean
	Public txtyearText As String
	''' <summary>
	''' Command1 sets this to 4 when it closes the form, unless it already holds 2; Load refreshes
	''' the form when it holds 2.
	''' </summary>
	Public prepni As Short
	
	''' <summary>
	''' Builds the week or month filter without reading controls. txtyearText must be "number.year",
	''' e.g. "07.2023" gives ksmena 7 and syear 2023. If both flags are set, the month branch runs
	''' second and wins. Nothing is cleared first, so with neither flag and no arguments the
	''' previous values stay.
	''' </summary>
	Public Sub cmdok1(Optional ByRef sqlprikaz1 As Object = Nothing, Optional ByRef vypisat1 As Object = Nothing)
		Dim ksmena As Short
		Dim myWeekNumber As Date
		If option1value Then
			' The text is split at its first dot: in "07.2023" InStr gives 3, Left takes 2 chars
			' and Right takes 7-3=4. Without a dot, Left gets length -1 and raises; this method
			' has no handler, so the error reaches the caller.
			ksmena = CShort(Strings.Left(txtyearText, InStr(1, txtyearText, ".", CompareMethod.Binary) - 1))
			syear = CShort(Strings.Right(txtyearText, Len(txtyearText) - InStr(1, txtyearText, ".", CompareMethod.Binary)))
			myWeekNumber = zisti_pondelok(ksmena, syear)
			' Seven-day inclusive range from the date zisti_pondelok returns to six days later.
			' Datevalue on both sides drops the time of day. The dates are embedded as text in the
			' current culture's date format.
			sqlprikaz = " Datevalue(time1)>=datevalue('" & myWeekNumber & "') and Datevalue(time1)<=datevalue('" & DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, myWeekNumber) & "') "
			vypisat = statpre & " " & ksmena & "." & cotyzd & " " & syear
		End If
		
		If option2value Then
			ksmena = CShort(Strings.Left(txtyearText, InStr(1, txtyearText, ".", CompareMethod.Binary) - 1))
			syear = CShort(Strings.Right(txtyearText, Len(txtyearText) - InStr(1, txtyearText, ".", CompareMethod.Binary)))
			sqlprikaz = "(DatePart('m', Time1) = " & ksmena & " AND Year(Time1) = " & syear & " )"
			vypisat = statpre & " " & ksmena & "." & comes & " " & syear
		End If
		
		' Supplied arguments replace the computed filter and caption, whichever flags were set.
		If Not IsNothing(sqlprikaz1) Then
			sqlprikaz = sqlprikaz1
		End If
		
		If Not IsNothing(vypisat1) Then
			vypisat = vypisat1
		End If
	End Sub
	
	''' <summary>
	''' Builds the filter from the checked controls. A parse failure in any branch jumps to
	''' whatevererror before Close, so the form stays open for correction.
	''' </summary>
	Public Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		On Error GoTo whatevererror
		' Cleared first so that, when no branch matches, the caller gets empty strings rather than
		' the previous selection.
		sqlprikaz = ""
		vypisat = ""
		Dim myWeekNumber As Date
		Dim ksmena As Short
		If Option1.Checked = True Then
			' An empty text box falls back to the item selected in List1.
			If Txtyear.Text = "" Then Txtyear.Text = VB6.GetItemString(List1, List1.SelectedIndex)
			ksmena = CShort(Strings.Left(Txtyear.Text, InStr(1, Txtyear.Text, ".", CompareMethod.Binary) - 1))
			syear = CShort(Strings.Right(Txtyear.Text, Len(Txtyear.Text) - InStr(1, Txtyear.Text, ".", CompareMethod.Binary)))
			myWeekNumber = zisti_pondelok(ksmena, syear)
			sqlprikaz = " Datevalue(time1)>=datevalue('" & myWeekNumber & "') and Datevalue(time1)<=datevalue('" & DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, myWeekNumber) & "') "
			vypisat = statpre & " " & ksmena & "." & cotyzd & " " & syear
		End If
		
		If Option2.Checked = True Then
			If Txtyear.Text = "" Then Txtyear.Text = VB6.GetItemString(List1, List1.SelectedIndex)
			ksmena = CShort(Strings.Left(Txtyear.Text, InStr(1, Txtyear.Text, ".", CompareMethod.Binary) - 1))
			syear = CShort(Strings.Right(Txtyear.Text, Len(Txtyear.Text) - InStr(1, Txtyear.Text, ".", CompareMethod.Binary)))
			sqlprikaz = "(DatePart('m', Time1) = " & ksmena & " AND Year(Time1) = " & syear & " )"
			vypisat = statpre & " " & ksmena & "." & comes & " " & syear
		End If
		
		If Option3.Checked = True Then
			If Txtyear.Text = "" Then Txtyear.Text = VB6.GetItemString(List1, List1.SelectedIndex)
			' In year mode the whole text is the year, e.g. "2023".
			syear = CShort(Txtyear.Text)
			sqlprikaz = "(Year(Time1) = " & syear & ")"
			vypisat = statpre & " rok " & syear
		End If

		If Option4.Checked = True Then
			If Option8.Checked = True Then
				' Inclusive year range, e.g. Combo5 "2020" and Combo6 "2022" keep rows from the
				' years 2020, 2021 and 2022.
				sqlprikaz = " (Year(Time1)>= " & CShort(Combo5.Text) & " AND Year(Time1)<= " & CShort(Combo6.Text) & ")"
				vypisat = " od roku " & Combo5.Text & " do roku " & Combo6.Text
			End If
			
			If Option7.Checked = True Then
				Dim ms1, rk1, ms2, rk2 As Object
				ms1 = CShort(Strings.Left(Combo3.Text, InStr(1, Combo3.Text, ".", CompareMethod.Binary) - 1))
				rk1 = CShort(Strings.Right(Combo3.Text, Len(Combo3.Text) - InStr(1, Combo3.Text, ".", CompareMethod.Binary)))
				ms2 = CShort(Strings.Left(Combo4.Text, InStr(1, Combo4.Text, ".", CompareMethod.Binary) - 1))
				rk2 = CShort(Strings.Right(Combo4.Text, Len(Combo4.Text) - InStr(1, Combo4.Text, ".", CompareMethod.Binary)))
				' Compares (year, month) pairs: (year > rk1 or same year and month >= ms1) and
				' (year < rk2 or same year and month <= ms2). For 11.2022 to 02.2023, December
				' 2022 passes the first part through month 12 >= 11 and the second through 2022 <
				' 2023.
				sqlprikaz = "(((Year(Time1)> " & rk1 & ") or ((Year(Time1)= " & rk1 & ") AND ( DatePart('m', Time1) >= " & ms1 & "))) AND ((Year(Time1)< " & rk2 & ") or ((Year(Time1)= " & rk2 & ") AND ( DatePart('m', Time1) <= " & ms2 & "))))"
				vypisat = " od " & ms1 & "." & comes & " " & rk1 & " do " & ms2 & "." & comes & " " & rk2
			End If

			If Option6.Checked = True Then
				Dim ms1, rk1, ms2, rk2 As Object
				ms1 = CShort(Strings.Left(Combo1.Text, InStr(1, Combo1.Text, ".", CompareMethod.Binary) - 1))
				rk1 = CShort(Strings.Right(Combo1.Text, Len(Combo1.Text) - InStr(1, Combo1.Text, ".", CompareMethod.Binary)))
				ms2 = CShort(Strings.Left(Combo2.Text, InStr(1, Combo2.Text, ".", CompareMethod.Binary) - 1))
				rk2 = CShort(Strings.Right(Combo2.Text, Len(Combo2.Text) - InStr(1, Combo2.Text, ".", CompareMethod.Binary)))
				' Week range from the date zisti_pondelok gives for the first week to six days
				' after its date for the last week, so both end weeks are covered whole.
				myWeekNumber = zisti_pondelok(CShort(ms1), CShort(rk1))
				Dim datum2 As Date = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, zisti_pondelok(CShort(ms2), CShort(rk2)))
				sqlprikaz = " Datevalue(time1)>=datevalue('" & myWeekNumber & "') and Datevalue(time1)<=datevalue('" & datum2 & "') "
				vypisat = " od " & ms1 & "." & cotyzd & " " & rk1 & " do " & ms2 & "." & cotyzd & " " & rk2
			End If
			
			If Option5.Checked = True Then
				Dim ms1, rk1, ms2, rk2, d1, d2, m1, m2 As Object
				' "dd.mm.yyyy" is split twice: "05.03.2024" gives d1 5, and the rest m1 "03.2024"
				' gives ms1 3 and rk1 2024. These parts only check the format through the error
				' handler; the filter below uses the raw box text.
				d1 = CShort(Strings.Left(MaskEdBox1.Text, InStr(1, MaskEdBox1.Text, ".", CompareMethod.Binary) - 1))
				m1 = Strings.Right(MaskEdBox1.Text, Len(MaskEdBox1.Text) - InStr(1, MaskEdBox1.Text, ".", CompareMethod.Binary))
				ms1 = CShort(Strings.Left(m1, InStr(1, m1, ".", CompareMethod.Binary) - 1))
				rk1 = CShort(Strings.Right(m1, Len(m1) - InStr(1, m1, ".", CompareMethod.Binary)))
				
				d2 = CShort(Strings.Left(MaskEdBox2.Text, InStr(1, MaskEdBox2.Text, ".", CompareMethod.Binary) - 1))
				m2 = Strings.Right(MaskEdBox2.Text, Len(MaskEdBox2.Text) - InStr(1, MaskEdBox2.Text, ".", CompareMethod.Binary))
				ms2 = CShort(Strings.Left(m2, InStr(1, m2, ".", CompareMethod.Binary) - 1))
				rk2 = CShort(Strings.Right(m2, Len(m2) - InStr(1, m2, ".", CompareMethod.Binary)))
				sqlprikaz = " Datevalue(time1)>=datevalue('" & MaskEdBox1.Text & "') and Datevalue(time1)<=datevalue('" & MaskEdBox2.Text & "') "
				vypisat = " od " & MaskEdBox1.Text & " do " & MaskEdBox2.Text
			End If
		End If
		
		' Closes only a visible form, so the public handler can also be called on a hidden form
		' just to compute the filter.
		If Me.Visible = True Then
			If prepni <> 2 Then
				prepni = 4
			End If
			Me.Close()
		End If
		Exit Sub
' Reached on any conversion error in the branches. The message is shown and the handler returns
' without closing.
whatevererror: 
		msgbox1("nesprávný formát dátumu", , "")
	End Sub
	
	''' <summary>
	''' Closes without clearing sqlprikaz or vypisat, so the caller still sees whatever they held
	''' before.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' With Option4 checked, all custom-range inputs are enabled and the single-period inputs
	''' Txtyear and List1 are disabled; unchecked, the reverse. nastavich then narrows the range
	''' inputs to one sub-mode.
	''' </summary>
	Private Sub nastav_jednotlive()
		Option5.Enabled = Option4.Checked
		Option6.Enabled = Option4.Checked
		Option7.Enabled = Option4.Checked
		Option8.Enabled = Option4.Checked
		Combo1.Enabled = Option4.Checked
		Combo2.Enabled = Option4.Checked
		Combo3.Enabled = Option4.Checked
		Combo4.Enabled = Option4.Checked
		Combo5.Enabled = Option4.Checked
		Combo6.Enabled = Option4.Checked
		Label1.Enabled = Option4.Checked
		Label2.Enabled = Option4.Checked
		MaskEdBox1.Enabled = Option4.Checked
		MaskEdBox2.Enabled = Option4.Checked
		Txtyear.Enabled = Not Option4.Checked
		List1.Enabled = Not Option4.Checked
	End Sub
	
	''' <summary>
	''' Same selection logic as Command1_Click, with different caption text. It has no List1
	''' fallback for an empty Txtyear and always closes. On an error it jumps to the label just
	''' before End Sub and returns silently, leaving the form open and the fields as far as they
	''' were built.
	''' </summary>
	Public Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		On Error GoTo whatevererror
		sqlprikaz = ""
		vypisat = ""
		Dim myWeekNumber As Date
		Dim ksmena As Short
		If Option1.Checked = True Then
			ksmena = CShort(Strings.Left(Txtyear.Text, InStr(1, Txtyear.Text, ".", CompareMethod.Binary) - 1))
			syear = CShort(Strings.Right(Txtyear.Text, Len(Txtyear.Text) - InStr(1, Txtyear.Text, ".", CompareMethod.Binary)))
			myWeekNumber = zisti_pondelok(ksmena, syear)
			sqlprikaz = " Datevalue(time1)>=datevalue('" & myWeekNumber & "') and Datevalue(time1)<=datevalue('" & DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, myWeekNumber) & "') "
			vypisat = " " & ksmena & "." & cotyzd & "." & syear
		End If
		
		If Option2.Checked = True Then
			ksmena = CShort(Strings.Left(Txtyear.Text, InStr(1, Txtyear.Text, ".", CompareMethod.Binary) - 1))
			syear = CShort(Strings.Right(Txtyear.Text, Len(Txtyear.Text) - InStr(1, Txtyear.Text, ".", CompareMethod.Binary)))
			sqlprikaz = "(DatePart('m', Time1) = " & ksmena & " AND Year(Time1) = " & syear & " )"
			vypisat = " " & ksmena & "." & comes & "." & syear
		End If
		
		If Option3.Checked = True Then
			syear = CShort(Txtyear.Text)
			sqlprikaz = "(Year(Time1) = " & syear & ")"
			vypisat = "Rok " & syear
		End If

		If Option4.Checked = True Then
			If Option8.Checked = True Then
				' In this branch the filter carries its own sort order and vypisat stays empty.
				sqlprikaz = " (Year(Time1)>= " & CShort(Combo5.Text) & " AND Year(Time1)<= " & CShort(Combo6.Text) & ") ORDER BY Time1, Date, Smena, Type"
			End If
			
			If Option7.Checked = True Then
				Dim ms1, rk1, ms2, rk2 As Object
				ms1 = CShort(Strings.Left(Combo3.Text, InStr(1, Combo3.Text, ".", CompareMethod.Binary) - 1))
				rk1 = CShort(Strings.Right(Combo3.Text, Len(Combo3.Text) - InStr(1, Combo3.Text, ".", CompareMethod.Binary)))
				ms2 = CShort(Strings.Left(Combo4.Text, InStr(1, Combo4.Text, ".", CompareMethod.Binary) - 1))
				rk2 = CShort(Strings.Right(Combo4.Text, Len(Combo4.Text) - InStr(1, Combo4.Text, ".", CompareMethod.Binary)))
				sqlprikaz = "(((Year(Time1)> " & rk1 & ") or ((Year(Time1)= " & rk1 & ") AND ( DatePart('m', Time1) >= " & ms1 & "))) AND ((Year(Time1)< " & rk2 & ") or ((Year(Time1)= " & rk2 & ") AND ( DatePart('m', Time1) <= " & ms2 & "))))"
				vypisat = "od" & ms1 & "mesiac." & rk1 & "do" & ms2 & "mesiac." & rk2
			End If
			
			If Option6.Checked = True Then
				Dim ms1, rk1, ms2, rk2 As Object
				ms1 = CShort(Strings.Left(Combo1.Text, InStr(1, Combo1.Text, ".", CompareMethod.Binary) - 1))
				rk1 = CShort(Strings.Right(Combo1.Text, Len(Combo1.Text) - InStr(1, Combo1.Text, ".", CompareMethod.Binary)))
				ms2 = CShort(Strings.Left(Combo2.Text, InStr(1, Combo2.Text, ".", CompareMethod.Binary) - 1))
				rk2 = CShort(Strings.Right(Combo2.Text, Len(Combo2.Text) - InStr(1, Combo2.Text, ".", CompareMethod.Binary)))
				myWeekNumber = zisti_pondelok(CShort(ms1), CShort(rk1))
				Dim datum2 As Date
				datum2 = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 6, zisti_pondelok(CShort(ms2), CShort(rk2)))
				sqlprikaz = " Datevalue(time1)>=datevalue('" & myWeekNumber & "') and Datevalue(time1)<=datevalue('" & datum2 & "') "
				vypisat = "od" & ms1 & "týždeň." & rk1 & "do" & ms2 & "týždeň." & rk2
			End If
			
			If Option5.Checked = True Then
				Dim ms1, rk1, ms2, rk2, d1, d2, m1, m2 As Object
				d1 = CShort(Strings.Left(MaskEdBox1.Text, InStr(1, MaskEdBox1.Text, ".", CompareMethod.Binary) - 1))
				m1 = Strings.Right(MaskEdBox1.Text, Len(MaskEdBox1.Text) - InStr(1, MaskEdBox1.Text, ".", CompareMethod.Binary))
				ms1 = CShort(Strings.Left(m1, InStr(1, m1, ".", CompareMethod.Binary) - 1))
				rk1 = CShort(Strings.Right(m1, Len(m1) - InStr(1, m1, ".", CompareMethod.Binary)))
				
				d2 = CShort(Strings.Left(MaskEdBox2.Text, InStr(1, MaskEdBox2.Text, ".", CompareMethod.Binary) - 1))
				m2 = Strings.Right(MaskEdBox2.Text, Len(MaskEdBox2.Text) - InStr(1, MaskEdBox2.Text, ".", CompareMethod.Binary))
				ms2 = CShort(Strings.Left(m2, InStr(1, m2, ".", CompareMethod.Binary) - 1))
				rk2 = CShort(Strings.Right(m2, Len(m2) - InStr(1, m2, ".", CompareMethod.Binary)))
				' Nested comparison on (year, month, day) instead of Datevalue. From 05.03.2024, a
				' row dated 01.04.2024 passes the first part because its month 4 > 3 in the same
				' year.
				sqlprikaz = "(((Year(Time1)> " & rk1 & ") or ((Year(Time1)= " & rk1 & ") AND ((DatePart('m', Time1) >" & ms1 & ") or ((DatePart('m', Time1) =" & ms1 & ") AND (DatePart('d', Time1) >=" & d1 & "))))) AND ((Year(Time1)< " & rk2 & ") or ((Year(Time1)= " & rk2 & ") AND ((DatePart('m', Time1) <" & ms2 & ") or ((DatePart('m', Time1) =" & ms2 & ") AND (DatePart('d', Time1) <=" & d2 & "))))))"
				vypisat = "od" & ms1 & "týždeň." & rk1 & "do" & ms2 & "týždeň." & rk2
			End If
			
		End If
		Me.Close()
		' Command1 is made visible again after the form has been closed.
		Command1.Visible = True
whatevererror: 
	End Sub
	
	''' <summary>
	''' Sdate and edate must already be set. If Sdate is later than edate the lists stay empty, and
	''' setting SelectedIndex to 0 below raises.
	''' </summary>
	Public Sub Frmhiststat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim datum1 As Date
		Dim cm_s As Short
		Dim cm_r As Short
		Dim cm_s2 As Short
		List1.Items.Clear()
		Combo1.Items.Clear()
		Combo2.Items.Clear()
		Combo3.Items.Clear()
		Combo4.Items.Clear()
		Combo5.Items.Clear()
		Combo6.Items.Clear()
		' Checking Option2 runs its CheckedChanged handler when the state changes, which refills
		' List1 with months.
		Option2.Checked = True
		nastav_jednotlive()
		' In VB6 format strings, "mm" placed between the day and the year is the month, so the
		' boxes show e.g. "05.03.2024".
		Dim ssdate As String = VB6.Format(Sdate, "dd.mm.yyyy")
		MaskEdBox1.Text = ssdate
		MaskEdBox2.Text = VB6.Format(edate, "dd.mm.yyyy")
		'Load the weeknumbers
		datum1 = Sdate
		' Steps a week at a time from Sdate and adds "ww.year" items, e.g. week 3 of 2024 gives
		' "03.2024". cm_r, passed to ISOWeekNum, supplies the year part.
		Do While datum1 <= edate
			cm_s = ISOWeekNum(datum1, cm_r)
			Combo1.Items.Add(VB6.Format(cm_s, "00") & "." & cm_r)
			Combo2.Items.Add(VB6.Format(cm_s, "00") & "." & cm_r)
			datum1 = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datum1)
		Loop 
		'pridaj konecny tyzden lebo sme nevedeli na MaskEdBox2.Text kedy zacinat
		cm_s = ISOWeekNum(datum1, cm_r)
		' After the loop datum1 lies past edate. If its week number equals edate's, that last
		' partly covered week is added too. Example: Sdate Wed 03.01.2024 (week 1), edate Mon
		' 08.01.2024 (week 2): the loop adds 01, datum1 becomes 10.01 (week 2), so "02.2024" is
		' added. Only week numbers are compared, not years.
		cm_s2 = ISOWeekNum(edate, 0)
		If cm_s = cm_s2 Then
			Combo1.Items.Add(VB6.Format(cm_s, "00") & "." & cm_r)
			Combo2.Items.Add(VB6.Format(cm_s, "00") & "." & cm_r)
		End If
		'Load the calender months
		datum1 = Sdate
		' year*12+month makes the loop stop after edate's month whatever the day of Sdate. Combo3
		' and Combo4 come out oldest first, while Insert(0) puts the newest month at the top of
		' List1.
		Do While DatePart(Microsoft.VisualBasic.DateInterval.Year, datum1) * 12 + DatePart(Microsoft.VisualBasic.DateInterval.Month, datum1) <= DatePart(Microsoft.VisualBasic.DateInterval.Year, edate) * 12 + DatePart(Microsoft.VisualBasic.DateInterval.Month, edate)
			Combo3.Items.Add(VB6.Format(datum1, "mm.yyyy"))
			Combo4.Items.Add(VB6.Format(datum1, "mm.yyyy"))
			List1.Items.Insert(0, VB6.Format(datum1, "mm.yyyy"))
			datum1 = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datum1)
		Loop 
		' Defaults span the whole range: earliest week and month as start, latest as end.
		Combo1.SelectedIndex = 0
		Combo3.SelectedIndex = 0
		Combo2.SelectedIndex = Combo2.Items.Count - 1
		Combo4.SelectedIndex = Combo4.Items.Count - 1
		'Load roky
		datum1 = Sdate
		' One entry per calendar year from Sdate's year to edate's year.
		Do While DatePart(Microsoft.VisualBasic.DateInterval.Year, datum1) <= DatePart(Microsoft.VisualBasic.DateInterval.Year, edate)
			Combo5.Items.Add(VB6.Format(datum1, "yyyy"))
			Combo6.Items.Add(VB6.Format(datum1, "yyyy"))
			datum1 = DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, datum1)
		Loop 
		Combo5.SelectedIndex = 0
		Combo6.SelectedIndex = Combo6.Items.Count - 1
		
		Option2.Checked = True
		' Selects the newest month, and the handler copies it into Txtyear, so the month mode has
		' a value ready.
		List1.SelectedIndex = 0
		List1_SelectedIndexChanged(List1, New System.EventArgs())
		Option5.Checked = True
		If prepni = 2 Then
			Me.Refresh()
		End If
		
		Me.Text = histstatcpt
		Me.Frame1.Text = histstatfra
		Dim pomstr As String
		' The radio caption uses the trimmed word with its first letter in upper case, e.g. " week
		' " becomes "Week". The global is then restored untrimmed because the captions above join
		' it between other text.
		pomstr = cotyzd
		cotyzd = Trim(cotyzd)
		Option1.Text = UCase(Strings.Left(cotyzd, 1)) & Mid(cotyzd, 2, Len(cotyzd))
		cotyzd = pomstr
		pomstr = comes
		comes = Trim(comes)
		Option2.Text = UCase(Strings.Left(comes, 1)) & Mid(comes, 2, Len(comes))
		comes = pomstr
		Option3.Text = histstatoption(3)
		Option4.Text = histstatoption(4)
		Option5.Text = histstatoption(5)
		Option6.Text = histstatoption(6)
		Option7.Text = histstatoption(7)
		Option8.Text = histstatoption(8)
		
		Command1.Text = novyzamok
		Command2.Text = novyzamzrus
		Command3.Text = novyzamok
	End Sub
	
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Txtyear.Text = VB6.GetItemString(List1, List1.SelectedIndex)
	End Sub
	
	''' <summary>
	''' Handles both checking and unchecking, so the list is rebuilt only when this radio becomes
	''' checked. The weeks are listed oldest first, with the same extra last week as in Load.
	''' </summary>
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		If eventSender.Checked Then
			Dim datum1 As Date
			Dim cm_s As Short
			Dim cm_r As Short
			Dim cm_s2 As Short
			Dim cm_r2 As Short
			nastav_jednotlive()
			datum1 = Sdate
			List1.Items.Clear()
			Do While datum1 <= edate
				cm_s = ISOWeekNum(datum1, cm_r)
				List1.Items.Add(VB6.Format(cm_s, "00") & "." & cm_r)
				datum1 = DateAdd(Microsoft.VisualBasic.DateInterval.WeekOfYear, 1, datum1)
			Loop 
			'pridaj konecny tyzden lebo sme nevedeli na MaskEdBox2.Text kedy zacinat
			cm_s = ISOWeekNum(datum1, cm_r)
			cm_s2 = ISOWeekNum(edate, cm_r2)
			If cm_s = cm_s2 Then
				List1.Items.Add(VB6.Format(cm_s, "00") & "." & cm_r)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Months newest first. The loop compares whole dates, so the day of Sdate matters: Sdate 15.01
	''' and edate 10.03 add 01 and 02, stop at 15.03, then add 03 because its month equals edate's.
	''' </summary>
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If eventSender.Checked Then
			Dim datum1 As Object
			nastav_jednotlive()
			List1.Items.Clear()
			datum1 = Sdate
			Do While datum1 <= edate
				List1.Items.Insert(0, VB6.Format(datum1, "mm.yyyy"))
				datum1 = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, datum1)
			Loop 
			If DatePart(Microsoft.VisualBasic.DateInterval.Month, datum1) = DatePart(Microsoft.VisualBasic.DateInterval.Month, edate) Then
				List1.Items.Insert(0, VB6.Format(datum1, "mm.yyyy"))
			End If
		End If
	End Sub
	
	''' <summary>
	''' Years newest first, one per year up to edate's year.
	''' </summary>
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
		If eventSender.Checked Then
			nastav_jednotlive()
			List1.Items.Clear()
			Dim datum1 As Object
			datum1 = Sdate
			Do While DatePart(Microsoft.VisualBasic.DateInterval.Year, datum1) <= DatePart(Microsoft.VisualBasic.DateInterval.Year, edate)
				List1.Items.Insert(0, VB6.Format(datum1, "yyyy"))
				datum1 = DateAdd(Microsoft.VisualBasic.DateInterval.Year, 1, datum1)
			Loop 
		End If
	End Sub
	
	''' <summary>
	''' Applies the custom-range layout first, then enables only the inputs of the checked sub-mode.
	''' </summary>
	Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
		If eventSender.Checked Then
			nastav_jednotlive()
			nastavich()
		End If
	End Sub
	
	''' <summary>
	''' Each sub-mode owns a pair of inputs: Option5 the date boxes, Option6 the week combos,
	''' Option7 the month combos, Option8 the year combos.
	''' </summary>
	Private Sub nastavich()
		MaskEdBox1.Enabled = Option5.Checked
		MaskEdBox2.Enabled = Option5.Checked
		Combo1.Enabled = Option6.Checked
		Combo2.Enabled = Option6.Checked
		Combo3.Enabled = Option7.Checked
		Combo4.Enabled = Option7.Checked
		Combo5.Enabled = Option8.Checked
		Combo6.Enabled = Option8.Checked
	End Sub
	
	Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
		If eventSender.Checked Then
			nastavich()
		End If
	End Sub
	
	Private Sub Option6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option6.CheckedChanged
		If eventSender.Checked Then
			nastavich()
		End If
	End Sub
	
	Private Sub Option7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option7.CheckedChanged
		If eventSender.Checked Then
			nastavich()
		End If
	End Sub
	
	Private Sub Option8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option8.CheckedChanged
		If eventSender.Checked Then
			nastavich()
		End If
	End Sub
	
	''' <summary>
	''' Runs only while teraz is True, and Enter sets it. It is cleared during the rewrite so that
	''' assigning Text does not re-enter this handler.
	''' </summary>
	Private Sub MaskEdBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.TextChanged
		If teraz = True Then
			teraz = False
			Dim pomstr As String
			Dim index, selstart As Object
			' Padding with spaces gives Mid enough characters. Up to two dots are removed and then
			' put back at fixed places, e.g. "0503.2024" becomes "05032024" and then "05.03.2024".
			' The caret position is saved so it does not jump after the rewrite.
			pomstr = MaskEdBox1.Text & "                 "
			selstart = MaskEdBox1.SelectionStart
			index = InStr(pomstr, ".", CompareMethod.Binary)
			If index <> 0 Then
				pomstr = Strings.Left(pomstr, index - 1) & Mid(pomstr, index + 1, 255)
			End If
			index = InStr(pomstr, ".", CompareMethod.Binary)
			If index <> 0 Then
				pomstr = Strings.Left(pomstr, index - 1) & Mid(pomstr, index + 1, 255)
			End If

			pomstr = Strings.Left(pomstr, 2) & "." & Mid(pomstr, 3, 2) & "." & Mid(pomstr, 5, 4)

			MaskEdBox1.Text = pomstr
			MaskEdBox1.SelectionStart = selstart
			teraz = True
		End If
	End Sub
	
	''' <summary>
	''' Only digits (codes 48-57), backspace (8) and space (32) get through; any other key becomes 0
	''' and is marked handled.
	''' </summary>
	Private Sub MaskEdBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox1.KeyPress
		Dim keyascii As Short = Asc(eventArgs.KeyChar)
		If (keyascii < 48 Or keyascii > 57) And keyascii <> 8 And keyascii <> 32 Then keyascii = 0
		eventArgs.KeyChar = Chr(keyascii)
		If keyascii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub MaskEdBox1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Enter
		teraz = True
	End Sub
	
	''' <summary>
	''' Reads the parts at fixed positions 1-2, 4-5 and 7-10 and converts the rebuilt text to Date.
	''' Any failure shows the message and puts the focus back, so the user cannot leave with a
	''' malformed date.
	''' </summary>
	Private Sub MaskEdBox1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox1.Leave
		On Error GoTo whatevererror
		Dim day, mesiac, rok As Object
		day = CShort(Strings.Left(MaskEdBox1.Text, 2))
		mesiac = CShort(Mid(MaskEdBox1.Text, 4, 2))
		rok = CShort(Mid(MaskEdBox1.Text, 7, 4))
		Dim datum As String = VB6.Format(day & "." & mesiac & "." & rok, "dd.mm.yyyy")
		Dim datum1 As Date
		datum1 = datum
		Exit Sub
whatevererror: 
		msgbox1("Nesprávny formát dátumu", , "")
		MaskEdBox1.Focus()
	End Sub
	
	''' <summary>
	''' Same dot reformatting as MaskEdBox1_TextChanged, applied to the end-date box and guarded by
	''' the same teraz flag.
	''' </summary>
	Private Sub MaskEdBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.TextChanged
		If teraz = True Then
			teraz = False
			Dim pomstr As String
			Dim index, selstart As Object
			pomstr = MaskEdBox2.Text & "                 "
			selstart = MaskEdBox2.SelectionStart
			index = InStr(pomstr, ".", CompareMethod.Binary)
			If index <> 0 Then
				pomstr = Strings.Left(pomstr, index - 1) & Mid(pomstr, index + 1, 255)
			End If
			index = InStr(pomstr, ".", CompareMethod.Binary)
			If index <> 0 Then
				pomstr = Strings.Left(pomstr, index - 1) & Mid(pomstr, index + 1, 255)
			End If

			pomstr = Strings.Left(pomstr, 2) & "." & Mid(pomstr, 3, 2) & "." & Mid(pomstr, 5, 4)

			MaskEdBox2.Text = pomstr
			MaskEdBox2.SelectionStart = selstart
			teraz = True
		End If
	End Sub
	
	''' <summary>
	''' Same key filter as MaskEdBox1: digits, backspace and space only.
	''' </summary>
	Private Sub MaskEdBox2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MaskEdBox2.KeyPress
		Dim keyascii As Short = Asc(eventArgs.KeyChar)
		If (keyascii < 48 Or keyascii > 57) And keyascii <> 8 And keyascii <> 32 Then keyascii = 0
		eventArgs.KeyChar = Chr(keyascii)
		If keyascii = 0 Then eventArgs.Handled = True
	End Sub
	
	Private Sub MaskEdBox2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Enter
		teraz = True
	End Sub
	
	''' <summary>
	''' Same fixed-position check as MaskEdBox1_Leave, for the end date.
	''' </summary>
	Private Sub MaskEdBox2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MaskEdBox2.Leave
		On Error GoTo whatevererror
		Dim day, mesiac, rok As Object
		day = CShort(Strings.Left(MaskEdBox2.Text, 2))
		mesiac = CShort(Mid(MaskEdBox2.Text, 4, 2))
		rok = CShort(Mid(MaskEdBox2.Text, 7, 4))
		Dim datum As String = VB6.Format(day & "." & mesiac & "." & rok, "dd.mm.yyyy")
		Dim datum1 As Date
		datum1 = datum
		Exit Sub
whatevererror: 
		msgbox1("Nesprávny formát dátumu", , "")
		MaskEdBox2.Focus()
	End Sub
End Class
