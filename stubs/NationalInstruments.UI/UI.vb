' Stand-in for the commercial National Instruments Measurement Studio library NationalInstruments.UI,
' which is not to be had here: only the members the two T-Pad programs call, written from their callers.
' Enum numbers follow the casts in the programs' designers (CType(6, AxisMode) and the like).
Namespace NationalInstruments.UI

    Public Enum LedStyle
        Round = 0
        Round3D = 1
        Square = 2
        Square3D = 3
    End Enum

    Public Enum SwitchStyle
        PushButton = 0
        PushButton3D = 1
        ToggleButton = 2
    End Enum

    Public Enum BooleanInteractionMode
        Indicator = 0
        SwitchWhenPressed = 1
        SwitchWhenReleased = 2
        SwitchUntilReleased = 3
    End Enum

    <Flags()> Public Enum LinearNumericPointerInteractionModes
        Indicator = 0
        DragPointer = 1
        SnapPointer = 2
    End Enum

    <Flags()> Public Enum RadialNumericPointerInteractionModes
        Indicator = 0
        DragPointer = 1
        SnapPointer = 2
    End Enum

    Public Enum NumericCoercionMode
        None = 0
        ToInterval = 1
    End Enum

    Public Enum NumericScalePosition
        Left = 0
        Right = 1
        Top = 2
        Bottom = 3
    End Enum

    ''' <summary>How an axis finds its range: kept as set, scaled to the data, or following the newest data.</summary>
    Public Enum AxisMode
        Fixed = 0
        AutoScaleLoose = 1
        StripChart = 4
        AutoScaleVisibleExact = 6
    End Enum

    Public Enum ScaleInteractionMode
        None = 0
    End Enum

    ''' <summary>What a left-button drag on a graph does (a drag on a cursor always moves the cursor).</summary>
    Public Enum GraphDefaultInteractionMode
        None = 0
        ZoomX = 1
        ZoomY = 2
        ZoomXY = 3
        PanX = 6
    End Enum

    ''' <summary>The stand-in never pins a cursor to its plot: the programs need cursors free at any Y.</summary>
    Public Enum CursorSnapMode
        Floating = 0
        ToPlot = 2
    End Enum

    Public Enum LineStep
        None = 0
        XYStep = 1
    End Enum

    Public Enum FormatStringMode
        Generic = 0
        Numeric = 1
    End Enum

    Public Enum ImageType
        Png = 0
    End Enum

    ''' <summary>A closed interval of doubles.</summary>
    Public Class Range
        Public ReadOnly Property Minimum As Double
        Public ReadOnly Property Maximum As Double

        Public Sub New(ByVal minimum As Double, ByVal maximum As Double)
            Me.Minimum = Math.Min(minimum, maximum)
            Me.Maximum = Math.Max(minimum, maximum)
        End Sub

        Public ReadOnly Property Interval As Double
            Get
                Return Maximum - Minimum
            End Get
        End Property

        Public Function Coerce(ByVal value As Double) As Double
            Return Math.Max(Minimum, Math.Min(Maximum, value))
        End Function
    End Class

    ''' <summary>A .NET number format for axis and cursor labels.</summary>
    Public Class FormatString
        Public ReadOnly Property Mode As FormatStringMode
        Public ReadOnly Property Format As String

        Public Sub New(ByVal mode As FormatStringMode, ByVal format As String)
            Me.Mode = mode
            Me.Format = format
        End Sub

        Public Function FormatDouble(ByVal value As Double) As String
            Return value.ToString(If(String.IsNullOrEmpty(Format), "G5", Format))
        End Function
    End Class

    Public Class AfterChangeNumericValueEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldValue As Double
        Public ReadOnly Property NewValue As Double
        Public Sub New(ByVal oldValue As Double, ByVal newValue As Double)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
    End Class

    ''' <summary>Tells that a plot's data was replaced or cleared.</summary>
    Public Class XYPlotDataChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Plot As XYPlot
        Public Sub New(ByVal plot As XYPlot)
            Me.Plot = plot
        End Sub
    End Class

    ''' <summary>A part of a graph (axis, plot, cursor, division) that tells its owner when it changes.</summary>
    Public MustInherit Class GraphElement
        Inherits System.ComponentModel.Component

        Public Event Changed As EventHandler

        Protected Sub OnChanged(Optional ByVal e As EventArgs = Nothing)
            RaiseEvent Changed(Me, If(e, EventArgs.Empty))
        End Sub
    End Class

    ''' <summary>An indexed list of graph parts (Plots, Cursors, CustomDivisions ...) that passes on their changes.</summary>
    Public Class ElementCollection(Of T As GraphElement)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Public Event Changed As EventHandler

        Public Sub AddRange(ByVal items As T())
            For Each item As T In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf OnItemChanged
            OnItemChanged(item, EventArgs.Empty)
        End Sub

        Private Sub OnItemChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Changed(sender, e)
        End Sub
    End Class
End Namespace
