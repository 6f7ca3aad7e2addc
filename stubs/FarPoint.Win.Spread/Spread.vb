' Stand-in for the commercial FarPoint Spread for Windows Forms grid (FarPoint.Win.Spread), which is not to be had here:
' the grid control - it paints its first sheet with headers and scroll bars, follows the mouse with the active cell and
' the selection, and saves to Excel - with only the members the T-Pad programs call, written from their callers.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    ''' <summary>A grid control that holds sheets and shows the first of them.</summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Every data row is drawn and hit-tested at this one fixed height, and Row.Height is read
        ''' only for the column header; the real grid keeps a height for each row.
        ''' </summary>
        Private Const RowHeight As Integer = 20

        Public ReadOnly Property Sheets As SheetViewCollection
        ''' <summary>
        ''' The two policies are stored but never read: ArrangeBars shows each bar only when the
        ''' sheet overflows. In the real grid, the Always and Never settings force a bar to show or
        ''' to hide.
        ''' </summary>
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy

        ''' <summary>Raised when a mouse button goes down on a cell (after it became the active cell).</summary>
        Public Event CellClick As CellClickEventHandler
        Public Event CellDoubleClick As CellClickEventHandler

        Private ReadOnly vBar As New VScrollBar With {.Visible = False}
        Private ReadOnly hBar As New HScrollBar With {.Visible = False}
        Private topRow, leftColumn As Integer              ' first row and column shown
        Private dataWidth, dataHeight As Integer           ' room left of and above the scroll bars
        Private headerHeight, rowHeaderWidth As Integer
        Private paintPending As Boolean
        Private arranging As Boolean                       ' while the scroll bars are set from the sheet
        Private dragging As Boolean
        Private anchorRow, anchorColumn As Integer

        Public Sub New()
            Sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.AppWorkspace
            AddHandler vBar.ValueChanged, Sub() If Not arranging Then ScrollTo(vBar.Value, leftColumn)
            AddHandler hBar.ValueChanged, Sub() If Not arranging Then ScrollTo(topRow, hBar.Value)
            Controls.Add(vBar)
            Controls.Add(hBar)
        End Sub

        ''' <summary>
        ''' In this stub the active sheet is always the first sheet, and only that sheet is ever
        ''' painted or clicked. The real grid returns the sheet at ActiveSheetIndex, which can be
        ''' changed, and offers sheet tabs to switch between sheets.
        ''' </summary>
        Public ReadOnly Property ActiveSheet As SheetView
            Get
                Return If(Sheets.Count > 0, Sheets(0), Nothing)
            End Get
        End Property

        ''' <summary>Scrolls the least needed to bring the active cell into view. The callers pass the row and
        ''' column they made active; where the cell lands (top, nearest...) is not chosen here.</summary>
        Public Sub ShowActiveCell(verticalPosition As Integer, horizontalPosition As Integer)
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            ArrangeBars(sheet)
            Dim row = sheet.ActiveRowIndex, column = sheet.ActiveColumnIndex
            If row >= 0 AndAlso row < topRow Then topRow = row
            If row >= topRow + FullRows() Then topRow = row - FullRows() + 1
            If column >= 0 AndAlso column < leftColumn Then leftColumn = column
            Dim right = rowHeaderWidth
            For c = leftColumn To Math.Min(column, sheet.ColumnCount - 1)
                right += CInt(sheet.Columns(c).Width)
            Next
            While right > dataWidth AndAlso leftColumn < column
                right -= CInt(sheet.Columns(leftColumn).Width)
                leftColumn += 1
            End While
            Invalidate()
        End Sub

        ''' <summary>Writes the sheets to the stream as an .xlsx workbook (see ExcelSaveFlags).</summary>
        Public Function SaveExcel(stream As Stream, flags As FarPoint.Excel.ExcelSaveFlags) As Boolean
            ExcelWriter.Save(Me, stream, flags)
            ' This stub always returns True, and any failure inside the writer surfaces as an
            ' exception. The real method's Boolean result reports whether the save succeeded.
            Return True
        End Function

        Friend Sub SheetChanged(sheet As SheetView)
            If sheet Is ActiveSheet AndAlso Not paintPending Then
                paintPending = True
                Invalidate()
            End If
        End Sub

        Private Sub ScrollTo(row As Integer, column As Integer)
            If row = topRow AndAlso column = leftColumn Then Return
            topRow = row : leftColumn = column
            Invalidate()
        End Sub

        ' ---- layout ----

        Private Function FullRows() As Integer
            Return Math.Max(1, (dataHeight - headerHeight) \ RowHeight)
        End Function

        ''' <summary>The first column to show so that the last columns fill the given width.</summary>
        Private Function LastLeftColumn(sheet As SheetView, width As Integer) As Integer
            Dim room = width - rowHeaderWidth, c = sheet.ColumnCount
            While c > 0 AndAlso room >= sheet.Columns(c - 1).Width
                room -= CInt(sheet.Columns(c - 1).Width)
                c -= 1
            End While
            Return Math.Max(0, Math.Min(c, sheet.ColumnCount - 1))
        End Function

        ''' <summary>Shows the scroll bars the sheet needs, sets their ranges and keeps the first row and column in them.</summary>
        Private Sub ArrangeBars(sheet As SheetView)
            headerHeight = CInt(sheet.ColumnHeader.Rows(0).Height)
            rowHeaderWidth = CInt(sheet.RowHeader.Columns(0).Width)
            Dim showV = False, showH = False
            For pass = 1 To 2   ' twice, as each bar takes room from the other
                dataWidth = ClientSize.Width - If(showV, vBar.Width, 0)
                dataHeight = ClientSize.Height - If(showH, hBar.Height, 0)
                showV = sheet.RowCount > FullRows()
                showH = LastLeftColumn(sheet, dataWidth) > 0
            Next
            dataWidth = ClientSize.Width - If(showV, vBar.Width, 0)
            dataHeight = ClientSize.Height - If(showH, hBar.Height, 0)
            Dim lastLeft = LastLeftColumn(sheet, dataWidth)
            topRow = Math.Max(0, Math.Min(topRow, sheet.RowCount - FullRows()))
            leftColumn = Math.Max(0, Math.Min(leftColumn, lastLeft))
            arranging = True
            vBar.SetBounds(dataWidth, 0, vBar.Width, dataHeight)
            hBar.SetBounds(0, dataHeight, dataWidth, hBar.Height)
            vBar.Maximum = Math.Max(0, sheet.RowCount - 1)
            vBar.LargeChange = FullRows()
            vBar.Value = topRow
            hBar.Maximum = Math.Max(0, sheet.ColumnCount - 1)
            hBar.LargeChange = Math.Max(1, sheet.ColumnCount - lastLeft)
            hBar.Value = leftColumn
            vBar.Visible = showV
            hBar.Visible = showH
            arranging = False
        End Sub

        ' ---- painting ----

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            paintPending = False
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim sheet = ActiveSheet
            If sheet Is Nothing Then Return
            ArrangeBars(sheet)
            g.SetClip(New Rectangle(0, 0, dataWidth, dataHeight))
            Dim activeRect = Rectangle.Empty
            Dim x = rowHeaderWidth
            For c = leftColumn To sheet.ColumnCount - 1
                If x >= dataWidth Then Exit For
                Dim column = sheet.Columns(c)
                Dim width = CInt(column.Width)
                DrawHeaderCell(g, sheet, sheet.ColumnHeader.Cells(0, c), New Rectangle(x, 0, width, headerHeight), c = sheet.ActiveColumnIndex)
                Dim y = headerHeight
                For r = topRow To sheet.RowCount - 1
                    If y >= dataHeight Then Exit For
                    Dim rect As New Rectangle(x, y, width, RowHeight)
                    DrawCell(g, sheet, column, r, c, rect)
                    If r = sheet.ActiveRowIndex AndAlso c = sheet.ActiveColumnIndex Then activeRect = rect
                    y += RowHeight
                Next
                x += width
            Next
            Dim top = headerHeight
            For r = topRow To sheet.RowCount - 1
                If top >= dataHeight Then Exit For
                DrawHeaderBox(g, New Rectangle(0, top, rowHeaderWidth, RowHeight), r = sheet.ActiveRowIndex, Nothing)
                DrawText(g, sheet.RowLabel(r), New Rectangle(0, top, rowHeaderWidth, RowHeight), ForeColor,
                         CellHorizontalAlignment.Center, CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal)
                top += RowHeight
            Next
            DrawHeaderBox(g, New Rectangle(0, 0, rowHeaderWidth, headerHeight), False, Nothing)
            If Not activeRect.IsEmpty Then
                Using pen As New Pen(Color.Black, 2)
                    g.DrawRectangle(pen, activeRect.X + 1, activeRect.Y + 1, activeRect.Width - 2, activeRect.Height - 2)
                End Using
            End If
            g.ResetClip()
            If vBar.Visible AndAlso hBar.Visible Then
                g.FillRectangle(SystemBrushes.Control, dataWidth, dataHeight, ClientSize.Width - dataWidth, ClientSize.Height - dataHeight)
            End If
        End Sub

        Private Sub DrawCell(g As Graphics, sheet As SheetView, column As Column, row As Integer, col As Integer, rect As Rectangle)
            Dim cell = sheet.Cells(row, col)
            Dim back = cell.BackColor
            Using brush As New SolidBrush(If(back.IsEmpty, Color.White, back))
                g.FillRectangle(brush, rect)
            End Using
            If sheet.IsSelected(row, col) Then
                Using brush As New SolidBrush(Color.FromArgb(80, SystemColors.Highlight))
                    g.FillRectangle(brush, rect)
                End Using
            End If
            g.DrawLine(Pens.LightGray, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
            g.DrawLine(Pens.LightGray, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            Dim value = cell.Value
            If value Is Nothing Then Return
            Dim across = cell.HorizontalAlignment
            If across = CellHorizontalAlignment.General Then across = column.HorizontalAlignment
            If across = CellHorizontalAlignment.General Then
                across = If(TypeOf value Is String, CellHorizontalAlignment.Left, CellHorizontalAlignment.Right)
            End If
            Dim down = cell.VerticalAlignment
            If down = CellVerticalAlignment.General Then down = column.VerticalAlignment
            Dim fore = cell.ForeColor
            DrawText(g, cell.Text, rect, If(fore.IsEmpty, ForeColor, fore), across, down, FarPoint.Win.TextOrientation.TextHorizontal)
        End Sub

        Private Sub DrawHeaderCell(g As Graphics, sheet As SheetView, cell As Cell, rect As Rectangle, active As Boolean)
            DrawHeaderBox(g, rect, active, cell.Border)
            Dim cellType = If(cell.CellType, sheet.ColumnHeader.DefaultStyle.CellType)
            Dim fore = cell.ForeColor
            DrawText(g, cell.Text, rect, If(fore.IsEmpty, ForeColor, fore), CellHorizontalAlignment.Center, cell.VerticalAlignment,
                     If(cellType Is Nothing, FarPoint.Win.TextOrientation.TextHorizontal, cellType.TextOrientation))
        End Sub

        ''' <summary>A header's face: grey (darker for the active row or column) with a bevel or plain edge.</summary>
        Private Sub DrawHeaderBox(g As Graphics, rect As Rectangle, active As Boolean, border As FarPoint.Win.BevelBorder)
            g.FillRectangle(If(active, SystemBrushes.ControlDark, SystemBrushes.Control), rect)
            If border Is Nothing Then
                g.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                Return
            End If
            Using light As New Pen(border.HighlightColor, border.Width), dark As New Pen(border.ShadowColor, border.Width)
                If border.Left Then g.DrawLine(light, rect.Left, rect.Top, rect.Left, rect.Bottom - 1)
                If border.Top Then g.DrawLine(light, rect.Left, rect.Top, rect.Right - 1, rect.Top)
                If border.Right Then g.DrawLine(dark, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                If border.Bottom Then g.DrawLine(dark, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
        End Sub

        ''' <summary>Text in a cell; turned text has the cell's vertical alignment along its own line.</summary>
        Private Sub DrawText(g As Graphics, text As String, rect As Rectangle, color As Color, across As CellHorizontalAlignment,
                             down As CellVerticalAlignment, orientation As FarPoint.Win.TextOrientation)
            Dim state = g.Save()
            g.IntersectClip(rect)
            Using format As New StringFormat With {.Trimming = StringTrimming.None, .FormatFlags = StringFormatFlags.NoWrap},
                  brush As New SolidBrush(color)
                Dim box As RectangleF = rect
                If orientation = FarPoint.Win.TextOrientation.TextHorizontal Then
                    format.Alignment = Place(across = CellHorizontalAlignment.Left, across = CellHorizontalAlignment.Right)
                    format.LineAlignment = Place(down = CellVerticalAlignment.Top, down = CellVerticalAlignment.Bottom)
                Else
                    Dim up = (orientation = FarPoint.Win.TextOrientation.TextVerticalFlipped)
                    g.TranslateTransform(rect.X + rect.Width / 2.0F, rect.Y + rect.Height / 2.0F)
                    g.RotateTransform(If(up, -90, 90))
                    box = New RectangleF(-rect.Height / 2.0F, -rect.Width / 2.0F, rect.Height, rect.Width)
                    Dim atStart = If(up, down = CellVerticalAlignment.Bottom, down = CellVerticalAlignment.Top)
                    Dim atEnd = If(up, down = CellVerticalAlignment.Top, down = CellVerticalAlignment.Bottom)
                    format.Alignment = Place(atStart, atEnd)
                    format.LineAlignment = StringAlignment.Center
                End If
                box.Inflate(-2, 0)
                g.DrawString(text, Font, brush, box, format)
            End Using
            g.Restore(state)
        End Sub

        Private Shared Function Place(atStart As Boolean, atEnd As Boolean) As StringAlignment
            Return If(atStart, StringAlignment.Near, If(atEnd, StringAlignment.Far, StringAlignment.Center))
        End Function

        ' ---- mouse ----

        ''' <summary>The cell under a point: row -1 on the column header, column -1 on the row header.</summary>
        Private Function HitTest(sheet As SheetView, x As Integer, y As Integer, ByRef row As Integer, ByRef column As Integer) As Boolean
            If x >= dataWidth OrElse y >= dataHeight Then Return False
            row = If(y < headerHeight, -1, topRow + (y - headerHeight) \ RowHeight)
            column = -1
            Dim left = rowHeaderWidth
            If x >= left Then
                column = leftColumn
                While column < sheet.ColumnCount AndAlso x >= left + sheet.Columns(column).Width
                    left += CInt(sheet.Columns(column).Width)
                    column += 1
                End While
            End If
            Return row < sheet.RowCount AndAlso column < sheet.ColumnCount
        End Function

        ''' <summary>A press on a cell makes it the active cell and, unless a right press falls inside the selection,
        ''' the selection; a press on a column header selects that column.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            Dim sheet = ActiveSheet, row, column As Integer
            If sheet IsNot Nothing AndAlso HitTest(sheet, e.X, e.Y, row, column) Then
                If row >= 0 AndAlso column >= 0 Then
                    sheet.SetActiveCell(row, column)
                    If e.Button = MouseButtons.Left OrElse Not sheet.IsSelected(row, column) Then
                        sheet.ClearSelection()
                        sheet.AddSelection(row, column, 1, 1)
                        anchorRow = row : anchorColumn = column
                        dragging = (e.Button = MouseButtons.Left)
                    End If
                    RaiseEvent CellClick(Me, New CellClickEventArgs(row, column, e.Button))
                ElseIf row = -1 AndAlso column >= 0 Then
                    sheet.SetActiveCell(If(sheet.ActiveRowIndex < 0, topRow, sheet.ActiveRowIndex), column)
                    sheet.ClearSelection()
                    sheet.AddSelection(-1, column, -1, 1)
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        ''' <summary>Dragging with the left button stretches the selection from the pressed cell.</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            Dim sheet = ActiveSheet, row, column As Integer
            If dragging AndAlso sheet IsNot Nothing AndAlso sheet.SelectionList.Count > 0 AndAlso
               HitTest(sheet, e.X, e.Y, row, column) AndAlso row >= 0 AndAlso column >= 0 Then
                sheet.SelectionList(sheet.SelectionList.Count - 1) = New CellRange(Math.Min(row, anchorRow), Math.Min(column, anchorColumn),
                    Math.Abs(row - anchorRow) + 1, Math.Abs(column - anchorColumn) + 1)
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            dragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            Dim sheet = ActiveSheet, row, column As Integer
            If sheet IsNot Nothing AndAlso HitTest(sheet, e.X, e.Y, row, column) AndAlso row >= 0 AndAlso column >= 0 Then
                RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(row, column, e.Button))
            End If
            MyBase.OnMouseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            ' Each notch of the wheel scrolls three rows, whatever the wheel delta's size. The new
            ' top row is not checked against the row count until the next paint runs ArrangeBars.
            ScrollTo(Math.Max(0, topRow - Math.Sign(e.Delta) * 3), leftColumn)
            MyBase.OnMouseWheel(e)
        End Sub

        ''' <summary>Ctrl+C copies the selection, as the grid's own key does.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If keyData <> (Keys.Control Or Keys.C) OrElse ActiveSheet Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
            ActiveSheet.ClipboardCopy()
            Return True
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The sheets of a grid: Sheets(i), Sheets.Item(i), Sheets.AddRange.</summary>
    Public Class SheetViewCollection
        Inherits Collection(Of SheetView)

        Private ReadOnly owner As FpSpread

        Friend Sub New(owner As FpSpread)
            Me.owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each sheet In sheets
                Add(sheet)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = owner
            owner.Invalidate()
        End Sub
    End Class

End Namespace
