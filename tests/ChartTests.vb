Imports System.Windows.Forms.DataVisualization.Charting

Public Class ChartTests

    ''' <summary>
    ''' Each row names a chart type, the output file the chart is drawn from, and the zero-based
    ''' columns that hold X and Y once a line of that file is split on whitespace.
    ''' </summary>
    <Theory>
    <InlineData(CHtype.PlotFile, "aerscreen.plt", 0, 2)>
    <InlineData(CHtype.MaxFile, "ae_ez_max_conc_distance.txt", 1, 0)>
    <InlineData(CHtype.FlowSectorsConcentrations, "ae_ez.out", 0, 5)>
    <InlineData(CHtype.FlowSectorsDistances, "ae_ez.out", 0, 6)>
    Public Sub EachChartShowsThePointsOfItsFile(ByVal iType As Integer, ByVal sFile As String, ByVal iX As Integer, ByVal iY As Integer)
        RunWithDownwash()
        Dim type = CType(iType, CHtype)
        ChartType = type
        ' Drops the header line. For the plot file, lines starting with an asterisk are dropped
        ' too, so only data rows are counted against the series.
        Dim rows = File.ReadAllLines(Options.sOutputDirectory & sFile).Skip(1).Where(Function(l) type <> CHtype.PlotFile OrElse Not l.StartsWith("*")).ToList()
        ' In ae_ez.out the data sit after the first dashed rule, and the 36 lines that follow it
        ' are the rows the flow-sector charts are compared with.
        If sFile = "ae_ez.out" Then rows = rows.SkipWhile(Function(l) Not l.Contains("-----")).Skip(1).Take(36).ToList()
        ' Asterisks become spaces before the split, so a flagged value still counts as a column of
        ' its own.
        Dim first = Text.RegularExpressions.Regex.Split(rows.First().Replace("*", " ").Trim(), "\s+")
        Dim last = Text.RegularExpressions.Regex.Split(rows.Last().Replace("*", " ").Trim(), "\s+")
        Using f As New frmCharts
            Assert.Empty(CloseDialogs(Sub() f.Show()))
            Dim s As Series = f.Chart1.Series(ChartOptions(type).YSeries.sName)
            Assert.Equal(rows.Count, s.Points.Count)
            Assert.Equal(CDbl(first(iX)), s.Points.First().XValue)
            Assert.Equal(CDbl(last(iX)), s.Points.Last().XValue)
            ' X values must match exactly, while the last Y value is compared to three decimal
            ' places.
            Assert.Equal(CDbl(last(iY)), s.Points.Last().YValues(0), 3)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreRefusedWhenTheAxisRangeIsEmptyAndAppliedOtherwise()
        RunWithDownwash()
        ChartType = CHtype.MaxFile
        Using f As New frmCharts
            CloseDialogs(Sub() f.Show())
            Dim opts = CType(f.prgOptions.SelectedObject, LocalChartOptions)
            Dim rMax = ChartOptions(ChartType).XAxis.Scale.rMax
            ' Setting the minimum equal to the maximum leaves an empty range. OK must then show
            ' exactly one warning and leave the stored scale maximum untouched.
            opts.XAxisMinimum = opts.XAxisMaximum
            Assert.StartsWith("Warning: X Axis: Maximum value must be greater", Assert.Single(CloseDialogs(Sub() f.btnOk.PerformClick())))
            Assert.Equal(rMax, ChartOptions(ChartType).XAxis.Scale.rMax)

            ' A valid range together with a new title is accepted without any message box, and the
            ' title reaches both the chart and the stored options.
            opts.XAxisMinimum = 100
            opts.XAxisMaximum = 2000
            opts.TitleText = "New title"
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
            Assert.Equal("New title", f.Chart1.Titles(0).Text)
            Assert.Equal("New title", ChartOptions(ChartType).sTitle)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub PlotFileChartKeepsTheAxisRangeThatTheUserSets()
        RunWithDownwash()
        ChartType = CHtype.PlotFile
        Using f As New frmCharts
            CloseDialogs(Sub() f.Show())
            Dim opts = CType(f.prgOptions.SelectedObject, LocalChartOptions)
            ' On the plot-file chart, the user's Y range of 0 to 1000 must be the one the chart
            ' area's Y axis ends up with after OK.
            opts.YAxisMinimum = 0
            opts.YAxisMaximum = 1000
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
            Assert.Equal((0.0, 1000.0), (f.Chart1.ChartAreas("ChartArea1").AxisY.Minimum, f.Chart1.ChartAreas("ChartArea1").AxisY.Maximum))
            f.Close()
        End Using
    End Sub

End Class
