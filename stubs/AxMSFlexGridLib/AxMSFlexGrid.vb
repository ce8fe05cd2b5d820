' Stand-in for Microsoft's FlexGrid ActiveX control (AxMSFlexGridLib.AxMSFlexGrid) – only the members Dochádzkomer
' calls, as a plain WinForms control that keeps its cells and draws them itself. Sizes and positions are in twips
' (15 twips to a pixel), as the code expects.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxMSFlexGridLib

    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Integer = 15
        Private Const DefaultColTwips As Integer = 960
        Private Const AlignGeneral As Short = 9

        Private Class CellStyle
            Public Bold As Boolean?
            Public FontName As String
            Public Alignment As Short?
            Public BackColor As Color?
        End Class

        Private cells As List(Of String())
        Private colW As List(Of Integer)
        Private colAlign As List(Of Short)
        Private rowH As List(Of Integer)
        Private mergeRows As List(Of Boolean)
        Private styles As Dictionary(Of Long, CellStyle)
        Private fonts As Dictionary(Of String, Font)
        Private nCols As Integer
        Private curRow, curCol, selCol As Integer
        Private nFixedRows As Integer
        Private firstRow As Integer
        Private firstCol As Integer
        Private redrawOn As Boolean = True
        Private layoutDirty As Boolean = True
        Private mergeMode As MSFlexGridLib.MergeCellsSettings = MSFlexGridLib.MergeCellsSettings.flexMergeNever
        Private lastMouse As Point
        Private inScrollSync As Boolean
        Private WithEvents vScroll As VScrollBar
        Private WithEvents hScroll As HScrollBar

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Event KeyPressEvent As DMSFlexGridEvents_KeyPressEventHandler
        Public Event KeyDownEvent As DMSFlexGridEvents_KeyDownEventHandler
        Public Event KeyUpEvent As DMSFlexGridEvents_KeyUpEventHandler
        Public Event MouseMoveEvent As DMSFlexGridEvents_MouseMoveEventHandler
        Public Event Scroll As EventHandler

        Public Sub New()
            cells = New List(Of String())
            colW = New List(Of Integer)
            colAlign = New List(Of Short)
            rowH = New List(Of Integer)
            mergeRows = New List(Of Boolean)
            styles = New Dictionary(Of Long, CellStyle)
            fonts = New Dictionary(Of String, Font)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            vScroll = New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
            hScroll = New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}
            Controls.Add(vScroll)
            Controls.Add(hScroll)
            ' The control's defaults: two rows, the first fixed, and two columns.
            Cols = 2
            Rows = 2
            FixedRows = 1
            ' The current column starts at 0 because this stub has no fixed columns and no
            ' FixedCols property. The real control defaults to one fixed column, with the current
            ' cell at Row 1, Col 1.
            curRow = 1
            firstRow = 1
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Design-time state of the ActiveX control; none is kept here, so Nothing is accepted and ignored.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State
            Get
                ' In this stub OcxState always reads as Nothing and the setter drops the value. In
                ' a real AxHost wrapper, OcxState carries the control's saved design-time
                ' properties.
                Return Nothing
            End Get
            Set(ByVal value As AxHost.State)
            End Set
        End Property

        ' ---------------------------------------------------------------- size of the grid

        Public Property Rows As Integer
            Get
                Return cells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Row value")
                While cells.Count < value
                    cells.Add(NewRow())
                    rowH.Add(-1)
                    mergeRows.Add(False)
                End While
                If cells.Count > value Then
                    cells.RemoveRange(value, cells.Count - value)
                    rowH.RemoveRange(value, rowH.Count - value)
                    mergeRows.RemoveRange(value, mergeRows.Count - value)
                    PruneStyles()
                End If
                ' Fixed rows stay below Rows.
                If nFixedRows >= value Then nFixedRows = Math.Max(0, value - 1)
                If curRow >= value Then curRow = value - 1
                If curRow < 0 AndAlso value > 0 Then curRow = Math.Min(nFixedRows, value - 1)
                If firstRow < nFixedRows Then firstRow = nFixedRows
                Changed(True)
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return nCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid Col value")
                For r As Integer = 0 To cells.Count - 1
                    Dim old As String() = cells(r)
                    Dim nw As String() = New String(value - 1) {}
                    For c As Integer = 0 To value - 1
                        nw(c) = If(c < old.Length, old(c), "")
                    Next
                    cells(r) = nw
                Next
                While colW.Count < value
                    colW.Add(-1)
                    colAlign.Add(AlignGeneral)
                End While
                If colW.Count > value Then
                    colW.RemoveRange(value, colW.Count - value)
                    colAlign.RemoveRange(value, colAlign.Count - value)
                End If
                nCols = value
                PruneStyles()
                If curCol >= value Then curCol = value - 1
                If curCol < 0 AndAlso value > 0 Then curCol = 0
                If selCol >= value OrElse selCol < 0 Then selCol = curCol
                If firstCol >= value Then firstCol = Math.Max(0, value - 1)
                Changed(True)
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return nFixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse (value > 0 AndAlso value >= cells.Count) Then Throw New ArgumentException("Invalid FixedRows value")
                nFixedRows = value
                If firstRow < value Then firstRow = value
                Changed(True)
            End Set
        End Property

        Public Sub Clear()
            For Each rowCells As String() In cells
                For c As Integer = 0 To rowCells.Length - 1
                    rowCells(c) = ""
                Next
            Next
            styles.Clear()
            Changed(False)
        End Sub

        ' ---------------------------------------------------------------- current cell and selection

        Public Property Row As Integer
            Get
                Return curRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= cells.Count Then Throw New ArgumentException("Invalid Row value")
                curRow = value
                Changed(False)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return curCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= nCols Then Throw New ArgumentException("Invalid Col value")
                curCol = value
                selCol = value
                Changed(False)
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return selCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= nCols Then Throw New ArgumentException("Invalid Col value")
                selCol = value
                Changed(False)
            End Set
        End Property

        ''' <summary>Text of the current cell (Row, Col).</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Overrides Property Text As String
            Get
                If cells Is Nothing OrElse curRow < 0 OrElse curCol < 0 Then Return ""
                Return cells(curRow)(curCol)
            End Get
            Set(ByVal value As String)
                If cells Is Nothing Then Return
                CheckCell(curRow, curCol)
                cells(curRow)(curCol) = If(value, "")
                Changed(False)
            End Set
        End Property

        ''' <summary>Text of any cell; index = row * Cols + col.</summary>
        Public Property TextArray(ByVal index As Integer) As String
            Get
                CheckIndex(index)
                Return cells(index \ nCols)(index Mod nCols)
            End Get
            Set(ByVal value As String)
                CheckIndex(index)
                cells(index \ nCols)(index Mod nCols) = If(value, "")
                Changed(False)
            End Set
        End Property

        Public Property MergeCells As MSFlexGridLib.MergeCellsSettings
            Get
                Return mergeMode
            End Get
            Set(ByVal value As MSFlexGridLib.MergeCellsSettings)
                mergeMode = value
                Changed(False)
            End Set
        End Property

        Public Property MergeRow(ByVal index As Integer) As Boolean
            Get
                CheckRow(index)
                Return mergeRows(index)
            End Get
            Set(ByVal value As Boolean)
                CheckRow(index)
                mergeRows(index) = value
                Changed(False)
            End Set
        End Property

        ' ---------------------------------------------------------------- columns and rows

        ''' <summary>Column width in twips; 0 hides the column, -1 restores the default.</summary>
        Public Property ColWidth(ByVal index As Integer) As Integer
            Get
                CheckCol(index)
                Return If(colW(index) < 0, DefaultColTwips, colW(index))
            End Get
            Set(ByVal value As Integer)
                CheckCol(index)
                colW(index) = If(value < -1, 0, value)
                Changed(True)
            End Set
        End Property

        ''' <summary>Row height in twips; 0 hides the row, -1 restores the default.</summary>
        Public Property RowHeight(ByVal index As Integer) As Integer
            Get
                CheckRow(index)
                Return If(rowH(index) < 0, DefaultRowTwips(), rowH(index))
            End Get
            Set(ByVal value As Integer)
                CheckRow(index)
                rowH(index) = If(value < -1, 0, value)
                Changed(True)
            End Set
        End Property

        ''' <summary>0–8: left/centre/right × top/centre/bottom; 9: text left, numbers right.</summary>
        Public Property ColAlignment(ByVal index As Integer) As Short
            Get
                CheckCol(index)
                Return colAlign(index)
            End Get
            Set(ByVal value As Short)
                CheckCol(index)
                colAlign(index) = value
                Changed(False)
            End Set
        End Property

        ''' <summary>True while any part of the column shows in the visible area.</summary>
        Public ReadOnly Property ColIsVisible(ByVal index As Integer) As Boolean
            Get
                CheckCol(index)
                If ColPx(index) = 0 OrElse index < firstCol Then Return False
                Dim x As Integer = 0
                For c As Integer = firstCol To index - 1
                    x += ColPx(c)
                Next
                Return x < ViewWidth()
            End Get
        End Property

        Public Property TopRow As Integer
            Get
                Return firstRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Math.Max(cells.Count, 1) Then Throw New ArgumentException("Invalid Row value")
                SetTop(value)
            End Set
        End Property

        Public Property Redraw As Boolean
            Get
                Return redrawOn
            End Get
            Set(ByVal value As Boolean)
                redrawOn = value
                If value Then Changed(False)
            End Set
        End Property

        ' ---------------------------------------------------------------- format of the current cell

        Public Property CellAlignment As Short
            Get
                CheckCell(curRow, curCol)
                Dim s As CellStyle = GetStyle(curRow, curCol, False)
                Return If(s IsNot Nothing AndAlso s.Alignment.HasValue, s.Alignment.Value, colAlign(curCol))
            End Get
            Set(ByVal value As Short)
                CheckCell(curRow, curCol)
                GetStyle(curRow, curCol, True).Alignment = value
                Changed(False)
            End Set
        End Property

        Public Property CellFontBold As Boolean
            Get
                CheckCell(curRow, curCol)
                Dim s As CellStyle = GetStyle(curRow, curCol, False)
                Return If(s IsNot Nothing AndAlso s.Bold.HasValue, s.Bold.Value, Font.Bold)
            End Get
            Set(ByVal value As Boolean)
                CheckCell(curRow, curCol)
                GetStyle(curRow, curCol, True).Bold = value
                Changed(False)
            End Set
        End Property

        Public Property CellFontName As String
            Get
                CheckCell(curRow, curCol)
                Dim s As CellStyle = GetStyle(curRow, curCol, False)
                Return If(s IsNot Nothing AndAlso s.FontName IsNot Nothing, s.FontName, Font.Name)
            End Get
            Set(ByVal value As String)
                CheckCell(curRow, curCol)
                GetStyle(curRow, curCol, True).FontName = value
                Changed(False)
            End Set
        End Property

        ''' <summary>
        ''' The real control offers this as the public CellBackColor. Here it is protected and named
        ''' CurrentCellBackColor, so code outside a subclass cannot colour a cell.
        ''' </summary>
        Protected Property CurrentCellBackColor As Color
            Get
                CheckCell(curRow, curCol)
                Dim s As CellStyle = GetStyle(curRow, curCol, False)
                Return If(s IsNot Nothing AndAlso s.BackColor.HasValue, s.BackColor.Value, BackColor)
            End Get
            Set(ByVal value As Color)
                CheckCell(curRow, curCol)
                GetStyle(curRow, curCol, True).BackColor = value
                Changed(False)
            End Set
        End Property

        ' ---------------------------------------------------------------- position of the current cell (twips, client area)

        Public ReadOnly Property CellLeft As Integer
            Get
                CheckCell(curRow, curCol)
                Dim x As Integer = 0
                If curCol >= firstCol Then
                    For c As Integer = firstCol To curCol - 1
                        x += ColPx(c)
                    Next
                Else
                    For c As Integer = curCol To firstCol - 1
                        x -= ColPx(c)
                    Next
                End If
                Return x * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellTop As Integer
            Get
                CheckCell(curRow, curCol)
                Return RowY(curRow) * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellWidth As Integer
            Get
                CheckCell(curRow, curCol)
                Return ColPx(curCol) * TwipsPerPixel
            End Get
        End Property

        Public ReadOnly Property CellHeight As Integer
            Get
                CheckCell(curRow, curCol)
                Return RowPx(curRow) * TwipsPerPixel
            End Get
        End Property

        ''' <summary>Row under the mouse pointer (last position seen).</summary>
        <Browsable(False)>
        Public ReadOnly Property MouseRow As Integer
            Get
                Dim r, c As Integer
                HitTest(lastMouse, r, c)
                Return r
            End Get
        End Property

        <Browsable(False)>
        Public ReadOnly Property MouseCol As Integer
            Get
                Dim r, c As Integer
                HitTest(lastMouse, r, c)
                Return c
            End Get
        End Property

        ' ---------------------------------------------------------------- helpers

        Private Function NewRow() As String()
            Dim a As String() = New String(nCols - 1) {}
            For c As Integer = 0 To nCols - 1
                a(c) = ""
            Next
            Return a
        End Function

        Private Sub CheckIndex(ByVal index As Integer)
            If nCols = 0 OrElse index < 0 OrElse index >= cells.Count * nCols Then Throw New ArgumentOutOfRangeException("index", "Subscript out of range")
        End Sub

        Private Sub CheckRow(ByVal index As Integer)
            If index < 0 OrElse index >= cells.Count Then Throw New ArgumentException("Invalid Row value")
        End Sub

        Private Sub CheckCol(ByVal index As Integer)
            If index < 0 OrElse index >= nCols Then Throw New ArgumentException("Invalid Col value")
        End Sub

        Private Sub CheckCell(ByVal r As Integer, ByVal c As Integer)
            CheckRow(r)
            CheckCol(c)
        End Sub

        Private Function Key(ByVal r As Integer, ByVal c As Integer) As Long
            Return CLng(r) * 65536L + c
        End Function

        Private Function GetStyle(ByVal r As Integer, ByVal c As Integer, ByVal create As Boolean) As CellStyle
            Dim s As CellStyle = Nothing
            If Not styles.TryGetValue(Key(r, c), s) AndAlso create Then
                s = New CellStyle()
                styles(Key(r, c)) = s
            End If
            Return s
        End Function

        Private Sub PruneStyles()
            If styles Is Nothing OrElse styles.Count = 0 Then Return
            Dim gone As New List(Of Long)
            For Each k As Long In styles.Keys
                If k \ 65536L >= cells.Count OrElse k Mod 65536L >= nCols Then gone.Add(k)
            Next
            For Each k As Long In gone
                styles.Remove(k)
            Next
        End Sub

        Private Function DefaultRowTwips() As Integer
            Return (Font.Height + 3) * TwipsPerPixel
        End Function

        Private Function ColPx(ByVal c As Integer) As Integer
            Dim t As Integer = If(colW(c) < 0, DefaultColTwips, colW(c))
            Return CInt(Math.Round(t / TwipsPerPixel))
        End Function

        Private Function RowPx(ByVal r As Integer) As Integer
            Dim t As Integer = If(rowH(r) < 0, DefaultRowTwips(), rowH(r))
            Return CInt(Math.Round(t / TwipsPerPixel))
        End Function

        Private Function FixedHeight() As Integer
            Dim h As Integer = 0
            For r As Integer = 0 To nFixedRows - 1
                h += RowPx(r)
            Next
            Return h
        End Function

        ''' <summary>Top of row r in pixels, as it is placed with the current scrolling.</summary>
        Private Function RowY(ByVal r As Integer) As Integer
            Dim y As Integer = 0
            If r < nFixedRows Then
                For i As Integer = 0 To r - 1
                    y += RowPx(i)
                Next
                Return y
            End If
            y = FixedHeight()
            If r >= firstRow Then
                For i As Integer = firstRow To r - 1
                    y += RowPx(i)
                Next
            Else
                For i As Integer = r To firstRow - 1
                    y -= RowPx(i)
                Next
            End If
            Return y
        End Function

        Private Function ViewWidth() As Integer
            Return ClientSize.Width - If(vScroll.Visible, vScroll.Width, 0)
        End Function

        Private Function ViewHeight() As Integer
            Return ClientSize.Height - If(hScroll.Visible, hScroll.Height, 0)
        End Function

        ''' <summary>Highest TopRow that still fills the view down to the last row.</summary>
        Private Function MaxTopRow(ByVal viewH As Integer) As Integer
            Dim avail As Integer = viewH - FixedHeight()
            Dim t As Integer = cells.Count - 1
            If t < nFixedRows Then Return nFixedRows
            Dim used As Integer = RowPx(t)
            While t - 1 >= nFixedRows AndAlso used + RowPx(t - 1) <= avail
                t -= 1
                used += RowPx(t)
            End While
            Return t
        End Function

        Private Function MaxLeftCol(ByVal viewW As Integer) As Integer
            Dim t As Integer = nCols - 1
            If t < 0 Then Return 0
            Dim used As Integer = ColPx(t)
            While t - 1 >= 0 AndAlso used + ColPx(t - 1) <= viewW
                t -= 1
                used += ColPx(t)
            End While
            Return t
        End Function

        Private Sub SetTop(ByVal value As Integer)
            Dim maxTop As Integer = MaxTopRow(ViewHeight())
            If value > maxTop Then value = maxTop
            If value < nFixedRows Then value = nFixedRows
            If value <> firstRow Then
                firstRow = value
                Changed(True)
                RaiseEvent Scroll(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub SetLeft(ByVal value As Integer)
            Dim maxLeft As Integer = MaxLeftCol(ViewWidth())
            If value > maxLeft Then value = maxLeft
            If value < 0 Then value = 0
            If value <> firstCol Then
                firstCol = value
                Changed(True)
                RaiseEvent Scroll(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub Changed(ByVal layout As Boolean)
            If layout Then layoutDirty = True
            If vScroll Is Nothing OrElse Not redrawOn Then Return
            If layoutDirty Then UpdateScrollBars()
            Invalidate()
        End Sub

        Private Sub UpdateScrollBars()
            layoutDirty = False
            Dim totalH As Integer = 0
            For r As Integer = 0 To cells.Count - 1
                totalH += RowPx(r)
                If totalH > ClientSize.Height Then Exit For
            Next
            Dim totalW As Integer = 0
            For c As Integer = 0 To nCols - 1
                totalW += ColPx(c)
                If totalW > ClientSize.Width Then Exit For
            Next
            Dim needV As Boolean = totalH > ClientSize.Height
            Dim needH As Boolean = totalW > ClientSize.Width - If(needV, vScroll.Width, 0)
            If needH AndAlso Not needV Then needV = totalH > ClientSize.Height - hScroll.Height
            inScrollSync = True
            Try
                If vScroll.Visible <> needV Then vScroll.Visible = needV
                If hScroll.Visible <> needH Then hScroll.Visible = needH
                Dim maxTop As Integer = MaxTopRow(ViewHeight())
                If firstRow > maxTop Then firstRow = Math.Max(maxTop, nFixedRows)
                If needV Then
                    Dim page As Integer = Math.Max(1, cells.Count - maxTop)
                    vScroll.Minimum = nFixedRows
                    vScroll.Maximum = maxTop + page - 1
                    vScroll.LargeChange = page
                    vScroll.SmallChange = 1
                    vScroll.Value = Math.Min(Math.Max(firstRow, nFixedRows), maxTop)
                End If
                Dim maxLeft As Integer = MaxLeftCol(ViewWidth())
                If firstCol > maxLeft Then firstCol = maxLeft
                If needH Then
                    Dim page As Integer = Math.Max(1, nCols - maxLeft)
                    hScroll.Minimum = 0
                    hScroll.Maximum = maxLeft + page - 1
                    hScroll.LargeChange = page
                    hScroll.SmallChange = 1
                    hScroll.Value = Math.Min(firstCol, maxLeft)
                End If
            Finally
                inScrollSync = False
            End Try
        End Sub

        Private Sub vScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles vScroll.ValueChanged
            If Not inScrollSync Then SetTop(vScroll.Value)
        End Sub

        Private Sub hScroll_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles hScroll.ValueChanged
            If Not inScrollSync Then SetLeft(hScroll.Value)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If cells IsNot Nothing Then Changed(True)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            If fonts IsNot Nothing Then fonts.Clear()
            MyBase.OnFontChanged(e)
            If cells IsNot Nothing Then Changed(True)
        End Sub

        ''' <summary>Visible rows with their top in pixels: the fixed rows, then from TopRow down.</summary>
        Private Function VisibleRows(ByVal viewH As Integer) As List(Of KeyValuePair(Of Integer, Integer))
            Dim list As New List(Of KeyValuePair(Of Integer, Integer))
            Dim y As Integer = 0
            For r As Integer = 0 To cells.Count - 1
                If r = nFixedRows AndAlso firstRow > r Then r = firstRow
                If r >= cells.Count OrElse y >= viewH Then Exit For
                list.Add(New KeyValuePair(Of Integer, Integer)(r, y))
                y += RowPx(r)
            Next
            Return list
        End Function

        Private Function VisibleCols(ByVal viewW As Integer) As List(Of KeyValuePair(Of Integer, Integer))
            Dim list As New List(Of KeyValuePair(Of Integer, Integer))
            Dim x As Integer = 0
            For c As Integer = firstCol To nCols - 1
                If x >= viewW Then Exit For
                list.Add(New KeyValuePair(Of Integer, Integer)(c, x))
                x += ColPx(c)
            Next
            Return list
        End Function

        ''' <summary>Cell under a point; past the last row or column gives the last one shown.</summary>
        Private Sub HitTest(ByVal p As Point, ByRef row As Integer, ByRef col As Integer)
            row = -1
            col = -1
            For Each kv As KeyValuePair(Of Integer, Integer) In VisibleRows(ViewHeight())
                If RowPx(kv.Key) = 0 Then Continue For
                row = kv.Key
                If p.Y < kv.Value + RowPx(kv.Key) Then Exit For
            Next
            For Each kv As KeyValuePair(Of Integer, Integer) In VisibleCols(ViewWidth())
                If ColPx(kv.Key) = 0 Then Continue For
                col = kv.Key
                If p.X < kv.Value + ColPx(kv.Key) Then Exit For
            Next
        End Sub

        Private Function CellFont(ByVal s As CellStyle) As Font
            If s Is Nothing OrElse (s.FontName Is Nothing AndAlso Not s.Bold.HasValue) Then Return Font
            Dim name As String = If(s.FontName, Font.Name)
            Dim bold As Boolean = If(s.Bold.HasValue, s.Bold.Value, Font.Bold)
            Dim k As String = name & "|" & bold.ToString()
            Dim f As Font = Nothing
            If Not fonts.TryGetValue(k, f) Then
                f = New Font(name, Font.Size, If(bold, FontStyle.Bold, FontStyle.Regular))
                fonts(k) = f
            End If
            Return f
        End Function

        Private Shared Function AlignFlags(ByVal a As Short, ByVal text As String) As TextFormatFlags
            Dim f As TextFormatFlags = TextFormatFlags.NoPrefix Or TextFormatFlags.SingleLine
            If a < 0 OrElse a > 8 Then
                Dim d As Double
                Return f Or TextFormatFlags.VerticalCenter Or If(Double.TryParse(text, d), TextFormatFlags.Right, TextFormatFlags.Left)
            End If
            Select Case a \ 3
                Case 0 : f = f Or TextFormatFlags.Left
                Case 1 : f = f Or TextFormatFlags.HorizontalCenter
                Case Else : f = f Or TextFormatFlags.Right
            End Select
            Select Case a Mod 3
                Case 0 : f = f Or TextFormatFlags.Top
                Case 1 : f = f Or TextFormatFlags.VerticalCenter
                Case Else : f = f Or TextFormatFlags.Bottom
            End Select
            Return f
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            If Not redrawOn Then Return
            If layoutDirty Then UpdateScrollBars()
            Dim g As Graphics = e.Graphics
            Dim viewW As Integer = ViewWidth()
            Dim viewH As Integer = ViewHeight()
            g.FillRectangle(SystemBrushes.AppWorkspace, 0, 0, ClientSize.Width, ClientSize.Height)
            Dim visCols As List(Of KeyValuePair(Of Integer, Integer)) = VisibleCols(viewW)
            Dim selMin As Integer = Math.Min(curCol, selCol)
            Dim selMax As Integer = Math.Max(curCol, selCol)
            Using dataLine As New Pen(Color.Silver), fixedLine As New Pen(SystemColors.ControlDark)
                For Each rv As KeyValuePair(Of Integer, Integer) In VisibleRows(viewH)
                    Dim r As Integer = rv.Key
                    Dim y As Integer = rv.Value
                    Dim h As Integer = RowPx(r)
                    If h = 0 Then Continue For
                    Dim isFixed As Boolean = r < nFixedRows
                    ' The stub merges only sideways within rows marked by MergeRow. The real
                    ' control also merges down columns marked by MergeCol, which this stub lacks.
                    ' Only flexMergeRestrictRows gets a restriction here (see MergeAllowed), so
                    ' flexMergeRestrictColumns and flexMergeRestrictAll merge as freely as
                    ' flexMergeFree.
                    Dim canMerge As Boolean = mergeMode <> MSFlexGridLib.MergeCellsSettings.flexMergeNever AndAlso mergeRows(r)
                    Dim i As Integer = 0
                    While i < visCols.Count
                        Dim c As Integer = visCols(i).Key
                        Dim x As Integer = visCols(i).Value
                        Dim w As Integer = ColPx(c)
                        Dim txt As String = cells(r)(c)
                        ' Equal neighbours in a merged row are drawn as one cell.
                        Dim j As Integer = i
                        If canMerge AndAlso txt <> "" Then
                            While j + 1 < visCols.Count AndAlso cells(r)(visCols(j + 1).Key) = txt AndAlso MergeAllowed(r, visCols(j + 1).Key)
                                j += 1
                                w += ColPx(visCols(j).Key)
                            End While
                        End If
                        i = j + 1
                        If w = 0 Then Continue While
                        Dim s As CellStyle = GetStyle(r, c, False)
                        Dim rect As New Rectangle(x, y, w, h)
                        ' The selection covers only columns of the current row. The real control
                        ' also has RowSel for ranges across several rows, which this stub does not
                        ' offer.
                        Dim selected As Boolean = Not isFixed AndAlso r = curRow AndAlso c >= selMin AndAlso c <= selMax AndAlso c <> curCol
                        Dim back As Color
                        Dim fore As Color
                        If isFixed Then
                            back = SystemColors.Control
                            fore = SystemColors.ControlText
                        ElseIf selected Then
                            back = SystemColors.Highlight
                            fore = SystemColors.HighlightText
                        Else
                            back = If(s IsNot Nothing AndAlso s.BackColor.HasValue, s.BackColor.Value, BackColor)
                            fore = ForeColor
                        End If
                        Using b As New SolidBrush(back)
                            g.FillRectangle(b, rect)
                        End Using
                        Dim a As Short = If(s IsNot Nothing AndAlso s.Alignment.HasValue, s.Alignment.Value, colAlign(c))
                        If txt <> "" Then
                            TextRenderer.DrawText(g, txt, CellFont(s), New Rectangle(x + 2, y, Math.Max(0, w - 4), h), fore, AlignFlags(a, txt))
                        End If
                        Dim ln As Pen = If(isFixed, fixedLine, dataLine)
                        g.DrawLine(ln, x + w - 1, y, x + w - 1, y + h - 1)
                        g.DrawLine(ln, x, y + h - 1, x + w - 1, y + h - 1)
                        If Focused AndAlso r = curRow AndAlso c = curCol AndAlso Not isFixed Then
                            ControlPaint.DrawFocusRectangle(g, New Rectangle(x, y, w - 1, h - 1))
                        End If
                    End While
                Next
            End Using
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>flexMergeRestrictRows merges a pair of cells only where the row above merges it too.</summary>
        Private Function MergeAllowed(ByVal r As Integer, ByVal c As Integer) As Boolean
            If mergeMode <> MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows OrElse r = 0 Then Return True
            Return mergeRows(r - 1) AndAlso cells(r - 1)(c) = cells(r - 1)(c - 1) AndAlso cells(r - 1)(c) <> ""
        End Function

        ' ---------------------------------------------------------------- mouse and keyboard

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            lastMouse = e.Location
            If CanFocus Then Focus()
            If e.Button = MouseButtons.Left Then
                Dim r, c As Integer
                HitTest(e.Location, r, c)
                If r >= 0 AndAlso c >= 0 Then
                    If r < nFixedRows Then
                        ' A click on a fixed row header picks that column.
                        If cells.Count > nFixedRows Then curRow = Math.Max(curRow, nFixedRows)
                    Else
                        curRow = r
                    End If
                    curCol = c
                    selCol = c
                    Changed(False)
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            lastMouse = e.Location
            If e.Button = MouseButtons.Left Then
                Dim r, c As Integer
                HitTest(e.Location, r, c)
                If c >= 0 AndAlso c <> selCol Then
                    selCol = c
                    Changed(False)
                End If
            End If
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent(ButtonCode(e.Button), ShiftCode(), e.X, e.Y))
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            SetTop(firstRow - Math.Sign(e.Delta) * 3)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End, Keys.Enter
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            RaiseEvent KeyDownEvent(Me, New DMSFlexGridEvents_KeyDownEvent(CShort(e.KeyCode), ShiftCode()))
            If cells.Count <= nFixedRows OrElse nCols = 0 Then Return
            Dim r As Integer = curRow
            Dim c As Integer = curCol
            Dim page As Integer = Math.Max(1, cells.Count - MaxTopRow(ViewHeight()))
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.Home : c = 0
                Case Keys.End : c = nCols - 1
                Case Else : Return
            End Select
            r = Math.Max(nFixedRows, Math.Min(cells.Count - 1, r))
            c = Math.Max(0, Math.Min(nCols - 1, c))
            curRow = r
            curCol = c
            selCol = c
            ShowCell(r, c)
            Changed(False)
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim args As New DMSFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar)))
            RaiseEvent KeyPressEvent(Me, args)
            If args.keyAscii = 0 Then e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            RaiseEvent KeyUpEvent(Me, New DMSFlexGridEvents_KeyUpEvent(CShort(e.KeyCode), ShiftCode()))
        End Sub

        ''' <summary>Scrolls so that the cell moved to from the keyboard is in view.</summary>
        Private Sub ShowCell(ByVal r As Integer, ByVal c As Integer)
            If r >= nFixedRows Then
                If r < firstRow Then
                    SetTop(r)
                Else
                    Dim avail As Integer = ViewHeight() - FixedHeight()
                    Dim t As Integer = r
                    Dim used As Integer = RowPx(r)
                    While t - 1 >= firstRow AndAlso used + RowPx(t - 1) <= avail
                        t -= 1
                        used += RowPx(t)
                    End While
                    If t > firstRow Then SetTop(t)
                End If
            End If
            If c < firstCol Then
                SetLeft(c)
            Else
                Dim t As Integer = c
                Dim used As Integer = ColPx(c)
                While t - 1 >= firstCol AndAlso used + ColPx(t - 1) <= ViewWidth()
                    t -= 1
                    used += ColPx(t)
                End While
                If t > firstCol Then SetLeft(t)
            End If
        End Sub

        Private Shared Function ButtonCode(ByVal b As MouseButtons) As Short
            Dim v As Short = 0
            If (b And MouseButtons.Left) <> 0 Then v = v Or 1S
            If (b And MouseButtons.Right) <> 0 Then v = v Or 2S
            If (b And MouseButtons.Middle) <> 0 Then v = v Or 4S
            Return v
        End Function

        Private Shared Function ShiftCode() As Short
            Dim v As Short = 0
            If (Control.ModifierKeys And Keys.Shift) <> 0 Then v = v Or 1S
            If (Control.ModifierKeys And Keys.Control) <> 0 Then v = v Or 2S
            If (Control.ModifierKeys And Keys.Alt) <> 0 Then v = v Or 4S
            Return v
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso fonts IsNot Nothing Then
                For Each f As Font In fonts.Values
                    f.Dispose()
                Next
                fonts.Clear()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
