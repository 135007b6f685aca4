Imports Aerscreen_Easy.QLM

Public Class StartTests

    <Fact>
    Public Sub LicenceStandInRefusesAKey()
        Dim sMsg As String = Nothing
        Dim bValid As Boolean = True
        ' An empty first argument with any key must be refused, and the by-reference flag must
        ' come back False.
        Assert.False(New LV().ValidateLicense(String.Empty, "ANY-KEY", "ID", bValid, sMsg))
        Assert.False(bValid)
        ' The startup check is expected to refuse as well.
        Assert.False(New LV().ValidateLicenseAtStartup("ID", bValid, sMsg))
    End Sub

    <Fact>
    Public Sub StartEndsCleanlyWhenRegistrationIsClosed()
        ' Load maximises the window after its checks; here it stops earlier, since the test host's
        ' folder has no aez.dll to check.
        Aerscreen_Easy.My.MyProject.Forms.frmMain = Nothing
        Main.WindowState = FormWindowState.Maximized
        Try
            ' The entry point runs with no arguments. Once the registration form shows, its Close
            ' button is clicked, and the program must return without an exception.
            UseDialog(Of frmR)(Sub() GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}), Sub(f) f.btnClose.PerformClick())
        Finally
            ' takes the quit message that Application.Exit leaves, so later dialogs still wait
            Application.DoEvents()
        End Try
    End Sub

    <Fact>
    Public Sub SavedConfigurationLoadsBack()
        Start()
        modSetup.ApplyDefaultValues()
        Options.sOutputDirectory = Path.GetTempPath()
        Options.sRunTitle = "Round trip"
        Options.sLandUse = LandUse.Urban.ToString
        Options.iPopulation = 25000
        Source.sSourceType = Sources.POINT.ToString
        Source.dEmissionRate = 1.5
        Source.dStackHeight = 30
        Source.dStackDiameter = 2
        Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString
        Source.dStackTemperatureDifference = 40
        Source.bUseVelocity = False
        Source.dStackFlowRate = 900
        Meteorology.dMinT = 260
        Meteorology.dMaxT = 305
        Meteorology.dMinWS = 1
        Meteorology.dRoughness = 0.3
        Terrain.sUnits = TerrainUnits.DECIMETERS.ToString
        ' The tuple takes the three option modules and the terrain units as they stand before
        ' saving.
        Dim saved = (Options, Source, Meteorology, Terrain.sUnits)

        sConfigurationFile = Path.Combine(Path.GetTempPath(), "roundtrip.aee")
        ' The configuration is saved as XML to a temp file, and the defaults are then reapplied,
        ' so only a working load can bring the values back.
        CreateXmlFile().Save(sConfigurationFile)
        modSetup.ApplyDefaultValues()

        Assert.True(bLoadConfiguration())
        ' Equality after loading shows that the fields set above survive the round trip.
        Assert.Equal(saved, (Options, Source, Meteorology, Terrain.sUnits))
    End Sub

    <Fact>
    Public Sub NumericBoxesAcceptOnlyAllowedKeys()
        Dim box As New TextBox
        ' Filter passes one key's code to AccettaSoloNumeri and returns the code afterwards, where
        ' 0 means the key was refused. The three flags allow a minus sign, a decimal point and an
        ' exponent.
        Dim Filter = Function(c As Char, bNegative As Boolean, bDecimal As Boolean, bExponent As Boolean) As Short
                         Dim KeyAscii As Short = AscW(c)
                         modUtilities.AccettaSoloNumeri(KeyAscii, box, bNegative, bDecimal, bExponent)
                         Return KeyAscii
                     End Function
        Assert.Equal(AscW("7"c), Filter("7"c, False, False, False))
        ' Backspace, code 8, passes even with every flag off.
        Assert.Equal(8S, Filter(ChrW(8), False, False, False))
        ' A letter other than the exponent is refused even with all flags on.
        Assert.Equal(0S, Filter("a"c, True, True, True))
        Assert.Equal(0S, Filter("-"c, False, True, True))
        Assert.Equal(AscW("-"c), Filter("-"c, True, False, False))
        Assert.Equal(0S, Filter("."c, True, False, True))
        Assert.Equal(AscW("."c), Filter("."c, False, True, False))
        ' Upper-case E is refused without the exponent flag, while lower-case e passes when that
        ' flag is set.
        Assert.Equal(0S, Filter("E"c, True, True, False))
        Assert.Equal(AscW("e"c), Filter("e"c, False, False, True))
    End Sub

    <Fact>
    Public Sub NewProjectRestoresTheDefaultsAfterConfirmation()
        DefinePointProject()
        modSetup.EnableDisableMenu()
        Main.txtDisplay.Text = "summary"
        ' Answering OK confirms the new-project question, which is the single message box.
        Assert.StartsWith("New project: ", Assert.Single(CloseDialogs(Sub() Main.mnuNewProject.PerformClick(), DialogResult.OK)))
        ' The defaults come back: an empty title, nothing defined, and a probe distance of 5000.
        Assert.Equal((String.Empty, False, False, 5000.0), (Options.sRunTitle, InputDefined.bOptions, InputDefined.bSource, Receptors.dProbeDistance))
        Assert.Equal(String.Empty, Main.txtDisplay.Text)
        ' Of these three menus, only Options is usable again.
        Assert.Equal((True, False, False), (Main.mnuOptions.Enabled, Main.mnuSource.Enabled, Main.mnuMeteorology.Enabled))
    End Sub

    <Fact>
    Public Sub ExitAsksForConfirmationAndCancelKeepsTheWindowOpen()
        Dim f = Main
        ' a window of its own, without showing it (Load and its licence gate stay out)
        Assert.NotEqual(IntPtr.Zero, f.Handle)
        ' Cancel answers the exit question, so the form must not be disposed.
        Assert.Equal({"Exit: Are you sure you want to Exit the application ?"}, CloseDialogs(Sub() f.mnuExit.PerformClick(), DialogResult.Cancel))
        Assert.False(f.IsDisposed)
    End Sub

End Class
