<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.grpOutputDirectory = New System.Windows.Forms.GroupBox()
        Me.lblOutputDirectory = New System.Windows.Forms.Label()
        Me.btnOutputDirectory = New System.Windows.Forms.Button()
        Me.txtOutputDirectory = New System.Windows.Forms.TextBox()
        Me.grpRunTitle = New System.Windows.Forms.GroupBox()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.grpUnits = New System.Windows.Forms.GroupBox()
        Me.cmbUnits = New System.Windows.Forms.ComboBox()
        Me.lblUnits = New System.Windows.Forms.Label()
        Me.grpLandUse = New System.Windows.Forms.GroupBox()
        Me.txtPopulation = New System.Windows.Forms.TextBox()
        Me.lblPopulation = New System.Windows.Forms.Label()
        Me.cmbLandUse = New System.Windows.Forms.ComboBox()
        Me.lblLandUse = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.grpTerrain = New System.Windows.Forms.GroupBox()
        Me.lblCoordinateType = New System.Windows.Forms.Label()
        Me.cmbCoordinateType = New System.Windows.Forms.ComboBox()
        Me.lblTerrain = New System.Windows.Forms.Label()
        Me.chkTerrain = New System.Windows.Forms.CheckBox()
        Me.grpDebug = New System.Windows.Forms.GroupBox()
        Me.chkDebug = New System.Windows.Forms.CheckBox()
        Me.grpOutputDirectory.SuspendLayout()
        Me.grpRunTitle.SuspendLayout()
        Me.grpUnits.SuspendLayout()
        Me.grpLandUse.SuspendLayout()
        Me.grpTerrain.SuspendLayout()
        Me.grpDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOutputDirectory
        '
        Me.grpOutputDirectory.Controls.Add(Me.lblOutputDirectory)
        Me.grpOutputDirectory.Controls.Add(Me.btnOutputDirectory)
        Me.grpOutputDirectory.Controls.Add(Me.txtOutputDirectory)
        Me.grpOutputDirectory.Location = New System.Drawing.Point(12, 12)
        Me.grpOutputDirectory.Name = "grpOutputDirectory"
        Me.grpOutputDirectory.Size = New System.Drawing.Size(577, 73)
        Me.grpOutputDirectory.TabIndex = 0
        Me.grpOutputDirectory.TabStop = False
        Me.grpOutputDirectory.Text = "Output directory"
        '
        'lblOutputDirectory
        '
        Me.lblOutputDirectory.AutoSize = True
        Me.lblOutputDirectory.Location = New System.Drawing.Point(6, 46)
        Me.lblOutputDirectory.Name = "lblOutputDirectory"
        Me.lblOutputDirectory.Size = New System.Drawing.Size(289, 13)
        Me.lblOutputDirectory.TabIndex = 2
        Me.lblOutputDirectory.Text = "This directory will contain all the output files of the simulation"
        '
        'btnOutputDirectory
        '
        Me.btnOutputDirectory.BackColor = System.Drawing.Color.Transparent
        Me.btnOutputDirectory.Image = CType(resources.GetObject("btnOutputDirectory.Image"), System.Drawing.Image)
        Me.btnOutputDirectory.Location = New System.Drawing.Point(541, 21)
        Me.btnOutputDirectory.Name = "btnOutputDirectory"
        Me.btnOutputDirectory.Size = New System.Drawing.Size(24, 24)
        Me.btnOutputDirectory.TabIndex = 1
        Me.btnOutputDirectory.UseVisualStyleBackColor = False
        '
        'txtOutputDirectory
        '
        Me.txtOutputDirectory.Location = New System.Drawing.Point(8, 23)
        Me.txtOutputDirectory.Name = "txtOutputDirectory"
        Me.txtOutputDirectory.Size = New System.Drawing.Size(503, 20)
        Me.txtOutputDirectory.TabIndex = 0
        Me.txtOutputDirectory.TabStop = False
        '
        'grpRunTitle
        '
        Me.grpRunTitle.Controls.Add(Me.txtTitle)
        Me.grpRunTitle.Controls.Add(Me.lblTitle)
        Me.grpRunTitle.Location = New System.Drawing.Point(12, 91)
        Me.grpRunTitle.Name = "grpRunTitle"
        Me.grpRunTitle.Size = New System.Drawing.Size(577, 58)
        Me.grpRunTitle.TabIndex = 2
        Me.grpRunTitle.TabStop = False
        Me.grpRunTitle.Text = "Run title"
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(39, 21)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(506, 20)
        Me.txtTitle.TabIndex = 1
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(6, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 13)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Title"
        '
        'grpUnits
        '
        Me.grpUnits.Controls.Add(Me.cmbUnits)
        Me.grpUnits.Controls.Add(Me.lblUnits)
        Me.grpUnits.Location = New System.Drawing.Point(12, 155)
        Me.grpUnits.Name = "grpUnits"
        Me.grpUnits.Size = New System.Drawing.Size(221, 78)
        Me.grpUnits.TabIndex = 3
        Me.grpUnits.TabStop = False
        Me.grpUnits.Text = "Units"
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.FormattingEnabled = True
        Me.cmbUnits.Location = New System.Drawing.Point(20, 44)
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Size = New System.Drawing.Size(121, 21)
        Me.cmbUnits.TabIndex = 37
        '
        'lblUnits
        '
        Me.lblUnits.AutoSize = True
        Me.lblUnits.Location = New System.Drawing.Point(17, 23)
        Me.lblUnits.Name = "lblUnits"
        Me.lblUnits.Size = New System.Drawing.Size(187, 13)
        Me.lblUnits.TabIndex = 36
        Me.lblUnits.Text = "Select between Metric or English units"
        '
        'grpLandUse
        '
        Me.grpLandUse.Controls.Add(Me.txtPopulation)
        Me.grpLandUse.Controls.Add(Me.lblPopulation)
        Me.grpLandUse.Controls.Add(Me.cmbLandUse)
        Me.grpLandUse.Controls.Add(Me.lblLandUse)
        Me.grpLandUse.Location = New System.Drawing.Point(239, 155)
        Me.grpLandUse.Name = "grpLandUse"
        Me.grpLandUse.Size = New System.Drawing.Size(350, 78)
        Me.grpLandUse.TabIndex = 4
        Me.grpLandUse.TabStop = False
        Me.grpLandUse.Text = "Land use"
        '
        'txtPopulation
        '
        Me.txtPopulation.Location = New System.Drawing.Point(218, 44)
        Me.txtPopulation.Name = "txtPopulation"
        Me.txtPopulation.Size = New System.Drawing.Size(100, 20)
        Me.txtPopulation.TabIndex = 40
        '
        'lblPopulation
        '
        Me.lblPopulation.AutoSize = True
        Me.lblPopulation.Location = New System.Drawing.Point(155, 47)
        Me.lblPopulation.Name = "lblPopulation"
        Me.lblPopulation.Size = New System.Drawing.Size(57, 13)
        Me.lblPopulation.TabIndex = 39
        Me.lblPopulation.Text = "Population"
        '
        'cmbLandUse
        '
        Me.cmbLandUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLandUse.FormattingEnabled = True
        Me.cmbLandUse.Location = New System.Drawing.Point(20, 44)
        Me.cmbLandUse.Name = "cmbLandUse"
        Me.cmbLandUse.Size = New System.Drawing.Size(121, 21)
        Me.cmbLandUse.TabIndex = 38
        '
        'lblLandUse
        '
        Me.lblLandUse.AutoSize = True
        Me.lblLandUse.Location = New System.Drawing.Point(17, 23)
        Me.lblLandUse.Name = "lblLandUse"
        Me.lblLandUse.Size = New System.Drawing.Size(301, 13)
        Me.lblLandUse.TabIndex = 0
        Me.lblLandUse.Text = "Select land use for AERMOD dispersion coefficient calculation"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 397)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 34
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(565, 397)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 33
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'grpTerrain
        '
        Me.grpTerrain.Controls.Add(Me.lblCoordinateType)
        Me.grpTerrain.Controls.Add(Me.cmbCoordinateType)
        Me.grpTerrain.Controls.Add(Me.lblTerrain)
        Me.grpTerrain.Controls.Add(Me.chkTerrain)
        Me.grpTerrain.Location = New System.Drawing.Point(12, 239)
        Me.grpTerrain.Name = "grpTerrain"
        Me.grpTerrain.Size = New System.Drawing.Size(577, 74)
        Me.grpTerrain.TabIndex = 36
        Me.grpTerrain.TabStop = False
        Me.grpTerrain.Text = "Terrain and coordinates"
        '
        'lblCoordinateType
        '
        Me.lblCoordinateType.AutoSize = True
        Me.lblCoordinateType.Location = New System.Drawing.Point(305, 43)
        Me.lblCoordinateType.Name = "lblCoordinateType"
        Me.lblCoordinateType.Size = New System.Drawing.Size(134, 13)
        Me.lblCoordinateType.TabIndex = 40
        Me.lblCoordinateType.Text = "Select the coordinate type:"
        '
        'cmbCoordinateType
        '
        Me.cmbCoordinateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCoordinateType.FormattingEnabled = True
        Me.cmbCoordinateType.Location = New System.Drawing.Point(445, 40)
        Me.cmbCoordinateType.Name = "cmbCoordinateType"
        Me.cmbCoordinateType.Size = New System.Drawing.Size(121, 21)
        Me.cmbCoordinateType.TabIndex = 39
        '
        'lblTerrain
        '
        Me.lblTerrain.AutoSize = True
        Me.lblTerrain.Location = New System.Drawing.Point(17, 21)
        Me.lblTerrain.Name = "lblTerrain"
        Me.lblTerrain.Size = New System.Drawing.Size(334, 13)
        Me.lblTerrain.TabIndex = 1
        Me.lblTerrain.Text = "Note that it is not possible to use terrain with rectangular area sources"
        '
        'chkTerrain
        '
        Me.chkTerrain.AutoSize = True
        Me.chkTerrain.Location = New System.Drawing.Point(20, 42)
        Me.chkTerrain.Name = "chkTerrain"
        Me.chkTerrain.Size = New System.Drawing.Size(119, 17)
        Me.chkTerrain.TabIndex = 0
        Me.chkTerrain.Text = "Use complex terrain"
        Me.chkTerrain.UseVisualStyleBackColor = True
        '
        'grpDebug
        '
        Me.grpDebug.Controls.Add(Me.chkDebug)
        Me.grpDebug.Location = New System.Drawing.Point(12, 321)
        Me.grpDebug.Name = "grpDebug"
        Me.grpDebug.Size = New System.Drawing.Size(577, 70)
        Me.grpDebug.TabIndex = 37
        Me.grpDebug.TabStop = False
        Me.grpDebug.Text = "Debug files"
        '
        'chkDebug
        '
        Me.chkDebug.AutoSize = True
        Me.chkDebug.Location = New System.Drawing.Point(20, 27)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(160, 17)
        Me.chkDebug.TabIndex = 1
        Me.chkDebug.Text = "Produce optional debug files"
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(605, 433)
        Me.Controls.Add(Me.grpDebug)
        Me.Controls.Add(Me.grpTerrain)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grpLandUse)
        Me.Controls.Add(Me.grpUnits)
        Me.Controls.Add(Me.grpRunTitle)
        Me.Controls.Add(Me.grpOutputDirectory)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.Text = "Options"
        Me.grpOutputDirectory.ResumeLayout(False)
        Me.grpOutputDirectory.PerformLayout()
        Me.grpRunTitle.ResumeLayout(False)
        Me.grpRunTitle.PerformLayout()
        Me.grpUnits.ResumeLayout(False)
        Me.grpUnits.PerformLayout()
        Me.grpLandUse.ResumeLayout(False)
        Me.grpLandUse.PerformLayout()
        Me.grpTerrain.ResumeLayout(False)
        Me.grpTerrain.PerformLayout()
        Me.grpDebug.ResumeLayout(False)
        Me.grpDebug.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpOutputDirectory As System.Windows.Forms.GroupBox
    Friend WithEvents grpRunTitle As System.Windows.Forms.GroupBox
    Friend WithEvents grpUnits As System.Windows.Forms.GroupBox
    Friend WithEvents grpLandUse As System.Windows.Forms.GroupBox
    Friend WithEvents btnOutputDirectory As System.Windows.Forms.Button
    Friend WithEvents txtOutputDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lblOutputDirectory As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents lblUnits As System.Windows.Forms.Label
    Friend WithEvents txtPopulation As System.Windows.Forms.TextBox
    Friend WithEvents lblPopulation As System.Windows.Forms.Label
    Friend WithEvents cmbLandUse As System.Windows.Forms.ComboBox
    Friend WithEvents lblLandUse As System.Windows.Forms.Label
    Friend WithEvents grpTerrain As System.Windows.Forms.GroupBox
    Friend WithEvents lblTerrain As System.Windows.Forms.Label
    Friend WithEvents chkTerrain As System.Windows.Forms.CheckBox
    Friend WithEvents lblCoordinateType As System.Windows.Forms.Label
    Friend WithEvents cmbCoordinateType As System.Windows.Forms.ComboBox
    Friend WithEvents grpDebug As System.Windows.Forms.GroupBox
    Friend WithEvents chkDebug As System.Windows.Forms.CheckBox
End Class
