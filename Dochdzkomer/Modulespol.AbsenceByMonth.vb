' Builds one yearly summary row per person from the peciatky table. Depending on TypSmeny, it
' assembles a grouped SQL query that totals a chosen expression for the year and for each of the
' twelve months, along with a per-month count. It runs the query through datadb and writes the
' figures into the main flex grid at row riadok. Count thresholds are read from the current nastrs
' record, which can be repositioned month by month from the dates in mojrs. When a nonzero total
' is written, riadok advances and the function returns 1; Value receives the yearly total.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module Modulespol

	''' <summary>
	''' podmienka_plus is pasted verbatim into the WHERE clause, so it must be empty or a condition
	''' ending in "and ". rs is only touched in the TypSmeny 12 branch. Returns 1 after writing a
	''' grid row, otherwise 0.
	''' </summary>
	Function SumarizeCerppom(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef TypSmeny As Short, ByRef sum1 As Decimal, ByRef riadok As Short, ByRef Value As Decimal, Optional ByRef vypis As Boolean = False, Optional ByRef mojrs As DAO.Recordset = Nothing, Optional ByRef podmienka_plus As String = "") As Decimal
		Dim table1 As AxMSFlexGridLib.AxMSFlexGrid = Nothing
		' table1 is filled by GetMainGrid and is the target of every TextArray write below.
		Call GetMainGrid(table1)
		Dim j As Short
		Dim r As Decimal
		Dim lastStzdravia As Decimal
		Dim obm As Boolean
		Dim rd As DAO.Recordset
		Dim Str1 As String
		Dim Str2 As String
		Dim SumStr1 As String
		Dim count1 As Decimal
		Value = 0
		Str1 = VB6.Format(14.5, "11.1")
		If IsNothing(podmienka_plus) Then podmienka_plus = "true and "
		If IsNothing(vypis) Then vypis = True
		' obm becomes True only when mojrs is supplied, has a current row and its field 1 holds a
		' date. Only then are the per-month repositionings of nastrs done later.
		If mojrs IsNot Nothing AndAlso (Not IsNothing(mojrs.Fields) And IsReference(mojrs)) Then
			obm = (Not mojrs.EOF)
			If obm And Not IsDBNull(mojrs.Fields(1).Value) Then
				' Moves nastrs to the last settings record whose Time1 date is on or before the
				' given date, so the settings in force at that date are used.
				nastrs.FindLast("DateValue(Time1) <= DateValue('" & mojrs.Fields(1).Value & "')")
				obm = True
			Else
				obm = False
			End If
		Else
			obm = False
		End If
		If lastStzdravia <> -1 Then
			' A null threshold in field 65 falls back to 0.1.
			r = IIf(IsDBNull(nastrs.Fields(65).Value), 0.1, nastrs.Fields(65).Value)
		End If
		count1 = 0
		sum1 = 0
		' Types 26 to 31 read column rsaq(13 + TypSmeny) directly, filtered by rsaq(10)=1 and
		' without a Smena filter.
		If TypSmeny <= 31 And TypSmeny > 25 Then
			Str1 = "select pindex"
			Str1 = Str1 & ",sum(" & rsaq(13 + TypSmeny) & ") as sum_0"
			' Within this range only TypSmeny 26 produces Sum(1), a row count. The others produce
			' Sum(0).
			Str1 = Str1 & ",Sum(" & IIf(TypSmeny = 26 Or TypSmeny = 7 Or TypSmeny = 8, 1, 0) & ") as count_0"
			For j = 1 To 12
				' Result fields are 0 pindex, 1 sum_0, 2 count_0, then month j at 2j+1 (sum) and
				' 2j+2 (count). For example, March is at fields 7 and 8.
				Str1 = Str1 & ",sum(iif(datepart(""m"",date)=" & Str(j) & "," & rsaq(13 + TypSmeny) & ",0)) as sum_" & Trim(Str(j))
				Str1 = Str1 & ",Sum(iif(datepart(""m"",date)=" & Str(j) & "," & IIf(TypSmeny = 26 Or TypSmeny = 7 Or TypSmeny = 8, 1, 0) & ",0)) as count_" & Trim(Str(j))
			Next j
			Str1 = Str1 & " from peciatky where "
			Str1 = Str1 & podmienka_plus
			Str1 = Str1 & rsaq(10) & "=1"
			Str1 = Str1 & " and pindex="
			Str1 = Str1 & nastrs.Fields("pindex").Value
			Str1 = Str1 & " and datepart(""yyyy"",date)=" & DatePart(DateInterval.Year, FirstSumDay)
			Str1 = Str1 & " group by pindex"
			rd = datadb.OpenRecordset(Str1, DAO.RecordsetTypeEnum.dbOpenSnapshot)

			count1 = 0
			If Not rd.EOF Then
				If rd.Fields(1).Value <> 0 Then
					Value = rd.Fields(1).Value
					If vypis Then
						' TextArray is flat, so cell (row riadok, column c) is riadok * Cols + c.
						' Column 1 gets the yearly sum and column 3 the yearly count.
						table1.TextArray(riadok * table1.Cols + 1) = Math.Round(rd.Fields(1).Value, 2)
						table1.TextArray(riadok * table1.Cols + 3) = Math.Round(rd.Fields(2).Value, 2)
						' Grid columns 4..27 receive fields 3..26, so month sums and counts
						' alternate across the row.
						For j = 4 To 27
							table1.TextArray(riadok * table1.Cols + j) = Math.Round(rd.Fields(j - 1).Value, 2)
						Next j
						riadok = riadok + 1
						count1 = 1
					End If

				End If
			End If
			rd.Close()
		Else

			Dim SumStr2 As String = ""


			If TypSmeny = 12 Then
				If Not rs.EOF Then rs.MoveFirst()
				Str1 = "select pindex"
				Str1 = Str1 & ",sum(" & rsaq(14 + TypSmeny) & ") as sum_0"
				' count_0 uses the threshold r taken before any per-month repositioning. Replace
				' keeps a period as the decimal separator inside the SQL literal.
				Str1 = Str1 & ",Sum( IIf(" & rsaq(30) & "<" & Replace(Str(r), ",", ".") & " and " & rsaq(14 + TypSmeny) & ">=" & Replace(Str(r), ",", ".") & ", 1, 0)) as count_0"

				For j = 1 To 12

					' Each month may use a different threshold: nastrs is moved to the settings
					' valid at mojrs field j before r is re-read.
					If obm Then
						If Not IsDBNull(mojrs.Fields(j).Value) Then
							nastrs.FindLast("DateValue(Time1) <= DateValue('" & mojrs.Fields(j).Value & "')")
						End If
					End If
					r = IIf(IsDBNull(nastrs.Fields(65).Value), 0.1, nastrs.Fields(65).Value)

					Str1 = Str1 & ",sum(iif(datepart(""m"",date)=" & Str(j) & "," & rsaq(14 + TypSmeny) & ",0)) as sum_" & Trim(Str(j))
					Str1 = Str1 & ",Sum(iif(datepart(""m"",date)=" & Str(j) & ", IIf(" & rsaq(30) & "<" & Replace(Str(r), ",", ".") & " and " & rsaq(14 + TypSmeny) & ">=" & Replace(Str(r), ",", ".") & ", 1, 0),0)) as count_" & Trim(Str(j))

				Next j


				Str1 = Str1 & " from peciatky where "
				Str1 = Str1 & podmienka_plus
				Str1 = Str1 & "pindex="
				Str1 = Str1 & nastrs.Fields("pindex").Value
				Str1 = Str1 & " and datepart(""yyyy"",date)=" & DatePart(DateInterval.Year, FirstSumDay)
				Str1 = Str1 & " group by pindex"

				rd = datadb.OpenRecordset(Str1)
				count1 = 0
				If Not rd.EOF Then
					If rd.Fields(1).Value <> 0 Then
						Value = rd.Fields(1).Value
						If vypis Then
							table1.TextArray(riadok * table1.Cols + 1) = Math.Round(rd.Fields(1).Value, 2)
							' Adds the even fields 4..26, which are the twelve monthly counts,
							' treating nulls as 0. Column 3 therefore shows the sum of the monthly
							' counts rather than count_0.
							lastStzdravia = IIf(IsDBNull(rd.Fields(4).Value), 0, rd.Fields(4).Value) + IIf(IsDBNull(rd.Fields(6).Value), 0, rd.Fields(6).Value) + _
							IIf(IsDBNull(rd.Fields(8).Value), 0, rd.Fields(8).Value) + IIf(IsDBNull(rd.Fields(10).Value), 0, rd.Fields(10).Value) + _
							IIf(IsDBNull(rd.Fields(12).Value), 0, rd.Fields(12).Value) + IIf(IsDBNull(rd.Fields(14).Value), 0, rd.Fields(14).Value) + _
							IIf(IsDBNull(rd.Fields(16).Value), 0, rd.Fields(16).Value) + IIf(IsDBNull(rd.Fields(18).Value), 0, rd.Fields(18).Value) + _
							IIf(IsDBNull(rd.Fields(20).Value), 0, rd.Fields(20).Value) + IIf(IsDBNull(rd.Fields(22).Value), 0, rd.Fields(22).Value) + _
							IIf(IsDBNull(rd.Fields(24).Value), 0, rd.Fields(24).Value) + IIf(IsDBNull(rd.Fields(26).Value), 0, rd.Fields(26).Value)
							table1.TextArray(riadok * table1.Cols + 3) = System.Math.Round(lastStzdravia, 2)

							For j = 4 To 27
								table1.TextArray(riadok * table1.Cols + j) = Math.Round(rd.Fields(j - 1).Value, 2)
							Next j
							riadok = riadok + 1
							count1 = 1
						End If

					End If
				End If
				rd.Close()
			Else

				' Each case sets the FROM/WHERE fragment (Str2) that restricts Smena codes, and
				' the summed expression (SumStr1) that picks the matching rsaq column per Smena.
				Select Case TypSmeny
					Case 37  'R - smena1+smena2+smena3+smena 4
						Str2 = " from peciatky where (Smena = 44 or smena=45 or smena =46 or smena=47)"

						SumStr1 = " (iif(Smena = 44, " & rsaq(58) & "  ,0) + " _
						& " iif(smena=45, " & rsaq(59) & "  ,0) + " _
						& " iif(smena =46 , " & rsaq(60) & "  ,0) + " _
						& " iif( smena=47, " & rsaq(61) & "  ,0) )"

					Case 38  'R - smena 1+smena2
						Str2 = " from peciatky where (Smena = 44 or smena=45)"
						SumStr1 = "(iif(Smena = 44, " & rsaq(58) & "  ,0) + " _
						& " iif( smena=45, " & rsaq(59) & "  ,0) )"
					Case 39  'R - smena 3 + smena 4
						Str2 = " from peciatky where (Smena = 46 or smena=47)"
						SumStr1 = " (iif(Smena = 46, " & rsaq(60) & "  ,0) + " _
						& " iif( smena=47, " & rsaq(61) & "  ,0))"
					Case 40  'R - smena 1 + smena 2 + smena 3
						Str2 = " from peciatky where (Smena = 41 or smena=42 or Smena=43)"
						SumStr1 = "(iif(Smena = 41 , " & rsaq(55) & "  ,0) + " _
						& " iif( smena=42 , " & rsaq(56) & "  ,0) + " _
						& " iif( Smena=43, " & rsaq(57) & "  ,0) )"
					Case 48  'sO
						Str2 = " from peciatky where ((Smena =6) )"
						SumStr1 = " (iif(Smena =6, " & rsaq(20) & "  ,0) )"

					Case 49  'PN
						Str2 = " from peciatky where ((Smena =34))"
						SumStr1 = " ( iif(Smena =34, " & rsaq(48) & "  ,0))"

					Case 50 'CP
						Str2 = " from peciatky where ((smena=48))"
						SumStr1 = " (iif(smena=48, " & rsaq(62) & "  ,0) )"
					Case 51 'OP + BP
						Str2 = " from peciatky where (Smena = 33 or smena=52)"
						SumStr1 = " (iif(Smena = 33, " & rsaq(47) & "  ,0) + " _
						& " iif( smena=52, " & rsaq(66) & "  ,0))"

					Case 52
						Str2 = " from peciatky where Smena = 33"
						SumStr1 = rsaq(47)
					Case 53
						Str2 = " from peciatky where Smena = 52"
						SumStr1 = rsaq(66)


					Case 6  'V
						Str2 = " from peciatky where ((Smena =6) or (Smena =34) or (smena=48))"
						SumStr1 = " (iif(Smena =6, " & rsaq(20) & "  ,0) + " _
						& " iif(Smena =34, " & rsaq(48) & "  ,0) + " _
						& " iif(smena=48, " & rsaq(62) & "  ,0) )"
					Case Else
						' Any other type filters on Smena equal to TypSmeny and sums column
						' rsaq(14 + TypSmeny).
						Str2 = " from peciatky where Smena = " & CStr(TypSmeny)

						SumStr1 = rsaq(14 + TypSmeny)
				End Select

				If lastStzdravia <> -1 Then
					Str1 = "select pindex"
					Str1 = Str1 & ",sum(" & SumStr1 & ") as sum_0"
					' count_0 here is simply the number of matching rows.
					Str1 = Str1 & ",Sum(1) as count_0"

					For j = 1 To 12
						If obm Then
							If Not IsDBNull(mojrs.Fields(j).Value) Then
								nastrs.FindLast("DateValue(Time1) <= DateValue('" & mojrs.Fields(j).Value & "')")
							End If
						End If
						r = IIf(IsDBNull(nastrs.Fields(65).Value), 0.1, nastrs.Fields(65).Value)

						If (TypSmeny = 6 Or TypSmeny = 48 Or TypSmeny = 49 Or TypSmeny = 50 Or TypSmeny = 7 Or TypSmeny = 32 Or TypSmeny = 33 Or TypSmeny = 34 Or TypSmeny = 51 Or TypSmeny = 52 Or TypSmeny = 53) Then
							' For these types a day counts as 1 when its amount exceeds r. With r
							' = 0.1, an amount of 0.5 counts 1 and 0 counts 0.
							SumStr2 = "iif( " & SumStr1 & ">" & Replace(Str(r), ",", ".") & ",1,0)"
						End If

						If (TypSmeny = 58 Or TypSmeny = 5 Or TypSmeny = 8 Or TypSmeny = 9 Or TypSmeny = 10 Or TypSmeny = 13 Or TypSmeny = 14 Or (TypSmeny >= 37 And TypSmeny <= 47)) Then
							' For these types the count is a fraction of the full value in nastrs
							' field 2. With field 2 = 8, an amount of 4 gives 0.5 and 10 gives 1.
							SumStr2 = "iif(" & SumStr1 & ">" & Replace(Str(nastrs.Fields(2).Value), ",", ".") & ",1,(" & SumStr1 & ")/" & Replace(nastrs.Fields(2).Value, ",", ".") & ")"
						End If


						If TypSmeny = 11 Then
							' Type 11 counts a row when rsaq(30) is below r and rsaq(25) reaches
							' r.
							SumStr2 = "iif(" & rsaq(30) & "<" & Replace(Str(r), ",", ".") & " and " & rsaq(25) & ">=" & Replace(Str(r), ",", ".") & ",1,0)"
						End If
						Str1 = Str1 & ",sum(iif(datepart(""m"",date)=" & Str(j) & "," & SumStr1 & ",0)) as sum_" & Trim(Str(j))
						Str1 = Str1 & ",Sum(iif(datepart(""m"",date)=" & Str(j) & "," & SumStr2 & ",0)) as count_" & Trim(Str(j))

					Next j
					' Str2 already opens the WHERE clause, so the pindex and year conditions are
					' appended with "and".
					Str1 = Str1 & Str2
					Str1 = Str1 & " and pindex="
					Str1 = Str1 & nastrs.Fields("pindex").Value
					Str1 = Str1 & " and "
					' podmienka_plus sits before the year condition, so a nonempty value needs its
					' own trailing "and ".
					Str1 = Str1 & podmienka_plus

					Str1 = Str1 & " datepart(""yyyy"",date)=" & DatePart(DateInterval.Year, FirstSumDay)
					Str1 = Str1 & " group by pindex"

					' Writes the finished SQL to the debug output.
					Debug.Print(Str1)
					count1 = 0
					rd = datadb.OpenRecordset(Str1, DAO.RecordsetTypeEnum.dbOpenSnapshot)
					If Not rd.EOF Then
						If rd.Fields(1).Value <> 0 Then
							Value = rd.Fields(1).Value
							If vypis Then
								' Hour sums are passed through preved_hod for display, while
								' counts are only rounded.
								table1.TextArray(riadok * table1.Cols + 1) = preved_hod(Math.Round(rd.Fields(1).Value, 2))

								lastStzdravia = IIf(IsDBNull(rd.Fields(4).Value), 0, rd.Fields(4).Value) + IIf(IsDBNull(rd.Fields(6).Value), 0, rd.Fields(6).Value) + _
								IIf(IsDBNull(rd.Fields(8).Value), 0, rd.Fields(8).Value) + IIf(IsDBNull(rd.Fields(10).Value), 0, rd.Fields(10).Value) + _
								IIf(IsDBNull(rd.Fields(12).Value), 0, rd.Fields(12).Value) + IIf(IsDBNull(rd.Fields(14).Value), 0, rd.Fields(14).Value) + _
								IIf(IsDBNull(rd.Fields(16).Value), 0, rd.Fields(16).Value) + IIf(IsDBNull(rd.Fields(18).Value), 0, rd.Fields(18).Value) + _
								IIf(IsDBNull(rd.Fields(20).Value), 0, rd.Fields(20).Value) + IIf(IsDBNull(rd.Fields(22).Value), 0, rd.Fields(22).Value) + _
								IIf(IsDBNull(rd.Fields(24).Value), 0, rd.Fields(24).Value) + IIf(IsDBNull(rd.Fields(26).Value), 0, rd.Fields(26).Value)


								table1.TextArray(riadok * table1.Cols + 3) = System.Math.Round(lastStzdravia, 2)


								' Steps by two so that grid column j gets month sum field j-1 and
								' column j+1 gets the matching count field j. For example, j=4
								' writes January's sum_1 and count_1.
								For j = 4 To 27 Step 2
									table1.TextArray(riadok * table1.Cols + j) = preved_hod(Math.Round(rd.Fields(j - 1).Value, 2))
									' A null monthly count is shown as an empty cell.
									table1.TextArray(riadok * table1.Cols + j + 1) = IIf(IsDBNull(rd.Fields(j).Value), "", Math.Round(rd.Fields(j).Value, 2))

								Next j
								riadok = riadok + 1
								count1 = 1
							End If
						End If
					End If
				Else
					count1 = 0
				End If
			End If
		End If
		' count1 is 1 only when a row was written to the grid, so callers can use it to tally
		' printed rows.
		SumarizeCerppom = count1
	End Function
End Module
