' Sets up the program's shared state at start-up and checks it before a run. Initialise builds
' folder and executable paths, then calls ApplyDefaultValues, LoadDefaultChartsOptions,
' DefineUnitsLabels and EnableDisableMenu in that order, so the shared module-level structures
' hold known values before any form reads them. EnableDisableMenu derives the main form's menu and
' toolbar states from the InputDefined flags, the source type and the terrain option, and keeps
' nothing itself, so it has to be run again whenever those values change. VerifyInput checks the
' shared Options and Source values and reports in a message box and the main display. ResetForms
' clears the input forms' text boxes, and WriteErrorLog appends exception details to a log file in
' the application data folder.
Imports System.IO

Module modSetup

    ''' <summary>
    ''' Initialise some variables
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Initialise()

        ProgramInfo.sAuthor = "Zalronia srl"
        ProgramInfo.sName = "AerscreenEZ"
        ProgramInfo.sVersion = "2017-06-09"
        ' The folder sits under the machine-wide common application data directory, so every user
        ' of the computer shares it. The trailing backslash matters: the samples folder, debug
        ' file and Setup folder are all appended to this path by plain string concatenation with
        ' no separator added.
        ProgramInfo.sApplicationFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zalronia\AerscreenEZ\"
        ProgramInfo.sSamplesFolder = ProgramInfo.sApplicationFolder & "Samples\"

        ProgramInfo.sDebugFile = ProgramInfo.sApplicationFolder & "AerscreenEZ_debug.txt"
        ' The user guide is looked up in a ug subfolder next to the running executable, not in the
        ' data folder, so it is found relative to the installation rather than the user data.
        ProgramInfo.sUserGuide = My.Application.Info.DirectoryPath & "\ug\" & "AERSCREEN_Easy_UserGuide.pdf"
        ' The folder must exist before ApplyDefaultValues runs, because that sub creates a Setup
        ' subfolder inside it, and WriteErrorLog opens its log file at this same location.
        ' Directory.CreateDirectory also creates any missing parent folders, so one call covers
        ' the whole chain.
        If (Not System.IO.Directory.Exists(ProgramInfo.sApplicationFolder)) Then System.IO.Directory.CreateDirectory(ProgramInfo.sApplicationFolder)

        ' Every external tool and both data files are expected in a usepa subfolder beside the
        ' executable. This prefix already ends with a backslash, so each path below is formed by
        ' simple concatenation.
        Dim sUSEPA As String = My.Application.Info.DirectoryPath & "\usepa\"

        Executables.sAERMAP = sUSEPA & "aermap.exe"
        Executables.sAERMOD = sUSEPA & "aermod.exe"
        Executables.sAERSCREEN = sUSEPA & "aerscreen.exe"
        Executables.sAERSURFACE = sUSEPA & "aersurface.exe"
        Executables.sConusLas = sUSEPA & "conus.las"
        Executables.sConusLos = sUSEPA & "conus.los"
        Executables.sBPIPPRM = sUSEPA & "bpipprm.exe"
        Executables.sMAKEMET = sUSEPA & "makemet.exe"
        ' The base name has no extension. sInput and sOutput start as Nothing, so any code reading
        ' them has to handle the unset case until they are assigned.
        Executables.sFileName = "ae_ez"
        Executables.sInput = Nothing
        Executables.sOutput = Nothing

        ' The order matters. ApplyDefaultValues clears every InputDefined flag before
        ' EnableDisableMenu reads them, so the menus are computed for a fresh project.
        ApplyDefaultValues()
        LoadDefaultChartsOptions()
        DefineUnitsLabels()
        ' With all flags False, tracing EnableDisableMenu leaves only the Options menu item and
        ' toolbar button enabled. Source, meteorology, receptors, chemistry, building, fumigation,
        ' terrain, verify, prepare, run and output all stay disabled.
        EnableDisableMenu()

    End Sub

    ''' <summary>
    ''' Apply default values to variables
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ApplyDefaultValues()

        ' Resets every shared structure to a fresh-project state. Assigning Nothing to a Double or
        ' Integer field stores 0, and to a String field stores a null reference. As a result,
        ' VerifyInput's "<= 0" tests flag any numeric input that was never entered.
        ChkVrs.bKnownUser = False
        ChkVrs.bMaintenance = False
        ChkVrs.bNetError = False
        ChkVrs.sDescription = String.Empty
        ChkVrs.sVersion = String.Empty
        ChkVrs.sVersionFile = "aerscreenez_version.html"
        ChkVrs.sRemotePath = "https://www.zalronia.com/products/"
        ChkVrs.sRemoteSetup = "AerscreenEZ_Setup_FULL.exe"
        ChkVrs.sUsList = "aerscreenez_pccodes.db"
        ' The local Setup folder is placed inside the application folder, which Initialise creates
        ' first. If this sub is called on its own, CreateDirectory still builds any missing
        ' parent.
        ChkVrs.sLocalPath = ProgramInfo.sApplicationFolder & "Setup\"
        If (Not Directory.Exists(ChkVrs.sLocalPath)) Then Directory.CreateDirectory(ChkVrs.sLocalPath)

        ' All input sections start as undefined. EnableDisableMenu gates the menus on these flags,
        ' so clearing them here locks every section except Options until the user completes them
        ' again.
        InputDefined.bBuilding = False
        InputDefined.bChemistry = False
        InputDefined.bMeteorology = False
        InputDefined.bOptions = False
        InputDefined.bReceptors = False
        InputDefined.bSource = False
        InputDefined.bTerrain = False
        InputDefined.bInputPrepared = False

        ' The output directory and run title are set to empty strings rather than Nothing because
        ' VerifyInput calls Trim on both, which would fail on a null reference.
        Options.sOutputDirectory = String.Empty
        Options.sRunTitle = String.Empty
        ' Population becomes 0. VerifyInput rejects that value whenever land use is Urban, so an
        ' urban run always needs an entered population.
        Options.iPopulation = Nothing
        ' Choices are stored as enum member names, for example Units.Metric.ToString gives
        ' "Metric", and are compared as strings elsewhere. Renaming an enum member therefore
        ' changes the stored and compared value.
        Options.sUnits = Units.Metric.ToString
        Options.sLandUse = LandUse.Rural.ToString
        Options.bUseTerrain = False
        Options.sCoordinateType = CoordinateTypes.UTM.ToString
        Options.bDebug = False

        ' Exit velocity is the default way of describing stack flow. Until bUseVelocity is
        ' cleared, VerifyInput checks dStackExitVelocity and ignores dStackFlowRate.
        Source.bUseVelocity = True
        ' Under the emission temperature option, VerifyInput tests dStackTemperature. The
        ' temperature difference field is only tested when the temperature difference option is
        ' chosen.
        Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString
        Source.dEmissionRate = Nothing
        Source.dStackHeight = Nothing
        Source.dStackDiameter = Nothing
        Source.dStackTemperature = Nothing
        Source.dStackTemperatureDifference = Nothing
        Source.dStackExitVelocity = Nothing
        Source.dStackFlowRate = Nothing
        Source.dTotalHeatReleaseRate = Nothing
        Source.dHeatLossFraction = Nothing
        Source.dCenterVolumeHeight = Nothing
        Source.dInitialLateralDimension = Nothing
        Source.dInitialVerticalDimension = Nothing
        Source.dInitialVerticalDimension = Nothing
        Source.dReleaseHeight = Nothing
        Source.dFirstSize = Nothing
        Source.dSecondSize = Nothing
        Source.dRadius = Nothing
        Fumigation.bInverseFumigation = False
        Fumigation.bShorelineFumigation = False
        Fumigation.bShorelineDirection = False
        Fumigation.dShorelineDirection = Nothing
        Fumigation.dShorelineDistance = Nothing
        BuildingDownwash.bBPIPPRM = False
        BuildingDownwash.bGeometry = False
        ' bNotUsed starts True. For a source without terrain, this alone satisfies the first
        ' action-enabling branch in EnableDisableMenu, so building data is not required by
        ' default.
        BuildingDownwash.bNotUsed = True
        BuildingDownwash.dBuildingHeight = Nothing
        BuildingDownwash.dBuildingMaximumDimension = Nothing
        BuildingDownwash.dBuildingMinimumDimension = Nothing
        BuildingDownwash.dAngleToNorth = Nothing
        BuildingDownwash.dStackDirection = Nothing
        BuildingDownwash.dStackDistance = Nothing
        Chemistry.bNotUsed = True
        Chemistry.bOLM = False
        Chemistry.bPVMRM = False
        Chemistry.sOzoneUnits = OzoneUnits.ugm3.ToString
        Chemistry.dOzoneConcentration = Nothing
        Chemistry.dNO2NOXRatio = Nothing

        ' Meteorology starts in manual mode, with both the profile and surface-tool options off.
        ' The anemometer height, temperature bounds and minimum wind speed get concrete non-zero
        ' defaults instead of 0.
        Meteorology.bManual = True
        Meteorology.bProfile = False
        Meteorology.bAERSURFACE = False
        Meteorology.dAnemometerHeight = 10
        Meteorology.dMaxT = 310
        Meteorology.dMinT = 250
        Meteorology.dMinWS = 0.5
        Meteorology.sAERSURFACE = String.Empty
        ' sMoisture, sSurface and sSeasons must already be filled when this sub runs. sSurface
        ' needs at least six entries because index 5 is read, and the other two need at least one.
        Meteorology.sMoistureProfile = sMoisture(0)
        Meteorology.sSurfaceProfile = sSurface(5)
        Meteorology.sSeason = sSeasons(0)
        Meteorology.dAlbedo = Nothing
        Meteorology.dBowenRatio = Nothing
        Meteorology.dRoughness = Nothing
        Meteorology.bAdjustUstar = False

        ' The source base elevation defaults to the entered option, not the other one. Datum,
        ' terrain file format and units are stored as enum names, like the other choice fields.
        Terrain.bSourceBaseAERMAP = False
        Terrain.bSourceBaseEntered = True
        Terrain.dSourceBaseHeight = Nothing
        Terrain.iTerrainFiles = Nothing
        Terrain.sDatum = Datum.NAD83.ToString
        Terrain.sTerrainFormat = TerrainFileFormat.DEM.ToString
        Terrain.iSourceUTM = 30
        Terrain.sUnits = TerrainUnits.METERS.ToString
        Terrain.dSourceX = Nothing
        Terrain.dSourceY = Nothing
        Terrain.iSourceUTM = Nothing

        Receptors.bUseDiscreteReceptors = False
        Receptors.bUseExternalFile = False
        Receptors.bInsertManually = False
        Receptors.sDiscreteReceptorsFile = String.Empty
        Receptors.bFlagpole = False
        Receptors.dFlagpoleHeight = Nothing
        Receptors.dMinimumDistanceToAmbientAir = 1
        ' bUseTerrain was set False a few lines above, so running this sub always stores 5000. The
        ' 10000 value applies only when terrain use is on at the moment of the test.
        If Options.bUseTerrain Then Receptors.dProbeDistance = 10000 Else Receptors.dProbeDistance = 5000
        Receptors.iDiscreteReceptors = Nothing
        Receptors.sDistanceUnits = DistanceUnits.meters.ToString

    End Sub

    ''' <summary>
    ''' Clears the text boxes of each of the seven input forms in turn. Referring to a form by its
    ''' class name uses its default instance, which is created on first access if needed. The module
    ''' variables are not reset here; ApplyDefaultValues does that.
    ''' </summary>
    Public Sub ResetForms()
        ResetTextFields(frmOptions)
        ResetTextFields(frmSource)
        ResetTextFields(frmMeteorology)
        ResetTextFields(frmBuildingDownwash)
        ResetTextFields(frmChemistry)
        ResetTextFields(frmTerrain)
        ResetTextFields(frmReceptors)
    End Sub

    ''' <summary>
    ''' Clear the text boxes of a form
    ''' </summary>
    ''' <remarks>Only the controls placed directly on the form are checked.</remarks>
    Public Sub ResetTextFields(frm As Form)

        For Each ctrl As Control In frm.Controls
            ' The Try sits inside the loop so that a failure on one control is reported and the
            ' remaining controls are still cleared.
            Try
                If TypeOf ctrl Is TextBox Then DirectCast(ctrl, TextBox).Clear()
            Catch ex As Exception
                ' The error is prefixed with the sub name and shown through IssueErrorMessage
                ' instead of being rethrown, so the caller carries on.
                IssueErrorMessage("ResetTextFields" & vbNewLine & ex.Message)
            End Try
        Next ctrl

    End Sub

    ''' <summary>
    ''' Define labels for units
    ''' </summary>
    ''' <remarks>Labels are stored in hashtables keyed by the names of Variables</remarks>
    ''' <example>modDeclarations.Variables.Height.ToString() Will be converted to Height</example>
    Public Sub DefineUnitsLabels()

        'Create the tables of unit labels
        MetricUnitsTable = New Collections.Hashtable
        ' Both tables are rebuilt on every call. Without fresh instances, a second call would add
        ' keys that already exist, and Hashtable.Add would throw ArgumentException.
        EnglishUnitsTable = New Collections.Hashtable

        'Write common variables for either metric and english systems
        MetricUnitsTable.Add(Variables.Height.ToString, "m")
        MetricUnitsTable.Add(Variables.Distance.ToString, "m")
        MetricUnitsTable.Add(Variables.Length.ToString, "m")
        MetricUnitsTable.Add(Variables.StackDiameter.ToString, "m")
        MetricUnitsTable.Add(Variables.Temperature.ToString, "K")
        ' Heat release rate and direction carry the same label in both systems, so switching units
        ' leaves those labels unchanged.
        MetricUnitsTable.Add(Variables.HeatReleaseRate.ToString, "cal/s")
        MetricUnitsTable.Add(Variables.Direction.ToString, "deg")
        MetricUnitsTable.Add(Variables.EmissionRate.ToString, "g/s")
        MetricUnitsTable.Add(Variables.FlowRate.ToString, "m3/h")
        MetricUnitsTable.Add(Variables.ExitVelocity.ToString, "m/s")

        ' The English table holds nine labels, one fewer than the metric table. It has no
        ' ExitVelocity key, so reading that key from it returns Nothing.
        EnglishUnitsTable.Add(Variables.Height.ToString, "ft")
        EnglishUnitsTable.Add(Variables.Distance.ToString, "ft")
        EnglishUnitsTable.Add(Variables.Length.ToString, "ft")
        ' Stack diameter is labelled in inches here, while Height, Distance and Length use feet,
        ' so its label differs from the other English lengths.
        EnglishUnitsTable.Add(Variables.StackDiameter.ToString, "in")
        ' Temperature switches from kelvin to Fahrenheit, and emission rate and flow rate also
        ' change labels. A metric/English toggle alters five of the shared keys: Height, Distance,
        ' Length, StackDiameter and Temperature, plus EmissionRate and FlowRate.
        EnglishUnitsTable.Add(Variables.Temperature.ToString, "F")
        EnglishUnitsTable.Add(Variables.HeatReleaseRate.ToString, "cal/s")
        EnglishUnitsTable.Add(Variables.Direction.ToString, "deg")
        EnglishUnitsTable.Add(Variables.EmissionRate.ToString, "lb/hr")
        EnglishUnitsTable.Add(Variables.FlowRate.ToString, "ACFM")

    End Sub

    ''' <summary>
    ''' Load default charts options
    ''' </summary>
    ''' <remarks>Charts options are stored in modDeclarations.ChartOptions array. Each element contains default optons for a given chart.</remarks>
    Private Sub LoadDefaultChartsOptions()

        ' Four charts share these defaults. ChartOptions needs at least four elements, and the
        ' CHtype members used after the loop must fall in 0 to 3 to receive them. Each pass
        ' creates six new Font objects, 24 in all, so no chart shares a font with another.
        For index As Integer = 0 To iMaxChartTypes - 1

            ' Colours are assigned one component at a time, so every colour field must be a
            ' structure with writable R, G and B members. The pattern used below is 0,0,0 for
            ' black text and 255,255,255 for white backgrounds and borders.
            ChartOptions(index).bShowTitle = True
            ChartOptions(index).cTitleColor.R = 0
            ChartOptions(index).cTitleColor.G = 0
            ChartOptions(index).cTitleColor.B = 0
            ChartOptions(index).cTitleBorderColor.R = 255
            ChartOptions(index).cTitleBorderColor.G = 255
            ChartOptions(index).cTitleBorderColor.B = 255
            ChartOptions(index).cTitleBackColor.R = 255
            ChartOptions(index).cTitleBackColor.G = 255
            ChartOptions(index).cTitleBackColor.B = 255
            ChartOptions(index).cTitleFont = New Font("Arial", 16, FontStyle.Bold)
            ChartOptions(index).sTitleTooltip = String.Empty
            ChartOptions(index).cTitleAlignment = ContentAlignment.MiddleCenter
            ' The title is docked at the top, outside the plotting area, with no border width or
            ' offset.
            ChartOptions(index).cTitleDocking = Windows.Forms.DataVisualization.Charting.Docking.Top
            ChartOptions(index).bTitleInsideChartArea = False
            ChartOptions(index).iTitleDockingOffset = 0
            ChartOptions(index).iTitleBorderWidth = 0
            ChartOptions(index).cTitleTextStyle = Windows.Forms.DataVisualization.Charting.TextStyle.Default
            ChartOptions(index).bHasTitle = True

            ChartOptions(index).bShowLegend = True
            ' Unlike the title, the legend is drawn inside the chart area, docked on the right,
            ' with its items laid out in a row.
            ChartOptions(index).bLegendInsideChartArea = True
            ChartOptions(index).cLegendBackColor.R = 255
            ChartOptions(index).cLegendBackColor.G = 255
            ChartOptions(index).cLegendBackColor.B = 255
            ChartOptions(index).cLegendBorderColor.R = 255
            ChartOptions(index).cLegendBorderColor.G = 255
            ChartOptions(index).cLegendBorderColor.B = 255
            ChartOptions(index).cLegendDocking = Windows.Forms.DataVisualization.Charting.Docking.Right
            ChartOptions(index).cLegendFont = New Font("Arial", 10, FontStyle.Regular)
            ChartOptions(index).cLegendShadowColor.R = 255
            ChartOptions(index).cLegendShadowColor.G = 255
            ChartOptions(index).cLegendShadowColor.B = 255
            ChartOptions(index).cLegendStyle = Windows.Forms.DataVisualization.Charting.LegendStyle.Row
            ChartOptions(index).cLegendTitleBackColor.R = 255
            ChartOptions(index).cLegendTitleBackColor.G = 255
            ChartOptions(index).cLegendTitleBackColor.B = 255
            ChartOptions(index).cLegendTitleForeColor.R = 0
            ChartOptions(index).cLegendTitleForeColor.G = 0
            ChartOptions(index).cLegendTitleForeColor.B = 0
            ChartOptions(index).cLegendTitleFont = New Font("Arial", 12, FontStyle.Regular)
            ChartOptions(index).iLegendBorderWidth = 0
            ChartOptions(index).iLegendShadowOffset = 0
            ' The legend title is a fixed placeholder string. None of the chart-specific blocks
            ' after the loop replaces it.
            ChartOptions(index).sLegendTitle = "Legend title here"
            ChartOptions(index).bHasLegend = True

            ' Logarithmic scaling is off, but base 10 is already stored, so turning bIsLogarithmic
            ' on needs no other change. The interval is Nothing, which is 0 for a number.
            ChartOptions(index).XAxis.Scale.dInterval = Nothing
            ChartOptions(index).XAxis.bIsLogarithmic = False
            ChartOptions(index).XAxis.bIsMarginVisible = False
            ChartOptions(index).XAxis.rLogarithmBase = 10
            ChartOptions(index).XAxis.bReverse = False
            ChartOptions(index).XAxis.iLineWidth = 1
            ChartOptions(index).XAxis.LineColor.R = 0
            ChartOptions(index).XAxis.LineColor.G = 0
            ChartOptions(index).XAxis.LineColor.B = 0
            ' The major grid is on in light grey (200,200,200) with width 1. The minor grid is
            ' configured the same way but disabled, so enabling it needs no further settings.
            ChartOptions(index).XAxis.MajorGrid.bEnabled = True
            ChartOptions(index).XAxis.MajorGrid.iLineWidth = 1
            ChartOptions(index).XAxis.MajorGrid.LineColor.R = 200
            ChartOptions(index).XAxis.MajorGrid.LineColor.G = 200
            ChartOptions(index).XAxis.MajorGrid.LineColor.B = 200
            ChartOptions(index).XAxis.MajorGrid.LineDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).XAxis.MinorGrid.bEnabled = False
            ChartOptions(index).XAxis.MinorGrid.iLineWidth = 1
            ChartOptions(index).XAxis.MinorGrid.LineColor.R = 200
            ChartOptions(index).XAxis.MinorGrid.LineColor.G = 200
            ChartOptions(index).XAxis.MinorGrid.LineColor.B = 200
            ChartOptions(index).XAxis.MinorGrid.LineDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).XAxis.MajorTickMark.bEnabled = True
            ChartOptions(index).XAxis.MinorTickMark.bEnabled = False
            ChartOptions(index).XAxis.TitleFont = New Font("Arial", 10, FontStyle.Regular)
            ChartOptions(index).XAxis.TitleForeColor.R = 0
            ChartOptions(index).XAxis.TitleForeColor.G = 0
            ChartOptions(index).XAxis.TitleForeColor.B = 0
            ChartOptions(index).XAxis.bEnableLabels = True
            ' "f1" is the .NET fixed-point format with one decimal place; for example, 12.345 is
            ' shown as "12.3". The Y axis, the secondary axis and both series labels use the same
            ' format.
            ChartOptions(index).XAxis.sLabelsFormat = "f1"
            ChartOptions(index).XAxis.Scale.rMin = -999
            ChartOptions(index).XAxis.Scale.rMax = -999
            ChartOptions(index).bHasXAxis = True

            ChartOptions(index).YAxis.Scale.dInterval = Nothing
            ChartOptions(index).YAxis.bIsLogarithmic = False
            ChartOptions(index).YAxis.bIsMarginVisible = False
            ChartOptions(index).YAxis.rLogarithmBase = 10
            ChartOptions(index).YAxis.bReverse = False
            ChartOptions(index).YAxis.iLineWidth = 1
            ChartOptions(index).YAxis.LineColor.R = 0
            ChartOptions(index).YAxis.LineColor.G = 0
            ChartOptions(index).YAxis.LineColor.B = 0
            ChartOptions(index).YAxis.MajorGrid.bEnabled = True
            ChartOptions(index).YAxis.MajorGrid.iLineWidth = 1
            ChartOptions(index).YAxis.MajorGrid.LineColor.R = 200
            ChartOptions(index).YAxis.MajorGrid.LineColor.G = 200
            ChartOptions(index).YAxis.MajorGrid.LineColor.B = 200
            ChartOptions(index).YAxis.MajorGrid.LineDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).YAxis.MinorGrid.bEnabled = False
            ChartOptions(index).YAxis.MinorGrid.iLineWidth = 1
            ChartOptions(index).YAxis.MinorGrid.LineColor.R = 200
            ChartOptions(index).YAxis.MinorGrid.LineColor.G = 200
            ChartOptions(index).YAxis.MinorGrid.LineColor.B = 200
            ChartOptions(index).YAxis.MinorGrid.LineDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).YAxis.MajorTickMark.bEnabled = True
            ChartOptions(index).YAxis.MinorTickMark.bEnabled = False
            ChartOptions(index).YAxis.TitleFont = New Font("Arial", 10, FontStyle.Regular)
            ChartOptions(index).YAxis.TitleForeColor.R = 0
            ChartOptions(index).YAxis.TitleForeColor.G = 0
            ChartOptions(index).YAxis.TitleForeColor.B = 0
            ChartOptions(index).YAxis.bEnableLabels = True
            ChartOptions(index).YAxis.sLabelsFormat = "f1"
            ChartOptions(index).YAxis.Scale.rMin = -999
            ChartOptions(index).YAxis.Scale.rMax = -999
            ChartOptions(index).bHasYAxis = True

            ChartOptions(index).Y2Axis.Scale.dInterval = Nothing
            ChartOptions(index).Y2Axis.bIsLogarithmic = False
            ChartOptions(index).Y2Axis.bIsMarginVisible = False
            ChartOptions(index).Y2Axis.rLogarithmBase = 10
            ChartOptions(index).Y2Axis.bReverse = False
            ChartOptions(index).Y2Axis.iLineWidth = 1
            ChartOptions(index).Y2Axis.LineColor.R = 0
            ChartOptions(index).Y2Axis.LineColor.G = 0
            ChartOptions(index).Y2Axis.LineColor.B = 0
            ChartOptions(index).Y2Axis.MajorGrid.bEnabled = True
            ChartOptions(index).Y2Axis.MajorGrid.iLineWidth = 1
            ChartOptions(index).Y2Axis.MajorGrid.LineColor.R = 200
            ChartOptions(index).Y2Axis.MajorGrid.LineColor.G = 200
            ChartOptions(index).Y2Axis.MajorGrid.LineColor.B = 200
            ChartOptions(index).Y2Axis.MajorGrid.LineDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).Y2Axis.MinorGrid.bEnabled = False
            ChartOptions(index).Y2Axis.MinorGrid.iLineWidth = 1
            ChartOptions(index).Y2Axis.MinorGrid.LineColor.R = 200
            ChartOptions(index).Y2Axis.MinorGrid.LineColor.G = 200
            ChartOptions(index).Y2Axis.MinorGrid.LineColor.B = 200
            ChartOptions(index).Y2Axis.MinorGrid.LineDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).Y2Axis.MajorTickMark.bEnabled = True
            ChartOptions(index).Y2Axis.MinorTickMark.bEnabled = False
            ChartOptions(index).Y2Axis.TitleFont = New Font("Arial", 10, FontStyle.Regular)
            ChartOptions(index).Y2Axis.TitleForeColor.R = 0
            ChartOptions(index).Y2Axis.TitleForeColor.G = 0
            ChartOptions(index).Y2Axis.TitleForeColor.B = 0
            ChartOptions(index).Y2Axis.bEnableLabels = True
            ChartOptions(index).Y2Axis.sLabelsFormat = "f1"

            ' The main series defaults to a solid red line of width 5 with blue circle markers of
            ' size 10. Its name and chart type are set per chart after the loop, not here.
            ChartOptions(index).YSeries.iBorderWidth = 5
            ChartOptions(index).YSeries.iShadowOffset = 0
            ChartOptions(index).YSeries.LineColor.R = 255
            ChartOptions(index).YSeries.LineColor.G = 0
            ChartOptions(index).YSeries.LineColor.B = 0
            ChartOptions(index).YSeries.Style = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).YSeries.Labels.bShow = False
            ChartOptions(index).YSeries.Labels.BackColor.R = 255
            ChartOptions(index).YSeries.Labels.BackColor.G = 255
            ChartOptions(index).YSeries.Labels.BackColor.B = 255
            ChartOptions(index).YSeries.Labels.BorderColor.R = 255
            ChartOptions(index).YSeries.Labels.BorderColor.G = 255
            ChartOptions(index).YSeries.Labels.BorderColor.B = 255
            ChartOptions(index).YSeries.Labels.ForeColor.R = 0
            ChartOptions(index).YSeries.Labels.ForeColor.G = 0
            ChartOptions(index).YSeries.Labels.ForeColor.B = 0
            ChartOptions(index).YSeries.Labels.bSmartStyle = False
            ChartOptions(index).YSeries.Labels.Font = New Font("Arial", 8, FontStyle.Regular)
            ChartOptions(index).YSeries.Labels.iAngle = 0
            ChartOptions(index).YSeries.Labels.sFormat = "f1"
            ChartOptions(index).YSeries.Markers.Color.R = 0
            ChartOptions(index).YSeries.Markers.Color.G = 0
            ChartOptions(index).YSeries.Markers.Color.B = 255
            ChartOptions(index).YSeries.Markers.BorderColor.R = 255
            ChartOptions(index).YSeries.Markers.BorderColor.G = 255
            ChartOptions(index).YSeries.Markers.BorderColor.B = 255
            ChartOptions(index).YSeries.Markers.iBorderWidth = 0
            ChartOptions(index).YSeries.Markers.iSize = 10
            ChartOptions(index).YSeries.Markers.Style = Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
            ChartOptions(index).bHasYSeries = True

            ' The secondary series gets the same styling as the main one. Unlike YSeries, its name
            ' and FastLine type are fixed inside the loop.
            ChartOptions(index).Y2Series.iBorderWidth = 5
            ChartOptions(index).Y2Series.iShadowOffset = 0
            ChartOptions(index).Y2Series.LineColor.R = 255
            ChartOptions(index).Y2Series.LineColor.G = 0
            ChartOptions(index).Y2Series.LineColor.B = 0
            ChartOptions(index).Y2Series.Style = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
            ChartOptions(index).Y2Series.Labels.bShow = False
            ChartOptions(index).Y2Series.Labels.BackColor.R = 255
            ChartOptions(index).Y2Series.Labels.BackColor.G = 255
            ChartOptions(index).Y2Series.Labels.BackColor.B = 255
            ChartOptions(index).Y2Series.Labels.BorderColor.R = 255
            ChartOptions(index).Y2Series.Labels.BorderColor.G = 255
            ChartOptions(index).Y2Series.Labels.BorderColor.B = 255
            ChartOptions(index).Y2Series.Labels.ForeColor.R = 0
            ChartOptions(index).Y2Series.Labels.ForeColor.G = 0
            ChartOptions(index).Y2Series.Labels.ForeColor.B = 0
            ChartOptions(index).Y2Series.Labels.bSmartStyle = False
            ChartOptions(index).Y2Series.Labels.Font = New Font("Arial", 8, FontStyle.Regular)
            ChartOptions(index).Y2Series.Labels.iAngle = 0
            ChartOptions(index).Y2Series.Labels.sFormat = "f1"
            ChartOptions(index).Y2Series.Markers.Color.R = 0
            ChartOptions(index).Y2Series.Markers.Color.G = 0
            ChartOptions(index).Y2Series.Markers.Color.B = 255
            ChartOptions(index).Y2Series.Markers.BorderColor.R = 255
            ChartOptions(index).Y2Series.Markers.BorderColor.G = 255
            ChartOptions(index).Y2Series.Markers.BorderColor.B = 255
            ChartOptions(index).Y2Series.Markers.iBorderWidth = 0
            ChartOptions(index).Y2Series.Markers.iSize = 10
            ChartOptions(index).Y2Series.Markers.Style = Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
            ChartOptions(index).Y2Series.sName = "Series2"
            ChartOptions(index).Y2Series.Type = Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine

            ' The secondary axis and series are fully styled, but bHasY2Series and bHasY2Axis are
            ' False. By default, charts therefore carry only the primary series and axes.
            ChartOptions(index).Y2Axis.sTitle = String.Empty
            ChartOptions(index).Y2Axis.Scale.rMin = -999
            ChartOptions(index).Y2Axis.Scale.rMax = -999
            ChartOptions(index).bHasY2Series = False
            ChartOptions(index).bHasY2Axis = False

        Next index

        ' These per-chart settings run after the loop so they fill in fields the loop leaves
        ' unset. CHtype members index ChartOptions directly. The plot file and maximum file charts
        ' draw points against distance.
        ChartOptions(CHtype.PlotFile).sTitle = "Plot file"
        ChartOptions(CHtype.PlotFile).YSeries.sName = "Concentration"
        ChartOptions(CHtype.PlotFile).YSeries.Type = DataVisualization.Charting.SeriesChartType.Point
        ChartOptions(CHtype.PlotFile).XAxis.sTitle = "Distance (m)"
        ChartOptions(CHtype.PlotFile).YAxis.sTitle = "Concentration"

        ChartOptions(CHtype.MaxFile).sTitle = "Maximum concentrations"
        ChartOptions(CHtype.MaxFile).YSeries.sName = "Concentration"
        ChartOptions(CHtype.MaxFile).YSeries.Type = DataVisualization.Charting.SeriesChartType.Point
        ChartOptions(CHtype.MaxFile).XAxis.sTitle = "Distance (m)"
        ChartOptions(CHtype.MaxFile).YAxis.sTitle = "Concentration"

        ChartOptions(CHtype.FlowSectorsConcentrations).sTitle = "Maximum concentrations"
        ChartOptions(CHtype.FlowSectorsConcentrations).YSeries.sName = "Concentration"
        ' For the two polar charts, the X axis title names the plotted value and the Y axis title
        ' the flow sector angle in degrees.
        ChartOptions(CHtype.FlowSectorsConcentrations).YSeries.Type = DataVisualization.Charting.SeriesChartType.Polar
        ChartOptions(CHtype.FlowSectorsConcentrations).XAxis.sTitle = "Concentration (ug/m3)"
        ChartOptions(CHtype.FlowSectorsConcentrations).YAxis.sTitle = "Flow sector (deg)"

        ChartOptions(CHtype.FlowSectorsDistances).sTitle = "Impact distance"
        ChartOptions(CHtype.FlowSectorsDistances).YSeries.sName = "Distance"
        ChartOptions(CHtype.FlowSectorsDistances).YSeries.Type = DataVisualization.Charting.SeriesChartType.Polar
        ChartOptions(CHtype.FlowSectorsDistances).XAxis.sTitle = "Distance (m)"
        ChartOptions(CHtype.FlowSectorsDistances).YAxis.sTitle = "Flow sector (deg)"

    End Sub

    ''' <summary>
    ''' Recomputes the enabled state of each main-form menu item together with its matching toolbar
    ''' button. Each pair is given the same value, so they can never disagree after a call.
    ''' </summary>
    Friend Sub EnableDisableMenu()

        With frmMain

            .mnuOptions.Enabled = True
            .tsbOptions.Enabled = True

            ' Source and meteorology only require Options. Receptors require both Options and
            ' Source, so a user must define a source before placing receptors.
            .mnuSource.Enabled = InputDefined.bOptions
            .tsbSource.Enabled = InputDefined.bOptions
            .mnuMeteorology.Enabled = InputDefined.bOptions
            .tsbMeteorology.Enabled = InputDefined.bOptions
            .mnuReceptors.Enabled = InputDefined.bOptions And InputDefined.bSource
            .tsbReceptors.Enabled = InputDefined.bOptions And InputDefined.bSource

            'Building and Fumigation are used only for POINT, POINTCAP, POINTHOR and FLARE
            'sources
            If InputDefined.bSource And _
                (Source.sSourceType = Sources.POINT.ToString _
                Or Source.sSourceType = Sources.POINTCAP.ToString _
                Or Source.sSourceType = Sources.POINTHOR.ToString _
                Or Source.sSourceType = Sources.FLARE.ToString) Then

                .mnuBuilding.Enabled = True
                .tsbBuilding.Enabled = True
                .mnuFumigation.Enabled = True
                .tsbFumigation.Enabled = True

            Else

                ' This branch also covers a source that is not yet defined. Building and
                ' fumigation therefore stay locked until the source form is completed, even when a
                ' point-type source is already selected.
                .mnuBuilding.Enabled = False
                .tsbBuilding.Enabled = False
                .mnuFumigation.Enabled = False
                .tsbFumigation.Enabled = False

            End If

            'Terrain is used only for POINT, POINTCAP, POINTHOR, VOLUME, PITLINE and FLARE sources
            If (InputDefined.bSource _
                And Options.bUseTerrain _
                And Source.sSourceType <> Sources.AREA.ToString) Then

                ' Only the AREA name is excluded here. Any other source type value, AREACIRC
                ' included, enables terrain when the source is defined and terrain use is on. For
                ' example, a VOLUME source with terrain on enables the terrain entries.
                .mnuTerrain.Enabled = True
                .tsbTerrain.Enabled = True

            Else

                .mnuTerrain.Enabled = False
                .tsbTerrain.Enabled = False

            End If

            ' Chemistry depends only on Options being defined and ignores the source state.
            .mnuChemistry.Enabled = InputDefined.bOptions
            .tsbChemistry.Enabled = InputDefined.bOptions

            ' The branches are tested in order, and any one of them enables the actions. The first
            ' covers a defined source with no terrain needed and no building. The second covers
            ' the same case with building data defined. The third covers an AREA source with
            ' receptors defined. The fourth covers terrain and receptors both defined. Example: a
            ' POINT source with terrain on and bTerrain True stays disabled until bReceptors is
            ' set, which then matches the fourth branch.
            Dim bEnableActions As Boolean = False

            If (InputDefined.bSource _
            And (Not Options.bUseTerrain Or Source.sSourceType = Sources.AREA.ToString) _
            And BuildingDownwash.bNotUsed) Then

                bEnableActions = True

            ElseIf (InputDefined.bSource _
                And (Not Options.bUseTerrain Or Source.sSourceType = Sources.AREA.ToString) _
                And InputDefined.bBuilding) Then

                bEnableActions = True

            ElseIf (InputDefined.bSource _
                And Source.sSourceType = Sources.AREA.ToString _
                And InputDefined.bReceptors) Then

                bEnableActions = True

            ElseIf (InputDefined.bSource _
                And InputDefined.bTerrain _
                And InputDefined.bReceptors) Then

                bEnableActions = True

            End If

            ' Verify and Prepare input share one flag. Run depends only on bInputPrepared, so it
            ' can be enabled even when bEnableActions is False.
            .mnuActions.Enabled = bEnableActions
            .tsbVerify.Enabled = bEnableActions

            .mnuVerify.Enabled = bEnableActions

            .tsbPrepareInput.Enabled = bEnableActions
            .mnuPrepareInput.Enabled = bEnableActions

            .tsbRun.Enabled = InputDefined.bInputPrepared
            .mnuRun.Enabled = InputDefined.bInputPrepared

            ' This sub never enables the output menu; it always ends up disabled after a call.
            .mnuOutput.Enabled = False

        End With

    End Sub

    ''' <summary>
    ''' Verify integrity of input data
    ''' </summary>
    ''' <remarks>This report only if something is missing, not if input is new</remarks>
    Friend Sub VerifyInput()

        ' sMessage stays Nothing until a check fails. The Is Nothing test at the end decides which
        ' message box appears.
        Dim sMessage As String = Nothing

        ' The existence check is an ElseIf, so it only runs for a non-blank path. A blank path
        ' reports just the "Specify" message. sOutputDirectory must not be Nothing, because Trim
        ' is called on it.
        If Options.sOutputDirectory.Trim = String.Empty Then

            sMessage = "Specify the output directory." & Environment.NewLine

        ElseIf Not Directory.Exists(Options.sOutputDirectory) Then

            sMessage = "The output directory does not exist (Options.sOutputDirectory)." & Environment.NewLine

        End If

        If Options.sRunTitle.Trim = String.Empty Then sMessage = "Specify a title for current simulation." & Environment.NewLine

        ' Only Urban has a case, so Rural or any other land use skips the population check
        ' entirely.
        Select Case Options.sLandUse

            Case LandUse.Urban.ToString

                ' Only Urban land use is checked. A population of 101 passes and 100 fails.
                If Options.iPopulation <= 100 Then sMessage = "Specify a value > 100 for population."

        End Select

        ' Indexes map to POINT, POINTCAP, POINTHOR, FLARE, VOLUME, AREA and AREACIRC, in that
        ' order. The Case labels below use these indexes, so reordering the array changes which
        ' checks each source type receives.
        Dim ArraySources() As String = {Sources.POINT.ToString, Sources.POINTCAP.ToString, _
                                  Sources.POINTHOR.ToString, Sources.FLARE.ToString, Sources.VOLUME.ToString, Sources.AREA.ToString, Sources.AREACIRC.ToString}

        'verify emission rate
        If Source.dEmissionRate <= 0 Then sMessage = "Insert a positive value for the emission rate." _
                        & Environment.NewLine & sMessage

        ' The cases compare sSourceType with the Sources names in ArraySources, as frmSource and
        ' bLoadConfiguration store it. Any other value matches no case and is not checked.
        Select Case Source.sSourceType

            ' POINT, POINTCAP and POINTHOR share the stack checks. With the defaults (emission
            ' temperature option, bUseVelocity True), dStackTemperature and dStackExitVelocity
            ' must be positive, while dStackTemperatureDifference and dStackFlowRate are not
            ' looked at. If sStackTemperatureOption matches neither option, no temperature field
            ' is tested.
            Case ArraySources(0), ArraySources(1), ArraySources(2)

                'Verify stack height
                If Source.dStackHeight <= 0 Then sMessage = "Insert a positive value for the stack height." _
                            & Environment.NewLine

                'Verify stack diameter
                If Source.dStackDiameter <= 0 Then sMessage = "Insert a positive value for the stack diameter." _
                            & Environment.NewLine

                'Verify stack temperature
                If Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString Then

                    'Verify stack temperature
                    If Source.dStackTemperature <= 0 Then sMessage = "Insert a positive value for the stack temperature." _
                            & Environment.NewLine

                ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString Then

                    'Verify stack temperature difference
                    If Source.dStackTemperatureDifference <= 0 Then sMessage = "Insert a positive value for the temperature difference." _
                            & Environment.NewLine

                End If

                'Verify stack exit velocity
                If Source.bUseVelocity Then

                    'Verify stack exit velocity
                    If Source.dStackExitVelocity <= 0 Then sMessage = "Insert a positive value for the stack exit velocity." _
                            & Environment.NewLine

                Else

                    'Verify stack flow rate
                    If Source.dStackFlowRate <= 0 Then sMessage = "Insert a positive value for the stack flow rate." _
                            & Environment.NewLine

                End If

            ' For FLARE, the heat loss fraction must lie in the range from 0 up to but not
            ' including 1. For example, 0 and 0.95 pass, while 1 and -0.1 fail.
            Case ArraySources(3)

                'Verify stack height
                If Source.dStackHeight <= 0 Then sMessage = "Insert a positive value for the stack height." _
                            & Environment.NewLine

                'Verify total heat released
                If Source.dTotalHeatReleaseRate <= 0 Then sMessage = "Insert a positive value for the total heat released." _
                            & Environment.NewLine

                'Verify heat fraction lost
                If (Source.dHeatLossFraction < 0) Or (Source.dHeatLossFraction >= 1) Then _
                    sMessage = "Insert a non negative value smaller than 1." _
                            & Environment.NewLine

            ' VOLUME sources need a positive centre height and positive lateral and vertical
            ' initial dimensions. Stack fields are not looked at.
            Case ArraySources(4)

                'Verify center volume height
                If Source.dCenterVolumeHeight <= 0 Then sMessage = "Insert a positive value for the center volume height." _
                            & Environment.NewLine

                'Verify initial lateral dimension
                If Source.dInitialLateralDimension <= 0 Then sMessage = "Insert a positive value for the initial lateral dimension." _
                           & Environment.NewLine

                'Verify initial vertical dimension
                If Source.dInitialVerticalDimension <= 0 Then sMessage = "Insert a positive value for the initial vertical dimension." _
                           & Environment.NewLine

            ' AREA sources need a positive initial vertical dimension, release height and both
            ' side sizes.
            Case ArraySources(5)

                'Verify initial vertical dimension
                If Source.dInitialVerticalDimension <= 0 Then sMessage = "Insert a positive value for the initial vertical dimension." _
                           & Environment.NewLine

                'Verify release height
                If Source.dReleaseHeight <= 0 Then sMessage = "Insert a positive value for the release height." _
                           & Environment.NewLine

                'Verify first size
                If Source.dFirstSize <= 0 Then sMessage = "Insert a positive value for the first size." _
                           & Environment.NewLine

                'Verify second size
                If Source.dSecondSize <= 0 Then sMessage = "Insert a positive value for the second size." _
                           & Environment.NewLine

            ' AREACIRC sources share the vertical dimension and release height checks with AREA,
            ' but need a positive radius instead of two sizes.
            Case ArraySources(6)

                'Verify initial vertical dimension
                If Source.dInitialVerticalDimension <= 0 Then sMessage = "Insert a positive value for the initial vertical dimension." _
                           & Environment.NewLine

                'Verify release height
                If Source.dReleaseHeight <= 0 Then sMessage = "Insert a positive value for the release height." _
                           & Environment.NewLine

                'Verify radius
                If Source.dRadius <= 0 Then sMessage = "Insert a positive value for the radius." _
                           & Environment.NewLine

        End Select

        If sMessage Is Nothing Then

            MessageBox.Show("Input correctly verified.", "Correct", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            MessageBox.Show("Problems with input data. See details.", "Un-Correct", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The details are appended after a new line, so earlier text in the display is kept
            ' and the report follows it.
            frmMain.txtDisplay.Text += Environment.NewLine & sMessage

        End If

    End Sub

    ''' <summary>
    ''' Appends one entry per call to a log file in the same folder that Initialise stores in
    ''' ProgramInfo.sApplicationFolder. File.AppendText creates the file when it is missing, but not
    ''' the folder, which Initialise creates.
    ''' </summary>
    Public Sub WriteErrorLog(ByVal ex As Exception)
        'Log Path for AERSCREEN Easy
        Dim sLogPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zalronia\AerscreenEZ\AerscreenEZ.log"
        ' The stamp runs year, month, day, 24-hour hour, minute and second, giving 14 digits. As
        ' text, the stamps therefore sort in time order.
        Dim sLogContent As String = Format(Now, "yyyyMMddHHmmss")
        Dim oLogFile As System.IO.StreamWriter
        oLogFile = System.IO.File.AppendText(sLogPath)

        ' Write to the file:
        oLogFile.WriteLine(vbCrLf)
        ' WriteLine(vbCrLf) writes a line break plus its own line end, leaving a blank line that
        ' separates entries. The timestamp then opens the new entry.
        oLogFile.WriteLine(sLogContent)
        oLogFile.WriteLine(ex.Message)
        oLogFile.WriteLine("********************")
        ' InnerException goes through the Object overload of WriteLine, which writes its ToString
        ' text, or only an empty line when it is Nothing.
        oLogFile.WriteLine(ex.InnerException)
        oLogFile.WriteLine("********************")
        oLogFile.WriteLine(ex.StackTrace)
        oLogFile.WriteLine("********************")
        ' Exception.ToString gives the type name, message, inner exception and stack trace in one
        ' block, after the fields written separately above.
        oLogFile.WriteLine(ex.ToString)
        ' Close the stream:
        oLogFile.Close()
    End Sub


End Module
