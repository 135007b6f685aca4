' Main window of the application: it loads and saves configuration files, echoes the loaded inputs
' as text sections, starts the simulation, and then shows its output files as plain text or as
' data grids. Startup in frmMain_Load switches the thread to the en-US culture and creates oAEZ in
' InitialiseVariables before any hash check runs, because those checks call oAEZ. A run goes from
' the Run buttons through the BackgroundWorker to LaunchSimulation. LaunchSimulation copies the
' tools into Options.sOutputDirectory, writes go.bat, runs it through StartEXE, deletes the
' copies, and then refreshes the output menus and meteorology lists. Saving, loading a
' configuration or sample, and simulating each set oAEZ.FX to the running executable and call
' oAEZ.bCS; a True result ends the application.
Imports System.Threading
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.IO
Imports Aerscreen_Easy.QLM
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources
Imports System.Globalization
Imports Aerscreen_Easy.modUtilities
Imports Aerscreen_Easy.modDeclarations
Imports Aerscreen_Easy.modSetup
Imports Aerscreen_Easy.modConfiguration
Imports Aerscreen_Easy.modPrepareInput

Public Class frmMain

    'qlm ===
    Protected lic As LV 'class from Aerscreen_Easy.QLM.LV


    ''' <summary>
    ''' Declared WithEvents so the DoWork and RunWorkerCompleted handlers below are wired through
    ''' their Handles clauses. One instance serves every run, and RunWorkerAsync throws while it is
    ''' still busy, so the strips are disabled for the length of a run.
    ''' </summary>
    Private WithEvents oWorker As New BackgroundWorker

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any exception raised during startup lands in the Catch below. The Catch shows a message
        ' with the log path and calls WriteErrorLog, and the form still opens afterwards.
        Try
            lblStatus.Visible = False
            modSetup.Initialise()
            ' The user's culture is kept in UserCultureInfo before the thread switches to en-US.
            ' After the switch, Double.ToString in the Write routines and the string-to-number
            ' conversions on this thread use a point as the decimal separator, whatever the
            ' machine's regional settings are.
            modDeclarations.UserCultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            'set US as current culture
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US", False)

            Me.Text = "AERSCREEN Easy"
            Dim tVersion As String

            tVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & " (" & ProgramInfo.sVersion & ")"
            Me.Text &= Space(1) & tVersion
            ' InitialiseVariables must run before iGetSeconds and the hash comparison below,
            ' because it creates oAEZ and both of them call it.
            InitialiseVariables()
            InitializeDataGridView()

            'add & adjust controls
            txtDisplay.Visible = True
            txtDisplay.Dock = DockStyle.Fill


            ' iGetSeconds returns 0, 19 or 33 depending on whether aez.dll exists and whether its
            ' transformed hash matches the fixed string. The value is stored in iWinding.
            iWinding = iGetSeconds()

            'get hash for AEZ dll
            Dim sHash As String = modUtilities.GetSHA1(Application.StartupPath & "\aez.dll")
            Me.Text &= " (Evaluation version)"

            ' The SHA1 of aez.dll is passed through oAEZ.Buio and compared with a fixed string,
            ' and any difference calls Application.Exit. Application.Exit returns to this method,
            ' so the statements after it in the Try still run before the application ends.
            If oAEZ.Buio(sHash) <> "gbsMfM7HFbWcrqIzMGCAt/vGr+Gx+7NCtYeckNswzU9nP+JWTue9hdif3Zi3loup" Then
                Application.Exit()
            End If


            ' The form opens maximized, so the docked text box and grid fill the screen.
            Me.WindowState = FormWindowState.Maximized

        Catch ex As Exception
            Dim sErr As String
            ' This builds only the path shown to the user. modSetup.WriteErrorLog, called below,
            ' receives the exception itself.
            sErr = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Zalronia\AerscreenEZ\AerscreenEZ.log"
            ' The inner exception text is added when one is present, and is an empty string
            ' otherwise.
            Dim sInner As String = If(ex.InnerException IsNot Nothing, ex.InnerException.ToString, String.Empty)
            modUtilities.IssueErrorMessage("Error initialising the application." & vbCrLf & ex.Message & vbCrLf & "Please report this problem and the log file contents to info@zalronia.example. Thank you." & vbCrLf & "Log file: " & sErr & vbCrLf & "Additional information: " & vbCrLf & sInner)
            modSetup.WriteErrorLog(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Shows or hides the status label and sets its text in one call. Passing String.Empty with
    ''' False is the pattern used after an action to clear the label.
    ''' </summary>
    Private Sub UpdateStatusLabel(ByVal sText As String, ByVal bVisible As Boolean)
        lblStatus.Text = sText
        lblStatus.Visible = bVisible
    End Sub

    ''' <summary>
    ''' Creates oAEZ, points its F at aez.dat in a folder under the common application data
    ''' directory, and calls Prendi. It then compares the ID read back with getHash_Id, validates
    ''' through lic, and opens frmR when validation returns False.
    ''' </summary>
    Public Sub InitialiseVariables()
        'description  : initialise input values
        'arguments    : none
        'date         : january 2023
        Dim sRegisteredID As String
        Dim sComputerID As String
        Dim bValid As Boolean = False
        Dim sMsg As String = String.Empty
        ' The folder is created below when it is missing, so the path given to oAEZ.F always has a
        ' parent directory in place before Prendi is called.
        Dim myDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\ZalroniaSw\AerscreenEZ"

        oAEZ = New aez.aez()
        ' oAEZ.fDebug receives ProgramInfo.sDebugFile right after construction, before any other
        ' member of oAEZ is used.
        oAEZ.fDebug = ProgramInfo.sDebugFile

        If Not Directory.Exists(myDir) Then 'does not exist, create one
            Directory.CreateDirectory(myDir)
        End If

        Dim sec As String = myDir & "\aez.dat"

        oAEZ.F = sec
        oAEZ.Pos = String.Empty

        ' F and Pos are set before Prendi is called, and R2 and CI2 are read after it, so these
        ' steps must stay in this order.
        oAEZ.Prendi()

        Dim itus As Integer = oAEZ.R2
        sRegisteredID = oAEZ.CI2

        ' sComputerID is taken from getHash_Id and also passed to frmR if validation fails.
        sComputerID = oAEZ.getHash_Id()

        ' When the value read from CI2 differs from getHash_Id's result, it is replaced.
        ' ValidateLicenseAtStartup therefore always receives getHash_Id's value.
        If sRegisteredID <> sComputerID Then
            sRegisteredID = sComputerID
        End If

        lic = New LV
        ' bValid and sMsg are handed to the call, but only its Boolean result is tested here.
        ' False opens frmR with the computer ID.
        If lic.ValidateLicenseAtStartup(sRegisteredID, bValid, sMsg) = False Then
            DisplayLicenseForm(sComputerID)
        End If
        ' bEXA is checked only after any frmR dialog has closed. When it is True, the application
        ' exits.
        If bEXA Then Application.Exit()

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until frmR closes, so the caller continues only after the user has
    ''' finished with it. The lic instance created at startup is passed to the form together with
    ''' the ID.
    ''' </summary>
    Private Sub DisplayLicenseForm(ByVal computerID As String)

        Dim frmLice As New frmR(lic, computerID)
        frmLice.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns 0 when aez.dll is missing from the startup folder, 19 when its SHA1 passed through
    ''' oAEZ.Buio differs from the fixed string, and 33 when it matches. oAEZ must already exist
    ''' when this is called.
    ''' </summary>
    Public Function iGetSeconds() As Integer
        'description  : return type based on file signature + hash
        'arguments    : none
        'returns      : type based on file signature + hash. If any change, will return <>33
        'date         : September 2015

        Dim sFile As String
        sFile = Application.StartupPath & "\aez.dll"

        Try
            If Not System.IO.File.Exists(sFile) Then
                Return 0
            Else
                Dim sHash As String
                sHash = modUtilities.GetSHA1(sFile)
                ' This is the same comparison as in frmMain_Load, with the same fixed string, so a
                ' change to one must be made in both.
                If oAEZ.Buio(sHash) <> "gbsMfM7HFbWcrqIzMGCAt/vGr+Gx+7NCtYeckNswzU9nP+JWTue9hdif3Zi3loup" Then
                    Return 19
                Else
                    Return 33
                End If
            End If
        Catch ex As Exception
            ' After the message the function reaches its end without a Return statement. A VB
            ' Integer function then returns 0, the same value as for a missing file.
            modUtilities.IssueErrorMessage("Error getting DLL properties." & vbCrLf & "DLL file: " & sFile & vbCrLf & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The grid and txtDisplay are both docked Fill in the same area, so callers choose between
    ''' them by setting grdDisplay.Visible. The grid starts hidden, so the text view shows first.
    ''' </summary>
    Private Sub InitializeDataGridView()
        'description  : initialise data grid view control to display module-specific results
        'arguments    : none
        'date         : December 2019

        With grdDisplay
            .Visible = False
            .Dock = DockStyle.Fill
            .BackgroundColor = Color.LightGray
            .BorderStyle = BorderStyle.Fixed3D
            'Rows
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = True
            .ReadOnly = True
            ' Only one whole row is selected at a time, which suits the one-record-per-line files
            ' shown here.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            'Columns
            .AllowUserToResizeColumns = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .AllowUserToResizeRows = False
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            'Selection colors
            .DefaultCellStyle.SelectionBackColor = Color.White
            .DefaultCellStyle.SelectionForeColor = Color.Black
            .RowHeadersDefaultCellStyle.SelectionBackColor = Color.Empty
            'Style
            .RowsDefaultCellStyle.BackColor = Color.LightGray
            .AlternatingRowsDefaultCellStyle.BackColor = Color.DarkGray
            .ColumnHeadersDefaultCellStyle.ForeColor = Color.White
            .ColumnHeadersDefaultCellStyle.BackColor = Color.Black
            .RowHeadersDefaultCellStyle.BackColor = Color.Black
            .GridColor = Color.Yellow
        End With
    End Sub

    ''' <summary>
    ''' Menu items and toolbar buttons come in pairs that call the same routine or open the same
    ''' dialog, so a change to one handler usually belongs in its twin as well.
    ''' </summary>
    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        frmOptions.ShowDialog()
    End Sub

    Private Sub tsbOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOptions.Click
        frmOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Close raises FormClosing with CloseReason.UserClosing, so the confirmation question below
    ''' also applies to this button and to the Exit menu item.
    ''' </summary>
    Private Sub tsbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbExit.Click
        Close()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' When the user closes the form (title bar, Alt+F4 or the Exit items), a Cancel answer keeps
    ''' it open. For any other reason except ApplicationExitCall, for example a Windows shutdown,
    ''' Application.Exit ends the whole application.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'handles the Exit options from the system's close buttons and the File menu
        If e.CloseReason = CloseReason.UserClosing Then
            ' vbCancel has the same value as DialogResult.Cancel, so the MessageBox result can be
            ' compared with it directly.
            If (MessageBox.Show("Are you sure you want to Exit the application ?", "Exit", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = vbCancel) Then
                e.Cancel = True
            End If
        ElseIf e.CloseReason <> CloseReason.ApplicationExitCall Then
            ' Mono raises FormClosing again from inside Application.Exit: no second call from there.
            Application.Exit()
        End If
    End Sub

    Private Sub tsbSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSource.Click
        frmSource.ShowDialog()
    End Sub

    Private Sub mnuSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSource.Click
        frmSource.ShowDialog()
    End Sub

    Private Sub tsbFumigation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFumigation.Click
        frmFumigation.ShowDialog()
    End Sub

    Private Sub mnuFumigation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFumigation.Click
        frmFumigation.ShowDialog()
    End Sub

    Private Sub tsbBuilding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbBuilding.Click
        frmBuildingDownwash.ShowDialog()
    End Sub

    Private Sub mnuBuilding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBuilding.Click
        frmBuildingDownwash.ShowDialog()
    End Sub

    Private Sub tsbSaveConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveConfiguration.Click
        SaveConfiguration()
    End Sub

    Private Sub mnuSaveConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveConfiguration.Click
        SaveConfiguration()
    End Sub
    ''' <summary>
    ''' Before the save, FX is set to the full path of the running executable and bCS is called.
    ''' When bCS returns True, the method waits a random time while pumping messages, exits the
    ''' application and saves nothing.
    ''' </summary>
    Private Sub SaveConfiguration()
        'arguments    : none
        'returns      : saves configuration inputs (Model, Averaging Time, etc.)to file
        'date         : January 2023

        Dim sFile As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
        oAEZ.FX = sFile
        If oAEZ.bCS() Then
            Dim myR As New Random
            ' Random.Next excludes its upper bound, so the wait is between 1000 and 5999
            ' milliseconds.
            Dim number As Integer = myR.Next(1000, 6000)
            Dim endTime As DateTime = Now.AddMilliseconds(number)
            ' DoEvents keeps the window painting and responding during the wait. The loop ends as
            ' soon as Now passes endTime.
            Do While Now <= endTime
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' Exit Sub stops the method from reaching the save dialog after Application.Exit has
            ' been called.
            Application.Exit()
            Exit Sub
        End If

        Dim dlg As New SaveFileDialog
        Dim sFilename As String

        ' Only .aee files are offered, and the dialog adds that extension when the user types a
        ' bare name.
        dlg.Filter = "AERSCREEN Easy configuration file (*.aee)|*.aee"
        sFilename = String.Empty

        ' ShowDialog(Me) makes this form the owner, so the dialog stays above it. Any result other
        ' than OK leaves everything unchanged.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            sFilename = dlg.FileName
            dlg = Nothing

            If sFilename <> String.Empty Then
                ' sConfigurationFile is updated before the save is tried, so it holds the new name
                ' even if the save then fails.
                sConfigurationFile = sFilename

                Try
                    'save using XML file
                    CreateXmlFile.Save(sConfigurationFile)

                Catch ex As Exception
                    ' A failed save is reported with the file name, and the user can try again.
                    IssueErrorMessage("Error saving file '" & sConfigurationFile & "'" & vbCrLf & ex.Message)
                End Try
            End If

        End If

    End Sub

    Private Sub mnuLoadConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadConfiguration()
    End Sub

    Private Sub tsbLoadConfiguration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLoadConfiguration.Click
        LoadConfiguration()
    End Sub
    ''' <summary>
    ''' On OK, this clears the text box and calls bLoadConfiguration. When that returns True, it
    ''' replaces sample placeholders, writes one text section per input group and shows the file
    ''' name in the status label. When it returns False, the text box stays empty and the status
    ''' label is unchanged.
    ''' </summary>
    Private Sub LoadConfiguration()
        'arguments    : none
        'returns      : loads configuration inputs (Model, Averaging Time, etc.) from file
        'date         : January 2023
        Dim dlg As OpenFileDialog = New OpenFileDialog()
        Dim sFilename As String

        dlg.Filter = "AERSCREEN Easy configuration file (*.aee)|*.aee"
        ' CheckFileExists makes the dialog reject names of files that do not exist, so the loader
        ' only receives existing paths.
        dlg.CheckFileExists = True

        ' The dialog opens in ProgramInfo.sApplicationFolder only while no configuration file has
        ' been loaded or saved. After that, the dialog uses its own default location.
        If sConfigurationFile = String.Empty Then
            dlg.InitialDirectory = ProgramInfo.sApplicationFolder
        End If

        sFilename = String.Empty

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            sFilename = dlg.FileName
            dlg = Nothing

            If sFilename <> String.Empty Then
                ' sConfigurationFile is set before bLoadConfiguration is called, because that
                ' function takes no path argument.
                sConfigurationFile = sFilename
                txtDisplay.Clear()
                If bLoadConfiguration() Then
                    ' FixSamplePaths runs before the Write routines, so the text box shows the
                    ' adjusted paths rather than the placeholders.
                    FixSamplePaths()
                    WriteOptions()
                    WriteSource()
                    WriteMeteorology()
                    WriteReceptors()
                    WriteBuilding()
                    WriteFumigation()
                    WriteChemistry()
                    WriteTerrain()
                    UpdateStatusLabel(sFilename, True)
                    Dim sFile As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
                    oAEZ.FX = sFile
                    ' This is the same oAEZ.bCS check as in SaveConfiguration, made after the
                    ' inputs have been loaded and displayed.
                    If oAEZ.bCS() Then
                        Dim myR As New Random
                        Dim number As Integer = myR.Next(1000, 6000)
                        Dim endTime As DateTime = Now.AddMilliseconds(number)
                        Do While Now <= endTime
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        Application.Exit()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only values that contain the placeholder folder are changed, so ordinary user paths pass
    ''' through untouched. ProgramInfo.sSamplesFolder is joined by plain concatenation, so it must
    ''' end with a path separator.
    ''' </summary>
    Private Sub FixSamplePaths()
        'description  : if loading sample values, parameters with path with value of C:\__USER_SAMPLE_DIRECTORY__ will be adjusted to match the current @ of Samples folder
        'arguments    : none
        'returns      : fixed path for some parameters (AERSURFACE file, output directors of input data, list of terrain files)
        'date         : August 2018

        'output directory
        If Options.sOutputDirectory.IndexOf("C:\__USER_SAMPLE_DIRECTORY__") >= 0 Then
            ' The whole output directory is replaced, not just the placeholder part. It becomes
            ' the samples folder plus "out\", and that folder is created when it does not exist.
            Options.sOutputDirectory = ProgramInfo.sSamplesFolder & "out\"
            ' Creating the folder here means later copies into Options.sOutputDirectory in
            ' LaunchSimulation find an existing directory.
            If Not Directory.Exists(Options.sOutputDirectory) Then 'does not exist, create one
                Directory.CreateDirectory(Options.sOutputDirectory)
            End If
        End If

        'AERSURFACE file
        If Trim(Meteorology.sAERSURFACE) <> String.Empty Then
            ' A blank AERSURFACE value is skipped by the Trim test above. A value containing the
            ' placeholder is replaced as a whole by rdu_seamless.out in the samples folder.
            If Meteorology.sAERSURFACE.IndexOf("C:\__USER_SAMPLE_DIRECTORY__") >= 0 Then
                Meteorology.sAERSURFACE = ProgramInfo.sSamplesFolder & "rdu_seamless.out"
            End If
        End If

        'terrain files
        If Options.bUseTerrain AndAlso Terrain.iTerrainFiles > 0 Then
            ' This runs only when terrain is used and at least one file is listed. Entries 0 to
            ' iTerrainFiles - 1 of sTerrainFiles are examined, and the IndexOf match is
            ' case-sensitive.
            For i As Integer = 0 To Terrain.iTerrainFiles - 1
                If Terrain.sTerrainFiles(i).IndexOf("C:\__USER_SAMPLE_DIRECTORY__") >= 0 Then
                    Dim sFixedPath As String
                    ' The text replaced includes the trailing backslash. So
                    ' "C:\__USER_SAMPLE_DIRECTORY__\dem\a.tif" becomes sSamplesFolder followed by
                    ' "dem\a.tif", and the rest of the relative path is kept.
                    sFixedPath = Terrain.sTerrainFiles(i).Replace("C:\__USER_SAMPLE_DIRECTORY__\", ProgramInfo.sSamplesFolder)
                    Terrain.sTerrainFiles(i) = sFixedPath
                End If
            Next

        End If

    End Sub

    Private Sub tsbChemistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbChemistry.Click
        frmChemistry.ShowDialog()
    End Sub

    Private Sub mnuChemistry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuChemistry.Click
        frmChemistry.ShowDialog()
    End Sub

    Private Sub tsbMeteorology_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbMeteorology.Click
        frmMeteorology.ShowDialog()
    End Sub

    Private Sub mnuMeteorology_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMeteorology.Click
        frmMeteorology.ShowDialog()
    End Sub

    Private Sub tsbReceptors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbReceptors.Click
        frmReceptors.ShowDialog()
    End Sub

    Private Sub mnuReceptors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReceptors.Click
        frmReceptors.ShowDialog()
    End Sub

    Private Sub tsbTerrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbTerrain.Click
        frmTerrain.ShowDialog()
    End Sub

    Private Sub mnuTerrain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTerrain.Click
        frmTerrain.ShowDialog()
    End Sub

    Private Sub mnuPrepareInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrepareInput.Click
        ' The status label stays visible while PrepareInput runs on the UI thread, and is cleared
        ' once it returns.
        UpdateStatusLabel("Preparing input files.", True)
        grdDisplay.Visible = False  'no need to keep grid here
        modPrepareInput.PrepareInput()
        UpdateStatusLabel(String.Empty, False)
    End Sub

    Private Sub tsbPrepareInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrepareInput.Click
        UpdateStatusLabel("Preparing input files.", True)
        grdDisplay.Visible = False  'no need to keep grid here
        modPrepareInput.PrepareInput()
        UpdateStatusLabel(String.Empty, False)
    End Sub

    Private Sub tsbRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRun.Click
        ' The grid is hidden so the text box, which shares its area, shows the progress messages
        ' that LaunchSimulation writes.
        grdDisplay.Visible = False  'no need to keep grid here
        ' RunWorkerAsync returns at once, and oWorker_Dowork runs on a thread-pool thread.
        oWorker.RunWorkerAsync()
    End Sub

    Private Sub mnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRun.Click
        grdDisplay.Visible = False  'no need to keep grid here
        oWorker.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' This runs on a worker thread, which may not touch the form's controls: the strips and the
    ''' simulation are handed to the form's thread with Invoke. The strips disabled here are
    ''' re-enabled in RunWorkerCompleted whatever the outcome.
    ''' </summary>
    Private Sub oWorker_Dowork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles oWorker.DoWork
        Me.Invoke(Sub()
                      mnuStrip.Enabled = False
                      tooStrip.Enabled = False
                  End Sub)
        ' CancellationPending is read after the strips are disabled and before the launch. When it
        ' is set, e.Cancel makes RunWorkerCompleted report a termination by the user.
        If oWorker.CancellationPending Then
            e.Cancel = True
            Exit Sub
        End If
        ' Invoke waits until LaunchSimulation has finished on the form's thread. DoWork, and with
        ' it RunWorkerCompleted, therefore comes after the whole run. Errors inside
        ' LaunchSimulation are caught there, so they do not reach e.Error.
        Me.Invoke(New MethodInvoker(AddressOf LaunchSimulation))
    End Sub
    ''' <summary>
    ''' BackgroundWorker raises this on the form's thread, so controls are used directly here. A
    ''' normal completion adds no message, because LaunchSimulation has already written its own; the
    ''' strips are re-enabled in every case.
    ''' </summary>
    Private Sub oWorker_RunWorkerCompleted(ByVal sender As Object, e As RunWorkerCompletedEventArgs) Handles oWorker.RunWorkerCompleted
        If e.Cancelled Then
            txtDisplay.Text = "Simulation terminated by the user!" & vbCrLf
            UpdateStatusLabel("Simulation terminated by the user!", True)
            MessageBox.Show("Simulation terminated by the user!", "Aborted", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf e.Error IsNot Nothing Then
            txtDisplay.Text = "An error happened during the simulation!" & vbCrLf
            UpdateStatusLabel("An error happened during the simulation!", True)
            MessageBox.Show("An error happened during the simulation!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        mnuStrip.Enabled = True
        tooStrip.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the model executables into the output directory, writes demlist.txt when terrain is
    ''' used, writes go.bat, and runs the model through StartEXE. Afterwards it deletes the copies
    ''' and refreshes the output menus. Any step that fails stops the run with a message.
    ''' </summary>
    Private Sub LaunchSimulation()
        'description  : launch the simulation
        'arguments    : none
        'date         : December 2019

        Try
            Dim sFile As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
            oAEZ.FX = sFile
            ' This is the same oAEZ.bCS check used in the save and load routines, made before
            ' anything is copied.
            If oAEZ.bCS() Then
                Dim myR As New Random
                Dim number As Integer = myR.Next(1000, 6000)
                Dim endTime As DateTime = Now.AddMilliseconds(number)
                Do While Now <= endTime
                    System.Windows.Forms.Application.DoEvents()
                Loop
                Application.Exit()
                Exit Sub
            End If


            Dim sTemp As String = String.Empty
            Dim sConsoleFile As String
            Dim sOutput As String
            Dim iBatchFile As Integer
            Dim sBatchFile As String
            Dim sArgs As String
            Dim sCommandLine As String
            Dim sErrMsg As String


            txtDisplay.Clear()
            txtDisplay.Text = "Copying needed executables ..." & vbCrLf
            UpdateStatusLabel("Wait: Copying needed executables ...", True)
            ' This method runs on the UI thread, so DoEvents lets the cleared text and the status
            ' label repaint before the copying starts.
            Application.DoEvents()

            'make sure input files have been prepared
            If Executables.sInput = Nothing OrElse Executables.sOutput = Nothing Then
                ' VB's = treats Nothing and an empty string as equal. An unset or empty input or
                ' output path therefore both stop the run here with this message.
                modUtilities.IssueErrorMessage("Prepare input file first.")
                Exit Sub
            End If

            'build the name of files to be copied
            Dim sDestFile As String = Nothing
            ' Each file is copied with overwrite into Options.sOutputDirectory, which is joined by
            ' plain concatenation and must end with a separator. A copy that throws goes straight
            ' to the Catch; a copy that returns but leaves no file adds its name to sTemp.
            Dim sSourceFile As String
            'aerscreen
            sSourceFile = Executables.sAERSCREEN
            sDestFile = Options.sOutputDirectory & "aerscreen.exe"
            System.IO.File.Copy(sSourceFile, sDestFile, True)
            If Not System.IO.File.Exists(sDestFile) Then
                sTemp &= "aerscreen.exe" & vbCrLf
            End If
            'aermod
            sSourceFile = Executables.sAERMOD
            sDestFile = Options.sOutputDirectory & "aermod.exe"
            System.IO.File.Copy(sSourceFile, sDestFile, True)
            If Not System.IO.File.Exists(sDestFile) Then
                sTemp &= "aermod.exe" & vbCrLf
            End If
            'aermap
            If Options.bUseTerrain Then
                ' aermap.exe is copied only when terrain is used.
                sSourceFile = Executables.sAERMAP
                sDestFile = Options.sOutputDirectory & "aermap.exe"
                System.IO.File.Copy(sSourceFile, sDestFile, True)
                If Not System.IO.File.Exists(sDestFile) Then
                    sTemp &= "aermap.exe" & vbCrLf
                End If
            End If
            'makemet
            sSourceFile = Executables.sMAKEMET
            sDestFile = Options.sOutputDirectory & "makemet.exe"
            System.IO.File.Copy(sSourceFile, sDestFile, True)
            If Not System.IO.File.Exists(sDestFile) Then
                sTemp &= "makemet.exe" & vbCrLf
            End If
            'aersurface
            sSourceFile = Executables.sAERSURFACE
            sDestFile = Options.sOutputDirectory & "aersurface.exe"
            System.IO.File.Copy(sSourceFile, sDestFile, True)
            If Not System.IO.File.Exists(sDestFile) Then
                sTemp &= "aersurface.exe" & vbCrLf
            End If
            'conus.las & los
            If Options.bUseTerrain Then
                'if terrain not used, we do no run makemet, so conus.las and los are not needed
                sSourceFile = Executables.sConusLas 'conus.las
                ' conus.las and conus.los are copied only when terrain is used.
                sDestFile = Options.sOutputDirectory & "conus.las"
                System.IO.File.Copy(sSourceFile, sDestFile, True)
                If Not System.IO.File.Exists(sDestFile) Then
                    sTemp &= "conus.las" & vbCrLf
                End If
                sSourceFile = Executables.sConusLos 'conus.los
                sDestFile = Options.sOutputDirectory & "conus.los"
                System.IO.File.Copy(sSourceFile, sDestFile, True)
                If Not System.IO.File.Exists(sDestFile) Then
                    sTemp &= "conus.los" & vbCrLf
                End If
            End If

            If Not BuildingDownwash.bNotUsed Then
                ' bpipprm.exe is copied only when building downwash is used.
                sSourceFile = Executables.sBPIPPRM
                sDestFile = Options.sOutputDirectory & "bpipprm.exe"
                System.IO.File.Copy(sSourceFile, sDestFile, True)
                If Not System.IO.File.Exists(sDestFile) Then
                    sTemp &= "bpipprm.exe" & vbCrLf
                End If
            End If

            ' Failed names are gathered and reported together. Example: a missing aermod.exe gives
            ' "Unable to copy the following file(s):" with "aermod.exe" on the next line, and the
            ' run stops before demlist.txt or go.bat is written.
            If sTemp <> String.Empty Then
                sTemp = "Unable to copy the following file(s):" & vbCrLf & sTemp
                modUtilities.IssueErrorMessage(sTemp)
                Exit Sub
            End If

            'write the demlist.txt file
            If Options.bUseTerrain Then
                Dim myTempUnit As String = String.Empty
                ' Units follow each file name only for the NED format. Other formats get an empty
                ' string, so each line then ends in a single space.
                If Terrain.sTerrainFormat = TerrainFileFormat.NED.ToString Then myTempUnit = Terrain.sUnits
                sDestFile = Options.sOutputDirectory & "demlist.txt"
                Dim iTemp As Integer
                ' FreeFile returns an unused file number for the FileOpen, PrintLine and FileClose
                ' calls. OpenMode.Output overwrites an existing demlist.txt.
                iTemp = FreeFile()
                FileOpen(iTemp, sDestFile, OpenMode.Output, OpenAccess.Write)
                ' Example with format NED, units M and one file: the lines are "NED   Prepared
                ' with AERSCREEN Easy", the dashed line, "NADGRIDS", and the quoted path followed
                ' by " M".
                PrintLine(iTemp, Terrain.sTerrainFormat & "   Prepared with AERSCREEN Easy")
                PrintLine(iTemp, "         ----------------------------------------------")
                PrintLine(iTemp, "NADGRIDS")
                Dim b As Integer

                For b = 0 To Terrain.iTerrainFiles - 1
                    ' Each path is wrapped in double quotes (Chr(34)), so a path with spaces stays
                    ' one item.
                    PrintLine(iTemp, Chr(34) & Terrain.sTerrainFiles(b) & Chr(34) & Space(1) & myTempUnit)
                Next

                FileClose(iTemp)
            End If

            ' prc.ou receives the console output of the model on both platforms.
            sConsoleFile = Options.sOutputDirectory & "prc.ou"
            iBatchFile = FreeFile()
            sBatchFile = Options.sOutputDirectory & "go.bat"
            FileOpen(iBatchFile, sBatchFile, OpenMode.Output, OpenAccess.Write)
            ' cmd expands %...% inside batch files, so each % in the two paths is doubled to stay
            ' literal; for example C:\a%b\x.inp is written as C:\a%%b\x.inp. The line feeds the
            ' input file to aerscreen.exe on standard input and sends its standard output to
            ' prc.ou.
            sCommandLine = "aerscreen.exe < """ & Executables.sInput.Replace("%", "%%") & """ > """ & sConsoleFile.Replace("%", "%%") & """"
            PrintLine(iBatchFile, sCommandLine)
            FileClose(iBatchFile)

            txtDisplay.Text &= "Simulation launched. Please wait ..." & vbCrLf
            UpdateStatusLabel("Wait: Simulation launched...", True)
            System.Windows.Forms.Application.DoEvents()


            sErrMsg = String.Empty
            sOutput = String.Empty
            sArgs = String.Empty
            ' The wait cursor covers StartEXE, which blocks this thread until the process has
            ' ended.
            Me.Cursor = Cursors.WaitCursor
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                ' No batch files under Mono: do what go.bat's line does (a working folder with
                ' backslashes stops the child there).
                StartEXE(Options.sOutputDirectory & "aerscreen.exe", sArgs, Options.sOutputDirectory.Replace("\", "/"), sErrMsg, sOutput, Executables.sInput)
                ' On Unix, the captured standard output is written to prc.ou here, doing the job
                ' of the > redirection in go.bat.
                File.WriteAllText(sConsoleFile, sOutput)
            Else
                ' On Windows, go.bat is started with the output directory as working folder, so
                ' aerscreen.exe is started from the copy placed there.
                StartEXE(sBatchFile, sArgs, Options.sOutputDirectory, sErrMsg, sOutput)
            End If
            Me.Cursor = Cursors.Default
            ' A run that failed to start or wrote errors is reported, not shown as done.
            If sErrMsg <> String.Empty Then Throw New Exception(sErrMsg)

            txtDisplay.Text &= "Simulation terminated ..." & vbCrLf
            UpdateStatusLabel("Simulation terminated.", True)
            System.Windows.Forms.Application.DoEvents()

            System.Windows.Forms.Application.DoEvents()

            'delete executables in output folder
            File.Delete(Options.sOutputDirectory & "aerscreen.exe")
            File.Delete(Options.sOutputDirectory & "aermod.exe")
            ' File.Delete does nothing for a file that does not exist. aermap.exe and bpipprm.exe
            ' are therefore deleted whether or not they were copied; only a missing directory
            ' would throw.
            File.Delete(Options.sOutputDirectory & "aermap.exe")
            File.Delete(Options.sOutputDirectory & "aersurface.exe")
            If Options.bUseTerrain Then
                File.Delete(Options.sOutputDirectory & "conus.las")
                File.Delete(Options.sOutputDirectory & "conus.los")
            End If
            File.Delete(Options.sOutputDirectory & "makemet.exe")
            File.Delete(Options.sOutputDirectory & "bpipprm.exe")
            'delete the BAT file after it has been executed
            File.Delete(Options.sOutputDirectory & "go.bat")

            txtDisplay.Text &= "Done" & vbCrLf
            ' Run is disabled after a completed run. The meteorology lists and output menus below
            ' are then rebuilt from the files now in the output directory.
            tsbRun.Enabled = False
            mnuRun.Enabled = False
            'show sfc and pfl filenames in drop down meteo
            FillInSurfaceMeteo()
            FillInProfileMeteo()
            ' ManageMenuOutput runs last, so the menus reflect files written by this run.
            ManageMenuOutput() 'manage output menu

        Catch ex As Exception
            ' Any exception from copying, from writing demlist.txt or go.bat, or from a non-empty
            ' sErrMsg ends here. The message is shown and the status label is hidden.
            modUtilities.IssueErrorMessage("Error launching simulation." & vbCrLf & ex.Message)
            lblStatus.Visible = False
            UpdateStatusLabel(String.Empty, False)
        End Try
    End Sub
    ''' <summary>
    ''' Both combo boxes, one for the text view and one for the grid view, get the same list:
    ''' "Select" at index 0, then each *.sfc file whose name has an underscore. A missing output
    ''' directory makes GetFiles throw; when the call comes from LaunchSimulation, its Catch reports
    ''' it.
    ''' </summary>
    Private Sub FillInSurfaceMeteo()
        'description  : list the sfc files in out folder
        'arguments    : none
        'date         : February 2020

        Dim di = New IO.DirectoryInfo(Options.sOutputDirectory)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.sfc")
        Dim fi As IO.FileInfo

        cmbSurfaceMeteo.Items.Clear()
        cmbSurfaceMeteo.Items.Add("Select")
        cmbSurfaceMeteo_Grids.Items.Clear()
        cmbSurfaceMeteo_Grids.Items.Add("Select")
        For Each fi In aryFi
            ' Example: rdu_1.sfc is listed and aermod.sfc is not.
            If fi.ToString.IndexOf("_") <> -1 Then 'ignore other files like aermod.sfc
                ' The items are the bare file names: the selection handlers append the item text to
                ' Options.sOutputDirectory (a FileInfo shows its full path under Mono).
                cmbSurfaceMeteo.Items.Add(fi.Name)
                cmbSurfaceMeteo_Grids.Items.Add(fi.Name)
            End If
        Next

        ' Setting SelectedIndex to 0 raises SelectedIndexChanged. The handlers do nothing because
        ' the text is "Select".
        cmbSurfaceMeteo.SelectedIndex = 0
        cmbSurfaceMeteo_Grids.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Works like FillInSurfaceMeteo for *.pfl files, with the same underscore filter and the same
    ''' leading "Select" item in both combo boxes.
    ''' </summary>
    Private Sub FillInProfileMeteo()
        'description  : list the pfl files in out folder
        'arguments    : none
        'date         : February 2020

        Dim di = New IO.DirectoryInfo(Options.sOutputDirectory)
        Dim aryFi As IO.FileInfo() = di.GetFiles("*.pfl")
        Dim fi As IO.FileInfo

        cmbProfileMeteo.Items.Clear()
        cmbProfileMeteo.Items.Add("Select")
        cmbProfileMeteo_Grids.Items.Clear()
        cmbProfileMeteo_Grids.Items.Add("Select")
        For Each fi In aryFi
            If fi.ToString.IndexOf("_") <> -1 Then 'ignore other files like aermod.pfl
                cmbProfileMeteo.Items.Add(fi.Name)
                cmbProfileMeteo_Grids.Items.Add(fi.Name)
            End If
        Next

        cmbProfileMeteo.SelectedIndex = 0
        cmbProfileMeteo_Grids.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Each output item is enabled only if its file exists at the time of the call, so calling this
    ''' again after files change refreshes the menu. mnuOutput itself is always enabled.
    ''' </summary>
    Public Sub ManageMenuOutput()
        'description  : enable menus of output if the corresponding output file exists
        '               applies to Output.txt, Aerscreen.inp
        'arguments    : none
        'returns      : none
        'date         : January 2023


        mnuOutput.Enabled = True

        Dim sFile As String = Nothing

        'Aerscreen.out - summary file
        sFile = Options.sOutputDirectory & "ae_ez.out"
        ' The summary item depends on ae_ez.out, the same file that mnuAerscreenOut_Click opens.
        mnuAerscreenOut.Enabled = System.IO.File.Exists(sFile)

        'Charts or Grids menus- concentrations
        tsmiConcentrationsVsFlowSector.Enabled = False
        ' The two flow-sector charts are reset first. They are enabled only when terrain or
        ' building downwash is used and ae_ez.out exists; sFile still holds that path at this
        ' point.
        tsmiImpactDistancesVsFlowSector.Enabled = False
        If Options.bUseTerrain = True Or BuildingDownwash.bNotUsed = False Then
            tsmiConcentrationsVsFlowSector.Enabled = System.IO.File.Exists(sFile)
            tsmiImpactDistancesVsFlowSector.Enabled = System.IO.File.Exists(sFile)
        End If

        'Aerscreen.log
        sFile = Options.sOutputDirectory & "aerscreen.log"
        mnuAerscreenLog.Enabled = System.IO.File.Exists(sFile)

        'Makemet.log
        sFile = Options.sOutputDirectory & "makemet.log"
        mnuMakemetLog.Enabled = System.IO.File.Exists(sFile)

        'Aerscreen.inp - hot start file
        sFile = Options.sOutputDirectory & "aerscreen.inp"
        mnuAerscreenInp.Enabled = System.IO.File.Exists(sFile)

        'Aermod.out
        sFile = Options.sOutputDirectory & "aermod.out"
        mnuAermodOut.Enabled = System.IO.File.Exists(sFile)

        'Aermap.out
        sFile = Options.sOutputDirectory & "aermap.out"
        ' aermap.out is checked first and aermap1.out is the fallback. This is the same order
        ' mnuAermapOut_Click uses to choose which file to open.
        If System.IO.File.Exists(sFile) Then
            mnuAermapOut.Enabled = True
        Else
            sFile = Options.sOutputDirectory & "aermap1.out"
            mnuAermapOut.Enabled = System.IO.File.Exists(sFile)
        End If

        'Aerscreen.fil
        sFile = Options.sOutputDirectory & "aerscreen.fil"
        mnuAerscreenFil.Enabled = System.IO.File.Exists(sFile)

        'Aerscreen.plt
        sFile = Options.sOutputDirectory & "aerscreen.plt"
        mnuAerscreenPlt.Enabled = System.IO.File.Exists(sFile)
        ' One file enables three items: the text view, the chart and the grid.
        mnuAerscreenPlt_Charts.Enabled = System.IO.File.Exists(sFile)
        mnuAerscreenPlt_Grids.Enabled = System.IO.File.Exists(sFile)

        'max_conc_distance.txt
        sFile = Options.sOutputDirectory & Executables.sFileName & "_max_conc_distance.txt"
        ' The name is built from Executables.sFileName; "run1" gives run1_max_conc_distance.txt.
        ' This is the same path used by both max-concentration handlers.
        mnuMaximumConcentrations.Enabled = System.IO.File.Exists(sFile)
        mnuMaximumConcentrations_Grids.Enabled = System.IO.File.Exists(sFile)

    End Sub

    ''' <summary>
    ''' Starts sExe without a window and captures its output. The caller must check sErr: any text
    ''' on standard error, or an exception, comes back there instead of being thrown.
    ''' </summary>
    Private Sub StartEXE(ByVal sExe As String, ByVal sArgs As String, ByVal sDir As String, ByRef sErr As String, ByRef sOut As String, Optional ByVal sInputFile As String = Nothing)
        'description  : start EXE passing argument
        '               redirects the output
        'arguments    : string sExe        : executable (including full path)
        '               string sArgs       : arguments for the executable file
        '               string sDir        : full path of directory
        '               string sInputFile  : file sent to the standard input (optional)
        'returns      : string sErr        : error, if any
        '               string sOut        : standard output of the executable
        'date         : January 2023

        Try
            System.Windows.Forms.Application.DoEvents()

            Dim procInfo As New ProcessStartInfo(sExe)
            ' UseShellExecute must be False for stream redirection to work. CreateNoWindow keeps a
            ' console window from appearing.
            procInfo.UseShellExecute = False
            procInfo.CreateNoWindow = True
            procInfo.RedirectStandardOutput = True
            procInfo.RedirectStandardError = True
            ' Standard input is redirected only when an input file is given. Otherwise the child
            ' keeps its default input.
            procInfo.RedirectStandardInput = sInputFile IsNot Nothing

            ' An empty argument or directory leaves the ProcessStartInfo default. With an empty
            ' directory, the child starts in this process's current directory.
            If sArgs <> String.Empty Then procInfo.Arguments = sArgs
            If sDir <> String.Empty Then procInfo.WorkingDirectory = sDir

            Dim p As New Process()
            p.StartInfo = procInfo
            p.Start()

            txtDisplay.Text &= "Starting time: " & p.StartTime.ToString & vbCrLf
            If sInputFile IsNot Nothing Then
                ' The whole input file is written to standard input and the stream is then closed,
                ' so the child sees the end of its input.
                p.StandardInput.Write(File.ReadAllText(sInputFile))
                p.StandardInput.Close()
            End If
            Dim sr As System.IO.StreamReader = p.StandardOutput
            Dim er As System.IO.StreamReader = p.StandardError

            ' Standard output is read to its end before standard error. Any text on standard error
            ' becomes sErr, and LaunchSimulation then treats the run as failed.
            sOut = sr.ReadToEnd
            sErr = er.ReadToEnd
            sr.Close()
            er.Close()

            ' The streams may close before the process has exited, and ExitTime throws until it has.
            p.WaitForExit()
            txtDisplay.Text &= "Ending time: " & p.ExitTime.ToString & vbCrLf
            p.Close()

        Catch ex As Exception
            ' An exception is returned in sErr rather than thrown. sOut keeps whatever it held
            ' before, which is String.Empty when called from LaunchSimulation.
            sErr = "Error in StartEXE." & vbCrLf & ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' TextBox.AppendText adds to the end without replacing the text, and vbCrLf ends each entry.
    ''' The Write routines pass True only with their final blank line, so the view scrolls once per
    ''' section.
    ''' </summary>
    Public Sub AppendText(ByVal sStr As String, Optional bScroll As Boolean = False)
        'description  : displays string in textbox, with extra lines
        'arguments    : string sStr : string to be displayed
        '               bScroll     : position the cursor at the end of the textbox if true. Default is false
        'returns      : none
        'date         : December 2019

        txtDisplay.AppendText(sStr & vbCrLf)
        If bScroll Then
            txtDisplay.SelectionStart = txtDisplay.Text.Length
            txtDisplay.ScrollToCaret()
        End If

    End Sub

    Private Sub cmbSurfaceMeteo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSurfaceMeteo.SelectedIndexChanged
        ' The item text is a bare file name joined to Options.sOutputDirectory. The "Select" entry
        ' shows nothing.
        If cmbSurfaceMeteo.Text <> "Select" Then
            grdDisplay.Visible = False
            Dim sFile As String = Options.sOutputDirectory & cmbSurfaceMeteo.Text
            ShowFile(sFile)
            UpdateStatusLabel(cmbSurfaceMeteo.Text, True)
        End If

    End Sub

    Private Sub cmbProfileMeteo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProfileMeteo.SelectedIndexChanged
        ' Works like the surface handler, for the profile file chosen in the text-view combo box.
        If cmbProfileMeteo.Text <> "Select" Then
            grdDisplay.Visible = False
            Dim sFile As String = Options.sOutputDirectory & cmbProfileMeteo.Text
            ShowFile(sFile)
            UpdateStatusLabel(cmbProfileMeteo.Text, True)
        End If

    End Sub

    Private Sub mnuAerscreenLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenLog.Click
        ' Each viewer hides the grid so the text box in the same area is visible, shows the file,
        ' and puts a short name in the status label.
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "aerscreen.log"
        ShowFile(sFile)
        UpdateStatusLabel("aerscreen.log", True)
    End Sub

    Private Sub mnuAerscreenOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenOut.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "ae_ez.out"
        ShowFile(sFile)
        ' The status label says aerscreen.out, although the file read is ae_ez.out.
        UpdateStatusLabel("aerscreen.out", True)
    End Sub

    Private Sub mnuMakemetLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMakemetLog.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "makemet.log"
        ShowFile(sFile)
        UpdateStatusLabel("makemet.log", True)
    End Sub

    Private Sub mnuAerscreenInp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenInp.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "aerscreen.inp"
        ShowFile(sFile)
        UpdateStatusLabel("aerscreen.inp", True)
    End Sub

    Private Sub mnuAermodOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAermodOut.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "aermod.out"
        ShowFile(sFile)
        UpdateStatusLabel("aermod.out", True)
    End Sub

    Private Sub mnuAermapOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAermapOut.Click
        grdDisplay.Visible = False
        ' Either aermap.out or aermap1.out enables the item (ManageMenuOutput).
        Dim sFile As String = Options.sOutputDirectory & "aermap.out"
        If Not System.IO.File.Exists(sFile) Then sFile = Options.sOutputDirectory & "aermap1.out"
        ShowFile(sFile)
        UpdateStatusLabel("aermap.out", True)
    End Sub

    Private Sub mnuAerscreenFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenFil.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "aerscreen.fil"
        ShowFile(sFile)
        UpdateStatusLabel("aerscreen.fil", True)
    End Sub

    Private Sub mnuAerscreenPlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenPlt.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & "aerscreen.plt"
        ShowFile(sFile)
        UpdateStatusLabel("aerscreen.plt", True)
    End Sub

    Private Sub mnuMaximumConcentrations_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMaximumConcentrations.Click
        grdDisplay.Visible = False
        Dim sFile As String = Options.sOutputDirectory & Executables.sFileName & "_max_conc_distance.txt"
        ShowFile(sFile)
        UpdateStatusLabel("max_conc_distance.txt", True)
    End Sub

    ''' <summary>
    ''' A missing file gives a message and leaves the text box as it was. Otherwise the file's whole
    ''' content replaces the text, and a read error is reported without rethrowing.
    ''' </summary>
    Private Sub ShowFile(ByVal sFile As String)
        'description  : displays the contents of sFile in the textbox
        'arguments    : string sFile : full path of file
        'returns      : none
        'date         : December 2019

        Try
            If Not IO.File.Exists(sFile) Then
                modUtilities.IssueErrorMessage("File does not exist." & vbCrLf & sFile)
                Exit Sub
            End If

            Dim sText As String = File.ReadAllText(sFile)

            txtDisplay.Clear()
            txtDisplay.Text = sText

        Catch ex As Exception
            modUtilities.IssueErrorMessage("Error showing " & sFile & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub mnuMaximumConcentrations_Grids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMaximumConcentrations_Grids.Click
        Dim bErr As Boolean = False
        Dim sFile As String = Options.sOutputDirectory & Executables.sFileName & "_max_conc_distance.txt"
        ' bErr starts False, and CreateGrid sets it True for a missing file or a failed parse. The
        ' grid is therefore shown only when a table was bound.
        CreateGrid(sFile, "MaxConc", bErr)

        grdDisplay.Visible = Not bErr
        ' The status label is updated even when the grid stays hidden after an error.
        UpdateStatusLabel("max_conc_distance.txt", True)

    End Sub

    Private Sub mnuAerscreenPlt_Grids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenPlt_Grids.Click
        Dim bErr As Boolean = False
        Dim sFile As String = Options.sOutputDirectory & "aerscreen.plt"
        CreateGrid(sFile, "PlotFile", bErr)

        grdDisplay.Visible = Not bErr
        UpdateStatusLabel("aerscreen.plt", True)

    End Sub

    Private Sub cmbSurfaceMeteo_Grids_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSurfaceMeteo_Grids.SelectedIndexChanged
        ' "Select" is skipped. Any other item is a file name joined to the output directory and
        ' shown as a grid.
        If cmbSurfaceMeteo_Grids.Text <> "Select" Then
            Dim bErr As Boolean = False
            Dim sFile As String = Options.sOutputDirectory & cmbSurfaceMeteo_Grids.Text
            CreateGrid(sFile, "SFC", bErr)
            grdDisplay.Visible = Not bErr 'If not bErr, grid visible

            UpdateStatusLabel(cmbSurfaceMeteo_Grids.Text, True)
        End If
    End Sub

    Private Sub cmbProfileMeteo__Grids_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProfileMeteo_Grids.SelectedIndexChanged
        If cmbProfileMeteo_Grids.Text <> "Select" Then
            Dim bErr As Boolean = False
            Dim sFile As String = Options.sOutputDirectory & cmbProfileMeteo_Grids.Text
            CreateGrid(sFile, "PFL", bErr)
            grdDisplay.Visible = Not bErr 'If not bErr, grid visible
            UpdateStatusLabel(cmbProfileMeteo_Grids.Text, True)
        End If

    End Sub
    ''' <summary>
    ''' Dispatches on sType. A missing file sets bErr, so the caller hides the grid. An unknown
    ''' sType returns without touching bErr, so the caller keeps its False.
    ''' </summary>
    Private Sub CreateGrid(ByVal sFile As String, ByVal sType As String, ByRef bErr As Boolean)
        'description  : display inp file in data grid view
        'arguments    : string sFile : full path of plot file/max_conc_distance.txt/_temp files
        '               string sType : type of file
        '               bool bErr    : true if error during display (ByRef)
        'returns      : none
        'date         : December 2019

        Try
            ' The file is checked here, so each Grid routine can assume it exists.
            If Not IO.File.Exists(sFile) Then
                modUtilities.IssueErrorMessage("File does not exist." & vbCrLf & sFile)
                bErr = True
                Exit Sub
            End If

            ' sType is matched exactly and case-sensitively against MaxConc, PlotFile, SFC or PFL.
            If sType = "MaxConc" Then
                GridMaximumConcentration(sFile, bErr)
            Else
                If sType = "PlotFile" Then
                    GridPlotFile(sFile, bErr)
                Else
                    If sType = "SFC" Then
                        GridSurfaceMeteo(sFile, bErr)
                    Else
                        If sType = "PFL" Then
                            GridProfileMeteo(sFile, bErr)
                        End If
                    End If
                End If

            End If

        Catch ex As Exception
            ' An exception at this level does not set bErr. The Grid routines catch their own
            ' errors and set it there.
            modUtilities.IssueErrorMessage("Error reading " & sFile & " for grid." & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub GridMaximumConcentration(ByVal sFile As String, ByRef bErr As Boolean)
        'description  : display Max_conc_distance file in data grid view
        'arguments    : string sFile : full path of Max_conc_distance file
        '               bool bErr    : true if error during display (ByRef)
        'returns      : none
        'date         : December 2018
        'last modified: January 2023

        Try
            Dim AllLines() As String
            Dim aryN() As String
            Dim aryT() As String
            Dim sLine() As String

            ' An empty file makes AllLines(0) throw. The Catch turns that into bErr = True and a
            ' message.
            AllLines = IO.File.ReadAllLines(sFile) 'Read all lines of file

            If AllLines(0).IndexOf("Flow") >= 0 Then
                aryN = New String(20) {"Concentration", "Distance", "Elevation", "Flow", "Season/Month", "Zo sector", "Date", "H0",
                             "U*", "W*", "DT/DZ", "ZICNV", "ZIMCH", "M-O LEN", "Z0", "BOWEN", "ALBEDO", "REF WS", "HT WS", "REF TA", "HT TA"}
                aryT = New String(20) {"System.Double", "System.Double", "System.Double", "System.Double", "System.String", "System.String", "System.String", "System.Double",
                            "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double"}
            Else
                If AllLines(0).IndexOf("Diag") >= 0 Then
                    aryN = New String(20) {"Concentration", "Distance", "Elevation", "Diag", "Season/Month", "Zo sector", "Date", "H0",
                                 "U*", "W*", "DT/DZ", "ZICNV", "ZIMCH", "M-O LEN", "Z0", "BOWEN", "ALBEDO", "REF WS", "HT WS", "REF TA", "HT TA"}
                    aryT = New String(20) {"System.Double", "System.Double", "System.Double", "System.Double", "System.String", "System.String", "System.String", "System.Double",
                                "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double"}

                Else
                    aryN = New String(19) {"Concentration", "Distance", "Elevation", "Season/Month", "Zo sector", "Date", "H0",
                                 "U*", "W*", "DT/DZ", "ZICNV", "ZIMCH", "M-O LEN", "Z0", "BOWEN", "ALBEDO", "REF WS", "HT WS", "REF TA", "HT TA"}
                    aryT = New String(19) {"System.Double", "System.Double", "System.Double", "System.String", "System.String", "System.String", "System.Double",
                                "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double"}

                End If
            End If


            ' Columns are typed through Type.GetType, so each entry of aryT must be a full type
            ' name such as System.Double, and it must sit at the same index as its name in aryN.
            Dim dt As New DataTable("MaxConc")
            For C As Byte = 0 To aryN.GetUpperBound(0)
                dt.Columns.Add(aryN(C), Type.GetType(aryT(C)))
            Next

            For L As Int16 = 1 To AllLines.GetUpperBound(0) 'first line in file skipped (headers)
                ' Remove(0, 1) drops the first character of each data line before trimming and
                ' splitting on runs of whitespace. For example " 1.5  100  0" becomes {"1.5",
                ' "100", "0"}. An empty line makes Remove throw.
                sLine = Regex.Split(AllLines(L).Remove(0, 1).trim, "\s+") 'fix issue of missing 1st string
                Dim dr As DataRow = dt.NewRow
                ' Tokens fill columns by position. Fewer tokens leave the remaining cells DBNull,
                ' and more tokens than columns throw. Each string is converted to its column type
                ' on assignment, so a non-numeric token in a Double column fails the whole table.
                For C As Byte = 0 To sLine.GetUpperBound(0)
                    dr(aryN(C)) = sLine(C)
                Next
                dt.Rows.Add(dr)
            Next

            'Bind the grid to the datatable
            grdDisplay.DataSource = dt

            bErr = False

        Catch ex As Exception
            bErr = True
            modUtilities.IssueErrorMessage("Error preparing max conc data table." & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub GridPlotFile(ByVal sFile As String, ByRef bErr As Boolean)
        'description  : display plot file in data grid view
        '               using data table and reading the file line by line
        'arguments    : string sFile : full path of plot file
        '               bool bErr    : true if error during display (ByRef)
        'returns      : none
        'date         : December 2019

        Try
            Dim aryN() As String = {"X", "Y", "Concentration", "ZElev", "ZHill", "ZFlag", "Ave", "GRP", "Rank", "Date"}
            Dim aryT() As String = {"System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.String", "System.String", "System.String", "System.String"}
            Dim AllLines() As String = File.ReadAllLines(sFile) 'Read all lines of file
            'create datatable
            Dim dt As New DataTable("PlotFile")
            For C As Byte = 0 To aryN.GetUpperBound(0)
                dt.Columns.Add(aryN(C), Type.GetType(aryT(C)))
            Next

            For L As Int16 = 1 To AllLines.GetUpperBound(0) 'line 0 is for column titles
                Dim sLine As String = AllLines(L)
                ' Substring(0, 1) needs at least one character, so an empty line throws and the
                ' Catch sets bErr.
                If sLine.substring(0, 1) = "*" Then
                    'skip line if commented
                Else

                    ' Unlike the max-concentration file, no character is removed before splitting;
                    ' only surrounding spaces are trimmed.
                    Dim ary() As String = Regex.Split(sLine.trim, "\s+")
                    Dim dr As DataRow = dt.NewRow
                    For C As Byte = 0 To ary.GetUpperBound(0)
                        ' As in the other grids, tokens go to columns by position and are
                        ' converted to the column types on assignment.
                        dr(aryN(C)) = ary(C) 'set values
                    Next
                    dt.Rows.Add(dr)
                End If

            Next

            'Bind the grid to the datatable
            grdDisplay.DataSource = dt

            bErr = False

        Catch ex As Exception
            bErr = True
            modUtilities.IssueErrorMessage("Error preparing plot file data table." & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub GridSurfaceMeteo(ByVal sFile As String, ByRef bErr As Boolean)
        'description  : display sfc file in data grid view
        '               using data table and reading the file line by line
        'arguments    : string sFile : full path of sfc file
        '               bool bErr    : true if error during display (ByRef)
        'returns      : none
        'date         : February 2020

        Try
            Dim aryN() As String = {"Year", "Month", "Day", "Julian day", "Hour", "H (W/m2)", "U* (m/s)", "W* (m/s)", "VPTG (K/m)",
                                    "ZIC (m)", "ZIM (m)", "L (m)", "Z0 (m)", "B (-)", "r (-)",
                                    "WS (m/s)", "WD (deg)", "HAnem (m)", "T (K)", "HTerm (m)"}
            ' Year and Julian day are Int16, while month, day and hour are Byte. Those fields must
            ' be whole numbers in range, for example 0 to 255 for Byte, or the assignment throws.
            Dim aryT() As String = {"System.Int16", "System.Byte", "System.Byte", "System.Int16", "System.Byte", "System.Double", "System.Double", "System.Double", "System.Double",
                                    "System.Double", "System.Double", "System.Double", "System.Double", "System.Double", "System.Double",
                                    "System.Double", "System.Double", "System.Double", "System.Double", "System.Double"}

            Dim AllLines() As String
            Dim aryS() As String
            Dim sLine As String
            AllLines = File.ReadAllLines(sFile) 'Read all lines of file

            'create datatable
            Dim dt As New DataTable("SFC")
            For C As Byte = 0 To aryN.GetUpperBound(0)
                dt.Columns.Add(aryN(C), Type.GetType(aryT(C)))
            Next

            For L As Int16 = 1 To AllLines.GetUpperBound(0) 'line 0 is for column titles
                sLine = AllLines(L).Trim
                aryS = Regex.Split(sLine.trim, "\s+")
                Dim dr As DataRow = dt.NewRow
                ' This loop runs over all 20 columns, not over the tokens. A line with fewer than
                ' 20 fields throws, and extra fields are ignored.
                For C As Byte = 0 To aryN.GetUpperBound(0)
                    dr(aryN(C)) = aryS(C)
                Next
                dt.Rows.Add(dr)
            Next

            'Bind the grid to the datatable
            grdDisplay.DataSource = dt

            bErr = False

        Catch ex As Exception
            bErr = True
            modUtilities.IssueErrorMessage("Error preparing surface meteo data table." & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub GridProfileMeteo(ByVal sFile As String, ByRef bErr As Boolean)
        'description  : display pfl file in data grid view
        '               using data table and reading the file line by line
        'arguments    : string sFile : full path of pfl file
        '               bool bErr    : true if error during display (ByRef)
        'returns      : none
        'date         : February 2020

        Try
            Dim aryN() As String = {"Year", "Month", "Day", "Hour", "Height (m)", "Top",
                                    "WD (deg)", "WS (m/s)", "T (K)", "Sigma_Theta (deg)", "Sigma_W (m/s)"}
            Dim aryT() As String = {"System.Int16", "System.Byte", "System.Byte", "System.Byte", "System.Double", "System.Byte",
                                    "System.Double", "System.Double", "System.Double", "System.Double", "System.Double"}

            Dim AllLines() As String
            Dim aryS() As String
            Dim sLine As String
            AllLines = File.ReadAllLines(sFile) 'Read all lines of file

            'create datatable
            Dim dt As New DataTable("PFL")
            For C As Byte = 0 To aryN.GetUpperBound(0)
                dt.Columns.Add(aryN(C), Type.GetType(aryT(C)))
            Next

            For L As Int16 = 0 To AllLines.GetUpperBound(0)
                sLine = AllLines(L).Trim
                aryS = Regex.Split(sLine, "\s+")
                Dim dr As DataRow = dt.NewRow
                ' This loop follows the tokens. A line with more than 11 fields throws, and a
                ' shorter line leaves the trailing columns empty.
                For C As Byte = 0 To aryS.GetUpperBound(0)
                    dr(aryN(C)) = aryS(C)
                Next
                dt.Rows.Add(dr)
            Next

            'Bind the grid to the datatable
            grdDisplay.DataSource = dt

            bErr = False

        Catch ex As Exception
            bErr = True
            modUtilities.IssueErrorMessage("Error preparing profile meteo data table." & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub mnuAerscreenPlt_Charts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenPlt_Charts.Click
        'description  : close-in charts
        'arguments    : none
        'returns      : none
        'date         : December 2018
        'last modified: November 2019

        Try
            ' ChartType is set before frmCharts opens. Only a NullReferenceException is caught and
            ' reported; other exceptions leave the handler.
            ChartType = CHtype.PlotFile
            frmCharts.ShowDialog()
        Catch ex As System.NullReferenceException
            modUtilities.IssueErrorMessage("Error trying to create plotfile chart.")
        End Try

    End Sub
    Private Sub mnuAerscreenMax_Charts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAerscreenMax_Charts.Click
        'description  : close-in charts
        'arguments    : none
        'returns      : none
        'date         : December 2018

        Try
            ' Same pattern as the plot chart, with the max-file chart type.
            ChartType = CHtype.MaxFile
            frmCharts.ShowDialog()
        Catch ex As System.NullReferenceException
            modUtilities.IssueErrorMessage("Error trying to create maxfile chart.")
        End Try

    End Sub
    Private Sub tsmiConcentrationsVsFlowSector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiConcentrationsVsFlowSector.Click
        'arguments    : none
        'returns      : none
        'date         : January 2023

        Try
            ' Same pattern, with the concentrations-by-flow-sector chart type. The menu item is
            ' enabled by ManageMenuOutput.
            ChartType = CHtype.FlowSectorsConcentrations
            frmCharts.ShowDialog()
        Catch ex As System.NullReferenceException
            modUtilities.IssueErrorMessage("Error trying to create concentrations vs flow sectors chart.")
        End Try

    End Sub
    Private Sub tsmiImpactDistancesVsFlowSector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiImpactDistancesVsFlowSector.Click
        'arguments    : none
        'returns      : none
        'date         : January 2023

        Try
            ' Same pattern, with the distances-by-flow-sector chart type.
            ChartType = CHtype.FlowSectorsDistances
            frmCharts.ShowDialog()
        Catch ex As System.NullReferenceException
            modUtilities.IssueErrorMessage("Error trying to create distances vs flow sectors chart.")
        End Try

    End Sub

    Private Sub mnuFeedback_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFeedback.Click
        SendEmail()
    End Sub
    ''' <summary>
    ''' Builds a mailto URI whose subject carries product name, version and ProgramInfo.sVersion,
    ''' with &amp; separating the subject and body parts. Process.Start passes the URI to the
    ''' system's default mail handler, and a failure shows an error box.
    ''' </summary>
    Private Sub SendEmail()
        'description  : starts the default email program (outlook, thunderbird...) with a new feedback message
        'date         : January 2023

        Dim sHyperlink As String = "mailto:info@zalronia.example?subject=Feedback for: "

        ' Example: product X, version 1.0 and sVersion v give the subject "Feedback for: X 1.0
        ' (v)".
        sHyperlink &= Application.ProductName & Space(1) & Application.ProductVersion & Space(1) & "(" & ProgramInfo.sVersion & ")"
        sHyperlink &= "&body=Please write your feedback in English."
        Try
            System.Diagnostics.Process.Start(sHyperlink)
        Catch ex As Exception
            MessageBox.Show("Error opening email program." & vbCrLf & ex.Message, "AERSCREEN Easy", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub mnuWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWeb.Click
        modUtilities.GoToURL("https://www.zalronia.example/")
    End Sub
    Private Sub mnuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        ' During evaluation, the update check only shows this notice.
        MessageBox.Show("This function is not available during evaluation.", "AERSCREEN Easy", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Private Sub mnuUserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserGuide.Click
        modUtilities.OpenFile(sUserGuideFile)
    End Sub

    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        ' Opens frmR with an empty computer ID, unlike the startup path in InitialiseVariables,
        ' which passes getHash_Id's result.
        DisplayLicenseForm(String.Empty)
    End Sub
    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ' Opening the Help menu, and likewise the Input menu below, hides the status label left by
        ' the previous action.
        UpdateStatusLabel(String.Empty, False)
    End Sub

    Private Sub mnuInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInput.Click
        UpdateStatusLabel(String.Empty, False)
    End Sub
    Private Sub mnuNewProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewProject.Click
        NewProject()
    End Sub

    Private Sub tsbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNew.Click
        NewProject()
    End Sub

    Private Sub NewProject()
        ' Any answer except Cancel, including OK, proceeds. Defaults are applied first, then menus
        ' are updated, the text is cleared and the input forms are reset, so menus and forms
        ' reflect the new defaults.
        If MessageBox.Show("This operation will clear all the input values." & vbCrLf & "Do you want to proceed ?", "New project", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) <> vbCancel Then
            modSetup.ApplyDefaultValues()
            modSetup.EnableDisableMenu()
            txtDisplay.Clear()
            modSetup.ResetForms()
        End If
    End Sub

    Private Sub mnuVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVerify.Click
        UpdateStatusLabel("Verifying input values.", True)
        ' The grid is hidden so messages written during verification appear in the text box.
        grdDisplay.Visible = False
        VerifyInput()
        UpdateStatusLabel(String.Empty, False)
    End Sub

    Private Sub tsbVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbVerify.Click
        UpdateStatusLabel("Verifying input values.", True)
        grdDisplay.Visible = False 'no need to keep grid here
        modSetup.VerifyInput()
        UpdateStatusLabel(String.Empty, False)
    End Sub
    Private Sub mnuWindRosePRO3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindRosePRO3.Click
        modUtilities.GoToURL("https://www.zalronia.example/portfolio/windrose-pro3/")
    End Sub
    Private Sub mnuFLARES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFLARES.Click
        modUtilities.GoToURL("https://www.zalronia.example/portfolio/flares-2/")
    End Sub
    Private Sub mnuGEPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGEPlot.Click
        modUtilities.GoToURL("https://www.zalronia.example/portfolio/geplot/")
    End Sub

    ''' <summary>
    ''' Each Write routine adds a blank line, a "--- NAME ---" heading and one "Label: value" line
    ''' per setting, and ends with a blank line that scrolls the box to the end.
    ''' </summary>
    Public Sub WriteOptions()
        'description  : write Options parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : December 2018

        AppendText(String.Empty, False)
        AppendText("--- OPTIONS ---", False)
        AppendText("Run title: " & Options.sRunTitle, False)
        AppendText("Output directory: " & Options.sOutputDirectory, False)
        AppendText("Units: " & Options.sUnits, False)
        AppendText("Land use: " & Options.sLandUse, False)
        AppendText("Population: " & Options.iPopulation.ToString, False)

        ' Yes or No is printed from the Boolean, and the coordinate type below is shown only when
        ' terrain is used.
        If Options.bDebug Then
            AppendText("Additional debug files created: Yes", False)
        Else
            AppendText("Additional debug files created: No", False)
        End If
        If Options.bUseTerrain Then
            AppendText("Terrain used: Yes", False)
            AppendText("Terrain coordinates type: " & Options.sCoordinateType, False)
        Else
            AppendText("Terrain used: No", False)
        End If

        AppendText(String.Empty, True)

    End Sub
    ''' <summary>
    ''' Unit labels come from EnglishUnitsTable or MetricUnitsTable, keyed by Variables enum names.
    ''' Any Options.sUnits other than English uses the metric labels.
    ''' </summary>
    Public Sub WriteSource()
        'description  : write Source parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : December 2018

        Dim sEmission As String
        Dim sHeight As String
        Dim sDiameter As String
        Dim sTemperature As String
        Dim sLength As String
        Dim sExitVelocity As String
        Dim sStackFlowRate As String
        Dim sHeatReleaseRate As String

        If Options.sUnits = Units.English.ToString Then
            sEmission = EnglishUnitsTable(Variables.EmissionRate.ToString)
            sHeight = EnglishUnitsTable(Variables.Height.ToString)
            sDiameter = EnglishUnitsTable(Variables.StackDiameter.ToString)
            sTemperature = EnglishUnitsTable(Variables.Temperature.ToString)
            sLength = EnglishUnitsTable(Variables.Length.ToString)
            sExitVelocity = EnglishUnitsTable(Variables.ExitVelocity.ToString)
            sStackFlowRate = EnglishUnitsTable(Variables.FlowRate.ToString)
            sHeatReleaseRate = EnglishUnitsTable(Variables.HeatReleaseRate.ToString)
        Else
            sEmission = MetricUnitsTable(Variables.EmissionRate.ToString)
            sHeight = MetricUnitsTable(Variables.Height.ToString)
            sDiameter = MetricUnitsTable(Variables.StackDiameter.ToString)
            sTemperature = MetricUnitsTable(Variables.Temperature.ToString)
            sLength = MetricUnitsTable(Variables.Length.ToString)
            sExitVelocity = MetricUnitsTable(Variables.ExitVelocity.ToString)
            sStackFlowRate = MetricUnitsTable(Variables.FlowRate.ToString)
            sHeatReleaseRate = MetricUnitsTable(Variables.HeatReleaseRate.ToString)
        End If

        AppendText(String.Empty, False)
        AppendText("--- SOURCE ---", False)
        AppendText("Source type: " & Source.sSourceType, False)
        AppendText("Emission rate (" & sEmission & "): " & Source.dEmissionRate.ToString, False)
        ' POINT, POINTCAP and POINTHOR share one layout, and FLARE, VOLUME, AREA and AREACIRC each
        ' have their own. Any other type prints only the type and emission rate.
        If Source.sSourceType = Sources.POINT.ToString Or Source.sSourceType = Sources.POINTCAP.ToString Or Source.sSourceType = Sources.POINTHOR.ToString Then
            AppendText("Source height (" & sHeight & "): " & Source.dStackHeight.ToString, False)
            AppendText("Source diameter (" & sDiameter & "): " & Source.dStackDiameter.ToString, False)
            ' Exactly one of three temperature options prints a line. An unrecognised option
            ' prints none.
            If Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString Then
                AppendText("Emission temperature (" & sTemperature & "): " & Source.dStackTemperature.ToString, False)
            ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.AmbientTemperature.ToString Then
                AppendText("Emission temperature: Ambient", False)
            ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString Then
                AppendText("Emission temperature difference (" & sTemperature & "): " & Source.dStackTemperatureDifference.ToString, False)
            End If
            ' Either the exit velocity or the flow rate is shown, never both, depending on
            ' bUseVelocity.
            If Source.bUseVelocity Then
                AppendText("Stack exit velocity (" & sExitVelocity & "): " & Source.dStackExitVelocity.ToString, False)
            Else
                AppendText("Emission flow rate (" & sStackFlowRate & "): " & Source.dStackFlowRate.ToString, False)
            End If

        ElseIf Source.sSourceType = Sources.FLARE.ToString Then
            AppendText("Stack height (" & sHeight & "): " & Source.dStackHeight.ToString, False)
            AppendText("Total heat release rate (" & sHeatReleaseRate & "): " & Source.dTotalHeatReleaseRate.ToString, False)
            AppendText("Heat loss fraction (-): " & Source.dHeatLossFraction.ToString, False)

        ElseIf Source.sSourceType = Sources.VOLUME.ToString Then
            AppendText("Center volume height (" & sHeight & "): " & Source.dCenterVolumeHeight.ToString, False)
            AppendText("Initial lateral dimension (" & sLength & "): " & Source.dInitialLateralDimension.ToString, False)
            AppendText("Initial vertical dimension (" & sLength & "): " & Source.dInitialVerticalDimension.ToString, False)

        ElseIf Source.sSourceType = Sources.AREA.ToString Then
            AppendText("Initial vertical dimension (" & sLength & "): " & Source.dInitialVerticalDimension.ToString, False)
            AppendText("Release height (" & sHeight & "): " & Source.dReleaseHeight.ToString, False)
            AppendText("First size (" & sLength & "): " & Source.dFirstSize.ToString, False)
            AppendText("Second size (" & sLength & "): " & Source.dSecondSize.ToString, False)

        ElseIf Source.sSourceType = Sources.AREACIRC.ToString Then
            AppendText("Initial vertical dimension (" & sLength & "): " & Source.dInitialVerticalDimension.ToString, False)
            AppendText("Release height (" & sHeight & "): " & Source.dReleaseHeight.ToString, False)
            AppendText("Radius (" & sLength & "): " & Source.dRadius.ToString, False)

        End If

        AppendText(String.Empty, True)

    End Sub
    Public Sub WriteMeteorology()
        'description  : write Meteorology parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : October 2016
        'last modified: January 2023

        Dim sHeight As String
        Dim sTemperature As String
        Dim sExitVelocity As String

        ' Only height, temperature and speed labels are needed here. Minimum wind speed uses the
        ' ExitVelocity unit label.
        If Options.sUnits = Units.English.ToString Then
            sHeight = EnglishUnitsTable(Variables.Height.ToString)
            sTemperature = EnglishUnitsTable(Variables.Temperature.ToString)
            sExitVelocity = EnglishUnitsTable(Variables.ExitVelocity.ToString)
        Else
            sHeight = MetricUnitsTable(Variables.Height.ToString)
            sTemperature = MetricUnitsTable(Variables.Temperature.ToString)
            sExitVelocity = MetricUnitsTable(Variables.ExitVelocity.ToString)
        End If

        AppendText(String.Empty, False)
        AppendText("--- METEOROLOGY ---", False)
        AppendText("Anemometer height (" & sHeight & "): " & Meteorology.dAnemometerHeight.ToString, False)
        AppendText("Minimum wind speed (" & sExitVelocity & "): " & Meteorology.dMinWS.ToString, False)
        AppendText("Minimum temperature (" & sTemperature & "): " & Meteorology.dMinT.ToString, False)
        AppendText("Maximum temperature (" & sTemperature & "): " & Meteorology.dMaxT.ToString, False)

        If Meteorology.bAdjustUstar Then
            AppendText("Adjust friction velocity u*: Yes", False)
        Else
            AppendText("Adjust friction velocity u*: No", False)
        End If
        ' bManual, bProfile and bAERSURFACE are tested in that order, so only the first True one
        ' prints. The manual values are always labelled m and (-), whatever the unit system.
        If Meteorology.bManual Then
            AppendText("Roughness length (m): " & Meteorology.dRoughness.ToString, False)
            AppendText("Albedo (-): " & Meteorology.dAlbedo.ToString, False)
            AppendText("Bowen ratio (-): " & Meteorology.dBowenRatio.ToString, False)

        ElseIf Meteorology.bProfile Then
            AppendText("Season: " & Meteorology.sSeason, False)
            AppendText("Surface profile: " & Meteorology.sSurfaceProfile, False)
            AppendText("Moisture profile: " & Meteorology.sMoistureProfile, False)

        ElseIf Meteorology.bAERSURFACE Then
            AppendText("AERSURFACE file: " & Meteorology.sAERSURFACE, False)
        End If

        AppendText(String.Empty, True)

    End Sub
    Public Sub WriteReceptors()
        'description  : write Receptors parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : February 2019
        'last modified: January 2023

        AppendText(String.Empty, False)
        AppendText("--- RECEPTORS ---", False)
        AppendText("Minimum distance to ambient air (m): " & Receptors.dMinimumDistanceToAmbientAir.ToString, False)
        AppendText("Probe distance (m): " & Receptors.dProbeDistance.ToString, False)
        ' The flagpole height is labelled in the chosen unit system. With no flagpole, the line
        ' always shows 0 with m as its unit.
        If Receptors.bFlagpole Then
            Dim sHeight As String = "Flagpole height ("
            If Options.sUnits = Units.English.ToString Then
                sHeight &= EnglishUnitsTable(Variables.Height.ToString) & "): "
            Else
                sHeight &= MetricUnitsTable(Variables.Height.ToString) & "): "
            End If

            AppendText(sHeight & Receptors.dFlagpoleHeight.ToString, False)

        Else
            AppendText("Flagpole height (m): 0", False)
        End If
        'no need for topography list
        AppendText("Number of discrete receptors: " & Receptors.iDiscreteReceptors.ToString, False)
        ' The count is always printed, but distances only when discrete receptors are used. They
        ' are numbered from 1 while dDistance is indexed from 0, so receptor 1 is dDistance(0).
        If Receptors.bUseDiscreteReceptors Then
            For r As Integer = 1 To Receptors.iDiscreteReceptors
                Dim sTemp = "Downwind distance from source of receptor " & r.ToString & " ("
                sTemp &= Receptors.sDistanceUnits & "): " & Receptors.dDistance(r - 1).ToString
                AppendText(sTemp, False)
            Next

        End If

        AppendText(String.Empty, True)

    End Sub
    Public Sub WriteBuilding()
        'description  : write To Building - Buoyancy Induced Dispersion parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : November 2016
        'last modified: February 2019

        AppendText(String.Empty, False)
        AppendText("--- BUILDING DOWNWASH ---", False)
        ' bNotUsed, bBPIPPRM and bGeometry are tested in that order. The geometry lines use
        ' distance, direction and height units from the chosen unit system.
        If BuildingDownwash.bNotUsed Then
            AppendText("Not used", False)
        ElseIf BuildingDownwash.bBPIPPRM Then
            AppendText("Using parameters of existing file: " & BuildingDownwash.sBPIPPRMFile, False)
        ElseIf BuildingDownwash.bGeometry Then
            Dim sDirectionUnit As String
            Dim sDistanceUnit As String
            Dim sHeight As String

            If Options.sUnits = Units.English.ToString Then
                sDirectionUnit = EnglishUnitsTable(Variables.Direction.ToString)
                sDistanceUnit = EnglishUnitsTable(Variables.Distance.ToString)
                sHeight = EnglishUnitsTable(Variables.Height.ToString)
            Else
                sDirectionUnit = MetricUnitsTable(Variables.Direction.ToString)
                sDistanceUnit = MetricUnitsTable(Variables.Distance.ToString)
                sHeight = MetricUnitsTable(Variables.Height.ToString)
            End If

            AppendText("Building height (" & sHeight & "): " & BuildingDownwash.dBuildingHeight.ToString, False)
            AppendText("Maximum building dimension (" & sDistanceUnit & "): " & BuildingDownwash.dBuildingMaximumDimension.ToString, False)
            AppendText("Minimum building dimension (" & sDistanceUnit & "): " & BuildingDownwash.dBuildingMinimumDimension.ToString, False)
            AppendText("Angle from maximum building dimension to true north (" & sDirectionUnit & "): " & BuildingDownwash.dAngleToNorth.ToString, False)
            AppendText("Direction of stack to building center (" & sDirectionUnit & "): " & BuildingDownwash.dStackDirection.ToString, False)
            AppendText("Distance between stack and building center (" & sDistanceUnit & "): " & BuildingDownwash.dStackDistance.ToString, False)

        End If

        AppendText(String.Empty, True)

    End Sub

    Public Sub WriteFumigation()
        'description  : write Fumigation parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : January 2023

        AppendText(String.Empty, False)
        AppendText("--- FUMIGATION ---", False)

        ' The two fumigation kinds are reported separately. Shoreline distance is always labelled
        ' in metres and direction in degrees, whatever Options.sUnits says.
        If Fumigation.bInverseFumigation Then
            AppendText("Inverse break-up fumigation: Simulated", False)
        Else
            AppendText("Inverse break-up fumigation: Not simulated", False)
        End If

        If Fumigation.bShorelineFumigation Then
            AppendText("Shoreline fumigation: Simulated", False)
            AppendText("Minimum distance to shoreline (m): " & Fumigation.dShorelineDistance.ToString, False)
            If Fumigation.bShorelineDirection Then
                AppendText("Direction to shoreline (degrees): " & Fumigation.dShorelineDirection.ToString, False)
            Else
                AppendText("No specific direction to shoreline", False)
            End If
        Else
            AppendText("Shoreline fumigation: Not simulated", False)
        End If

        AppendText(String.Empty, True)

    End Sub

    Public Sub WriteTerrain()
        'description  : write Terrain parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : January 2023

        AppendText(String.Empty, False)
        AppendText("--- TERRAIN ---", False)

        ' This depends on InputDefined.bTerrain, not on Options.bUseTerrain, so the section
        ' follows whether terrain input was defined.
        If InputDefined.bTerrain Then
            If Terrain.bSourceBaseEntered Then
                Dim sTerrain As String = "Source base height entered by user ("
                If Options.sUnits = Units.English.ToString Then
                    sTerrain &= EnglishUnitsTable(Variables.Height.ToString) & "): "
                Else
                    sTerrain &= MetricUnitsTable(Variables.Height.ToString) & "): "
                End If

                AppendText(sTerrain & Terrain.dSourceBaseHeight.ToString, False)
            Else
                AppendText("Source base height obtained from AERMAP", False)
            End If

            AppendText("Datum: " & Terrain.sDatum, False)
            AppendText("Source coordinate along X: " & Terrain.dSourceX.ToString, False)
            AppendText("Source coordinate along Y: " & Terrain.dSourceY.ToString, False)

            ' The UTM zone is shown only for UTM coordinates.
            If Options.sCoordinateType = CoordinateTypes.UTM.ToString Then
                AppendText("Source UTM zone: " & Terrain.iSourceUTM.ToString, False)
            End If
            AppendText("Terrain data format: " & Terrain.sTerrainFormat, False)
            AppendText("Terrain data units: " & Terrain.sUnits, False)
            AppendText("Number of terrain files: " & Terrain.iTerrainFiles.ToString, False)
            ' Files are numbered from 1 while sTerrainFiles is indexed from 0, so "File 1" is
            ' sTerrainFiles(0).
            For i As Integer = 1 To Terrain.iTerrainFiles
                AppendText("File " & i.ToString & ": " & Terrain.sTerrainFiles(i - 1), False)
            Next
        Else
            AppendText("Terrain not used", False)
        End If

        AppendText(String.Empty, True)

    End Sub
    Public Sub WriteChemistry()
        'description  : write Chemistry parameters in textbox control
        'arguments    : none
        'returns      : none
        'date         : December 2018
        'last modified: January 2023

        AppendText(String.Empty, False)
        AppendText("--- CHEMISTRY ---", False)
        ' When chemistry is used but neither bOLM nor bPVMRM is True, no algorithm line is
        ' printed, although the ratio and ozone lines still are.
        If Chemistry.bNotUsed Then
            AppendText("NO2 chemistry: Not considered", False)
        Else
            If Chemistry.bOLM Then
                AppendText("Algorithm: Ozone Limiting Method (OLM)", False)
            ElseIf Chemistry.bPVMRM Then
                AppendText("Algorithm: Plume Volume Molar Ratio Method (PVMRM)", False)
            End If
            AppendText("In stack NO2/NOX ratio: " & Chemistry.dNO2NOXRatio.ToString, False)
            AppendText("Ozone concentration: " & Chemistry.dOzoneConcentration.ToString, False)
            AppendText("Ozone units: " & Chemistry.sOzoneUnits, False)
        End If

        AppendText(String.Empty, True)

    End Sub
    Private Sub tsmiInputSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiInputSummary.Click
        grdDisplay.Visible = False
        ' The summary is rebuilt from the current in-memory values, not from a file. Here Terrain
        ' is written before Chemistry, while the load routines write Chemistry first.
        txtDisplay.Clear()
        WriteOptions()
        WriteSource()
        WriteMeteorology()
        WriteReceptors()
        WriteBuilding()
        WriteFumigation()
        WriteTerrain()
        WriteChemistry()
        UpdateStatusLabel("Input summary", True)
    End Sub

    Private Sub mnuLoadSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoadSample.Click
        LoadSample()
    End Sub

    Private Sub tsbLoadSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLoadSample.Click
        LoadSample()
    End Sub

    ''' <summary>
    ''' Same flow as LoadConfiguration, except the dialog always opens in
    ''' ProgramInfo.sSamplesFolder. FixSamplePaths then maps placeholder paths in the sample file to
    ''' that folder.
    ''' </summary>
    Private Sub LoadSample()
        'arguments    : none
        'returns      : loads sample configuration inputs (Model, Averaging Time, etc.) from file
        'date         : January 2023
        Dim dlg As OpenFileDialog = New OpenFileDialog()
        Dim sFilename As String

        dlg.Filter = "AERSCREEN Easy configuration file (*.aee)|*.aee"
        dlg.CheckFileExists = True
        dlg.InitialDirectory = ProgramInfo.sSamplesFolder

        sFilename = String.Empty

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            sFilename = dlg.FileName
            dlg = Nothing

            If sFilename <> String.Empty Then
                sConfigurationFile = sFilename
                txtDisplay.Clear()
                ' As in LoadConfiguration, a False result leaves the text box cleared and skips
                ' the oAEZ.bCS check below.
                If bLoadConfiguration() Then
                    FixSamplePaths()
                    WriteOptions()
                    WriteSource()
                    WriteMeteorology()
                    WriteReceptors()
                    WriteBuilding()
                    WriteFumigation()
                    WriteChemistry()
                    WriteTerrain()
                    UpdateStatusLabel(sFilename, True)
                    Dim sFile As String = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
                    oAEZ.FX = sFile
                    If oAEZ.bCS() Then
                        Dim myR As New Random
                        Dim number As Integer = myR.Next(1000, 6000)
                        Dim endTime As DateTime = Now.AddMilliseconds(number)
                        Do While Now <= endTime
                            System.Windows.Forms.Application.DoEvents()
                        Loop
                        Application.Exit()
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

End Class
