Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.FileSystem
Imports System.Xml
Module modConfiguration
    '=================================================================================
    '   Module: modConfiguration
    '   Notes:
    '       Contains functions for creating, saving, and loading the INI file
    '   Created: 3/6/2014
    '=================================================================================

    Function CreateXmlFile() As XmlDocument

        Dim root_node As XmlElement
        ' Captured once, so the root's Date attribute records when the document was built;
        ' ToString formats it with the current culture's date settings.
        Dim dtStartTime As Date = DateTime.Now
        Dim xml_document As New XmlDocument()

        ' With PreserveWhitespace on, whitespace nodes in the document are kept when it is saved,
        ' so the layout comes from the line-break nodes appended here rather than from automatic
        ' indenting.
        xml_document.PreserveWhitespace = True

        ' Make the XML declaration.
        AddXmlDeclaration(xml_document, "1.0", Nothing, Nothing)

        ' Add a new line.
        AddXmlNewLine(xml_document, xml_document, 0)
        AddXmlNewLine(xml_document, xml_document, 0)
        AddXmlNewLine(xml_document, xml_document, 0)
        ' Make the root element.
        root_node = AddXmlElement(xml_document, xml_document, "AERSCREEN_Easy")
        ' The root's Date attribute is written but never read back by bLoadConfiguration.
        AddXmlAttribute(xml_document, root_node, "Date", dtStartTime.ToString)

        ' Make the item elements.

        MakeOptionsItem(xml_document, root_node)
        ' bLoadConfiguration looks each section up by element name, so the order of these calls
        ' does not affect loading. Return values are not checked: a section that throws reports
        ' its own error, leaves any elements it had already appended, and the remaining sections
        ' are still written.
        MakeSourceItem(xml_document, root_node)
        MakeMeteoItem(xml_document, root_node)
        MakeBuildingItem(xml_document, root_node)
        MakeFumigationItem(xml_document, root_node)
        MakeTerrainItem(xml_document, root_node)
        MakeReceptorsItem(xml_document, root_node)
        MakeChemistryItem(xml_document, root_node)
        ' Add a new line before the root element's children.
        AddXmlNewLine(xml_document, root_node, 0)

        ' Return the result.
        Return xml_document

    End Function

    ''' <summary>
    ''' Appends an Options element to parent_node, with a section-level line break before it and one
    ''' field-level break before each child. Returns the new element, or Nothing after
    ''' IssueErrorMessage reports the failure with sConfigurationFile and the section name. Every
    ''' Make*Item routine below follows this same shape.
    ''' </summary>
    Private Function MakeOptionsItem(ByVal xml_document As XmlDocument,
    ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Options")
            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "OutputDirectory").InnerText = Options.sOutputDirectory

            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "RunTitle").InnerText = Options.sRunTitle

            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Units").InnerText = Options.sUnits
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "LandUse").InnerText = Options.sLandUse
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Population").InnerText = Options.iPopulation
            AddXmlNewLine(xml_document, item_node, 8)
            ' CStr of a Boolean gives "True" or "False", which is exactly the text the "boo" case
            ' of GetChildValue compares against when loading.
            AddXmlElement(xml_document, item_node, "UseTerrain").InnerText = CStr(Options.bUseTerrain)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "CoordinateType").InnerText = Options.sCoordinateType
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Debug").InnerText = CStr(Options.bDebug)

            ' This break is appended last inside the section, after every field, and uses the
            ' section-level indent of 4.
            AddXmlNewLine(xml_document, item_node, 4)

            Return item_node
        Catch ex As Exception
            ' Catching here keeps one failing section from stopping CreateXmlFile. The area name
            ' in the message identifies which section failed.
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Options" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try
    End Function

    ''' <summary>
    ''' Writes SourceType and EmissionRate for every source, then only the fields used by the chosen
    ''' source type. A SourceType that matches none of the cases gets just those two fields. The
    ''' branches mirror the Source block in bLoadConfiguration, which reads the same names under the
    ''' same conditions.
    ''' </summary>
    Private Function MakeSourceItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Source")
            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "SourceType").InnerText = Source.sSourceType
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "EmissionRate").InnerText = Source.dEmissionRate
            ' Cases compare against enum member names as text, so sSourceType must hold the exact
            ' member name, e.g. "POINTCAP", to select a branch.
            Select Case Source.sSourceType
                ' The three point-style types share one set of stack fields.
                Case Sources.POINT.ToString, Sources.POINTCAP.ToString, Sources.POINTHOR.ToString
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "StackHeight").InnerText = Source.dStackHeight
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "StackDiameter").InnerText = Source.dStackDiameter
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "TemperatureOption").InnerText = Source.sStackTemperatureOption
                    ' Only one temperature field is written, chosen by the option.
                    ' AmbientTemperature writes none, so on load neither dStackTemperature nor
                    ' dStackTemperatureDifference is changed.
                    Select Case Source.sStackTemperatureOption
                        Case StackTemperatureOptions.EmissionTemperature.ToString
                            AddXmlNewLine(xml_document, item_node, 8)
                            AddXmlElement(xml_document, item_node, "StackTemperature").InnerText = CStr(Source.dStackTemperature)
                        Case StackTemperatureOptions.AmbientTemperature.ToString

                        Case StackTemperatureOptions.TemperatureDifference.ToString
                            AddXmlNewLine(xml_document, item_node, 8)
                            AddXmlElement(xml_document, item_node, "StackTemperatureDifference").
                                  InnerText = Source.dStackTemperatureDifference
                    End Select
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "UseVelocity").InnerText = CStr(Source.bUseVelocity)
                    ' Exit velocity and flow rate are alternatives: exactly one is written,
                    ' matching bUseVelocity. The loader reads UseVelocity first to decide which of
                    ' the two to fetch.
                    If Source.bUseVelocity Then
                        AddXmlNewLine(xml_document, item_node, 8)
                        AddXmlElement(xml_document, item_node, "StackExitVelocity").InnerText = Source.dStackExitVelocity
                    Else
                        AddXmlNewLine(xml_document, item_node, 8)
                        AddXmlElement(xml_document, item_node, "StackFlowRate").InnerText = Source.dStackFlowRate
                    End If
                ' Flares store stack height, heat release rate and heat loss fraction. When
                ' loading, a missing HeatLossFraction becomes 0.55.
                Case Sources.FLARE.ToString
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "StackHeight").InnerText = Source.dStackHeight
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "TotalHeatReleaseRate").InnerText = Source.dTotalHeatReleaseRate
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "HeatLossFraction").InnerText = Source.dHeatLossFraction
                Case Sources.VOLUME.ToString
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "CenterVolumeHeight").InnerText = Source.dCenterVolumeHeight
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "InitialLateralDimension").InnerText = Source.dInitialLateralDimension
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "InitialVerticalDimension").InnerText = Source.dInitialVerticalDimension
                ' AREA and AREACIRC both store the vertical dimension and the release height. AREA
                ' adds two sizes, while AREACIRC adds a radius instead.
                Case Sources.AREA.ToString
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "InitialVerticalDimension").InnerText = Source.dInitialVerticalDimension
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "ReleaseHeight").InnerText = Source.dReleaseHeight
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "FirstSize").InnerText = Source.dFirstSize
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "SecondSize").InnerText = Source.dSecondSize
                Case Sources.AREACIRC.ToString
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "InitialVerticalDimension").InnerText = (Source.dInitialVerticalDimension)
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "ReleaseHeight").InnerText = Source.dReleaseHeight
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "Radius").InnerText = Source.dRadius

            End Select
            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Source" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Writes the fixed meteorology fields, then either the AERSURFACE file path or the manually
    ''' entered surface values (albedo, Bowen ratio, roughness, season, profiles), never both, as
    ''' chosen by bAERSURFACE.
    ''' </summary>
    Private Function MakeMeteoItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Meteo")
            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            ' Double.ToString here and CDbl on load both follow the current culture, so decimal
            ' values round-trip when they are saved and loaded under the same regional settings.
            AddXmlElement(xml_document, item_node, "AnemometerHeight").InnerText = Meteorology.dAnemometerHeight.ToString
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "MinimumWindSpeed").InnerText = Meteorology.dMinWS.ToString
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "MinimumTemperature").InnerText = Meteorology.dMinT.ToString
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "MaximumTemperature").InnerText = Meteorology.dMaxT.ToString
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "AdjustUstar").InnerText = CStr(Meteorology.bAdjustUstar)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Manually").InnerText = CStr(Meteorology.bManual)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Profiles").InnerText = CStr(Meteorology.bProfile)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "AERSURFACE").InnerText = CStr(Meteorology.bAERSURFACE)
            ' The loader uses the same flag to choose which set to read. The set that is not
            ' written keeps whatever values Meteorology already holds.
            If Meteorology.bAERSURFACE Then
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "FileAERSURFACE").InnerText = Meteorology.sAERSURFACE
            Else
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "Albedo").InnerText = Meteorology.dAlbedo.ToString
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "Bowen").InnerText = Meteorology.dBowenRatio.ToString
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "Roughness").InnerText = Meteorology.dRoughness.ToString
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "Season").InnerText = Meteorology.sSeason
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "MoistureProfile").InnerText = Meteorology.sMoistureProfile
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "SurfaceProfile").InnerText = Meteorology.sSurfaceProfile
            End If

            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Meteo" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Writes the three downwash flags, then detail fields chosen by those flags.
    ''' </summary>
    Private Function MakeBuildingItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "BuildingDownwash")
            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "NotUsed").InnerText = CStr(BuildingDownwash.bNotUsed)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "ExistingFile").InnerText = CStr(BuildingDownwash.bBPIPPRM)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Geometry").InnerText = CStr(BuildingDownwash.bGeometry)
            ' bBPIPPRM is tested first: if both it and bGeometry are True, only the file name is
            ' saved, and the loader applies the same precedence.
            If BuildingDownwash.bBPIPPRM Then
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "BPIPPRMFile").InnerText = BuildingDownwash.sBPIPPRMFile
            ElseIf BuildingDownwash.bGeometry Then
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "BuildingHeight").InnerText = BuildingDownwash.dBuildingHeight
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "BuildingMaximumDimension").InnerText = BuildingDownwash.dBuildingMaximumDimension
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "BuildingMinimumDimension").InnerText = BuildingDownwash.dBuildingMinimumDimension
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "AngleToNorth").InnerText = BuildingDownwash.dAngleToNorth
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "StackDirection").InnerText = BuildingDownwash.dStackDirection
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "StackDistance").InnerText = BuildingDownwash.dStackDistance
            End If

            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Building" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Writes both fumigation flags. Inversion breakup has no further fields.
    ''' </summary>
    Private Function MakeFumigationItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Fumigation")
            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "InverseBreakupFumigation").InnerText = CStr(Fumigation.bInverseFumigation)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "ShorelineFumigation").InnerText = CStr(Fumigation.bShorelineFumigation)
            ' Shoreline details are nested: the distance and direction flag are written only when
            ' shoreline fumigation is on, and the direction only when that flag is also on. The
            ' loader follows the same nesting.
            If Fumigation.bShorelineFumigation Then
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "ShorelineDistance").InnerText = Fumigation.dShorelineDistance
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "UseShorelineDirection").InnerText = CStr(Fumigation.bShorelineDirection)
                If Fumigation.bShorelineDirection Then
                    AddXmlNewLine(xml_document, item_node, 8)
                    AddXmlElement(xml_document, item_node, "ShorelineDirection").InnerText = Fumigation.dShorelineDirection
                End If
            End If
            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Fumigation" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Writes the receptor settings, the count of discrete receptors, and then one numbered element
    ''' per distance.
    ''' </summary>
    Private Function MakeReceptorsItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement, i As Byte
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Receptors")

            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "MinimumDistanceToAmbientAir").InnerText = Receptors.dMinimumDistanceToAmbientAir
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "MaximumProbeDistance").InnerText = Receptors.dProbeDistance
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "UseFlagpole").InnerText = CStr(Receptors.bFlagpole)
            AddXmlNewLine(xml_document, item_node, 8)
            ' FlagpoleHeight is written whether or not bFlagpole is set, and the loader always
            ' reads it back.
            AddXmlElement(xml_document, item_node, "FlagpoleHeight").InnerText = Receptors.dFlagpoleHeight
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "UseDiscreteReceptors").InnerText = CStr(Receptors.bUseDiscreteReceptors)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "DistanceUnits").InnerText = Receptors.sDistanceUnits
            AddXmlNewLine(xml_document, item_node, 8)
            ' The count comes before the list so the loader can size dDistance and know how many
            ' numbered elements to read.
            AddXmlElement(xml_document, item_node, "DiscreteReceptors").InnerText = Receptors.iDiscreteReceptors

            ' Element names are 1-based while the array is 0-based: with iDiscreteReceptors = 3
            ' this writes DiscreteReceptor_1 to DiscreteReceptor_3 from dDistance(0) to
            ' dDistance(2). A count of 0 skips the loop. dDistance must hold at least
            ' iDiscreteReceptors entries.
            For i = 1 To Receptors.iDiscreteReceptors
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "DiscreteReceptor_" & i.ToString).InnerText = Receptors.dDistance(i - 1)
            Next i

            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Receptors" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Writes the terrain settings, then the terrain file count followed by one numbered element
    ''' per file name.
    ''' </summary>
    Private Function MakeTerrainItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement, i As Short
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Terrain")

            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "SourceBaseEntered").InnerText = CStr(Terrain.bSourceBaseEntered)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "SourceBaseAERMAP").InnerText = CStr(Terrain.bSourceBaseAERMAP)
            AddXmlNewLine(xml_document, item_node, 8)
            ' Base height, coordinates and UTM zone are written whatever the SourceBaseEntered and
            ' SourceBaseAERMAP flags hold.
            AddXmlElement(xml_document, item_node, "SourceBaseHeight").InnerText = CStr(Terrain.dSourceBaseHeight)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "SourceX").InnerText = CStr(Terrain.dSourceX)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "SourceY").InnerText = CStr(Terrain.dSourceY)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "SourceUTMZone").InnerText = CStr(Terrain.iSourceUTM)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "Datum").InnerText = Terrain.sDatum
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "TerrainFormat").InnerText = Terrain.sTerrainFormat
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "TerrainUnits").InnerText = Terrain.sUnits
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "FillGaps").InnerText = CStr(Terrain.bFillGaps)
            AddXmlNewLine(xml_document, item_node, 8)
            ' The count precedes the file names so the loader can size sTerrainFiles before
            ' reading them.
            AddXmlElement(xml_document, item_node, "TerrainFiles").InnerText = CStr(Terrain.iTerrainFiles)

            ' For example, two files produce TerrainFile_1 and TerrainFile_2 from sTerrainFiles(0)
            ' and sTerrainFiles(1). sTerrainFiles must hold at least iTerrainFiles entries.
            For i = 1 To Terrain.iTerrainFiles
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "TerrainFile_" & i.ToString).InnerText = Terrain.sTerrainFiles(i - 1)
            Next i

            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Terrain" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Writes the three chemistry flags, then the conversion inputs when a method that needs them
    ''' is chosen.
    ''' </summary>
    Private Function MakeChemistryItem(ByVal xml_document As XmlDocument, ByVal parent_node As XmlNode) As XmlElement

        Dim item_node As XmlElement
        Try
            ' Make the surrounding elements.
            AddXmlNewLine(xml_document, parent_node, 4)
            item_node = AddXmlElement(xml_document, parent_node, "Chemistry")
            ' Make the remaining elements.
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "NotUsed").InnerText = CStr(Chemistry.bNotUsed)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "OLM").InnerText = CStr(Chemistry.bOLM)
            AddXmlNewLine(xml_document, item_node, 8)
            AddXmlElement(xml_document, item_node, "PVMRM").InnerText = CStr(Chemistry.bPVMRM)
            ' Or evaluates both flags. The NO2/NOx ratio and ozone fields are written when either
            ' bOLM or bPVMRM is set, and omitted when neither is.
            If Chemistry.bOLM Or Chemistry.bPVMRM Then
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "NO2NOXRatio").InnerText = CStr(Chemistry.dNO2NOXRatio)
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "OzoneConcentration").InnerText = CStr(Chemistry.dOzoneConcentration)
                AddXmlNewLine(xml_document, item_node, 8)
                AddXmlElement(xml_document, item_node, "OzoneUnits").InnerText = Chemistry.sOzoneUnits
            End If

            AddXmlNewLine(xml_document, item_node, 4)
            Return item_node
        Catch ex As Exception
            IssueErrorMessage("Error saving configuration file " & sConfigurationFile & ControlChars.NewLine &
               "Area: Chemistry" & ControlChars.NewLine &
               ex.Message)
            item_node = Nothing
            Return item_node
        End Try

    End Function

    ''' <summary>
    ''' Returns False when the file cannot be opened or parsed, leaving every setting as it was.
    ''' Otherwise it overwrites the settings section by section and returns True. A missing section
    ''' or field yields the default passed to GetChildValue rather than an error, and fields on
    ''' branches that are not taken keep their current values.
    ''' </summary>
    Public Function bLoadConfiguration() As Boolean

        Dim xml_document As XmlDocument = New XmlDocument
        Dim section_node As XmlNode

        Try
            ' Load both opens and parses the file, so a missing file and malformed XML end up in
            ' the same Catch.
            xml_document.Load(sConfigurationFile)
        Catch ex As Exception
            MessageBox.Show("Error opening file '" & sConfigurationFile & "'" & ControlChars.NewLine &
             ex.Message, "AERSCREEN Easy",
             MessageBoxButtons.OK, MessageBoxIcon.Error)
            If xml_document IsNot Nothing Then
                xml_document = Nothing
            End If
            Return False
        End Try
        ' DocumentElement.Item returns the first child element with that name, or Nothing.
        ' GetChildValue turns a Nothing section into each field's default, so an absent Options
        ' section still fills every field.
        section_node = xml_document.DocumentElement.Item("Options")
        Options.sOutputDirectory = GetChildValue(section_node, "OutputDirectory", "str", String.Empty)
        Options.sRunTitle = GetChildValue(section_node, "RunTitle", "str", String.Empty)
        Options.sUnits = GetChildValue(section_node, "Units", "str", Units.Metric.ToString)
        Options.sLandUse = GetChildValue(section_node, "LandUse", "str", LandUse.Rural.ToString)
        ' For example, the text "12.7" goes through CInt to 13, while "abc" makes CInt throw and
        ' the default 0 is used.
        Options.iPopulation = GetChildValue(section_node, "Population", "int", 0)
        ' A Debug or UseTerrain element whose text is anything but exactly "True" loads as False;
        ' the default is used only when the element is absent.
        Options.bUseTerrain = GetChildValue(section_node, "UseTerrain", "boo", False)
        Options.sCoordinateType = GetChildValue(section_node, "CoordinateType", "str", CoordinateTypes.UTM.ToString)
        Options.bDebug = GetChildValue(section_node, "Debug", "boo", False)

        ' This routine only ever sets InputDefined flags to True and never clears them, so a flag
        ' that was already True before loading stays True.
        If Options.sRunTitle <> String.Empty Then InputDefined.bOptions = True

        section_node = xml_document.DocumentElement.Item("Source")
        ' A missing SourceType defaults to "POINT", so the point-source branch below is taken.
        Source.sSourceType = GetChildValue(section_node, "SourceType", "str", "POINT")
        Source.dEmissionRate = GetChildValue(section_node, "EmissionRate", "dbl", 0)
        Select Case Source.sSourceType
            Case Sources.POINT.ToString, Sources.POINTCAP.ToString, Sources.POINTHOR.ToString
                Source.dStackHeight = GetChildValue(section_node, "StackHeight", "dbl", 0)
                Source.dStackDiameter = GetChildValue(section_node, "StackDiameter", "dbl", 0)
                Source.sStackTemperatureOption = GetChildValue(section_node, "TemperatureOption", "str",
                    StackTemperatureOptions.EmissionTemperature.ToString)
                Select Case Source.sStackTemperatureOption
                    Case StackTemperatureOptions.EmissionTemperature.ToString
                        Source.dStackTemperature = GetChildValue(section_node, "StackTemperature", "dbl", 0)
                    Case StackTemperatureOptions.AmbientTemperature.ToString

                    Case StackTemperatureOptions.TemperatureDifference.ToString
                        Source.dStackTemperatureDifference = GetChildValue(section_node, "StackTemperatureDifference", "dbl", 0)
                End Select
                ' UseVelocity defaults to True, so a file without that element reads
                ' StackExitVelocity rather than StackFlowRate.
                Source.bUseVelocity = GetChildValue(section_node, "UseVelocity", "boo", True)
                If Source.bUseVelocity Then
                    Source.dStackExitVelocity = GetChildValue(section_node, "StackExitVelocity", "dbl", 0)
                Else
                    Source.dStackFlowRate = GetChildValue(section_node, "StackFlowRate", "dbl", 0)
                End If
            Case Sources.FLARE.ToString
                Source.dStackHeight = GetChildValue(section_node, "StackHeight", "dbl", 0)
                Source.dTotalHeatReleaseRate = GetChildValue(section_node, "TotalHeatReleaseRate", "dbl", 0)
                Source.dHeatLossFraction = GetChildValue(section_node, "HeatLossFraction", "dbl", 0.55)
            Case Sources.VOLUME.ToString
                Source.dCenterVolumeHeight = GetChildValue(section_node, "CenterVolumeHeight", "dbl", 0)
                Source.dInitialLateralDimension = GetChildValue(section_node, "InitialLateralDimension", "dbl", 0)
                Source.dInitialVerticalDimension = GetChildValue(section_node, "InitialVerticalDimension", "dbl", 0)
            Case Sources.AREA.ToString
                Source.dInitialVerticalDimension = GetChildValue(section_node, "InitialVerticalDimension", "dbl", 0)
                Source.dReleaseHeight = GetChildValue(section_node, "ReleaseHeight", "dbl", 0)
                Source.dFirstSize = GetChildValue(section_node, "FirstSize", "dbl", 0)
                Source.dSecondSize = GetChildValue(section_node, "SecondSize", "dbl", 0)
            Case Sources.AREACIRC.ToString
                Source.dInitialVerticalDimension = GetChildValue(section_node, "InitialVerticalDimension", "dbl", 0)
                Source.dReleaseHeight = GetChildValue(section_node, "ReleaseHeight", "dbl", 0)
                Source.dRadius = GetChildValue(section_node, "Radius", "dbl", 0)
        End Select
        ' Source counts as defined only with a positive emission rate. Zero, a negative value or a
        ' missing field leaves the flag unchanged.
        If Source.dEmissionRate > 0 Then InputDefined.bSource = True

        section_node = xml_document.DocumentElement.Item("Receptors")
        Receptors.dMinimumDistanceToAmbientAir = GetChildValue(section_node, "MinimumDistanceToAmbientAir", "dbl", 0)
        Receptors.dProbeDistance = GetChildValue(section_node, "MaximumProbeDistance", "dbl", 0)
        Receptors.bFlagpole = GetChildValue(section_node, "UseFlagpole", "boo", False)
        Receptors.dFlagpoleHeight = GetChildValue(section_node, "FlagpoleHeight", "dbl", 0)
        Receptors.bUseDiscreteReceptors = GetChildValue(section_node, "UseDiscreteReceptors", "boo", False)
        Receptors.sDistanceUnits = GetChildValue(section_node, "DistanceUnits", "str", DistanceUnits.meters.ToString)
        ' The count read here decides both the array size and how many numbered elements are
        ' fetched.
        Receptors.iDiscreteReceptors = GetChildValue(section_node, "DiscreteReceptors", "int", 0)
        If Receptors.iDiscreteReceptors > 0 Then
            ' ReDim Preserve sets the upper bound to count - 1, e.g. 4 receptors give indices 0 to
            ' 3. Existing values are kept up to the new size, but the loop then overwrites every
            ' slot. With a count of 0 the array is left as it was.
            ReDim Preserve Receptors.dDistance(Receptors.iDiscreteReceptors - 1)
            ' A missing or non-numeric DiscreteReceptor_n loads as 0 rather than stopping the
            ' load.
            For I As Byte = 1 To Receptors.iDiscreteReceptors
                Receptors.dDistance(I - 1) = GetChildValue(section_node, "DiscreteReceptor_" & I.ToString, "dbl", 0)
            Next I
        End If
        ' Receptors count as defined only through a positive probe distance; the discrete receptor
        ' list plays no part.
        If Receptors.dProbeDistance > 0 Then InputDefined.bReceptors = True

        section_node = xml_document.DocumentElement.Item("BuildingDownwash")
        ' NotUsed defaults to True, so even a file without a BuildingDownwash section marks the
        ' building input as defined below.
        BuildingDownwash.bNotUsed = GetChildValue(section_node, "NotUsed", "boo", True)
        BuildingDownwash.bBPIPPRM = GetChildValue(section_node, "ExistingFile", "boo", False)
        BuildingDownwash.bGeometry = GetChildValue(section_node, "Geometry", "boo", False)
        If BuildingDownwash.bBPIPPRM Then
            BuildingDownwash.sBPIPPRMFile = GetChildValue(section_node, "BPIPPRMFile", "str", String.Empty)
        ElseIf BuildingDownwash.bGeometry Then
            BuildingDownwash.dBuildingHeight = GetChildValue(section_node, "BuildingHeight", "dbl", 0)
            BuildingDownwash.dBuildingMaximumDimension = GetChildValue(section_node, "BuildingMaximumDimension", "dbl", 0)
            BuildingDownwash.dBuildingMinimumDimension = GetChildValue(section_node, "BuildingMinimumDimension", "dbl", 0)
            BuildingDownwash.dAngleToNorth = GetChildValue(section_node, "AngleToNorth", "dbl", 0)
            BuildingDownwash.dStackDirection = GetChildValue(section_node, "StackDirection", "dbl", 0)
            BuildingDownwash.dStackDistance = GetChildValue(section_node, "StackDistance", "dbl", 0)
        End If
        ' OrElse stops at the first True flag. Any one of the three choices is enough to mark the
        ' section defined.
        If BuildingDownwash.bNotUsed OrElse BuildingDownwash.bGeometry OrElse BuildingDownwash.bBPIPPRM Then
            InputDefined.bBuilding = True
        End If

        ' No InputDefined flag is set for fumigation.
        section_node = xml_document.DocumentElement.Item("Fumigation")
        Fumigation.bInverseFumigation = GetChildValue(section_node, "InverseBreakupFumigation", "boo", False)
        Fumigation.bShorelineFumigation = GetChildValue(section_node, "ShorelineFumigation", "boo", False)
        If Fumigation.bShorelineFumigation Then
            ' Passing Nothing as the default for a Double field means a missing or unreadable
            ' value becomes 0 through VB's Nothing-to-Double conversion.
            Fumigation.dShorelineDistance = GetChildValue(section_node, "ShorelineDistance", "dbl", Nothing)
            Fumigation.bShorelineDirection = GetChildValue(section_node, "UseShorelineDirection", "boo", False)
            If Fumigation.bShorelineDirection Then
                Fumigation.dShorelineDirection = GetChildValue(section_node, "ShorelineDirection", "dbl", Nothing)
            End If
        End If

        section_node = xml_document.DocumentElement.Item("Terrain")
        Terrain.bSourceBaseEntered = GetChildValue(section_node, "SourceBaseEntered", "boo", True)
        Terrain.bSourceBaseAERMAP = GetChildValue(section_node, "SourceBaseAERMAP", "boo", False)
        Terrain.dSourceBaseHeight = GetChildValue(section_node, "SourceBaseHeight", "dbl", 0)
        Terrain.dSourceX = GetChildValue(section_node, "SourceX", "dbl", 0)
        Terrain.dSourceY = GetChildValue(section_node, "SourceY", "dbl", 0)
        Terrain.iSourceUTM = GetChildValue(section_node, "SourceUTMZone", "int", 30)
        Terrain.sDatum = GetChildValue(section_node, "Datum", "str", Datum.NAD83.ToString)
        Terrain.sTerrainFormat = GetChildValue(section_node, "TerrainFormat", "str", TerrainFileFormat.DEM.ToString)
        Terrain.sUnits = GetChildValue(section_node, "TerrainUnits", "str", TerrainUnits.METERS.ToString)
        Terrain.iTerrainFiles = GetChildValue(section_node, "TerrainFiles", "int", 0)
        If Terrain.iTerrainFiles > 0 Then
            ' Plain ReDim discards the previous file list and creates iTerrainFiles new slots,
            ' e.g. 2 files give indices 0 and 1, which are filled from TerrainFile_1 and
            ' TerrainFile_2.
            ReDim Terrain.sTerrainFiles(Terrain.iTerrainFiles - 1)
            For I As Short = 1 To Terrain.iTerrainFiles
                Terrain.sTerrainFiles(I - 1) = GetChildValue(section_node, "TerrainFile_" & I.ToString, "str", String.Empty)
            Next I
            ' Terrain counts as defined only when at least one file is listed. Coordinates and
            ' base height alone do not set the flag.
            InputDefined.bTerrain = True
        End If

        section_node = xml_document.DocumentElement.Item("Chemistry")
        ' NotUsed defaults to True, as for building downwash.
        Chemistry.bNotUsed = GetChildValue(section_node, "NotUsed", "boo", True)
        Chemistry.bOLM = GetChildValue(section_node, "OLM", "boo", False)
        Chemistry.bPVMRM = GetChildValue(section_node, "PVMRM", "boo", False)
        ' Uses the same condition as MakeChemistryItem, so the ratio and ozone values are read
        ' only when they could have been written.
        If Chemistry.bOLM Or Chemistry.bPVMRM Then
            Chemistry.dNO2NOXRatio = GetChildValue(section_node, "NO2NOXRatio", "dbl", 0)
            Chemistry.dOzoneConcentration = GetChildValue(section_node, "OzoneConcentration", "dbl", 0)
            Chemistry.sOzoneUnits = GetChildValue(section_node, "OzoneUnits", "str", OzoneUnits.ugm3.ToString)
        End If
        ' Chemistry is marked defined unconditionally once the file has loaded.
        InputDefined.bChemistry = True

        section_node = xml_document.DocumentElement.Item("Meteo")
        Meteorology.dAnemometerHeight = GetChildValue(section_node, "AnemometerHeight", "dbl", 10)
        Meteorology.dMinWS = GetChildValue(section_node, "MinimumWindSpeed", "dbl", 0.5)
        Meteorology.dMinT = GetChildValue(section_node, "MinimumTemperature", "dbl", 250)
        Meteorology.dMaxT = GetChildValue(section_node, "MaximumTemperature", "dbl", 310)
        Meteorology.bAdjustUstar = GetChildValue(section_node, "AdjustUstar", "boo", False)
        Meteorology.bManual = GetChildValue(section_node, "Manually", "boo", True)
        Meteorology.bProfile = GetChildValue(section_node, "Profiles", "boo", False)
        Meteorology.bAERSURFACE = GetChildValue(section_node, "AERSURFACE", "boo", False)
        If Meteorology.bAERSURFACE Then
            Meteorology.sAERSURFACE = GetChildValue(section_node, "FileAERSURFACE", "str", String.Empty)
        Else
            Meteorology.dAlbedo = GetChildValue(section_node, "Albedo", "dbl", 0)
            Meteorology.dBowenRatio = GetChildValue(section_node, "Bowen", "dbl", 0)
            Meteorology.dRoughness = GetChildValue(section_node, "Roughness", "dbl", 0)
            Meteorology.sSeason = GetChildValue(section_node, "Season", "str", String.Empty)
            Meteorology.sMoistureProfile = GetChildValue(section_node, "MoistureProfile", "str", String.Empty)
            Meteorology.sSurfaceProfile = GetChildValue(section_node, "SurfaceProfile", "str", String.Empty)
        End If
        ' The test reads both dRoughness and sAERSURFACE, although only one branch above assigned
        ' a value. The other field keeps whatever it held before loading, so either field can
        ' satisfy the test. Or evaluates both sides.
        If Meteorology.dRoughness > 0 Or Meteorology.sAERSURFACE <> String.Empty Then InputDefined.bMeteorology = True

        If Not section_node Is Nothing Then
            section_node = Nothing
        End If

        'Make sure the menu is consistent with the input defined
        EnableDisableMenu()

        Return True

    End Function

    ''' <summary>
    ''' Looks up child_name under parent_node and converts its text according to Type: "str", "int",
    ''' "byt", "dbl" or "boo". Returns default_value when parent_node is Nothing, when the child is
    ''' absent, or when the conversion throws; an unrecognised Type code returns Nothing. The result
    ''' is an Object, so callers rely on Option Strict Off to assign it to typed fields.
    ''' </summary>
    Public Function GetChildValue(ByVal parent_node As XmlNode,
    ByVal child_name As String, ByVal Type As String, ByVal default_value As Object) As Object

        Dim child_node As XmlNode
        Dim returnValue As Object = Nothing
        Try
            ' If parent_node is Nothing, this line throws and the default is returned at once. If
            ' only the child is missing, Item returns Nothing, and the failure surfaces in the
            ' next block instead.
            child_node = parent_node.Item(child_name)
        Catch
            Return default_value
        End Try

        Try
            ' Reading InnerText on a Nothing child throws a NullReferenceException, which the
            ' Catch below turns into default_value.
            Select Case Type
                Case "str"
                    Return CStr(child_node.InnerText)
                Case "int"
                    ' CInt rounds halves to the nearest even number: "2.5" gives 2 and "3.5" gives
                    ' 4. Non-numeric text or a value outside the Integer range throws and falls
                    ' back to the default.
                    Return CInt(child_node.InnerText)
                Case "byt"
                    ' CByte accepts 0 to 255 after rounding; "300" throws and yields the default.
                    Return CByte(child_node.InnerText)
                Case "dbl"
                    ' CDbl parses with the current culture's decimal separator, matching how the
                    ' writer's implicit conversions and ToString produced the text.
                    Return CDbl(child_node.InnerText)
                Case "boo"
                    ' Only the exact text "True" gives True. Text such as "true", "1" or "" gives
                    ' False, not the default; the default applies only when the element or section
                    ' is missing.
                    If child_node.InnerText = "True" Then
                        Return True
                    Else
                        Return False
                    End If
                ' An unknown Type leaves returnValue as Nothing, and that is what is returned.
                Case Else

            End Select
        Catch
            ' Successful cases return from inside the Try, so only failures reach this assignment.
            returnValue = default_value
        End Try
        Return returnValue
    End Function

End Module
