''' <summary>
''' Runs the prepared project end to end. PrepareInput writes the answers file named by
''' Executables.sInput, and Run starts the simulation through the main form's private
''' LaunchSimulation. The tests then check the files in the project's own output folder, the answer
''' lines and the output menus. Each test rebuilds the point project first so that folders and state
''' do not carry over. One test swaps the program path and restores it in Finally.
''' </summary>
Public Class RunTests

    <Fact>
    Public Sub RunWritesTheOutputFilesAndEnablesTheOutputMenus()
        RunWithDownwash()
        ' Every listed file must exist, and the file name is the assertion message, so a failure
        ' names the missing one.
        For Each sFile In {"ae_ez.out", "ae_ez_max_conc_distance.txt", "aerscreen.log", "makemet.log", "aerscreen.inp", "aermod.out", "prc.ou"}
            Assert.True(File.Exists(Options.sOutputDirectory & sFile), sFile)
        Next
        Assert.Contains("FLOW SECTOR ANALYSIS", File.ReadAllText(Options.sOutputDirectory & "ae_ez.out"))
        Assert.False(File.Exists(Options.sOutputDirectory & "aerscreen.exe"))
        ' the building answers come twice, alike: before the terrain and after the fumigation
        Dim answers = String.Join("|", File.ReadAllLines(Executables.sInput).Select(Function(s) s.Trim()))
        ' Lines are trimmed and joined with bars, so the building answers form one pattern that
        ' must occur exactly twice. The pattern is Y and N, then height 15, dimensions 40 and 20,
        ' two zeros, and stack distance 10, all from RunWithDownwash.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(answers, "\|Y\|N\|15\|40\|20\|0\|0\|10\|").Count)
        Assert.True(Main.mnuOutput.Enabled)
        Assert.True(Main.mnuAerscreenOut.Enabled)
        Assert.True(Main.mnuMaximumConcentrations_Grids.Enabled)
        Assert.True(Main.tsmiConcentrationsVsFlowSector.Enabled)
        Assert.Equal(2, Main.cmbSurfaceMeteo.Items.Count)
        ' the grids read the stand-in's files without an error message
        Assert.Empty(CloseDialogs(Sub()
                                      Main.mnuMaximumConcentrations_Grids.PerformClick()
                                      ' The grid holds one row per line of the
                                      ' maximum-concentration file, less its header.
                                      Assert.Equal(File.ReadAllLines(Options.sOutputDirectory & "ae_ez_max_conc_distance.txt").Length - 1, CType(Main.grdDisplay.DataSource, DataTable).Rows.Count)
                                      Main.cmbSurfaceMeteo_Grids.SelectedIndex = 1
                                      Main.cmbProfileMeteo_Grids.SelectedIndex = 1
                                  End Sub))
        ' With index 1 chosen in both meteorology lists, the grid holds 8 rows.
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
        ' Seven answers are taken, starting one before the default probe distance of 5000.
        Assert.Equal({"N", "5000", "N", "N", "0", "250", "310"}, answers.Skip(iProbe - 1).Take(7))
    End Sub

    <Fact>
    Public Sub OutputMenuShowsTheOutputFileText()
        DefinePointProject()
        ' Exactly one message box, the preparation report, is expected from preparing and running.
        Assert.Single(CloseDialogs(Sub()
                                       modPrepareInput.PrepareInput()
                                       Run()
                                   End Sub))
        Main.txtDisplay.Clear()
        Assert.Empty(CloseDialogs(Sub() Main.mnuAerscreenOut.PerformClick()))
        Assert.Equal(File.ReadAllText(Options.sOutputDirectory & "ae_ez.out"), Main.txtDisplay.Text)

        ' the AERMAP item opens aermap.out, which enables it
        File.WriteAllText(Options.sOutputDirectory & "aermap.out", "AERMAP output")
        ' ManageMenuOutput looks at the output folder again, so the newly written aermap.out can
        ' enable its menu item.
        Main.ManageMenuOutput()
        Assert.Empty(CloseDialogs(Sub() Main.mnuAermapOut.PerformClick()))
        Assert.Equal("AERMAP output", Main.txtDisplay.Text)
    End Sub

    <Fact>
    Public Sub PointSourceAnswersTakeTheVelocityFromTheFlowRateAndTheTemperatureDifferenceAsNegative()
        For Each bEnglish In {False, True}
            DefinePointProject()
            Options.sUnits = If(bEnglish, Units.English, Units.Metric).ToString
            Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString
            ' 36 °F of difference is 20 K, so both iterations expect -20 in the answers.
            Source.dStackTemperatureDifference = If(bEnglish, 36, 20)
            Source.bUseVelocity = False
            ' 1 m/s through a stack of 1 m (12 in): m3/h, or ft3/min
            Source.dStackDiameter = If(bEnglish, 12, 1)
            ' Metric: π/4 × 1 m² × 3600 s/h ≈ 2827 m³/h. English: the same 1 m/s through a 1 ft
            ' stack is π/4 ft² × (1/0.3048) ft/s × 60 ≈ 154.6 ft³/min.
            Source.dStackFlowRate = If(bEnglish, Math.PI / 4 * 0.3048 ^ 2 * 60 / 0.3048 ^ 3, Math.PI / 4 * 3600)
            Assert.Single(CloseDialogs(AddressOf modPrepareInput.PrepareInput))
            ' title, units, type, rate, height, diameter, temperature, velocity units, velocity
            Dim answers = File.ReadAllLines(Executables.sInput).Skip(6).Take(3).Select(Function(s) Double.Parse(s, Globalization.CultureInfo.InvariantCulture)).ToArray()
            ' Parsed with the invariant culture, the temperature answer must be -20 and the
            ' velocity 1 in both unit systems, to six decimals.
            Assert.Equal(-20.0, answers(0), 6)
            Assert.Equal(1.0, answers(2), 6)
        Next
    End Sub

    <Fact>
    Public Sub RunThatFailsToStartIsReportedAndNotShownAsDone()
        DefinePointProject()
        Dim sProgram = Executables.sAERSCREEN
        Executables.sAERSCREEN = Path.GetTempFileName() ' no program
        Try
            Dim asked = CloseDialogs(Sub()
                                         modPrepareInput.PrepareInput()
                                         Run()
                                     End Sub)
            ' The last message box must report the launch error, and the display must not claim
            ' the run finished.
            Assert.Contains("Error launching simulation.", asked.Last())
            Assert.DoesNotContain("Done", Main.txtDisplay.Text)
        Finally
            ' The real program path is put back even if an assertion fails, since later tests
            ' share it.
            Executables.sAERSCREEN = sProgram
        End Try
    End Sub

    <Fact>
    Public Sub RunMenuRunsTheSimulationOnTheWindowsThread()
        DefinePointProject()
        ' Reading Handle creates the main window without showing it, so calls from the worker have
        ' a window to be marshalled to.
        Assert.NotEqual(IntPtr.Zero, Main.Handle)
        CloseDialogs(AddressOf modPrepareInput.PrepareInput)
        ' The private BackgroundWorker is read by reflection so the test can wait for it.
        Dim worker = CType(GetType(frmMain).GetField("_oWorker", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(Main), ComponentModel.BackgroundWorker)
        Dim bCheck = Control.CheckForIllegalCrossThreadCalls
        ' With this check on, any control touched from the worker thread throws. A run without
        ' message boxes therefore shows that output goes through the window's thread.
        Control.CheckForIllegalCrossThreadCalls = True
        Try
            Assert.Empty(CloseDialogs(Sub()
                                          Main.mnuRun.PerformClick()
                                          ' Messages are pumped until the worker ends, so its
                                          ' completion work runs on this thread before the
                                          ' assertions.
                                          Do While worker.IsBusy
                                              Application.DoEvents()
                                          Loop
                                      End Sub))
        Finally
            ' The previous check setting is restored for the other tests.
            Control.CheckForIllegalCrossThreadCalls = bCheck
        End Try
        Assert.True(File.Exists(Options.sOutputDirectory & "ae_ez.out"))
        Assert.Contains("Done", Main.txtDisplay.Text)
    End Sub

End Class
