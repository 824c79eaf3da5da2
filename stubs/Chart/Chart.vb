' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono copy cannot create a chart.
' Written from CALDANO's own calls only: it stores areas, axes, series, legend, titles, annotations
' and cursors and draws them with GDI+ (line and step-line series on linear or log10 axes).
Imports System.Collections
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Keeps the chart's areas, axes, series, legends, titles, annotations and cursors as plain
    ''' objects and draws them with GDI+ on paint or in SaveImage, handling line and step-line
    ''' series on linear or log10 axes. The setters of points, axis limits, cursors, titles and
    ''' annotations call Chart.Touch, which invalidates every chart not yet disposed. Each drawing
    ''' or hit test first calls Axis.Prepare, which sets Lo, Hi and Unit from the set limits or from
    ''' the data. Map, Marks and Labels then read those fields, so they hold only after Prepare has
    ''' run.
    ''' </summary>
    Public Enum SeriesChartType
        Line = 3
        StepLine = 5
    End Enum

    Public Enum ChartDashStyle
        NotSet = 0
        Dash = 1
        DashDot = 2
        DashDotDot = 3
        Dot = 4
        Solid = 5
    End Enum

    <Flags> Public Enum AntiAliasingStyles
        Text = 1
    End Enum

    Public Enum ChartImageWrapMode
        Unscaled = 100
    End Enum

    Public Enum DateTimeIntervalType
        Number = 1
    End Enum

    <Flags> Public Enum LabelAutoFitStyles
        IncreaseFont = 1
        DecreaseFont = 2
        WordWrap = 64
    End Enum

    Public Enum TickMarkStyle
        OutsideArea = 1
        InsideArea = 2
    End Enum

    Public Enum ChartValueType
        [Double] = 1
    End Enum

    Public Enum AxisEnabled
        Auto = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum TextOrientation
        Rotated270 = 3
    End Enum

    Public Enum LegendTableStyle
        Tall = 2
    End Enum

    Public Enum ChartElementType
        [Nothing] = 0
        DataPoint = 16
    End Enum

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Friend Shared ReadOnly DefFont As New Font("Microsoft Sans Serif", 8.0F)
        Private Shared ReadOnly Live As New List(Of Chart)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Annotations As New AnnotationCollection
        Public Property AntiAliasing As AntiAliasingStyles
        Public Property BackImageWrapMode As ChartImageWrapMode
        Public Property BorderlineColor As Color
        Public Property IsSoftShadows As Boolean = True
        Public Property SuppressExceptions As Boolean
        ''' <summary>
        ''' Never raised here, since nothing zooms or scrolls; the library raises it after the user
        ''' changes an axis view.
        ''' </summary>
        Public Event AxisViewChanged As EventHandler(Of ViewEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            ChartAreas.Owner = Me
            Live.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ' Any change to points, axes, cursors, annotations or titles repaints the charts.
        Friend Shared Sub Touch()
            For Each c In Live
                c.Invalidate()
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Live.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub

        Public Sub UpdateCursor()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub

        ' The same picture as on screen, at the control's size.
        Public Sub SaveImage(imageStream As IO.Stream, format As Drawing.Imaging.ImageFormat)
            Using bm As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1)), g = Graphics.FromImage(bm)
                Draw(g, New Rectangle(0, 0, bm.Width, bm.Height))
                bm.Save(imageStream, format)
            End Using
        End Sub

        ' The nearest data point of a drawn series within 6 pixels of (x, y) inside a plot area.
        Public Function HitTest(x As Integer, y As Integer) As HitTestResult
            ' The result is only ever DataPoint or Nothing here, while the library also reports
            ' hits on the plot area, axes, gridlines, legend and titles.
            Dim res As New HitTestResult
            Dim best = 6.0
            For Each a In ChartAreas
                Dim pr = a.PlotRect(ClientRectangle)
                a.AxisX.Prepare()
                a.AxisY.Prepare()
                If Not pr.Contains(x, y) Then Continue For
                For Each s In a.SeriesList().Where(Function(q) q.BorderWidth > 0)
                    Dim prev As DataPoint = Nothing, pq As PointF
                    For Each p In s.Points
                        Dim q = a.Pixel(p, pr)
                        If Single.IsNaN(q.X) OrElse Single.IsNaN(q.Y) Then
                            prev = Nothing
                            Continue For
                        End If
                        If prev IsNot Nothing Then
                            Dim dx = q.X - pq.X, dy = q.Y - pq.Y, l = dx * dx + dy * dy
                            Dim t = If(l > 0, Math.Max(0, Math.Min(1, ((x - pq.X) * dx + (y - pq.Y) * dy) / l)), 0)
                            Dim d = Math.Sqrt((pq.X + t * dx - x) ^ 2 + (pq.Y + t * dy - y) ^ 2)
                            If d < best Then
                                best = d
                                res.ChartElementType = ChartElementType.DataPoint
                                res.Object = If(t < 0.5, prev, p)
                            End If
                        End If
                        prev = p
                        pq = q
                    Next
                Next
            Next
            Return res
        End Function

        Private Sub Draw(g As Graphics, r As Rectangle)
            Try
                g.Clear(If(BackColor.A = 255, BackColor, Color.White))
                g.SmoothingMode = SmoothingMode.AntiAlias
                For Each a In ChartAreas
                    DrawArea(g, a, r)
                Next
                Dim y = r.Top + 2.0F
                For Each t In Titles
                    Dim sz = g.MeasureString(t.Text & "", t.Font)
                    g.DrawString(t.Text & "", t.Font, Brushes.Black, r.Left + (r.Width - sz.Width) / 2, y)
                    y += sz.Height
                Next
                For Each l In Legends
                    If l.Enabled Then DrawLegend(g, l, r)
                Next
                For Each an In Annotations
                    an.Draw(g, r)
                Next
            Catch
            End Try
        End Sub

        Private Shared Function MakePen(c As Color, w As Single, d As ChartDashStyle) As Pen
            ' A series with no Color set draws black here, whereas the library gives such a series
            ' a colour from its palette.
            Return New Pen(If(c.IsEmpty, Color.Black, c), w) With {.DashStyle = {DashStyle.Solid, DashStyle.Dash, DashStyle.DashDot, DashStyle.DashDotDot, DashStyle.Dot, DashStyle.Solid}(d)}
        End Function

        Private Shared Sub DrawArea(g As Graphics, a As ChartArea, r As RectangleF)
            Dim ar = a.Position.Place(r, r), pr = a.PlotRect(r), ax = a.AxisX, ay = a.AxisY
            ax.Prepare()
            ay.Prepare()
            For Each xy In {ax, ay}
                DrawGrid(g, xy, pr, xy.MinorGrid, xy.Minors())
                DrawGrid(g, xy, pr, xy.MajorGrid, xy.Marks(xy.MajorGrid.Interval))
            Next
            g.SetClip(pr)
            For Each s In a.SeriesList().Where(Function(q) q.BorderWidth > 0)
                Using pen = MakePen(s.Color, s.BorderWidth, s.BorderDashStyle)
                    Dim run As New List(Of PointF)
                    For Each p In s.Points
                        Dim q = a.Pixel(p, pr)
                        If Single.IsNaN(q.X) OrElse Single.IsNaN(q.Y) Then
                            If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                            run.Clear()
                        Else
                            If s.ChartType = SeriesChartType.StepLine AndAlso run.Count > 0 Then run.Add(New PointF(q.X, run(run.Count - 1).Y))
                            run.Add(q)
                        End If
                    Next
                    If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                End Using
            Next
            Dim cx = ax.Map(a.CursorX.Position, pr), cy = ay.Map(a.CursorY.Position, pr)
            If Not Single.IsNaN(cx) Then g.DrawLine(Pens.Red, cx, pr.Top, cx, pr.Bottom)
            If Not Single.IsNaN(cy) Then g.DrawLine(Pens.Red, pr.Left, cy, pr.Right, cy)
            g.ResetClip()
            If a.BorderDashStyle <> ChartDashStyle.NotSet Then
                Using pen = MakePen(Color.Black, 1, a.BorderDashStyle)
                    g.DrawRectangle(pen, pr.X, pr.Y, pr.Width, pr.Height)
                End Using
            End If
            g.DrawLine(Pens.Black, pr.Left, pr.Top, pr.Left, pr.Bottom)
            g.DrawLine(Pens.Black, pr.Left, pr.Bottom, pr.Right, pr.Bottom)
            ' Only the primary axes are drawn, whatever their Enabled says; the library hides an
            ' axis set to AxisEnabled.False and can also draw AxisX2 and AxisY2.
            DrawAxis(g, ax, pr, ar)
            DrawAxis(g, ay, pr, ar)
        End Sub

        Private Shared Sub DrawGrid(g As Graphics, ax As Axis, pr As RectangleF, grid As Grid, marks As List(Of Double))
            If Not grid.Enabled Then Return
            Using pen = MakePen(grid.LineColor, 1, grid.LineDashStyle)
                For Each v In marks
                    Dim p = ax.Map(v, pr)
                    If ax.Vertical Then g.DrawLine(pen, pr.Left, p, pr.Right, p) Else g.DrawLine(pen, p, pr.Top, p, pr.Bottom)
                Next
            End Using
        End Sub

        ' Tick marks, labels (left of the plot for Y, below it for X) and the axis title.
        Private Shared Sub DrawAxis(g As Graphics, ax As Axis, pr As RectangleF, ar As RectangleF)
            Dim tm = ax.MajorTickMark, tick = If(tm.Enabled, 5.0F, 0.0F), outside = tm.TickMarkStyle <> TickMarkStyle.InsideArea
            If tick > 0 Then
                Using pen = MakePen(tm.LineColor, 1, tm.LineDashStyle)
                    For Each v In ax.Marks(tm.Interval)
                        Dim p = ax.Map(v, pr), e = If(outside, tick, -tick)
                        If ax.Vertical Then g.DrawLine(pen, pr.Left - e, p, pr.Left, p) Else g.DrawLine(pen, p, pr.Bottom, p, pr.Bottom + e)
                    Next
                End Using
            End If
            Dim gap = If(outside, tick, 0.0F) + 2, f = ax.LabelStyle.Font, wmax = 0.0F, eps = (ax.Hi - ax.Lo) * 0.000001
            Using sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
                sf.Alignment = If(ax.Vertical, StringAlignment.Far, StringAlignment.Center)
                sf.LineAlignment = If(ax.Vertical, StringAlignment.Center, StringAlignment.Near)
                For Each kv In ax.Labels()
                    If kv.Key < ax.Lo - eps OrElse kv.Key > ax.Hi + eps Then Continue For
                    Dim p = ax.Map(kv.Key, pr), t = kv.Value & ""
                    wmax = Math.Max(wmax, g.MeasureString(t, f).Width)
                    g.DrawString(t, f, Brushes.Black, If(ax.Vertical, New RectangleF(pr.Left - gap - 1000, p - 500, 1000, 1000), New RectangleF(p - 500, pr.Bottom + gap, 1000, 1000)), sf)
                Next
                Dim title = ax.Title & ""
                If title.Trim() = "" Then Return
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Near
                If ax.Vertical Then
                    Dim st = g.Save()
                    g.TranslateTransform(Math.Max(ar.Left, pr.Left - gap - wmax - 4 - ax.TitleFont.GetHeight(g)), pr.Top + pr.Height / 2)
                    g.RotateTransform(-90)
                    g.DrawString(title, ax.TitleFont, Brushes.Black, New RectangleF(-500, 0, 1000, 100), sf)
                    g.Restore(st)
                Else
                    g.DrawString(title, ax.TitleFont, Brushes.Black, New RectangleF(pr.Left, pr.Bottom + gap + f.GetHeight(g) + 2, pr.Width, 100), sf)
                End If
            End Using
        End Sub

        ' A one-column table of the series shown in the legend, docked right of the first area
        ' (or inside it when there is no room), at the top, middle or bottom as Alignment says.
        Private Sub DrawLegend(g As Graphics, l As Legend, r As RectangleF)
            ' Every enabled series of the chart is listed in every enabled legend, whatever its
            ' Legend property names, unlike the library, which shows a series only in the legend
            ' it names.
            Dim items = Series.Where(Function(s) s.Enabled AndAlso s.IsVisibleInLegend).ToList()
            If items.Count = 0 Then Return
            Dim texts = items.Select(Function(s) If(s.LegendText <> "", s.LegendText, s.Name)).ToList()
            Dim sizes = texts.Select(Function(t) g.MeasureString(t, l.Font)).ToList()
            Dim w = sizes.Max(Function(z) z.Width) + 36, h = sizes.Sum(Function(z) z.Height) + 6
            Dim box As RectangleF
            If l.Position.Auto Then
                Dim ar = If(ChartAreas.Count > 0, ChartAreas(0).Position.Place(r, r), r)
                Dim strip = If(Not l.IsDockedInsideChartArea AndAlso r.Right - ar.Right >= w + 4, RectangleF.FromLTRB(ar.Right, r.Top, r.Right, r.Bottom), ar)
                Dim top = If(l.Alignment = StringAlignment.Near, strip.Top + 4, If(l.Alignment = StringAlignment.Center, strip.Top + (strip.Height - h) / 2, strip.Bottom - h - 4))
                box = New RectangleF(strip.Right - w - 4, top, w, h)
            Else
                box = l.Position.Place(r, r)
            End If
            g.FillRectangle(Brushes.White, box)
            If Not l.BorderColor.IsEmpty Then
                Using pen As New Pen(l.BorderColor)
                    g.DrawRectangle(pen, box.X, box.Y, box.Width, box.Height)
                End Using
            End If
            Dim y = box.Top + 3
            For i = 0 To items.Count - 1
                Dim s = items(i), ym = y + sizes(i).Height / 2
                Using pen = MakePen(s.Color, Math.Min(s.BorderWidth, 3), s.BorderDashStyle)
                    If s.BorderWidth > 0 Then g.DrawLine(pen, box.Left + 4, ym, box.Left + 30, ym)
                End Using
                g.DrawString(texts(i), l.Font, Brushes.Black, box.Left + 33, y)
                y += sizes(i).Height
            Next
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits Collection(Of ChartArea)
        Friend Owner As Chart

        Protected Overrides Sub InsertItem(index As Integer, item As ChartArea)
            item.Owner = Owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)

        Public Overloads Function Add(name As String) As Title
            Dim t As New Title With {.Name = name}
            Add(t)
            Return t
        End Function
    End Class

    Public Class AnnotationCollection
        Inherits Collection(Of Annotation)

        Default Public Overloads ReadOnly Property Item(name As String) As Annotation
            Get
                Return Me.First(Function(a) a.Name = name)
            End Get
        End Property
    End Class

    ' A collection whose changes repaint the charts.
    Public Class RepaintingCollection(Of T)
        Inherits Collection(Of T)

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Chart.Touch()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Touch()
        End Sub
    End Class

    Public Class CustomLabelsCollection
        Inherits RepaintingCollection(Of CustomLabel)

        Public Overloads Function Add(fromPosition As Double, toPosition As Double, text As String) As CustomLabel
            Dim c As New CustomLabel With {.FromPos = fromPosition, .ToPos = toPosition, .Text = text}
            Add(c)
            Return c
        End Function
    End Class

    Public Class DataPointCollection
        Inherits RepaintingCollection(Of DataPoint)

        Public Function AddXY(xValue As Double, yValue As Double) As Integer
            Add(New DataPoint(xValue, {yValue}))
            Return Count - 1
        End Function

        ' Replaces the points with one per x value, taking the next value of each y list.
        Public Sub DataBindXY(xValue As IEnumerable, ParamArray yValues As IEnumerable())
            Items.Clear()
            Dim ys = yValues.Select(Function(e) e.GetEnumerator()).ToArray()
            For Each x In xValue
                Items.Add(New DataPoint(Convert.ToDouble(x), ys.Select(Function(e) If(e.MoveNext(), Convert.ToDouble(e.Current), Double.NaN)).ToArray()))
            Next
            Chart.Touch()
        End Sub

        Public Function FindMaxByValue() As DataPoint
            Return Me.OrderByDescending(Function(p) p.YValues(0)).FirstOrDefault()
        End Function

        Public Function FindMinByValue() As DataPoint
            Return Me.OrderBy(Function(p) p.YValues(0)).FirstOrDefault()
        End Function
    End Class

    ' A rectangle in percent of its parent; Auto leaves the place to the chart.
    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single

        Friend Function Place(r As RectangleF, dflt As RectangleF) As RectangleF
            Return If(Auto, dflt, New RectangleF(r.X + X * r.Width / 100, r.Y + Y * r.Height / 100, Width * r.Width / 100, Height * r.Height / 100))
        End Function
    End Class

    Public Class ChartArea
        Friend Owner As Chart
        Public Property Name As String = ""
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisX2 As Axis
        Public ReadOnly Property AxisY2 As Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
        Public ReadOnly Property Position As New ElementPosition
        Public ReadOnly Property InnerPlotPosition As New ElementPosition
        Public Property BackImageWrapMode As ChartImageWrapMode
        Public Property BorderDashStyle As ChartDashStyle

        Public Sub New()
            AxisX = New Axis(Me, False)
            AxisY = New Axis(Me, True)
            AxisX2 = New Axis(Me, False)
            AxisY2 = New Axis(Me, True)
        End Sub

        ' The plot rectangle: InnerPlotPosition is in percent of the area, the area in percent of the chart.
        Friend Function PlotRect(r As RectangleF) As RectangleF
            Dim ar = Position.Place(r, r)
            Return InnerPlotPosition.Place(ar, New RectangleF(ar.X + ar.Width * 0.1F, ar.Y + ar.Height * 0.06F, ar.Width * 0.87F, ar.Height * 0.8F))
        End Function

        Friend Function SeriesList() As IEnumerable(Of Series)
            Return Owner.Series.Where(Function(s) s.Enabled AndAlso (s.ChartArea = Name OrElse s.ChartArea = ""))
        End Function

        Friend Function Pixel(p As DataPoint, pr As RectangleF) As PointF
            Return New PointF(AxisX.Map(AxisX.Conv(p.XValue), pr), AxisY.Map(AxisY.Conv(p.YValues(0)), pr))
        End Function
    End Class

    Public Class Axis
        Friend ReadOnly Area As ChartArea, Vertical As Boolean
        Friend Lo, Hi, Unit As Double                   ' drawn range and interval, in axis units
        Private pMin, pMax, pOffset As Double, pInterval As Double, pLog As Boolean, pTitle As String = ""
        Public Property TitleFont As Font = Chart.DefFont
        Public ReadOnly Property CustomLabels As New CustomLabelsCollection
        Public ReadOnly Property ScaleView As AxisScaleView
        Public ReadOnly Property ScrollBar As New AxisScrollBar
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property MajorTickMark As New TickMark
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        ''' <summary>
        ''' These auto-fit settings are only stored here, so labels always use LabelStyle.Font; the
        ''' library grows or shrinks the label font to make the labels fit.
        ''' </summary>
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public Property TextOrientation As TextOrientation
        Public Property Enabled As AxisEnabled

        Friend Sub New(owner As ChartArea, isVertical As Boolean)
            Area = owner
            Vertical = isVertical
            ScaleView = New AxisScaleView(Me)
            pMin = Double.NaN
            pMax = Double.NaN
            pOffset = Double.NaN
        End Sub

        Public Property Minimum As Double
            Get
                Return pMin
            End Get
            Set(value As Double)
                pMin = value
                Chart.Touch()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return pMax
            End Get
            Set(value As Double)
                pMax = value
                Chart.Touch()
            End Set
        End Property

        Public Property Interval As Double
            Get
                Return pInterval
            End Get
            Set(value As Double)
                pInterval = value
                Chart.Touch()
            End Set
        End Property

        Public Property IntervalOffset As Double
            Get
                Return pOffset
            End Get
            Set(value As Double)
                pOffset = value
                Chart.Touch()
            End Set
        End Property

        Public Property IsLogarithmic As Boolean
            Get
                Return pLog
            End Get
            Set(value As Boolean)
                pLog = value
                Chart.Touch()
            End Set
        End Property

        Public Property Title As String
            Get
                Return pTitle
            End Get
            Set(value As String)
                pTitle = value
                Chart.Touch()
            End Set
        End Property

        ' Minimum and Maximum, or the data's extent where unset, in axis units; the interval
        ' is the one set, else one decade (log) or a 1-2-5 step giving 5 to 8 divisions.
        Friend Sub Prepare()
            Lo = pMin
            Hi = pMax
            If Double.IsNaN(Lo) OrElse Double.IsNaN(Hi) Then
                Dim v = Area.SeriesList().SelectMany(Function(q) q.Points).Select(Function(p) Conv(If(Vertical, p.YValues(0), p.XValue))).Where(Function(d) Not Double.IsNaN(d)).ToList()
                If v.Count > 0 AndAlso Double.IsNaN(Lo) Then Lo = If(pLog, 10 ^ v.Min(), v.Min())
                If v.Count > 0 AndAlso Double.IsNaN(Hi) Then Hi = If(pLog, 10 ^ v.Max(), v.Max())
            End If
            Lo = Conv(Lo)
            Hi = Conv(Hi)
            If Double.IsNaN(Lo) OrElse Double.IsInfinity(Lo) Then Lo = 0
            If Not (Hi > Lo) OrElse Double.IsInfinity(Hi) Then Hi = Lo + 1
            Dim s = 10 ^ Math.Floor(Math.Log10((Hi - Lo) / 5)), n = (Hi - Lo) / s
            Unit = If(pInterval > 0, pInterval, If(pLog, 1, s * If(n <= 8, 1, If(n <= 16, 2, If(n <= 40, 5, 10)))))
        End Sub

        Friend Function Conv(v As Double) As Double
            Return If(pLog, If(v > 0, Math.Log10(v), Double.NaN), v)
        End Function

        Friend Function Map(v As Double, pr As RectangleF) As Single
            Dim f = (v - Lo) / (Hi - Lo)
            Return CSng(Math.Max(-100000, Math.Min(100000, If(Vertical, pr.Bottom - f * pr.Height, pr.Left + f * pr.Width))))
        End Function

        ' Positions Lo + IntervalOffset + k * every within the range (multiples of every when
        ' no offset was set); every <= 0 or NaN means the axis interval.
        Friend Function Marks(every As Double) As List(Of Double)
            Dim r As New List(Of Double)
            If Not (every > 0) Then every = Unit
            If (Hi - Lo) / every > 1000 Then Return r
            Dim v0 = If(Double.IsNaN(pOffset), Math.Ceiling(Lo / every - 0.000001) * every, Lo + pOffset - Math.Floor(pOffset / every + 0.000001) * every)
            For k = 0 To 1000
                If v0 + k * every > Hi + (Hi - Lo) * 0.000001 Then Exit For
                r.Add(v0 + k * every)
            Next
            Return r
        End Function

        ' Minor grid: 2 to 9 in each decade on a log axis, else its own interval or a fifth of the major.
        Friend Function Minors() As List(Of Double)
            If Not pLog Then Return Marks(If(MinorGrid.Interval > 0, MinorGrid.Interval, Unit / 5))
            Dim r As New List(Of Double)
            If Hi - Lo > 100 Then Return r
            For d = Math.Floor(Lo) To Math.Ceiling(Hi)
                For m = 2 To 9
                    If d + Math.Log10(m) >= Lo AndAlso d + Math.Log10(m) <= Hi Then r.Add(d + Math.Log10(m))
                Next
            Next
            Return r
        End Function

        ' Custom labels if any; else on X the points' AxisLabel texts; else the value at each interval.
        Friend Function Labels() As List(Of KeyValuePair(Of Double, String))
            Dim r = CustomLabels.Select(Function(c) New KeyValuePair(Of Double, String)((c.FromPos + c.ToPos) / 2, c.Text)).ToList()
            If r.Count = 0 AndAlso Not Vertical Then
                r = Area.SeriesList().SelectMany(Function(s) s.Points).Where(Function(p) p.AxisLabel <> "").Select(Function(p) New KeyValuePair(Of Double, String)(Conv(p.XValue), p.AxisLabel)).ToList()
            End If
            If r.Count = 0 Then r = Marks(0).Select(Function(v) New KeyValuePair(Of Double, String)(v, If(pLog, 10 ^ v, v).ToString(LabelStyle.Format))).ToList()
            Return r
        End Function

        Public Function PixelPositionToValue(position As Double) As Double
            Prepare()
            Dim pr = Area.PlotRect(Area.Owner.ClientRectangle)
            Return Lo + (Hi - Lo) * If(Vertical, (pr.Bottom - position) / pr.Height, (position - pr.Left) / pr.Width)
        End Function
    End Class

    ' This stand-in offers no zooming, so the view is always the whole axis.
    Public Class AxisScaleView
        Private ReadOnly ax As Axis
        Public Property Zoomable As Boolean = True
        Public ReadOnly Property IsZoomed As Boolean
        Public ReadOnly Property Size As Double = Double.NaN

        Friend Sub New(axis As Axis)
            ax = axis
        End Sub

        Public Sub ZoomReset(numberOfViews As Integer)
        End Sub

        Public ReadOnly Property ViewMinimum As Double
            Get
                ax.Prepare()
                Return ax.Lo
            End Get
        End Property

        Public ReadOnly Property ViewMaximum As Double
            Get
                ax.Prepare()
                Return ax.Hi
            End Get
        End Property
    End Class

    Public Class LabelStyle
        Public Property Format As String = ""
        Public Property Font As Font = Chart.DefFont
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
    End Class

    Public Class TickMark
        Inherits Grid
        Public Property TickMarkStyle As TickMarkStyle = TickMarkStyle.OutsideArea
    End Class

    Public Class AxisScrollBar
        Public Property IsPositionedInside As Boolean = True
        Public Property Enabled As Boolean = True
    End Class

    ' Position is in axis units (log10 of the value on a logarithmic axis); NaN hides the line.
    Public Class Cursor
        Private pPosition As Double = Double.NaN
        Public Property Interval As Double = 1
        Public Property IsUserSelectionEnabled As Boolean
        Public Property IntervalType As DateTimeIntervalType
        Public Property AutoScroll As Boolean = True

        Public Property Position As Double
            Get
                Return pPosition
            End Get
            Set(value As Double)
                pPosition = value
                Chart.Touch()
            End Set
        End Property

        Public Sub SetCursorPosition(newPosition As Double)
            Position = If(Interval <> 0, Math.Round(newPosition / Interval) * Interval, newPosition)
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property IsVisibleInLegend As Boolean = True
        Public Property LegendText As String = ""
        Public Property Enabled As Boolean = True
        Public Property CustomProperties As String = ""
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public Property XValueType As ChartValueType
        Public Property YValueType As ChartValueType
        Public ReadOnly Property Points As New DataPointCollection

        ' Custom properties are kept in CustomProperties as "name=value, name=value".
        Public Function GetCustomProperty(name As String) As String
            For Each p In CustomProperties.Split(","c)
                Dim kv = p.Split("="c)
                If kv.Length = 2 AndAlso kv(0).Trim() = name Then Return kv(1).Trim()
            Next
            Return ""
        End Function

        Public Sub SetCustomProperty(name As String, propertyValue As String)
            CustomProperties = String.Join(", ", CustomProperties.Split(","c).Select(Function(p) p.Trim()).Where(Function(p) p <> "" AndAlso p.Split("="c)(0).Trim() <> name).Concat({name & "=" & propertyValue}))
        End Sub
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Public Class DataPoint
        Public ReadOnly Property XValue As Double
        Public ReadOnly Property YValues As Double()
        Public Property AxisLabel As String = ""

        Friend Sub New(x As Double, y As Double())
            XValue = x
            YValues = y
        End Sub

        ' A point holds nothing to release; it stays in its series.
        Public Sub Dispose()
        End Sub
    End Class

    Public Class CustomLabel
        Friend FromPos, ToPos As Double, Text As String
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Enabled As Boolean = True
        Public ReadOnly Property Position As New ElementPosition
        Public Property Alignment As StringAlignment
        Public Property IsDockedInsideChartArea As Boolean = True
        Public Property BorderColor As Color
        Public Property DockedToChartArea As String = ""
        Public Property Font As Font = Chart.DefFont
        Public Property IsTextAutoFit As Boolean = True
        Public Property TableStyle As LegendTableStyle
    End Class

    Public Class Title
        Friend Name As String
        Private pText As String = ""
        Public Property Font As Font = Chart.DefFont

        Public Property Text As String
            Get
                Return pText
            End Get
            Set(value As String)
                pText = value
                Chart.Touch()
            End Set
        End Property
    End Class

    ' X, Y, Width and Height are percent of the chart, or of the group for a group's members.
    Public MustInherit Class Annotation
        Private pVisible As Boolean = True
        Public Property Name As String = ""
        Public Property X As Double
        Public Property Y As Double
        Public Property Width As Double
        Public Property Height As Double
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property AnchorAlignment As ContentAlignment = ContentAlignment.BottomCenter
        Public Property Font As Font = Chart.DefFont

        Public Property Visible As Boolean
            Get
                Return pVisible
            End Get
            Set(value As Boolean)
                pVisible = value
                Chart.Touch()
            End Set
        End Property

        Friend Sub Draw(g As Graphics, parent As RectangleF)
            If Visible Then Paint(g, New RectangleF(CSng(parent.X + X * parent.Width / 100), CSng(parent.Y + Y * parent.Height / 100), CSng(Width * parent.Width / 100), CSng(Height * parent.Height / 100)))
        End Sub

        Friend MustOverride Sub Paint(g As Graphics, box As RectangleF)
    End Class

    Public Class TextAnnotation
        Inherits Annotation
        Private pText As String = ""
        Public Property IsMultiline As Boolean

        Public Property Text As String
            Get
                Return pText
            End Get
            Set(value As String)
                pText = value
                Chart.Touch()
            End Set
        End Property

        ' The text in its box, placed as Alignment says (ContentAlignment: 1-4 top, 16-64 middle, 256-1024 bottom).
        Friend Overrides Sub Paint(g As Graphics, box As RectangleF)
            Dim a = CInt(Alignment)
            Using f As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
                f.Alignment = If((a And &H111) <> 0, StringAlignment.Near, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Far))
                f.LineAlignment = If(a < 16, StringAlignment.Near, If(a < 256, StringAlignment.Center, StringAlignment.Far))
                g.DrawString(Text & "", Font, Brushes.Black, box, f)
            End Using
        End Sub
    End Class

    Public Class AnnotationGroup
        Inherits Annotation
        Public ReadOnly Property Annotations As New AnnotationCollection

        Friend Overrides Sub Paint(g As Graphics, box As RectangleF)
            For Each a In Annotations
                a.Draw(g, box)
            Next
        End Sub
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType
        Public Property [Object] As Object
    End Class

    Public Class ViewEventArgs
        Inherits EventArgs
    End Class

End Namespace
