' Draws a ring-shaped progress indicator: a full background circle, an arc that starts at the top
' and sweeps clockwise in proportion to Value within Minimum..Maximum, and the rounded percentage
' centred as text. Every property setter stores its field and calls Invalidate, so each change
' leads to an OnPaint that redraws everything from the current fields. No drawing state is kept
' between paints.
Option Strict On

Imports System.Drawing.Text
Imports System.Windows.Forms.BindingSource
Imports Newtonsoft.Json

Public Class CircularProgressBar
    Inherits Control


    ' Propiedades editables
    <ComponentModel.Category("Custom")>
    Public Property Minimum As Integer
        Get
            Return _minimum
        End Get
        Set(ByVal value As Integer)
            ' Only _value is pulled up to the new floor; the setters never compare Minimum with
            ' Maximum, so the bounds must be set in an order that keeps Minimum at or below
            ' Maximum.
            _minimum = value
            If _value < _minimum Then _value = _minimum
            Invalidate()
        End Set
    End Property

    <ComponentModel.Category("Custom")>
    Public Property Maximum As Integer
        Get
            Return _maximum
        End Get
        Set(ByVal value As Integer)
            _maximum = value
            If _value > _maximum Then _value = _maximum
            Invalidate()
        End Set
    End Property

    <ComponentModel.Category("Custom")>
    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(ByVal value As Integer)
            ' Clamps into the current bounds: with 0..100, setting 150 stores 100 and setting -5
            ' stores 0.
            _value = Math.Max(_minimum, Math.Min(_maximum, value))
            Invalidate()
        End Set
    End Property

    <ComponentModel.Category("Custom")>
    Public Property LineWidth As Integer
        Get
            Return _lineWidth
        End Get
        Set(ByVal value As Integer)
            ' Serves both as the pen width and as the inset of the circle's rectangle in OnPaint,
            ' so larger values make a thicker but smaller ring.
            _lineWidth = value
            Invalidate()
        End Set
    End Property

    <ComponentModel.Category("Custom")>
    Public Property ProgressColor As Color
        Get
            Return _progressColor
        End Get
        Set(ByVal value As Color)
            _progressColor = value
            Invalidate()
        End Set
    End Property

    <ComponentModel.Category("Custom")>
    Public Property CircleBackColor As Color
        Get
            Return _backgroundColor
        End Get
        Set(ByVal value As Color)
            _backgroundColor = value
            Invalidate()
        End Set
    End Property

    ' Variables privadas
    Private _value As Integer = 0
    Private _minimum As Integer = 0
    Private _maximum As Integer = 100
    Private _lineWidth As Integer = 15
    Private _progressColor As Color = Color.DeepSkyBlue
    Private _backgroundColor As Color = Color.LightGray

    ' Constructor
    Public Sub New()
        MyBase.New()
        ' Painting through an off-screen buffer avoids flicker, since every setter triggers a full
        ' repaint.
        DoubleBuffered = True
        Size = New Size(130, 130)
    End Sub

    ' Sobrescribe el método OnPaint para dibujar el control
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Define el área del círculo
        Dim rect As New Rectangle(LineWidth, LineWidth, Width - 2 * LineWidth, Height - 2 * LineWidth)

        ' Dibuja el círculo de fondo
        Using backPen As New Pen(_backgroundColor, LineWidth)
            ' The rectangle above is inset by LineWidth on each side, and a pen strokes centred on
            ' its path. For the default 130×130 control and width 15, the ring's centre line runs
            ' on a 100×100 square at (15,15), and the stroke stays inside the control.
            g.DrawArc(backPen, rect, 0, 360)
        End Using

        ' Calcula el ángulo para el progreso
        Dim angle As Single = If(_maximum = _minimum, 0.0F, CSng(360 * ((_value - _minimum) / (_maximum - _minimum))))

        ' Dibuja el círculo de progreso
        Using progressPen As New Pen(_progressColor, LineWidth)
            progressPen.StartCap = Drawing2D.LineCap.Round
            progressPen.EndCap = Drawing2D.LineCap.Round
            ' The arc starts at -90°, which is 12 o'clock, and sweeps clockwise. With 0..100 and
            ' Value 25 the sweep is 25/100·360 = 90°, a quarter ring. When Maximum equals Minimum
            ' the sweep is 0 instead of a division by zero.
            g.DrawArc(progressPen, rect, -90, angle)
        End Using

        ' Calcula el tamaño de la fuente en función del ancho del control
        Dim fontSize As Integer = CInt(Width / 5) ' Ajusta el tamaño según el control
        ' The point size is a fifth of the width, 26 for a 130-pixel control, and the font is
        ' disposed after each paint.
        Using progressFont As New Font("Segoe UI", fontSize, FontStyle.Bold)

            ' Muestra el porcentaje en el centro
            Dim percentage As Integer = If(_maximum = _minimum, 0, CInt((_value - _minimum) / (_maximum - _minimum) * 100))
            ' The percentage above is computed with CInt, which rounds halves to even: Value 1 of
            ' 0..8 gives 12.5 and shows 12%.
            Dim progressText As String = $"{percentage}%"
            Dim textSize As SizeF = g.MeasureString(progressText, progressFont)
            ' Centres the measured text box in the control.
            Dim textPosition As New PointF((Width - textSize.Width) / 2, (Height - textSize.Height) / 2)

            g.DrawString(progressText, progressFont, Brushes.Black, textPosition)
        End Using
    End Sub

End Class
