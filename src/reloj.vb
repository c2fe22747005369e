Option Strict Off
Option Explicit On

''' <summary>
''' Round gauge of frmData: a needle for Value on a 0..Max scale, with Texto0 and Value, and
''' Texto1 and Value1, written on the dial.
''' </summary>
Public Class reloj
    Inherits System.Windows.Forms.UserControl

    Private m_caption As String
    Private m_max As Single = 100
    Private m_texto0 As String
    Private m_texto1 As String
    Private m_value As Single
    Private m_value1 As String

    Public Sub New()
        MyBase.New()
        ' Double buffering stops flicker on frequent repaints. ResizeRedraw repaints the whole
        ' face, since every position scales with the control's size.
        Me.DoubleBuffered = True
        Me.ResizeRedraw = True
    End Sub

    Public Property Caption() As String
        Get
            Return m_caption
        End Get
        Set(ByVal value As String)
            m_caption = value
            Invalidate()
        End Set
    End Property

    Public Property Max() As Single
        Get
            Return m_max
        End Get
        Set(ByVal value As Single)
            m_max = value
            Invalidate()
        End Set
    End Property

    Public Property Texto0() As String
        Get
            Return m_texto0
        End Get
        Set(ByVal value As String)
            m_texto0 = value
            Invalidate()
        End Set
    End Property

    Public Property Texto1() As String
        Get
            Return m_texto1
        End Get
        Set(ByVal value As String)
            m_texto1 = value
            Invalidate()
        End Set
    End Property

    Public Property Value() As Single
        Get
            Return m_value
        End Get
        Set(ByVal value As Single)
            ' Setting an equal reading skips Invalidate, so repeated samples cause no repaint.
            If m_value = value Then Exit Property
            m_value = value
            Invalidate()
        End Set
    End Property

    Public Property Value1() As String
        Get
            Return m_value1
        End Get
        Set(ByVal value As String)
            If m_value1 = value Then Exit Property
            m_value1 = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' lado is the dial's diameter: the smaller side less an 8-pixel margin. Example: a 200 by
        ' 150 control gives lado 142 and radio 71, centred at (100, 75). A side of 8 pixels or
        ' less draws nothing.
        Dim lado As Single = Math.Min(Width, Height) - 8
        If lado <= 0 Then Exit Sub
        Dim cx As Single = Width / 2
        Dim cy As Single = Height / 2
        Dim radio As Single = lado / 2
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center

        g.FillEllipse(Brushes.White, cx - radio, cy - radio, lado, lado)
        g.DrawEllipse(Pens.Black, cx - radio, cy - radio, lado, lado)

        ' The scale sweeps 270 degrees clockwise from the lower left, with a mark every tenth of
        ' Max.
        Dim fnt As Font = Me.Font
        For i As Integer = 0 To 10
            ' Angles grow clockwise on screen because y points down. Example: i = 0 gives 135
            ' degrees, i = 5 gives 270 degrees (straight up) and i = 10 gives 405 degrees.
            Dim a As Double = (135 + 27 * i) * pi / 180
            ' Marks run from 0.85 of the radius to the rim. Labels sit at 0.7 of the radius,
            ' raised by half the font height so they centre on that point.
            g.DrawLine(Pens.Black, CSng(cx + radio * 0.85 * Math.Cos(a)), CSng(cy + radio * 0.85 * Math.Sin(a)), _
                CSng(cx + radio * Math.Cos(a)), CSng(cy + radio * Math.Sin(a)))
            g.DrawString(redondeo(m_max * i / 10, 0), fnt, Brushes.Black, _
                CSng(cx + radio * 0.7 * Math.Cos(a)), CSng(cy + radio * 0.7 * Math.Sin(a)) - fnt.Height / 2, sf)
        Next

        ' Text is the control's inherited Text, drawn above Caption in the upper half of the dial.
        g.DrawString(Text, fnt, Brushes.Black, cx, cy - radio * 0.45, sf)
        g.DrawString(m_caption, fnt, Brushes.Black, cx, cy - radio * 0.45 + fnt.Height, sf)
        ' Value goes through redondeo with 0, like the scale labels. Value1 is a string and is
        ' written as given.
        g.DrawString(m_texto0 & " " & redondeo(m_value, 0), fnt, Brushes.Blue, cx, cy + radio * 0.3, sf)
        g.DrawString(m_texto1 & " " & m_value1, fnt, Brushes.Red, cx, cy + radio * 0.3 + fnt.Height, sf)

        ' The needle stops at both ends of the scale.
        Dim parte As Double = 0
        ' Example: with Max 100, a Value of 50 gives parte 0.5 and a needle at 270 degrees. A
        ' Value of 150 clips to 1. A Max of zero or less leaves the needle at the scale's start.
        If m_max > 0 Then parte = Math.Max(0, Math.Min(1, m_value / m_max))
        Dim angulo As Double = (135 + 270 * parte) * pi / 180
        ' Using disposes the needle's own pen. The shared Brushes and Pens are not disposed.
        Using aguja As New Pen(Color.Red, 3)
            g.DrawLine(aguja, cx, cy, CSng(cx + radio * 0.8 * Math.Cos(angulo)), CSng(cy + radio * 0.8 * Math.Sin(angulo)))
        End Using
        g.FillEllipse(Brushes.Black, cx - 5, cy - 5, 10, 10)
    End Sub

End Class
