<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim mnuLoadConfiguration As System.Windows.Forms.ToolStripMenuItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuStrip = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveConfiguration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Save = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoadSample = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNewProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSource = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMeteorology = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReceptors = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFumigation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuilding = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTerrain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuChemistry = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuActions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVerify = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrepareInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTextual = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiInputSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAerscreenInp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAerscreenLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMakemetLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAermapOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAermodOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSurfaceMeteo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbSurfaceMeteo = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuProfileMeteo = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbProfileMeteo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAerscreenOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaximumConcentrations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAerscreenFil = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAerscreenPlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAerscreenPlt_Charts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAerscreenMax_Charts = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiConcentrationsVsFlowSector = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiImpactDistancesVsFlowSector = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaximumConcentrations_Grids = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAerscreenPlt_Grids = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSurfaceMeteo_Grids = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbSurfaceMeteo_Grids = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuProfileMeteo_Grids = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbProfileMeteo_Grids = New System.Windows.Forms.ToolStripComboBox()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUserGuide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRegister = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWeb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCheckForUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOtherSoftware = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindRosePRO3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFLARES = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGEPlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.tooStrip = New System.Windows.Forms.ToolStrip()
        Me.tsbSaveConfiguration = New System.Windows.Forms.ToolStripButton()
        Me.tsbLoadConfiguration = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLoadSample = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbOptions = New System.Windows.Forms.ToolStripButton()
        Me.tsbSource = New System.Windows.Forms.ToolStripButton()
        Me.tsbMeteorology = New System.Windows.Forms.ToolStripButton()
        Me.tsbReceptors = New System.Windows.Forms.ToolStripButton()
        Me.tsbFumigation = New System.Windows.Forms.ToolStripButton()
        Me.tsbBuilding = New System.Windows.Forms.ToolStripButton()
        Me.tsbTerrain = New System.Windows.Forms.ToolStripButton()
        Me.tsbChemistry = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbVerify = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrepareInput = New System.Windows.Forms.ToolStripButton()
        Me.tsbRun = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbExit = New System.Windows.Forms.ToolStripButton()
        Me.sttStrip = New System.Windows.Forms.StatusStrip()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.grdDisplay = New System.Windows.Forms.DataGridView()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        mnuLoadConfiguration = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStrip.SuspendLayout()
        Me.tooStrip.SuspendLayout()
        Me.sttStrip.SuspendLayout()
        CType(Me.grdDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuLoadConfiguration
        '
        mnuLoadConfiguration.Image = CType(resources.GetObject("mnuLoadConfiguration.Image"), System.Drawing.Image)
        mnuLoadConfiguration.Name = "mnuLoadConfiguration"
        mnuLoadConfiguration.Size = New System.Drawing.Size(175, 22)
        mnuLoadConfiguration.Text = "Load configuration"
        AddHandler mnuLoadConfiguration.Click, AddressOf Me.mnuLoadConfiguration_Click
        '
        'mnuStrip
        '
        Me.mnuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuInput, Me.mnuActions, Me.mnuOutput, Me.mnuHelp})
        Me.mnuStrip.Location = New System.Drawing.Point(0, 0)
        Me.mnuStrip.Name = "mnuStrip"
        Me.mnuStrip.Size = New System.Drawing.Size(850, 24)
        Me.mnuStrip.TabIndex = 0
        Me.mnuStrip.Text = "mnuStrip"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {mnuLoadConfiguration, Me.mnuSaveConfiguration, Me.mnuFile_Save, Me.mnuLoadSample, Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuSaveConfiguration
        '
        Me.mnuSaveConfiguration.Image = CType(resources.GetObject("mnuSaveConfiguration.Image"), System.Drawing.Image)
        Me.mnuSaveConfiguration.Name = "mnuSaveConfiguration"
        Me.mnuSaveConfiguration.Size = New System.Drawing.Size(175, 22)
        Me.mnuSaveConfiguration.Text = "Save configuration"
        '
        'mnuFile_Save
        '
        Me.mnuFile_Save.Name = "mnuFile_Save"
        Me.mnuFile_Save.Size = New System.Drawing.Size(172, 6)
        '
        'mnuLoadSample
        '
        Me.mnuLoadSample.Image = CType(resources.GetObject("mnuLoadSample.Image"), System.Drawing.Image)
        Me.mnuLoadSample.Name = "mnuLoadSample"
        Me.mnuLoadSample.Size = New System.Drawing.Size(175, 22)
        Me.mnuLoadSample.Text = "Load sample"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(172, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = CType(resources.GetObject("mnuExit.Image"), System.Drawing.Image)
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(175, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuInput
        '
        Me.mnuInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewProject, Me.mnuOptions, Me.mnuSource, Me.mnuMeteorology, Me.mnuReceptors, Me.mnuFumigation, Me.mnuBuilding, Me.mnuTerrain, Me.mnuChemistry})
        Me.mnuInput.Name = "mnuInput"
        Me.mnuInput.Size = New System.Drawing.Size(47, 20)
        Me.mnuInput.Text = "Input"
        '
        'mnuNewProject
        '
        Me.mnuNewProject.Image = CType(resources.GetObject("mnuNewProject.Image"), System.Drawing.Image)
        Me.mnuNewProject.Name = "mnuNewProject"
        Me.mnuNewProject.Size = New System.Drawing.Size(155, 22)
        Me.mnuNewProject.Text = "New project"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = CType(resources.GetObject("mnuOptions.Image"), System.Drawing.Image)
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(155, 22)
        Me.mnuOptions.Text = "Options"
        '
        'mnuSource
        '
        Me.mnuSource.Image = CType(resources.GetObject("mnuSource.Image"), System.Drawing.Image)
        Me.mnuSource.Name = "mnuSource"
        Me.mnuSource.Size = New System.Drawing.Size(155, 22)
        Me.mnuSource.Text = "Source"
        '
        'mnuMeteorology
        '
        Me.mnuMeteorology.Image = CType(resources.GetObject("mnuMeteorology.Image"), System.Drawing.Image)
        Me.mnuMeteorology.Name = "mnuMeteorology"
        Me.mnuMeteorology.Size = New System.Drawing.Size(155, 22)
        Me.mnuMeteorology.Text = "Meteorology"
        '
        'mnuReceptors
        '
        Me.mnuReceptors.Image = CType(resources.GetObject("mnuReceptors.Image"), System.Drawing.Image)
        Me.mnuReceptors.Name = "mnuReceptors"
        Me.mnuReceptors.Size = New System.Drawing.Size(155, 22)
        Me.mnuReceptors.Text = "Receptors"
        '
        'mnuFumigation
        '
        Me.mnuFumigation.Image = CType(resources.GetObject("mnuFumigation.Image"), System.Drawing.Image)
        Me.mnuFumigation.Name = "mnuFumigation"
        Me.mnuFumigation.Size = New System.Drawing.Size(155, 22)
        Me.mnuFumigation.Text = "Fumigation"
        '
        'mnuBuilding
        '
        Me.mnuBuilding.Image = CType(resources.GetObject("mnuBuilding.Image"), System.Drawing.Image)
        Me.mnuBuilding.Name = "mnuBuilding"
        Me.mnuBuilding.Size = New System.Drawing.Size(155, 22)
        Me.mnuBuilding.Text = "Building"
        '
        'mnuTerrain
        '
        Me.mnuTerrain.Image = CType(resources.GetObject("mnuTerrain.Image"), System.Drawing.Image)
        Me.mnuTerrain.Name = "mnuTerrain"
        Me.mnuTerrain.Size = New System.Drawing.Size(155, 22)
        Me.mnuTerrain.Text = "Terrain"
        '
        'mnuChemistry
        '
        Me.mnuChemistry.Image = CType(resources.GetObject("mnuChemistry.Image"), System.Drawing.Image)
        Me.mnuChemistry.Name = "mnuChemistry"
        Me.mnuChemistry.Size = New System.Drawing.Size(155, 22)
        Me.mnuChemistry.Text = "NO2 Chemistry"
        '
        'mnuActions
        '
        Me.mnuActions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVerify, Me.mnuPrepareInput, Me.mnuRun})
        Me.mnuActions.Name = "mnuActions"
        Me.mnuActions.Size = New System.Drawing.Size(59, 20)
        Me.mnuActions.Text = "Actions"
        '
        'mnuVerify
        '
        Me.mnuVerify.Image = CType(resources.GetObject("mnuVerify.Image"), System.Drawing.Image)
        Me.mnuVerify.Name = "mnuVerify"
        Me.mnuVerify.Size = New System.Drawing.Size(152, 22)
        Me.mnuVerify.Text = "Verify"
        '
        'mnuPrepareInput
        '
        Me.mnuPrepareInput.Image = CType(resources.GetObject("mnuPrepareInput.Image"), System.Drawing.Image)
        Me.mnuPrepareInput.Name = "mnuPrepareInput"
        Me.mnuPrepareInput.Size = New System.Drawing.Size(152, 22)
        Me.mnuPrepareInput.Text = "Prepare input"
        '
        'mnuRun
        '
        Me.mnuRun.Image = CType(resources.GetObject("mnuRun.Image"), System.Drawing.Image)
        Me.mnuRun.Name = "mnuRun"
        Me.mnuRun.Size = New System.Drawing.Size(152, 22)
        Me.mnuRun.Text = "Run"
        '
        'mnuOutput
        '
        Me.mnuOutput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTextual, Me.mnuGraphical, Me.GridsToolStripMenuItem})
        Me.mnuOutput.Name = "mnuOutput"
        Me.mnuOutput.Size = New System.Drawing.Size(57, 20)
        Me.mnuOutput.Text = "Output"
        '
        'mnuTextual
        '
        Me.mnuTextual.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiInputSummary, Me.mnuAerscreenInp, Me.ToolStripMenuItem3, Me.mnuAerscreenLog, Me.mnuMakemetLog, Me.mnuAermapOut, Me.mnuAermodOut, Me.ToolStripMenuItem4, Me.mnuSurfaceMeteo, Me.mnuProfileMeteo, Me.ToolStripMenuItem5, Me.mnuAerscreenOut, Me.mnuMaximumConcentrations, Me.mnuAerscreenFil, Me.mnuAerscreenPlt})
        Me.mnuTextual.Name = "mnuTextual"
        Me.mnuTextual.Size = New System.Drawing.Size(119, 22)
        Me.mnuTextual.Text = "Text files"
        '
        'tsmiInputSummary
        '
        Me.tsmiInputSummary.Name = "tsmiInputSummary"
        Me.tsmiInputSummary.Size = New System.Drawing.Size(220, 22)
        Me.tsmiInputSummary.Text = "Input summary"
        '
        'mnuAerscreenInp
        '
        Me.mnuAerscreenInp.Name = "mnuAerscreenInp"
        Me.mnuAerscreenInp.Size = New System.Drawing.Size(220, 22)
        Me.mnuAerscreenInp.Text = "Aerscreen.inp (hot start file)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(217, 6)
        '
        'mnuAerscreenLog
        '
        Me.mnuAerscreenLog.Name = "mnuAerscreenLog"
        Me.mnuAerscreenLog.Size = New System.Drawing.Size(220, 22)
        Me.mnuAerscreenLog.Text = "Aerscreen.log"
        '
        'mnuMakemetLog
        '
        Me.mnuMakemetLog.Name = "mnuMakemetLog"
        Me.mnuMakemetLog.Size = New System.Drawing.Size(220, 22)
        Me.mnuMakemetLog.Text = "Makemet.log"
        '
        'mnuAermapOut
        '
        Me.mnuAermapOut.Name = "mnuAermapOut"
        Me.mnuAermapOut.Size = New System.Drawing.Size(220, 22)
        Me.mnuAermapOut.Text = "Aermap.out"
        '
        'mnuAermodOut
        '
        Me.mnuAermodOut.Name = "mnuAermodOut"
        Me.mnuAermodOut.Size = New System.Drawing.Size(220, 22)
        Me.mnuAermodOut.Text = "Aermod.out"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(217, 6)
        '
        'mnuSurfaceMeteo
        '
        Me.mnuSurfaceMeteo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbSurfaceMeteo})
        Me.mnuSurfaceMeteo.Name = "mnuSurfaceMeteo"
        Me.mnuSurfaceMeteo.Size = New System.Drawing.Size(220, 22)
        Me.mnuSurfaceMeteo.Text = "Surface meteo"
        '
        'cmbSurfaceMeteo
        '
        Me.cmbSurfaceMeteo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSurfaceMeteo.Name = "cmbSurfaceMeteo"
        Me.cmbSurfaceMeteo.Size = New System.Drawing.Size(121, 23)
        '
        'mnuProfileMeteo
        '
        Me.mnuProfileMeteo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbProfileMeteo})
        Me.mnuProfileMeteo.Name = "mnuProfileMeteo"
        Me.mnuProfileMeteo.Size = New System.Drawing.Size(220, 22)
        Me.mnuProfileMeteo.Text = "Profile meteo"
        '
        'cmbProfileMeteo
        '
        Me.cmbProfileMeteo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfileMeteo.Name = "cmbProfileMeteo"
        Me.cmbProfileMeteo.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(217, 6)
        '
        'mnuAerscreenOut
        '
        Me.mnuAerscreenOut.Name = "mnuAerscreenOut"
        Me.mnuAerscreenOut.Size = New System.Drawing.Size(220, 22)
        Me.mnuAerscreenOut.Text = "Aerscreen.out"
        '
        'mnuMaximumConcentrations
        '
        Me.mnuMaximumConcentrations.Name = "mnuMaximumConcentrations"
        Me.mnuMaximumConcentrations.Size = New System.Drawing.Size(220, 22)
        Me.mnuMaximumConcentrations.Text = "Maximum concentrations"
        '
        'mnuAerscreenFil
        '
        Me.mnuAerscreenFil.Name = "mnuAerscreenFil"
        Me.mnuAerscreenFil.Size = New System.Drawing.Size(220, 22)
        Me.mnuAerscreenFil.Text = "Aerscreen.fil (rank file)"
        Me.mnuAerscreenFil.Visible = False
        '
        'mnuAerscreenPlt
        '
        Me.mnuAerscreenPlt.Name = "mnuAerscreenPlt"
        Me.mnuAerscreenPlt.Size = New System.Drawing.Size(220, 22)
        Me.mnuAerscreenPlt.Text = "Aerscreen.plt (plot file)"
        Me.mnuAerscreenPlt.Visible = False
        '
        'mnuGraphical
        '
        Me.mnuGraphical.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAerscreenPlt_Charts, Me.mnuAerscreenMax_Charts, Me.tsmiConcentrationsVsFlowSector, Me.tsmiImpactDistancesVsFlowSector})
        Me.mnuGraphical.Name = "mnuGraphical"
        Me.mnuGraphical.Size = New System.Drawing.Size(119, 22)
        Me.mnuGraphical.Text = "Charts"
        '
        'mnuAerscreenPlt_Charts
        '
        Me.mnuAerscreenPlt_Charts.Name = "mnuAerscreenPlt_Charts"
        Me.mnuAerscreenPlt_Charts.Size = New System.Drawing.Size(242, 22)
        Me.mnuAerscreenPlt_Charts.Text = "Aerscreen.plt (plot file)"
        Me.mnuAerscreenPlt_Charts.Visible = False
        '
        'mnuAerscreenMax_Charts
        '
        Me.mnuAerscreenMax_Charts.Name = "mnuAerscreenMax_Charts"
        Me.mnuAerscreenMax_Charts.Size = New System.Drawing.Size(242, 22)
        Me.mnuAerscreenMax_Charts.Text = "Max concentrations vs. distance"
        '
        'tsmiConcentrationsVsFlowSector
        '
        Me.tsmiConcentrationsVsFlowSector.Name = "tsmiConcentrationsVsFlowSector"
        Me.tsmiConcentrationsVsFlowSector.Size = New System.Drawing.Size(242, 22)
        Me.tsmiConcentrationsVsFlowSector.Text = "Concentrations vs. flow sector"
        '
        'tsmiImpactDistancesVsFlowSector
        '
        Me.tsmiImpactDistancesVsFlowSector.Name = "tsmiImpactDistancesVsFlowSector"
        Me.tsmiImpactDistancesVsFlowSector.Size = New System.Drawing.Size(242, 22)
        Me.tsmiImpactDistancesVsFlowSector.Text = "Impact distances vs. flow sector"
        '
        'GridsToolStripMenuItem
        '
        Me.GridsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMaximumConcentrations_Grids, Me.mnuAerscreenPlt_Grids, Me.ToolStripMenuItem6, Me.mnuSurfaceMeteo_Grids, Me.mnuProfileMeteo_Grids})
        Me.GridsToolStripMenuItem.Name = "GridsToolStripMenuItem"
        Me.GridsToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.GridsToolStripMenuItem.Text = "Grids"
        '
        'mnuMaximumConcentrations_Grids
        '
        Me.mnuMaximumConcentrations_Grids.Name = "mnuMaximumConcentrations_Grids"
        Me.mnuMaximumConcentrations_Grids.Size = New System.Drawing.Size(210, 22)
        Me.mnuMaximumConcentrations_Grids.Text = "Maximum concentrations"
        '
        'mnuAerscreenPlt_Grids
        '
        Me.mnuAerscreenPlt_Grids.Name = "mnuAerscreenPlt_Grids"
        Me.mnuAerscreenPlt_Grids.Size = New System.Drawing.Size(210, 22)
        Me.mnuAerscreenPlt_Grids.Text = "Aerscreen.plt (plot file)"
        Me.mnuAerscreenPlt_Grids.Visible = False
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(207, 6)
        '
        'mnuSurfaceMeteo_Grids
        '
        Me.mnuSurfaceMeteo_Grids.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbSurfaceMeteo_Grids})
        Me.mnuSurfaceMeteo_Grids.Name = "mnuSurfaceMeteo_Grids"
        Me.mnuSurfaceMeteo_Grids.Size = New System.Drawing.Size(210, 22)
        Me.mnuSurfaceMeteo_Grids.Text = "Surface meteo"
        '
        'cmbSurfaceMeteo_Grids
        '
        Me.cmbSurfaceMeteo_Grids.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSurfaceMeteo_Grids.Name = "cmbSurfaceMeteo_Grids"
        Me.cmbSurfaceMeteo_Grids.Size = New System.Drawing.Size(121, 23)
        '
        'mnuProfileMeteo_Grids
        '
        Me.mnuProfileMeteo_Grids.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmbProfileMeteo_Grids})
        Me.mnuProfileMeteo_Grids.Name = "mnuProfileMeteo_Grids"
        Me.mnuProfileMeteo_Grids.Size = New System.Drawing.Size(210, 22)
        Me.mnuProfileMeteo_Grids.Text = "Profile meteo"
        '
        'cmbProfileMeteo_Grids
        '
        Me.cmbProfileMeteo_Grids.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProfileMeteo_Grids.Name = "cmbProfileMeteo_Grids"
        Me.cmbProfileMeteo_Grids.Size = New System.Drawing.Size(121, 23)
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUserGuide, Me.mnuRegister, Me.mnuFeedback, Me.mnuWeb, Me.mnuCheckForUpdates, Me.mnuAbout, Me.ToolStripMenuItem2, Me.mnuOtherSoftware})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuUserGuide
        '
        Me.mnuUserGuide.Image = CType(resources.GetObject("mnuUserGuide.Image"), System.Drawing.Image)
        Me.mnuUserGuide.Name = "mnuUserGuide"
        Me.mnuUserGuide.Size = New System.Drawing.Size(170, 22)
        Me.mnuUserGuide.Text = "User Guide"
        '
        'mnuRegister
        '
        Me.mnuRegister.Image = CType(resources.GetObject("mnuRegister.Image"), System.Drawing.Image)
        Me.mnuRegister.Name = "mnuRegister"
        Me.mnuRegister.Size = New System.Drawing.Size(170, 22)
        Me.mnuRegister.Text = "Register"
        '
        'mnuFeedback
        '
        Me.mnuFeedback.Image = CType(resources.GetObject("mnuFeedback.Image"), System.Drawing.Image)
        Me.mnuFeedback.Name = "mnuFeedback"
        Me.mnuFeedback.Size = New System.Drawing.Size(170, 22)
        Me.mnuFeedback.Text = "Feedback"
        '
        'mnuWeb
        '
        Me.mnuWeb.Image = CType(resources.GetObject("mnuWeb.Image"), System.Drawing.Image)
        Me.mnuWeb.Name = "mnuWeb"
        Me.mnuWeb.Size = New System.Drawing.Size(170, 22)
        Me.mnuWeb.Text = "Web"
        '
        'mnuCheckForUpdates
        '
        Me.mnuCheckForUpdates.Image = CType(resources.GetObject("mnuCheckForUpdates.Image"), System.Drawing.Image)
        Me.mnuCheckForUpdates.Name = "mnuCheckForUpdates"
        Me.mnuCheckForUpdates.Size = New System.Drawing.Size(170, 22)
        Me.mnuCheckForUpdates.Text = "Check for updates"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = CType(resources.GetObject("mnuAbout.Image"), System.Drawing.Image)
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(170, 22)
        Me.mnuAbout.Text = "About"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'mnuOtherSoftware
        '
        Me.mnuOtherSoftware.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindRosePRO3, Me.mnuFLARES, Me.mnuGEPlot})
        Me.mnuOtherSoftware.Image = CType(resources.GetObject("mnuOtherSoftware.Image"), System.Drawing.Image)
        Me.mnuOtherSoftware.Name = "mnuOtherSoftware"
        Me.mnuOtherSoftware.Size = New System.Drawing.Size(170, 22)
        Me.mnuOtherSoftware.Text = "Other software"
        '
        'mnuWindRosePRO3
        '
        Me.mnuWindRosePRO3.Name = "mnuWindRosePRO3"
        Me.mnuWindRosePRO3.Size = New System.Drawing.Size(159, 22)
        Me.mnuWindRosePRO3.Text = "WindRose PRO3"
        '
        'mnuFLARES
        '
        Me.mnuFLARES.Name = "mnuFLARES"
        Me.mnuFLARES.Size = New System.Drawing.Size(159, 22)
        Me.mnuFLARES.Text = "FLARES"
        '
        'mnuGEPlot
        '
        Me.mnuGEPlot.Name = "mnuGEPlot"
        Me.mnuGEPlot.Size = New System.Drawing.Size(159, 22)
        Me.mnuGEPlot.Text = "GEPlot"
        '
        'tooStrip
        '
        Me.tooStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSaveConfiguration, Me.tsbLoadConfiguration, Me.ToolStripSeparator1, Me.tsbLoadSample, Me.ToolStripSeparator4, Me.tsbNew, Me.tsbOptions, Me.tsbSource, Me.tsbMeteorology, Me.tsbReceptors, Me.tsbFumigation, Me.tsbBuilding, Me.tsbTerrain, Me.tsbChemistry, Me.ToolStripSeparator2, Me.tsbVerify, Me.tsbPrepareInput, Me.tsbRun, Me.ToolStripSeparator3, Me.tsbExit})
        Me.tooStrip.Location = New System.Drawing.Point(0, 24)
        Me.tooStrip.Name = "tooStrip"
        Me.tooStrip.Size = New System.Drawing.Size(850, 25)
        Me.tooStrip.TabIndex = 1
        Me.tooStrip.Text = "tooStrip"
        '
        'tsbSaveConfiguration
        '
        Me.tsbSaveConfiguration.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSaveConfiguration.Image = CType(resources.GetObject("tsbSaveConfiguration.Image"), System.Drawing.Image)
        Me.tsbSaveConfiguration.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSaveConfiguration.Name = "tsbSaveConfiguration"
        Me.tsbSaveConfiguration.Size = New System.Drawing.Size(23, 22)
        Me.tsbSaveConfiguration.Text = "Save configuration"
        '
        'tsbLoadConfiguration
        '
        Me.tsbLoadConfiguration.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLoadConfiguration.Image = CType(resources.GetObject("tsbLoadConfiguration.Image"), System.Drawing.Image)
        Me.tsbLoadConfiguration.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLoadConfiguration.Name = "tsbLoadConfiguration"
        Me.tsbLoadConfiguration.Size = New System.Drawing.Size(23, 22)
        Me.tsbLoadConfiguration.Text = "Load configuration"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbLoadSample
        '
        Me.tsbLoadSample.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLoadSample.Image = CType(resources.GetObject("tsbLoadSample.Image"), System.Drawing.Image)
        Me.tsbLoadSample.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLoadSample.Name = "tsbLoadSample"
        Me.tsbLoadSample.Size = New System.Drawing.Size(23, 22)
        Me.tsbLoadSample.Text = "Load Sample"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNew
        '
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNew.Image = CType(resources.GetObject("tsbNew.Image"), System.Drawing.Image)
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(23, 22)
        Me.tsbNew.Text = "New"
        '
        'tsbOptions
        '
        Me.tsbOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOptions.Image = CType(resources.GetObject("tsbOptions.Image"), System.Drawing.Image)
        Me.tsbOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOptions.Name = "tsbOptions"
        Me.tsbOptions.Size = New System.Drawing.Size(23, 22)
        Me.tsbOptions.Text = "Options"
        '
        'tsbSource
        '
        Me.tsbSource.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSource.Image = CType(resources.GetObject("tsbSource.Image"), System.Drawing.Image)
        Me.tsbSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSource.Name = "tsbSource"
        Me.tsbSource.Size = New System.Drawing.Size(23, 22)
        Me.tsbSource.Text = "Source"
        '
        'tsbMeteorology
        '
        Me.tsbMeteorology.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbMeteorology.Image = CType(resources.GetObject("tsbMeteorology.Image"), System.Drawing.Image)
        Me.tsbMeteorology.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMeteorology.Name = "tsbMeteorology"
        Me.tsbMeteorology.Size = New System.Drawing.Size(23, 22)
        Me.tsbMeteorology.Text = "Meteorology"
        '
        'tsbReceptors
        '
        Me.tsbReceptors.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbReceptors.Image = CType(resources.GetObject("tsbReceptors.Image"), System.Drawing.Image)
        Me.tsbReceptors.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbReceptors.Name = "tsbReceptors"
        Me.tsbReceptors.Size = New System.Drawing.Size(23, 22)
        Me.tsbReceptors.Text = "Receptors"
        '
        'tsbFumigation
        '
        Me.tsbFumigation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFumigation.Image = CType(resources.GetObject("tsbFumigation.Image"), System.Drawing.Image)
        Me.tsbFumigation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFumigation.Name = "tsbFumigation"
        Me.tsbFumigation.Size = New System.Drawing.Size(23, 22)
        Me.tsbFumigation.Text = "Fumigation"
        '
        'tsbBuilding
        '
        Me.tsbBuilding.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbBuilding.Image = CType(resources.GetObject("tsbBuilding.Image"), System.Drawing.Image)
        Me.tsbBuilding.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBuilding.Name = "tsbBuilding"
        Me.tsbBuilding.Size = New System.Drawing.Size(23, 22)
        Me.tsbBuilding.Text = "Building"
        '
        'tsbTerrain
        '
        Me.tsbTerrain.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbTerrain.Image = CType(resources.GetObject("tsbTerrain.Image"), System.Drawing.Image)
        Me.tsbTerrain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbTerrain.Name = "tsbTerrain"
        Me.tsbTerrain.Size = New System.Drawing.Size(23, 22)
        Me.tsbTerrain.Text = "Terrain"
        '
        'tsbChemistry
        '
        Me.tsbChemistry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbChemistry.Image = CType(resources.GetObject("tsbChemistry.Image"), System.Drawing.Image)
        Me.tsbChemistry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbChemistry.Name = "tsbChemistry"
        Me.tsbChemistry.Size = New System.Drawing.Size(23, 22)
        Me.tsbChemistry.Text = "NO2 Chemistry"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbVerify
        '
        Me.tsbVerify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbVerify.Image = CType(resources.GetObject("tsbVerify.Image"), System.Drawing.Image)
        Me.tsbVerify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbVerify.Name = "tsbVerify"
        Me.tsbVerify.Size = New System.Drawing.Size(23, 22)
        Me.tsbVerify.Text = "Verify"
        '
        'tsbPrepareInput
        '
        Me.tsbPrepareInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrepareInput.Image = CType(resources.GetObject("tsbPrepareInput.Image"), System.Drawing.Image)
        Me.tsbPrepareInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPrepareInput.Name = "tsbPrepareInput"
        Me.tsbPrepareInput.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrepareInput.Text = "Prepare input"
        '
        'tsbRun
        '
        Me.tsbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRun.Image = CType(resources.GetObject("tsbRun.Image"), System.Drawing.Image)
        Me.tsbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRun.Name = "tsbRun"
        Me.tsbRun.Size = New System.Drawing.Size(23, 22)
        Me.tsbRun.Text = "Run"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsbExit
        '
        Me.tsbExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbExit.Image = CType(resources.GetObject("tsbExit.Image"), System.Drawing.Image)
        Me.tsbExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbExit.Name = "tsbExit"
        Me.tsbExit.Size = New System.Drawing.Size(23, 22)
        Me.tsbExit.Text = "Exit"
        '
        'sttStrip
        '
        Me.sttStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.sttStrip.Location = New System.Drawing.Point(0, 501)
        Me.sttStrip.Name = "sttStrip"
        Me.sttStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.sttStrip.Size = New System.Drawing.Size(850, 22)
        Me.sttStrip.SizingGrip = False
        Me.sttStrip.TabIndex = 2
        Me.sttStrip.Text = "sttStrip"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(52, 17)
        Me.lblStatus.Text = "lblStatus"
        '
        'txtDisplay
        '
        Me.txtDisplay.BackColor = System.Drawing.Color.White
        Me.txtDisplay.Font = New System.Drawing.Font("Courier New", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.Location = New System.Drawing.Point(21, 205)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDisplay.Size = New System.Drawing.Size(425, 282)
        Me.txtDisplay.TabIndex = 3
        Me.txtDisplay.TabStop = False
        '
        'grdDisplay
        '
        Me.grdDisplay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDisplay.Location = New System.Drawing.Point(463, 78)
        Me.grdDisplay.Name = "grdDisplay"
        Me.grdDisplay.Size = New System.Drawing.Size(345, 297)
        Me.grdDisplay.TabIndex = 4
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(850, 523)
        Me.Controls.Add(Me.grdDisplay)
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.sttStrip)
        Me.Controls.Add(Me.tooStrip)
        Me.Controls.Add(Me.mnuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuStrip
        Me.Name = "frmMain"
        Me.Text = "AERSCREEN Easy"
        Me.mnuStrip.ResumeLayout(False)
        Me.mnuStrip.PerformLayout()
        Me.tooStrip.ResumeLayout(False)
        Me.tooStrip.PerformLayout()
        Me.sttStrip.ResumeLayout(False)
        Me.sttStrip.PerformLayout()
        CType(Me.grdDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents tooStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveConfiguration As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_Save As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSource As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMeteorology As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuReceptors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBuilding As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTerrain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuActions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVerify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTextual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGraphical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUserGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFeedback As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWeb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbOptions As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSaveConfiguration As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbLoadConfiguration As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbMeteorology As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBuilding As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReceptors As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbSource As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTerrain As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuPrepareInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbPrepareInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbVerify As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuChemistry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbChemistry As System.Windows.Forms.ToolStripButton
    Friend WithEvents sttStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuAerscreenLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMakemetLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAerscreenInp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAermodOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAerscreenFil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAerscreenPlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents mnuMaximumConcentrations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaximumConcentrations_Grids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdDisplay As System.Windows.Forms.DataGridView
    Friend WithEvents mnuAerscreenPlt_Grids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSurfaceMeteo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProfileMeteo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbSurfaceMeteo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbProfileMeteo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuSurfaceMeteo_Grids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbSurfaceMeteo_Grids As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuProfileMeteo_Grids As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbProfileMeteo_Grids As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuAerscreenPlt_Charts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAermapOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAerscreenOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuOtherSoftware As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindRosePRO3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFLARES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGEPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNewProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiInputSummary As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAerscreenMax_Charts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadSample As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbLoadSample As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiConcentrationsVsFlowSector As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiImpactDistancesVsFlowSector As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFumigation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbFumigation As System.Windows.Forms.ToolStripButton

End Class
