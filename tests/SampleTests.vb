Imports System.Reflection

Public Class SampleTests

    <Fact>
    Public Sub ShippedSampleLoadsCompleteAndVerified()
        Start()
        modSetup.ApplyDefaultValues()
        ' The sample configuration is read from the Samples folder next to the program's assembly.
        sConfigurationFile = Path.GetDirectoryName(GetType(frmMain).Assembly.Location) & "/Samples/AerscreenEasy_Sample.aee"
        Assert.True(bLoadConfiguration())
        ' FixSamplePaths is private, so it is called by reflection. Afterwards the output folder
        ' must be the samples folder's out subfolder, and it must exist.
        GetType(frmMain).GetMethod("FixSamplePaths", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, Nothing)
        Assert.Equal(ProgramInfo.sSamplesFolder & "out\", Options.sOutputDirectory)
        Assert.True(Directory.Exists(Options.sOutputDirectory))
        Assert.True(InputDefined.bOptions And InputDefined.bSource And InputDefined.bBuilding)
        Assert.True(Main.mnuPrepareInput.Enabled)
        ' Verification must give exactly the one success message.
        Assert.Equal({"Correct: Input correctly verified."}, CloseDialogs(AddressOf modSetup.VerifyInput))
        Assert.True(File.Exists(sUserGuideFile), sUserGuideFile)

        ' and it runs in the samples folder, whose path has backslashes
        File.Delete(Options.sOutputDirectory & "ae_ez.out")
        ' Deleting ae_ez.out first means its presence afterwards comes from this run.
        Assert.Single(CloseDialogs(Sub()
                                       modPrepareInput.PrepareInput()
                                       Run()
                                   End Sub))
        Assert.True(File.Exists(Options.sOutputDirectory & "ae_ez.out"))
    End Sub

End Class
