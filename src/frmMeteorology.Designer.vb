<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMeteorology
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMeteorology))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.grpAERSURFACE = New System.Windows.Forms.GroupBox()
        Me.lblAERSURFACE = New System.Windows.Forms.Label()
        Me.btnSelectFile = New System.Windows.Forms.Button()
        Me.txtAERSURFACE = New System.Windows.Forms.TextBox()
        Me.grpProfiles = New System.Windows.Forms.GroupBox()
        Me.lblProfilesHint = New System.Windows.Forms.Label()
        Me.cmbSeason = New System.Windows.Forms.ComboBox()
        Me.lblSeason = New System.Windows.Forms.Label()
        Me.cmbMoistureProfile = New System.Windows.Forms.ComboBox()
        Me.cmbSurfaceProfile = New System.Windows.Forms.ComboBox()
        Me.lblMoistureProfile = New System.Windows.Forms.Label()
        Me.lblSurfaceProfile = New System.Windows.Forms.Label()
        Me.grpSurfaceParameters = New System.Windows.Forms.GroupBox()
        Me.lblRoughness_U = New System.Windows.Forms.Label()
        Me.txtRoughness = New System.Windows.Forms.TextBox()
        Me.lblRoughness = New System.Windows.Forms.Label()
        Me.lblBowen_U = New System.Windows.Forms.Label()
        Me.txtBowen = New System.Windows.Forms.TextBox()
        Me.lblBowen = New System.Windows.Forms.Label()
        Me.lblAlbedo_U = New System.Windows.Forms.Label()
        Me.txtAlbedo = New System.Windows.Forms.TextBox()
        Me.lblAlbedo = New System.Windows.Forms.Label()
        Me.optAERSURFACE = New System.Windows.Forms.RadioButton()
        Me.optProfiles = New System.Windows.Forms.RadioButton()
        Me.optManually = New System.Windows.Forms.RadioButton()
        Me.grpWindSpeed = New System.Windows.Forms.GroupBox()
        Me.lblMinWS_U = New System.Windows.Forms.Label()
        Me.txtMinWS = New System.Windows.Forms.TextBox()
        Me.lblMinWS = New System.Windows.Forms.Label()
        Me.lblAnemometerHeight_U = New System.Windows.Forms.Label()
        Me.txtAnemometerHeight = New System.Windows.Forms.TextBox()
        Me.lblAnemometerHeight = New System.Windows.Forms.Label()
        Me.grpTemperature = New System.Windows.Forms.GroupBox()
        Me.lblMaxT_U = New System.Windows.Forms.Label()
        Me.txtMaxT = New System.Windows.Forms.TextBox()
        Me.lblMaxT = New System.Windows.Forms.Label()
        Me.lblMinT_U = New System.Windows.Forms.Label()
        Me.txtMinT = New System.Windows.Forms.TextBox()
        Me.lblMinT = New System.Windows.Forms.Label()
        Me.GrpAdjustUstar = New System.Windows.Forms.GroupBox()
        Me.chkAdjustUstar = New System.Windows.Forms.CheckBox()
        Me.grpAERSURFACE.SuspendLayout()
        Me.grpProfiles.SuspendLayout()
        Me.grpSurfaceParameters.SuspendLayout()
        Me.grpWindSpeed.SuspendLayout()
        Me.grpTemperature.SuspendLayout()
        Me.GrpAdjustUstar.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 397)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 36
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(714, 397)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 35
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'grpAERSURFACE
        '
        Me.grpAERSURFACE.Controls.Add(Me.lblAERSURFACE)
        Me.grpAERSURFACE.Controls.Add(Me.btnSelectFile)
        Me.grpAERSURFACE.Controls.Add(Me.txtAERSURFACE)
        Me.grpAERSURFACE.Location = New System.Drawing.Point(12, 321)
        Me.grpAERSURFACE.Name = "grpAERSURFACE"
        Me.grpAERSURFACE.Size = New System.Drawing.Size(726, 67)
        Me.grpAERSURFACE.TabIndex = 37
        Me.grpAERSURFACE.TabStop = False
        Me.grpAERSURFACE.Text = "AERSURFACE"
        '
        'lblAERSURFACE
        '
        Me.lblAERSURFACE.AutoSize = True
        Me.lblAERSURFACE.Location = New System.Drawing.Point(13, 42)
        Me.lblAERSURFACE.Name = "lblAERSURFACE"
        Me.lblAERSURFACE.Size = New System.Drawing.Size(181, 13)
        Me.lblAERSURFACE.TabIndex = 8
        Me.lblAERSURFACE.Text = "Select an existing AERSURFACE file"
        '
        'btnSelectFile
        '
        Me.btnSelectFile.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectFile.Image = CType(resources.GetObject("btnSelectFile.Image"), System.Drawing.Image)
        Me.btnSelectFile.Location = New System.Drawing.Point(693, 19)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(24, 24)
        Me.btnSelectFile.TabIndex = 7
        Me.btnSelectFile.UseVisualStyleBackColor = False
        '
        'txtAERSURFACE
        '
        Me.txtAERSURFACE.Location = New System.Drawing.Point(11, 19)
        Me.txtAERSURFACE.Name = "txtAERSURFACE"
        Me.txtAERSURFACE.Size = New System.Drawing.Size(654, 20)
        Me.txtAERSURFACE.TabIndex = 6
        '
        'grpProfiles
        '
        Me.grpProfiles.Controls.Add(Me.lblProfilesHint)
        Me.grpProfiles.Controls.Add(Me.cmbSeason)
        Me.grpProfiles.Controls.Add(Me.lblSeason)
        Me.grpProfiles.Controls.Add(Me.cmbMoistureProfile)
        Me.grpProfiles.Controls.Add(Me.cmbSurfaceProfile)
        Me.grpProfiles.Controls.Add(Me.lblMoistureProfile)
        Me.grpProfiles.Controls.Add(Me.lblSurfaceProfile)
        Me.grpProfiles.Location = New System.Drawing.Point(378, 98)
        Me.grpProfiles.Name = "grpProfiles"
        Me.grpProfiles.Size = New System.Drawing.Size(360, 164)
        Me.grpProfiles.TabIndex = 38
        Me.grpProfiles.TabStop = False
        Me.grpProfiles.Text = "Profiles"
        '
        'lblProfilesHint
        '
        Me.lblProfilesHint.Location = New System.Drawing.Point(14, 99)
        Me.lblProfilesHint.Name = "lblProfilesHint"
        Me.lblProfilesHint.Size = New System.Drawing.Size(337, 59)
        Me.lblProfilesHint.TabIndex = 13
        Me.lblProfilesHint.Text = resources.GetString("lblProfilesHint.Text")
        '
        'cmbSeason
        '
        Me.cmbSeason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeason.FormattingEnabled = True
        Me.cmbSeason.Location = New System.Drawing.Point(170, 75)
        Me.cmbSeason.Name = "cmbSeason"
        Me.cmbSeason.Size = New System.Drawing.Size(121, 21)
        Me.cmbSeason.TabIndex = 12
        '
        'lblSeason
        '
        Me.lblSeason.AutoSize = True
        Me.lblSeason.Location = New System.Drawing.Point(13, 78)
        Me.lblSeason.Name = "lblSeason"
        Me.lblSeason.Size = New System.Drawing.Size(43, 13)
        Me.lblSeason.TabIndex = 11
        Me.lblSeason.Text = "Season"
        '
        'cmbMoistureProfile
        '
        Me.cmbMoistureProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMoistureProfile.FormattingEnabled = True
        Me.cmbMoistureProfile.Location = New System.Drawing.Point(170, 48)
        Me.cmbMoistureProfile.Name = "cmbMoistureProfile"
        Me.cmbMoistureProfile.Size = New System.Drawing.Size(121, 21)
        Me.cmbMoistureProfile.TabIndex = 10
        '
        'cmbSurfaceProfile
        '
        Me.cmbSurfaceProfile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSurfaceProfile.FormattingEnabled = True
        Me.cmbSurfaceProfile.Location = New System.Drawing.Point(170, 21)
        Me.cmbSurfaceProfile.Name = "cmbSurfaceProfile"
        Me.cmbSurfaceProfile.Size = New System.Drawing.Size(121, 21)
        Me.cmbSurfaceProfile.TabIndex = 9
        '
        'lblMoistureProfile
        '
        Me.lblMoistureProfile.AutoSize = True
        Me.lblMoistureProfile.Location = New System.Drawing.Point(13, 51)
        Me.lblMoistureProfile.Name = "lblMoistureProfile"
        Me.lblMoistureProfile.Size = New System.Drawing.Size(125, 13)
        Me.lblMoistureProfile.TabIndex = 8
        Me.lblMoistureProfile.Text = "Dominant moisture profile"
        '
        'lblSurfaceProfile
        '
        Me.lblSurfaceProfile.AutoSize = True
        Me.lblSurfaceProfile.Location = New System.Drawing.Point(14, 24)
        Me.lblSurfaceProfile.Name = "lblSurfaceProfile"
        Me.lblSurfaceProfile.Size = New System.Drawing.Size(121, 13)
        Me.lblSurfaceProfile.TabIndex = 7
        Me.lblSurfaceProfile.Text = "Dominant surface profile"
        '
        'grpSurfaceParameters
        '
        Me.grpSurfaceParameters.Controls.Add(Me.lblRoughness_U)
        Me.grpSurfaceParameters.Controls.Add(Me.txtRoughness)
        Me.grpSurfaceParameters.Controls.Add(Me.lblRoughness)
        Me.grpSurfaceParameters.Controls.Add(Me.lblBowen_U)
        Me.grpSurfaceParameters.Controls.Add(Me.txtBowen)
        Me.grpSurfaceParameters.Controls.Add(Me.lblBowen)
        Me.grpSurfaceParameters.Controls.Add(Me.lblAlbedo_U)
        Me.grpSurfaceParameters.Controls.Add(Me.txtAlbedo)
        Me.grpSurfaceParameters.Controls.Add(Me.lblAlbedo)
        Me.grpSurfaceParameters.Controls.Add(Me.optAERSURFACE)
        Me.grpSurfaceParameters.Controls.Add(Me.optProfiles)
        Me.grpSurfaceParameters.Controls.Add(Me.optManually)
        Me.grpSurfaceParameters.Location = New System.Drawing.Point(12, 98)
        Me.grpSurfaceParameters.Name = "grpSurfaceParameters"
        Me.grpSurfaceParameters.Size = New System.Drawing.Size(360, 217)
        Me.grpSurfaceParameters.TabIndex = 39
        Me.grpSurfaceParameters.TabStop = False
        Me.grpSurfaceParameters.Text = "Surface parameters"
        '
        'lblRoughness_U
        '
        Me.lblRoughness_U.AutoSize = True
        Me.lblRoughness_U.Location = New System.Drawing.Point(298, 187)
        Me.lblRoughness_U.Name = "lblRoughness_U"
        Me.lblRoughness_U.Size = New System.Drawing.Size(31, 13)
        Me.lblRoughness_U.TabIndex = 14
        Me.lblRoughness_U.Text = "Units"
        '
        'txtRoughness
        '
        Me.txtRoughness.Location = New System.Drawing.Point(170, 184)
        Me.txtRoughness.Name = "txtRoughness"
        Me.txtRoughness.Size = New System.Drawing.Size(100, 20)
        Me.txtRoughness.TabIndex = 13
        '
        'lblRoughness
        '
        Me.lblRoughness.AutoSize = True
        Me.lblRoughness.Location = New System.Drawing.Point(14, 187)
        Me.lblRoughness.Name = "lblRoughness"
        Me.lblRoughness.Size = New System.Drawing.Size(93, 13)
        Me.lblRoughness.TabIndex = 12
        Me.lblRoughness.Text = "Roughness length"
        '
        'lblBowen_U
        '
        Me.lblBowen_U.AutoSize = True
        Me.lblBowen_U.Location = New System.Drawing.Point(298, 161)
        Me.lblBowen_U.Name = "lblBowen_U"
        Me.lblBowen_U.Size = New System.Drawing.Size(31, 13)
        Me.lblBowen_U.TabIndex = 11
        Me.lblBowen_U.Text = "Units"
        '
        'txtBowen
        '
        Me.txtBowen.Location = New System.Drawing.Point(170, 158)
        Me.txtBowen.Name = "txtBowen"
        Me.txtBowen.Size = New System.Drawing.Size(100, 20)
        Me.txtBowen.TabIndex = 10
        '
        'lblBowen
        '
        Me.lblBowen.AutoSize = True
        Me.lblBowen.Location = New System.Drawing.Point(14, 160)
        Me.lblBowen.Name = "lblBowen"
        Me.lblBowen.Size = New System.Drawing.Size(63, 13)
        Me.lblBowen.TabIndex = 9
        Me.lblBowen.Text = "Bowen ratio"
        '
        'lblAlbedo_U
        '
        Me.lblAlbedo_U.AutoSize = True
        Me.lblAlbedo_U.Location = New System.Drawing.Point(298, 135)
        Me.lblAlbedo_U.Name = "lblAlbedo_U"
        Me.lblAlbedo_U.Size = New System.Drawing.Size(31, 13)
        Me.lblAlbedo_U.TabIndex = 8
        Me.lblAlbedo_U.Text = "Units"
        '
        'txtAlbedo
        '
        Me.txtAlbedo.Location = New System.Drawing.Point(170, 132)
        Me.txtAlbedo.Name = "txtAlbedo"
        Me.txtAlbedo.Size = New System.Drawing.Size(100, 20)
        Me.txtAlbedo.TabIndex = 7
        '
        'lblAlbedo
        '
        Me.lblAlbedo.AutoSize = True
        Me.lblAlbedo.Location = New System.Drawing.Point(14, 135)
        Me.lblAlbedo.Name = "lblAlbedo"
        Me.lblAlbedo.Size = New System.Drawing.Size(40, 13)
        Me.lblAlbedo.TabIndex = 6
        Me.lblAlbedo.Text = "Albedo"
        '
        'optAERSURFACE
        '
        Me.optAERSURFACE.Location = New System.Drawing.Point(17, 71)
        Me.optAERSURFACE.Name = "optAERSURFACE"
        Me.optAERSURFACE.Size = New System.Drawing.Size(337, 46)
        Me.optAERSURFACE.TabIndex = 2
        Me.optAERSURFACE.TabStop = True
        Me.optAERSURFACE.Text = "Use AERSURFACE output file (in this case AERSCREEN does not call AERSURFACE, so th" & _
    "e user must run AERSURFACE prior to running AERSCREEN)"
        Me.optAERSURFACE.UseVisualStyleBackColor = True
        '
        'optProfiles
        '
        Me.optProfiles.AutoSize = True
        Me.optProfiles.Location = New System.Drawing.Point(16, 48)
        Me.optProfiles.Name = "optProfiles"
        Me.optProfiles.Size = New System.Drawing.Size(242, 17)
        Me.optProfiles.TabIndex = 1
        Me.optProfiles.TabStop = True
        Me.optProfiles.Text = "Use seasonally varying surface characteristics"
        Me.optProfiles.UseVisualStyleBackColor = True
        '
        'optManually
        '
        Me.optManually.AutoSize = True
        Me.optManually.Location = New System.Drawing.Point(16, 25)
        Me.optManually.Name = "optManually"
        Me.optManually.Size = New System.Drawing.Size(144, 17)
        Me.optManually.TabIndex = 0
        Me.optManually.TabStop = True
        Me.optManually.Text = "Insert surface parameters"
        Me.optManually.UseVisualStyleBackColor = True
        '
        'grpWindSpeed
        '
        Me.grpWindSpeed.Controls.Add(Me.lblMinWS_U)
        Me.grpWindSpeed.Controls.Add(Me.txtMinWS)
        Me.grpWindSpeed.Controls.Add(Me.lblMinWS)
        Me.grpWindSpeed.Controls.Add(Me.lblAnemometerHeight_U)
        Me.grpWindSpeed.Controls.Add(Me.txtAnemometerHeight)
        Me.grpWindSpeed.Controls.Add(Me.lblAnemometerHeight)
        Me.grpWindSpeed.Location = New System.Drawing.Point(12, 12)
        Me.grpWindSpeed.Name = "grpWindSpeed"
        Me.grpWindSpeed.Size = New System.Drawing.Size(360, 80)
        Me.grpWindSpeed.TabIndex = 40
        Me.grpWindSpeed.TabStop = False
        Me.grpWindSpeed.Text = "Wind speed"
        '
        'lblMinWS_U
        '
        Me.lblMinWS_U.AutoSize = True
        Me.lblMinWS_U.Location = New System.Drawing.Point(298, 50)
        Me.lblMinWS_U.Name = "lblMinWS_U"
        Me.lblMinWS_U.Size = New System.Drawing.Size(31, 13)
        Me.lblMinWS_U.TabIndex = 8
        Me.lblMinWS_U.Text = "Units"
        '
        'txtMinWS
        '
        Me.txtMinWS.Location = New System.Drawing.Point(170, 47)
        Me.txtMinWS.Name = "txtMinWS"
        Me.txtMinWS.Size = New System.Drawing.Size(100, 20)
        Me.txtMinWS.TabIndex = 7
        '
        'lblMinWS
        '
        Me.lblMinWS.AutoSize = True
        Me.lblMinWS.Location = New System.Drawing.Point(14, 50)
        Me.lblMinWS.Name = "lblMinWS"
        Me.lblMinWS.Size = New System.Drawing.Size(105, 13)
        Me.lblMinWS.TabIndex = 6
        Me.lblMinWS.Text = "Minimum wind speed"
        '
        'lblAnemometerHeight_U
        '
        Me.lblAnemometerHeight_U.AutoSize = True
        Me.lblAnemometerHeight_U.Location = New System.Drawing.Point(298, 24)
        Me.lblAnemometerHeight_U.Name = "lblAnemometerHeight_U"
        Me.lblAnemometerHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblAnemometerHeight_U.TabIndex = 5
        Me.lblAnemometerHeight_U.Text = "Units"
        '
        'txtAnemometerHeight
        '
        Me.txtAnemometerHeight.Location = New System.Drawing.Point(170, 21)
        Me.txtAnemometerHeight.Name = "txtAnemometerHeight"
        Me.txtAnemometerHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtAnemometerHeight.TabIndex = 4
        '
        'lblAnemometerHeight
        '
        Me.lblAnemometerHeight.AutoSize = True
        Me.lblAnemometerHeight.Location = New System.Drawing.Point(14, 24)
        Me.lblAnemometerHeight.Name = "lblAnemometerHeight"
        Me.lblAnemometerHeight.Size = New System.Drawing.Size(98, 13)
        Me.lblAnemometerHeight.TabIndex = 3
        Me.lblAnemometerHeight.Text = "Anemometer height"
        '
        'grpTemperature
        '
        Me.grpTemperature.Controls.Add(Me.lblMaxT_U)
        Me.grpTemperature.Controls.Add(Me.txtMaxT)
        Me.grpTemperature.Controls.Add(Me.lblMaxT)
        Me.grpTemperature.Controls.Add(Me.lblMinT_U)
        Me.grpTemperature.Controls.Add(Me.txtMinT)
        Me.grpTemperature.Controls.Add(Me.lblMinT)
        Me.grpTemperature.Location = New System.Drawing.Point(378, 12)
        Me.grpTemperature.Name = "grpTemperature"
        Me.grpTemperature.Size = New System.Drawing.Size(360, 80)
        Me.grpTemperature.TabIndex = 41
        Me.grpTemperature.TabStop = False
        Me.grpTemperature.Text = "Temperature"
        '
        'lblMaxT_U
        '
        Me.lblMaxT_U.AutoSize = True
        Me.lblMaxT_U.Location = New System.Drawing.Point(292, 50)
        Me.lblMaxT_U.Name = "lblMaxT_U"
        Me.lblMaxT_U.Size = New System.Drawing.Size(31, 13)
        Me.lblMaxT_U.TabIndex = 5
        Me.lblMaxT_U.Text = "Units"
        '
        'txtMaxT
        '
        Me.txtMaxT.Location = New System.Drawing.Point(164, 47)
        Me.txtMaxT.Name = "txtMaxT"
        Me.txtMaxT.Size = New System.Drawing.Size(100, 20)
        Me.txtMaxT.TabIndex = 4
        '
        'lblMaxT
        '
        Me.lblMaxT.AutoSize = True
        Me.lblMaxT.Location = New System.Drawing.Point(8, 50)
        Me.lblMaxT.Name = "lblMaxT"
        Me.lblMaxT.Size = New System.Drawing.Size(150, 13)
        Me.lblMaxT.TabIndex = 3
        Me.lblMaxT.Text = "Maximum ambient temperature"
        '
        'lblMinT_U
        '
        Me.lblMinT_U.AutoSize = True
        Me.lblMinT_U.Location = New System.Drawing.Point(292, 24)
        Me.lblMinT_U.Name = "lblMinT_U"
        Me.lblMinT_U.Size = New System.Drawing.Size(31, 13)
        Me.lblMinT_U.TabIndex = 2
        Me.lblMinT_U.Text = "Units"
        '
        'txtMinT
        '
        Me.txtMinT.Location = New System.Drawing.Point(164, 21)
        Me.txtMinT.Name = "txtMinT"
        Me.txtMinT.Size = New System.Drawing.Size(100, 20)
        Me.txtMinT.TabIndex = 1
        '
        'lblMinT
        '
        Me.lblMinT.AutoSize = True
        Me.lblMinT.Location = New System.Drawing.Point(8, 24)
        Me.lblMinT.Name = "lblMinT"
        Me.lblMinT.Size = New System.Drawing.Size(147, 13)
        Me.lblMinT.TabIndex = 0
        Me.lblMinT.Text = "Minimum ambient temperature"
        '
        'GrpAdjustUstar
        '
        Me.GrpAdjustUstar.Controls.Add(Me.chkAdjustUstar)
        Me.GrpAdjustUstar.Location = New System.Drawing.Point(378, 270)
        Me.GrpAdjustUstar.Name = "GrpAdjustUstar"
        Me.GrpAdjustUstar.Size = New System.Drawing.Size(360, 45)
        Me.GrpAdjustUstar.TabIndex = 42
        Me.GrpAdjustUstar.TabStop = False
        Me.GrpAdjustUstar.Text = "Adjust u*"
        '
        'chkAdjustUstar
        '
        Me.chkAdjustUstar.AutoSize = True
        Me.chkAdjustUstar.Location = New System.Drawing.Point(17, 20)
        Me.chkAdjustUstar.Name = "chkAdjustUstar"
        Me.chkAdjustUstar.Size = New System.Drawing.Size(179, 17)
        Me.chkAdjustUstar.TabIndex = 0
        Me.chkAdjustUstar.Text = "Adjust surface friction velocity u*"
        Me.chkAdjustUstar.UseVisualStyleBackColor = True
        '
        'frmMeteorology
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(752, 433)
        Me.Controls.Add(Me.GrpAdjustUstar)
        Me.Controls.Add(Me.grpTemperature)
        Me.Controls.Add(Me.grpWindSpeed)
        Me.Controls.Add(Me.grpSurfaceParameters)
        Me.Controls.Add(Me.grpProfiles)
        Me.Controls.Add(Me.grpAERSURFACE)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMeteorology"
        Me.Text = "Meteorology"
        Me.grpAERSURFACE.ResumeLayout(False)
        Me.grpAERSURFACE.PerformLayout()
        Me.grpProfiles.ResumeLayout(False)
        Me.grpProfiles.PerformLayout()
        Me.grpSurfaceParameters.ResumeLayout(False)
        Me.grpSurfaceParameters.PerformLayout()
        Me.grpWindSpeed.ResumeLayout(False)
        Me.grpWindSpeed.PerformLayout()
        Me.grpTemperature.ResumeLayout(False)
        Me.grpTemperature.PerformLayout()
        Me.GrpAdjustUstar.ResumeLayout(False)
        Me.GrpAdjustUstar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpAERSURFACE As System.Windows.Forms.GroupBox
    Friend WithEvents grpProfiles As System.Windows.Forms.GroupBox
    Friend WithEvents grpSurfaceParameters As System.Windows.Forms.GroupBox
    Friend WithEvents grpWindSpeed As System.Windows.Forms.GroupBox
    Friend WithEvents grpTemperature As System.Windows.Forms.GroupBox
    Friend WithEvents lblMaxT_U As System.Windows.Forms.Label
    Friend WithEvents txtMaxT As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxT As System.Windows.Forms.Label
    Friend WithEvents lblMinT_U As System.Windows.Forms.Label
    Friend WithEvents txtMinT As System.Windows.Forms.TextBox
    Friend WithEvents lblMinT As System.Windows.Forms.Label
    Friend WithEvents lblAnemometerHeight_U As System.Windows.Forms.Label
    Friend WithEvents txtAnemometerHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblAnemometerHeight As System.Windows.Forms.Label
    Friend WithEvents lblMinWS_U As System.Windows.Forms.Label
    Friend WithEvents txtMinWS As System.Windows.Forms.TextBox
    Friend WithEvents lblMinWS As System.Windows.Forms.Label
    Friend WithEvents lblBowen_U As System.Windows.Forms.Label
    Friend WithEvents txtBowen As System.Windows.Forms.TextBox
    Friend WithEvents lblBowen As System.Windows.Forms.Label
    Friend WithEvents lblAlbedo_U As System.Windows.Forms.Label
    Friend WithEvents txtAlbedo As System.Windows.Forms.TextBox
    Friend WithEvents lblAlbedo As System.Windows.Forms.Label
    Friend WithEvents optAERSURFACE As System.Windows.Forms.RadioButton
    Friend WithEvents optProfiles As System.Windows.Forms.RadioButton
    Friend WithEvents optManually As System.Windows.Forms.RadioButton
    Friend WithEvents cmbMoistureProfile As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSurfaceProfile As System.Windows.Forms.ComboBox
    Friend WithEvents lblMoistureProfile As System.Windows.Forms.Label
    Friend WithEvents lblSurfaceProfile As System.Windows.Forms.Label
    Friend WithEvents lblRoughness_U As System.Windows.Forms.Label
    Friend WithEvents txtRoughness As System.Windows.Forms.TextBox
    Friend WithEvents lblRoughness As System.Windows.Forms.Label
    Friend WithEvents lblAERSURFACE As System.Windows.Forms.Label
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents txtAERSURFACE As System.Windows.Forms.TextBox
    Friend WithEvents cmbSeason As System.Windows.Forms.ComboBox
    Friend WithEvents lblSeason As System.Windows.Forms.Label
    Friend WithEvents lblProfilesHint As System.Windows.Forms.Label
    Friend WithEvents GrpAdjustUstar As System.Windows.Forms.GroupBox
    Friend WithEvents chkAdjustUstar As System.Windows.Forms.CheckBox
End Class
