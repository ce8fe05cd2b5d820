Option Strict Off
Option Explicit On
Module Module3

    ' Asks for a database file name; "" when the dialog is cancelled.
    Public Function GetFileName(ByVal ulozit As Boolean) As String
        Dim dlg As System.Windows.Forms.FileDialog
        If ulozit Then dlg = frmMain.dlgCommonDialog1 Else dlg = frmMain.dlgCommonDialog
        dlg.FileName = ""
        dlg.Filter = "Všetky súbory (*.*)|*.*|Databázové súbory (*.tin)|*.tin"
        dlg.FilterIndex = 2
        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return ""
        Return dlg.FileName
    End Function

    ' ISO 8601 week of datum; rok receives the year the week belongs to.
    Public Function ISOWeekNum(ByVal datum As Date, ByRef rok As Short) As Short
        Dim stvrtok As Date = DateAdd(DateInterval.Day, 4 - Weekday(datum, FirstDayOfWeek.Monday), datum)
        rok = Year(stvrtok)
        Return (DatePart(DateInterval.DayOfYear, stvrtok) - 1) \ 7 + 1
    End Function

    ' Monday of ISO week tyzden of year rok (4 January always lies in week 1).
    Public Function zisti_pondelok(ByVal tyzden As Short, ByVal rok As Short) As Date
        Dim jan4 As Date = DateSerial(rok, 1, 4)
        Return DateAdd(DateInterval.Day, 7 * (tyzden - 1) - (Weekday(jan4, FirstDayOfWeek.Monday) - 1), jan4)
    End Function

    ' A click in the attendance grid hides every in-place editor, as scrolling does.
    Public Sub dbgDoch_Click()
        With frmMain
            .combo1.Visible = False
            .UserControl11.Visible = False
            .Combo3.Visible = False
            .combo4.Visible = False
            .TextFix1.Visible = False
            .Textt1.Visible = False
            .Pocet1.Visible = False
        End With
    End Sub

    ' The controls of frmMain that the attendance views fill: measuring label, close button,
    ' summary grid and its scroll box. True means there is nothing to show.
    Public Function GetViewControls(ByRef popis As System.Windows.Forms.Label, ByRef tlacidlo As System.Windows.Forms.Button, ByRef dbgDoch1 As AxMSFlexGridLib.AxMSFlexGrid, ByRef posuvnik As AxScrollBoxXControl1.AxScrollBoxX, ByRef sql As String, ByVal hlavny As Boolean) As Boolean
        popis = frmMain.Label4
        tlacidlo = frmMain.cmdCloseDoch
        dbgDoch1 = frmMain.dbgSumar
        posuvnik = frmMain.ScrollBoxX3
        Return datadb Is Nothing
    End Function

    Public Sub GetMainGrid(ByRef dbgDoch As AxMSFlexGridLib.AxMSFlexGrid)
        dbgDoch = frmMain.dbgDoch
    End Sub

    Public Sub ShowSumarIgnoringSettings()
        ShowSumar(True)
    End Sub

    Public Sub ResizeMainForm()
        frmMain.frmMain_Resize(frmMain, New System.EventArgs())
    End Sub

    Public Sub GetAbsenceViewControls(ByRef popis As System.Windows.Forms.Label, ByRef grid As AxMSFlexGridLib.AxMSFlexGrid, ByRef meraj As System.Windows.Forms.Label, ByRef tlacidlo As System.Windows.Forms.Button, ByRef sumar As Boolean)
        popis = frmMain.lblDoch
        grid = frmMain.dbgDoch
        meraj = frmMain.Label4
        tlacidlo = frmMain.cmdCloseDoch
        sumar = True
    End Sub

    ' The saved reasons are shown again in the grid's reason pickers.
    Public Sub RefreshReasonPickers()
        uprav_combo1_combo2_combo4(frmMain.combo1, frmMain.UserControl11, frmMain.combo4)
    End Sub
End Module
