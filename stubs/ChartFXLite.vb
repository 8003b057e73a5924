' Stand-in for SoftwareFX.ChartFX.Lite (the chart control the program was built with): a small self-drawn chart with the members the program calls.
Imports System.Drawing.Drawing2D

Namespace SoftwareFX.ChartFX.Lite

    Public Enum Gallery
        Lines
        Bar
        Area
        Scatter
        Pie
    End Enum

    <Flags()> Public Enum COD
        Values = 1
        Remove = &H800
    End Enum

    Public Class Title
        Private _owner As Control
        Private _text As String
        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub
        Public Property Text() As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = value
                _owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class Axis
        Private _owner As Control
        Private _gridlines As Boolean
        Friend Sub New(ByVal owner As Control)
            _owner = owner
            Title = New Title(owner)
        End Sub
        Public Property Gridlines() As Boolean
            Get
                Return _gridlines
            End Get
            Set(ByVal value As Boolean)
                _gridlines = value
                _owner.Invalidate()
            End Set
        End Property
        Public ReadOnly Property Title As Title
        ' The scale is computed from the current values on every paint, so resetting only needs a repaint.
        Public Sub ResetScale()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class Chart
        Inherits Control

        Private Shared ReadOnly Palette As Color() = {Color.SteelBlue, Color.OrangeRed, Color.SeaGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal, Color.IndianRed, Color.SlateGray}
        Private _values(-1, -1) As Double
        Private ReadOnly _legends As New List(Of String)
        Private _gallery As Gallery = Gallery.Lines
        Private _chart3D, _pointLabels, _border, _serLegBox As Boolean
        Private _lineStyle As DashStyle = DashStyle.Solid
        Private _lineWidth As Integer = 1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
            DoubleBuffered = True
            BackColor = Color.White
            Size = New Size(300, 200)
            AxisX = New Axis(Me)
            AxisY = New Axis(Me)
        End Sub

        Public Property Gallery() As Gallery
            Get
                Return _gallery
            End Get
            Set(ByVal value As Gallery)
                _gallery = value
                Invalidate()
            End Set
        End Property
        Public Property Chart3D() As Boolean
            Get
                Return _chart3D
            End Get
            Set(ByVal value As Boolean)
                _chart3D = value
                Invalidate()
            End Set
        End Property
        Public Property PointLabels() As Boolean
            Get
                Return _pointLabels
            End Get
            Set(ByVal value As Boolean)
                _pointLabels = value
                Invalidate()
            End Set
        End Property
        Public Property Border() As Boolean
            Get
                Return _border
            End Get
            Set(ByVal value As Boolean)
                _border = value
                Invalidate()
            End Set
        End Property
        Public Property SerLegBox() As Boolean
            Get
                Return _serLegBox
            End Get
            Set(ByVal value As Boolean)
                _serLegBox = value
                Invalidate()
            End Set
        End Property
        Public Property LineStyle() As DashStyle
            Get
                Return _lineStyle
            End Get
            Set(ByVal value As DashStyle)
                _lineStyle = value
                Invalidate()
            End Set
        End Property
        Public Property LineWidth() As Integer
            Get
                Return _lineWidth
            End Get
            Set(ByVal value As Integer)
                _lineWidth = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis

        ' Resizes the value table, keeping values whose indices still fit; with Remove, legends past the new point count go too.
        Public Sub OpenData(ByVal type As COD, ByVal nSeries As Integer, ByVal nPoints As Integer)
            nSeries = Math.Max(0, nSeries) : nPoints = Math.Max(0, nPoints)
            Dim v(nSeries - 1, nPoints - 1) As Double
            For s As Integer = 0 To Math.Min(nSeries, _values.GetLength(0)) - 1
                For p As Integer = 0 To Math.Min(nPoints, _values.GetLength(1)) - 1
                    v(s, p) = _values(s, p)
                Next
            Next
            _values = v
            If (type And COD.Remove) <> 0 AndAlso _legends.Count > nPoints Then _legends.RemoveRange(nPoints, _legends.Count - nPoints)
        End Sub

        ''' <summary>
        ''' This stub ignores the COD flags and only repaints. In ChartFX, the flags passed to
        ''' CloseData name the data channel being closed, matching the one opened with OpenData.
        ''' </summary>
        Public Sub CloseData(ByVal type As COD)
            Invalidate()
        End Sub

        Public Property Value(ByVal series As Integer, ByVal point As Integer) As Double
            Get
                CheckIndex(series, point)
                Return _values(series, point)
            End Get
            Set(ByVal value As Double)
                CheckIndex(series, point)
                _values(series, point) = value
                Invalidate()
            End Set
        End Property
        Public Property SerLeg(ByVal index As Integer) As String
            Get
                If index < 0 OrElse index >= _legends.Count Then Return Nothing
                Return _legends(index)
            End Get
            Set(ByVal value As String)
                If index < 0 Then Throw New ArgumentOutOfRangeException("index")
                While _legends.Count <= index : _legends.Add(Nothing) : End While
                _legends(index) = value
                Invalidate()
            End Set
        End Property

        Private Sub CheckIndex(ByVal series As Integer, ByVal point As Integer)
            If series < 0 OrElse series >= _values.GetLength(0) Then Throw New ArgumentOutOfRangeException("series")
            If point < 0 OrElse point >= _values.GetLength(1) Then Throw New ArgumentOutOfRangeException("point")
        End Sub

        Private Function MakePen(ByVal c As Color) As Pen
            Dim p As New Pen(c, Math.Max(1, _lineWidth))
            p.DashStyle = If(_lineStyle = DashStyle.Custom, DashStyle.Solid, _lineStyle)
            Return p
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim nS As Integer = _values.GetLength(0), nP As Integer = _values.GetLength(1)
            Dim fh As Integer = Font.Height
            Dim area As New Rectangle(6, 6, ClientSize.Width - 12, ClientSize.Height - 12)
            ' Legend box on the right with the labels that were set
            Dim legs As New List(Of Integer), lw As Integer = 0
            For i As Integer = 0 To _legends.Count - 1
                If _serLegBox AndAlso Not String.IsNullOrEmpty(_legends(i)) Then legs.Add(i) : lw = Math.Max(lw, CInt(g.MeasureString(_legends(i), Font).Width) + 22)
            Next
            If legs.Count > 0 Then
                lw = Math.Min(lw, area.Width \ 3)
                If lw > 20 Then
                    Dim box As New Rectangle(area.Right - lw, area.Top, lw, Math.Min(area.Height, legs.Count * fh + 6))
                    g.DrawRectangle(Pens.Gray, box)
                    For k As Integer = 0 To legs.Count - 1
                        Dim y As Integer = box.Top + 3 + k * fh
                        If y + fh > box.Bottom Then Exit For
                        If _gallery = Gallery.Pie Then
                            Using b As New SolidBrush(Palette(legs(k) Mod Palette.Length))
                                g.FillRectangle(b, box.Left + 4, y + fh \ 2 - 4, 8, 8)
                            End Using
                        End If
                        g.DrawString(_legends(legs(k)), Font, Brushes.Black, New RectangleF(box.Left + 16, y, lw - 18, fh))
                    Next
                    area.Width -= lw + 6
                End If
            End If
            If area.Width > 10 AndAlso area.Height > 10 Then
                If _gallery = Gallery.Pie Then DrawPie(g, area, nS, nP) Else DrawXY(g, area, nS, nP, fh)
            End If
            If _border Then g.DrawRectangle(Pens.Black, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        End Sub

        Private Sub DrawPie(ByVal g As Graphics, ByVal area As Rectangle, ByVal nS As Integer, ByVal nP As Integer)
            Dim total As Double = 0
            For p As Integer = 0 To nP - 1
                If nS > 0 Then total += Math.Abs(Fin(_values(0, p)))
            Next
            If total <= 0 Then Return
            Dim d As Integer = If(_chart3D, Math.Max(2, Math.Min(10, area.Height \ 15)), 0)
            Dim size As Integer = Math.Min(area.Width, area.Height) - d
            If size < 4 Then Return
            Dim r As New Rectangle(area.Left + (area.Width - size - d) \ 2, area.Top + d + (area.Height - size - d) \ 2, size, size)
            For pass As Integer = If(_chart3D, 0, 1) To 1
                Dim start As Single = -90
                For p As Integer = 0 To nP - 1
                    Dim sweep As Single = CSng(Math.Abs(Fin(_values(0, p))) / total * 360)
                    If sweep > 0 Then
                        Dim c As Color = Palette(p Mod Palette.Length)
                        Dim rr As Rectangle = r
                        If pass = 0 Then rr.Offset(d, -d) : c = ControlPaint.Dark(c)
                        Using b As New SolidBrush(c), pen As Pen = MakePen(Color.White)
                            g.FillPie(b, rr, start, sweep)
                            g.DrawPie(pen, rr, start, sweep)
                        End Using
                        If pass = 1 AndAlso _pointLabels Then
                            Dim a As Double = (start + sweep / 2) * Math.PI / 180
                            Dim t As String = FormatNum(_values(0, p))
                            Dim ts As SizeF = g.MeasureString(t, Font)
                            g.DrawString(t, Font, Brushes.Black, CSng(r.Left + size / 2 + Math.Cos(a) * size / 3 - ts.Width / 2), _
                                CSng(r.Top + size / 2 + Math.Sin(a) * size / 3 - ts.Height / 2))
                        End If
                    End If
                    start += sweep
                Next
            Next
        End Sub

        Private Sub DrawXY(ByVal g As Graphics, ByVal area As Rectangle, ByVal nS As Integer, ByVal nP As Integer, ByVal fh As Integer)
            ' Scale from min(0, min value) to max value with a little headroom, rounded to a "nice" step
            Dim lo As Double = 0, hi As Double = 0
            For Each v As Double In _values
                lo = Math.Min(lo, Fin(v)) : hi = Math.Max(hi, Fin(v))
            Next
            If hi = lo Then hi = lo + 1
            Dim rangeV As Double = (hi - lo) * 1.05
            Dim stp As Double = Math.Pow(10, Math.Floor(Math.Log10(rangeV / 5)))
            If rangeV / stp > 25 Then stp *= 5 Else If rangeV / stp > 10 Then stp *= 2
            If hi > 0 Then hi = Math.Ceiling((hi + (hi - lo) * 0.05) / stp) * stp
            lo = Math.Floor(lo / stp) * stp
            Dim decimals As Integer = Math.Max(0, CInt(-Math.Floor(Math.Log10(stp))))
            ' Plot rectangle inside the margins for tick labels and titles
            Dim tickW As Single = 0
            For i As Integer = 0 To CInt(Math.Round((hi - lo) / stp))
                tickW = Math.Max(tickW, g.MeasureString(FormatNum(Math.Round(lo + i * stp, decimals), decimals), Font).Width)
            Next
            Dim yTitle As Boolean = Not String.IsNullOrEmpty(AxisY.Title.Text), xTitle As Boolean = Not String.IsNullOrEmpty(AxisX.Title.Text)
            Dim d As Integer = If(_chart3D, Math.Max(2, Math.Min(8, area.Height \ 20)), 0)
            Dim left As Integer = area.Left + CInt(tickW) + 4 + If(yTitle, fh + 2, 0)
            Dim top As Integer = area.Top + fh \ 2 + d
            Dim plot As New Rectangle(left, top, area.Right - left - d - 2, area.Bottom - top - fh - 2 - If(xTitle, fh + 2, 0))
            If plot.Width < 4 OrElse plot.Height < 4 Then Return
            Dim yOf As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - lo) / (hi - lo) * plot.Height)
            Dim slot As Single = If(nP > 0, plot.Width / CSng(nP), plot.Width)
            Dim xOf As Func(Of Integer, Single) = Function(p) plot.Left + (p + 0.5F) * slot
            ' Y ticks and horizontal grid lines
            Using gridPen As New Pen(Color.Gainsboro)
                Dim nTicks As Integer = CInt(Math.Round((hi - lo) / stp))
                For i As Integer = 0 To nTicks
                    Dim v As Double = Math.Round(lo + i * stp, decimals), y As Single = yOf(v)
                    If AxisY.Gridlines Then g.DrawLine(gridPen, plot.Left, y, plot.Right, y)
                    g.DrawLine(Pens.Gray, plot.Left - 3, y, plot.Left, y)
                    Dim t As String = FormatNum(v, decimals)
                    g.DrawString(t, Font, Brushes.Black, plot.Left - 4 - g.MeasureString(t, Font).Width, y - fh / 2.0F)
                Next
                ' X ticks: point numbers, thinned out so they do not overlap
                Dim every As Integer = Math.Max(1, CInt(Math.Ceiling(g.MeasureString(CStr(nP), Font).Width / Math.Max(1, slot))))
                For p As Integer = 0 To nP - 1
                    If AxisX.Gridlines Then g.DrawLine(gridPen, xOf(p), plot.Top, xOf(p), plot.Bottom)
                    If p Mod every = 0 Then
                        Dim t As String = CStr(p + 1)
                        g.DrawString(t, Font, Brushes.Black, xOf(p) - g.MeasureString(t, Font).Width / 2, plot.Bottom + 2)
                    End If
                Next
            End Using
            g.DrawRectangle(Pens.Gray, plot)
            If lo < 0 Then g.DrawLine(Pens.Gray, plot.Left, yOf(0), plot.Right, yOf(0))
            ' Axis titles
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center}
                If xTitle Then g.DrawString(AxisX.Title.Text, Font, Brushes.Black, New RectangleF(plot.Left, plot.Bottom + fh + 2, plot.Width, fh + 2), sf)
                If yTitle Then
                    Dim st As GraphicsState = g.Save()
                    g.TranslateTransform(area.Left, plot.Top + plot.Height / 2.0F)
                    g.RotateTransform(-90)
                    g.DrawString(AxisY.Title.Text, Font, Brushes.Black, New RectangleF(-plot.Height / 2.0F, 0, plot.Height, fh + 2), sf)
                    g.Restore(st)
                End If
            End Using
            ' Series: depth copy first (3D), then the front
            Dim y0 As Single = yOf(0)
            For pass As Integer = If(_chart3D, 0, 1) To 1
                Dim off As Integer = If(pass = 0, d, 0)
                For s As Integer = 0 To nS - 1
                    Dim c As Color = Palette(s Mod Palette.Length)
                    If pass = 0 Then c = ControlPaint.Dark(c)
                    Dim pts(nP - 1) As PointF
                    For p As Integer = 0 To nP - 1
                        pts(p) = New PointF(xOf(p) + off, yOf(Fin(_values(s, p))) - off)
                    Next
                    Using b As New SolidBrush(c), pen As Pen = MakePen(If(_gallery = Gallery.Bar OrElse _gallery = Gallery.Area, ControlPaint.Dark(c), c))
                        Select Case _gallery
                            Case Gallery.Bar
                                Dim bw As Single = slot * 0.7F / nS
                                For p As Integer = 0 To nP - 1
                                    Dim x As Single = pts(p).X - slot * 0.35F + s * bw
                                    Dim r As New RectangleF(x, Math.Min(pts(p).Y, y0 - off), bw, Math.Max(1, Math.Abs(pts(p).Y - y0 + off)))
                                    g.FillRectangle(b, r)
                                    g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                                Next
                            Case Gallery.Area
                                If nP > 0 Then ' a single point gets a narrow block so it stays visible
                                    Dim w As Single = If(nP = 1, slot / 3, 0), l As PointF = pts(nP - 1)
                                    Dim poly As New List(Of PointF) From {New PointF(pts(0).X - w, y0 - off), New PointF(pts(0).X - w, pts(0).Y)}
                                    poly.AddRange(pts)
                                    poly.Add(New PointF(l.X + w, l.Y)) : poly.Add(New PointF(l.X + w, y0 - off))
                                    g.FillPolygon(b, poly.ToArray())
                                    g.DrawLines(pen, poly.ToArray())
                                End If
                            Case Else
                                If _gallery = Gallery.Lines AndAlso nP > 1 Then g.DrawLines(pen, pts)
                                Dim m As Single = 3 + _lineWidth / 2.0F
                                For Each pt As PointF In pts
                                    If _gallery = Gallery.Scatter Then g.FillEllipse(b, pt.X - m, pt.Y - m, 2 * m, 2 * m) Else g.FillRectangle(b, pt.X - m, pt.Y - m, 2 * m, 2 * m)
                                Next
                        End Select
                    End Using
                    If pass = 1 AndAlso _pointLabels Then
                        For p As Integer = 0 To nP - 1
                            Dim t As String = FormatNum(_values(s, p))
                            Dim ts As SizeF = g.MeasureString(t, Font)
                            Dim y As Single = If(_values(s, p) >= 0, pts(p).Y - ts.Height - 2, pts(p).Y + 2)
                            y = Math.Max(plot.Top - d - ts.Height / 2, Math.Min(y, plot.Bottom - ts.Height))
                            g.DrawString(t, Font, Brushes.Black, pts(p).X - ts.Width / 2 + If(_gallery = Gallery.Bar, (s + 0.5F) * slot * 0.7F / nS - slot * 0.35F, 0), y)
                        Next
                    End If
                Next
            Next
        End Sub

        ' NaN/infinite values (e.g. from a division by zero) are drawn as 0
        Private Shared Function Fin(ByVal v As Double) As Double
            Return If(Double.IsNaN(v) OrElse Double.IsInfinity(v), 0, v)
        End Function

        Private Shared Function FormatNum(ByVal v As Double, Optional ByVal decimals As Integer = -1) As String
            If decimals < 0 Then Return If(v <> 0 AndAlso Math.Abs(v) < 0.01, v.ToString("G3"), v.ToString("#,##0.##"))
            Return v.ToString(If(decimals = 0, "#,##0", "#,##0." & New String("#"c, decimals)))
        End Function
    End Class

End Namespace
