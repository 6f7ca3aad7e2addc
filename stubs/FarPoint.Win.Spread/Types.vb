' Stand-in for the commercial FarPoint Spread for Windows Forms grid (FarPoint.Win.Spread), which is not to be had here:
' the small types and settings the T-Pad programs name - alignments, borders, text orientation, cell types, options.
Imports System.Drawing

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General     ' numbers to the right, text to the left
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General     ' centred
        Top
        Center
        Bottom
    End Enum

    ''' <summary>When the grid shows its scroll bars: AsNeeded, when the cells do not fit.</summary>
    Public Enum ScrollBarPolicy
        AsNeeded
    End Enum

    ''' <summary>What the user may do; this grid never edits cells in place, so every mode is read-only.</summary>
    Public Enum OperationMode
        Normal
        [ReadOnly]
    End Enum

    ''' <summary>None copies the cells only; All adds the column and row headers.</summary>
    Public Enum ClipboardCopyOptions
        None
        All
    End Enum

    Public Delegate Sub CellClickEventHandler(sender As Object, e As CellClickEventArgs)

    ''' <summary>The cell a click or double-click fell on.</summary>
    Public Class CellClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As System.Windows.Forms.MouseButtons
        Public Sub New(row As Integer, column As Integer, button As System.Windows.Forms.MouseButtons)
            Me.Row = row : Me.Column = column : Me.Button = button
        End Sub
    End Class

End Namespace

Namespace FarPoint.Win.Spread.CellType

    ''' <summary>A cell that shows its value as text, turned as TextOrientation says.</summary>
    Public Class TextCellType
        Public Property TextOrientation As FarPoint.Win.TextOrientation
    End Class

End Namespace

Namespace FarPoint.Win

    ''' <summary>Which way text runs: across, or up the cell (VerticalFlipped) or down it (TopDownRTL).</summary>
    Public Enum TextOrientation
        TextHorizontal
        TextVerticalFlipped
        TextTopDownRTL
    End Enum

    Public Enum BevelBorderType
        Raised
    End Enum

    ''' <summary>A bevelled border: light and dark colours, width, and which of its sides are drawn.</summary>
    Public Class BevelBorder
        Public ReadOnly Type As BevelBorderType
        Public ReadOnly HighlightColor, ShadowColor As Color
        Public ReadOnly Width As Integer
        Public ReadOnly Left, Top, Right, Bottom As Boolean

        Public Sub New(type As BevelBorderType, highlightColor As Color, shadowColor As Color, width As Integer,
                       left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.Type = type : Me.HighlightColor = highlightColor : Me.ShadowColor = shadowColor : Me.Width = width
            Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
        End Sub
    End Class

End Namespace
