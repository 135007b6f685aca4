Public Class RunTests

    <Fact>
    Public Sub RunWritesTheOutputFilesAndEnablesTheOutputMenus()
        RunWithDownwash()
        For Each sFile In {"ae_ez.out", "ae_ez_max_conc_distance.txt", "aerscreen.log", "makemet.log", "aerscreen.inp", "aermod.out", "prc.ou"}
            Assert.True(File.Exists(Options.sOutputDirectory & sFile), sFile)
        Next
        Assert.Contains("FLOW SECTOR ANALYSIS", File.ReadAllText(Options.sOutputDirectory & "ae_ez.out"))
        Assert.False(File.Exists(Options.sOutputDirectory & "aerscreen.exe"))
        Assert.True(Main.mnuOutput.Enabled)
        Assert.True(Main.mnuAerscreenOut.Enabled)
        Assert.True(Main.mnuMaximumConcentrations_Grids.Enabled)
        Assert.True(Main.tsmiConcentrationsVsFlowSector.Enabled)
        Assert.Equal(2, Main.cmbSurfaceMeteo.Items.Count)
        ' the grids read the stand-in's files without an error message
        Assert.Empty(CloseDialogs(Sub()
                                      Main.mnuMaximumConcentrations_Grids.PerformClick()
                                      Assert.Equal(File.ReadAllLines(Options.sOutputDirectory & "ae_ez_max_conc_distance.txt").Length - 1, CType(Main.grdDisplay.DataSource, DataTable).Rows.Count)
                                      Main.cmbSurfaceMeteo_Grids.SelectedIndex = 1
                                      Main.cmbProfileMeteo_Grids.SelectedIndex = 1
                                  End Sub))
        Assert.Equal(8, CType(Main.grdDisplay.DataSource, DataTable).Rows.Count)
    End Sub

    <Fact>
    Public Sub AreaSourceWithTerrainWritesNoCoordinates()
        DefinePointProject()
        Options.bUseTerrain = True
        Source.sSourceType = Sources.AREA.ToString
        Source.dReleaseHeight = 2
        Source.dFirstSize = 10
        Source.dSecondSize = 5
        CloseDialogs(Sub()
                         modPrepareInput.PrepareInput()
                         Run()
                     End Sub)
        Assert.True(File.Exists(Options.sOutputDirectory & "ae_ez.out"))
        Dim answers = File.ReadAllLines(Executables.sInput).Select(Function(s) s.Trim()).ToList()
        ' terrain, probe distance, discrete receptors, flagpole, base height, then the meteorology
        Dim iProbe = answers.IndexOf("5000")
        Assert.Equal({"N", "5000", "N", "N", "0", "250", "310"}, answers.Skip(iProbe - 1).Take(7))
    End Sub

    <Fact>
    Public Sub OutputMenuShowsTheOutputFileText()
        DefinePointProject()
        Assert.Single(CloseDialogs(Sub()
                                       modPrepareInput.PrepareInput()
                                       Run()
                                   End Sub))
        Main.txtDisplay.Clear()
        Assert.Empty(CloseDialogs(Sub() Main.mnuAerscreenOut.PerformClick()))
        Assert.Equal(File.ReadAllText(Options.sOutputDirectory & "ae_ez.out"), Main.txtDisplay.Text)
    End Sub

End Class
