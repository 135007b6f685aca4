' STAND-IN for the chart control of System.Windows.Forms.DataVisualization.Charting, whose Mono
' build is a skeleton (the chart cannot even be constructed). It holds only the types and members
' that the program calls, and draws with plain GDI+: title, legend, axes with titles, ranges and
' labels, each series' points (markers, lines, columns, or a polar plot) and the annotations' text.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point = 0
        FastPoint
        Line
        FastLine
        Column
        Polar
        Radar
    End Enum

    Public Enum ChartDashStyle
        Solid
    End Enum

    Public Enum MarkerStyle
        Circle
    End Enum

    Public Enum Docking
        Top
        Right
    End Enum

    Public Enum LegendStyle
        Row
    End Enum

    Public Enum TextStyle
        [Default]
    End Enum

    Public Enum IntervalAutoMode
        FixedCount
    End Enum

    Public Enum LabelAutoFitStyles
        LabelsAngleStep30
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String
    End Class

    ''' <summary>Elements reached by name or by position.</summary>
    Public Class ChartNamedElementCollection(Of T As {ChartNamedElement, New})
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Friend Owner As Chart

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                Dim e As T = Me.FirstOrDefault(Function(x) x.Name = name)
                If e Is Nothing Then Throw New ArgumentException("No element named '" & name & "'.")
                Return e
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As T
            Dim e As New T With {.Name = name}
            Add(e)
            Return e
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Grid
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
        Public Property LineWidth As Integer = 1
        Public Property LineColor As Color = Color.Black
        Public Property LineDashStyle As ChartDashStyle
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean = True
        Public Property Interval As Double
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        Public Property Format As String = String.Empty
        Public Property IsEndLabelVisible As Boolean = True
    End Class

    Public Class AxisScaleView
        Public Property Zoomable As Boolean
    End Class

    Public Class Cursor
        Public Property IsUserEnabled As Boolean
        Public Property IsUserSelectionEnabled As Boolean
    End Class

    Public Class Axis
        Public Property Title As String = String.Empty
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleFont As Font = New Font("Arial", 8)
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property IsMarginVisible As Boolean
        Public Property IsLogarithmic As Boolean
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property LabelAutoFitStyle As LabelAutoFitStyles
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MinorGrid As New Grid With {.Enabled = False}
        Public ReadOnly Property MajorTickMark As New TickMark
        Public ReadOnly Property MinorTickMark As New TickMark With {.Enabled = False}

        ''' <summary>The range drawn: the set bounds, or the data's where a bound is not set.</summary>
        Friend Sub Range(ByVal values As IEnumerable(Of Double), ByRef dMin As Double, ByRef dMax As Double)
            dMin = If(Double.IsNaN(Minimum), If(values.Any(), values.Min(), 0), Minimum)
            dMax = If(Double.IsNaN(Maximum), If(values.Any(), values.Max(), 1), Maximum)
            If dMax <= dMin Then dMax = dMin + 1
        End Sub

        Friend Function Steps(ByVal dMin As Double, ByVal dMax As Double) As Double
            If Interval > 0 Then Return Interval
            Return (dMax - dMin) / 5
        End Function

        Friend Function Label(ByVal v As Double) As String
            Return v.ToString(LabelStyle.Format)
        End Function
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property BackColor As Color = Color.Transparent
        Public Property BorderColor As Color = Color.Transparent
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property AxisY2 As New Axis
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Visible As Boolean = True
        Public Property Text As String = String.Empty
        Public Property ToolTip As String = String.Empty
        Public Property ForeColor As Color = Color.Black
        Public Property BackColor As Color = Color.Transparent
        Public Property BorderColor As Color = Color.Transparent
        Public Property BorderWidth As Integer
        Public Property Font As Font = New Font("Arial", 12)
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property TextStyle As TextStyle
        Public Property DockedToChartArea As String = String.Empty
        Public Property Docking As Docking
        Public Property IsDockedInsideChartArea As Boolean
        Public Property DockingOffset As Integer
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Enabled As Boolean = True
        Public Property IsTextAutoFit As Boolean
        Public Property LegendStyle As LegendStyle
        Public Property Docking As Docking = Docking.Right
        Public Property IsDockedInsideChartArea As Boolean
        Public Property DockedToChartArea As String = String.Empty
        Public Property BackColor As Color = Color.White
        Public Property BorderColor As Color = Color.Transparent
        Public Property BorderWidth As Integer
        Public Property ShadowOffset As Integer
        Public Property ShadowColor As Color = Color.Transparent
        Public Property Font As Font = New Font("Arial", 8)
        Public Property Title As String = String.Empty
        Public Property TitleFont As Font = New Font("Arial", 8)
        Public Property TitleForeColor As Color = Color.Black
        Public Property TitleBackColor As Color = Color.Transparent
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits System.Collections.ObjectModel.Collection(Of DataPoint)

        Public Function AddXY(ByVal xValue As Object, ByVal yValue As Object) As Integer
            Add(New DataPoint With {.XValue = Convert.ToDouble(xValue), .YValues = {Convert.ToDouble(yValue)}})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartArea As String = String.Empty
        Public Property Legend As String = String.Empty
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public ReadOnly Property Points As New DataPointCollection
        Public Property Color As Color = Color.SteelBlue
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle
        Public Property ShadowOffset As Integer
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelBackColor As Color
        Public Property LabelBorderColor As Color
        Public Property LabelForeColor As Color = Color.Black
        Public Property LabelAngle As Integer
        Public Property LabelFormat As String = String.Empty
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public Property Font As Font = New Font("Arial", 8)
        Public Property MarkerColor As Color = Color.SteelBlue
        Public Property MarkerBorderColor As Color
        Public Property MarkerBorderWidth As Integer
        Public Property MarkerSize As Integer = 5
        Public Property MarkerStyle As MarkerStyle
    End Class

    Public Class RectangleAnnotation
        Public Property AnchorX As Double
        Public Property AnchorY As Double
        Public Property Font As Font = New Font("Arial", 8)
        Public Property Text As String = String.Empty
        Public Property BackColor As Color = Color.White
        Public Property ClipToChartArea As String = String.Empty
        Public Property AllowMoving As Boolean
        Public Property AllowAnchorMoving As Boolean
        Public Property AllowSelecting As Boolean
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartNamedElementCollection(Of ChartArea) With {.Owner = Me}
        Public ReadOnly Property Legends As New ChartNamedElementCollection(Of Legend) With {.Owner = Me}
        Public ReadOnly Property Series As New ChartNamedElementCollection(Of Series) With {.Owner = Me}
        Public ReadOnly Property Titles As New ChartNamedElementCollection(Of Title) With {.Owner = Me}
        Public ReadOnly Property Annotations As New System.Collections.ObjectModel.Collection(Of RectangleAnnotation)
        Public Property BorderlineColor As Color = Color.Transparent

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim area As Rectangle = ClientRectangle
            If BorderlineColor.A > 0 Then g.DrawRectangle(New Pen(BorderlineColor), 0, 0, Width - 1, Height - 1)
            area.Inflate(-10, -10)

            For Each t As Title In Titles.Where(Function(x) x.Visible AndAlso x.Text <> String.Empty)
                Dim sz As SizeF = g.MeasureString(t.Text, t.Font)
                Dim r As New RectangleF(area.Left, area.Top, area.Width, sz.Height + 4)
                If t.BackColor.A > 0 Then g.FillRectangle(New SolidBrush(t.BackColor), r)
                If t.BorderWidth > 0 Then g.DrawRectangle(New Pen(t.BorderColor, t.BorderWidth), Rectangle.Round(r))
                g.DrawString(t.Text, t.Font, New SolidBrush(t.ForeColor), r, New StringFormat With {.Alignment = StringAlignment.Center})
                area = Rectangle.FromLTRB(area.Left, CInt(r.Bottom) + 6, area.Right, area.Bottom)
            Next

            For Each lg As Legend In Legends.Where(Function(x) x.Enabled)
                Dim names As String() = Series.Select(Function(s) s.Name).ToArray()
                Dim w As Single = names.Concat({lg.Title}).Max(Function(s) g.MeasureString(s, lg.Font).Width) + 30
                Dim h As Single = (names.Length + 1) * (lg.Font.GetHeight(g) + 4) + 6
                Dim r As New RectangleF(area.Right - w, area.Top, w, h)
                If lg.ShadowOffset > 0 Then g.FillRectangle(New SolidBrush(lg.ShadowColor), RectangleF.FromLTRB(r.Left + lg.ShadowOffset, r.Top + lg.ShadowOffset, r.Right + lg.ShadowOffset, r.Bottom + lg.ShadowOffset))
                g.FillRectangle(New SolidBrush(lg.BackColor), r)
                If lg.BorderWidth > 0 Then g.DrawRectangle(New Pen(lg.BorderColor, lg.BorderWidth), Rectangle.Round(r))
                If lg.TitleBackColor.A > 0 Then g.FillRectangle(New SolidBrush(lg.TitleBackColor), r.Left, r.Top, r.Width, lg.TitleFont.GetHeight(g) + 4)
                g.DrawString(lg.Title, lg.TitleFont, New SolidBrush(lg.TitleForeColor), r.Left + 4, r.Top + 2)
                Dim y As Single = r.Top + lg.TitleFont.GetHeight(g) + 8
                For Each s As Series In Series
                    g.FillRectangle(New SolidBrush(s.Color), r.Left + 4, y + 2, 16, lg.Font.GetHeight(g) - 4)
                    g.DrawString(s.Name, lg.Font, Brushes.Black, r.Left + 24, y)
                    y += lg.Font.GetHeight(g) + 4
                Next
                If Not lg.IsDockedInsideChartArea Then area = Rectangle.FromLTRB(area.Left, area.Top, CInt(r.Left) - 6, area.Bottom)
            Next

            If ChartAreas.Count > 0 Then
                Dim ca As ChartArea = ChartAreas(0)
                If ca.BackColor.A > 0 Then g.FillRectangle(New SolidBrush(ca.BackColor), area)
                If Series.Any(Function(s) s.ChartType = SeriesChartType.Polar OrElse s.ChartType = SeriesChartType.Radar) Then
                    DrawPolar(g, ca, area)
                Else
                    DrawCartesian(g, ca, area)
                End If
            End If

            For Each a As RectangleAnnotation In Annotations
                Dim p As New PointF(CSng(Width * a.AnchorX / 100), CSng(Height * a.AnchorY / 100))
                Dim sz As SizeF = g.MeasureString(a.Text, a.Font)
                g.FillRectangle(New SolidBrush(a.BackColor), p.X, p.Y, sz.Width, sz.Height)
                g.DrawString(a.Text, a.Font, Brushes.Black, p)
            Next
        End Sub

        Private Sub DrawCartesian(ByVal g As Graphics, ByVal ca As ChartArea, ByVal area As Rectangle)
            Dim pts As DataPoint() = Series.SelectMany(Function(s) s.Points).ToArray()
            Dim xMin, xMax, yMin, yMax As Double
            ca.AxisX.Range(pts.Select(Function(p) p.XValue), xMin, xMax)
            ca.AxisY.Range(pts.Select(Function(p) p.YValues(0)), yMin, yMax)
            Dim plot As Rectangle = Rectangle.FromLTRB(area.Left + 70, area.Top + 10, area.Right - 10, area.Bottom - 45)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            Dim px = Function(x As Double) CSng(plot.Left + (x - xMin) / (xMax - xMin) * plot.Width)
            Dim py = Function(y As Double) CSng(plot.Bottom - (y - yMin) / (yMax - yMin) * plot.Height)

            ' grids and labels
            Dim dx As Double = ca.AxisX.Steps(xMin, xMax), dy As Double = ca.AxisY.Steps(yMin, yMax)
            For x As Double = xMin To xMax + dx / 1000 Step dx
                If ca.AxisX.MajorGrid.Enabled Then g.DrawLine(New Pen(ca.AxisX.MajorGrid.LineColor, ca.AxisX.MajorGrid.LineWidth), px(x), plot.Top, px(x), plot.Bottom)
                If ca.AxisX.LabelStyle.Enabled Then g.DrawString(ca.AxisX.Label(x), Font, Brushes.Black, px(x) - 15, plot.Bottom + 3)
            Next
            For y As Double = yMin To yMax + dy / 1000 Step dy
                If ca.AxisY.MajorGrid.Enabled Then g.DrawLine(New Pen(ca.AxisY.MajorGrid.LineColor, ca.AxisY.MajorGrid.LineWidth), plot.Left, py(y), plot.Right, py(y))
                If ca.AxisY.LabelStyle.Enabled Then g.DrawString(ca.AxisY.Label(y), Font, Brushes.Black, area.Left, py(y) - 7)
            Next
            g.DrawLine(New Pen(ca.AxisX.LineColor, ca.AxisX.LineWidth), plot.Left, plot.Bottom, plot.Right, plot.Bottom)
            g.DrawLine(New Pen(ca.AxisY.LineColor, ca.AxisY.LineWidth), plot.Left, plot.Top, plot.Left, plot.Bottom)
            g.DrawString(ca.AxisX.Title, ca.AxisX.TitleFont, New SolidBrush(ca.AxisX.TitleForeColor), New RectangleF(plot.Left, plot.Bottom + 22, plot.Width, 20), New StringFormat With {.Alignment = StringAlignment.Center})
            g.DrawString(ca.AxisY.Title, ca.AxisY.TitleFont, New SolidBrush(ca.AxisY.TitleForeColor), area.Left, area.Top - 8)

            Dim oldClip As Region = g.Clip
            g.SetClip(plot)
            For Each s As Series In Series
                Dim p As PointF() = s.Points.Select(Function(d) New PointF(px(d.XValue), py(d.YValues(0)))).ToArray()
                Select Case s.ChartType
                    Case SeriesChartType.Line, SeriesChartType.FastLine
                        If p.Length > 1 Then g.DrawLines(New Pen(s.Color, s.BorderWidth), p)
                    Case SeriesChartType.Column
                        Dim w As Single = Math.Max(2, plot.Width / Math.Max(1, p.Length) * 0.6F)
                        For Each q As PointF In p
                            g.FillRectangle(New SolidBrush(s.Color), q.X - w / 2, Math.Min(q.Y, plot.Bottom), w, Math.Abs(plot.Bottom - q.Y))
                        Next
                    Case Else
                        DrawMarkers(g, s, p)
                End Select
            Next
            g.Clip = oldClip
        End Sub

        ''' <summary>Value against angle in degrees, clockwise from north.</summary>
        Private Sub DrawPolar(ByVal g As Graphics, ByVal ca As ChartArea, ByVal area As Rectangle)
            Dim rMin, rMax As Double
            ca.AxisY.Range(Series.SelectMany(Function(s) s.Points).Select(Function(p) p.YValues(0)), rMin, rMax)
            Dim radius As Single = Math.Min(area.Width, area.Height) / 2.0F - 30
            If radius < 10 Then Return
            Dim c As New PointF(area.Left + area.Width / 2.0F, area.Top + area.Height / 2.0F)
            Dim at = Function(angle As Double, v As Double) As PointF
                         Dim r As Double = Math.Max(0, (v - rMin) / (rMax - rMin)) * radius
                         Return New PointF(CSng(c.X + r * Math.Sin(angle * Math.PI / 180)), CSng(c.Y - r * Math.Cos(angle * Math.PI / 180)))
                     End Function
            Dim gridPen As New Pen(ca.AxisY.MajorGrid.LineColor, ca.AxisY.MajorGrid.LineWidth)
            For i As Integer = 1 To 5
                Dim r As Single = radius * i / 5
                g.DrawEllipse(gridPen, c.X - r, c.Y - r, 2 * r, 2 * r)
                g.DrawString(ca.AxisY.Label(rMin + (rMax - rMin) * i / 5), Font, Brushes.Black, c.X + 2, c.Y - r)
            Next
            For angle As Integer = 0 To 330 Step 30
                g.DrawLine(gridPen, c, at(angle, rMax))
                Dim q As PointF = at(angle, rMax + (rMax - rMin) * 0.08)
                g.DrawString(angle.ToString, Font, Brushes.Black, q.X - 10, q.Y - 7)
            Next
            g.DrawString(ca.AxisX.Title, ca.AxisX.TitleFont, New SolidBrush(ca.AxisX.TitleForeColor), area.Left, area.Bottom - 20)
            For Each s As Series In Series
                Dim p As PointF() = s.Points.Select(Function(d) at(d.XValue, d.YValues(0))).ToArray()
                If p.Length > 1 Then g.DrawPolygon(New Pen(s.Color, s.BorderWidth), p)
                DrawMarkers(g, s, p)
            Next
        End Sub

        Private Sub DrawMarkers(ByVal g As Graphics, ByVal s As Series, ByVal p As PointF())
            Dim m As Single = s.MarkerSize
            For Each q As PointF In p
                g.FillEllipse(New SolidBrush(s.MarkerColor), q.X - m / 2, q.Y - m / 2, m, m)
                If s.MarkerBorderWidth > 0 Then g.DrawEllipse(New Pen(s.MarkerBorderColor, s.MarkerBorderWidth), q.X - m / 2, q.Y - m / 2, m, m)
            Next
            If s.IsValueShownAsLabel Then
                For i As Integer = 0 To p.Length - 1
                    g.DrawString(s.Points(i).YValues(0).ToString(s.LabelFormat), s.Font, New SolidBrush(s.LabelForeColor), p(i).X + m / 2, p(i).Y - m)
                Next
            End If
        End Sub

    End Class

End Namespace
