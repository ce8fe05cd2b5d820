' Lets the user enter a date and time, then lists the stamp records whose time1 or time2 falls at
' or after that moment, joined with person names, in a four-column grid. Command1 and the Enter
' key in Text1 both run the same search. Resize keeps the scroll box, the buttons and the grid
' columns in proportion to the window. The mouse wheel over the scroll box moves the grid one row
' at a time.
Option Strict Off
Option Explicit On
Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Public Class frmfind
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Date part and time part of Text1. They are filled by the search handler just before being
    ''' placed into the query.
    ''' </summary>
    Dim Datum As Date
    Dim Cas As Date

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        MSFlexGrid1.Rows = 1
        MSFlexGrid1.set_TextArray(0, "Deň")
        MSFlexGrid1.set_TextArray(1, "Príchod")
        MSFlexGrid1.set_TextArray(2, "Odchod")
        MSFlexGrid1.set_TextArray(3, "Meno")

        ' Input that cannot be parsed jumps to cislo and shows a message. After parsing, errors in
        ' the query and the grid filling are passed over without stopping.
        On Error GoTo cislo
        Datum = DateValue(Text1.Text)
        Cas = TimeValue(Text1.Text)
        On Error Resume Next
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        SetWorkState("prebieha vyhladávanie údajov")
        Dim Od As Short

        Dim rs1 As Recordset
        ' A record matches if time1 or time2 is on a later day than Datum, or on the same day at a
        ' time of Cas or later. Records must also have smena below 3 and type of 2 or less.
        rs1 = datadb.OpenRecordset("select persons.name, peciatky.time1, peciatky.time2, peciatky.date  from peciatky,persons where peciatky.pindex=persons.pindex and  (((datevalue(time1)>datevalue('" & Datum & "')) or ((datevalue(time1)=datevalue('" & Datum & "')) and (timevalue(time1)>=timevalue('" & Cas & "')))) or ((datevalue(time2)>datevalue('" & Datum & "')) or ((datevalue(time2)=datevalue('" & Datum & "')) and (timevalue(time2)>=timevalue('" & Cas & "'))))) and smena<3 and type<=2")
        If Not rs1 Is Nothing AndAlso Not rs1.EOF Then
            ' Moving to the last record before reading RecordCount makes DAO count every row. The
            ' grid gets one extra row for the header.
            rs1.MoveLast()
            MSFlexGrid1.Rows = rs1.RecordCount + 1
            rs1.MoveFirst()
            Od = 1
            While Not rs1.EOF
                ' TextArray is indexed as row*4+column. For example, Od=2 fills cells 8 to 11 with
                ' day, arrival, departure and name.
                MSFlexGrid1.set_TextArray(Od * 4, rs1.Fields(3).Value)
                ' Arrival is shown only when time1 itself is at or after the entered moment. A row
                ' matched through time2 alone leaves it blank.
                If CDate(rs1.Fields(1).Value) >= CDate(Text1.Text) Then MSFlexGrid1.set_TextArray((Od * 4) + 1, rs1.Fields(1).Value)
                MSFlexGrid1.set_TextArray((Od * 4) + 2, rs1.Fields(2).Value)
                MSFlexGrid1.set_TextArray((Od * 4) + 3, rs1.Fields(0).Value)
                Od = Od + 1
                rs1.MoveNext()
            End While
        End If
        rs1.Close()
        SetWorkState("")
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
cislo:
        msgbox1("Chybny údaj", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    Private Sub frmfind_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MSFlexGrid1.set_TextArray(0, frmfind_0)
        MSFlexGrid1.set_TextArray(1, frmfind_1)
        MSFlexGrid1.set_TextArray(2, frmfind_2)
        MSFlexGrid1.set_TextArray(3, frmfind_3)

        MSFlexGrid1.Rows = 1
        ' Prefilling with the current date and time makes the default search start from now.
        Text1.Text = Now
        Me.Text = frmcaption
        Command1.Text = frmcommand1
        Command2.Text = novyzamzrus
        Label2.Text = frmfindlabel2
    End Sub

    Private Sub frmfind_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        ' In twips, the scroll box fills the form less a 200 right margin and an 800 bottom
        ' margin, clamped at zero.
        ScrollBoxX1.Width = VB6.TwipsToPixelsX(IIf(VB6.PixelsToTwipsX(Me.Width) - 200 - VB6.PixelsToTwipsX(ScrollBoxX1.Left) > 0, VB6.PixelsToTwipsX(Me.Width) - 200 - VB6.PixelsToTwipsX(ScrollBoxX1.Left), 0))
        ScrollBoxX1.Height = VB6.TwipsToPixelsY(IIf(VB6.PixelsToTwipsY(Me.Height) - 800 - VB6.PixelsToTwipsY(ScrollBoxX1.Top) > 0, VB6.PixelsToTwipsY(Me.Height) - 800 - VB6.PixelsToTwipsY(ScrollBoxX1.Top), 0))

        Command2.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX1.Height) + VB6.PixelsToTwipsY(ScrollBoxX1.Top) + 70)
        Command1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(ScrollBoxX1.Height) + VB6.PixelsToTwipsY(ScrollBoxX1.Top) + 70)

        ' Command2's right edge lines up with the scroll box, using Command1's width. Command1
        ' sits 100 twips to its left.
        Command2.Left = VB6.TwipsToPixelsX(IIf(VB6.PixelsToTwipsX(ScrollBoxX1.Left) + VB6.PixelsToTwipsX(ScrollBoxX1.Width) - VB6.PixelsToTwipsX(Command1.Width) > 0, VB6.PixelsToTwipsX(ScrollBoxX1.Left) + VB6.PixelsToTwipsX(ScrollBoxX1.Width) - VB6.PixelsToTwipsX(Command1.Width), 0))
        Command1.Left = VB6.TwipsToPixelsX(IIf(VB6.PixelsToTwipsX(Command2.Left) - VB6.PixelsToTwipsX(Command1.Width) - 100 > 0, VB6.PixelsToTwipsX(Command2.Left) - VB6.PixelsToTwipsX(Command1.Width) - 100, 0))


        MSFlexGrid1.Width = ScrollBoxX1.Width
        MSFlexGrid1.Height = ScrollBoxX1.Height

        ' Columns split the grid width 5:9:9:10 out of 33, less 30 twips each. A 6600-twip grid
        ' gives 970, 1770, 1770 and 1970.
        MSFlexGrid1.set_ColWidth(0, IIf(CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 5 / 33 - 30) > 0, CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 5 / 33 - 30), 0))
        MSFlexGrid1.set_ColWidth(1, IIf(CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 9 / 33 - 30) > 0, CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 9 / 33 - 30), 0))
        MSFlexGrid1.set_ColWidth(2, IIf(CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 9 / 33 - 30) > 0, CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 9 / 33 - 30), 0))
        MSFlexGrid1.set_ColWidth(3, IIf(CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 10 / 33 - 30) > 0, CShort(VB6.PixelsToTwipsX(MSFlexGrid1.Width) * 10 / 33 - 30), 0))
    End Sub

    Private Sub ScrollBoxX1_onmousewheelEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxScrollBoxXControl1.IScrollBoxXEvents_onmousewheelEvent) Handles ScrollBoxX1.onmousewheel
        ' Wheeling down stops at the last row. Wheeling up stops once TopRow reaches FixedRows.
        If eventArgs.wheeldelta < 0 Then
            If MSFlexGrid1.TopRow < MSFlexGrid1.Rows - 1 Then
                MSFlexGrid1.TopRow = MSFlexGrid1.TopRow + 1
            End If
        ElseIf MSFlexGrid1.TopRow > MSFlexGrid1.FixedRows Then
            MSFlexGrid1.TopRow = MSFlexGrid1.TopRow - 1
        End If
    End Sub
    Private Sub Text1_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim ShiftState As Short = eventArgs.KeyData \ &H10000
        ' Enter runs the same search as Command1.
        If KeyCode = System.Windows.Forms.Keys.Return Then
            Call Command1_Click(Command1, New System.EventArgs())
        End If
    End Sub
End Class
