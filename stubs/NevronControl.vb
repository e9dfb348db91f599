' Stand-in for Nevron Chart (Nevron.Chart.WinForm): the chart control. It paints its first
' visible chart plainly with System.Drawing (visible series as lines, bar series as bars, constant
' lines, interlaced strips, labels and titles), moves the axis cursors to the value under the mouse
' while a data cursor tool is in its tools, zooms the axes' paging views by dragging while a data
' zoom tool is, and exports the same drawing as an image file.
Imports Nevron.Chart
Imports Nevron.GraphicsCore

Namespace Nevron.Chart.WinForm

    Public Class NState
    End Class

    Public MustInherit Class NTool
    End Class

    ''' <summary>Dragging from top left to bottom right zooms in; dragging back zooms out.</summary>
    Public Class NDataZoomTool
        Inherits NTool

        Public Property AlwaysZoomIn As Boolean
    End Class

    ''' <summary>Lets the mouse move the axis cursors.</summary>
    Public Class NDataCursorTool
        Inherits NTool
    End Class

    Public Class NController
        Public ReadOnly Property Selection As New List(Of NChart)
        Public ReadOnly Property Tools As New List(Of NTool)
    End Class

    Public Class NDataBindingManager
        Private ReadOnly m_Control As NChartControl

        Friend Sub New(ByVal control As NChartControl)
            m_Control = control
        End Sub

        Public Property EnableDataBinding As Boolean

        ''' <summary>Redraws the control with the series' current data.</summary>
        Public Sub UpdateChartControl()
            m_Control.Invalidate()
        End Sub
    End Class

    ''' <summary>Saves the control's drawing, at the control's size, in the given format.</summary>
    Public Class NImageExporter
        Private ReadOnly m_Control As NChartControl

        Friend Sub New(ByVal control As NChartControl)
            m_Control = control
        End Sub

        Public Sub SaveToFile(ByVal fileName As String, ByVal format As NImageFormat)
            Using file As New FileStream(fileName, FileMode.Create)
                SaveToStream(file, format)
            End Using
        End Sub

        Public Sub SaveToStream(ByVal stream As Stream, ByVal format As NImageFormat)
            Using bmp As New Bitmap(Math.Max(1, m_Control.Width), Math.Max(1, m_Control.Height))
                Using g As Graphics = Graphics.FromImage(bmp)
                    m_Control.Render(g, bmp.Size)
                End Using
                format.Save(bmp, stream)
            End Using
        End Sub
    End Class

    Public Class NChartControl
        Inherits Control

        Private m_DragStart As Point?

        Public Property AutoRefresh As Boolean
        Public Property InputKeys As Keys()
        Public Property State As NState
        Public ReadOnly Property Charts As New List(Of NChart) From {New NCartesianChart}
        Public ReadOnly Property Controller As New NController
        Public ReadOnly Property DataBindingManager As NDataBindingManager
        Public ReadOnly Property ImageExporter As NImageExporter

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            DataBindingManager = New NDataBindingManager(Me)
            ImageExporter = New NImageExporter(Me)
        End Sub

#Region "Scaling"
        Private Function VisibleChart() As NChart
            Return Charts.Find(Function(c) c.Visible)
        End Function

        Private Shared Function PlotArea(ByVal chart As NChart, ByVal size As Size) As Rectangle
            Dim m As NMarginsL = If(chart.Padding, New NMarginsL(0, 0, 0, 0))
            Return New Rectangle(m.Left + 70, m.Top + 20, Math.Max(1, size.Width - m.Left - m.Right - 130),
                                 Math.Max(1, size.Height - m.Top - m.Bottom - 60))
        End Function

        ''' <summary>A series' X values, or the point indexes when it does not use X values.</summary>
        Private Shared Function XOf(ByVal s As NSeries) As Double()
            If s.UseXValues Then Return s.XValues.ToArray()
            Dim xs(s.Values.Count - 1) As Double
            For i As Integer = 0 To xs.Length - 1
                xs(i) = i
            Next
            Return xs
        End Function

        ''' <summary>The smallest gap between X values of the visible bar series (1 if none).</summary>
        Private Shared Function BarStep(ByVal chart As NChart) As Double
            Dim gap As Double = Double.MaxValue
            For Each s As NSeries In chart.Series.ToArray()
                If Not s.Visible OrElse Not TypeOf s Is NBarSeries Then Continue For
                Dim xs As Double() = XOf(s)
                Array.Sort(xs)
                For i As Integer = 1 To xs.Length - 1
                    If xs(i) > xs(i - 1) Then gap = Math.Min(gap, xs(i) - xs(i - 1))
                Next
            Next
            Return If(gap = Double.MaxValue, 1, gap)
        End Function

        ''' <summary>
        ''' The {min, max} an axis shows: its paging view's range when zoomed, else the range of the
        ''' visible series' values and the drawn constant lines on it (Y reaches 0 under bars and has
        ''' 5% room above, and below unless there are bars; X is widened by half a bar step for bars).
        ''' </summary>
        Private Shared Function AxisRange(ByVal chart As NChart, ByVal id As StandardAxis) As Double()
            Dim view As NNumericAxisPagingView = chart.Axis(id).PagingView
            If view IsNot Nothing AndAlso view.Zoomed Then Return {view.ViewMin, view.ViewMax}

            Dim values As New List(Of Double)
            Dim bars As Boolean = False
            For Each s As NSeries In chart.Series.ToArray()
                If Not s.Visible Then Continue For
                bars = bars OrElse TypeOf s Is NBarSeries
                values.AddRange(If(id = StandardAxis.PrimaryX, XOf(s), s.Values.ToArray()))
            Next
            For Each line As NAxisConstLine In chart.Axis(id).ConstLines.ToArray()
                If line.StrokeStyle.Width.Value > 0 Then values.Add(line.Value)
            Next
            values.RemoveAll(AddressOf Double.IsNaN)
            If bars AndAlso id = StandardAxis.PrimaryY Then values.Add(0)
            If values.Count = 0 Then Return {0, 1}

            values.Sort()
            Dim lo As Double = values(0), hi As Double = values(values.Count - 1)
            If bars AndAlso id = StandardAxis.PrimaryX Then
                lo -= BarStep(chart) / 2
                hi += BarStep(chart) / 2
            End If
            If id = StandardAxis.PrimaryY Then
                Dim room As Double = (hi - lo) / 20
                hi += room
                If Not bars Then lo -= room
            End If
            If hi = lo Then lo -= 1 : hi += 1
            Return {lo, hi}
        End Function

        ''' <summary>The {x, y} axis values at a point of the control.</summary>
        Private Function ValuesAt(ByVal chart As NChart, ByVal p As Point) As Double()
            Dim r As Rectangle = PlotArea(chart, ClientSize)
            Dim xr As Double() = AxisRange(chart, StandardAxis.PrimaryX)
            Dim yr As Double() = AxisRange(chart, StandardAxis.PrimaryY)
            Return {xr(0) + (p.X - r.Left) / r.Width * (xr(1) - xr(0)),
                    yr(0) + (r.Bottom - p.Y) / r.Height * (yr(1) - yr(0))}
        End Function
#End Region

#Region "Drawing"
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Render(e.Graphics, ClientSize)
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Draws the first visible chart on a surface of the given size.</summary>
        Friend Sub Render(ByVal g As Graphics, ByVal size As Size)
            g.Clear(BackColor)
            Dim chart As NChart = VisibleChart()
            If chart Is Nothing Then Return

            Dim r As Rectangle = PlotArea(chart, size)
            Dim xr As Double() = AxisRange(chart, StandardAxis.PrimaryX)
            Dim yr As Double() = AxisRange(chart, StandardAxis.PrimaryY)
            Dim px As Func(Of Double, Single) = Function(v) CSng(r.Left + (v - xr(0)) / (xr(1) - xr(0)) * r.Width)
            Dim py As Func(Of Double, Single) = Function(v) CSng(r.Bottom - (v - yr(0)) / (yr(1) - yr(0)) * r.Height)
            Dim xScale As NStandardScaleConfigurator = chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
            Dim yScale As NStandardScaleConfigurator = chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator

            ' Plot area, interlaced strips and labels at five equal steps of each axis.
            g.FillRectangle(Brushes.White, r)
            Using centred As New StringFormat With {.Alignment = StringAlignment.Center},
                  rightAligned As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For i As Integer = 0 To 5
                    For Each strip As NScaleStripStyle In yScale.StripStyles.ToArray()
                        If i < 5 AndAlso i Mod 2 = 1 AndAlso strip.Interlaced AndAlso strip.Walls.Contains(ChartWallType.Back) _
                            AndAlso TypeOf strip.FillStyle Is NColorFillStyle Then
                            Using b As New SolidBrush(CType(strip.FillStyle, NColorFillStyle).Color)
                                g.FillRectangle(b, r.Left, r.Bottom - r.Height * (i + 1) / 5.0F, r.Width, r.Height / 5.0F)
                            End Using
                        End If
                    Next
                    Dim xv As Double = xr(0) + (xr(1) - xr(0)) * i / 5, yv As Double = yr(0) + (yr(1) - yr(0)) * i / 5
                    g.DrawString(yScale.FormatValue(yv), Font, Brushes.Black, New RectangleF(0, py(yv) - 10, r.Left - 4, 20), rightAligned)
                    g.DrawString(xScale.FormatValue(xv), Font, Brushes.Black, px(xv), r.Bottom + 4, centred)
                Next
                g.DrawString(xScale.Title.Text, Font, Brushes.Black, r.Left + r.Width / 2.0F, r.Bottom + 22, centred)
                g.DrawString(yScale.Title.Text, Font, Brushes.Black, r.Left, r.Top - 18)
            End Using

            g.SetClip(r)
            Dim all As NSeries() = chart.Series.ToArray()
            Dim bars As New List(Of NSeries)(Array.FindAll(all, Function(s) s.Visible AndAlso TypeOf s Is NBarSeries))
            Dim barSlot As Single = Math.Abs(px(xr(0) + BarStep(chart)) - px(xr(0)))
            For Each s As NSeries In all
                If Not s.Visible Then Continue For
                Dim xs As Double() = XOf(s), ys As Double() = s.Values.ToArray()
                Dim n As Integer = Math.Min(xs.Length, ys.Length)
                If TypeOf s Is NBarSeries Then
                    ' Bars of several bar series stand side by side in each slot.
                    Dim full As Single = barSlot * (1 - CType(s, NBarSeries).GapPercent / 100)
                    Dim w As Single = full / bars.Count
                    Dim fill As Color = If(TypeOf s.FillStyle Is NColorFillStyle, CType(s.FillStyle, NColorFillStyle).Color, s.BorderStyle.Color)
                    Using b As New SolidBrush(fill), p As New Pen(s.BorderStyle.Color)
                        For i As Integer = 0 To n - 1
                            If Double.IsNaN(xs(i)) OrElse Double.IsNaN(ys(i)) Then Continue For
                            Dim left As Single = px(xs(i)) - full / 2 + bars.IndexOf(s) * w
                            Dim top As Single = Math.Min(py(ys(i)), py(0)), h As Single = Math.Abs(py(ys(i)) - py(0))
                            g.FillRectangle(b, left, top, w, h)
                            g.DrawRectangle(p, left, top, w, h)
                        Next
                    End Using
                Else
                    Dim pts As New List(Of PointF)
                    For i As Integer = 0 To n - 1
                        If Not Double.IsNaN(xs(i)) AndAlso Not Double.IsNaN(ys(i)) Then pts.Add(New PointF(px(xs(i)), py(ys(i))))
                    Next
                    If pts.Count > 1 Then
                        Using p As New Pen(s.BorderStyle.Color, Math.Max(1, s.BorderStyle.Width.Value))
                            g.DrawLines(p, pts.ToArray())
                        End Using
                    End If
                End If
            Next

            ' Constant lines, and the axis cursors while the data cursor tool is on.
            Dim drawAt As Action(Of Pen, StandardAxis, Double) =
                Sub(p, id, v)
                    If id = StandardAxis.PrimaryY Then g.DrawLine(p, r.Left, py(v), r.Right, py(v)) Else g.DrawLine(p, px(v), r.Top, px(v), r.Bottom)
                End Sub
            Dim cursorsOn As Boolean = Controller.Tools.Exists(Function(t) TypeOf t Is NDataCursorTool)
            For Each id As StandardAxis In {StandardAxis.PrimaryX, StandardAxis.PrimaryY}
                For Each line As NAxisConstLine In chart.Axis(id).ConstLines.ToArray()
                    If line.StrokeStyle.Width.Value <= 0 Then Continue For
                    Using p As New Pen(line.StrokeStyle.Color, line.StrokeStyle.Width.Value)
                        drawAt(p, id, line.Value)
                    End Using
                Next
                If cursorsOn Then
                    For Each c As NAxisCursor In chart.Axis(id).Cursors.ToArray()
                        drawAt(Pens.Red, id, c.Value)
                    Next
                End If
            Next
            g.ResetClip()
            g.DrawRectangle(Pens.Black, r)
        End Sub
#End Region

#Region "Mouse"
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            m_DragStart = e.Location
            SyncCursors(e.Location, MouseAction.Down)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            SyncCursors(e.Location, MouseAction.Move)
        End Sub

        ''' <summary>
        ''' With the data cursor tool on and the mouse over the plot, sets the visible chart's X and
        ''' Y axis cursors that follow this mouse action to the values under the mouse.
        ''' </summary>
        Private Sub SyncCursors(ByVal p As Point, ByVal action As MouseAction)
            Dim chart As NChart = VisibleChart()
            If chart Is Nothing OrElse Not Controller.Tools.Exists(Function(t) TypeOf t Is NDataCursorTool) Then Return
            If Not PlotArea(chart, ClientSize).Contains(p) Then Return

            Dim v As Double() = ValuesAt(chart, p)
            Dim ids As StandardAxis() = {StandardAxis.PrimaryX, StandardAxis.PrimaryY}
            For k As Integer = 0 To 1
                For Each c As NAxisCursor In chart.Axis(ids(k)).Cursors.ToArray()
                    If (c.SynchronizeOnMouseAction And action) <> 0 Then c.Value = v(k)
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>
        ''' With the data zoom tool on, a drag from top left to bottom right (any drag when
        ''' AlwaysZoomIn) narrows the visible chart's X and Y paging views to the dragged values,
        ''' unless that is narrower than MinPageLength; any other drag shows the full ranges again.
        ''' </summary>
        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim start As Point? = m_DragStart
            m_DragStart = Nothing
            Dim tool As NDataZoomTool = CType(Controller.Tools.Find(Function(t) TypeOf t Is NDataZoomTool), NDataZoomTool)
            Dim chart As NChart = VisibleChart()
            If tool Is Nothing OrElse chart Is Nothing OrElse Not start.HasValue Then Return
            Dim a As Point = start.Value, b As Point = e.Location
            If Math.Abs(b.X - a.X) < 3 OrElse Math.Abs(b.Y - a.Y) < 3 Then Return

            Dim zoomIn As Boolean = tool.AlwaysZoomIn OrElse (b.X > a.X AndAlso b.Y > a.Y)
            Dim va As Double() = ValuesAt(chart, a), vb As Double() = ValuesAt(chart, b)
            Dim ids As StandardAxis() = {StandardAxis.PrimaryX, StandardAxis.PrimaryY}
            For k As Integer = 0 To 1
                Dim view As NNumericAxisPagingView = chart.Axis(ids(k)).PagingView
                If view Is Nothing Then Continue For
                If Not zoomIn Then
                    view.Zoomed = False
                ElseIf Math.Abs(vb(k) - va(k)) >= view.MinPageLength Then
                    view.ViewMin = Math.Min(va(k), vb(k))
                    view.ViewMax = Math.Max(va(k), vb(k))
                    view.Zoomed = True
                End If
            Next
            Invalidate()
        End Sub
#End Region
    End Class

End Namespace
