<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's modules as frmMain_Load does (without the licence gate) and closes the
''' message boxes that a job shows, keeping their captions.
''' </summary>
Module TestSupport

    Private bStarted As Boolean

    ''' <summary>The program's default instance of frmMain, which its modules use.</summary>
    Public ReadOnly Property Main As frmMain
        Get
            Return Aerscreen_Easy.My.MyProject.Forms.frmMain
        End Get
    End Property

    Public Sub Start()
        If bStarted Then Return
        bStarted = True
        modSetup.Initialise()
        oAEZ = New AEZ.aez()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US", False)
    End Sub

    ''' <summary>A POINT source project, as the dialogs leave it, writing into a new folder.</summary>
    Public Sub DefinePointProject()
        Start()
        modSetup.ApplyDefaultValues()
        Options.sOutputDirectory = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & "/"
        Directory.CreateDirectory(Options.sOutputDirectory)
        Options.sRunTitle = "Test run"
        Source.sSourceType = Sources.POINT.ToString
        Source.dEmissionRate = 1
        Source.dStackHeight = 20
        Source.dStackDiameter = 1
        Source.dStackTemperature = 400
        Source.dStackExitVelocity = 10
        Meteorology.dAlbedo = 0.2
        Meteorology.dBowenRatio = 1
        Meteorology.dRoughness = 0.1
        InputDefined.bOptions = True
        InputDefined.bSource = True
        InputDefined.bMeteorology = True
    End Sub

    ''' <summary>Run as the Run menu starts it (frmMain.LaunchSimulation).</summary>
    Public Sub Run()
        GetType(frmMain).GetMethod("LaunchSimulation", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, Nothing)
    End Sub

    ''' <summary>Prepares and runs the POINT project with building downwash and debug files.</summary>
    Public Sub RunWithDownwash()
        DefinePointProject()
        Options.bDebug = True
        BuildingDownwash.bNotUsed = False
        BuildingDownwash.bGeometry = True
        BuildingDownwash.dBuildingHeight = 15
        BuildingDownwash.dBuildingMaximumDimension = 40
        BuildingDownwash.dBuildingMinimumDimension = 20
        BuildingDownwash.dStackDistance = 10
        ' only "Input file correctly prepared", no error
        Assert.Single(CloseDialogs(Sub()
                                       modPrepareInput.PrepareInput()
                                       Run()
                                   End Sub))
    End Sub

    ''' <summary>
    ''' Runs the action, closing every message box it opens (or answering it, when an answer is
    ''' given); returns their captions and texts.
    ''' </summary>
    Public Function CloseDialogs(ByVal job As Action, Optional ByVal answer As DialogResult = DialogResult.None) As List(Of String)
        Dim captions As New List(Of String)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                     If f.Modal AndAlso fld IsNot Nothing Then
                                         captions.Add(f.Text & ": " & CStr(fld.GetValue(f)))
                                         If answer = DialogResult.None Then f.Close() Else f.DialogResult = answer
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            job()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
        Return captions
    End Function

    ''' <summary>
    ''' Runs open (a menu click, say), which shows a dialog modally; once it shows, runs fill on it
    ''' (fields set, OK clicked) and closes it if it is still open. Message boxes go as in
    ''' CloseDialogs.
    ''' </summary>
    Public Function UseDialog(Of T As Form)(ByVal open As Action, ByVal fill As Action(Of T), Optional ByVal answer As DialogResult = DialogResult.None) As List(Of String)
        Dim failure As Exception = Nothing
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                 If f Is Nothing Then Return
                                 tmr.Stop()
                                 Try
                                     fill(f)
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                                 If f.Visible Then f.Close()
                             End Sub
        tmr.Start()
        Dim captions = CloseDialogs(open, answer)
        tmr.Dispose()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return captions
    End Function

End Module
