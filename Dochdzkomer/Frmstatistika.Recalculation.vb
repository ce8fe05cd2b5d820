' Drives a statistics form: it rebuilds the stamp query, refreshes the totals and checkboxes, and
' redraws whichever chart the option buttons select. pomoc is the central path: it loads rows with
' zisti_vsetky, enables controls with nastav_jednotlive, reads the pocetsm and pocetho tables,
' fills labels via vypis_do_tabulky, and then calls the graph routine that matches the checked
' option. Other handlers copy chart settings through a dialog, reset the labels to zero, or toggle
' a wide chart layout. The checkbox, label and chart arrays share index ranges 0–10, 14 and 16–24.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class Frmstatistika
	Inherits System.Windows.Forms.Form
	Public WithEvents optdochachadzka As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	
	''' <summary>
	''' Packs the fill color into a VB6-style integer with red in the low byte, for example R=255,
	''' G=0, B=0 gives 255. The largest result, 16777215, fits in Integer arithmetic.
	''' </summary>
	Private Function fillcolor1(ByRef shp As RectangleShape) As UInteger
		fillcolor1 = shp.FillColor.B * 256 * 256 + shp.FillColor.G * 256 + shp.FillColor.R
	End Function
	
	Private Sub Check5_Click()
		show_oneskorenie_graf()
		show_oneskorenie_graf()
	End Sub
	''' <summary>
	''' Round-trips the 3D flag and chart type through a modal dialog. Chartfx3 takes the same
	''' settings as Chartfx2, because the dialog exposes only two charts.
	''' </summary>
	Private Sub Cmdvybergrafu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdvybergrafu.Click
        Dim frmnastgraf1 As New Frmnastgraf
        With frmnastgraf1
            .Chartfx1Chart3d = Chartfx1.Chart3D
            .Chartfx1chartType = Chartfx1.ChartType
            .Chartfx2Chart3d = Chartfx2.Chart3D
            .Chartfx2chartType = Chartfx2.ChartType
            .ShowDialog()
            Chartfx1.Chart3D = .Chartfx1Chart3d
            Chartfx1.ChartType = .Chartfx1chartType
            Chartfx2.Chart3D = .Chartfx2Chart3d
            Chartfx2.ChartType = .Chartfx2chartType
            Chartfx3.Chart3D = .Chartfx2Chart3d
            Chartfx3.ChartType = .Chartfx2chartType
        End With
        ' The dialog is disposed only after its values have been read back, since they come from
        ' its properties.
        frmnastgraf1.Dispose()
        frmnastgraf1 = Nothing
	End Sub
	
	Private Sub cmdZrus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmdzrus.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Any runtime error jumps to err_pomoc, which shows the error number and description and skips
	''' every later step.
	''' </summary>
	Sub pomoc()
		Dim i As Object
		Dim dochspolusmien As Object
		Dim dochspoluhod As Single
        Dim zlomok As Boolean = True
		
		On Error GoTo err_pomoc

        ' A non-empty sqlprikaz adds a history filter. mnuDBase(3) chooses between the
        ' pindex>=5000 and pindex<5000 rows, and zamestnanci is appended with " And " only when it
        ' is non-empty.
        If frmhiststat1.sqlprikaz <> "" Then ''len vybrani nezamestanci''
            If frmMain.mnuDBase(3).Checked Then
                zisti_vsetky("select * from peciatky WHERE (type<>0) and (Pindex>=5000) and " & frmhiststat1.sqlprikaz & IIf(zamestnanci <> "", " And " & zamestnanci, "") & "ORDER BY date,pindex")
            Else
                zisti_vsetky("select * from peciatky WHERE (type<>0) and (Pindex<5000) and " & frmhiststat1.sqlprikaz & IIf(zamestnanci <> "", " And " & zamestnanci, "") & "ORDER BY date,pindex")
            End If
        Else
            If frmMain.mnuDBase(3).Checked Then
                zisti_vsetky("select * from peciatky where (type<>0) and (pindex>=5000) " & IIf(zamestnanci <> "", " And " & zamestnanci, "") & "ORDER BY date,pindex")
            Else
                zisti_vsetky("select * from peciatky  where (type<>0) and (pindex<5000) " & IIf(zamestnanci <> "", " And " & zamestnanci, "") & "ORDER BY date,pindex")
            End If
        End If

        nastav_jednotlive()

        ' The loop sums column 0 of rows 1–11 and 17–19. When i reaches 11 it jumps to 16, so rows
        ' 12–16 are left out: i=0..10 gives rows 1–11, then i=16..18 gives rows 17–19.
        dochspolusmien = 0
        dochspoluhod = 0
        For i = 0 To 18
            If i = 11 Then i = 16
            dochspolusmien = dochspolusmien + pocetsm(1 + i, 0)
            dochspoluhod = dochspoluhod + pocetho(1 + i, 0)
        Next i
        lbldochspolusmien.Text = CShort(dochspolusmien)
        Lbldochspoluhod.Text = dochspoluhod

        lbloppocet(0).Text = dochspolusmien
        lblopppocet(0).Text = dochspolusmien
        vypis_do_tabulky()
        If frmhiststat1.Visible Or zlomok Then
            ' If statvsetci has no "%", i becomes its length plus one, so Left keeps the whole
            ' string and Mid returns nothing.
            i = InStr(statvsetci, "%")
            If i = 0 Then i = Len(statvsetci) ''vysetci''
            i = InStr(statvsetci, "%")
            If i = 0 Then i = Len(statvsetci) + 1 ''vysetci''
            ' IIf evaluates both arms, so TreeView1 must have a selected node even when the grid
            ' text is chosen. The TextArray index Row*Cols is column 0 of the current grid row.
            Label12.Text = VB.Left(statvsetci, i - 1) & IIf((InStr(zamestnanci, ",") Or zamestnanci = ""), TreeView1.SelectedNode.Text & Mid(statvsetci, i + 1, Len(statvsetci)), dbgpersons.get_TextArray(dbgpersons.Row * dbgpersons.Cols)) & vbCr & frmhiststat1.vypisat
            ' Checkbox i is ticked when pocetho row i+1 is non-zero. Indices 12–15 are skipped,
            ' which matches the ranges enabled in nastav_jednotlive.
            For i = 0 To 24
                If i = 12 Then i = 16
                If pocetho(1 + i, 0) <> 0 Then optdochachadzka.Item(i).CheckState = System.Windows.Forms.CheckState.Checked Else optdochachadzka.Item(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            Next i


            ' Check1 to Check3 reflect pocetsm rows 12, 13 and 14, the rows left out of the total
            ' above.
            If pocetsm(12, 0) <> 0 Then Check1.CheckState = System.Windows.Forms.CheckState.Checked Else Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
            If pocetsm(13, 0) <> 0 Then Check2.CheckState = System.Windows.Forms.CheckState.Checked Else Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
            If pocetsm(14, 0) <> 0 Then Check3.CheckState = System.Windows.Forms.CheckState.Checked Else Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If Optoppr.Checked Then
            show_oneskoreniepripr_graf()
            show_oneskoreniepripr_graf()
        End If
        If Optoneskorenie.Checked Then
            show_oneskorenie_graf()
            show_oneskorenie_graf()
        End If
        If Optdochadzka.Checked Then
            show_doch_graf()
            show_doch_graf()
        End If
        frmMain.ShowGroups(TreeView1)
Finished:
        Exit Sub
err_pomoc:
        MsgBox(Err.Number & "  " & Err.Description)
    End Sub
	
	Private Sub Command1_Click()
		
	End Sub
	
	Private Sub Command2_Click()
		
	End Sub
	
	''' <summary>
	''' Enables each control group only while its own option button is checked. In the first group
	''' that covers indices 0–10, 14 and 16–24; indices 11–13 and 15 are left as they are.
	''' </summary>
	Sub nastav_jednotlive()
		Dim i As Object
		For i = 0 To 10
			optdochachadzka(i).Enabled = Optdochadzka.Checked
			lblperc(i).Enabled = Optdochadzka.Checked
			lblhod(i).Enabled = Optdochadzka.Checked
			lblsmen(i).Enabled = Optdochadzka.Checked
		Next i

        For i = 16 To 24
            optdochachadzka(i).Enabled = Optdochadzka.Checked
            lblperc(i).Enabled = Optdochadzka.Checked
            lblhod(i).Enabled = Optdochadzka.Checked
            lblsmen(i).Enabled = Optdochadzka.Checked
        Next i
        
		i = 14
		optdochachadzka(i).Enabled = Optdochadzka.Checked
		lblperc(i).Enabled = Optdochadzka.Checked
		lblhod(i).Enabled = Optdochadzka.Checked
		lblsmen(i).Enabled = Optdochadzka.Checked
		
		Opthod(0).Enabled = Optdochadzka.Checked
        Opthod(1).Enabled = Optdochadzka.Checked

		Label8.Enabled = Optdochadzka.Checked
		Label9.Enabled = Optdochadzka.Checked
		label10.Enabled = Optdochadzka.Checked
		Label11.Enabled = Optdochadzka.Checked
		Label13.Enabled = Optdochadzka.Checked

		Lbldochspoluhod.Enabled = Optdochadzka.Checked
		lbldochspolusmien.Enabled = Optdochadzka.Checked

		Label2.Enabled = Optoneskorenie.Checked
		Label3.Enabled = Optoneskorenie.Checked
		Label4.Enabled = Optoneskorenie.Checked
		Check1.Enabled = Optoneskorenie.Checked

		lblopperc(0).Enabled = Optoneskorenie.Checked
		lblopperc(1).Enabled = Optoneskorenie.Checked
		lbloppocet(1).Enabled = Optoneskorenie.Checked
		lbloppocet(0).Enabled = Optoneskorenie.Checked


		Label5.Enabled = Optoppr.Checked
		Label6.Enabled = Optoppr.Checked
		Label7.Enabled = Optoppr.Checked
		Check2.Enabled = Optoppr.Checked
		Check3.Enabled = Optoppr.Checked

		For i = 0 To 2
			lbloppperc(i).Enabled = Optoppr.Checked
			lblopppocet(i).Enabled = Optoppr.Checked
		Next i
	End Sub
	
	''' <summary>
	''' Resets the displayed values to 0. Under Option Strict Off the integer is converted to the
	''' text "0".
	''' </summary>
	Private Sub vynuluj()
		Dim i As Object
		
		For i = 0 To 10
			lblperc(i).Text = 0
			lblhod(i).Text = 0
			lblsmen(i).Text = 0
		Next i

		For i = 14 To 14
			lblperc(i).Text = 0
			lblhod(i).Text = 0
			lblsmen(i).Text = 0
		Next i

		For i = 16 To 17
			lblperc(i).Text = 0
			lblhod(i).Text = 0
			lblsmen(i).Text = 0
		Next i

		Lbldochspoluhod.Text = 0
		lbldochspolusmien.Text = 0

		lblopperc(1).Text = 0
		lbloppocet(1).Text = 0
		lbloppocet(0).Text = 0
		lblopppocet(0).Text = 0

		For i = 1 To 2
			lbloppperc(i).Text = 0
			lblopppocet(i).Text = 0
		Next i

	End Sub

    ''' <summary>
    ''' Command3 is a two-button control array whose buttons swap visibility, so the collapse (0)
    ''' and expand (1) actions alternate. Each action shifts the controls by the same 4400 twips in
    ''' opposite directions.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Dim Index As Short = Command3.GetIndex(eventSender)
        Dim posunx As Short
        If Index = 0 Then
            posunx = 4400
            Frame1.Visible = False
            SSTab1.Visible = False
            Command3(0).Visible = False
            Command3(1).Visible = True

            ' Positions are converted to twips, shifted, and converted back to pixels. At 15 twips
            ' per pixel, 4400 twips is about 293 pixels, so rounding can move a control by a pixel
            ' after repeated toggles.
            Opthod(0).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Opthod(0).Left) - posunx)
            Opthod(1).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Opthod(1).Left) - posunx)

            Chartfx1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx1.Left) - posunx)
            ' Chartfx1 widens by the same amount it moves left, so its right edge stays fixed and
            ' it fills the space freed by Frame1 and SSTab1.
            Chartfx1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx1.Width) + posunx)

            Chartfx2.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx2.Left) - posunx)
            Chartfx3.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx3.Left) - posunx)

            Toolbar1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Toolbar1.Left) - posunx)
        End If
        If Index = 1 Then
            posunx = -4400
            Frame1.Visible = True
            SSTab1.Visible = True
            Command3(0).Visible = True
            Command3(1).Visible = False

            Opthod(0).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Opthod(0).Left) - posunx)
            Opthod(1).Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Opthod(1).Left) - posunx)

            Chartfx1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx1.Left) - posunx)
            Chartfx1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx1.Width) + posunx)
            Chartfx2.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx2.Left) - posunx)
            Chartfx3.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Chartfx3.Left) - posunx)
            Toolbar1.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Toolbar1.Left) - posunx)
        End If
        ' The picture boxes follow their charts after either branch, so they stay aligned with
        ' them in both layouts.
        Picture1.Left = Chartfx1.Left
        Picture1.Width = Chartfx1.Width
        Picture2.Left = Chartfx2.Left
        Picture3.Left = Chartfx3.Left
    End Sub
End Class
