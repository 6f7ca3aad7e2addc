' Sets up the column headers of the form's two raw-data spreadsheet controls, fpRawData and
' fpRawDataTTL, for one fixed channel layout. The routine works through the first sheet of the
' main control and then the first sheet of the TTL control. For each sheet it applies one
' rotated-text header cell type and one bevel border to the narrow flag columns, sets column
' widths and the header row height, and then writes the label text and colour of each header cell.
' Both controls must already exist on the form and already have enough columns, because column
' indexes are written with no count check. Running the routine again rewrites the same constant
' header settings.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Drawing
Imports FarPoint.Win.Misc
Imports FarPoint.Win.AppearanceExtenders
Imports System
Imports System.Media

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form


#Region " Sub Procedures - Relabel Raw Data Sheet JALROTEC Type "
    ''' <summary>
    ''' Relabels and formats the column headers of both raw-data sheets for the JALROTEC layout. The
    ''' main sheet gets 20 narrow flag columns (0-19) and four time columns (20-23). The TTL sheet
    ''' gets 16 narrow flag columns (0-15) and four time columns (16-19). It only writes header
    ''' text, colours, widths and borders, and never changes the column count or cell data.
    ''' </summary>
    Public Sub Relabel_Raw_Data_For_JALROTEC_Type()

        ' One cell-type object is created here and assigned to every flag header cell on both
        ' sheets, so all those headers get the same rotated text style.
        Dim TextCell_Vert25 As New FarPoint.Win.Spread.CellType.TextCellType
        Dim ChildrenIn As String() = New String(21) {}
        Dim i As Integer
        ' The border is raised and uses the same light grey (230,230,230) for its highlight and
        ' shadow colours, with a thickness of 1. The four trailing flags choose which sides are
        ' drawn: the first two are False and the last two are True, so only two edges of each
        ' header cell get the border.
        Dim Bevel_1B As New FarPoint.Win.BevelBorder(BevelBorderType.Raised, Color.FromArgb(230, 230, 230), Color.FromArgb(230, 230, 230), 1, False, False, True, True)


        ' The orientation must be set on the cell type for the narrow flag headers to show their
        ' labels rotated. With horizontal text, labels such as "B10 HH FP" would not fit in a
        ' 20-wide column.
        TextCell_Vert25.TextOrientation() = FarPoint.Win.TextOrientation.TextVerticalFlipped

        ' The rotated cell type goes on main-sheet header columns 0 to 19 only. Columns 20 to 23
        ' keep whatever header cell type they already had, so the time labels stay horizontal.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 0).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 1).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 2).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 3).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 4).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 5).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 6).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 7).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 8).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 9).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 10).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 11).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 12).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 13).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 14).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 15).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 16).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 17).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 18).CellType = TextCell_Vert25
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 19).CellType = TextCell_Vert25

        ' The border covers the same twenty flag headers, 0 to 19, that received the rotated cell
        ' type. The four time headers are not given this border.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 0).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 1).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 2).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 3).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 4).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 5).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 6).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 7).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 8).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 9).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 10).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 11).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 12).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 13).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 14).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 15).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 16).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 17).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 18).Border = Bevel_1B
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 19).Border = Bevel_1B


        ' Flag columns are set to width 20, just wide enough for a rotated label. The loop writes
        ' through index 19, so the main sheet is expected to have at least 20 columns here and at
        ' least 24 for the steps below.
        For i = 0 To 19
            Me.fpRawData.Sheets(0).Columns(i).Width = 20
        Next

        ' The four time columns are widened to 100 so their horizontal labels and values fit.
        ' Index 23 is the highest column this method touches on the main sheet.
        Me.fpRawData.Sheets(0).Columns(20).Width = 100
        Me.fpRawData.Sheets(0).Columns(21).Width = 100
        Me.fpRawData.Sheets(0).Columns(22).Width = 100
        Me.fpRawData.Sheets(0).Columns(23).Width = 100

        ' The header row is made 70 high to give the rotated labels room along the row's height. A
        ' lower row would clip the longer labels in the 20-wide columns.
        Me.fpRawData.Sheets(0).ColumnHeader.Rows(0).Height = 70

        ' Columns 0 to 9 are labelled B1 to B10 HH FP, with the B number equal to the column index
        ' plus one. Green is used for every named channel on this sheet, and bottom alignment
        ' anchors each rotated label to the lower edge of the header row.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 0).Text = "B1 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 0).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 0).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 1).Text = "B2 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 1).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 1).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 2).Text = "B3 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 2).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 2).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 3).Text = "B4 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 3).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 3).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 4).Text = "B5 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 4).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 4).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 5).Text = "B6 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 5).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 5).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 6).Text = "B7 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 6).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 6).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 7).Text = "B8 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 7).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 7).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 8).Text = "B9 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 8).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 8).VerticalAlignment = CellVerticalAlignment.Bottom

        ' Column 9 is the last of the B series, since 9 + 1 gives B10. The next column starts the
        ' individually named channels.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 9).Text = "B10 HH FP"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 9).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 9).VerticalAlignment = CellVerticalAlignment.Bottom

        ' Columns 10 to 13 carry single named channels rather than a numbered series. They are
        ' still green, like the B columns.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 10).Text = "Opto 1"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 10).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 10).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 11).Text = "Opto 2"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 11).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 11).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 12).Text = "Voice K"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 12).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 12).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 13).Text = "TTL in"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 13).ForeColor = Color.Green
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 13).VerticalAlignment = CellVerticalAlignment.Bottom

        ' Columns 14 to 19 are all labelled N/A and drawn in red, which sets them apart from the
        ' green named channels. They keep the rotated style and narrow width of the other flag
        ' columns.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 14).Text = "N/A"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 14).ForeColor = Color.Red
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 14).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 15).Text = "N/A"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 15).ForeColor = Color.Red
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 15).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 16).Text = "N/A"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 16).ForeColor = Color.Red
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 16).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 17).Text = "N/A"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 17).ForeColor = Color.Red
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 17).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 18).Text = "N/A"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 18).ForeColor = Color.Red
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 18).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 19).Text = "N/A"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 19).ForeColor = Color.Red
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 19).VerticalAlignment = CellVerticalAlignment.Bottom


        ' Only the Text is set on the four time headers. Their colour, alignment, border and cell
        ' type are left untouched by this method.
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 20).Text = "Elapsed uS"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 21).Text = "Active uS"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 22).Text = "Elapsed mS"
        Me.fpRawData.Sheets(0).ColumnHeader.Cells(0, 23).Text = "Active mS"


        '####


        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 0).CellType = TextCell_Vert25
        ' The TTL sheet repeats the same header set-up, but for sixteen flag columns (0 to 15).
        ' Column 0 receives the rotated cell type as well, so all sixteen flag headers share it.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 1).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 2).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 3).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 4).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 5).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 6).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 7).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 8).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 9).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 10).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 11).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 12).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 13).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 14).CellType = TextCell_Vert25
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 15).CellType = TextCell_Vert25

        ' The same bevel border object is applied to TTL header columns 0 to 15. The TTL time
        ' columns 16 to 19 are left without it.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 0).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 1).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 2).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 3).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 4).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 5).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 6).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 7).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 8).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 9).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 10).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 11).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 12).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 13).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 14).Border = Bevel_1B
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 15).Border = Bevel_1B

        ' The same loop variable is reused for the TTL sheet, now running 0 to 15. This narrows
        ' every TTL flag column to width 20.
        For i = 0 To 15
            Me.fpRawDataTTL.Sheets(0).Columns(i).Width = 20
        Next

        ' The TTL time columns sit at 16 to 19, four places lower than on the main sheet, so this
        ' sheet needs at least 20 columns.
        Me.fpRawDataTTL.Sheets(0).Columns(16).Width = 100
        Me.fpRawDataTTL.Sheets(0).Columns(17).Width = 100
        Me.fpRawDataTTL.Sheets(0).Columns(18).Width = 100
        Me.fpRawDataTTL.Sheets(0).Columns(19).Width = 100

        ' The TTL header row gets the same height of 70 as the main sheet, so the rotated labels
        ' have equal room on both sheets.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Rows(0).Height = 70

        ' Input labels count down from left to right: column c is labelled In (8 - c). For
        ' example, column 0 gets In 8 and column 7 gets In 1.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 0).Text = "TTLe In 8"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 0).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 0).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 1).Text = "TTLe In 7"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 1).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 1).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 2).Text = "TTLe In 6"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 2).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 2).VerticalAlignment = CellVerticalAlignment.Bottom

        ' Worked example of the descending rule: column 3 gives 8 - 3 = 5, so its label is TTLe In
        ' 5.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 3).Text = "TTLe In 5"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 3).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 3).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 4).Text = "TTLe In 4"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 4).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 4).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 5).Text = "TTLe In 3"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 5).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 5).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 6).Text = "TTLe In 2"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 6).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 6).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 7).Text = "TTLe In 1"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 7).ForeColor = Color.Green
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 7).VerticalAlignment = CellVerticalAlignment.Bottom

        ' Columns 8 to 15 hold the outputs, also counting down, using the rule Out (8 - (c - 8)).
        ' Outputs are coloured red, so they stand apart from the green inputs.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 8).Text = "TTLe Out 8"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 8).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 8).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 9).Text = "TTLe Out 7"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 9).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 9).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 10).Text = "TTLe Out 6"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 10).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 10).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 11).Text = "TTLe Out 5"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 11).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 11).VerticalAlignment = CellVerticalAlignment.Bottom

        ' Worked example of the output rule: column 12 gives 8 - (12 - 8) = 4, so its label is
        ' TTLe Out 4.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 12).Text = "TTLe Out 4"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 12).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 12).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 13).Text = "TTLe Out 3"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 13).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 13).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 14).Text = "TTLe Out 2"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 14).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 14).VerticalAlignment = CellVerticalAlignment.Bottom

        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 15).Text = "TTLe Out 1"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 15).ForeColor = Color.Red
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 15).VerticalAlignment = CellVerticalAlignment.Bottom

        ' The four TTL time headers use the same labels as the main sheet's columns 20 to 23,
        ' shifted to indexes 16 to 19. As on the main sheet, only their Text is set.
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 16).Text = "Elapsed uS"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 17).Text = "Active uS"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 18).Text = "Elapsed mS"
        Me.fpRawDataTTL.Sheets(0).ColumnHeader.Cells(0, 19).Text = "Active mS"


    End Sub
#End Region

End Class
End Namespace
