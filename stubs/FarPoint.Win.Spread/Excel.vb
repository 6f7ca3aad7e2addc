' Stand-in for the commercial FarPoint Spread for Windows Forms grid (FarPoint.Win.Spread), which is not to be had here:
' saving the grid as an Excel workbook, written with the Open XML SDK (NuGet DocumentFormat.OpenXml).
Imports System.IO
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports X = DocumentFormat.OpenXml.Spreadsheet

Namespace FarPoint.Excel

    ''' <summary>How FpSpread.SaveExcel writes. The workbook is always .xlsx (UseOOXMLFormat) and holds every row
    ''' (nothing is filtered out here); SaveAsViewed puts the column headers, as shown, in its first row.</summary>
    <Flags>
    Public Enum ExcelSaveFlags
        SaveAsFiltered = 1
        SaveAsViewed = 2
        UseOOXMLFormat = 4
        DocumentCaching = 8
    End Enum

End Namespace

Namespace FarPoint.Win.Spread

    Friend Module ExcelWriter

        ''' <summary>Writes each sheet of the grid as a worksheet of an .xlsx workbook: numbers as numbers, the rest as text.</summary>
        Sub Save(spread As FpSpread, stream As Stream, flags As FarPoint.Excel.ExcelSaveFlags)
            Using document = SpreadsheetDocument.Create(stream, SpreadsheetDocumentType.Workbook)
                Dim book = document.AddWorkbookPart()
                book.Workbook = New X.Workbook(New X.Sheets())
                Dim number As UInteger = 0
                For Each sheet In spread.Sheets
                    number += 1UI
                    Dim part = book.AddNewPart(Of WorksheetPart)()
                    WriteSheet(part, sheet, (flags And FarPoint.Excel.ExcelSaveFlags.SaveAsViewed) <> 0)
                    book.Workbook.Sheets.Append(New X.Sheet With {.Id = book.GetIdOfPart(part), .SheetId = number, .Name = sheet.SheetName})
                Next
                book.Workbook.Save()
            End Using
        End Sub

        Private Sub WriteSheet(part As WorksheetPart, sheet As SheetView, headers As Boolean)
            Dim firstRow = If(headers, 2, 1)
            Using writer = OpenXmlWriter.Create(part)
                writer.WriteStartElement(New X.Worksheet())
                writer.WriteStartElement(New X.SheetData())
                If headers Then
                    writer.WriteStartElement(New X.Row With {.RowIndex = 1UI})
                    For c = 0 To sheet.ColumnCount - 1
                        writer.WriteElement(MakeCell(c, 1, sheet.ColumnHeader.Cells(0, c).Text))
                    Next
                    writer.WriteEndElement()
                End If
                For r = 0 To sheet.RowCount - 1
                    writer.WriteStartElement(New X.Row With {.RowIndex = CUInt(r + firstRow)})
                    For c = 0 To sheet.ColumnCount - 1
                        Dim value = sheet.Cells(r, c).Value
                        If value IsNot Nothing Then writer.WriteElement(MakeCell(c, r + firstRow, value))
                    Next
                    writer.WriteEndElement()
                Next
                writer.WriteEndElement()
                writer.WriteEndElement()
            End Using
        End Sub

        Private Function MakeCell(column As Integer, row As Integer, value As Object) As X.Cell
            Dim cell As New X.Cell With {.CellReference = SheetView.Letters(column) & row}
            Select Case Type.GetTypeCode(value.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    cell.DataType = X.CellValues.Number
                    cell.CellValue = New X.CellValue(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                Case Else
                    cell.DataType = X.CellValues.InlineString
                    cell.InlineString = New X.InlineString(New X.Text(Convert.ToString(value)))
            End Select
            Return cell
        End Function

    End Module

End Namespace
