' Runs a dropdown popup whose grid lists text in column 0, an arrow glyph in column 1 for rows
' that open a submenu, and a hidden category code in column 2. Popups chain together. Hovering a
' row with an arrow fills the form in parentfrcombo1 from the typodchodov tables and shows it to
' the right. Clicking a row hides the popup and sends its text to objectUserControl1, or, when
' that is unset, back through childfrcombo1. The shared pozicia_rows array caches each row's top
' in twips, which sets the popup height and drives mouse hit-testing, so it is refreshed on load,
' activation and show_x.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmcombo1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Last mouse Y in pixels, compared with the new Y to detect upward movement before scrolling
	''' up.
	''' </summary>
	Dim lasty As Short
	Dim objectUserControl1 As UserControl1
	''' <summary>
	''' Submenu popup shown to the right of this one; zobraz_ak_treba clears, fills, shows and hides
	''' it.
	''' </summary>
	Dim parentfrcombo1 As frmcombo1
	''' <summary>
	''' Popup that opened this one as its submenu; clicks and deactivation are routed through it
	''' when objectUserControl1 is unset.
	''' </summary>
	Dim childfrcombo1 As frmcombo1
	''' <summary>
	''' Category code (1 to 5) whose items are loaded in the submenu, or -1 for none, so hovering
	''' within one category does not refill it.
	''' </summary>
	Dim ktory_je_zobrazeny As Short
	''' <summary>
	''' Last flag given to refresh_combo_pod; when False, the PV and NPV submenus also receive
	''' matching Prestavka entries.
	''' </summary>
	Dim poznamka1 As Boolean
	''' <summary>
	''' Fixed height from nastav_dlzku; zero means none is applied.
	''' </summary>
	Dim dlzka As Short = 0
	''' <summary>
	''' When True, the Deactivate handler leaves the form visible; set while this popup has its
	''' submenu open.
	''' </summary>
	Public vidit As Boolean
	
	Private Sub frmcombo1_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		' Selecting columns 0 to 1 highlights the text and arrow but not the code column.
		MSFlexGrid1.Col = 0
        MSFlexGrid1.ColSel = 1
		Dim i, j As Short
		j = CShort(MSFlexGrid1.Row)
		' Row must move because CellTop reports the current cell; index 0 is not written by this
		' loop.
		For i = 1 To MSFlexGrid1.Rows - 1
			MSFlexGrid1.Row = i
			pozicia_rows(i) = CShort(MSFlexGrid1.CellTop)
		Next 
		If j >= 0 Then
			MSFlexGrid1.Row = j
		End If
        If MSFlexGrid1.Rows > 0 Then
            ' Height ends at the last row's bottom: a last top of 720 twips plus a row height of
            ' 240 gives 960 twips before conversion to pixels.
            Me.Height = VB6.TwipsToPixelsY(pozicia_rows(MSFlexGrid1.Rows - 1) + MSFlexGrid1.RowHeight(MSFlexGrid1.Rows - 1))
        End If
		
	End Sub

	Sub nastav_dlzku(ByVal value As Short)
		dlzka = value
		If dlzka <> 0 Then
			Me.Height = dlzka
		End If
	End Sub


	''' <summary>
	''' Applies any fixed height, then selects the first row whose column-0 text equals s1.
	''' TextArray is flat, so row i, column c is at i * Cols + c. No match leaves the selection
	''' unchanged.
	''' </summary>
	Public Sub nastav_poziciu(ByRef s1 As String)
        If dlzka <> 0 Then
            Me.Height = dlzka
        End If
        Dim i As Short
		For i = 0 To MSFlexGrid1.Rows - 1
			If MSFlexGrid1.TextArray(i * MSFlexGrid1.Cols) = s1 Then
				MSFlexGrid1.Row = i
                MSFlexGrid1.Col = 0
                MSFlexGrid1.ColSel = 1
				Exit For
			End If
		Next 
	End Sub
	
	Private Sub frmcombo1_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
		' A popup with vidit False hides itself. A submenu level, having no user control, also
		' hides the popup that opened it, so clicking elsewhere closes the chain.
		If vidit = False Then
			Me.Visible = False
			If objectUserControl1 Is Nothing Then
				childfrcombo1.Hide()
			End If
		End If
	End Sub
	
	Private Sub Form_Initialize_Renamed()
		poznamka1 = False
		objectUserControl1 = Nothing
		parentfrcombo1 = Nothing
		childfrcombo1 = Nothing
		vidit = False
	End Sub
	
	Private Sub frmcombo1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Height = MSFlexGrid1.Height
        Me.Width = MSFlexGrid1.Width

        ' Column 2 gets width 0, so the category code read by the mouse-move handler stays hidden.
        MSFlexGrid1.ColWidth(0) = 2500
        MSFlexGrid1.ColAlignment(0) = 1
        MSFlexGrid1.ColWidth(1) = 200
        MSFlexGrid1.ColAlignment(2) = 1
        MSFlexGrid1.ColWidth(2) = 0

        MSFlexGrid1.Col = 1
        ' With Col at 1, CellLeft is the start of the arrow column, so the width covers columns 0
        ' and 1 only.
        MSFlexGrid1.Width = VB6.TwipsToPixelsX(MSFlexGrid1.ColWidth(1) + MSFlexGrid1.CellLeft)
        Me.Width = MSFlexGrid1.Width
		
		Dim i As Object, j, k As Short
		j = CShort(MSFlexGrid1.Row)
		k = -1
		For i = 1 To MSFlexGrid1.Rows - 1
			MSFlexGrid1.Row = CInt(i)
			pozicia_rows(i) = CShort(MSFlexGrid1.CellTop)
		Next 
		MSFlexGrid1.Row = j
		ktory_je_zobrazeny = -1
	End Sub
	
	Public WriteOnly Property usercontroll1() As UserControl1
		Set(ByVal Value As UserControl1)
			objectUserControl1 = Value
		End Set
	End Property
	
	Public WriteOnly Property parentfrcombo() As frmcombo1
		Set(ByVal Value As frmcombo1)
			parentfrcombo1 = Value
		End Set
	End Property
	
	Public WriteOnly Property childfrcombo() As frmcombo1
		Set(ByVal Value As frmcombo1)
			childfrcombo1 = Value
		End Set
	End Property
	
	''' <summary>
	''' Shows or clears the arrow and code on the rows naming the SC, PV, NPV and (with poznamka
	''' True) Prestavka categories, matched by popis or poznamka text. Index 0 of each table is the
	''' header, and pocet is one less than the item count, since the submenu loops run from 1 to
	''' pocet + 1. A negative total removes the arrow.
	''' </summary>
	Public Sub refresh_combo_pod(ByRef poznamka As Boolean)
		
		Dim r As Object
		Dim i, j, k As Short
		Dim s1 As String
		
		j = 0
		k = 0
		' j counts Prestavka items with pv_Renamed set and k the rest; without poznamka they are
		' added to PV and NPV, matching what zobraz_ak_treba appends to those submenus.
		For i = 1 To typodchodovPrestavka(0).pocet + 1
			If typodchodovPrestavka(i).pv_Renamed Then
				j = j + 1
			Else
				k = k + 1
			End If
		Next 
		poznamka1 = poznamka
		s1 = CStr(IIf(poznamka = False, typodchodovSC(0).popis, typodchodovSC(0).poznamka))
		For r = 0 To MSFlexGrid1.Rows - 1

			If s1 = MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols) Then
				If typodchodovSC(0).pocet < 0 Then
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 1) = ""
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = ""
				Else


                    MSFlexGrid1.Row = CInt(r)
                    MSFlexGrid1.Col = 1
					MSFlexGrid1.CellFontName = "Wingdings 3"
                    MSFlexGrid1.Text = "u"
                    MSFlexGrid1.Col = 2
                    ' The code selects the submenu content in zobraz_ak_treba: SC 3, PV 1, NPV 2,
                    ' Prestavka 4.
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = CStr(3)
				End If
			End If
		Next r
		
		s1 = CStr(IIf(poznamka = False, typodchodovPV(0).popis, typodchodovPV(0).poznamka))
		For r = 0 To MSFlexGrid1.Rows - 1
			
			If s1 = MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols) Then
				' Example: an empty PV table has pocet -1, but with two pv_Renamed Prestavka items
				' and poznamka False the sum is 1, so the arrow is kept.
				If typodchodovPV(0).pocet + IIf(poznamka, 0, j) < 0 Then
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 1) = ""
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = ""
				Else


                    MSFlexGrid1.Row = CInt(r)
                    MSFlexGrid1.Col = 1
					MSFlexGrid1.CellFontName = "Wingdings 3"
                    MSFlexGrid1.Text = "u"
                    MSFlexGrid1.Col = 2
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = CStr(1)
				End If
			End If
		Next r
		
		s1 = CStr(IIf(poznamka = False, typodchodovNPV(0).popis, typodchodovNPV(0).poznamka))
		For r = 0 To MSFlexGrid1.Rows - 1


			If s1 = MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols) Then
				If typodchodovNPV(0).pocet + IIf(poznamka, 0, k) < 0 Then
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 1) = ""
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = ""
				Else
                    MSFlexGrid1.Row = CInt(r)
                    MSFlexGrid1.Col = 1
					MSFlexGrid1.CellFontName = "Wingdings 3"
                    MSFlexGrid1.Text = "u"
                    MSFlexGrid1.Col = 2
                    MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = CStr(2)
				End If
            End If
		Next r
		
		If poznamka = True Then
			s1 = CStr(IIf(poznamka = False, typodchodovPrestavka(0).popis, typodchodovPrestavka(0).poznamka))
			For r = 0 To MSFlexGrid1.Rows - 1
				
				If s1 = MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols) Then
					
					If typodchodovPrestavka(0).pocet < 0 Then
                        MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 1) = ""
                        MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = ""
					Else


                        MSFlexGrid1.Row = CInt(r)
                        MSFlexGrid1.Col = 1
						MSFlexGrid1.CellFontName = "Wingdings 3"
                        MSFlexGrid1.Text = "u"
                        MSFlexGrid1.Col = 2
                        MSFlexGrid1.TextArray(r * MSFlexGrid1.Cols + 2) = CStr(4)
					End If
				End If
			Next r
		End If
	End Sub
	
	''' <summary>
	''' Appends a row with s1 in column 0. A positive dalsie draws the arrow and stores dalsie as
	''' the code. A dalsie of 0 blanks column 1, making a leaf. Omitting dalsie leaves columns 1 and
	''' 2 untouched.
	''' </summary>
	Public Sub Additem(ByRef s1 As String, Optional ByRef dalsie As Object = Nothing)
		Dim i As Object
		Dim a As Short
		MSFlexGrid1.Rows = MSFlexGrid1.Rows + 1
		MSFlexGrid1.TextArray((MSFlexGrid1.Rows - 1) * MSFlexGrid1.Cols) = s1
		MSFlexGrid1.Row = CInt(MSFlexGrid1.Rows - 1)
		MSFlexGrid1.Col = 1
        If Not IsNothing(dalsie) Then
            If dalsie > 0 Then
                MSFlexGrid1.CellFontName = "Wingdings 3"
                MSFlexGrid1.Text = "u"
                MSFlexGrid1.Col = 2
                MSFlexGrid1.TextArray((MSFlexGrid1.Rows - 1) * MSFlexGrid1.Cols + 2) = CStr(dalsie)
            Else
                MSFlexGrid1.Text = ""
            End If
        End If


        a = -1

        frmMain.Label4.AutoSize = True
        ' Measures each row's text plus a three-letter pad with the autosizing frmMain.Label4 and
        ' keeps the widest value, in twips, as the new text column width.
        For i = 0 To MSFlexGrid1.Rows - 1
            frmMain.Label4.Text = MSFlexGrid1.TextArray(i * MSFlexGrid1.Cols) & "AAA"
            If a < VB6.PixelsToTwipsX(frmMain.Label4.Width) Then
                a = VB6.PixelsToTwipsX(frmMain.Label4.Width)
            End If
        Next i
        MSFlexGrid1.ColWidth(0) = a
        ' Width is text column plus arrow column plus a 100-twip margin; the form follows.
        MSFlexGrid1.Width = VB6.TwipsToPixelsX(MSFlexGrid1.ColWidth(1) + MSFlexGrid1.ColWidth(0) + 100)
        Me.Width = MSFlexGrid1.Width


		
	End Sub
	
	Public Sub clear()
		
		MSFlexGrid1.Rows = 0
		
	End Sub
	
	Private Sub frmcombo1_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.LostFocus
		Me.Visible = False
	End Sub
	
	''' <summary>
	''' Called by the submenu's click handler to pass the chosen text to this level's user control.
	''' </summary>
	Public Sub nast_text(ByRef s1 As String)
		objectUserControl1.nast_text = s1
	End Sub
	
	Private Sub MSFlexGrid1_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSFlexGrid1.ClickEvent
		Me.Visible = False
		If objectUserControl1 Is Nothing Then
			' A submenu level has no user control, so it forwards the clicked row's column-0 text
			' through the popup that opened it.
			childfrcombo1.nast_text(MSFlexGrid1.TextArray(MSFlexGrid1.Row * MSFlexGrid1.Cols))
		Else
			objectUserControl1.nast_text = MSFlexGrid1.TextArray(MSFlexGrid1.Row * MSFlexGrid1.Cols)
		End If
		
	End Sub
	
	''' <summary>
	''' Moves the popup to a twip position and recomputes row tops and height, since rows may have
	''' changed. Then shows it with columns 0 to 2 selected.
	''' </summary>
	Public Sub show_x(ByRef top1 As Integer, ByRef left1 As Integer)
		Dim i As Object
        Me.Top = VB6.TwipsToPixelsY(top1)
		Me.Left = VB6.TwipsToPixelsX(left1)
		
		For i = 1 To MSFlexGrid1.Rows - 1
            MSFlexGrid1.Row = CInt(i)
            pozicia_rows(i) = CShort(MSFlexGrid1.CellTop)
        Next i
		If MSFlexGrid1.Rows > 0 Then
            Me.Height = VB6.TwipsToPixelsY(pozicia_rows(MSFlexGrid1.Rows - 1) + MSFlexGrid1.RowHeight(MSFlexGrid1.Rows - 1))
        End If
		
		Me.Show()
		MSFlexGrid1.Col = 0
		MSFlexGrid1.ColSel = 2
	End Sub
	
	''' <summary>
	''' Acts on the hovered row's hidden code X2. A non-numeric code or one below 1 hides the
	''' submenu. Otherwise, if the row shows an arrow, codes 1 to 5 load PV, NPV, SC, Prestavka or
	''' Pracovne items unless that category is already loaded, and the submenu is shown beside the
	''' row.
	''' </summary>
	Public Sub zobraz_ak_treba(ByRef X2 As String)
		Dim k As Object
		Dim i As Short
        If IsNumeric(X2) = False Then
            If Not (parentfrcombo1 Is Nothing) Then
                ' Setting the submenu's vidit before Hide stops its Deactivate handler from
                ' acting, so it does not also hide this form through its child link.
                parentfrcombo1.vidit = True
                parentfrcombo1.Hide()
                ktory_je_zobrazeny = -1
                vidit = False
            End If
        Else
            k = CShort(X2)
            If k < 1 Then
                If Not (parentfrcombo1 Is Nothing) Then
                    parentfrcombo1.vidit = True
                    parentfrcombo1.Hide()
                    ktory_je_zobrazeny = -1
                    vidit = False
                End If
            Else
                If Not (parentfrcombo1 Is Nothing) Then


                    ' Column 1 is blank when refresh_combo_pod found the category empty, so no
                    ' submenu opens.
                    If MSFlexGrid1.TextArray(MSFlexGrid1.Row * MSFlexGrid1.Cols + 1) <> "" Then
                        If k = 1 And ktory_je_zobrazeny <> k Then
                            parentfrcombo1.clear()

                            ktory_je_zobrazeny = k

                            For i = 1 To typodchodovPV(0).pocet + 1
                                ' Items are added with 0, so submenu rows get no arrow and remain
                                ' leaves.
                                parentfrcombo1.Additem(typodchodovPV(i).popis, 0)
                            Next i
                            If poznamka1 = False Then
                                'medzera
                                For i = 1 To typodchodovPrestavka(0).pocet + 1
                                    If typodchodovPrestavka(i).pv_Renamed Then
                                        parentfrcombo1.Additem(typodchodovPrestavka(i).popis, 0)
                                    End If
                                Next i
                            End If
                        End If

                        If k = 2 And ktory_je_zobrazeny <> k Then
                            parentfrcombo1.clear()
                            ktory_je_zobrazeny = k

                            For i = 1 To typodchodovNPV(0).pocet + 1
                                parentfrcombo1.Additem(typodchodovNPV(i).popis, 0)
                            Next i
                            If poznamka1 = False Then
                                'medzera
                                For i = 1 To typodchodovPrestavka(0).pocet + 1
                                    If typodchodovPrestavka(i).pv_Renamed = False Then
                                        parentfrcombo1.Additem(typodchodovPrestavka(i).popis, 0)
                                    End If
                                Next i
                            End If
                        End If

                        If k = 3 And ktory_je_zobrazeny <> k Then
                            parentfrcombo1.clear()
                            ktory_je_zobrazeny = k

                            For i = 1 To typodchodovSC(0).pocet + 1
                                parentfrcombo1.Additem(typodchodovSC(i).popis, 0)
                            Next i
                        End If

                        If k = 4 And ktory_je_zobrazeny <> k Then
                            parentfrcombo1.clear()
                            ktory_je_zobrazeny = k
                            'medzera
                            For i = 1 To typodchodovPrestavka(0).pocet + 1
                                parentfrcombo1.Additem(typodchodovPrestavka(i).popis, 0)
                            Next i
                        End If

                        If k = 5 And ktory_je_zobrazeny <> k Then
                            parentfrcombo1.clear()
                            ktory_je_zobrazeny = k
                            'medzera
                            For i = 1 To typodchodovPracovne(0).pocet + 1
                                parentfrcombo1.Additem(typodchodovPracovne(i).popis, 0)
                            Next i
                        End If

                        ' Keeps this popup visible while focus moves to the submenu it is about to
                        ' show.
                        vidit = True
                        ' Places the submenu at this form's top plus the row's CellTop, and at
                        ' this form's right edge, both in twips.
                        parentfrcombo1.show_x(VB6.PixelsToTwipsY(Me.Top) + MSFlexGrid1.CellTop, VB6.PixelsToTwipsX(Me.Left) + VB6.PixelsToTwipsX(Me.Width))
                    Else
                        parentfrcombo1.vidit = True
                        parentfrcombo1.Hide()
                        ktory_je_zobrazeny = -1
                        vidit = False

                    End If
                End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Hover selection walks the cached boundaries of up to 24 visible rows, finds the row under
	''' the pointer, selects it and opens its submenu.
	''' </summary>
	Private Sub MSFlexGrid1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles MSFlexGrid1.MouseMoveEvent
		Dim i, j As Short
		If MSFlexGrid1.Rows = 0 Then Exit Sub
		j = -1
		For i = 1 To 24
			' Y is in pixels, so cached twip tops are converted. Example: tops of 240 and 480 at
			' indices 1 and 2 with Y between them give i = 2, so the row is TopRow + 1.
			If VB6.TwipsToPixelsY(pozicia_rows(i - 1)) < eventArgs.Y And VB6.TwipsToPixelsY(pozicia_rows(i)) > eventArgs.Y Then
				' Moving upward within the first visible row scrolls back one row when the grid is
				' scrolled.
				If i = 1 And MSFlexGrid1.TopRow > 0 And lasty > eventArgs.Y Then MSFlexGrid1.TopRow = MSFlexGrid1.TopRow - 1
				' Acts only when the selection changed, so the submenu is not reloaded on every
				' move.
				If MSFlexGrid1.Row <> MSFlexGrid1.TopRow + i - 1 Or MSFlexGrid1.Col <> 0 Or MSFlexGrid1.ColSel <> 1 Then
                    MSFlexGrid1.Row = MSFlexGrid1.TopRow + i - 1
                    zobraz_ak_treba(MSFlexGrid1.TextArray(MSFlexGrid1.Row * MSFlexGrid1.Cols + 2))
					MSFlexGrid1.Col = 0
                    MSFlexGrid1.ColSel = 1
				End If
				lasty = eventArgs.Y
				Exit Sub
			End If
			' Here Y is at or above boundary i-1, so the pointer is on a boundary or above the
			' first row and nothing is selected.
			If VB6.TwipsToPixelsY(pozicia_rows(i)) > eventArgs.Y Then
				Exit Sub
			End If
			' Two equal converted tops are taken as the end of the visible rows: the grid scrolls
			' down one row and the selection follows, unless it is already on the last row.
			If VB6.TwipsToPixelsY(pozicia_rows(i - 1)) = VB6.TwipsToPixelsY(pozicia_rows(i)) Then
				If MSFlexGrid1.Row < MSFlexGrid1.Rows - 1 Then
                    MSFlexGrid1.TopRow = MSFlexGrid1.TopRow + 1
					MSFlexGrid1.Row = MSFlexGrid1.Row + 1
					MSFlexGrid1.Col = 0
                    MSFlexGrid1.ColSel = 1
				End If
				lasty = eventArgs.Y
				Exit Sub
			End If
		Next 
		' Stored even when no row matched, so the next move still knows its direction.
		lasty = eventArgs.Y
	End Sub
End Class
