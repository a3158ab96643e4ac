' Plain stand-in for the charting library (System.Windows.Forms.DataVisualization, which Mono cannot run):
' the Chart control. It draws each enabled series as a line in its area, with the titles and a legend. Texts are
' drawn from a point: libgdiplus' printing drops text drawn into a layout rectangle.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.OrangeRed, Color.ForestGreen, Color.Goldenrod,
            Color.DarkViolet, Color.Teal, Color.Crimson, Color.SaddleBrown, Color.DeepPink, Color.SteelBlue, Color.OliveDrab}
        Private ReadOnly mHits As New List(Of Tuple(Of Series, Integer, PointF))
        Private ReadOnly mTip As New ToolTip
        Private mTipText As String = ""

        Public Event GetToolTipText As EventHandler(Of ToolTipEventArgs)

        Public Sub New()
            Series = New ChartNamedElementCollection(Of Series)(Me)
            ChartAreas = New ChartNamedElementCollection(Of ChartArea)(Me)
            Titles = New ChartNamedElementCollection(Of Title)(Me)
            Legends = New ChartNamedElementCollection(Of Legend)(Me)
            Printing = New PrintingManager(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property Series As ChartNamedElementCollection(Of Series)
        Public ReadOnly Property ChartAreas As ChartNamedElementCollection(Of ChartArea)
        Public ReadOnly Property Titles As ChartNamedElementCollection(Of Title)
        Public ReadOnly Property Legends As ChartNamedElementCollection(Of Legend)
        Public ReadOnly Property Printing As PrintingManager
        Public ReadOnly Property BorderSkin As New BorderSkin

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Axis ranges on auto are worked out anew from the data at every drawing.
        Public Sub ResetAutoValues()
            Invalidate()
        End Sub

        Public Shadows Sub DrawToBitmap(bitmap As Bitmap, targetBounds As Rectangle)
            Using g = Graphics.FromImage(bitmap)
                PaintChart(g, targetBounds)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            PaintChart(e.Graphics, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r As New HitTestResult
            Dim best = 36.0F
            For Each h In mHits
                If Not Series.Contains(h.Item1) OrElse h.Item2 >= h.Item1.Points.Count Then Continue For
                Dim d = (h.Item3.X - e.X) ^ 2 + (h.Item3.Y - e.Y) ^ 2
                If d <= best Then
                    best = d
                    r.ChartElementType = ChartElementType.DataPoint
                    r.Series = h.Item1
                    r.PointIndex = h.Item2
                End If
            Next
            Dim args As New ToolTipEventArgs(r)
            RaiseEvent GetToolTipText(Me, args)
            If args.Text <> mTipText Then
                mTipText = args.Text
                If mTipText = "" Then mTip.Hide(Me) Else mTip.Show(mTipText, Me, e.X + 12, e.Y + 12)
            End If
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            MyBase.OnMouseEnter(e)
            Focus()
        End Sub

        Friend Sub PaintChart(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.FillRectangle(New SolidBrush(BackColor), bounds)
            Dim top = bounds.Top + 4
            Using tf As New Font(Font, FontStyle.Bold)
                For Each t In Titles
                    If t.Text = "" Then Continue For
                    Dim sz = g.MeasureString(t.Text, tf)
                    g.DrawString(t.Text, tf, Brushes.Black, bounds.Left + bounds.Width / 2.0F, top, New StringFormat With {.Alignment = StringAlignment.Center})
                    top += CInt(sz.Height) + 2
                Next
            End Using

            Dim shown As New List(Of Series)
            For Each s In Series
                If s.Enabled AndAlso s.IsVisibleInLegend Then shown.Add(s)
            Next
            Dim right = bounds.Right - 4
            If shown.Count > 0 Then
                Dim w = 0.0F
                For Each s In shown
                    w = Math.Max(w, g.MeasureString(LegendOf(s), Font).Width)
                Next
                right -= CInt(w) + 28
                Dim y = top + 6
                For Each s In shown
                    g.DrawLine(New Pen(ColorOf(s), 3), right + 4, y + 7, right + 20, y + 7)
                    g.DrawString(LegendOf(s), Font, Brushes.Black, right + 24, y)
                    y += Font.Height + 4
                Next
            End If

            mHits.Clear()
            If ChartAreas.Count = 0 Then Return
            Dim h = (bounds.Bottom - top) \ ChartAreas.Count
            For i = 0 To ChartAreas.Count - 1
                PaintArea(g, ChartAreas(i), Rectangle.FromLTRB(bounds.Left, top + i * h, right, top + (i + 1) * h))
            Next
        End Sub

        Private Sub PaintArea(g As Graphics, a As ChartArea, r As Rectangle)
            Dim plot = Rectangle.FromLTRB(r.Left + 60, r.Top + 8, r.Right - 12, r.Bottom - 40)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim xr = a.Range(a.AxisX), yr = a.Range(a.AxisY)
            Dim list = a.SeriesIn()
            Dim isTime = Series.Any(Function(s) s.XValueType = ChartValueType.Time)
            ' Gridlines and axis labels always fall at quarters of the range, five in each
            ' direction; the library places them by the axis interval.
            For k = 0 To 4
                Dim fy = plot.Bottom - plot.Height * k / 4.0F, fx = plot.Left + plot.Width * k / 4.0F
                g.DrawLine(Pens.LightGray, plot.Left, fy, plot.Right, fy)
                g.DrawLine(Pens.LightGray, fx, plot.Top, fx, plot.Bottom)
                If a.AxisY.LabelStyle.Enabled Then
                    Dim v = yr(0) + (yr(1) - yr(0)) * k / 4
                    g.DrawString(v.ToString(If(a.AxisY.LabelStyle.Format = "", "G5", a.AxisY.LabelStyle.Format)), Font, Brushes.Black,
                                 r.Left + 56, fy - 8, New StringFormat With {.Alignment = StringAlignment.Far})
                End If
                If a.AxisX.LabelStyle.Enabled Then
                    Dim v = xr(0) + (xr(1) - xr(0)) * k / 4
                    Dim fmt = a.AxisX.LabelStyle.Format
                    Dim txt = If(isTime, Date.FromOADate(v).ToString(If(fmt = "", "HH:mm:ss", fmt)), v.ToString(If(fmt = "", "G5", fmt)))
                    g.DrawString(txt, Font, Brushes.Black, fx, plot.Bottom + 3, New StringFormat With {.Alignment = StringAlignment.Center})
                End If
            Next
            g.DrawRectangle(Pens.Black, plot)

            Dim state = g.Save()
            g.SetClip(plot)
            ' Enable3D here only adds a translucent band behind each line, shifted PointDepth / 20
            ' pixels right and up; the library draws the whole area as a 3D view.
            Dim depth = If(a.Area3DStyle.Enable3D, a.Area3DStyle.PointDepth / 20.0F, 0)
            For Each s In list
                Dim pts As New List(Of PointF)
                For j = 0 To s.Points.Count - 1
                    Dim p = s.Points(j)
                    Dim pt As New PointF(CSng(plot.Left + (p.XValue - xr(0)) / (xr(1) - xr(0)) * plot.Width),
                                         CSng(plot.Bottom - (p.YValues(0) - yr(0)) / (yr(1) - yr(0)) * plot.Height))
                    pts.Add(pt)
                    mHits.Add(Tuple.Create(s, j, pt))
                Next
                If pts.Count < 2 Then Continue For
                If depth > 0 Then
                    For j = 1 To pts.Count - 1
                        Dim q = {pts(j - 1), pts(j), New PointF(pts(j).X + depth, pts(j).Y - depth), New PointF(pts(j - 1).X + depth, pts(j - 1).Y - depth)}
                        g.FillPolygon(New SolidBrush(Color.FromArgb(90, ColorOf(s))), q)
                    Next
                End If
                ' Each series is drawn as a polyline; the library draws a series according to its
                ' chart type, for example as columns or points.
                g.DrawLines(New Pen(ColorOf(s), Math.Max(1, s.BorderWidth)), pts.ToArray())
            Next
            g.Restore(state)
        End Sub

        Private Function ColorOf(s As Series) As Color
            Return If(s.Color.IsEmpty, Palette(Math.Max(0, Series.IndexOf(s)) Mod Palette.Length), s.Color)
        End Function

        Private Shared Function LegendOf(s As Series) As String
            Return If(s.LegendText = "", s.Name, s.LegendText)
        End Function
    End Class

    Public Class PrintingManager
        Private ReadOnly mChart As Chart
        Friend Sub New(chart As Chart)
            mChart = chart
        End Sub

        Public Sub PrintPaint(graphics As Graphics, position As Rectangle)
            mChart.PaintChart(graphics, position)
        End Sub

        ' The chart scaled to fit within the margins (in hundredths of an inch), drawn in points, where libgdiplus'
        ' printing places text whatever the unit.
        Public Sub Print(showPrintDialog As Boolean)
            Using doc As New PrintDocument
                AddHandler doc.PrintPage, Sub(s, e)
                                              Dim m = e.MarginBounds
                                              Dim f = 0.72F * Math.Min(m.Width / mChart.Width, m.Height / mChart.Height)
                                              e.Graphics.PageUnit = GraphicsUnit.Point
                                              e.Graphics.TranslateTransform(m.Left * 0.72F, m.Top * 0.72F)
                                              e.Graphics.ScaleTransform(f, f)
                                              PrintPaint(e.Graphics, New Rectangle(Point.Empty, mChart.Size))
                                          End Sub
                If showPrintDialog Then
                    Using dlg As New PrintDialog With {.Document = doc}
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace
