''' <summary>
''' Draws one chart of model results, chosen by the shared ChartType, and lets the user restyle it
''' through a property grid. Load and the OK button both dispatch to one of three chart routines.
''' Each routine calls a reader that fills the form-level dX/dY/dC arrays from an output file, adds
''' the points as a single series, and seeds any undefined axis range from the data. It then applies
''' the stored ChartOptions(ChartType) settings through the Set* routines. The OK button validates
''' the edited LocalChartOptions, copies it into ChartOptions(ChartType) and redraws, so the Set*
''' routines always read the stored options rather than the grid object.
''' </summary>
Public Class frmCharts

    ''' <summary>
    ''' Grid-editable copy of the settings shown in prgOptions. It is created anew on each Load and
    ''' seeded with data ranges by the chart routines when the stored range is undefined.
    ''' bCheckInput validates it and btnOk_Click copies it into ChartOptions(ChartType).
    ''' </summary>
    Private m_Options As LocalChartOptions

    'plot variables
    Dim dX() As Double
    ''' <summary>
    ''' dX, dY and dC hold the parsed data of the most recent read. Each reader restarts its index
    ''' at -1 and resizes with ReDim Preserve per row, so the first row shrinks the arrays to one
    ''' element and older data is dropped. If a file yields no rows, the arrays keep what they held
    ''' before. The chart routines plot dX against dC.
    ''' </summary>
    Dim dY() As Double
    Dim dC() As Double

    ''' <summary>
    ''' Runs when the form opens: sets button tooltips, makes the chart area transparent, binds a
    ''' fresh LocalChartOptions to the grid, then draws the chart for the current ChartType.
    ''' </summary>
    Private Sub frmCharts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim DefaultTips = New ToolTip()
            DefaultTips.SetToolTip(btnExit, "Exit")
            DefaultTips.SetToolTip(btnOk, "Apply options")
            DefaultTips.SetToolTip(btnPrint, "Print chart")
            DefaultTips.SetToolTip(btnSave, "Save chart as image")
            DefaultTips.SetToolTip(btnCopy, "Copy chart")
            DefaultTips.Active = True

            ' The chart area must be named ChartArea1 in Chart1; the routines below look it up by
            ' the same name, and a missing name throws here.
            Chart1.ChartAreas("ChartArea1").BackColor = Color.Transparent
            Chart1.ChartAreas("ChartArea1").BorderColor = Color.Transparent

            ' The grid object must exist before any chart routine runs, because those routines
            ' write suggested axis ranges into m_Options.
            m_Options = New LocalChartOptions
            prgOptions.SelectedObject = m_Options

            ' Both flow-sector chart types share FlowSectorsChart, whose reader picks the data
            ' column from ChartType. A ChartType outside the four cases leaves the chart undrawn.
            Select Case ChartType

                Case CHtype.PlotFile
                    PlotFileChart()

                Case CHtype.MaxFile
                    MaxFileChart()

                Case CHtype.FlowSectorsConcentrations

                    FlowSectorsChart()

                Case CHtype.FlowSectorsDistances

                    FlowSectorsChart()

            End Select

        Catch ex As Exception
            ' Errors that escape the chart routines are shown through IssueErrorMessage and the
            ' form stays open with whatever was drawn so far.
            IssueErrorMessage(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' If the chart holds exactly two series, the second one is removed before the options object
    ''' is released; with one series or none, only m_Options is cleared.
    ''' </summary>
    Private Sub frmCharts_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If (Chart1.Series.Count = 2) Then Chart1.Series.RemoveAt(1)
        m_Options = Nothing

    End Sub

    'Plots
    Private Sub GetPlotFileValues(ByVal sFile As String, ByRef bErr As Boolean)
        ' read the values from the aerscreen.plt file

        Try
            ' Reads the whole file at once. A missing or locked file throws; the Catch then sets
            ' bErr True, which makes PlotFileChart stop before touching the chart.
            Dim readText() As String = System.IO.File.ReadAllLines(sFile)
            Dim indx As Integer = -1

            ' Index 0 is never examined, so the first line of the file is always skipped. The
            ' counter is Int16, so CShort throws an OverflowException for a file of more than
            ' 32768 lines, and that is reported like any other read error.
            For i As Int16 = 1 To CShort(readText.GetUpperBound(0))
                ' s is declared Object, so Substring and Trim are late-bound. An empty line makes
                ' Substring(0, 1) throw, which ends the whole read with bErr True.
                Dim s As Object = readText(i)
                ' Lines starting with an asterisk are skipped; every other line must hold at least
                ' three whitespace-separated numbers.
                If Not (s.substring(0, 1) = "*") Then
                    ' Trimming first keeps the split from producing an empty leading field; for
                    ' example "  100.0   0.0  2.5" gives the fields 100.0, 0.0 and 2.5.
                    Dim sl() As String = System.Text.RegularExpressions.Regex.Split(s.trim(), "\s+")
                    indx = indx + 1
                    ' All three arrays grow together so they keep the same length, one element per
                    ' accepted line.
                    ReDim Preserve dX(indx), dY(indx), dC(indx)
                    ' The string fields are converted to Double implicitly, using the current
                    ' culture's number format; a field that does not parse throws and sets bErr.
                    dX(indx) = sl(0)
                    dY(indx) = sl(1)
                    dC(indx) = sl(2)
                End If
            Next i

            ' Reached only when every data line parsed; callers use bErr to decide whether to
            ' draw.
            bErr = False

        Catch ex As Exception
            ' bErr True tells PlotFileChart to return before clearing the chart; elements already
            ' read stay in the arrays.
            bErr = True
            IssueErrorMessage("Error reading plotfile values." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Plots the plot-file data. It reads the file with GetPlotFileValues, replaces all series with
    ''' one named by YSeries.sName, tracks the data range and seeds undefined axis ranges. It then
    ''' applies axis, series, title and legend settings and adds the annotation. It is called from
    ''' Load, and from btnOk_Click after the options are stored.
    ''' </summary>
    Friend Sub PlotFileChart()

        Try
            ' Starting values of 1E30 and -1E30 make the first point set both minimum and maximum;
            ' for x values 100, 250 and 5000 the range becomes 100 to 5000.
            Dim MinX As Single = 10 ^ 30
            Dim MaxX As Single = -MinX
            Dim MinY As Single = MinX
            Dim MaxY As Single = -MinY
            Dim bErr As Boolean = False

            ' The directory is joined by plain concatenation, so sOutputDirectory must already end
            ' with a path separator.
            Dim sFile As String = Options.sOutputDirectory & "aerscreen.plt"

            Call GetPlotFileValues(sFile, bErr)
            ' On a read error the previous chart stays on screen untouched; the error has already
            ' been shown.
            If (bErr = True) Then Return

            ' Clearing first makes a redraw from btnOk_Click replace the old series rather than
            ' add another. The new series takes the name YSeries.sName, which is how SetYSeries
            ' finds it later.
            Chart1.Series.Clear()
            Chart1.Series.Add(ChartOptions(ChartType).YSeries.sName).ChartArea = "ChartArea1"

            ' If no reader has filled dX yet, GetUpperBound throws and the Catch below reports it.
            For i As Integer = 0 To (dX.GetUpperBound(0))
                ' X comes from dX and Y from dC.
                Chart1.Series(ChartOptions(ChartType).YSeries.sName).Points.AddXY(dX(i), dC(i))
                MinY = Math.Min(MinY, dC(i))
                MaxY = Math.Max(MaxY, dC(i))
                MinX = Math.Min(MinX, dX(i))
                MaxX = Math.Max(MaxX, dX(i))
            Next i

            'apply suggested ranges for X axis (if undefined, otherwise use already-defined values)
            If (ChartOptions(ChartType).XAxis.Scale.rMin = -999 Or ChartOptions(ChartType).XAxis.Scale.rMax = -999) Then
                ' -999 in either bound marks the stored range as undefined, so the data range is
                ' written into both the stored options and the grid object. Once btnOk_Click
                ' stores the grid values back, the range is defined and this branch is skipped on
                ' later redraws.
                ChartOptions(ChartType).XAxis.Scale.rMin = MinX
                ChartOptions(ChartType).XAxis.Scale.rMax = MaxX
                m_Options.XAxisMinimum = MinX
                m_Options.XAxisMaximum = MaxX
                ' Reassigning SelectedObject makes the property grid re-read m_Options so the
                ' seeded range appears.
                prgOptions.SelectedObject = m_Options
            End If
            ' SetXAxis must run after the seeding; before it, the stored bounds would still be
            ' -999 and the axis would fall back to automatic scaling.
            Call SetXAxis()

            'apply suggested ranges for Y axis (if undefined, otherwise use already-defined values)
            If (ChartOptions(ChartType).YAxis.Scale.rMin = -999 Or ChartOptions(ChartType).YAxis.Scale.rMax = -999) Then
                ' Same seeding for Y, from the smallest and largest dC values; concentrations from
                ' 0.5 to 12.3 give a stored Y range of 0.5 to 12.3.
                ChartOptions(ChartType).YAxis.Scale.rMin = MinY
                ChartOptions(ChartType).YAxis.Scale.rMax = MaxY
                m_Options.YAxisMinimum = MinY
                m_Options.YAxisMaximum = MaxY
                prgOptions.SelectedObject = m_Options
            End If
            Call SetYAxis()

            ' SetYSeries looks up the series added above by name, so it must follow the Series.Add
            ' call.
            Call SetYSeries()
            Call SetTitle()
            Call SetLegend()

            Call SetAnn()

        Catch ex As Exception
            ' The Set* routines catch and report their own errors, so only failures in reading,
            ' adding points or seeding reach this handler.
            IssueErrorMessage("Error plotting plotfile chart." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Reads the file named by MaxFileChart into dX and dC. Every line after the first is data;
    ''' asterisks are blanked out rather than skipped, the second field becomes X and the first the
    ''' plotted value. bErr is False on success and True, with a message, on any failure.
    ''' </summary>
    Private Sub GetMaxFileValues(ByVal sFile As String, ByRef bErr As Boolean)
        ' read the values from the aerscreen.max file

        Try
            Dim readText() As String = System.IO.File.ReadAllLines(sFile)
            Dim indx As Integer = -1

            ' As in the plot-file reader, index 0 is skipped and the Int16 counter limits the file
            ' to 32768 lines.
            For i As Int16 = 1 To CShort(readText.GetUpperBound(0))
                Dim s As Object = readText(i)
                ' A leading asterisk still marks a data line. Replace turns every asterisk into a
                ' blank, so "* 1.25  500" becomes " 1.25  500" and is then trimmed and split into
                ' 1.25 and 500. An empty line throws in Substring and ends the read with bErr
                ' True.
                If (s.substring(0, 1) = "*") Then
                    s = CStr(s).Replace("*", " ")
                End If
                Dim sl() As String = System.Text.RegularExpressions.Regex.Split(s.trim(), "\s+")
                indx = indx + 1
                ' dY is resized with the others to keep the three lengths equal, but it is not
                ' assigned here, so its elements stay 0.
                ReDim Preserve dX(indx), dY(indx), dC(indx)
                ' The column order is reversed from the plot file: field 1 is X and field 0 the
                ' plotted value, so the example above gives dX = 500 and dC = 1.25.
                dX(indx) = sl(1)
                dC(indx) = sl(0)
            Next i

            bErr = False

        Catch ex As Exception
            ' As with the plot file, a True bErr makes the chart routine return without clearing
            ' the current chart.
            bErr = True
            IssueErrorMessage("Error reading maxfile values." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same flow as PlotFileChart, but it reads the file built from the output directory,
    ''' Executables.sFileName and a fixed suffix through GetMaxFileValues. The -999 seeding and the
    ''' order of the Set* calls follow the same rules.
    ''' </summary>
    Friend Sub MaxFileChart()
        Try
            Dim MinX As Single = 10 ^ 30
            Dim MaxX As Single = -MinX
            Dim MinY As Single = MinX
            Dim MaxY As Single = -MinY
            Dim bErr As Boolean = False

            ' With directory "C:\out\" and sFileName "run1" the path is
            ' C:\out\run1_max_conc_distance.txt; no separator is added between the parts.
            Dim sFile As String = Options.sOutputDirectory & Executables.sFileName & "_max_conc_distance.txt"

            Call GetMaxFileValues(sFile, bErr)
            If (bErr = True) Then Return

            Chart1.Series.Clear()
            ' The series name comes from ChartOptions(ChartType), so each chart type keeps its own
            ' series name and styling.
            Chart1.Series.Add(ChartOptions(ChartType).YSeries.sName).ChartArea = "ChartArea1"

            For i As Integer = 0 To (dX.GetUpperBound(0))
                Chart1.Series(ChartOptions(ChartType).YSeries.sName).Points.AddXY(dX(i), dC(i))
                MinY = Math.Min(MinY, dC(i))
                MaxY = Math.Max(MaxY, dC(i))
                MinX = Math.Min(MinX, dX(i))
                MaxX = Math.Max(MaxX, dX(i))
            Next i

            'apply suggested ranges for X axis (if undefined, otherwise use already-defined values)
            If (ChartOptions(ChartType).XAxis.Scale.rMin = -999 Or ChartOptions(ChartType).XAxis.Scale.rMax = -999) Then
                ' A -999 bound triggers seeding from the values read out of field 1, exactly as
                ' for the plot file.
                ChartOptions(ChartType).XAxis.Scale.rMin = MinX
                ChartOptions(ChartType).XAxis.Scale.rMax = MaxX
                m_Options.XAxisMinimum = MinX
                m_Options.XAxisMaximum = MaxX
                prgOptions.SelectedObject = m_Options
            End If
            ' Configured only after seeding, so seeded bounds are used instead of automatic
            ' scaling.
            Call SetXAxis()

            'apply suggested ranges for Y axis (if undefined, otherwise use already-defined values)
            If (ChartOptions(ChartType).YAxis.Scale.rMin = -999 Or ChartOptions(ChartType).YAxis.Scale.rMax = -999) Then
                ' The Y range is seeded from the smallest and largest dC, taken from field 0.
                ChartOptions(ChartType).YAxis.Scale.rMin = MinY
                ChartOptions(ChartType).YAxis.Scale.rMax = MaxY
                m_Options.YAxisMinimum = MinY
                m_Options.YAxisMaximum = MaxY
                prgOptions.SelectedObject = m_Options
            End If
            Call SetYAxis()

            Call SetYSeries()
            Call SetTitle()
            Call SetLegend()

            Call SetAnn()

        Catch ex As Exception
            ' Only failures outside the Set* routines, which handle their own errors, reach this
            ' handler.
            IssueErrorMessage("Error plotting maxfile chart." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Finds the flow sector table in the text output and loads 36 rows into dX (first field) and
    ''' dC (a field chosen by terrain use, building downwash and ChartType).
    ''' </summary>
    Private Sub GetFlowSectorValues(ByVal sFile As String, ByRef bErr As Boolean)
        'Fill dX and dC with data to plot. 

        Try

            ' Set True up front so that only reaching the end of the Try clears it.
            bErr = True                   'assume error
            Dim readText() As String = System.IO.File.ReadAllLines(sFile)

            'locate first row of data
            Dim iRow As Integer = -1
            ' The scan starts at the first line and stops at the first line containing the heading
            ' text; later occurrences are ignored.
            For i As Int16 = 0 To readText.GetUpperBound(0)
                If readText(i).Contains("FLOW SECTOR ANALYSIS") Then
                    ' The data start a fixed distance below the heading: 9 rows with terrain, 8
                    ' without. A heading at index 40 gives a first data row of 49 with terrain or
                    ' 48 without.
                    If Options.bUseTerrain Then
                        iRow = i + 9
                    Else
                        ' Without terrain and with BuildingDownwash.bNotUsed, or when the heading
                        ' is missing, iRow stays -1. The read loop then asks for readText(-1),
                        ' which throws, so the Catch shows the message and bErr stays True.
                        If (BuildingDownwash.bNotUsed) Then Exit For
                        iRow = i + 8
                    End If
                    Exit For
                End If
            Next i

            'load data into arrays
            Dim indx As Integer = -1
            ' Reads exactly 36 consecutive rows, iRow to iRow + 35; a file that ends earlier
            ' throws IndexOutOfRange and is reported like any other failure.
            For i As Int16 = iRow To iRow + 35
                ' Asterisks are blanked before trimming and splitting, so a flagged row parses
                ' like the rest.
                Dim linearr() As String = System.Text.RegularExpressions.Regex.Split(readText(i).Replace("*", " ").Trim(), "\s+")
                indx = indx + 1
                ' Only dX and dC are resized; dY keeps whatever an earlier reader left in it.
                ReDim Preserve dX(indx), dC(indx)
                dX(indx) = CDbl(linearr(0))

                ' With terrain, field 1 feeds the concentration chart and field 2 the distance
                ' chart; without terrain and with downwash, fields 5 and 6. Any ChartType other
                ' than FlowSectorsConcentrations takes the distance field.
                If (Options.bUseTerrain) Then
                    If (ChartType = CHtype.FlowSectorsConcentrations) Then
                        dC(indx) = CDbl(linearr(1))
                    Else
                        dC(indx) = CDbl(linearr(2))  'distances to maximum concentration
                    End If
                Else
                    If Not (BuildingDownwash.bNotUsed) Then
                        If (ChartType = CHtype.FlowSectorsConcentrations) Then
                            dC(indx) = CDbl(linearr(5))
                        Else
                            dC(indx) = CDbl(linearr(6))  'distances to maximum concentration
                        End If
                    End If
                End If
            Next i

            ' Reached only after all 36 rows converted.
            bErr = False

        Catch ex As Exception
            bErr = True
            ' Failures here come from a missing file, a missing heading, a short table or a
            ' non-numeric field, all of which depend on the output file's contents.
            IssueErrorMessage("Unable to retrieve data for plot." & vbCrLf & "Check the AERSCREEN output file." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Draws the flow sector chart for either flow-sector ChartType. It reads 36 rows with
    ''' GetFlowSectorValues and plots dX against dC. The suggested X range is fixed to 0 to 360, and
    ''' the Y maximum is rounded up to the next multiple of ten before seeding and applying
    ''' settings.
    ''' </summary>
    Friend Sub FlowSectorsChart()

        Try
            ' X bounds are fixed rather than measured; only Y is taken from the data.
            Dim MinX As Single = 0
            Dim MaxX As Single = 360
            Dim MinY As Single = 10 ^ 30
            Dim MaxY As Single = -MinY
            Dim bErr As Boolean = False

            ' The file name is fixed and joined to sOutputDirectory without adding a separator.
            Dim sFile As String = Options.sOutputDirectory & "ae_ez.out"

            Call GetFlowSectorValues(sFile, bErr)
            If (bErr = True) Then Return

            Chart1.Series.Clear()
            Chart1.Series.Add(ChartOptions(ChartType).YSeries.sName).ChartArea = "ChartArea1"

            ' Only Y extremes are tracked in this loop.
            For i As Integer = 0 To dX.GetUpperBound(0)
                Chart1.Series(ChartOptions(ChartType).YSeries.sName).Points.AddXY(dX(i), dC(i))
                MinY = Math.Min(MinY, dC(i))
                MaxY = Math.Max(MaxY, dC(i))
            Next i
            'plot a little beyond the range
            MaxY = (Int(MaxY / 10) + 1) * 10

            'apply suggested ranges for X axis (if undefined, otherwise use already-defined values)
            If (ChartOptions(ChartType).XAxis.Scale.rMin = -999 Or ChartOptions(ChartType).XAxis.Scale.rMax = -999) Then
                ' Seeding uses the fixed 0 and 360, so a first draw spans the full range whatever
                ' sector values were read.
                ChartOptions(ChartType).XAxis.Scale.rMin = MinX
                ChartOptions(ChartType).XAxis.Scale.rMax = MaxX
                m_Options.XAxisMinimum = MinX
                m_Options.XAxisMaximum = MaxX
                prgOptions.SelectedObject = m_Options
            End If
            Call SetXAxis()

            'apply suggested ranges for Y axis (if undefined, otherwise use already-defined values)
            If (ChartOptions(ChartType).YAxis.Scale.rMin = -999 Or ChartOptions(ChartType).YAxis.Scale.rMax = -999) Then
                ' The seeded Y range runs from the smallest value to the rounded maximum; values
                ' from 3.2 to 23.4 give 3.2 to 30.
                ChartOptions(ChartType).YAxis.Scale.rMin = MinY
                ChartOptions(ChartType).YAxis.Scale.rMax = MaxY
                m_Options.YAxisMinimum = MinY
                m_Options.YAxisMaximum = MaxY
                prgOptions.SelectedObject = m_Options
            End If
            Call SetYAxis()

            Call SetYSeries()
            Call SetTitle()
            Call SetLegend()

            Call SetAnn()

        Catch ex As Exception
            IssueErrorMessage("Error plotting flow sector chart." & vbCrLf & ex.Message)
        End Try

    End Sub

    'Chart properties
    Private Sub SetAnn()
        ' Adds one bold 12-point Arial rectangle annotation with fixed multi-line text at anchor
        ' 30, 35, with an opaque white background. Moving, anchor moving and selection are all
        ' disabled.
        Dim ra As New DataVisualization.Charting.RectangleAnnotation()
        Dim font As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)

        ra.AnchorX = 30
        ra.AnchorY = 35
        ra.Font = font
        ra.Text = "AERSCREEN Easy" & vbCrLf & "Evaluation version" & vbCrLf & "Copyright Zalronia srl" & vbCrLf & "http://www.zalronia.com"
        ra.BackColor = Color.FromArgb(255, 255, 255)
        ra.ClipToChartArea = "Default"
        ra.AllowMoving = False
        ra.AllowAnchorMoving = False
        ra.AllowSelecting = False
        Chart1.Annotations.Add(ra)
        ' Clearing the locals only drops these references; Chart1.Annotations keeps the annotation
        ' and its font.
        ra = Nothing
        font = Nothing
    End Sub
    ''' <summary>
    ''' Copies the stored title settings of the current ChartType onto the chart's first title.
    ''' Chart1.Titles must already hold one; otherwise indexing throws and the error is shown.
    ''' </summary>
    Private Sub SetTitle()
        Dim crTitle As DataVisualization.Charting.Title

        Try
            'Get first title object
            crTitle = Chart1.Titles(0)

            'Set title options
            crTitle.Visible = ChartOptions(ChartType).bShowTitle
            crTitle.Text = ChartOptions(ChartType).sTitle
            crTitle.ToolTip = ChartOptions(ChartType).sTitleTooltip
            ' Colors are rebuilt from R, G and B only, so any alpha in the stored color is dropped
            ' and the title colors are always opaque.
            crTitle.ForeColor = Color.FromArgb(ChartOptions(ChartType).cTitleColor.R, ChartOptions(ChartType).cTitleColor.G, ChartOptions(ChartType).cTitleColor.B)
            crTitle.BorderColor = Color.FromArgb(ChartOptions(ChartType).cTitleBorderColor.R, ChartOptions(ChartType).cTitleBorderColor.G, ChartOptions(ChartType).cTitleBorderColor.B)
            crTitle.BorderWidth = ChartOptions(ChartType).iTitleBorderWidth
            crTitle.BackColor = Color.FromArgb(ChartOptions(ChartType).cTitleBackColor.R, ChartOptions(ChartType).cTitleBackColor.G, ChartOptions(ChartType).cTitleBackColor.B)
            ' bCheckInput demands a title font only while the title is shown, so a hidden title
            ' may carry no font here.
            crTitle.Font = ChartOptions(ChartType).cTitleFont
            crTitle.Alignment = ChartOptions(ChartType).cTitleAlignment
            crTitle.TextStyle = ChartOptions(ChartType).cTitleTextStyle

            'Set docking options
            crTitle.DockedToChartArea = "ChartArea1"
            ' With DockedToChartArea set to ChartArea1, IsDockedInsideChartArea chooses inside or
            ' outside that area, and DockingOffset shifts the title from the docking edge.
            crTitle.Docking = ChartOptions(ChartType).cTitleDocking
            crTitle.IsDockedInsideChartArea = ChartOptions(ChartType).bTitleInsideChartArea
            crTitle.DockingOffset = ChartOptions(ChartType).iTitleDockingOffset

        Catch ex As Exception
            IssueErrorMessage("Error setting title properties." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Applies the stored legend settings to Chart1.Legends(0), which must exist. Text auto-fit is
    ''' always on, and the legend is tied to ChartArea1 only when it is docked inside the area.
    ''' </summary>
    Private Sub SetLegend()
        Dim crLegend As DataVisualization.Charting.Legend

        Try
            'Get first legend
            crLegend = Chart1.Legends(0)

            'Set legend options
            crLegend.Enabled = ChartOptions(ChartType).bShowLegend
            crLegend.IsTextAutoFit = True
            crLegend.LegendStyle = ChartOptions(ChartType).cLegendStyle
            crLegend.Docking = ChartOptions(ChartType).cLegendDocking
            crLegend.IsDockedInsideChartArea = ChartOptions(ChartType).bLegendInsideChartArea
            If (ChartOptions(ChartType).bLegendInsideChartArea) Then
                crLegend.DockedToChartArea = "ChartArea1"
            Else
                ' An empty name docks the legend relative to the whole chart rather than to
                ' ChartArea1.
                crLegend.DockedToChartArea = ""
            End If
            ' Colors pass through R, G and B only, as in SetTitle, so legend colors are opaque.
            crLegend.BackColor = Color.FromArgb(ChartOptions(ChartType).cLegendBackColor.R, ChartOptions(ChartType).cLegendBackColor.G, ChartOptions(ChartType).cLegendBackColor.B)
            crLegend.BorderColor = Color.FromArgb(ChartOptions(ChartType).cLegendBorderColor.R, ChartOptions(ChartType).cLegendBorderColor.G, ChartOptions(ChartType).cLegendBorderColor.B)
            crLegend.BorderWidth = ChartOptions(ChartType).iLegendBorderWidth
            crLegend.ShadowOffset = ChartOptions(ChartType).iLegendShadowOffset
            crLegend.ShadowColor = Color.FromArgb(ChartOptions(ChartType).cLegendShadowColor.R, ChartOptions(ChartType).cLegendShadowColor.G, ChartOptions(ChartType).cLegendShadowColor.B)
            crLegend.Font = ChartOptions(ChartType).cLegendFont
            crLegend.Title = ChartOptions(ChartType).sLegendTitle
            crLegend.TitleFont = ChartOptions(ChartType).cLegendTitleFont
            crLegend.TitleForeColor = Color.FromArgb(ChartOptions(ChartType).cLegendTitleForeColor.R, ChartOptions(ChartType).cLegendTitleForeColor.G, ChartOptions(ChartType).cLegendTitleForeColor.B)
            crLegend.TitleBackColor = Color.FromArgb(ChartOptions(ChartType).cLegendTitleBackColor.R, ChartOptions(ChartType).cLegendTitleBackColor.G, ChartOptions(ChartType).cLegendTitleBackColor.B)

            crLegend = Nothing
        Catch ex As Exception
            IssueErrorMessage("Error setting legend properties." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Applies the stored X axis settings and enables the X cursor with range selection so the user
    ''' can drag to zoom the X scale view. Every chart routine calls it after seeding the range.
    ''' </summary>
    Private Sub SetXAxis()
        Dim crAxis As DataVisualization.Charting.Axis

        Try
            'Set cursor options
            Chart1.ChartAreas("ChartArea1").CursorX.IsUserEnabled = True
            Chart1.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = True
            'Get x Axis
            crAxis = Chart1.ChartAreas("ChartArea1").AxisX

            'Set cursor options
            crAxis.LabelStyle.IsEndLabelVisible = True
            crAxis.ScaleView.Zoomable = True

            'Chart options
            crAxis.IntervalOffset = ChartOptions(ChartType).XAxis.IntervalOffset
            crAxis.Title = ChartOptions(ChartType).XAxis.sTitle
            crAxis.TitleForeColor = Color.FromArgb(ChartOptions(ChartType).XAxis.TitleForeColor.R, ChartOptions(ChartType).XAxis.TitleForeColor.G, ChartOptions(ChartType).XAxis.TitleForeColor.B)
            crAxis.TitleFont = ChartOptions(ChartType).XAxis.TitleFont

            ' A -999 in either bound sets both ends to NaN, which the Chart control treats as
            ' automatic scaling; otherwise both stored bounds are used.
            If ChartOptions(ChartType).XAxis.Scale.rMin = -999 Or ChartOptions(ChartType).XAxis.Scale.rMax = -999 Then
                'Automin/Automax
                crAxis.Minimum = Double.NaN
                crAxis.Maximum = Double.NaN
            Else
                crAxis.Minimum = ChartOptions(ChartType).XAxis.Scale.rMin
                crAxis.Maximum = ChartOptions(ChartType).XAxis.Scale.rMax
            End If
            ' A zero or negative stored interval leaves the axis Interval at its current value.
            If ChartOptions(ChartType).XAxis.Scale.dInterval > 0 Then crAxis.Interval = ChartOptions(ChartType).XAxis.Scale.dInterval

            crAxis.LineColor = Color.FromArgb(ChartOptions(ChartType).XAxis.LineColor.R, ChartOptions(ChartType).XAxis.LineColor.G, ChartOptions(ChartType).XAxis.LineColor.B)
            crAxis.LineWidth = ChartOptions(ChartType).XAxis.iLineWidth
            crAxis.IsMarginVisible = ChartOptions(ChartType).XAxis.bIsMarginVisible
            ' A logarithmic scale needs a positive minimum; bCheckInput rejects a minimum of 0 or
            ' less when this option is on.
            crAxis.IsLogarithmic = ChartOptions(ChartType).XAxis.bIsLogarithmic
            crAxis.LabelStyle.Enabled = ChartOptions(ChartType).XAxis.bEnableLabels
            crAxis.LabelStyle.Format = ChartOptions(ChartType).XAxis.sLabelsFormat
            ' FixedCount keeps about the same number of intervals whatever the axis size while
            ' Interval is automatic; labels that do not fit are rotated in 30-degree steps.
            crAxis.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount
            crAxis.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30

            'Grids
            crAxis.MinorGrid.Enabled = ChartOptions(ChartType).XAxis.MinorGrid.bEnabled
            crAxis.MinorGrid.Interval = ChartOptions(ChartType).XAxis.MinorGrid.rInterval
            crAxis.MinorGrid.LineWidth = ChartOptions(ChartType).XAxis.MinorGrid.iLineWidth
            crAxis.MinorGrid.LineColor = Color.FromArgb(ChartOptions(ChartType).XAxis.MinorGrid.LineColor.R, ChartOptions(ChartType).XAxis.MinorGrid.LineColor.G, ChartOptions(ChartType).XAxis.MinorGrid.LineColor.B)
            crAxis.MinorGrid.LineDashStyle = ChartOptions(ChartType).XAxis.MinorGrid.LineDashStyle

            crAxis.MajorGrid.Enabled = ChartOptions(ChartType).XAxis.MajorGrid.bEnabled
            crAxis.MajorGrid.Interval = ChartOptions(ChartType).XAxis.MajorGrid.rInterval
            crAxis.MajorGrid.LineWidth = ChartOptions(ChartType).XAxis.MajorGrid.iLineWidth
            crAxis.MajorGrid.LineColor = Color.FromArgb(ChartOptions(ChartType).XAxis.MajorGrid.LineColor.R, ChartOptions(ChartType).XAxis.MajorGrid.LineColor.G, ChartOptions(ChartType).XAxis.MajorGrid.LineColor.B)
            crAxis.MajorGrid.LineDashStyle = ChartOptions(ChartType).XAxis.MajorGrid.LineDashStyle

            'Tick Marks
            crAxis.MinorTickMark.Enabled = ChartOptions(ChartType).XAxis.MinorTickMark.bEnabled
            crAxis.MinorTickMark.Interval = ChartOptions(ChartType).XAxis.MinorTickMark.rInterval

            crAxis.MajorTickMark.Enabled = ChartOptions(ChartType).XAxis.MajorTickMark.bEnabled
            crAxis.MajorTickMark.Interval = ChartOptions(ChartType).XAxis.MajorTickMark.rInterval

            crAxis = Nothing
        Catch ex As Exception
            IssueErrorMessage("Error setting X axis properties." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same as SetXAxis for the primary Y axis, except that no cursor or zoom is enabled and
    ''' IntervalOffset is not applied.
    ''' </summary>
    Private Sub SetYAxis()
        Dim crAxis As DataVisualization.Charting.Axis

        Try
            'Get Y Axis
            crAxis = Chart1.ChartAreas("ChartArea1").AxisY

            'Chart options
            crAxis.Title = ChartOptions(ChartType).YAxis.sTitle
            crAxis.TitleForeColor = Color.FromArgb(ChartOptions(ChartType).YAxis.TitleForeColor.R, ChartOptions(ChartType).YAxis.TitleForeColor.G, ChartOptions(ChartType).YAxis.TitleForeColor.B)
            crAxis.TitleFont = ChartOptions(ChartType).YAxis.TitleFont

            ' As on the X axis, a -999 in either bound makes both ends automatic.
            If ChartOptions(ChartType).YAxis.Scale.rMin = -999 Or ChartOptions(ChartType).YAxis.Scale.rMax = -999 Then
                'Automin/Automax
                crAxis.Minimum = Double.NaN
                crAxis.Maximum = Double.NaN
            Else
                crAxis.Minimum = ChartOptions(ChartType).YAxis.Scale.rMin
                crAxis.Maximum = ChartOptions(ChartType).YAxis.Scale.rMax
            End If
            If ChartOptions(ChartType).YAxis.Scale.dInterval > 0 Then crAxis.Interval = ChartOptions(ChartType).YAxis.Scale.dInterval

            crAxis.LineColor = Color.FromArgb(ChartOptions(ChartType).YAxis.LineColor.R, ChartOptions(ChartType).YAxis.LineColor.G, ChartOptions(ChartType).YAxis.LineColor.B)
            crAxis.LineWidth = ChartOptions(ChartType).YAxis.iLineWidth
            crAxis.IsMarginVisible = ChartOptions(ChartType).YAxis.bIsMarginVisible
            ' btnOk_Click stores False here on every OK press, so after an OK the Y axis is always
            ' linear.
            crAxis.IsLogarithmic = ChartOptions(ChartType).YAxis.bIsLogarithmic
            crAxis.LabelStyle.Enabled = ChartOptions(ChartType).YAxis.bEnableLabels
            crAxis.LabelStyle.Format = ChartOptions(ChartType).YAxis.sLabelsFormat
            crAxis.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount
            crAxis.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30

            'Grids
            crAxis.MinorGrid.Enabled = ChartOptions(ChartType).YAxis.MinorGrid.bEnabled
            crAxis.MinorGrid.Interval = ChartOptions(ChartType).YAxis.MinorGrid.rInterval
            crAxis.MinorGrid.LineWidth = ChartOptions(ChartType).YAxis.MinorGrid.iLineWidth
            crAxis.MinorGrid.LineColor = Color.FromArgb(ChartOptions(ChartType).YAxis.MinorGrid.LineColor.R, ChartOptions(ChartType).YAxis.MinorGrid.LineColor.G, ChartOptions(ChartType).YAxis.MinorGrid.LineColor.B)
            crAxis.MinorGrid.LineDashStyle = ChartOptions(ChartType).YAxis.MinorGrid.LineDashStyle

            crAxis.MajorGrid.Enabled = ChartOptions(ChartType).YAxis.MajorGrid.bEnabled
            crAxis.MajorGrid.Interval = ChartOptions(ChartType).YAxis.MajorGrid.rInterval
            crAxis.MajorGrid.LineWidth = ChartOptions(ChartType).YAxis.MajorGrid.iLineWidth
            crAxis.MajorGrid.LineColor = Color.FromArgb(ChartOptions(ChartType).YAxis.MajorGrid.LineColor.R, ChartOptions(ChartType).YAxis.MajorGrid.LineColor.G, ChartOptions(ChartType).YAxis.MajorGrid.LineColor.B)
            crAxis.MajorGrid.LineDashStyle = ChartOptions(ChartType).YAxis.MajorGrid.LineDashStyle

            'Tick Marks
            crAxis.MinorTickMark.Enabled = ChartOptions(ChartType).YAxis.MinorTickMark.bEnabled
            crAxis.MinorTickMark.Interval = ChartOptions(ChartType).YAxis.MinorTickMark.rInterval

            crAxis.MajorTickMark.Enabled = ChartOptions(ChartType).YAxis.MajorTickMark.bEnabled
            crAxis.MajorTickMark.Interval = ChartOptions(ChartType).YAxis.MajorTickMark.rInterval

            crAxis = Nothing
        Catch ex As Exception
            IssueErrorMessage("Error setting Y axis properties." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Applies the stored secondary Y axis settings to AxisY2 with the same rules as SetYAxis: -999
    ''' bounds mean automatic scaling, and only a positive interval is applied.
    ''' </summary>
    Private Sub SetY2Axis()
        Dim crAxis As DataVisualization.Charting.Axis

        Try
            'Get Y2 Axis
            crAxis = Chart1.ChartAreas("ChartArea1").AxisY2

            'Chart options
            crAxis.Title = ChartOptions(ChartType).Y2Axis.sTitle
            crAxis.TitleForeColor = Color.FromArgb(ChartOptions(ChartType).Y2Axis.TitleForeColor.R, ChartOptions(ChartType).Y2Axis.TitleForeColor.G, ChartOptions(ChartType).Y2Axis.TitleForeColor.B)
            crAxis.TitleFont = ChartOptions(ChartType).Y2Axis.TitleFont

            If ChartOptions(ChartType).Y2Axis.Scale.rMin = -999 Or ChartOptions(ChartType).Y2Axis.Scale.rMax = -999 Then
                'Automin/Automax
                crAxis.Minimum = Double.NaN
                crAxis.Maximum = Double.NaN
            Else
                crAxis.Minimum = ChartOptions(ChartType).Y2Axis.Scale.rMin
                crAxis.Maximum = ChartOptions(ChartType).Y2Axis.Scale.rMax
            End If
            If ChartOptions(ChartType).Y2Axis.Scale.dInterval > 0 Then crAxis.Interval = ChartOptions(ChartType).Y2Axis.Scale.dInterval

            crAxis.LineColor = Color.FromArgb(ChartOptions(ChartType).Y2Axis.LineColor.R, ChartOptions(ChartType).Y2Axis.LineColor.G, ChartOptions(ChartType).Y2Axis.LineColor.B)
            crAxis.LineWidth = ChartOptions(ChartType).Y2Axis.iLineWidth
            crAxis.IsMarginVisible = ChartOptions(ChartType).Y2Axis.bIsMarginVisible
            crAxis.IsLogarithmic = ChartOptions(ChartType).Y2Axis.bIsLogarithmic
            crAxis.LabelStyle.Enabled = ChartOptions(ChartType).Y2Axis.bEnableLabels
            crAxis.LabelStyle.Format = ChartOptions(ChartType).Y2Axis.sLabelsFormat
            crAxis.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.FixedCount
            crAxis.LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30

            'Grids
            crAxis.MinorGrid.Enabled = ChartOptions(ChartType).Y2Axis.MinorGrid.bEnabled
            crAxis.MinorGrid.Interval = ChartOptions(ChartType).Y2Axis.MinorGrid.rInterval
            crAxis.MinorGrid.LineWidth = ChartOptions(ChartType).Y2Axis.MinorGrid.iLineWidth
            crAxis.MinorGrid.LineColor = Color.FromArgb(ChartOptions(ChartType).Y2Axis.MinorGrid.LineColor.R, ChartOptions(ChartType).Y2Axis.MinorGrid.LineColor.G, ChartOptions(ChartType).Y2Axis.MinorGrid.LineColor.B)
            crAxis.MinorGrid.LineDashStyle = ChartOptions(ChartType).Y2Axis.MinorGrid.LineDashStyle

            crAxis.MajorGrid.Enabled = ChartOptions(ChartType).Y2Axis.MajorGrid.bEnabled
            crAxis.MajorGrid.Interval = ChartOptions(ChartType).Y2Axis.MajorGrid.rInterval
            crAxis.MajorGrid.LineWidth = ChartOptions(ChartType).Y2Axis.MajorGrid.iLineWidth
            crAxis.MajorGrid.LineColor = Color.FromArgb(ChartOptions(ChartType).Y2Axis.MajorGrid.LineColor.R, ChartOptions(ChartType).Y2Axis.MajorGrid.LineColor.G, ChartOptions(ChartType).Y2Axis.MajorGrid.LineColor.B)
            crAxis.MajorGrid.LineDashStyle = ChartOptions(ChartType).Y2Axis.MajorGrid.LineDashStyle

            'Tick Marks
            crAxis.MinorTickMark.Enabled = ChartOptions(ChartType).Y2Axis.MinorTickMark.bEnabled
            crAxis.MinorTickMark.Interval = ChartOptions(ChartType).Y2Axis.MinorTickMark.rInterval

            crAxis.MajorTickMark.Enabled = ChartOptions(ChartType).Y2Axis.MajorTickMark.bEnabled
            crAxis.MajorTickMark.Interval = ChartOptions(ChartType).Y2Axis.MajorTickMark.rInterval

            crAxis = Nothing
        Catch ex As Exception
            IssueErrorMessage("Error setting Y2 axis properties." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Styles the series the chart routine added, found by YSeries.sName. If no series has that
    ''' name, indexing throws and the error is shown with nothing styled.
    ''' </summary>
    Private Sub SetYSeries()
        ' Use a DataseriesVariable to avoid calling Chart1.Series(sName) multiple times
        Dim crDataSeriesVar As DataVisualization.Charting.Series

        Try
            crDataSeriesVar = Chart1.Series(ChartOptions(ChartType).YSeries.sName)

            'Properties
            crDataSeriesVar.ChartType = ChartOptions(ChartType).YSeries.Type
            crDataSeriesVar.BorderWidth = ChartOptions(ChartType).YSeries.iBorderWidth
            crDataSeriesVar.ShadowOffset = ChartOptions(ChartType).YSeries.iShadowOffset
            ' Series, label and marker colors are rebuilt from R, G and B, so they are always
            ' opaque.
            crDataSeriesVar.Color = Color.FromArgb(ChartOptions(ChartType).YSeries.LineColor.R, ChartOptions(ChartType).YSeries.LineColor.G, ChartOptions(ChartType).YSeries.LineColor.B)
            crDataSeriesVar.BorderDashStyle = ChartOptions(ChartType).YSeries.Style

            'Labels
            crDataSeriesVar.IsValueShownAsLabel = ChartOptions(ChartType).YSeries.Labels.bShow
            crDataSeriesVar.LabelBackColor = Color.FromArgb(ChartOptions(ChartType).YSeries.Labels.BackColor.R, ChartOptions(ChartType).YSeries.Labels.BackColor.G, ChartOptions(ChartType).YSeries.Labels.BackColor.B)
            crDataSeriesVar.LabelBorderColor = Color.FromArgb(ChartOptions(ChartType).YSeries.Labels.BorderColor.R, ChartOptions(ChartType).YSeries.Labels.BorderColor.G, ChartOptions(ChartType).YSeries.Labels.BorderColor.B)
            crDataSeriesVar.LabelForeColor = Color.FromArgb(ChartOptions(ChartType).YSeries.Labels.ForeColor.R, ChartOptions(ChartType).YSeries.Labels.ForeColor.G, ChartOptions(ChartType).YSeries.Labels.ForeColor.B)
            crDataSeriesVar.SmartLabelStyle.Enabled = ChartOptions(ChartType).YSeries.Labels.bSmartStyle
            crDataSeriesVar.Font = ChartOptions(ChartType).YSeries.Labels.Font
            crDataSeriesVar.LabelAngle = ChartOptions(ChartType).YSeries.Labels.iAngle
            crDataSeriesVar.LabelFormat = ChartOptions(ChartType).YSeries.Labels.sFormat

            'Markers
            crDataSeriesVar.MarkerColor = Color.FromArgb(ChartOptions(ChartType).YSeries.Markers.Color.R, ChartOptions(ChartType).YSeries.Markers.Color.G, ChartOptions(ChartType).YSeries.Markers.Color.B)
            crDataSeriesVar.MarkerBorderColor = Color.FromArgb(ChartOptions(ChartType).YSeries.Markers.BorderColor.R, ChartOptions(ChartType).YSeries.Markers.BorderColor.G, ChartOptions(ChartType).YSeries.Markers.BorderColor.B)
            crDataSeriesVar.MarkerBorderWidth = ChartOptions(ChartType).YSeries.Markers.iBorderWidth
            crDataSeriesVar.MarkerSize = ChartOptions(ChartType).YSeries.Markers.iSize
            crDataSeriesVar.MarkerStyle = ChartOptions(ChartType).YSeries.Markers.Style

        Catch ex As Exception
            IssueErrorMessage("Error setting Y series properties." & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Same as SetYSeries for the series named by Y2Series.sName, which must already be in Chart1
    ''' when this runs.
    ''' </summary>
    Private Sub SetY2Series()
        ' Use a DataseriesVariable to avoid calling Chart1.Series(sName) multiple times
        Dim crDataSeriesVar As DataVisualization.Charting.Series

        Try
            crDataSeriesVar = Chart1.Series(ChartOptions(ChartType).Y2Series.sName)

            'Properties
            crDataSeriesVar.ChartType = ChartOptions(ChartType).Y2Series.Type
            crDataSeriesVar.BorderWidth = ChartOptions(ChartType).Y2Series.iBorderWidth
            crDataSeriesVar.ShadowOffset = ChartOptions(ChartType).Y2Series.iShadowOffset
            crDataSeriesVar.Color = Color.FromArgb(ChartOptions(ChartType).Y2Series.LineColor.R, ChartOptions(ChartType).Y2Series.LineColor.G, ChartOptions(ChartType).Y2Series.LineColor.B)
            crDataSeriesVar.BorderDashStyle = ChartOptions(ChartType).Y2Series.Style

            'Labels
            crDataSeriesVar.IsValueShownAsLabel = ChartOptions(ChartType).Y2Series.Labels.bShow
            crDataSeriesVar.LabelBackColor = Color.FromArgb(ChartOptions(ChartType).Y2Series.Labels.BackColor.R, ChartOptions(ChartType).Y2Series.Labels.BackColor.G, ChartOptions(ChartType).Y2Series.Labels.BackColor.B)
            crDataSeriesVar.LabelBorderColor = Color.FromArgb(ChartOptions(ChartType).Y2Series.Labels.BorderColor.R, ChartOptions(ChartType).Y2Series.Labels.BorderColor.G, ChartOptions(ChartType).Y2Series.Labels.BorderColor.B)
            crDataSeriesVar.LabelForeColor = Color.FromArgb(ChartOptions(ChartType).Y2Series.Labels.ForeColor.R, ChartOptions(ChartType).Y2Series.Labels.ForeColor.G, ChartOptions(ChartType).Y2Series.Labels.ForeColor.B)
            crDataSeriesVar.SmartLabelStyle.Enabled = ChartOptions(ChartType).Y2Series.Labels.bSmartStyle
            crDataSeriesVar.Font = ChartOptions(ChartType).Y2Series.Labels.Font
            crDataSeriesVar.LabelAngle = ChartOptions(ChartType).Y2Series.Labels.iAngle
            crDataSeriesVar.LabelFormat = ChartOptions(ChartType).Y2Series.Labels.sFormat

            'Markers
            crDataSeriesVar.MarkerColor = Color.FromArgb(ChartOptions(ChartType).Y2Series.Markers.Color.R, ChartOptions(ChartType).Y2Series.Markers.Color.G, ChartOptions(ChartType).Y2Series.Markers.Color.B)
            crDataSeriesVar.MarkerBorderColor = Color.FromArgb(ChartOptions(ChartType).Y2Series.Markers.BorderColor.R, ChartOptions(ChartType).Y2Series.Markers.BorderColor.G, ChartOptions(ChartType).Y2Series.Markers.BorderColor.B)
            crDataSeriesVar.MarkerBorderWidth = ChartOptions(ChartType).Y2Series.Markers.iBorderWidth
            crDataSeriesVar.MarkerSize = ChartOptions(ChartType).Y2Series.Markers.iSize
            crDataSeriesVar.MarkerStyle = ChartOptions(ChartType).Y2Series.Markers.Style


        Catch ex As Exception
            IssueErrorMessage("Error setting Y2 series properties." & vbCrLf & ex.Message)
        End Try

    End Sub

    'Chart interaction buttons
    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Closing raises FormClosed, which trims the series and releases m_Options.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Validates m_Options section by section, only for the parts ChartOptions(ChartType) marks as
    ''' present. The first failed rule shows one warning and returns False, so later rules are not
    ''' checked until the user presses OK again.
    ''' </summary>
    Private Function bCheckInput() As Boolean
        Dim sMsg As String = String.Empty
        Dim bReturn As Boolean = False

        'Title
        If ChartOptions(ChartType).bHasTitle Then
            ' A title font is required only while the title is shown.
            If m_Options.TitleShow Then
                If m_Options.TitleFont Is Nothing Then
                    MessageBox.Show("Chart title: Specify a font.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        End If

        'Legend
        If ChartOptions(ChartType).bHasLegend Then
            ' With the legend shown, both the title font and the body font must be set; the title
            ' font is checked first.
            If m_Options.LegendShow Then
                If m_Options.LegendTitleFont Is Nothing Then
                    MessageBox.Show("Legend: Specify a font for the title.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If

                If m_Options.LegendFont Is Nothing Then
                    MessageBox.Show("Legend: Specify a font for the body.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If
        End If

        'X Axis
        If ChartOptions(ChartType).bHasXAxis Then
            ' The minimum must be strictly below the maximum, so 0 to 0 and 500 to 100 are
            ' rejected. A minimum of -999 passes when the maximum is larger, and the next draw
            ' then replaces both bounds with the data range.
            If m_Options.XAxisMinimum >= m_Options.XAxisMaximum Then
                MessageBox.Show("X Axis: Maximum value must be greater than minimum value.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            ElseIf m_Options.XAxisMinimum <= 0 And m_Options.XAxisIsLogarithmic Then
                MessageBox.Show("X Axis: Minimum value must be positive for logarithmic scale.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If m_Options.XAxisTitleFont Is Nothing Then
                MessageBox.Show("X Axis: Specify a font for the title.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        'Y Axis
        If ChartOptions(ChartType).bHasYAxis Then
            ' Y has no logarithmic check because btnOk_Click always stores a linear Y axis.
            If m_Options.YAxisMinimum >= m_Options.YAxisMaximum Then
                MessageBox.Show("Y Axis: Maximum value must be greater than minimum value.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If m_Options.YAxisTitleFont Is Nothing Then
                MessageBox.Show("Y Axis: Specify a font for the title.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        'Y2 Axis
        If ChartOptions(ChartType).bHasY2Axis Then
            ' The Y2 rules mirror the Y rules.
            If m_Options.Y2AxisMinimum >= m_Options.Y2AxisMaximum Then
                MessageBox.Show("Y2 Axis: Maximum value must be greater than minimum value.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If m_Options.Y2AxisTitleFont Is Nothing Then
                MessageBox.Show("Y2 Axis: Specify a font for the title.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        End If

        'Y Series
        If ChartOptions(ChartType).bHasYSeries Then
            ' Trim rejects names made of blanks only; the name becomes the key used by Series.Add
            ' and SetYSeries.
            If m_Options.YSeriesName.Trim = String.Empty Then
                MessageBox.Show("Y Series: Specify a valid name.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' A label font is needed only when value labels are shown.
            If m_Options.YSeriesLabelShow Then
                If m_Options.YSeriesLabelFont Is Nothing Then
                    MessageBox.Show("Y Series: Specify a font for the labels.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

            ' The series type is checked last, after the name and label font.
            If Not bValidChartTypeSeriesY() Then Return False
        End If

        'Y2 Series
        If ChartOptions(ChartType).bHasY2Series Then
            If m_Options.Y2SeriesName.Trim = String.Empty Then
                MessageBox.Show("Y2 Series: Specify a valid name.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            If m_Options.Y2SeriesLabelShow Then
                If m_Options.Y2SeriesLabelFont Is Nothing Then
                    MessageBox.Show("Y2 Series: Specify a font for the labels.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End If

            If Not bValidChartTypeSeriesY2() Then Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Returns False with a warning when the chosen series type does not suit the current chart.
    ''' Plot-file and max-file charts accept Point (enum value 0), FastPoint, Line, FastLine and
    ''' Column; both flow-sector charts accept Polar and Radar. Any other ChartType passes.
    ''' </summary>
    Private Function bValidChartTypeSeriesY() As Boolean
        Dim bResult As Boolean = False
        Dim sString As String = String.Empty

        ' AndAlso skips the type test for other chart types; inside it, plain And evaluates every
        ' comparison, and the type is rejected only when it matches none of the listed ones. Bar
        ' on a plot-file chart fails, Line passes, and Line on a flow-sector chart fails.
        If (ChartType = CHtype.PlotFile Or ChartType = CHtype.MaxFile) AndAlso _
            (Not (m_Options.YSeriesType = 0) And _
            Not (m_Options.YSeriesType = DataVisualization.Charting.SeriesChartType.FastPoint) And _
            Not (m_Options.YSeriesType = DataVisualization.Charting.SeriesChartType.Line) And _
            Not (m_Options.YSeriesType = DataVisualization.Charting.SeriesChartType.FastLine) And _
            Not (m_Options.YSeriesType = DataVisualization.Charting.SeriesChartType.Column)) Then
            MessageBox.Show("Y Series: Invalid series type." & vbCrLf & "Valid types for this chart are: Point, FastPoint, Line, FastLine and Column.",
                                "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf (ChartType = CHtype.FlowSectorsConcentrations Or ChartType = CHtype.FlowSectorsDistances) AndAlso _
            (Not (m_Options.YSeriesType = DataVisualization.Charting.SeriesChartType.Polar) And _
            Not (m_Options.YSeriesType = DataVisualization.Charting.SeriesChartType.Radar)) Then
            MessageBox.Show("Y Series: Invalid series type." & vbCrLf & "Valid types for this chart are: Polar and Radar.",
                                "Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            bResult = True
        End If

        Return bResult

    End Function
    ''' <summary>
    ''' Returns True for every input, so the Y2 series type is not restricted.
    ''' </summary>
    Private Function bValidChartTypeSeriesY2() As Boolean
        Dim bResult As Boolean = False
        Dim sString As String = String.Empty
        bResult = True
        Return bResult
    End Function
    ''' <summary>
    ''' Once bCheckInput passes, copies every option in m_Options into ChartOptions(ChartType),
    ''' colors component by component. It then redraws with the same dispatch as Load so the Set*
    ''' routines pick up the new values. If validation fails, nothing is stored.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If bCheckInput() Then
            Try
                'Title
                ChartOptions(ChartType).bShowTitle = m_Options.TitleShow
                ChartOptions(ChartType).sTitle = m_Options.TitleText
                ' The title tooltip is cleared on every OK, whatever it held before.
                ChartOptions(ChartType).sTitleTooltip = String.Empty
                ChartOptions(ChartType).cTitleFont = m_Options.TitleFont
                ' Only R, G and B are copied, so the alpha of a color picked in the grid is not
                ' stored.
                ChartOptions(ChartType).cTitleColor.R = m_Options.TitleColor.R
                ChartOptions(ChartType).cTitleColor.G = m_Options.TitleColor.G
                ChartOptions(ChartType).cTitleColor.B = m_Options.TitleColor.B
                ChartOptions(ChartType).cTitleBorderColor.R = m_Options.TitleBorderColor.R
                ChartOptions(ChartType).cTitleBorderColor.G = m_Options.TitleBorderColor.G
                ChartOptions(ChartType).cTitleBorderColor.B = m_Options.TitleBorderColor.B
                ChartOptions(ChartType).cTitleBackColor.R = m_Options.TitleBackColor.R
                ChartOptions(ChartType).cTitleBackColor.G = m_Options.TitleBackColor.G
                ChartOptions(ChartType).cTitleBackColor.B = m_Options.TitleBackColor.B
                ChartOptions(ChartType).cTitleAlignment = m_Options.TitleAlignment
                ChartOptions(ChartType).cTitleDocking = m_Options.TitleDocking
                ChartOptions(ChartType).bTitleInsideChartArea = m_Options.TitleInsideChartArea
                ChartOptions(ChartType).iTitleDockingOffset = m_Options.TitleDockingOffset
                ChartOptions(ChartType).iTitleBorderWidth = m_Options.TitleBorderWidth
                ChartOptions(ChartType).cTitleTextStyle = m_Options.TitleTextStyle

                'Legend
                ChartOptions(ChartType).bShowLegend = m_Options.LegendShow
                ChartOptions(ChartType).sLegendTitle = m_Options.LegendTitleText
                ChartOptions(ChartType).cLegendTitleForeColor.R = m_Options.LegendTitleForeColor.R
                ChartOptions(ChartType).cLegendTitleForeColor.G = m_Options.LegendTitleForeColor.G
                ChartOptions(ChartType).cLegendTitleForeColor.B = m_Options.LegendTitleForeColor.B
                ChartOptions(ChartType).cLegendTitleBackColor.R = m_Options.LegendTitleBackColor.R
                ChartOptions(ChartType).cLegendTitleBackColor.G = m_Options.LegendTitleBackColor.G
                ChartOptions(ChartType).cLegendTitleBackColor.B = m_Options.LegendTitleBackColor.B
                ChartOptions(ChartType).cLegendTitleFont = m_Options.LegendTitleFont
                ChartOptions(ChartType).cLegendStyle = m_Options.LegendStyle
                ChartOptions(ChartType).cLegendDocking = m_Options.LegendDocking
                ChartOptions(ChartType).bLegendInsideChartArea = m_Options.LegendInsideChartArea
                ChartOptions(ChartType).cLegendBorderColor.R = m_Options.LegendBorderColor.R
                ChartOptions(ChartType).cLegendBorderColor.G = m_Options.LegendBorderColor.G
                ChartOptions(ChartType).cLegendBorderColor.B = m_Options.LegendBorderColor.B
                ChartOptions(ChartType).cLegendBackColor.R = m_Options.LegendBackColor.R
                ChartOptions(ChartType).cLegendBackColor.G = m_Options.LegendBackColor.G
                ChartOptions(ChartType).cLegendBackColor.B = m_Options.LegendBackColor.B
                ChartOptions(ChartType).iLegendBorderWidth = m_Options.LegendBorderWidth
                ChartOptions(ChartType).iLegendShadowOffset = m_Options.LegendShadowOffset
                ChartOptions(ChartType).cLegendShadowColor.R = m_Options.LegendShadowColor.R
                ChartOptions(ChartType).cLegendShadowColor.G = m_Options.LegendShadowColor.G
                ChartOptions(ChartType).cLegendShadowColor.B = m_Options.LegendShadowColor.B
                ChartOptions(ChartType).cLegendFont = m_Options.LegendFont

                'X Axis
                ChartOptions(ChartType).XAxis.sTitle = m_Options.XAxisTitleText
                ChartOptions(ChartType).XAxis.TitleForeColor.R = m_Options.XAxisTitleColor.R
                ChartOptions(ChartType).XAxis.TitleForeColor.G = m_Options.XAxisTitleColor.G
                ChartOptions(ChartType).XAxis.TitleForeColor.B = m_Options.XAxisTitleColor.B
                ' The range from the grid replaces the stored one. Because the grid was seeded
                ' from the data, the chart routines skip their -999 branch on the redraw unless
                ' the user enters -999 again.
                ChartOptions(ChartType).XAxis.Scale.rMin = m_Options.XAxisMinimum
                ChartOptions(ChartType).XAxis.Scale.rMax = m_Options.XAxisMaximum
                ' SetXAxis applies this interval only when it is positive.
                ChartOptions(ChartType).XAxis.Scale.dInterval = m_Options.XAxisInterval
                ChartOptions(ChartType).XAxis.TitleFont = m_Options.XAxisTitleFont
                ChartOptions(ChartType).XAxis.LineColor.R = m_Options.XAxisLineColor.R
                ChartOptions(ChartType).XAxis.LineColor.G = m_Options.XAxisLineColor.G
                ChartOptions(ChartType).XAxis.LineColor.B = m_Options.XAxisLineColor.B
                ChartOptions(ChartType).XAxis.iLineWidth = m_Options.XAxisLineWidth
                ChartOptions(ChartType).XAxis.bIsMarginVisible = m_Options.XAxisIsMarginVisible
                ChartOptions(ChartType).XAxis.bIsLogarithmic = m_Options.XAxisIsLogarithmic
                ChartOptions(ChartType).XAxis.MinorGrid.bEnabled = m_Options.XAxisMinorGridEnabled
                ChartOptions(ChartType).XAxis.MinorGrid.rInterval = m_Options.XAxisMinorGridInterval
                ChartOptions(ChartType).XAxis.MinorGrid.iLineWidth = m_Options.XAxisMinorGridLineWidth
                ChartOptions(ChartType).XAxis.MinorGrid.LineDashStyle = m_Options.XAxisMinorGridLineDashStyle
                ChartOptions(ChartType).XAxis.MinorGrid.LineColor.R = m_Options.XAxisMinorGridLineColor.R
                ChartOptions(ChartType).XAxis.MinorGrid.LineColor.G = m_Options.XAxisMinorGridLineColor.G
                ChartOptions(ChartType).XAxis.MinorGrid.LineColor.B = m_Options.XAxisMinorGridLineColor.B
                ChartOptions(ChartType).XAxis.MajorGrid.bEnabled = m_Options.XAxisMajorGridEnabled
                ChartOptions(ChartType).XAxis.MajorGrid.rInterval = m_Options.XAxisMajorGridInterval
                ChartOptions(ChartType).XAxis.MajorGrid.iLineWidth = m_Options.XAxisMajorGridLineWidth
                ChartOptions(ChartType).XAxis.MajorGrid.LineDashStyle = m_Options.XAxisMajorGridLineDashStyle
                ChartOptions(ChartType).XAxis.MajorGrid.LineColor.R = m_Options.XAxisMajorGridLineColor.R
                ChartOptions(ChartType).XAxis.MajorGrid.LineColor.G = m_Options.XAxisMajorGridLineColor.G
                ChartOptions(ChartType).XAxis.MajorGrid.LineColor.B = m_Options.XAxisMajorGridLineColor.B
                ChartOptions(ChartType).XAxis.MinorTickMark.bEnabled = m_Options.XAxisMinorTickMarkEnabled
                ChartOptions(ChartType).XAxis.MinorTickMark.rInterval = m_Options.XAxisMinorTickMarkInterval
                ChartOptions(ChartType).XAxis.MajorTickMark.bEnabled = m_Options.XAxisMajorTickMarkEnabled
                ChartOptions(ChartType).XAxis.MajorTickMark.rInterval = m_Options.XAxisMajorTickMarkInterval
                ChartOptions(ChartType).XAxis.IntervalOffset = m_Options.XAxisIntervalOffset
                ChartOptions(ChartType).XAxis.bEnableLabels = m_Options.XAxisLabelsEnabled
                ChartOptions(ChartType).XAxis.sLabelsFormat = m_Options.XAxisLabelsFormat

                'Y Axis
                ChartOptions(ChartType).YAxis.sTitle = m_Options.YAxisTitleText
                ChartOptions(ChartType).YAxis.TitleForeColor.R = m_Options.YAxisTitleColor.R
                ChartOptions(ChartType).YAxis.TitleForeColor.G = m_Options.YAxisTitleColor.G
                ChartOptions(ChartType).YAxis.TitleForeColor.B = m_Options.YAxisTitleColor.B
                ChartOptions(ChartType).YAxis.Scale.rMin = m_Options.YAxisMinimum
                ChartOptions(ChartType).YAxis.Scale.rMax = m_Options.YAxisMaximum
                ChartOptions(ChartType).YAxis.Scale.dInterval = m_Options.YAxisInterval
                ChartOptions(ChartType).YAxis.TitleFont = m_Options.YAxisTitleFont
                ChartOptions(ChartType).YAxis.LineColor.R = m_Options.YAxisLineColor.R
                ChartOptions(ChartType).YAxis.LineColor.G = m_Options.YAxisLineColor.G
                ChartOptions(ChartType).YAxis.LineColor.B = m_Options.YAxisLineColor.B
                ChartOptions(ChartType).YAxis.iLineWidth = m_Options.YAxisLineWidth
                ChartOptions(ChartType).YAxis.bIsMarginVisible = m_Options.YAxisIsMarginVisible
                ' The Y axis is stored as linear on every OK, regardless of the grid.
                ChartOptions(ChartType).YAxis.bIsLogarithmic = False
                ChartOptions(ChartType).YAxis.MinorGrid.bEnabled = m_Options.YAxisMinorGridEnabled
                ChartOptions(ChartType).YAxis.MinorGrid.rInterval = m_Options.YAxisMinorGridInterval
                ChartOptions(ChartType).YAxis.MinorGrid.iLineWidth = m_Options.YAxisMinorGridLineWidth
                ChartOptions(ChartType).YAxis.MinorGrid.LineDashStyle = m_Options.YAxisMinorGridLineDashStyle
                ChartOptions(ChartType).YAxis.MinorGrid.LineColor.R = m_Options.YAxisMinorGridLineColor.R
                ChartOptions(ChartType).YAxis.MinorGrid.LineColor.G = m_Options.YAxisMinorGridLineColor.G
                ChartOptions(ChartType).YAxis.MinorGrid.LineColor.B = m_Options.YAxisMinorGridLineColor.B
                ChartOptions(ChartType).YAxis.MajorGrid.bEnabled = m_Options.YAxisMajorGridEnabled
                ChartOptions(ChartType).YAxis.MajorGrid.rInterval = m_Options.YAxisMajorGridInterval
                ChartOptions(ChartType).YAxis.MajorGrid.iLineWidth = m_Options.YAxisMajorGridLineWidth
                ChartOptions(ChartType).YAxis.MajorGrid.LineDashStyle = m_Options.YAxisMajorGridLineDashStyle
                ChartOptions(ChartType).YAxis.MajorGrid.LineColor.R = m_Options.YAxisMajorGridLineColor.R
                ChartOptions(ChartType).YAxis.MajorGrid.LineColor.G = m_Options.YAxisMajorGridLineColor.G
                ChartOptions(ChartType).YAxis.MajorGrid.LineColor.B = m_Options.YAxisMajorGridLineColor.B
                ChartOptions(ChartType).YAxis.MinorTickMark.bEnabled = m_Options.YAxisMinorTickMarkEnabled
                ChartOptions(ChartType).YAxis.MinorTickMark.rInterval = m_Options.YAxisMinorTickMarkInterval
                ChartOptions(ChartType).YAxis.MajorTickMark.bEnabled = m_Options.YAxisMajorTickMarkEnabled
                ChartOptions(ChartType).YAxis.MajorTickMark.rInterval = m_Options.YAxisMajorTickMarkInterval
                ChartOptions(ChartType).YAxis.bEnableLabels = m_Options.YAxisLabelsEnabled
                ChartOptions(ChartType).YAxis.sLabelsFormat = m_Options.YAxisLabelsFormat

                'Y2 Axis
                ChartOptions(ChartType).Y2Axis.sTitle = m_Options.Y2AxisTitleText
                ChartOptions(ChartType).Y2Axis.TitleForeColor.R = m_Options.Y2AxisTitleColor.R
                ChartOptions(ChartType).Y2Axis.TitleForeColor.G = m_Options.Y2AxisTitleColor.G
                ChartOptions(ChartType).Y2Axis.TitleForeColor.B = m_Options.Y2AxisTitleColor.B
                ChartOptions(ChartType).Y2Axis.Scale.rMin = m_Options.Y2AxisMinimum
                ChartOptions(ChartType).Y2Axis.Scale.rMax = m_Options.Y2AxisMaximum
                ChartOptions(ChartType).Y2Axis.Scale.dInterval = m_Options.Y2AxisInterval
                ChartOptions(ChartType).Y2Axis.TitleFont = m_Options.Y2AxisTitleFont
                ChartOptions(ChartType).Y2Axis.LineColor.R = m_Options.Y2AxisLineColor.R
                ChartOptions(ChartType).Y2Axis.LineColor.G = m_Options.Y2AxisLineColor.G
                ChartOptions(ChartType).Y2Axis.LineColor.B = m_Options.Y2AxisLineColor.B
                ChartOptions(ChartType).Y2Axis.iLineWidth = m_Options.Y2AxisLineWidth
                ChartOptions(ChartType).Y2Axis.bIsMarginVisible = m_Options.Y2AxisIsMarginVisible
                ' The Y2 axis is likewise stored as linear on every OK.
                ChartOptions(ChartType).Y2Axis.bIsLogarithmic = False
                ChartOptions(ChartType).Y2Axis.MinorGrid.bEnabled = m_Options.Y2AxisMinorGridEnabled
                ChartOptions(ChartType).Y2Axis.MinorGrid.rInterval = m_Options.Y2AxisMinorGridInterval
                ChartOptions(ChartType).Y2Axis.MinorGrid.iLineWidth = m_Options.Y2AxisMinorGridLineWidth
                ChartOptions(ChartType).Y2Axis.MinorGrid.LineDashStyle = m_Options.Y2AxisMinorGridLineDashStyle
                ChartOptions(ChartType).Y2Axis.MinorGrid.LineColor.R = m_Options.Y2AxisMinorGridLineColor.R
                ChartOptions(ChartType).Y2Axis.MinorGrid.LineColor.G = m_Options.Y2AxisMinorGridLineColor.G
                ChartOptions(ChartType).Y2Axis.MinorGrid.LineColor.B = m_Options.Y2AxisMinorGridLineColor.B
                ChartOptions(ChartType).Y2Axis.MajorGrid.bEnabled = m_Options.Y2AxisMajorGridEnabled
                ChartOptions(ChartType).Y2Axis.MajorGrid.rInterval = m_Options.Y2AxisMajorGridInterval
                ChartOptions(ChartType).Y2Axis.MajorGrid.iLineWidth = m_Options.Y2AxisMajorGridLineWidth
                ChartOptions(ChartType).Y2Axis.MajorGrid.LineDashStyle = m_Options.Y2AxisMajorGridLineDashStyle
                ChartOptions(ChartType).Y2Axis.MajorGrid.LineColor.R = m_Options.Y2AxisMajorGridLineColor.R
                ChartOptions(ChartType).Y2Axis.MajorGrid.LineColor.G = m_Options.Y2AxisMajorGridLineColor.G
                ChartOptions(ChartType).Y2Axis.MajorGrid.LineColor.B = m_Options.Y2AxisMajorGridLineColor.B
                ChartOptions(ChartType).Y2Axis.MinorTickMark.bEnabled = m_Options.Y2AxisMinorTickMarkEnabled
                ChartOptions(ChartType).Y2Axis.MinorTickMark.rInterval = m_Options.Y2AxisMinorTickMarkInterval
                ChartOptions(ChartType).Y2Axis.MajorTickMark.bEnabled = m_Options.Y2AxisMajorTickMarkEnabled
                ChartOptions(ChartType).Y2Axis.MajorTickMark.rInterval = m_Options.Y2AxisMajorTickMarkInterval
                ChartOptions(ChartType).Y2Axis.bEnableLabels = m_Options.Y2AxisLabelsEnabled
                ChartOptions(ChartType).Y2Axis.sLabelsFormat = m_Options.Y2AxisLabelsFormat

                'Y Series
                ChartOptions(ChartType).YSeries.sName = m_Options.YSeriesName
                ChartOptions(ChartType).YSeries.iBorderWidth = m_Options.YSeriesBorderWidth
                ChartOptions(ChartType).YSeries.iShadowOffset = m_Options.YSeriesShadowOffset
                ChartOptions(ChartType).YSeries.LineColor.R = m_Options.YSeriesLineColor.R
                ChartOptions(ChartType).YSeries.LineColor.G = m_Options.YSeriesLineColor.G
                ChartOptions(ChartType).YSeries.LineColor.B = m_Options.YSeriesLineColor.B
                ChartOptions(ChartType).YSeries.Style = m_Options.YSeriesStyle
                ' Only a type allowed by bValidChartTypeSeriesY for this chart reaches the stored
                ' options.
                ChartOptions(ChartType).YSeries.Type = m_Options.YSeriesType
                ChartOptions(ChartType).YSeries.Labels.bShow = m_Options.YSeriesLabelShow
                ChartOptions(ChartType).YSeries.Labels.BackColor.R = m_Options.YSeriesLabelBackColor.R
                ChartOptions(ChartType).YSeries.Labels.BackColor.G = m_Options.YSeriesLabelBackColor.G
                ChartOptions(ChartType).YSeries.Labels.BackColor.B = m_Options.YSeriesLabelBackColor.B
                ChartOptions(ChartType).YSeries.Labels.BorderColor.R = m_Options.YSeriesLabelBorderColor.R
                ChartOptions(ChartType).YSeries.Labels.BorderColor.G = m_Options.YSeriesLabelBorderColor.G
                ChartOptions(ChartType).YSeries.Labels.BorderColor.B = m_Options.YSeriesLabelBorderColor.B
                ChartOptions(ChartType).YSeries.Labels.ForeColor.R = m_Options.YSeriesLabelForeColor.R
                ChartOptions(ChartType).YSeries.Labels.ForeColor.G = m_Options.YSeriesLabelForeColor.G
                ChartOptions(ChartType).YSeries.Labels.ForeColor.B = m_Options.YSeriesLabelForeColor.B
                ChartOptions(ChartType).YSeries.Labels.bSmartStyle = m_Options.YSeriesLabelSmartStyle
                ChartOptions(ChartType).YSeries.Labels.Font = m_Options.YSeriesLabelFont
                ChartOptions(ChartType).YSeries.Labels.iAngle = m_Options.YSeriesLabelAngle
                ChartOptions(ChartType).YSeries.Labels.sFormat = m_Options.YSeriesLabelFormat
                ChartOptions(ChartType).YSeries.Markers.Color.R = m_Options.YSeriesMarkerForeColor.R
                ChartOptions(ChartType).YSeries.Markers.Color.G = m_Options.YSeriesMarkerForeColor.G
                ChartOptions(ChartType).YSeries.Markers.Color.B = m_Options.YSeriesMarkerForeColor.B
                ChartOptions(ChartType).YSeries.Markers.BorderColor.R = m_Options.YSeriesMarkerBorderColor.R
                ChartOptions(ChartType).YSeries.Markers.BorderColor.G = m_Options.YSeriesMarkerBorderColor.G
                ChartOptions(ChartType).YSeries.Markers.BorderColor.B = m_Options.YSeriesMarkerBorderColor.B
                ChartOptions(ChartType).YSeries.Markers.iBorderWidth = m_Options.YSeriesMarkerBorderWidth
                ChartOptions(ChartType).YSeries.Markers.iSize = m_Options.YSeriesMarkerSize
                ChartOptions(ChartType).YSeries.Markers.Style = m_Options.YSeriesMarkerStyle

                'Y2 Series
                ChartOptions(ChartType).Y2Series.sName = m_Options.Y2SeriesName
                ChartOptions(ChartType).Y2Series.iBorderWidth = m_Options.Y2SeriesBorderWidth
                ChartOptions(ChartType).Y2Series.iShadowOffset = m_Options.Y2SeriesShadowOffset
                ChartOptions(ChartType).Y2Series.LineColor.R = m_Options.Y2SeriesLineColor.R
                ChartOptions(ChartType).Y2Series.LineColor.G = m_Options.Y2SeriesLineColor.G
                ChartOptions(ChartType).Y2Series.LineColor.B = m_Options.Y2SeriesLineColor.B
                ChartOptions(ChartType).Y2Series.Style = m_Options.Y2SeriesStyle
                ChartOptions(ChartType).Y2Series.Type = m_Options.Y2SeriesType
                ChartOptions(ChartType).Y2Series.Labels.bShow = m_Options.Y2SeriesLabelShow
                ChartOptions(ChartType).Y2Series.Labels.BackColor.R = m_Options.Y2SeriesLabelBackColor.R
                ChartOptions(ChartType).Y2Series.Labels.BackColor.G = m_Options.Y2SeriesLabelBackColor.G
                ChartOptions(ChartType).Y2Series.Labels.BackColor.B = m_Options.Y2SeriesLabelBackColor.B
                ChartOptions(ChartType).Y2Series.Labels.BorderColor.R = m_Options.Y2SeriesLabelBorderColor.R
                ChartOptions(ChartType).Y2Series.Labels.BorderColor.G = m_Options.Y2SeriesLabelBorderColor.G
                ChartOptions(ChartType).Y2Series.Labels.BorderColor.B = m_Options.Y2SeriesLabelBorderColor.B
                ChartOptions(ChartType).Y2Series.Labels.ForeColor.R = m_Options.Y2SeriesLabelForeColor.R
                ChartOptions(ChartType).Y2Series.Labels.ForeColor.G = m_Options.Y2SeriesLabelForeColor.G
                ChartOptions(ChartType).Y2Series.Labels.ForeColor.B = m_Options.Y2SeriesLabelForeColor.B
                ChartOptions(ChartType).Y2Series.Labels.bSmartStyle = m_Options.Y2SeriesLabelSmartStyle
                ChartOptions(ChartType).Y2Series.Labels.Font = m_Options.Y2SeriesLabelFont
                ChartOptions(ChartType).Y2Series.Labels.iAngle = m_Options.Y2SeriesLabelAngle
                ChartOptions(ChartType).Y2Series.Labels.sFormat = m_Options.Y2SeriesLabelFormat
                ChartOptions(ChartType).Y2Series.Markers.Color.R = m_Options.Y2SeriesMarkerForeColor.R
                ChartOptions(ChartType).Y2Series.Markers.Color.G = m_Options.Y2SeriesMarkerForeColor.G
                ChartOptions(ChartType).Y2Series.Markers.Color.B = m_Options.Y2SeriesMarkerForeColor.B
                ChartOptions(ChartType).Y2Series.Markers.BorderColor.R = m_Options.Y2SeriesMarkerBorderColor.R
                ChartOptions(ChartType).Y2Series.Markers.BorderColor.G = m_Options.Y2SeriesMarkerBorderColor.G
                ChartOptions(ChartType).Y2Series.Markers.BorderColor.B = m_Options.Y2SeriesMarkerBorderColor.B
                ChartOptions(ChartType).Y2Series.Markers.iBorderWidth = m_Options.Y2SeriesMarkerBorderWidth
                ChartOptions(ChartType).Y2Series.Markers.iSize = m_Options.Y2SeriesMarkerSize
                ChartOptions(ChartType).Y2Series.Markers.Style = m_Options.Y2SeriesMarkerStyle

                ' The redraw rereads the data file, so changes to the output since the form opened
                ' are shown as well.
                Select Case ChartType

                    Case CHtype.PlotFile
                        PlotFileChart()

                    Case CHtype.MaxFile
                        MaxFileChart()

                    Case CHtype.FlowSectorsConcentrations

                        FlowSectorsChart()

                    Case CHtype.FlowSectorsDistances

                        FlowSectorsChart()

                End Select

            Catch ex As Exception
                ' An error here stops the copy part-way; fields already assigned stay changed in
                ' ChartOptions.
                IssueErrorMessage("Error assigning chart options." & vbCrLf & ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Shows an information message only; nothing is printed.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        System.Windows.Forms.MessageBox.Show("This operation is not available during evaluation", "AERSCREEN Easy", _
             System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

    End Sub
    ''' <summary>
    ''' Shows an information message only; no image file is written.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        System.Windows.Forms.MessageBox.Show("This operation is not available during evaluation", "AERSCREEN Easy", _
             System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

    End Sub
    ''' <summary>
    ''' Shows an information message only; nothing is placed on the clipboard.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        System.Windows.Forms.MessageBox.Show("This operation is not available during evaluation", "AERSCREEN Easy", _
             System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)

    End Sub
End Class
