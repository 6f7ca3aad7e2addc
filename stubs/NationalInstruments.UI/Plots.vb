' Stand-in for the axes, plots and cursors of the commercial National Instruments Measurement Studio
' library NationalInstruments.UI (not to be had here). The graphs in NationalInstruments.UI.WindowsForms
' draw them; these classes only hold their state and raise Changed when it changes.
Imports System.Drawing

Namespace NationalInstruments.UI

    ''' <summary>Labels and ticks at the axis' regular steps.</summary>
    Public Class MajorDivisions
        Public Property LabelFormat As New FormatString(FormatStringMode.Generic, "G5")
        Public Property LabelVisible As Boolean = True
        Public Property TickVisible As Boolean = True
    End Class

    ''' <summary>A labelled tick at one value of an axis.</summary>
    Public Class AxisCustomDivision
        Inherits GraphElement

        Private mValue As Double
        Private mText As String = ""
        Private mLabelForeColor As Color = Color.Black
        Private mTickColor As Color = Color.Black

        Public Property Value As Double
            Get
                Return mValue
            End Get
            Set(ByVal v As Double)
                mValue = v
                OnChanged()
            End Set
        End Property

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal v As String)
                mText = v
                OnChanged()
            End Set
        End Property

        Public Property LabelForeColor As Color
            Get
                Return mLabelForeColor
            End Get
            Set(ByVal v As Color)
                mLabelForeColor = v
                OnChanged()
            End Set
        End Property

        Public Property TickColor As Color
            Get
                Return mTickColor
            End Get
            Set(ByVal v As Color)
                mTickColor = v
                OnChanged()
            End Set
        End Property
    End Class

    ''' <summary>An axis of a graph: its range, as set or as scaled to the data by the graph.</summary>
    Public Class Axis
        Inherits GraphElement

        Private mRange As New Range(0, 10)
        Private mMode As AxisMode = AxisMode.AutoScaleLoose

        Public Sub New()
            AddHandler CustomDivisions.Changed, Sub(s, e) OnChanged()
        End Sub

        Public ReadOnly Property CustomDivisions As New ElementCollection(Of AxisCustomDivision)
        Public ReadOnly Property MajorDivisions As New MajorDivisions
        Public Property InteractionMode As ScaleInteractionMode
        Public Property Caption As String = ""

        Public Property Range As Range
            Get
                Return mRange
            End Get
            Set(ByVal v As Range)
                mRange = v
                OnChanged()
            End Set
        End Property

        Public Property Mode As AxisMode
            Get
                Return mMode
            End Get
            Set(ByVal v As AxisMode)
                mMode = v
                OnChanged()
            End Set
        End Property
    End Class

    Public Class XAxis
        Inherits Axis
    End Class

    Public Class YAxis
        Inherits Axis
    End Class

    ''' <summary>A line through (X, Y) points, drawn against its axes in LineColor and LineWidth.</summary>
    Public MustInherit Class XYPlot
        Inherits GraphElement

        Private mLineColor As Color = Color.Red
        Private mLineWidth As Single = 1
        Private mVisible As Boolean = True
        Protected mX As Double() = New Double() {}
        Protected mY As Double() = New Double() {}

        Public Property XAxis As XAxis
        Public Property YAxis As YAxis
        Public Property LineStep As LineStep = LineStep.None
        ''' <summary>
        ''' ToolTipsEnabled is only stored; the graph in this stub never reads it and shows no
        ''' tooltips over the plot, unlike the library.
        ''' </summary>
        Public Property ToolTipsEnabled As Boolean

        Public Property LineColor As Color
            Get
                Return mLineColor
            End Get
            Set(ByVal v As Color)
                mLineColor = v
                OnChanged()
            End Set
        End Property

        Public Property LineWidth As Single
            Get
                Return mLineWidth
            End Get
            Set(ByVal v As Single)
                mLineWidth = v
                OnChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal v As Boolean)
                mVisible = v
                OnChanged()
            End Set
        End Property

        Public Function GetXData() As Double()
            Return mX
        End Function

        Public Function GetYData() As Double()
            Return mY
        End Function

        Protected Sub SetData(ByVal x As Double(), ByVal y As Double())
            mX = x
            mY = y
            OnChanged(New XYPlotDataChangedEventArgs(Me))
        End Sub

        Public Sub ClearData()
            SetData(New Double() {}, New Double() {})
        End Sub
    End Class

    ''' <summary>A plot of Y against X values given in pairs.</summary>
    Public Class ScatterPlot
        Inherits XYPlot

        Public Sub PlotXY(ByVal xData As Double(), ByVal yData As Double())
            Dim n As Integer = Math.Min(xData.Length, yData.Length)
            Dim x(n - 1) As Double, y(n - 1) As Double
            Array.Copy(xData, x, n)
            Array.Copy(yData, y, n)
            SetData(x, y)
        End Sub
    End Class

    ''' <summary>A plot of Y values against a regular X step; keeps at most HistoryCapacity points.</summary>
    Public Class WaveformPlot
        Inherits XYPlot

        Public Property HistoryCapacity As Integer = 1000

        Public Sub New()
        End Sub

        Public Sub New(ByVal xAxis As XAxis, ByVal yAxis As YAxis)
            Me.XAxis = xAxis
            Me.YAxis = yAxis
        End Sub

        ''' <summary>The Y values now plotted.</summary>
        Public ReadOnly Property Data As Double()
            Get
                Return mY
            End Get
        End Property

        Public Sub PlotY(ByVal yData As Double())
            PlotY(yData, 0, yData.Length, 0, 1)
        End Sub

        ''' <summary>Plots yData(start) .. yData(start + length - 1) at x = x0, x0 + dx, ...</summary>
        Public Sub PlotY(ByVal yData As Double(), ByVal start As Integer, ByVal length As Integer, ByVal x0 As Double, ByVal dx As Double)
            length = Math.Max(0, Math.Min(length, yData.Length - start))
            Dim skip As Integer = Math.Max(0, length - HistoryCapacity)
            Dim n As Integer = length - skip
            Dim x(n - 1) As Double, y(n - 1) As Double
            For k As Integer = 0 To n - 1
                x(k) = x0 + (skip + k) * dx
                y(k) = yData(start + skip + k)
            Next
            SetData(x, y)
        End Sub
    End Class

    ''' <summary>A crosshair at (XPosition, YPosition) on its plot's axes, which the user can drag.</summary>
    Public Class XYCursor
        Inherits GraphElement
        Implements System.ComponentModel.ISupportInitialize

        Private mX As Double
        Private mY As Double
        Private mVisible As Boolean = True
        Private mColor As Color = Color.White
        Private mLineWidth As Single = 1

        Public Property Plot As XYPlot
        ''' <summary>
        ''' SnapMode is only stored; the graph in this stub never reads it, so a dragged cursor
        ''' always moves freely over the plot area instead of snapping to the plot's data points as
        ''' the library can.
        ''' </summary>
        Public Property SnapMode As CursorSnapMode
        Public Property PointSize As New Size(7, 7)
        Public Property LabelVisible As Boolean
        Public Property LabelYFormat As New FormatString(FormatStringMode.Generic, "G5")

        Public Property XPosition As Double
            Get
                Return mX
            End Get
            Set(ByVal v As Double)
                mX = v
                OnChanged()
            End Set
        End Property

        Public Property YPosition As Double
            Get
                Return mY
            End Get
            Set(ByVal v As Double)
                mY = v
                OnChanged()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal v As Boolean)
                mVisible = v
                OnChanged()
            End Set
        End Property

        Public Property Color As Color
            Get
                Return mColor
            End Get
            Set(ByVal v As Color)
                mColor = v
                OnChanged()
            End Set
        End Property

        Public Property LineWidth As Single
            Get
                Return mLineWidth
            End Get
            Set(ByVal v As Single)
                mLineWidth = v
                OnChanged()
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>One line of a Legend: the Source plot's colour and a text.</summary>
    Public Class LegendItem
        Inherits GraphElement
        Public Property Source As XYPlot
        Public Property Text As String = ""
    End Class
End Namespace
