' Stand-in for the pie-chart control library (namespace System.Drawing.PieChart), which no
' registry serves: a panel that draws its Values as slices in Colors, with Texts beside them.
Namespace System.Drawing.PieChart

    Public Enum EdgeColorType
        LighterThanSurface
    End Enum

    Public Enum ShadowStyle
        GradualShadow
    End Enum

    Public Class PieChartControl
        Inherits Panel

        Private _values As Decimal() = New Decimal() {}
        Private _texts As String() = New String() {}

        Public Property ToolTips As String()
        Public Property SliceRelativeDisplacements As Single() = New Single() {}
        Public Property Colors As Color() = New Color() {}
        Public Property FitChart As Boolean
        Public Property EdgeColorType As EdgeColorType
        Public Property EdgeLineWidth As Single = 1.0F
        ''' <summary>
        ''' This stub only stores the value and draws a flat pie with no shadow or tooltips, whereas
        ''' the library's control gives the slices this height, draws ShadowStyle's shadow and shows
        ''' ToolTips over them.
        ''' </summary>
        Public Property SliceRelativeHeight As Single
        Public Property ShadowStyle As ShadowStyle
        Public Property InitialAngle As Single
        Public Property LeftMargin As Single
        Public Property TopMargin As Single
        Public Property RightMargin As Single
        Public Property BottomMargin As Single

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property Values As Decimal()
            Get
                Return _values
            End Get
            Set(ByVal value As Decimal())
                _values = If(value, New Decimal() {})
                Invalidate()
            End Set
        End Property

        Public Property Texts As String()
            Get
                Return _texts
            End Get
            Set(ByVal value As String())
                _texts = If(value, New String() {})
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim total As Decimal = 0
            For Each v As Decimal In _values : total += v : Next
            If total <= 0 Then Return
            Dim w As Single = ClientSize.Width - LeftMargin - RightMargin
            Dim h As Single = ClientSize.Height - TopMargin - BottomMargin
            Dim d As Single = Math.Min(w, h) * 0.88F
            Dim area As New RectangleF(LeftMargin + (w - d) / 2, TopMargin + (h - d) / 2, d, d)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim angle As Single = InitialAngle
            For i As Integer = 0 To _values.Length - 1
                Dim sweep As Single = CSng(_values(i) / total * 360)
                If sweep <= 0 Then Continue For
                Dim shift As Single = If(i < SliceRelativeDisplacements.Length, SliceRelativeDisplacements(i), 0) * d / 2
                Dim middle As Double = (angle + sweep / 2) * Math.PI / 180
                Dim slice As RectangleF = area
                slice.Offset(CSng(Math.Cos(middle) * shift), CSng(Math.Sin(middle) * shift))
                Dim fill As Color = If(i < Colors.Length, Colors(i), Color.Gray)
                Using b As New SolidBrush(fill), p As New Pen(ControlPaint.Light(Color.FromArgb(255, fill)), EdgeLineWidth)
                    e.Graphics.FillPie(b, slice.X, slice.Y, slice.Width, slice.Height, angle, sweep)
                    e.Graphics.DrawPie(p, slice.X, slice.Y, slice.Width, slice.Height, angle, sweep)
                End Using
                If i < _texts.Length AndAlso _texts(i) IsNot Nothing Then
                    Dim r As Single = d / 3
                    Dim size As SizeF = e.Graphics.MeasureString(_texts(i), Font)
                    Dim x As Single = slice.X + d / 2 + CSng(Math.Cos(middle) * r) - size.Width / 2
                    Dim y As Single = slice.Y + d / 2 + CSng(Math.Sin(middle) * r) - size.Height / 2
                    e.Graphics.DrawString(_texts(i), Font, Brushes.Black, x, y)
                End If
                angle += sweep
            Next
        End Sub
    End Class

End Namespace
