' Declares the program-wide state that the rest of the application shares. It holds one instance
' each of the input structures for options, source, fumigation, building downwash, chemistry,
' meteorology, receptors and terrain. Alongside them are flags recording which input sections are
' defined, paths to external executables, program information, units tables and chart appearance
' settings. Enums name the allowed choices for units, source types, terrain formats and chart
' kinds, and string arrays supply season, surface and moisture names. Every member is a
' module-level shared instance, so a value set in one place is what every other reader sees.
#Region "Imports statements"


Imports Microsoft.VisualBasic.ControlChars
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting 'DataVisualization
Imports System.Globalization

#End Region

Module modDeclarations

  Public Const sMySHA_E As String = "gbsMfM7HFbWcrqIzMGCAt/vGr+Gx+7NCtYeckNswzU9nP+JWTue9hdif3Zi3loup"
  Public Const sMySHA_F As String = "oNqPeOu0l3sQs6Fi6QD2nA0bxEKb+7KdqbqFOn1Ek9TvRGGlQ2slwlwtZJIpW+sy"

  Public bEXA As Boolean
  Public oAEZ As AEZ.aez

  ''' <summary>
  ''' Being a constant, this can only be changed by rebuilding; unlike Options.bDebug, it cannot be
  ''' switched while the program runs.
  ''' </summary>
  Public Const bDBG As Boolean = False

  Public iWinding As Integer
  Public sWindString As String
  Public sImageType As String
  ''' <summary>
  ''' Starts as Nothing and has to be assigned before anything uses it.
  ''' </summary>
  Public UserCultureInfo As CultureInfo

  Public Const sMsgCaption As String = "AERSCREEN Easy"
  Public Const sProgramGuid As String = "63D4A29E-80E9-4EAC-B6E2-E5BFEB539E4F"
  Public sConfigurationFile As String
  Public ProgramInfo As Program_Type '< ini file
  ''' <summary>
  ''' Both tables start as Nothing and must be created before any lookup.
  ''' </summary>
  Public MetricUnitsTable As Hashtable
  Public EnglishUnitsTable As Hashtable
  Public tipBkgColor As Color = Color.LightGray

  ''' <summary>
  ''' Built once, when the module is first used, from the folder that holds the running program. The
  ''' guide is therefore expected in a ug subfolder next to the executable.
  ''' </summary>
  Public sUserGuideFile As String = (My.Application.Info.DirectoryPath & "\ug\AerscreenEasy_UserGuide.pdf")

  '> Input data
  Public Options As Options_str
  ''' <summary>
  ''' These are structures, so assigning one to a local variable copies its fields. Changes made to
  ''' such a copy do not reach the shared instance here, so edits must target these fields directly
  ''' or be assigned back.
  ''' </summary>
  Public Source As Source_str
  Public Fumigation As Fumigation_str
  Public BuildingDownwash As BuildingDownwash_str
  Public Chemistry As Chemistry_str
  Public Meteorology As Meteorology_str

  ''' <summary>
  ''' Upper limit for discrete receptors. It is a Byte like Receptors.iDiscreteReceptors, so any
  ''' count lies between 0 and 255.
  ''' </summary>
  Public Const iMaxDiscreteReceptors As Byte = 10
  Public Receptors As Receptors_str
  Public Terrain As Terrain_str
  Public InputDefined As InputDefined_str
  Public bCreated As Boolean 'public variable(s)
  Public Executables As Executables_str '< ini file

  ' < public variables
  Public sSurface() As String = New String() {"Water", "Deciduous Forest", "Coniferous Forest", "Swamp", "Cultivated Land", "Grassland", "Urban", "Desert Shrubland"}
  Public sMoisture() As String = New String() {"Average Moisture", "Wet Conditions", "Dry Conditions"}
  Public sSeasons() As String = New String() {"Spring", "Summer", "Autumn", "Winter"}

  ''' <summary>
  ''' Equals the number of CHtype members, so ChartOptions has one slot per chart kind, indexed 0 to
  ''' 3 by a CHtype value. Adding a chart kind requires raising this constant too.
  ''' </summary>
  Public Const iMaxChartTypes As Integer = 4

  Public ChartType As CHtype
  Public ChartOptions(iMaxChartTypes - 1) As Chart_Type
  Public ChkVrs As ChkVrs_Type

  ''' <summary>
  ''' Members take the values 0 through 10 in declaration order, so inserting or reordering members
  ''' changes the number behind every name.
  ''' </summary>
  Enum Variables
    Height
    Distance
    Length
    StackDiameter
    ExitVelocity
    Temperature
    EmissionRate
    HeatReleaseRate
    Direction
    Concentration
    FlowRate
  End Enum

  Friend Enum CoordinateTypes
    UTM
    LATLON
  End Enum

  ''' <summary>
  ''' NAD83 and NAD27 are the two North American horizontal datums offered as choices.
  ''' </summary>
  Friend Enum Datum
    NAD83
    NAD27
  End Enum

  Friend Enum DistanceUnits
    meters
    feet
    kilometers
    miles
  End Enum

  Friend Enum LandUse
    Rural
    Urban
  End Enum

  Friend Enum OzoneUnits
    ugm3
    ppm
    ppb
  End Enum

  Friend Enum Sources
    POINT
    POINTCAP
    POINTHOR
    FLARE
    VOLUME
    AREA
    AREACIRC
  End Enum

  Friend Enum StackTemperatureOptions
    EmissionTemperature
    AmbientTemperature
    TemperatureDifference
  End Enum

  Friend Enum TerrainFileFormat
    DEM
    NED
  End Enum

  Friend Enum TerrainUnits
    FEET
    DECIFEET
    DECAFEET
    METERS
    DECIMETERS
    DECAMETERS
  End Enum

  Friend Enum Units
    Metric
    English
  End Enum

  Enum CHtype
    PlotFile
    MaxFile
    FlowSectorsConcentrations
    FlowSectorsDistances
  End Enum

  ''' <summary>
  ''' Holds descriptive program text and the folders the program uses, grouped into one value.
  ''' </summary>
  Friend Structure Program_Type
    Dim sName As String
    Dim sVersion As String
    Dim sDescription As String
    Dim sAuthor As String
    Dim sApplicationFolder As String
    Dim sSamplesFolder As String
    Dim sDebugFile As String
    Dim sUserGuide As String
  End Structure

  Friend Structure Fumigation_str
    Dim bInverseFumigation As Boolean
    Dim bShorelineFumigation As Boolean
    Dim bShorelineDirection As Boolean
    Dim dShorelineDistance As Double
    Dim dShorelineDirection As Double
  End Structure

  Friend Structure Options_str
    Dim sOutputDirectory As String
    Dim sUnits As String
    Dim sRunTitle As String
    Dim sLandUse As String
    Dim iPopulation As Integer
    Dim bUseTerrain As Boolean
    Dim bDebug As Boolean
    Dim sCoordinateType As String
  End Structure

  Friend Structure Meteorology_str
    Dim dMinT As Double
    Dim dMaxT As Double
    Dim dMinWS As Double
    Dim dAnemometerHeight As Double
    Dim dAlbedo As Double
    Dim dRoughness As Double
    Dim dBowenRatio As Double
    Dim sSurfaceProfile As String
    Dim sMoistureProfile As String
    Dim sSeason As String
    Dim bManual As Boolean
    Dim bProfile As Boolean
    Dim bAERSURFACE As Boolean
    Dim sAERSURFACE As String
    Dim bAdjustUstar As Boolean
  End Structure

  ''' <summary>
  ''' sTerrainFiles is Nothing until it is sized. Copying the structure copies only the array
  ''' reference, so both copies share one file list.
  ''' </summary>
  Friend Structure Terrain_str
    Dim bSourceBaseEntered As Boolean
    Dim bFillGaps As Boolean
    Dim bSourceBaseAERMAP As Boolean
    Dim dSourceBaseHeight As Double
    Dim dSourceX As Double
    Dim dSourceY As Double
    Dim iSourceUTM As Byte
    Dim sDatum As String
    Dim sTerrainFormat As String
    ''' <summary>
    ''' Count kept apart from the array, so it has to be updated along with sTerrainFiles.
    ''' </summary>
    Dim iTerrainFiles As Short
    Dim sTerrainFiles() As String
    Dim sUnits As String
  End Structure

  ''' <summary>
  ''' One flag per input section, plus bInputPrepared, which is kept as a separate Boolean.
  ''' </summary>
  Friend Structure InputDefined_str
    Dim bOptions As Boolean
    Dim bSource As Boolean
    Dim bBuilding As Boolean
    Dim bChemistry As Boolean
    Dim bMeteorology As Boolean
    Dim bReceptors As Boolean
    Dim bTerrain As Boolean
    Dim bFumigation As Boolean
    Dim bInputPrepared As Boolean
  End Structure

  ''' <summary>
  ''' As with the terrain list, dDistance is Nothing until sized, and copies of the structure share
  ''' the same array.
  ''' </summary>
  Friend Structure Receptors_str
    Dim bFlagpole As Boolean
    Dim bUseDiscreteReceptors As Boolean
    Dim dMinimumDistanceToAmbientAir As Double
    Dim dFlagpoleHeight As Double
    Dim dProbeDistance As Double
    Dim sDiscreteReceptorsFile As String
    Dim sDistanceUnits As String
    Dim bUseExternalFile As Boolean
    Dim bInsertManually As Boolean
    ''' <summary>
    ''' Byte counter, so it ranges from 0 to 255 and matches the type of iMaxDiscreteReceptors.
    ''' </summary>
    Dim iDiscreteReceptors As Byte
    Dim dDistance() As Double
  End Structure

  Friend Structure Source_str
    Dim bUseVelocity As Boolean
    Dim sSourceType As String
    Dim sStackTemperatureOption As String
    Dim dEmissionRate As Double
    Dim dStackHeight As Double
    Dim dStackDiameter As Double
    Dim dStackTemperature As Double
    Dim dStackTemperatureDifference As Double
    Dim dStackExitVelocity As Double
    Dim dStackFlowRate As Double
    Dim dTotalHeatReleaseRate As Double
    Dim dHeatLossFraction As Double
    Dim dCenterVolumeHeight As Double
    Dim dInitialLateralDimension As Double
    Dim dInitialVerticalDimension As Double
    Dim dReleaseHeight As Double
    Dim dFirstSize As Double
    Dim dSecondSize As Double
    Dim dRadius As Double
  End Structure

  Friend Structure Chemistry_str
    Dim bNotUsed As Boolean
    Dim bOLM As Boolean
    Dim bPVMRM As Boolean
    Dim dNO2NOXRatio As Double
    Dim dOzoneConcentration As Double
    Dim sOzoneUnits As String
  End Structure

  Friend Structure BuildingDownwash_str
    Dim bNotUsed As Boolean
    Dim bBPIPPRM As Boolean
    Dim bGeometry As Boolean
    Dim sBPIPPRMFile As String
    Dim dBuildingHeight As Double
    Dim dBuildingMaximumDimension As Double
    Dim dBuildingMinimumDimension As Double
    Dim dAngleToNorth As Double
    Dim dStackDirection As Double
    Dim dStackDistance As Double
  End Structure

  Friend Structure Executables_str
    Dim sAERSCREEN As String
    Dim sAERMAP As String
    Dim sAERMOD As String
    Dim sAERSURFACE As String
    Dim sConusLas As String
    Dim sConusLos As String
    Dim sBPIPPRM As String
    Dim sMAKEMET As String
    Dim sInput As String
    Dim sOutput As String
    Dim sFileName As String
  End Structure

  Friend Structure ChkVrs_Type
    Dim sRemotePath As String
    Dim sRemoteSetup As String
    Dim sVersionFile As String
    Dim sLocalPath As String
    Dim sVersion As String
    Dim sDescription As String
    Dim bKnownUser As Boolean
    Dim bMaintenance As Boolean
    Dim sUsList As String
    Dim bNetError As Boolean
  End Structure

  ' ====================================== CHARTING structures
  Friend Structure Chart_Type

    ''' <summary>
    ''' Colors are stored as byte triples and are copied with the structure. The Font fields are
    ''' references, so a copied Chart_Type shares the same Font objects as the original.
    ''' </summary>
    Dim bShowTitle As Boolean
    Dim sTitle As String
    Dim sTitleTooltip As String
    Dim cTitleColor As RGB_Tern_str
    Dim cTitleBorderColor As RGB_Tern_str
    Dim cTitleBackColor As RGB_Tern_str
    Dim cTitleFont As Font
    Dim cTitleAlignment As ContentAlignment
    Dim cTitleDocking As Docking
    Dim bTitleInsideChartArea As Boolean
    Dim iTitleDockingOffset As Integer
    Dim iTitleBorderWidth As Integer
    Dim cTitleTextStyle As TextStyle
    ''' <summary>
    ''' Each axis and each series is a nested structure, so the whole chart setting is copied by
    ''' value except for the fonts and arrays inside it.
    ''' </summary>
    Dim XAxis As Axis_str
    Dim YAxis As Axis_str
    Dim Y2Axis As Axis_str
    Dim YSeries As Series_str
    Dim Y2Series As Series_str
    Dim bShowLegend As Boolean
    Dim cLegendBackColor As RGB_Tern_str
    Dim cLegendBorderColor As RGB_Tern_str
    Dim cLegendShadowColor As RGB_Tern_str
    Dim iLegendBorderWidth As Integer
    Dim iLegendShadowOffset As Integer
    Dim cLegendFont As Font
    Dim cLegendStyle As LegendStyle
    Dim cLegendDocking As Docking
    Dim bLegendInsideChartArea As Boolean
    Dim sLegendTitle As String
    Dim cLegendTitleFont As Font
    Dim cLegendTitleForeColor As RGB_Tern_str
    Dim cLegendTitleBackColor As RGB_Tern_str
    Dim bHasTitle As Boolean
    Dim bHasXAxis As Boolean
    Dim bHasYAxis As Boolean
    Dim bHasY2Axis As Boolean
    Dim bHasLegend As Boolean
    Dim bHasYSeries As Boolean
    Dim bHasY2Series As Boolean

  End Structure

  Friend Structure Grid_str
    Dim bEnabled As Boolean
    Dim rInterval As Single
    Dim iLineWidth As Integer
    Dim LineColor As RGB_Tern_str
    Dim LineDashStyle As ChartDashStyle
  End Structure

  Friend Structure Label_str
    Dim bShow As Boolean
    Dim Font As Font
    Dim bSmartStyle As Boolean
    Dim ForeColor As RGB_Tern_str
    Dim BackColor As RGB_Tern_str
    Dim BorderColor As RGB_Tern_str
    Dim sFormat As String
    Dim iAngle As Integer
  End Structure

  Friend Structure Marker_str
    Dim Style As MarkerStyle
    Dim iSize As Integer
    Dim Color As RGB_Tern_str
    Dim BorderColor As RGB_Tern_str
    Dim iBorderWidth As Integer
  End Structure

  ''' <summary>
  ''' One color as red, green and blue bytes in the range 0 to 255, with no alpha channel;
  ''' Color.FromArgb(R, G, B) turns it into an opaque Color.
  ''' </summary>
  Structure RGB_Tern_str
    Dim R As Byte
    Dim G As Byte
    Dim B As Byte
  End Structure

  ''' <summary>
  ''' The bounds are Single while the interval is Double.
  ''' </summary>
  Friend Structure Scale_str
    Dim rMin As Single
    Dim rMax As Single
    Dim dInterval As Double
  End Structure

  Friend Structure Series_str
    Dim sName As String
    Dim Type As SeriesChartType
    Dim LineColor As RGB_Tern_str
    Dim iBorderWidth As Integer
    Dim Style As ChartDashStyle
    Dim iShadowOffset As Integer
    Dim Labels As Label_str
    Dim Markers As Marker_str

  End Structure

  ''' <summary>
  ''' Combines a scale, two grids and two tick mark settings with the title and line style of a
  ''' single axis.
  ''' </summary>
  Friend Structure Axis_str
    Dim sTitle As String
    Dim TitleForeColor As RGB_Tern_str
    Dim LineColor As RGB_Tern_str
    Dim iLineWidth As Integer
    Dim Scale As Scale_str
    Dim TitleFont As Font
    Dim bIsMarginVisible As Boolean
    Dim bIsLogarithmic As Boolean
    Dim bEnableLabels As Boolean
    Dim sLabelsFormat As String
    Dim rLogarithmBase As Single
    Dim rCrossing As Single
    Dim bReverse As Boolean
    Dim MinorGrid As Grid_str
    Dim MajorGrid As Grid_str
    Dim MinorTickMark As TickMark_str
    Dim MajorTickMark As TickMark_str
    Dim IntervalOffset As Double
  End Structure

  Friend Structure TickMark_str
    Dim bEnabled As Boolean
    Dim rInterval As Single
  End Structure

End Module
