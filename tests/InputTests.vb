''' <summary>
''' Exercises the input side of the program. Each test starts from the shared module state that
''' DefinePointProject, or Start with ApplyDefaultValues, sets up, and changes fields of modules
''' such as Source, Options or Meteorology. It then opens a form directly or through its menu with
''' UseDialog, presses OK, and checks what the form and the modules hold afterwards. A refused OK
''' shows as the form still being visible and the stored values unchanged. CloseDialogs returns the
''' message boxes shown, so an empty list means OK passed, or was refused, without any message.
''' Because the state is shared, each test resets it first, and the assembly runs tests one at a
''' time.
''' </summary>
Public Class InputTests

    <Fact>
    Public Sub VerifyInputReportsAZeroStackHeight()
        DefinePointProject()
        Source.dStackHeight = 0
        Main.txtDisplay.Clear()
        ' VerifyInput runs as the job, and its single message box is the failed-verification one.
        ' The reason is written to txtDisplay, which was cleared first so that only this run's
        ' text is searched.
        Assert.StartsWith("Un-Correct", Assert.Single(CloseDialogs(AddressOf modSetup.VerifyInput)))
        Assert.Contains("Insert a positive value for the stack height.", Main.txtDisplay.Text)
    End Sub

    <Fact>
    Public Sub InputSummaryShowsTheStackTemperature()
        DefinePointProject()
        Main.txtDisplay.Clear()
        Main.WriteSource()
        ' DefinePointProject sets a stack temperature of 400, which WriteSource must print in the
        ' source summary.
        Assert.Contains("Emission temperature (K): 400", Main.txtDisplay.Text)
    End Sub

    <Fact>
    Public Sub FumigationOkWithInverseBreakUpOnly()
        DefinePointProject()
        Using f As New frmFumigation
            f.Show()
            ' Inversion fumigation alone is a valid choice: OK shows no message box, and
            ' fumigation is then marked as defined.
            f.chkInversionFumigation.Checked = True
            f.chkShorelineFumigation.Checked = False
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        Assert.True(Fumigation.bInverseFumigation)
        Assert.True(InputDefined.bFumigation)
    End Sub

    <Fact>
    Public Sub CircularSourceReloadsIntoItsForm()
        DefinePointProject()
        ' A circular area source is set up in the module before the form opens. The form must load
        ' its vertical dimension from Source and write the same value back on OK.
        Source.sSourceType = Sources.AREACIRC.ToString
        Source.dInitialVerticalDimension = 3
        Source.dReleaseHeight = 2
        Source.dRadius = 10
        Using f As New frmSource
            f.Show()
            Assert.Equal("3", f.txtInitialVerticalDimension.Text)
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        Assert.Equal(3.0, Source.dInitialVerticalDimension)
    End Sub

    <Fact>
    Public Sub StoredBpipprmFileShowsInItsForm()
        DefinePointProject()
        BuildingDownwash.bNotUsed = False
        BuildingDownwash.bBPIPPRM = True
        ' GetTempFileName creates an empty file and returns its path, so the stored BPIPPRM path
        ' names a file that exists.
        BuildingDownwash.sBPIPPRMFile = Path.GetTempFileName()
        Using f As New frmBuildingDownwash
            f.Show()
            Assert.Equal(BuildingDownwash.sBPIPPRMFile, f.txtBPIPPRM.Text)
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        Assert.True(InputDefined.bBuilding)
    End Sub

    <Fact>
    Public Sub OptionsDialogRefusesASmallUrbanPopulationAndStoresTheOptions()
        ' Starts from the defaults rather than a point project, so options begin undefined.
        Start()
        modSetup.ApplyDefaultValues()
        modSetup.EnableDisableMenu()
        Main.txtDisplay.Clear()
        UseDialog(Of frmOptions)(AddressOf Main.mnuOptions.PerformClick, Sub(f)
                                                      f.txtOutputDirectory.Text = Path.GetTempPath()
                                                      f.txtTitle.Text = "Options test"
                                                      f.cmbUnits.Text = Units.English.ToString
                                                      f.cmbLandUse.Text = LandUse.Urban.ToString
                                                      f.chkTerrain.Checked = True
                                                      ' Each of 50, 100 and a bare decimal point is
                                                      ' refused: the dialog stays open and options stay
                                                      ' undefined.
                                                      For Each sPopulation In {"50", "100", "."}
                                                          f.txtPopulation.Text = sPopulation
                                                          f.btnOk.PerformClick()
                                                          Assert.True(f.Visible, sPopulation)
                                                      Next
                                                      Assert.False(InputDefined.bOptions)
                                                      ' 50000 is accepted and OK closes the dialog itself;
                                                      ' UseDialog only closes it when it is still visible.
                                                      f.txtPopulation.Text = "50000"
                                                      f.btnOk.PerformClick()
                                                  End Sub)
        ' One tuple compares all five stored options, with units and land use kept as enum names.
        Assert.Equal(("Options test", "English", "Urban", 50000, True), (Options.sRunTitle, Options.sUnits, Options.sLandUse, Options.iPopulation, Options.bUseTerrain))
        Assert.Contains("Population: 50000", Main.txtDisplay.Text)
        Assert.Contains("Terrain used: Yes", Main.txtDisplay.Text)
    End Sub

    <Fact>
    Public Sub MeteorologyDialogRefusesAMissingAersurfaceFileAndStoresTheManualSurface()
        DefinePointProject()
        Meteorology.sSeason = String.Empty ' matches no season: no table values to look up
        modSetup.EnableDisableMenu()
        UseDialog(Of frmMeteorology)(AddressOf Main.mnuMeteorology.PerformClick, Sub(f)
                                                              f.optAERSURFACE.Checked = True
                                                              ' The AERSURFACE path names a file the test never
                                                              ' creates, so OK is refused and bAERSURFACE stays
                                                              ' False.
                                                              f.txtAERSURFACE.Text = Path.Combine(Path.GetTempPath(), "missing.aersurface")
                                                              f.btnOk.PerformClick()
                                                              Assert.True(f.Visible)
                                                              Assert.False(Meteorology.bAERSURFACE)
                                                              f.optManually.Checked = True
                                                              f.txtAlbedo.Text = "0.25"
                                                              f.txtBowen.Text = "-0.5"
                                                              f.txtRoughness.Text = "0.4"
                                                              ' A lone minus sign is not a number, so this OK is
                                                              ' refused too. The retry with 260 completes the
                                                              ' manual surface.
                                                              f.txtMinT.Text = "-"
                                                              f.txtMaxT.Text = "300"
                                                              f.txtMinWS.Text = "1.5"
                                                              f.txtAnemometerHeight.Text = "12"
                                                              f.btnOk.PerformClick()
                                                              Assert.True(f.Visible)
                                                              f.txtMinT.Text = "260"
                                                              f.btnOk.PerformClick()
                                                          End Sub)
        With Meteorology
            Assert.Equal((True, 0.25, -0.5, 0.4, 260.0, 300.0, 1.5, 12.0), (.bManual, .dAlbedo, .dBowenRatio, .dRoughness, .dMinT, .dMaxT, .dMinWS, .dAnemometerHeight))
        End With
    End Sub

    <Fact>
    Public Sub ReceptorsDialogRoundsTheProbeDistanceAndStoresFlagpoleAndDistances()
        DefinePointProject()
        Receptors.dProbeDistance = 3000
        modSetup.EnableDisableMenu()
        ' The answer Yes goes to the message box the dialog raises, here the question about 5010
        ' m. Since 5010 / 25 = 200.4, the nearest multiple of 25 is 5000, which is what gets
        ' stored.
        Dim asked = UseDialog(Of frmReceptors)(AddressOf Main.mnuReceptors.PerformClick, Sub(f)
                                                                      f.txtDistanceToProbe.Text = "5010"
                                                                      f.chkFlagpole.Checked = True
                                                                      f.txtFlagpoleHeight.Text = "1.5"
                                                                      f.chkDiscreteReceptors.Checked = True
                                                                      f.cmbUnits.Text = DistanceUnits.meters.ToString
                                                                      f.txtRec1.Text = "100"
                                                                      f.txtRec2.Text = "250"
                                                                      Dim sMinimum = f.txtMinimumDistance.Text
                                                                      ' The minimum distance is emptied to force one
                                                                      ' refused OK, then restored to its original text for
                                                                      ' the accepted one.
                                                                      f.txtMinimumDistance.Text = String.Empty
                                                                      f.btnOk.PerformClick()
                                                                      Assert.True(f.Visible)
                                                                      f.txtMinimumDistance.Text = sMinimum
                                                                      f.btnOk.PerformClick()
                                                                  End Sub, DialogResult.Yes)
        Assert.Contains("multiple of 25 m", Assert.Single(asked))
        Assert.Equal(5000.0, Receptors.dProbeDistance)
        ' CByte gives both sides of the receptor count the same type so the tuples can be
        ' compared.
        Assert.Equal((True, 1.5, CByte(2)), (Receptors.bFlagpole, Receptors.dFlagpoleHeight, CByte(Receptors.iDiscreteReceptors)))
        Assert.Equal({100.0, 250.0}, Receptors.dDistance)
    End Sub

    <Fact>
    Public Sub TerrainDialogRefusesAnEmptyFileListAndStoresANedFile()
        DefinePointProject()
        Options.bUseTerrain = True
        modSetup.EnableDisableMenu()
        ' Only the path is built; the file itself is never created.
        Dim sFile = Path.Combine(Path.GetTempPath(), "n40w080.tif")
        UseDialog(Of frmTerrain)(AddressOf Main.mnuTerrain.PerformClick, Sub(f)
                                                      f.cmbFileFormat.Text = TerrainFileFormat.NED.ToString
                                                      f.optSourceBaseHeightAERMAP.Checked = True
                                                      f.txtX.Text = "500000"
                                                      f.txtY.Text = "4500000"
                                                      f.txtUTMZone.Text = "17"
                                                      ' OK with no terrain file in the list is refused,
                                                      ' and terrain stays undefined.
                                                      f.btnOk.PerformClick()
                                                      Assert.True(f.Visible)
                                                      Assert.False(InputDefined.bTerrain)
                                                      f.txtTerrainFile.Text = sFile
                                                      f.btnAdd.PerformClick()
                                                      ' Even after a file is added, a lone minus sign in X
                                                      ' is still refused. Only the next retry, with
                                                      ' 500000, is accepted.
                                                      f.txtX.Text = "-"
                                                      f.btnOk.PerformClick()
                                                      Assert.True(f.Visible)
                                                      f.txtX.Text = "500000"
                                                      f.btnOk.PerformClick()
                                                  End Sub)
        With Terrain
            ' Literal suffixes match the field types: 1S for the file count and CByte for the UTM
            ' zone.
            Assert.Equal(("NED", 1S, sFile, True, 500000.0, 4500000.0, CByte(17)), (.sTerrainFormat, .iTerrainFiles, .sTerrainFiles(0), .bSourceBaseAERMAP, .dSourceX, .dSourceY, .iSourceUTM))
        End With
    End Sub

    <Fact>
    Public Sub ChemistryDialogRefusesPvmrmWithoutOzoneAndStoresOlm()
        DefinePointProject()
        modSetup.EnableDisableMenu()
        UseDialog(Of frmChemistry)(AddressOf Main.mnuChemistry.PerformClick, Sub(f)
                                                          ' PVMRM with no ozone concentration is refused, and
                                                          ' chemistry stays unused.
                                                          f.optPVMRM.Checked = True
                                                          f.txtRatio.Text = "0.2"
                                                          f.txtOzoneConcentration.Text = String.Empty
                                                          f.btnOk.PerformClick()
                                                          Assert.True(f.Visible)
                                                          Assert.True(Chemistry.bNotUsed)
                                                          f.optOLM.Checked = True
                                                          f.txtOzoneConcentration.Text = "40"
                                                          ' OLM with ozone 40 but a bare decimal point as the
                                                          ' ratio is refused once more. The ratio 0.2 then
                                                          ' gets it accepted.
                                                          f.txtRatio.Text = "."
                                                          f.btnOk.PerformClick()
                                                          Assert.True(f.Visible)
                                                          f.txtRatio.Text = "0.2"
                                                          f.btnOk.PerformClick()
                                                      End Sub)
        With Chemistry
            Assert.Equal((False, True, False, 0.2, 40.0), (.bNotUsed, .bOLM, .bPVMRM, .dNO2NOXRatio, .dOzoneConcentration))
        End With
        Assert.True(InputDefined.bChemistry)
    End Sub

    <Fact>
    Public Sub SourceDialogFollowsTheChosenTemperatureOptionAndRefusesNonNumericText()
        DefinePointProject()
        Using f As New frmSource
            f.Show()
            f.cmbTemperatureOptions.SelectedIndex = 2 ' constant difference, then away and back
            ' Switching the source type to index 3 and back to 0 must restore the
            ' temperature-difference box that option 2 enabled.
            f.cmbSourceType.SelectedIndex = 3
            f.cmbSourceType.SelectedIndex = 0
            Assert.True(f.txtTemperatureDifference.Enabled)
            f.txtTemperatureDifference.Text = "30"
            ' A bare decimal point as the emission rate is refused without any message box: the
            ' list is empty, but the form stays visible.
            f.txtEmissionRate.Text = "."
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
            Assert.True(f.Visible)
            f.txtEmissionRate.Text = "2"
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
        End Using
        ' The stored option is the enum name, together with the difference and the corrected
        ' emission rate.
        Assert.Equal((StackTemperatureOptions.TemperatureDifference.ToString, 30.0, 2.0), (Source.sStackTemperatureOption, Source.dStackTemperatureDifference, Source.dEmissionRate))
    End Sub

    <Fact>
    Public Sub BuildingGeometryRefusesNonNumericText()
        DefinePointProject()
        BuildingDownwash.bNotUsed = False
        BuildingDownwash.bGeometry = True
        Using f As New frmBuildingDownwash
            f.Show()
            ' A bare decimal point as the building height is refused silently, so building
            ' downwash is never marked as defined, even after the form is disposed.
            f.txtHeight.Text = "."
            Assert.Empty(CloseDialogs(Sub() f.btnOk.PerformClick()))
            Assert.True(f.Visible)
        End Using
        Assert.False(InputDefined.bBuilding)
    End Sub

    <Fact>
    Public Sub TerrainFileOfTheStoredFormatIsAddedWhateverTheCaseOfItsExtension()
        DefinePointProject()
        Terrain.sTerrainFormat = TerrainFileFormat.NED.ToString
        Terrain.iTerrainFiles = 1
        ' The stored NED file has an upper-case extension. Adding a lower-case .tif must still be
        ' accepted, giving two files in the list.
        Terrain.sTerrainFiles = {Path.Combine(Path.GetTempPath(), "N40W080.TIF")}
        Using f As New frmTerrain
            f.Show()
            f.txtTerrainFile.Text = Path.Combine(Path.GetTempPath(), "n41w080.tif")
            f.btnAdd.PerformClick()
            Assert.Equal(2, f.lstTerrainFiles.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SouthernUtmPointConvertsBackToItsLatitudeAndLongitude()
        Dim dX, dY, dLng, dLat As Double
        Dim iZone As Integer
        ' GeogToUTM takes latitude first, for a point south of the equator, while UTMtoGeog hands
        ' back longitude before latitude.
        modCoordsWGS84.GeogToUTM(-33.9, 18.4, dX, dY, iZone)
        modCoordsWGS84.UTMtoGeog(dX, dY, iZone, True, dLng, dLat)
        ' Both values are rounded to five decimals, about a metre, before being compared to the
        ' starting ones.
        Assert.Equal((-33.9, 18.4), (Math.Round(dLat, 5), Math.Round(dLng, 5)))
    End Sub

End Class
