' Stand-in for the commercial National Instruments Measurement Studio library NationalInstruments.UI.WindowsForms,
' which is not to be had here: small working WinForms controls with only the members the T-Pad programs call.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports NationalInstruments.UI

Namespace NationalInstruments.UI.WindowsForms

    ''' <summary>A round lamp that shows its Value in OnColor or OffColor.</summary>
    Public Class Led
        Inherits Control
        Implements ISupportInitialize

        Private mValue As Boolean
        Private mOnColor As Color = Color.Lime
        Private mOffColor As Color = Color.DarkGreen

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property LedStyle As LedStyle = LedStyle.Round3D

        Public Property Value As Boolean
            Get
                Return mValue
            End Get
            Set(ByVal v As Boolean)
                If mValue <> v Then
                    mValue = v
                    Invalidate()
                End If
            End Set
        End Property

        Public Property OnColor As Color
            Get
                Return mOnColor
            End Get
            Set(ByVal v As Color)
                mOnColor = v
                Invalidate()
            End Set
        End Property

        Public Property OffColor As Color
            Get
                Return mOffColor
            End Get
            Set(ByVal v As Color)
                mOffColor = v
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim side As Integer = Math.Max(2, Math.Min(Width, Height) - 2)
            Dim r As New Rectangle((Width - side) \ 2, (Height - side) \ 2, side, side)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Using b As New SolidBrush(If(mValue, mOnColor, mOffColor))
                ' Round3D and Square3D are filled flat here, the same as Round and Square, whereas
                ' Measurement Studio draws the 3D styles with shading.
                If LedStyle = LedStyle.Square OrElse LedStyle = LedStyle.Square3D Then
                    e.Graphics.FillRectangle(b, r)
                Else
                    e.Graphics.FillEllipse(b, r)
                End If
            End Using
            e.Graphics.DrawEllipse(Pens.DimGray, r)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A push button that toggles its Value when clicked (unless it is only an indicator).</summary>
    Public Class Switch
        Inherits Control
        Implements ISupportInitialize

        Private mValue As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property SwitchStyle As SwitchStyle = SwitchStyle.PushButton
        Public Property InteractionMode As BooleanInteractionMode = BooleanInteractionMode.SwitchWhenPressed
        Public Property OnColor As Color = Color.Lime
        Public Property OffColor As Color = Color.DarkGreen

        Public Event StateChanged As EventHandler

        Public Property Value As Boolean
            Get
                Return mValue
            End Get
            Set(ByVal v As Boolean)
                If mValue <> v Then
                    mValue = v
                    Invalidate()
                    RaiseEvent StateChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If InteractionMode <> BooleanInteractionMode.Indicator Then Value = Not Value
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If InteractionMode = BooleanInteractionMode.SwitchUntilReleased Then Value = Not Value
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(1, 1, Math.Max(2, Width - 3), Math.Max(2, Height - 3))
            ControlPaint.DrawButton(e.Graphics, r, If(mValue, ButtonState.Pushed, ButtonState.Normal))
            Using b As New SolidBrush(If(mValue, OnColor, OffColor))
                e.Graphics.FillRectangle(b, Rectangle.Inflate(r, -4, -4))
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A slider that holds a Value within its Range and raises AfterChangeValue when it changes.</summary>
    Public Class Slide
        Inherits Control
        Implements ISupportInitialize

        Private mValue As Double
        Private mRange As New Range(0, 10)
        Private mDragging As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property InteractionMode As LinearNumericPointerInteractionModes = LinearNumericPointerInteractionModes.DragPointer
        Public Property CoercionMode As NumericCoercionMode = NumericCoercionMode.None
        Public Property CoercionInterval As Double = 1
        Public Property ScalePosition As NumericScalePosition = NumericScalePosition.Left

        Public Event AfterChangeValue As EventHandler(Of AfterChangeNumericValueEventArgs)

        Public Property Range As Range
            Get
                Return mRange
            End Get
            Set(ByVal v As Range)
                mRange = v
                Value = mValue
                Invalidate()
            End Set
        End Property

        Public Property Value As Double
            Get
                Return mValue
            End Get
            Set(ByVal v As Double)
                v = mRange.Coerce(v)
                If CoercionMode = NumericCoercionMode.ToInterval AndAlso CoercionInterval > 0 Then
                    v = mRange.Minimum + Math.Round((v - mRange.Minimum) / CoercionInterval) * CoercionInterval
                End If
                If v <> mValue Then
                    Dim old As Double = mValue
                    mValue = v
                    Invalidate()
                    RaiseEvent AfterChangeValue(Me, New AfterChangeNumericValueEventArgs(old, v))
                End If
            End Set
        End Property

        Private ReadOnly Property Vertical As Boolean
            Get
                Return Height >= Width
            End Get
        End Property

        Private Function ValueFromPoint(ByVal p As Point) As Double
            Dim f As Double
            If Vertical Then
                f = 1 - (p.Y - 6) / Math.Max(1.0, Height - 12.0)
            Else
                f = (p.X - 6) / Math.Max(1.0, Width - 12.0)
            End If
            Return mRange.Minimum + Math.Max(0, Math.Min(1, f)) * mRange.Interval
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If InteractionMode <> LinearNumericPointerInteractionModes.Indicator AndAlso e.Button = MouseButtons.Left Then
                mDragging = True
                Value = ValueFromPoint(e.Location)
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If mDragging Then Value = ValueFromPoint(e.Location)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            mDragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim f As Double = If(mRange.Interval = 0, 0, (mValue - mRange.Minimum) / mRange.Interval)
            Using tb As New SolidBrush(ForeColor)
                If Vertical Then
                    Dim x As Integer = Width \ 2
                    e.Graphics.FillRectangle(Brushes.Gray, x - 2, 6, 4, Height - 12)
                    Dim y As Integer = CInt(6 + (1 - f) * (Height - 12))
                    e.Graphics.FillRectangle(Brushes.SteelBlue, x - 8, y - 3, 16, 6)
                    e.Graphics.DrawString(mValue.ToString("0"), Font, tb, 0, 0)
                Else
                    Dim y As Integer = Height \ 2
                    e.Graphics.FillRectangle(Brushes.Gray, 6, y - 2, Width - 12, 4)
                    Dim x As Integer = CInt(6 + f * (Width - 12))
                    e.Graphics.FillRectangle(Brushes.SteelBlue, x - 3, y - 8, 6, 16)
                    e.Graphics.DrawString(mValue.ToString("0"), Font, tb, 0, 0)
                End If
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A round knob that holds a Value within its Range, turned by dragging its pointer through 270 degrees.</summary>
    Public Class Knob
        Inherits Control
        Implements ISupportInitialize

        Private mValue As Double
        Private mRange As New Range(0, 10)
        Private mDragging As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        Public Property InteractionMode As RadialNumericPointerInteractionModes = RadialNumericPointerInteractionModes.DragPointer Or RadialNumericPointerInteractionModes.SnapPointer
        Public Property CoercionInterval As Double = 1
        Public Property ScaleVisible As Boolean = True
        Public Property Caption As String = ""
        Public Property CaptionVisible As Boolean = True

        Public Event AfterChangeValue As EventHandler(Of AfterChangeNumericValueEventArgs)

        Public Property Range As Range
            Get
                Return mRange
            End Get
            Set(ByVal v As Range)
                mRange = v
                Value = mValue
                Invalidate()
            End Set
        End Property

        Public Property Value As Double
            Get
                Return mValue
            End Get
            Set(ByVal v As Double)
                v = mRange.Coerce(v)
                If v <> mValue Then
                    Dim old As Double = mValue
                    mValue = v
                    Invalidate()
                    RaiseEvent AfterChangeValue(Me, New AfterChangeNumericValueEventArgs(old, v))
                End If
            End Set
        End Property

        ' The dial: a circle above the caption line; angle 0 is straight up, the scale runs from -135 to +135 degrees.
        Private Function Dial() As Rectangle
            Dim bottom As Integer = If(CaptionVisible AndAlso Caption <> "", Height - Font.Height - 2, Height)
            Dim side As Integer = Math.Max(4, Math.Min(Width, bottom) - 8 - If(ScaleVisible, 2 * Font.Height, 0))
            Return New Rectangle((Width - side) \ 2, (bottom - side) \ 2, side, side)
        End Function

        Private Function ValueFromPoint(ByVal p As Point) As Double
            Dim d As Rectangle = Dial()
            Dim angle As Double = Math.Atan2(p.X - (d.Left + d.Width / 2.0), (d.Top + d.Height / 2.0) - p.Y) * 180 / Math.PI
            Return mRange.Minimum + (Math.Max(-135, Math.Min(135, angle)) + 135) / 270 * mRange.Interval
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                If (InteractionMode And RadialNumericPointerInteractionModes.SnapPointer) <> 0 Then Value = ValueFromPoint(e.Location)
                mDragging = (InteractionMode And RadialNumericPointerInteractionModes.DragPointer) <> 0
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If mDragging Then Value = ValueFromPoint(e.Location)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            mDragging = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim d As Rectangle = Dial()
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.FillEllipse(Brushes.Silver, d)
            g.DrawEllipse(Pens.DimGray, d)
            Dim cx As Single = d.Left + d.Width / 2.0F, cy As Single = d.Top + d.Height / 2.0F
            Dim f As Double = If(mRange.Interval = 0, 0, (mValue - mRange.Minimum) / mRange.Interval)
            Dim a As Double = (f * 270 - 135) * Math.PI / 180
            Using p As New Pen(Color.Black, 3)
                g.DrawLine(p, cx, cy, cx + CSng(Math.Sin(a) * d.Width * 0.42), cy - CSng(Math.Cos(a) * d.Height * 0.42))
            End Using
            Using tb As New SolidBrush(ForeColor)
                If ScaleVisible Then
                    g.DrawString(mRange.Minimum.ToString("G4"), Font, tb, d.Left - 4, d.Bottom)
                    g.DrawString(mRange.Maximum.ToString("G4"), Font, tb, d.Right - 16, d.Bottom)
                End If
                If CaptionVisible AndAlso Caption <> "" Then g.DrawString(Caption, Font, tb, (Width - g.MeasureString(Caption, Font).Width) / 2, Height - Font.Height - 2)
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
