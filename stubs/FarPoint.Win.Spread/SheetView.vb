' Stand-in for the commercial FarPoint Spread for Windows Forms grid (FarPoint.Win.Spread), which is not to be had here:
' the sheet model - cells, column headers, rows, columns, selections and the active cell - with only the members the
' T-Pad programs call, written from their callers.
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    ''' <summary>One sheet of cells. Cells outside RowCount x ColumnCount read as empty; writes there are dropped.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        ''' <summary>One row's values and (only when set) cell styles, as long as the columns written so far.</summary>
        Friend Class RowData
            Public Values As Object() = New Object() {}
            Public Styles As CellStyle()
        End Class

        Friend Owner As FpSpread
        Private rowList As New List(Of RowData)          ' Nothing for a row never written
        Private colList As New List(Of Column)
        Private selections As New List(Of CellRange)

        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As ReferenceStyle = ReferenceStyle.A1
        Public Property OperationMode As OperationMode = OperationMode.Normal
        Public ReadOnly Property Cells As Cells
        Public ReadOnly Property Rows As Rows
        Public ReadOnly Property Columns As Columns
        Public ReadOnly Property ColumnHeader As ColumnHeader
        Public ReadOnly Property RowHeader As New RowHeader
        Public Property ActiveRowIndex As Integer
        Public Property ActiveColumnIndex As Integer

        Public Sub New()
            Cells = New Cells(Me)
            Rows = New Rows(Me)
            Columns = New Columns(colList)
            ColumnHeader = New ColumnHeader(Me)
        End Sub

        ''' <summary>Back to an empty sheet with default settings.</summary>
        Public Sub Reset()
            rowList.Clear()
            colList.Clear()
            selections.Clear()
            ReferenceStyle = ReferenceStyle.A1
            OperationMode = OperationMode.Normal
            ActiveRowIndex = 0
            ActiveColumnIndex = 0
            ColumnHeader.Rows(0).Height = 20
            RowHeader.Columns(0).Width = 40
            Changed()
        End Sub

        Public Property RowCount As Integer
            Get
                Return rowList.Count
            End Get
            Set(value As Integer)
                If value < rowList.Count Then
                    rowList.RemoveRange(value, rowList.Count - value)
                Else
                    rowList.AddRange(New RowData(value - rowList.Count - 1) {})
                End If
                Changed()
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return colList.Count
            End Get
            Set(value As Integer)
                If value < colList.Count Then
                    colList.RemoveRange(value, colList.Count - value)
                    For Each r In rowList
                        If r IsNot Nothing AndAlso r.Values.Length > value Then
                            ReDim Preserve r.Values(value - 1)
                            If r.Styles IsNot Nothing Then ReDim Preserve r.Styles(value - 1)
                        End If
                    Next
                Else
                    While colList.Count < value
                        colList.Add(New Column)
                    End While
                End If
                Changed()
            End Set
        End Property

        ''' <summary>Inserts count empty rows before row.</summary>
        Public Sub AddRows(row As Integer, count As Integer)
            rowList.InsertRange(row, New RowData(count - 1) {})
            Changed()
        End Sub

        Public Sub RemoveRows(row As Integer, count As Integer)
            rowList.RemoveRange(row, count)
            Changed()
        End Sub

        ''' <summary>Inserts count empty columns before column; the cells on their right move along.</summary>
        Public Sub AddColumns(column As Integer, count As Integer)
            For i = 1 To count
                colList.Insert(column, New Column)
            Next
            For Each r In rowList
                If r IsNot Nothing AndAlso r.Values.Length > column Then
                    r.Values = InsertGap(r.Values, column, count)
                    If r.Styles IsNot Nothing Then r.Styles = InsertGap(r.Styles, column, count)
                End If
            Next
            Changed()
        End Sub

        Private Shared Function InsertGap(Of T)(items As T(), at As Integer, count As Integer) As T()
            Dim list As New List(Of T)(items)
            list.InsertRange(at, New T(count - 1) {})
            Return list.ToArray()
        End Function

        ''' <summary>Empties the cells of a range (row or column -1: all of them); dataOnly keeps their styles.</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            Dim range = Clip(New CellRange(row, column, rowCount, columnCount))
            For r = range.Row To range.Row + range.RowCount - 1
                Dim data = rowList(r)
                If data Is Nothing Then Continue For
                For c = range.Column To Math.Min(range.Column + range.ColumnCount, data.Values.Length) - 1
                    data.Values(c) = Nothing
                    If Not dataOnly AndAlso data.Styles IsNot Nothing Then data.Styles(c) = Nothing
                Next
            Next
            Changed()
        End Sub

        ''' <summary>A range cut to the sheet; row or column -1 means all rows or all columns.</summary>
        Friend Function Clip(range As CellRange) As CellRange
            Dim r1 = If(range.Row = -1, 0, Math.Max(range.Row, 0))
            Dim r2 = If(range.Row = -1, RowCount, Math.Min(range.Row + range.RowCount, RowCount))
            Dim c1 = If(range.Column = -1, 0, Math.Max(range.Column, 0))
            Dim c2 = If(range.Column = -1, ColumnCount, Math.Min(range.Column + range.ColumnCount, ColumnCount))
            Return New CellRange(r1, c1, Math.Max(r2 - r1, 0), Math.Max(c2 - c1, 0))
        End Function

        ' ---- selection and active cell ----

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            selections.Add(New CellRange(row, column, rowCount, columnCount))
            Changed()
        End Sub

        ''' <summary>The index-th selected range, or Nothing when there are fewer.</summary>
        Public Function GetSelection(index As Integer) As CellRange
            Return If(index < selections.Count, selections(index), Nothing)
        End Function

        Public Sub ClearSelection()
            selections.Clear()
            Changed()
        End Sub

        Friend ReadOnly Property SelectionList As List(Of CellRange)
            Get
                Return selections
            End Get
        End Property

        Friend Function IsSelected(row As Integer, column As Integer) As Boolean
            For Each s In selections
                If (s.Row = -1 OrElse (row >= s.Row AndAlso row < s.Row + s.RowCount)) AndAlso
                   (s.Column = -1 OrElse (column >= s.Column AndAlso column < s.Column + s.ColumnCount)) Then Return True
            Next
            Return False
        End Function

        Public Sub SetActiveCell(row As Integer, column As Integer)
            ActiveRowIndex = row
            ActiveColumnIndex = column
            Changed()
        End Sub

        ''' <summary>Copies the last selected range as text: cells split by tabs, each row ended by CRLF.
        ''' ClipboardCopyOptions.All adds the column header row (line breaks as spaces) and the row header column.</summary>
        Public Sub ClipboardCopy()
            ClipboardCopy(ClipboardCopyOptions.None)
        End Sub

        Public Sub ClipboardCopy(options As ClipboardCopyOptions)
            If selections.Count = 0 Then Return
            Dim range = Clip(selections(selections.Count - 1))
            Dim headers = (options = ClipboardCopyOptions.All)
            Dim text As New StringBuilder
            If headers Then
                For c = range.Column To range.Column + range.ColumnCount - 1
                    text.Append(vbTab).Append(ColumnHeader.Cells(0, c).Text.Replace(vbCrLf, " "))
                Next
                text.Append(vbCrLf)
            End If
            For r = range.Row To range.Row + range.RowCount - 1
                If headers Then text.Append(RowLabel(r)).Append(vbTab)
                For c = range.Column To range.Column + range.ColumnCount - 1
                    If c > range.Column Then text.Append(vbTab)
                    text.Append(Cells(r, c).Text)
                Next
                text.Append(vbCrLf)
            Next
            If text.Length > 0 Then Clipboard.SetText(text.ToString())
        End Sub

        ' ---- cell storage, used by Cell ----

        Friend Function GetValue(row As Integer, column As Integer) As Object
            If row < 0 OrElse row >= rowList.Count OrElse column < 0 Then Return Nothing
            Dim data = rowList(row)
            If data Is Nothing OrElse column >= data.Values.Length Then Return Nothing
            Return data.Values(column)
        End Function

        Friend Sub SetValue(row As Integer, column As Integer, value As Object)
            Dim data = RowFor(row, column)
            If data Is Nothing Then Return
            data.Values(column) = value
            Changed()
        End Sub

        ''' <summary>The style of a cell; with create, made when missing (Nothing outside the sheet).</summary>
        Friend Function StyleAt(row As Integer, column As Integer, create As Boolean) As CellStyle
            Dim data = If(create, RowFor(row, column), Nothing)
            If Not create AndAlso row >= 0 AndAlso row < rowList.Count AndAlso column >= 0 Then data = rowList(row)
            If data Is Nothing OrElse column >= data.Values.Length Then Return Nothing
            If data.Styles Is Nothing Then
                If Not create Then Return Nothing
                data.Styles = New CellStyle(data.Values.Length - 1) {}
            End If
            If data.Styles(column) Is Nothing AndAlso create Then data.Styles(column) = New CellStyle
            Return data.Styles(column)
        End Function

        ''' <summary>The row's storage, made and widened to hold column; Nothing outside the sheet.</summary>
        Private Function RowFor(row As Integer, column As Integer) As RowData
            If row < 0 OrElse row >= rowList.Count OrElse column < 0 OrElse column >= colList.Count Then Return Nothing
            If rowList(row) Is Nothing Then rowList(row) = New RowData
            Dim data = rowList(row)
            If data.Values.Length <= column Then
                ReDim Preserve data.Values(colList.Count - 1)
                If data.Styles IsNot Nothing Then ReDim Preserve data.Styles(colList.Count - 1)
            End If
            Return data
        End Function

        ''' <summary>The column header's own text, or else the column's letter (A1) or number (R1C1).</summary>
        Friend Function ColumnLabel(column As Integer) As String
            Dim text = If(column >= 0 AndAlso column < colList.Count, colList(column).HeaderText, Nothing)
            If text IsNot Nothing Then Return text
            If ReferenceStyle = ReferenceStyle.R1C1 Then Return CStr(column + 1)
            Return Letters(column)
        End Function

        ''' <summary>A, B, ... Z, AA, AB ... for a zero-based column.</summary>
        Friend Shared Function Letters(column As Integer) As String
            Dim text = ""
            Dim n = column + 1
            While n > 0
                text = Chr(65 + (n - 1) Mod 26) & text
                n = (n - 1) \ 26
            End While
            Return text
        End Function

        Friend Function RowLabel(row As Integer) As String
            Return CStr(row + 1)
        End Function

        ''' <summary>Tells the grid showing this sheet to paint again.</summary>
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Cells(row, column) and Cells.Get(row, column) of a sheet.</summary>
    Public Class Cells
        Private ReadOnly sheet As SheetView
        Friend Sub New(sheet As SheetView)
            Me.sheet = sheet
        End Sub
        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(sheet, row, column, False)
            End Get
        End Property
        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function
    End Class

    ''' <summary>Settings of one cell that are not its value.</summary>
    Public Class CellStyle
        Public BackColor As Color = Color.Empty
        Public ForeColor As Color = Color.Empty
        Public HorizontalAlignment As CellHorizontalAlignment
        Public VerticalAlignment As CellVerticalAlignment
        Public CellType As CellType.TextCellType
        Public Border As FarPoint.Win.BevelBorder
    End Class

    ''' <summary>A view on one data cell or column header cell; reads and writes go to the sheet.</summary>
    Public Class Cell
        Private ReadOnly sheet As SheetView
        Private ReadOnly row, column As Integer
        Private ReadOnly header As Boolean

        Friend Sub New(sheet As SheetView, row As Integer, column As Integer, header As Boolean)
            Me.sheet = sheet : Me.row = row : Me.column = column : Me.header = header
        End Sub

        Public Property Value As Object
            Get
                If header Then Return sheet.ColumnLabel(column)
                Return sheet.GetValue(row, column)
            End Get
            Set(value As Object)
                If header Then
                    sheet.Columns(column).HeaderText = If(value Is Nothing, Nothing, CStr(value))
                    sheet.Changed()
                Else
                    sheet.SetValue(row, column, value)
                End If
            End Set
        End Property

        ''' <summary>The value as text ("" when empty).</summary>
        Public Property Text As String
            Get
                Return Convert.ToString(Value)
            End Get
            Set(value As String)
                Me.Value = value
            End Set
        End Property

        ''' <summary>The cell's style to read (never Nothing) or, with write, to change (Nothing when outside the sheet).</summary>
        Private Function Style(write As Boolean) As CellStyle
            Dim s = If(header, sheet.Columns(column).HeaderStyle, sheet.StyleAt(row, column, write))
            If write Then sheet.Changed()
            Return If(s, If(write, New CellStyle, NoStyle))
        End Function
        Private Shared ReadOnly NoStyle As New CellStyle

        Public Property BackColor As Color
            Get
                Return Style(False).BackColor
            End Get
            Set(value As Color)
                Style(True).BackColor = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Style(False).ForeColor
            End Get
            Set(value As Color)
                Style(True).ForeColor = value
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Style(False).HorizontalAlignment
            End Get
            Set(value As CellHorizontalAlignment)
                Style(True).HorizontalAlignment = value
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Style(False).VerticalAlignment
            End Get
            Set(value As CellVerticalAlignment)
                Style(True).VerticalAlignment = value
            End Set
        End Property

        Public Property CellType As CellType.TextCellType
            Get
                Return Style(False).CellType
            End Get
            Set(value As CellType.TextCellType)
                Style(True).CellType = value
            End Set
        End Property

        Public Property Border As FarPoint.Win.BevelBorder
            Get
                Return Style(False).Border
            End Get
            Set(value As FarPoint.Win.BevelBorder)
                Style(True).Border = value
            End Set
        End Property
    End Class

    ''' <summary>The rows of a sheet: their count, clearing and inserting.</summary>
    Public Class Rows
        Private ReadOnly sheet As SheetView
        Friend Sub New(sheet As SheetView)
            Me.sheet = sheet
        End Sub
        Public Property Count As Integer
            Get
                Return sheet.RowCount
            End Get
            Set(value As Integer)
                sheet.RowCount = value
            End Set
        End Property
        ''' <summary>Removes all rows.</summary>
        Public Sub Clear()
            sheet.RowCount = 0
        End Sub
        ''' <summary>Inserts count empty rows before row.</summary>
        Public Sub Add(row As Integer, count As Integer)
            sheet.AddRows(row, count)
        End Sub
    End Class

    ''' <summary>A header row; only its height is used.</summary>
    Public Class Row
        Public Property Height As Single = 20
    End Class

    ''' <summary>A column: width in pixels, alignment of its cells, and its header cell.</summary>
    Public Class Column
        Public Property Width As Single = 60
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Resizable As Boolean = True
        Friend HeaderText As String
        Friend HeaderStyle As New CellStyle
    End Class

    ''' <summary>Columns(i) and Columns.Get(i); an index outside gives a column that belongs to no sheet.</summary>
    Public Class Columns
        Private ReadOnly list As List(Of Column)
        Friend Sub New(list As List(Of Column))
            Me.list = list
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return If(index >= 0 AndAlso index < list.Count, list(index), New Column)
            End Get
        End Property
        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function
        Public ReadOnly Property [Default] As New Column
    End Class

    ''' <summary>The column header: one row of header cells above the columns.</summary>
    Public Class ColumnHeader
        Private ReadOnly sheet As SheetView
        Friend Sub New(sheet As SheetView)
            Me.sheet = sheet
        End Sub
        Public Function Cells(row As Integer, column As Integer) As Cell
            Return New Cell(sheet, row, column, True)
        End Function
        Public ReadOnly Property Rows As New HeaderRows
        Public ReadOnly Property DefaultStyle As New StyleInfo
    End Class

    ''' <summary>Rows(0) and Rows.Get(0) of the column header, which has the one row.</summary>
    Public Class HeaderRows
        Private ReadOnly headerRow As New Row
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return headerRow
            End Get
        End Property
        Public Function [Get](index As Integer) As Row
            Return headerRow
        End Function
    End Class

    ''' <summary>The style header cells take unless their own says otherwise.</summary>
    Public Class StyleInfo
        Public Property CellType As CellType.TextCellType
    End Class

    ''' <summary>The row header: one column of row numbers left of the rows.</summary>
    Public Class RowHeader
        Private ReadOnly list As New List(Of Column) From {New Column With {.Width = 40}}
        Public ReadOnly Property Columns As New Columns(list)
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    ''' <summary>A block of cells; Row or Column -1 stands for all rows or all columns.</summary>
    Public Class CellRange
        Public ReadOnly Row, Column, RowCount, ColumnCount As Integer
        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row : Me.Column = column : Me.RowCount = rowCount : Me.ColumnCount = columnCount
        End Sub
    End Class

    ''' <summary>How column headers are labelled when they have no text: A, B, C... or 1, 2, 3...</summary>
    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

End Namespace
