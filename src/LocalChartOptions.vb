Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Options of the current chart (ChartOptions(ChartType)) as shown in frmCharts' property grid.
''' The grid edits this copy; frmCharts copies every property back into ChartOptions on OK.
''' </summary>
Public Class LocalChartOptions

    ''' <summary>
    ''' Takes a snapshot of one chart's options when the object is built. Nothing here reads
    ''' ChartOptions again, so a change made to ChartOptions after construction does not reach the
    ''' grid unless a new instance is created. Each property below gets its starting value from one
    ''' assignment in this block. A property left out of the block starts at its type default
    ''' (False, 0, Nothing or Color.Empty).
    ''' </summary>
    Public Sub New()
        ' The With expression is evaluated once, so the value of ChartType at this moment decides
        ' which chart's options fill every property. Changing ChartType afterwards does not
        ' retarget the reads below.
        With ChartOptions(ChartType)
            TitleShow = .bShowTitle
            TitleText = .sTitle
            TitleFont = .cTitleFont
            ' Color.FromArgb with three arguments rebuilds each colour from its red, green and
            ' blue parts with alpha fixed at 255. Every colour held here is therefore opaque and
            ' unnamed. Red (255, 0, 0) arrives as an unnamed colour of equal value. Transparent,
            ' whose parts are alpha 0 with red, green and blue all 255, arrives as opaque white.
            ' The same holds for every colour assignment in this block.
            TitleColor = Color.FromArgb(.cTitleColor.R, .cTitleColor.G, .cTitleColor.B)
            TitleBorderColor = Color.FromArgb(.cTitleBorderColor.R, .cTitleBorderColor.G, .cTitleBorderColor.B)
            TitleBackColor = Color.FromArgb(.cTitleBackColor.R, .cTitleBackColor.G, .cTitleBackColor.B)
            ' ContentAlignment is the System.Drawing enum of nine positions (top, middle and
            ' bottom, each by left, centre and right).
            TitleAlignment = .cTitleAlignment
            TitleDocking = .cTitleDocking
            TitleInsideChartArea = .bTitleInsideChartArea
            ' Integer options such as the docking offset, border and line widths, shadow offsets,
            ' marker sizes and label angles are copied as they are. No range is checked here or on
            ' the properties, so any whole number the grid accepts is what this object holds.
            TitleDockingOffset = .iTitleDockingOffset
            TitleBorderWidth = .iTitleBorderWidth
            TitleTextStyle = .cTitleTextStyle
            LegendShow = .bShowLegend
            LegendTitleText = .sLegendTitle
            LegendTitleForeColor = Color.FromArgb(.cLegendTitleForeColor.R, .cLegendTitleForeColor.G, .cLegendTitleForeColor.B)
            LegendTitleBackColor = Color.FromArgb(.cLegendTitleBackColor.R, .cLegendTitleBackColor.G, .cLegendTitleBackColor.B)
            LegendTitleFont = .cLegendTitleFont
            LegendStyle = .cLegendStyle
            LegendDocking = .cLegendDocking
            LegendInsideChartArea = .bLegendInsideChartArea
            LegendBorderColor = Color.FromArgb(.cLegendBorderColor.R, .cLegendBorderColor.G, .cLegendBorderColor.B)
            LegendBackColor = Color.FromArgb(.cLegendBackColor.R, .cLegendBackColor.G, .cLegendBackColor.B)
            LegendBorderWidth = .iLegendBorderWidth
            LegendShadowOffset = .iLegendShadowOffset
            LegendShadowColor = Color.FromArgb(.cLegendShadowColor.R, .cLegendShadowColor.G, .cLegendShadowColor.B)
            LegendFont = .cLegendFont
            ' The three axis groups read from .XAxis, .YAxis and .Y2Axis in the same order and
            ' shape: title, Scale (minimum, maximum, interval), line, margin flag, minor and major
            ' grid, minor and major tick marks, and labels.
            XAxisTitleText = .XAxis.sTitle
            XAxisTitleColor = Color.FromArgb(.XAxis.TitleForeColor.R, .XAxis.TitleForeColor.G, .XAxis.TitleForeColor.B)
            ' XAxisMinimum and XAxisMaximum are Single, which holds about seven significant
            ' digits. A value such as 123456.789 can only be held as 123456.8, and that rounded
            ' value is what the grid shows and edits. XAxisInterval is Double and keeps full
            ' precision.
            XAxisMinimum = .XAxis.Scale.rMin
            XAxisMaximum = .XAxis.Scale.rMax
            XAxisInterval = .XAxis.Scale.dInterval
            XAxisTitleFont = .XAxis.TitleFont
            XAxisLineColor = Color.FromArgb(.XAxis.LineColor.R, .XAxis.LineColor.G, .XAxis.LineColor.B)
            XAxisLineWidth = .XAxis.iLineWidth
            XAxisIsMarginVisible = .XAxis.bIsMarginVisible
            XAxisIsLogarithmic = .XAxis.bIsLogarithmic
            ' MinorGrid and MajorGrid each carry their own enabled flag, interval, line width,
            ' dash style and colour, taken as five separate rows. Each grid therefore changes
            ' without touching the other or Scale.dInterval.
            XAxisMinorGridEnabled = .XAxis.MinorGrid.bEnabled
            XAxisMinorGridInterval = .XAxis.MinorGrid.rInterval
            XAxisMinorGridLineWidth = .XAxis.MinorGrid.iLineWidth
            XAxisMinorGridLineDashStyle = .XAxis.MinorGrid.LineDashStyle
            XAxisMinorGridLineColor = Color.FromArgb(.XAxis.MinorGrid.LineColor.R, .XAxis.MinorGrid.LineColor.G, .XAxis.MinorGrid.LineColor.B)
            XAxisMajorGridEnabled = .XAxis.MajorGrid.bEnabled
            XAxisMajorGridInterval = .XAxis.MajorGrid.rInterval
            XAxisMajorGridLineWidth = .XAxis.MajorGrid.iLineWidth
            XAxisMajorGridLineDashStyle = .XAxis.MajorGrid.LineDashStyle
            XAxisMajorGridLineColor = Color.FromArgb(.XAxis.MajorGrid.LineColor.R, .XAxis.MajorGrid.LineColor.G, .XAxis.MajorGrid.LineColor.B)
            ' Tick marks get only an enabled flag and an interval here. Their line width, style
            ' and colour have no rows in this class.
            XAxisMinorTickMarkEnabled = .XAxis.MinorTickMark.bEnabled
            XAxisMinorTickMarkInterval = .XAxis.MinorTickMark.rInterval
            XAxisMajorTickMarkEnabled = .XAxis.MajorTickMark.bEnabled
            XAxisMajorTickMarkInterval = .XAxis.MajorTickMark.rInterval
            ' IntervalOffset and the logarithmic flag are copied for the X axis only. The Y and Y2
            ' groups have no such properties, so those settings for the Y axes never appear in the
            ' grid.
            XAxisIntervalOffset = .XAxis.IntervalOffset
            XAxisLabelsEnabled = .XAxis.bEnableLabels
            XAxisLabelsFormat = .XAxis.sLabelsFormat
            YAxisTitleText = .YAxis.sTitle
            YAxisTitleColor = Color.FromArgb(.YAxis.TitleForeColor.R, .YAxis.TitleForeColor.G, .YAxis.TitleForeColor.B)
            YAxisMinimum = .YAxis.Scale.rMin
            YAxisMaximum = .YAxis.Scale.rMax
            YAxisInterval = .YAxis.Scale.dInterval
            YAxisTitleFont = .YAxis.TitleFont
            YAxisLineColor = Color.FromArgb(.YAxis.LineColor.R, .YAxis.LineColor.G, .YAxis.LineColor.B)
            YAxisLineWidth = .YAxis.iLineWidth
            YAxisIsMarginVisible = .YAxis.bIsMarginVisible
            YAxisMinorGridEnabled = .YAxis.MinorGrid.bEnabled
            YAxisMinorGridInterval = .YAxis.MinorGrid.rInterval
            YAxisMinorGridLineWidth = .YAxis.MinorGrid.iLineWidth
            YAxisMinorGridLineDashStyle = .YAxis.MinorGrid.LineDashStyle
            YAxisMinorGridLineColor = Color.FromArgb(.YAxis.MinorGrid.LineColor.R, .YAxis.MinorGrid.LineColor.G, .YAxis.MinorGrid.LineColor.B)
            YAxisMajorGridEnabled = .YAxis.MajorGrid.bEnabled
            YAxisMajorGridInterval = .YAxis.MajorGrid.rInterval
            YAxisMajorGridLineWidth = .YAxis.MajorGrid.iLineWidth
            YAxisMajorGridLineDashStyle = .YAxis.MajorGrid.LineDashStyle
            YAxisMajorGridLineColor = Color.FromArgb(.YAxis.MajorGrid.LineColor.R, .YAxis.MajorGrid.LineColor.G, .YAxis.MajorGrid.LineColor.B)
            YAxisMinorTickMarkEnabled = .YAxis.MinorTickMark.bEnabled
            YAxisMinorTickMarkInterval = .YAxis.MinorTickMark.rInterval
            YAxisMajorTickMarkEnabled = .YAxis.MajorTickMark.bEnabled
            YAxisMajorTickMarkInterval = .YAxis.MajorTickMark.rInterval
            YAxisLabelsEnabled = .YAxis.bEnableLabels
            YAxisLabelsFormat = .YAxis.sLabelsFormat
            Y2AxisTitleText = .Y2Axis.sTitle
            Y2AxisTitleColor = Color.FromArgb(.Y2Axis.TitleForeColor.R, .Y2Axis.TitleForeColor.G, .Y2Axis.TitleForeColor.B)
            Y2AxisMinimum = .Y2Axis.Scale.rMin
            Y2AxisMaximum = .Y2Axis.Scale.rMax
            Y2AxisInterval = .Y2Axis.Scale.dInterval
            Y2AxisTitleFont = .Y2Axis.TitleFont
            Y2AxisLineColor = Color.FromArgb(.Y2Axis.LineColor.R, .Y2Axis.LineColor.G, .Y2Axis.LineColor.B)
            Y2AxisLineWidth = .Y2Axis.iLineWidth
            Y2AxisIsMarginVisible = .Y2Axis.bIsMarginVisible
            Y2AxisMinorGridEnabled = .Y2Axis.MinorGrid.bEnabled
            Y2AxisMinorGridInterval = .Y2Axis.MinorGrid.rInterval
            Y2AxisMinorGridLineWidth = .Y2Axis.MinorGrid.iLineWidth
            Y2AxisMinorGridLineDashStyle = .Y2Axis.MinorGrid.LineDashStyle
            Y2AxisMinorGridLineColor = Color.FromArgb(.Y2Axis.MinorGrid.LineColor.R, .Y2Axis.MinorGrid.LineColor.G, .Y2Axis.MinorGrid.LineColor.B)
            Y2AxisMajorGridEnabled = .Y2Axis.MajorGrid.bEnabled
            Y2AxisMajorGridInterval = .Y2Axis.MajorGrid.rInterval
            Y2AxisMajorGridLineWidth = .Y2Axis.MajorGrid.iLineWidth
            Y2AxisMajorGridLineDashStyle = .Y2Axis.MajorGrid.LineDashStyle
            Y2AxisMajorGridLineColor = Color.FromArgb(.Y2Axis.MajorGrid.LineColor.R, .Y2Axis.MajorGrid.LineColor.G, .Y2Axis.MajorGrid.LineColor.B)
            Y2AxisMinorTickMarkEnabled = .Y2Axis.MinorTickMark.bEnabled
            Y2AxisMinorTickMarkInterval = .Y2Axis.MinorTickMark.rInterval
            Y2AxisMajorTickMarkEnabled = .Y2Axis.MajorTickMark.bEnabled
            Y2AxisMajorTickMarkInterval = .Y2Axis.MajorTickMark.rInterval
            Y2AxisLabelsEnabled = .Y2Axis.bEnableLabels
            Y2AxisLabelsFormat = .Y2Axis.sLabelsFormat
            ' The Y and Y2 series groups read from .YSeries and .Y2Series in the same order:
            ' series line, then labels, then markers. The marker fill colour is read from
            ' Markers.Color and held as the ...MarkerForeColor property.
            YSeriesName = .YSeries.sName
            YSeriesBorderWidth = .YSeries.iBorderWidth
            YSeriesShadowOffset = .YSeries.iShadowOffset
            YSeriesLineColor = Color.FromArgb(.YSeries.LineColor.R, .YSeries.LineColor.G, .YSeries.LineColor.B)
            ' Style is a ChartDashStyle, the dash pattern of the series line, and Type is a
            ' SeriesChartType. Both are enums, so the grid offers every value the Charting enums
            ' define. Nothing here limits which one can be picked.
            YSeriesStyle = .YSeries.Style
            YSeriesType = .YSeries.Type
            YSeriesLabelShow = .YSeries.Labels.bShow
            YSeriesLabelBackColor = Color.FromArgb(.YSeries.Labels.BackColor.R, .YSeries.Labels.BackColor.G, .YSeries.Labels.BackColor.B)
            YSeriesLabelBorderColor = Color.FromArgb(.YSeries.Labels.BorderColor.R, .YSeries.Labels.BorderColor.G, .YSeries.Labels.BorderColor.B)
            YSeriesLabelForeColor = Color.FromArgb(.YSeries.Labels.ForeColor.R, .YSeries.Labels.ForeColor.G, .YSeries.Labels.ForeColor.B)
            YSeriesLabelSmartStyle = .YSeries.Labels.bSmartStyle
            YSeriesLabelFont = .YSeries.Labels.Font
            YSeriesLabelAngle = .YSeries.Labels.iAngle
            YSeriesLabelFormat = .YSeries.Labels.sFormat
            YSeriesMarkerForeColor = Color.FromArgb(.YSeries.Markers.Color.R, .YSeries.Markers.Color.G, .YSeries.Markers.Color.B)
            YSeriesMarkerBorderColor = Color.FromArgb(.YSeries.Markers.BorderColor.R, .YSeries.Markers.BorderColor.G, .YSeries.Markers.BorderColor.B)
            YSeriesMarkerBorderWidth = .YSeries.Markers.iBorderWidth
            YSeriesMarkerSize = .YSeries.Markers.iSize
            YSeriesMarkerStyle = .YSeries.Markers.Style
            ' The Y2 series copies the same fields as the Y series, one for one. The two series
            ' can thus be given different types, colours, labels and markers.
            Y2SeriesName = .Y2Series.sName
            Y2SeriesBorderWidth = .Y2Series.iBorderWidth
            Y2SeriesShadowOffset = .Y2Series.iShadowOffset
            Y2SeriesLineColor = Color.FromArgb(.Y2Series.LineColor.R, .Y2Series.LineColor.G, .Y2Series.LineColor.B)
            Y2SeriesStyle = .Y2Series.Style
            Y2SeriesType = .Y2Series.Type
            Y2SeriesLabelShow = .Y2Series.Labels.bShow
            Y2SeriesLabelBackColor = Color.FromArgb(.Y2Series.Labels.BackColor.R, .Y2Series.Labels.BackColor.G, .Y2Series.Labels.BackColor.B)
            Y2SeriesLabelBorderColor = Color.FromArgb(.Y2Series.Labels.BorderColor.R, .Y2Series.Labels.BorderColor.G, .Y2Series.Labels.BorderColor.B)
            Y2SeriesLabelForeColor = Color.FromArgb(.Y2Series.Labels.ForeColor.R, .Y2Series.Labels.ForeColor.G, .Y2Series.Labels.ForeColor.B)
            Y2SeriesLabelSmartStyle = .Y2Series.Labels.bSmartStyle
            Y2SeriesLabelFont = .Y2Series.Labels.Font
            Y2SeriesLabelAngle = .Y2Series.Labels.iAngle
            Y2SeriesLabelFormat = .Y2Series.Labels.sFormat
            Y2SeriesMarkerForeColor = Color.FromArgb(.Y2Series.Markers.Color.R, .Y2Series.Markers.Color.G, .Y2Series.Markers.Color.B)
            Y2SeriesMarkerBorderColor = Color.FromArgb(.Y2Series.Markers.BorderColor.R, .Y2Series.Markers.BorderColor.G, .Y2Series.Markers.BorderColor.B)
            Y2SeriesMarkerBorderWidth = .Y2Series.Markers.iBorderWidth
            Y2SeriesMarkerSize = .Y2Series.Markers.iSize
            Y2SeriesMarkerStyle = .Y2Series.Markers.Style
        End With
    End Sub

    ''' <summary>
    ''' The Category attribute puts each property under that heading in the PropertyGrid. Under the
    ''' grid's default sort, categories and the rows within each are ordered alphabetically, not in
    ''' the order declared here. Each row is labelled with the property name itself, because no
    ''' DisplayName is given.
    ''' </summary>
    <Category("Title")> Public Property TitleShow As Boolean
    <Category("Title")> Public Property TitleText As String
    ''' <summary>
    ''' Font's own properties are read-only. A font chosen or altered in the grid therefore arrives
    ''' as a new Font object assigned to this property, not as a change to the object read in the
    ''' constructor.
    ''' </summary>
    <Category("Title")> Public Property TitleFont As Font
    ''' <summary>
    ''' Colour rows open the grid's colour picker. The constructor makes every colour unnamed, so a
    ''' colour is shown as its red, green and blue values rather than a name until the user picks a
    ''' named one from the picker's lists.
    ''' </summary>
    <Category("Title")> Public Property TitleColor As Color
    <Category("Title")> Public Property TitleBorderColor As Color
    <Category("Title")> Public Property TitleBackColor As Color
    <Category("Title")> Public Property TitleAlignment As ContentAlignment
    ''' <summary>
    ''' Docking is the Charting enum of Top, Right, Bottom and Left. The title and the legend use it
    ''' for their positions.
    ''' </summary>
    <Category("Title")> Public Property TitleDocking As Docking
    <Category("Title")> Public Property TitleInsideChartArea As Boolean
    ''' <summary>
    ''' An Integer row accepts any whole number the grid's converter can parse, negatives included.
    ''' Text that is not a whole number is refused by the grid, and the previous value stays.
    ''' </summary>
    <Category("Title")> Public Property TitleDockingOffset As Integer
    <Category("Title")> Public Property TitleBorderWidth As Integer
    <Category("Title")> Public Property TitleTextStyle As TextStyle

    <Category("Legend")> Public Property LegendShow As Boolean
    <Category("Legend")> Public Property LegendTitleText As String
    <Category("Legend")> Public Property LegendTitleForeColor As Color
    <Category("Legend")> Public Property LegendTitleBackColor As Color
    <Category("Legend")> Public Property LegendTitleFont As Font
    ''' <summary>
    ''' LegendStyle lays the legend items out as a Column, a Row or a Table.
    ''' </summary>
    <Category("Legend")> Public Property LegendStyle As LegendStyle
    <Category("Legend")> Public Property LegendDocking As Docking
    <Category("Legend")> Public Property LegendInsideChartArea As Boolean
    <Category("Legend")> Public Property LegendBorderColor As Color
    <Category("Legend")> Public Property LegendBackColor As Color
    <Category("Legend")> Public Property LegendBorderWidth As Integer
    <Category("Legend")> Public Property LegendShadowOffset As Integer
    <Category("Legend")> Public Property LegendShadowColor As Color
    <Category("Legend")> Public Property LegendFont As Font

    <Category("X axis")> Public Property XAxisTitleText As String
    <Category("X axis")> Public Property XAxisTitleColor As Color
    <Category("X axis")> Public Property XAxisMinimum As Single
    <Category("X axis")> Public Property XAxisMaximum As Single
    <Category("X axis")> Public Property XAxisInterval As Double
    <Category("X axis")> Public Property XAxisTitleFont As Font
    <Category("X axis")> Public Property XAxisLineColor As Color
    <Category("X axis")> Public Property XAxisLineWidth As Integer
    <Category("X axis")> Public Property XAxisIsMarginVisible As Boolean
    <Category("X axis")> Public Property XAxisIsLogarithmic As Boolean
    <Category("X axis")> Public Property XAxisMinorGridEnabled As Boolean
    <Category("X axis")> Public Property XAxisMinorGridInterval As Single
    <Category("X axis")> Public Property XAxisMinorGridLineWidth As Integer
    ''' <summary>
    ''' ChartDashStyle includes NotSet alongside Dash, DashDot, DashDotDot, Dot and Solid. NotSet
    ''' can be picked here like any other value.
    ''' </summary>
    <Category("X axis")> Public Property XAxisMinorGridLineDashStyle As ChartDashStyle
    <Category("X axis")> Public Property XAxisMinorGridLineColor As Color
    <Category("X axis")> Public Property XAxisMajorGridEnabled As Boolean
    <Category("X axis")> Public Property XAxisMajorGridInterval As Single
    <Category("X axis")> Public Property XAxisMajorGridLineWidth As Integer
    <Category("X axis")> Public Property XAxisMajorGridLineDashStyle As ChartDashStyle
    <Category("X axis")> Public Property XAxisMajorGridLineColor As Color
    <Category("X axis")> Public Property XAxisMinorTickMarkEnabled As Boolean
    <Category("X axis")> Public Property XAxisMinorTickMarkInterval As Single
    <Category("X axis")> Public Property XAxisMajorTickMarkEnabled As Boolean
    <Category("X axis")> Public Property XAxisMajorTickMarkInterval As Single
    <Category("X axis")> Public Property XAxisIntervalOffset As Double
    <Category("X axis")> Public Property XAxisLabelsEnabled As Boolean
    <Category("X axis")> Public Property XAxisLabelsFormat As String

    <Category("Y axis")> Public Property YAxisTitleText As String
    <Category("Y axis")> Public Property YAxisTitleColor As Color
    <Category("Y axis")> Public Property YAxisMinimum As Single
    <Category("Y axis")> Public Property YAxisMaximum As Single
    <Category("Y axis")> Public Property YAxisInterval As Double
    <Category("Y axis")> Public Property YAxisTitleFont As Font
    <Category("Y axis")> Public Property YAxisLineColor As Color
    <Category("Y axis")> Public Property YAxisLineWidth As Integer
    <Category("Y axis")> Public Property YAxisIsMarginVisible As Boolean
    <Category("Y axis")> Public Property YAxisMinorGridEnabled As Boolean
    <Category("Y axis")> Public Property YAxisMinorGridInterval As Single
    <Category("Y axis")> Public Property YAxisMinorGridLineWidth As Integer
    <Category("Y axis")> Public Property YAxisMinorGridLineDashStyle As ChartDashStyle
    <Category("Y axis")> Public Property YAxisMinorGridLineColor As Color
    <Category("Y axis")> Public Property YAxisMajorGridEnabled As Boolean
    <Category("Y axis")> Public Property YAxisMajorGridInterval As Single
    <Category("Y axis")> Public Property YAxisMajorGridLineWidth As Integer
    <Category("Y axis")> Public Property YAxisMajorGridLineDashStyle As ChartDashStyle
    <Category("Y axis")> Public Property YAxisMajorGridLineColor As Color
    <Category("Y axis")> Public Property YAxisMinorTickMarkEnabled As Boolean
    <Category("Y axis")> Public Property YAxisMinorTickMarkInterval As Single
    <Category("Y axis")> Public Property YAxisMajorTickMarkEnabled As Boolean
    <Category("Y axis")> Public Property YAxisMajorTickMarkInterval As Single
    <Category("Y axis")> Public Property YAxisLabelsEnabled As Boolean
    <Category("Y axis")> Public Property YAxisLabelsFormat As String

    <Category("Y2 axis")> Public Property Y2AxisTitleText As String
    <Category("Y2 axis")> Public Property Y2AxisTitleColor As Color
    <Category("Y2 axis")> Public Property Y2AxisMinimum As Single
    <Category("Y2 axis")> Public Property Y2AxisMaximum As Single
    <Category("Y2 axis")> Public Property Y2AxisInterval As Double
    <Category("Y2 axis")> Public Property Y2AxisTitleFont As Font
    <Category("Y2 axis")> Public Property Y2AxisLineColor As Color
    <Category("Y2 axis")> Public Property Y2AxisLineWidth As Integer
    <Category("Y2 axis")> Public Property Y2AxisIsMarginVisible As Boolean
    <Category("Y2 axis")> Public Property Y2AxisMinorGridEnabled As Boolean
    <Category("Y2 axis")> Public Property Y2AxisMinorGridInterval As Single
    <Category("Y2 axis")> Public Property Y2AxisMinorGridLineWidth As Integer
    <Category("Y2 axis")> Public Property Y2AxisMinorGridLineDashStyle As ChartDashStyle
    <Category("Y2 axis")> Public Property Y2AxisMinorGridLineColor As Color
    <Category("Y2 axis")> Public Property Y2AxisMajorGridEnabled As Boolean
    <Category("Y2 axis")> Public Property Y2AxisMajorGridInterval As Single
    <Category("Y2 axis")> Public Property Y2AxisMajorGridLineWidth As Integer
    <Category("Y2 axis")> Public Property Y2AxisMajorGridLineDashStyle As ChartDashStyle
    <Category("Y2 axis")> Public Property Y2AxisMajorGridLineColor As Color
    <Category("Y2 axis")> Public Property Y2AxisMinorTickMarkEnabled As Boolean
    <Category("Y2 axis")> Public Property Y2AxisMinorTickMarkInterval As Single
    <Category("Y2 axis")> Public Property Y2AxisMajorTickMarkEnabled As Boolean
    <Category("Y2 axis")> Public Property Y2AxisMajorTickMarkInterval As Single
    <Category("Y2 axis")> Public Property Y2AxisLabelsEnabled As Boolean
    <Category("Y2 axis")> Public Property Y2AxisLabelsFormat As String

    <Category("Y series")> Public Property YSeriesName As String
    <Category("Y series")> Public Property YSeriesBorderWidth As Integer
    <Category("Y series")> Public Property YSeriesShadowOffset As Integer
    <Category("Y series")> Public Property YSeriesLineColor As Color
    <Category("Y series")> Public Property YSeriesStyle As ChartDashStyle
    <Category("Y series")> Public Property YSeriesType As SeriesChartType
    <Category("Y series")> Public Property YSeriesLabelShow As Boolean
    <Category("Y series")> Public Property YSeriesLabelBackColor As Color
    <Category("Y series")> Public Property YSeriesLabelBorderColor As Color
    <Category("Y series")> Public Property YSeriesLabelForeColor As Color
    <Category("Y series")> Public Property YSeriesLabelSmartStyle As Boolean
    <Category("Y series")> Public Property YSeriesLabelFont As Font
    <Category("Y series")> Public Property YSeriesLabelAngle As Integer
    <Category("Y series")> Public Property YSeriesLabelFormat As String
    <Category("Y series")> Public Property YSeriesMarkerForeColor As Color
    <Category("Y series")> Public Property YSeriesMarkerBorderColor As Color
    <Category("Y series")> Public Property YSeriesMarkerBorderWidth As Integer
    <Category("Y series")> Public Property YSeriesMarkerSize As Integer
    ''' <summary>
    ''' MarkerStyle includes None, so markers are switched off from this row. No separate
    ''' marker-enabled property exists in the series groups.
    ''' </summary>
    <Category("Y series")> Public Property YSeriesMarkerStyle As MarkerStyle

    <Category("Y2 series")> Public Property Y2SeriesName As String
    <Category("Y2 series")> Public Property Y2SeriesBorderWidth As Integer
    <Category("Y2 series")> Public Property Y2SeriesShadowOffset As Integer
    <Category("Y2 series")> Public Property Y2SeriesLineColor As Color
    <Category("Y2 series")> Public Property Y2SeriesStyle As ChartDashStyle
    <Category("Y2 series")> Public Property Y2SeriesType As SeriesChartType
    <Category("Y2 series")> Public Property Y2SeriesLabelShow As Boolean
    <Category("Y2 series")> Public Property Y2SeriesLabelBackColor As Color
    <Category("Y2 series")> Public Property Y2SeriesLabelBorderColor As Color
    <Category("Y2 series")> Public Property Y2SeriesLabelForeColor As Color
    <Category("Y2 series")> Public Property Y2SeriesLabelSmartStyle As Boolean
    <Category("Y2 series")> Public Property Y2SeriesLabelFont As Font
    <Category("Y2 series")> Public Property Y2SeriesLabelAngle As Integer
    <Category("Y2 series")> Public Property Y2SeriesLabelFormat As String
    <Category("Y2 series")> Public Property Y2SeriesMarkerForeColor As Color
    <Category("Y2 series")> Public Property Y2SeriesMarkerBorderColor As Color
    <Category("Y2 series")> Public Property Y2SeriesMarkerBorderWidth As Integer
    <Category("Y2 series")> Public Property Y2SeriesMarkerSize As Integer
    <Category("Y2 series")> Public Property Y2SeriesMarkerStyle As MarkerStyle

End Class
