' Stand-in for the graph controls of NationalInstruments.UI.WindowsForms (commercial National Instruments
' Measurement Studio, not to be had here): draws the plots, axes and cursors of NationalInstruments.UI,
' scales the axes to the data, zooms and pans with the mouse, and saves or copies itself as a picture.
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports NationalInstruments.UI

Namespace NationalInstruments.UI.WindowsForms

    ''' <summary>A graph of plots of type TPlot on X and Y axes, with draggable cursors.</summary>
    Public MustInherit Class XYGraph(Of TPlot As XYPlot)
        Inherits Control
        Implements ISupportInitialize

        ' Distinct colours for UseColorGenerator, each plot taking the one at its index.
        Private Shared ReadOnly Palette As Color() = {
            Color.FromArgb(255, 64, 64), Color.FromArgb(0, 255, 0), Color.FromArgb(255, 255, 0), Color.FromArgb(0, 255, 255),
            Color.FromArgb(255, 0, 255), Color.FromArgb(255, 160, 0), Color.FromArgb(0, 160, 255), Color.FromArgb(255, 128, 192),
            Color.FromArgb(160, 255, 96), Color.FromArgb(192, 128, 255), Color.FromArgb(255, 215, 128), Color.FromArgb(0, 200, 140),
            Color.FromArgb(255, 100, 0), Color.FromArgb(140, 200, 255), Color.FromArgb(200, 200, 0), Color.FromArgb(255, 0, 128),
            Color.FromArgb(128, 255, 212), Color.FromArgb(200, 120, 60), Color.FromArgb(160, 160, 255), Color.FromArgb(220, 220, 220)}

        Private mPlotAreaColor As Color = Color.Black
        Private mUseColorGenerator As Boolean
        Private mRescaling As Boolean
        Private mHome As List(Of AxisState)             ' the view before the first zoom or pan
        Private ReadOnly mUndo As New Stack(Of List(Of AxisState))
        Private mDragCursor As XYCursor
        Private mDragging As Boolean
        Private mDragStart As Point
        Private mDragNow As Point
        Private mDragRanges As List(Of AxisState)

        Private Class AxisState
            Public Axis As Axis
            Public Range As Range
            Public Mode As AxisMode
        End Class

        Public Event PlotDataChanged As EventHandler(Of XYPlotDataChangedEventArgs)

        Public ReadOnly Property Plots As New ElementCollection(Of TPlot)
        Public ReadOnly Property XAxes As New ElementCollection(Of XAxis)
        Public ReadOnly Property YAxes As New ElementCollection(Of YAxis)
        Public ReadOnly Property Cursors As New ElementCollection(Of XYCursor)
        Public Property InteractionModeDefault As GraphDefaultInteractionMode = GraphDefaultInteractionMode.ZoomXY
        ''' <summary>
        ''' ZoomAnimation is stored but never read in this stub, so a zoom always jumps straight to
        ''' its new ranges, whereas Measurement Studio can animate the change of view.
        ''' </summary>
        Public Property ZoomAnimation As Boolean = True

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.Selectable, True)
            AddHandler Plots.Changed, AddressOf OnPlotChanged
            AddHandler XAxes.Changed, AddressOf OnAxisChanged
            AddHandler YAxes.Changed, AddressOf OnAxisChanged
            AddHandler Cursors.Changed, Sub(s, e) Invalidate()
        End Sub

        Public Property PlotAreaColor As Color
            Get
                Return mPlotAreaColor
            End Get
            Set(ByVal v As Color)
                mPlotAreaColor = v
                Invalidate()
            End Set
        End Property

        Public Property UseColorGenerator As Boolean
            Get
                Return mUseColorGenerator
            End Get
            Set(ByVal v As Boolean)
                mUseColorGenerator = v
                If v Then
                    For i As Integer = 0 To Plots.Count - 1
                        Plots(i).LineColor = Palette(i Mod Palette.Length)
                    Next
                End If
            End Set
        End Property

        Private Sub OnPlotChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' With the generator on, each plot keeps the colour at its index (also a plot added later).
            If mUseColorGenerator AndAlso Not TypeOf e Is XYPlotDataChangedEventArgs Then
                Dim c As Color = Palette(Plots.IndexOf(CType(sender, TPlot)) Mod Palette.Length)
                If CType(sender, XYPlot).LineColor <> c Then CType(sender, XYPlot).LineColor = c
            End If
            Rescale()
            Invalidate()
            If TypeOf e Is XYPlotDataChangedEventArgs Then RaiseEvent PlotDataChanged(Me, CType(e, XYPlotDataChangedEventArgs))
        End Sub

        Private Sub OnAxisChanged(ByVal sender As Object, ByVal e As EventArgs)
            If TypeOf sender Is Axis AndAlso CType(sender, Axis).Mode <> AxisMode.Fixed Then Rescale()
            Invalidate()
        End Sub

        Private Function XAxisOf(ByVal p As XYPlot) As Axis
            Return If(p.XAxis, If(XAxes.Count > 0, XAxes(0), Nothing))
        End Function

        Private Function YAxisOf(ByVal p As XYPlot) As Axis
            Return If(p.YAxis, If(YAxes.Count > 0, YAxes(0), Nothing))
        End Function

        ''' <summary>Sets the range of each axis that is not Fixed from the data of the visible plots on it.</summary>
        Private Sub Rescale()
            If mRescaling Then Return
            mRescaling = True
            Try
                For Each a As Axis In AllAxes()
                    If a.Mode = AxisMode.Fixed Then Continue For
                    Dim lo As Double = Double.MaxValue, hi As Double = Double.MinValue
                    For Each p As XYPlot In Plots
                        If Not p.Visible Then Continue For
                        Dim data As Double() = Nothing
                        If XAxisOf(p) Is a Then data = p.GetXData()
                        If YAxisOf(p) Is a Then data = p.GetYData()
                        If data Is Nothing Then Continue For
                        For Each v As Double In data
                            If v < lo Then lo = v
                            If v > hi Then hi = v
                        Next
                    Next
                    If lo > hi Then Continue For
                    Select Case a.Mode
                        Case AxisMode.StripChart
                            If hi > a.Range.Maximum Then a.Range = New Range(hi - a.Range.Interval, hi)
                        Case AxisMode.AutoScaleLoose
                            Dim s As Double = If(hi > lo, Math.Pow(10, Math.Floor(Math.Log10(hi - lo))), 1)
                            a.Range = New Range(Math.Floor(lo / s) * s, Math.Max(Math.Ceiling(hi / s) * s, Math.Floor(lo / s) * s + s))
                        Case Else
                            a.Range = If(hi > lo, New Range(lo, hi), New Range(lo - 1, hi + 1))
                    End Select
                Next
            Finally
                mRescaling = False
            End Try
        End Sub

        Private Function AllAxes() As List(Of Axis)
            Dim list As New List(Of Axis)
            For Each a As Axis In XAxes
                list.Add(a)
            Next
            For Each a As Axis In YAxes
                list.Add(a)
            Next
            Return list
        End Function

        ' ---- zoom and pan ----

        Private Function Snapshot() As List(Of AxisState)
            Dim list As New List(Of AxisState)
            For Each a As Axis In AllAxes()
                list.Add(New AxisState With {.Axis = a, .Range = a.Range, .Mode = a.Mode})
            Next
            Return list
        End Function

        Private Sub Restore(ByVal states As List(Of AxisState))
            For Each s As AxisState In states
                s.Axis.Range = s.Range
                s.Axis.Mode = s.Mode
            Next
        End Sub

        Private Sub SetRange(ByVal a As Axis, ByVal r As Range)
            a.Mode = AxisMode.Fixed
            a.Range = r
        End Sub

        ''' <summary>Remembers the view before a zoom or pan, for UndoZoomPan and ResetZoomPan.</summary>
        Private Sub PushView(ByVal view As List(Of AxisState))
            If mHome Is Nothing Then mHome = view
            mUndo.Push(view)
        End Sub

        Public Sub UndoZoomPan()
            If mUndo.Count > 0 Then Restore(mUndo.Pop())
        End Sub

        Public Sub ResetZoomPan()
            If mHome IsNot Nothing Then Restore(mHome)
            mHome = Nothing
            mUndo.Clear()
        End Sub

        ''' <summary>Moves the view by the given fractions of the X and Y ranges.</summary>
        Public Sub PanXY(ByVal xFraction As Single, ByVal yFraction As Single)
            If xFraction = 0 AndAlso yFraction = 0 Then Return
            If mHome Is Nothing Then mHome = Snapshot()
            For Each a As Axis In XAxes
                SetRange(a, New Range(a.Range.Minimum + xFraction * a.Range.Interval, a.Range.Maximum + xFraction * a.Range.Interval))
            Next
            For Each a As Axis In YAxes
                SetRange(a, New Range(a.Range.Minimum + yFraction * a.Range.Interval, a.Range.Maximum + yFraction * a.Range.Interval))
            Next
        End Sub

        ' ---- data ----

        Public Sub ClearData()
            For Each p As XYPlot In Plots
                p.ClearData()
            Next
        End Sub

        ' ---- pictures ----

        Private Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(BackColor)
                Render(g)
            End Using
            Return bmp
        End Function

        Public Sub ToClipboard()
            ' Not disposed: Mono's clipboard keeps the image and reads it when another program asks.
            Clipboard.SetImage(ToBitmap())
        End Sub

        ''' <summary>
        ''' The imageType argument is ignored and the picture is always written as PNG, unlike the
        ''' library, which saves in the format that imageType names.
        ''' </summary>
        Public Sub ToFile(ByVal fileName As String, ByVal imageType As ImageType)
            Using bmp As Bitmap = ToBitmap()
                bmp.Save(fileName, Imaging.ImageFormat.Png)
            End Using
        End Sub

        ' ---- layout and mapping ----

        Private Function PlotArea(ByVal g As Graphics) As Rectangle
            Dim fh As Integer = Font.Height
            Dim top As Integer = fh \ 2 + 4
            Dim bottom As Integer = fh + 10 + If(XAxes.Count > 0 AndAlso XAxes(0).Caption <> "", fh + 4, 0)
            Dim labelWidth As Single = 0
            If YAxes.Count > 0 Then
                Dim ya As Axis = YAxes(0)
                For Each d As AxisCustomDivision In ya.CustomDivisions
                    labelWidth = Math.Max(labelWidth, g.MeasureString(d.Text, Font).Width)
                Next
                If ya.MajorDivisions.LabelVisible Then
                    For Each v As Double In Ticks(ya.Range, Height - top - bottom, 40)
                        labelWidth = Math.Max(labelWidth, g.MeasureString(ya.MajorDivisions.LabelFormat.FormatDouble(v), Font).Width)
                    Next
                End If
            End If
            Dim left As Integer = CInt(labelWidth) + 10 + If(YAxes.Count > 0 AndAlso YAxes(0).Caption <> "", fh + 4, 0)
            Return New Rectangle(left, top, Math.Max(1, Width - left - 16), Math.Max(1, Height - top - bottom))
        End Function

        Private Shared Function ToPixel(ByVal r As Range, ByVal v As Double, ByVal from As Integer, ByVal size As Integer, ByVal flip As Boolean) As Single
            Dim f As Double = (v - r.Minimum) / If(r.Interval = 0, 1, r.Interval)
            If flip Then f = 1 - f
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, from + f * size)))
        End Function

        Private Shared Function FromPixel(ByVal r As Range, ByVal p As Integer, ByVal from As Integer, ByVal size As Integer, ByVal flip As Boolean) As Double
            Dim f As Double = (p - from) / Math.Max(1, size)
            If flip Then f = 1 - f
            Return r.Minimum + f * r.Interval
        End Function

        ''' <summary>The values, at a round step, where an axis of the given length in pixels gets its regular labels.</summary>
        Private Shared Function Ticks(ByVal r As Range, ByVal pixels As Integer, ByVal spacing As Integer) As List(Of Double)
            Dim list As New List(Of Double)
            Dim st As Double = 1
            If r.Interval > 0 Then
                Dim raw As Double = r.Interval / Math.Max(1, pixels \ spacing)
                Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
                st = If(raw <= mag, mag, If(raw <= 2 * mag, 2 * mag, If(raw <= 5 * mag, 5 * mag, 10 * mag)))
            End If
            For k As Double = Math.Ceiling(r.Minimum / st) To Math.Floor(r.Maximum / st)
                list.Add(k * st)
                If list.Count > 500 Then Exit For
            Next
            Return list
        End Function

        ' ---- drawing ----

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Render(e.Graphics)
        End Sub

        Private Sub Render(ByVal g As Graphics)
            Dim area As Rectangle = PlotArea(g)
            Using b As New SolidBrush(mPlotAreaColor)
                g.FillRectangle(b, area)
            End Using
            Using fore As New SolidBrush(ForeColor), forePen As New Pen(ForeColor)
                ' Only the first X axis gets ticks, labels and a caption in this stub; further
                ' axes in XAxes still scale and place the plots on them but are never drawn,
                ' unlike the library, which draws each axis.
                If XAxes.Count > 0 Then
                    Dim xa As Axis = XAxes(0)
                    For Each v As Double In Ticks(xa.Range, area.Width, 90)
                        Dim px As Single = ToPixel(xa.Range, v, area.Left, area.Width, False)
                        If xa.MajorDivisions.TickVisible Then g.DrawLine(forePen, px, area.Bottom, px, area.Bottom + 4)
                        If xa.MajorDivisions.LabelVisible Then
                            Dim s As String = xa.MajorDivisions.LabelFormat.FormatDouble(v)
                            g.DrawString(s, Font, fore, px - g.MeasureString(s, Font).Width / 2, area.Bottom + 5)
                        End If
                    Next
                    If xa.Caption <> "" Then g.DrawString(xa.Caption, Font, fore, area.Left + (area.Width - g.MeasureString(xa.Caption, Font).Width) / 2, area.Bottom + Font.Height + 8)
                End If
                ' As with X, only the first Y axis is drawn here, while the library draws each Y
                ' axis.
                If YAxes.Count > 0 Then
                    Dim ya As Axis = YAxes(0)
                    For Each v As Double In Ticks(ya.Range, area.Height, 40)
                        Dim py As Single = ToPixel(ya.Range, v, area.Top, area.Height, True)
                        If ya.MajorDivisions.TickVisible Then g.DrawLine(forePen, area.Left - 4, py, area.Left, py)
                        If ya.MajorDivisions.LabelVisible Then
                            Dim s As String = ya.MajorDivisions.LabelFormat.FormatDouble(v)
                            g.DrawString(s, Font, fore, area.Left - 6 - g.MeasureString(s, Font).Width, py - Font.Height / 2.0F)
                        End If
                    Next
                    For Each d As AxisCustomDivision In ya.CustomDivisions
                        If d.Value < ya.Range.Minimum OrElse d.Value > ya.Range.Maximum Then Continue For
                        Dim py As Single = ToPixel(ya.Range, d.Value, area.Top, area.Height, True)
                        Using tp As New Pen(d.TickColor), tb As New SolidBrush(d.LabelForeColor)
                            g.DrawLine(tp, area.Left - 5, py, area.Left, py)
                            g.DrawString(d.Text, Font, tb, area.Left - 6 - g.MeasureString(d.Text, Font).Width, py - Font.Height / 2.0F)
                        End Using
                    Next
                    If ya.Caption <> "" Then
                        Dim state As Drawing2D.GraphicsState = g.Save()
                        g.TranslateTransform(2, area.Top + (area.Height + g.MeasureString(ya.Caption, Font).Width) / 2)
                        g.RotateTransform(-90)
                        g.DrawString(ya.Caption, Font, fore, 0, 0)
                        g.Restore(state)
                    End If
                End If
            End Using

            g.SetClip(area)
            For Each p As XYPlot In Plots
                If p.Visible AndAlso XAxisOf(p) IsNot Nothing AndAlso YAxisOf(p) IsNot Nothing Then DrawPlot(g, p, area)
            Next
            For Each c As XYCursor In Cursors
                If c.Visible Then DrawCursor(g, c, area)
            Next
            If mDragging AndAlso InteractionModeDefault <> GraphDefaultInteractionMode.PanX Then
                Dim r As Rectangle = ZoomRectangle(area)
                Using p As New Pen(Color.Gray) With {.DashStyle = Drawing2D.DashStyle.Dash}
                    g.DrawRectangle(p, r)
                End Using
            End If
            g.ResetClip()
            g.DrawRectangle(Pens.Gray, area)
        End Sub

        Private Sub DrawPlot(ByVal g As Graphics, ByVal p As XYPlot, ByVal area As Rectangle)
            Dim xs As Double() = p.GetXData(), ys As Double() = p.GetYData()
            Dim xr As Range = XAxisOf(p).Range, yr As Range = YAxisOf(p).Range
            Dim pts As New List(Of PointF)
            For i As Integer = 0 To Math.Min(xs.Length, ys.Length) - 1
                If Double.IsNaN(xs(i)) OrElse Double.IsNaN(ys(i)) Then Continue For
                Dim pt As New PointF(CSng(Math.Round(ToPixel(xr, xs(i), area.Left, area.Width, False))), CSng(Math.Round(ToPixel(yr, ys(i), area.Top, area.Height, True))))
                If pts.Count > 0 Then
                    Dim last As PointF = pts(pts.Count - 1)
                    If p.LineStep = LineStep.XYStep AndAlso pt.X <> last.X AndAlso pt.Y <> last.Y Then pts.Add(New PointF(pt.X, last.Y))
                    If pt = pts(pts.Count - 1) Then Continue For
                End If
                pts.Add(pt)
            Next
            If pts.Count < 2 Then Return
            Using pen As New Pen(p.LineColor, p.LineWidth)
                g.DrawLines(pen, pts.ToArray())
            End Using
        End Sub

        Private Sub DrawCursor(ByVal g As Graphics, ByVal c As XYCursor, ByVal area As Rectangle)
            Dim px As Single = CursorPixelX(c, area), py As Single = CursorPixelY(c, area)
            Using pen As New Pen(c.Color, c.LineWidth)
                g.DrawLine(pen, px, area.Top, px, area.Bottom)
                g.DrawLine(pen, area.Left, py, area.Right, py)
                g.DrawRectangle(pen, px - c.PointSize.Width \ 2, py - c.PointSize.Height \ 2, c.PointSize.Width, c.PointSize.Height)
            End Using
            If c.LabelVisible Then
                Using b As New SolidBrush(c.Color)
                    g.DrawString(c.XPosition.ToString("G6") & ", " & c.LabelYFormat.FormatDouble(c.YPosition), Font, b, px + 4, py - Font.Height - 2)
                End Using
            End If
        End Sub

        Private Function CursorXAxis(ByVal c As XYCursor) As Axis
            Return If(c.Plot IsNot Nothing, XAxisOf(c.Plot), If(XAxes.Count > 0, XAxes(0), Nothing))
        End Function

        Private Function CursorYAxis(ByVal c As XYCursor) As Axis
            Return If(c.Plot IsNot Nothing, YAxisOf(c.Plot), If(YAxes.Count > 0, YAxes(0), Nothing))
        End Function

        Private Function CursorPixelX(ByVal c As XYCursor, ByVal area As Rectangle) As Single
            Dim a As Axis = CursorXAxis(c)
            Return If(a Is Nothing, area.Left, ToPixel(a.Range, c.XPosition, area.Left, area.Width, False))
        End Function

        Private Function CursorPixelY(ByVal c As XYCursor, ByVal area As Rectangle) As Single
            Dim a As Axis = CursorYAxis(c)
            Return If(a Is Nothing, area.Bottom, ToPixel(a.Range, c.YPosition, area.Top, area.Height, True))
        End Function

        ' ---- mouse ----

        Private Function ZoomRectangle(ByVal area As Rectangle) As Rectangle
            Dim x1 As Integer = Math.Min(mDragStart.X, mDragNow.X), x2 As Integer = Math.Max(mDragStart.X, mDragNow.X)
            Dim y1 As Integer = Math.Min(mDragStart.Y, mDragNow.Y), y2 As Integer = Math.Max(mDragStart.Y, mDragNow.Y)
            If InteractionModeDefault = GraphDefaultInteractionMode.ZoomX Then y1 = area.Top : y2 = area.Bottom
            If InteractionModeDefault = GraphDefaultInteractionMode.ZoomY Then x1 = area.Left : x2 = area.Right
            Return Rectangle.Intersect(Rectangle.FromLTRB(x1, y1, x2, y2), area)
        End Function

        Private Sub MoveCursorTo(ByVal c As XYCursor, ByVal p As Point, ByVal area As Rectangle)
            Dim px As Integer = Math.Max(area.Left, Math.Min(area.Right, p.X)), py As Integer = Math.Max(area.Top, Math.Min(area.Bottom, p.Y))
            If CursorXAxis(c) IsNot Nothing Then c.XPosition = FromPixel(CursorXAxis(c).Range, px, area.Left, area.Width, False)
            If CursorYAxis(c) IsNot Nothing Then c.YPosition = FromPixel(CursorYAxis(c).Range, py, area.Top, area.Height, True)
        End Sub

        ' The graph takes every character typed on it, so a letter reaches its KeyPress and not a
        ' menu of the form (Mono opens a menu on its bare mnemonic letter).
        Protected Overrides Function IsInputChar(ByVal charCode As Char) As Boolean
            Return True
        End Function

        ' A shortcut key of the graph's context menu clicks its item while the graph has the focus, as
        ' Windows Forms does there (Mono's looks for it among the window's menus alone).
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If ContextMenuStrip IsNot Nothing Then
                For Each item As ToolStripMenuItem In ContextMenuStrip.Items.OfType(Of ToolStripMenuItem)()
                    If item.ShortcutKeys = keyData AndAlso item.Enabled Then item.PerformClick() : Return True
                Next
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            If e.Button = MouseButtons.Left Then
                Dim area As Rectangle
                Using g As Graphics = CreateGraphics()
                    area = PlotArea(g)
                End Using
                For Each c As XYCursor In Cursors
                    If c.Visible AndAlso (Math.Abs(CursorPixelX(c, area) - e.X) <= 5 OrElse Math.Abs(CursorPixelY(c, area) - e.Y) <= 5) Then
                        mDragCursor = c
                        Exit For
                    End If
                Next
                If mDragCursor Is Nothing AndAlso InteractionModeDefault <> GraphDefaultInteractionMode.None AndAlso area.Contains(e.Location) Then
                    mDragging = True
                    mDragStart = e.Location
                    mDragNow = e.Location
                    mDragRanges = Snapshot()
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Dim area As Rectangle
            Using g As Graphics = CreateGraphics()
                area = PlotArea(g)
            End Using
            If mDragCursor IsNot Nothing Then
                MoveCursorTo(mDragCursor, e.Location, area)
            ElseIf mDragging Then
                mDragNow = e.Location
                If InteractionModeDefault = GraphDefaultInteractionMode.PanX Then
                    For Each s As AxisState In mDragRanges
                        If TypeOf s.Axis Is XAxis Then
                            Dim d As Double = (mDragStart.X - e.X) / CDbl(area.Width) * s.Range.Interval
                            SetRange(s.Axis, New Range(s.Range.Minimum + d, s.Range.Maximum + d))
                        End If
                    Next
                End If
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If mDragging Then
                mDragging = False
                Dim area As Rectangle
                Using g As Graphics = CreateGraphics()
                    area = PlotArea(g)
                End Using
                If InteractionModeDefault = GraphDefaultInteractionMode.PanX Then
                    If mDragNow.X <> mDragStart.X Then PushView(mDragRanges)
                Else
                    Dim r As Rectangle = ZoomRectangle(area)
                    If r.Width > 3 AndAlso r.Height > 3 Then
                        PushView(mDragRanges)
                        For Each s As AxisState In mDragRanges
                            If TypeOf s.Axis Is XAxis AndAlso InteractionModeDefault <> GraphDefaultInteractionMode.ZoomY Then
                                SetRange(s.Axis, New Range(FromPixel(s.Range, r.Left, area.Left, area.Width, False), FromPixel(s.Range, r.Right, area.Left, area.Width, False)))
                            ElseIf TypeOf s.Axis Is YAxis AndAlso InteractionModeDefault <> GraphDefaultInteractionMode.ZoomX Then
                                SetRange(s.Axis, New Range(FromPixel(s.Range, r.Top, area.Top, area.Height, True), FromPixel(s.Range, r.Bottom, area.Top, area.Height, True)))
                            End If
                        Next
                    End If
                End If
                Invalidate()
            End If
            mDragCursor = Nothing
            MyBase.OnMouseUp(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Rescale()
            Invalidate()
        End Sub
    End Class

    ''' <summary>A graph of ScatterPlots (X and Y pairs).</summary>
    Public Class ScatterGraph
        Inherits XYGraph(Of ScatterPlot)
    End Class

    ''' <summary>A graph of WaveformPlots (Y values at a regular X step).</summary>
    Public Class WaveformGraph
        Inherits XYGraph(Of WaveformPlot)
    End Class

    ''' <summary>A list of plots, each shown by a short line in its colour and a text, under a caption.</summary>
    Public Class Legend
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            AddHandler Items.Changed, Sub(s, e) Invalidate()
        End Sub

        Public ReadOnly Property Items As New ElementCollection(Of LegendItem)
        Public Property Caption As String = ""
        Public Property CaptionBackColor As Color = SystemColors.ActiveCaption

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y As Integer = 0
            Using fore As New SolidBrush(ForeColor)
                If Caption <> "" Then
                    Using b As New SolidBrush(CaptionBackColor)
                        e.Graphics.FillRectangle(b, 0, 0, Width, Font.Height + 4)
                    End Using
                    e.Graphics.DrawString(Caption, Font, fore, 2, 2)
                    y = Font.Height + 6
                End If
                For Each item As LegendItem In Items
                    If item.Source IsNot Nothing Then
                        Using p As New Pen(item.Source.LineColor, Math.Max(2, item.Source.LineWidth))
                            e.Graphics.DrawLine(p, 4, y + Font.Height \ 2, 24, y + Font.Height \ 2)
                        End Using
                    End If
                    e.Graphics.DrawString(item.Text, Font, fore, 28, y)
                    y += Font.Height + 4
                Next
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
