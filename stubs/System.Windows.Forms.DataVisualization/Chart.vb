' Stand-in for the .NET Framework chart control (System.Windows.Forms.DataVisualization.Charting): Mono ships
' only an empty shell of it that throws NotImplementedException. Only the members the T-Pad program calls,
' drawing a plain line chart of each series' Y values.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        Line = 3
    End Enum

    Public Class NamedList(Of T)
        Inherits List(Of T)
    End Class

    Public Class Axis
        Public Property Title As String = ""
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Legend
        Public Property Name As String = ""
    End Class

    Public Class DataPointCollection
        Inherits List(Of Double)

        ''' <summary>Takes the Y values from a field of each row of a data source (e.g. a DataView).</summary>
        Public Sub DataBindY(ByVal dataSource As IEnumerable, ByVal yFields As String)
            Clear()
            For Each row As Object In dataSource
                ' Only a single field name works here; the real DataBindY accepts a
                ' comma-separated list of Y fields.
                AddRange({CDbl(TypeDescriptor.GetProperties(row)(yFields).GetValue(row))})
            Next
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property IsVisibleInLegend As Boolean = True
        ''' <summary>
        ''' Defaults to Point here; the real Series defaults to Column.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Point
        Public Property Color As Color = Color.SteelBlue
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Lookup is by index only; the real collections also take a name.
        ''' </summary>
        Public ReadOnly Property ChartAreas As New NamedList(Of ChartArea)
        Public ReadOnly Property Legends As New NamedList(Of Legend)
        Public ReadOnly Property Series As New NamedList(Of Series)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim plot As New Rectangle(60, 10, Math.Max(10, Width - 80), Math.Max(10, Height - 50))
            g.DrawRectangle(Pens.Black, plot)
            If ChartAreas.Count > 0 Then
                g.DrawString(ChartAreas(0).AxisX.Title, Font, Brushes.Black, plot.Left + plot.Width \ 2 - 30, plot.Bottom + 20)
                g.DrawString(ChartAreas(0).AxisY.Title, Font, Brushes.Black, 2, plot.Top)
            End If
            Dim all As New List(Of Double)
            For Each s As Series In Series
                all.AddRange(s.Points)
            Next
            If all.Count = 0 Then Exit Sub
            Dim yMin As Double = Math.Min(0, all.Min()), yMax As Double = all.Max()
            If yMax <= yMin Then yMax = yMin + 1
            g.DrawString(yMax.ToString("0.###"), Font, Brushes.Black, 2, plot.Top + 14)
            g.DrawString(yMin.ToString("0.###"), Font, Brushes.Black, 2, plot.Bottom - 14)
            For Each s As Series In Series
                Dim n As Integer = s.Points.Count
                If n = 0 Then Continue For
                Dim pts(n - 1) As PointF
                For i As Integer = 0 To n - 1
                    pts(i) = New PointF(CSng(plot.Left + If(n = 1, 0, i * plot.Width / (n - 1))), CSng(plot.Bottom - (s.Points(i) - yMin) / (yMax - yMin) * plot.Height))
                Next
                Using p As New Pen(s.Color, 2)
                    If s.ChartType = SeriesChartType.Line AndAlso n > 1 Then
                        g.DrawLines(p, pts)
                    Else
                        For Each pt As PointF In pts
                            ' Markers stay SteelBlue whatever the series color, and no legend is
                            ' drawn, unlike the real chart.
                            g.FillEllipse(Brushes.SteelBlue, pt.X - 2, pt.Y - 2, 4, 4)
                        Next
                    End If
                End Using
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
