<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSource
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSource))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblEmissionRate = New System.Windows.Forms.Label()
        Me.txtEmissionRate = New System.Windows.Forms.TextBox()
        Me.lblEmissionRate_U = New System.Windows.Forms.Label()
        Me.lblStackHeight_U = New System.Windows.Forms.Label()
        Me.txtStackHeight = New System.Windows.Forms.TextBox()
        Me.lblStackHeight = New System.Windows.Forms.Label()
        Me.cmbSourceType = New System.Windows.Forms.ComboBox()
        Me.lblSourceType = New System.Windows.Forms.Label()
        Me.lblStackDiameter_U = New System.Windows.Forms.Label()
        Me.txtStackDiameter = New System.Windows.Forms.TextBox()
        Me.lblStackDiameter = New System.Windows.Forms.Label()
        Me.lblStackTemperature_U = New System.Windows.Forms.Label()
        Me.txtStackTemperature = New System.Windows.Forms.TextBox()
        Me.lblStackTemperature = New System.Windows.Forms.Label()
        Me.lblStackExitVelocity = New System.Windows.Forms.Label()
        Me.txtStackExitVelocity = New System.Windows.Forms.TextBox()
        Me.lblStackExitVelocity_U = New System.Windows.Forms.Label()
        Me.lblTotalHeatReleaseRate_U = New System.Windows.Forms.Label()
        Me.txtTotalHeatReleaseRate = New System.Windows.Forms.TextBox()
        Me.lblTotalHeatReleaseRate = New System.Windows.Forms.Label()
        Me.lblHeatLossFraction_U = New System.Windows.Forms.Label()
        Me.txtHeatLossFraction = New System.Windows.Forms.TextBox()
        Me.lblHeatLossFraction = New System.Windows.Forms.Label()
        Me.lblCenterVolumeHeight_U = New System.Windows.Forms.Label()
        Me.txtCenterVolumeHeight = New System.Windows.Forms.TextBox()
        Me.lblCenterVolumeHeight = New System.Windows.Forms.Label()
        Me.lblInitialLateralDimension_U = New System.Windows.Forms.Label()
        Me.txtInitialLateralDimension = New System.Windows.Forms.TextBox()
        Me.lblInitialLateralDimension = New System.Windows.Forms.Label()
        Me.lblInitialVerticalDimension_U = New System.Windows.Forms.Label()
        Me.txtInitialVerticalDimension = New System.Windows.Forms.TextBox()
        Me.lblInitialVerticalDimension = New System.Windows.Forms.Label()
        Me.lblReleaseHeight_U = New System.Windows.Forms.Label()
        Me.txtReleaseHeight = New System.Windows.Forms.TextBox()
        Me.lblReleaseHeight = New System.Windows.Forms.Label()
        Me.lblFirstSize_U = New System.Windows.Forms.Label()
        Me.txtFirstSize = New System.Windows.Forms.TextBox()
        Me.lblFirstSize = New System.Windows.Forms.Label()
        Me.lblSecondSize_U = New System.Windows.Forms.Label()
        Me.txtSecondSize = New System.Windows.Forms.TextBox()
        Me.lblSecondSize = New System.Windows.Forms.Label()
        Me.lblRadius_U = New System.Windows.Forms.Label()
        Me.txtRadius = New System.Windows.Forms.TextBox()
        Me.lblRadius = New System.Windows.Forms.Label()
        Me.optExitVelocity = New System.Windows.Forms.RadioButton()
        Me.optFlowRate = New System.Windows.Forms.RadioButton()
        Me.lblFlowRate_U = New System.Windows.Forms.Label()
        Me.txtFlowRate = New System.Windows.Forms.TextBox()
        Me.lblFlowRate = New System.Windows.Forms.Label()
        Me.cmbTemperatureOptions = New System.Windows.Forms.ComboBox()
        Me.lblTemperatureOptions = New System.Windows.Forms.Label()
        Me.txtTemperatureDifference = New System.Windows.Forms.TextBox()
        Me.lblStackTemperatureDifference = New System.Windows.Forms.Label()
        Me.lblStackTemperatureDifference_U = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(20, 512)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 36
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(331, 512)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 35
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'lblEmissionRate
        '
        Me.lblEmissionRate.AutoSize = True
        Me.lblEmissionRate.Location = New System.Drawing.Point(17, 44)
        Me.lblEmissionRate.Name = "lblEmissionRate"
        Me.lblEmissionRate.Size = New System.Drawing.Size(69, 13)
        Me.lblEmissionRate.TabIndex = 38
        Me.lblEmissionRate.Text = "Emission rate"
        '
        'txtEmissionRate
        '
        Me.txtEmissionRate.Location = New System.Drawing.Point(141, 41)
        Me.txtEmissionRate.Name = "txtEmissionRate"
        Me.txtEmissionRate.Size = New System.Drawing.Size(100, 20)
        Me.txtEmissionRate.TabIndex = 39
        '
        'lblEmissionRate_U
        '
        Me.lblEmissionRate_U.AutoSize = True
        Me.lblEmissionRate_U.Location = New System.Drawing.Point(270, 44)
        Me.lblEmissionRate_U.Name = "lblEmissionRate_U"
        Me.lblEmissionRate_U.Size = New System.Drawing.Size(31, 13)
        Me.lblEmissionRate_U.TabIndex = 40
        Me.lblEmissionRate_U.Text = "Units"
        '
        'lblStackHeight_U
        '
        Me.lblStackHeight_U.AutoSize = True
        Me.lblStackHeight_U.Location = New System.Drawing.Point(270, 70)
        Me.lblStackHeight_U.Name = "lblStackHeight_U"
        Me.lblStackHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackHeight_U.TabIndex = 43
        Me.lblStackHeight_U.Text = "Units"
        '
        'txtStackHeight
        '
        Me.txtStackHeight.Location = New System.Drawing.Point(141, 67)
        Me.txtStackHeight.Name = "txtStackHeight"
        Me.txtStackHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtStackHeight.TabIndex = 42
        '
        'lblStackHeight
        '
        Me.lblStackHeight.AutoSize = True
        Me.lblStackHeight.Location = New System.Drawing.Point(17, 70)
        Me.lblStackHeight.Name = "lblStackHeight"
        Me.lblStackHeight.Size = New System.Drawing.Size(67, 13)
        Me.lblStackHeight.TabIndex = 41
        Me.lblStackHeight.Text = "Stack height"
        '
        'cmbSourceType
        '
        Me.cmbSourceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSourceType.FormattingEnabled = True
        Me.cmbSourceType.Location = New System.Drawing.Point(141, 14)
        Me.cmbSourceType.Name = "cmbSourceType"
        Me.cmbSourceType.Size = New System.Drawing.Size(214, 21)
        Me.cmbSourceType.TabIndex = 44
        '
        'lblSourceType
        '
        Me.lblSourceType.AutoSize = True
        Me.lblSourceType.Location = New System.Drawing.Point(17, 17)
        Me.lblSourceType.Name = "lblSourceType"
        Me.lblSourceType.Size = New System.Drawing.Size(64, 13)
        Me.lblSourceType.TabIndex = 45
        Me.lblSourceType.Text = "Source type"
        '
        'lblStackDiameter_U
        '
        Me.lblStackDiameter_U.AutoSize = True
        Me.lblStackDiameter_U.Location = New System.Drawing.Point(270, 96)
        Me.lblStackDiameter_U.Name = "lblStackDiameter_U"
        Me.lblStackDiameter_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackDiameter_U.TabIndex = 48
        Me.lblStackDiameter_U.Text = "Units"
        '
        'txtStackDiameter
        '
        Me.txtStackDiameter.Location = New System.Drawing.Point(141, 93)
        Me.txtStackDiameter.Name = "txtStackDiameter"
        Me.txtStackDiameter.Size = New System.Drawing.Size(100, 20)
        Me.txtStackDiameter.TabIndex = 47
        '
        'lblStackDiameter
        '
        Me.lblStackDiameter.AutoSize = True
        Me.lblStackDiameter.Location = New System.Drawing.Point(17, 96)
        Me.lblStackDiameter.Name = "lblStackDiameter"
        Me.lblStackDiameter.Size = New System.Drawing.Size(78, 13)
        Me.lblStackDiameter.TabIndex = 46
        Me.lblStackDiameter.Text = "Stack diameter"
        '
        'lblStackTemperature_U
        '
        Me.lblStackTemperature_U.AutoSize = True
        Me.lblStackTemperature_U.Location = New System.Drawing.Point(270, 149)
        Me.lblStackTemperature_U.Name = "lblStackTemperature_U"
        Me.lblStackTemperature_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackTemperature_U.TabIndex = 51
        Me.lblStackTemperature_U.Text = "Units"
        '
        'txtStackTemperature
        '
        Me.txtStackTemperature.Location = New System.Drawing.Point(141, 146)
        Me.txtStackTemperature.Name = "txtStackTemperature"
        Me.txtStackTemperature.Size = New System.Drawing.Size(100, 20)
        Me.txtStackTemperature.TabIndex = 50
        '
        'lblStackTemperature
        '
        Me.lblStackTemperature.AutoSize = True
        Me.lblStackTemperature.Location = New System.Drawing.Point(17, 149)
        Me.lblStackTemperature.Name = "lblStackTemperature"
        Me.lblStackTemperature.Size = New System.Drawing.Size(94, 13)
        Me.lblStackTemperature.TabIndex = 49
        Me.lblStackTemperature.Text = "Stack temperature"
        '
        'lblStackExitVelocity
        '
        Me.lblStackExitVelocity.AutoSize = True
        Me.lblStackExitVelocity.Location = New System.Drawing.Point(17, 224)
        Me.lblStackExitVelocity.Name = "lblStackExitVelocity"
        Me.lblStackExitVelocity.Size = New System.Drawing.Size(93, 13)
        Me.lblStackExitVelocity.TabIndex = 52
        Me.lblStackExitVelocity.Text = "Stack exit velocity"
        '
        'txtStackExitVelocity
        '
        Me.txtStackExitVelocity.Location = New System.Drawing.Point(141, 221)
        Me.txtStackExitVelocity.Name = "txtStackExitVelocity"
        Me.txtStackExitVelocity.Size = New System.Drawing.Size(100, 20)
        Me.txtStackExitVelocity.TabIndex = 53
        '
        'lblStackExitVelocity_U
        '
        Me.lblStackExitVelocity_U.AutoSize = True
        Me.lblStackExitVelocity_U.Location = New System.Drawing.Point(270, 224)
        Me.lblStackExitVelocity_U.Name = "lblStackExitVelocity_U"
        Me.lblStackExitVelocity_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackExitVelocity_U.TabIndex = 54
        Me.lblStackExitVelocity_U.Text = "Units"
        '
        'lblTotalHeatReleaseRate_U
        '
        Me.lblTotalHeatReleaseRate_U.AutoSize = True
        Me.lblTotalHeatReleaseRate_U.Location = New System.Drawing.Point(270, 276)
        Me.lblTotalHeatReleaseRate_U.Name = "lblTotalHeatReleaseRate_U"
        Me.lblTotalHeatReleaseRate_U.Size = New System.Drawing.Size(31, 13)
        Me.lblTotalHeatReleaseRate_U.TabIndex = 57
        Me.lblTotalHeatReleaseRate_U.Text = "Units"
        '
        'txtTotalHeatReleaseRate
        '
        Me.txtTotalHeatReleaseRate.Location = New System.Drawing.Point(141, 273)
        Me.txtTotalHeatReleaseRate.Name = "txtTotalHeatReleaseRate"
        Me.txtTotalHeatReleaseRate.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalHeatReleaseRate.TabIndex = 56
        '
        'lblTotalHeatReleaseRate
        '
        Me.lblTotalHeatReleaseRate.AutoSize = True
        Me.lblTotalHeatReleaseRate.Location = New System.Drawing.Point(17, 276)
        Me.lblTotalHeatReleaseRate.Name = "lblTotalHeatReleaseRate"
        Me.lblTotalHeatReleaseRate.Size = New System.Drawing.Size(113, 13)
        Me.lblTotalHeatReleaseRate.TabIndex = 55
        Me.lblTotalHeatReleaseRate.Text = "Total heat release rate"
        '
        'lblHeatLossFraction_U
        '
        Me.lblHeatLossFraction_U.AutoSize = True
        Me.lblHeatLossFraction_U.Location = New System.Drawing.Point(270, 302)
        Me.lblHeatLossFraction_U.Name = "lblHeatLossFraction_U"
        Me.lblHeatLossFraction_U.Size = New System.Drawing.Size(31, 13)
        Me.lblHeatLossFraction_U.TabIndex = 60
        Me.lblHeatLossFraction_U.Text = "Units"
        '
        'txtHeatLossFraction
        '
        Me.txtHeatLossFraction.Location = New System.Drawing.Point(141, 299)
        Me.txtHeatLossFraction.Name = "txtHeatLossFraction"
        Me.txtHeatLossFraction.Size = New System.Drawing.Size(100, 20)
        Me.txtHeatLossFraction.TabIndex = 59
        '
        'lblHeatLossFraction
        '
        Me.lblHeatLossFraction.AutoSize = True
        Me.lblHeatLossFraction.Location = New System.Drawing.Point(17, 302)
        Me.lblHeatLossFraction.Name = "lblHeatLossFraction"
        Me.lblHeatLossFraction.Size = New System.Drawing.Size(89, 13)
        Me.lblHeatLossFraction.TabIndex = 58
        Me.lblHeatLossFraction.Text = "Heat loss fraction"
        '
        'lblCenterVolumeHeight_U
        '
        Me.lblCenterVolumeHeight_U.AutoSize = True
        Me.lblCenterVolumeHeight_U.Location = New System.Drawing.Point(270, 328)
        Me.lblCenterVolumeHeight_U.Name = "lblCenterVolumeHeight_U"
        Me.lblCenterVolumeHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblCenterVolumeHeight_U.TabIndex = 63
        Me.lblCenterVolumeHeight_U.Text = "Units"
        '
        'txtCenterVolumeHeight
        '
        Me.txtCenterVolumeHeight.Location = New System.Drawing.Point(141, 325)
        Me.txtCenterVolumeHeight.Name = "txtCenterVolumeHeight"
        Me.txtCenterVolumeHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtCenterVolumeHeight.TabIndex = 62
        '
        'lblCenterVolumeHeight
        '
        Me.lblCenterVolumeHeight.AutoSize = True
        Me.lblCenterVolumeHeight.Location = New System.Drawing.Point(17, 328)
        Me.lblCenterVolumeHeight.Name = "lblCenterVolumeHeight"
        Me.lblCenterVolumeHeight.Size = New System.Drawing.Size(107, 13)
        Me.lblCenterVolumeHeight.TabIndex = 61
        Me.lblCenterVolumeHeight.Text = "Center volume height"
        '
        'lblInitialLateralDimension_U
        '
        Me.lblInitialLateralDimension_U.AutoSize = True
        Me.lblInitialLateralDimension_U.Location = New System.Drawing.Point(270, 354)
        Me.lblInitialLateralDimension_U.Name = "lblInitialLateralDimension_U"
        Me.lblInitialLateralDimension_U.Size = New System.Drawing.Size(31, 13)
        Me.lblInitialLateralDimension_U.TabIndex = 66
        Me.lblInitialLateralDimension_U.Text = "Units"
        '
        'txtInitialLateralDimension
        '
        Me.txtInitialLateralDimension.Location = New System.Drawing.Point(141, 351)
        Me.txtInitialLateralDimension.Name = "txtInitialLateralDimension"
        Me.txtInitialLateralDimension.Size = New System.Drawing.Size(100, 20)
        Me.txtInitialLateralDimension.TabIndex = 65
        '
        'lblInitialLateralDimension
        '
        Me.lblInitialLateralDimension.AutoSize = True
        Me.lblInitialLateralDimension.Location = New System.Drawing.Point(17, 354)
        Me.lblInitialLateralDimension.Name = "lblInitialLateralDimension"
        Me.lblInitialLateralDimension.Size = New System.Drawing.Size(112, 13)
        Me.lblInitialLateralDimension.TabIndex = 64
        Me.lblInitialLateralDimension.Text = "Initial lateral dimension"
        '
        'lblInitialVerticalDimension_U
        '
        Me.lblInitialVerticalDimension_U.AutoSize = True
        Me.lblInitialVerticalDimension_U.Location = New System.Drawing.Point(270, 380)
        Me.lblInitialVerticalDimension_U.Name = "lblInitialVerticalDimension_U"
        Me.lblInitialVerticalDimension_U.Size = New System.Drawing.Size(31, 13)
        Me.lblInitialVerticalDimension_U.TabIndex = 69
        Me.lblInitialVerticalDimension_U.Text = "Units"
        '
        'txtInitialVerticalDimension
        '
        Me.txtInitialVerticalDimension.Location = New System.Drawing.Point(141, 377)
        Me.txtInitialVerticalDimension.Name = "txtInitialVerticalDimension"
        Me.txtInitialVerticalDimension.Size = New System.Drawing.Size(100, 20)
        Me.txtInitialVerticalDimension.TabIndex = 68
        '
        'lblInitialVerticalDimension
        '
        Me.lblInitialVerticalDimension.AutoSize = True
        Me.lblInitialVerticalDimension.Location = New System.Drawing.Point(17, 380)
        Me.lblInitialVerticalDimension.Name = "lblInitialVerticalDimension"
        Me.lblInitialVerticalDimension.Size = New System.Drawing.Size(118, 13)
        Me.lblInitialVerticalDimension.TabIndex = 67
        Me.lblInitialVerticalDimension.Text = "Initial vertical dimension"
        '
        'lblReleaseHeight_U
        '
        Me.lblReleaseHeight_U.AutoSize = True
        Me.lblReleaseHeight_U.Location = New System.Drawing.Point(270, 406)
        Me.lblReleaseHeight_U.Name = "lblReleaseHeight_U"
        Me.lblReleaseHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblReleaseHeight_U.TabIndex = 72
        Me.lblReleaseHeight_U.Text = "Units"
        '
        'txtReleaseHeight
        '
        Me.txtReleaseHeight.Location = New System.Drawing.Point(141, 403)
        Me.txtReleaseHeight.Name = "txtReleaseHeight"
        Me.txtReleaseHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtReleaseHeight.TabIndex = 71
        '
        'lblReleaseHeight
        '
        Me.lblReleaseHeight.AutoSize = True
        Me.lblReleaseHeight.Location = New System.Drawing.Point(17, 406)
        Me.lblReleaseHeight.Name = "lblReleaseHeight"
        Me.lblReleaseHeight.Size = New System.Drawing.Size(78, 13)
        Me.lblReleaseHeight.TabIndex = 70
        Me.lblReleaseHeight.Text = "Release height"
        '
        'lblFirstSize_U
        '
        Me.lblFirstSize_U.AutoSize = True
        Me.lblFirstSize_U.Location = New System.Drawing.Point(270, 432)
        Me.lblFirstSize_U.Name = "lblFirstSize_U"
        Me.lblFirstSize_U.Size = New System.Drawing.Size(31, 13)
        Me.lblFirstSize_U.TabIndex = 75
        Me.lblFirstSize_U.Text = "Units"
        '
        'txtFirstSize
        '
        Me.txtFirstSize.Location = New System.Drawing.Point(141, 429)
        Me.txtFirstSize.Name = "txtFirstSize"
        Me.txtFirstSize.Size = New System.Drawing.Size(100, 20)
        Me.txtFirstSize.TabIndex = 74
        '
        'lblFirstSize
        '
        Me.lblFirstSize.AutoSize = True
        Me.lblFirstSize.Location = New System.Drawing.Point(17, 432)
        Me.lblFirstSize.Name = "lblFirstSize"
        Me.lblFirstSize.Size = New System.Drawing.Size(47, 13)
        Me.lblFirstSize.TabIndex = 73
        Me.lblFirstSize.Text = "First size"
        '
        'lblSecondSize_U
        '
        Me.lblSecondSize_U.AutoSize = True
        Me.lblSecondSize_U.Location = New System.Drawing.Point(270, 458)
        Me.lblSecondSize_U.Name = "lblSecondSize_U"
        Me.lblSecondSize_U.Size = New System.Drawing.Size(31, 13)
        Me.lblSecondSize_U.TabIndex = 78
        Me.lblSecondSize_U.Text = "Units"
        '
        'txtSecondSize
        '
        Me.txtSecondSize.Location = New System.Drawing.Point(141, 455)
        Me.txtSecondSize.Name = "txtSecondSize"
        Me.txtSecondSize.Size = New System.Drawing.Size(100, 20)
        Me.txtSecondSize.TabIndex = 77
        '
        'lblSecondSize
        '
        Me.lblSecondSize.AutoSize = True
        Me.lblSecondSize.Location = New System.Drawing.Point(17, 458)
        Me.lblSecondSize.Name = "lblSecondSize"
        Me.lblSecondSize.Size = New System.Drawing.Size(65, 13)
        Me.lblSecondSize.TabIndex = 76
        Me.lblSecondSize.Text = "Second size"
        '
        'lblRadius_U
        '
        Me.lblRadius_U.AutoSize = True
        Me.lblRadius_U.Location = New System.Drawing.Point(270, 484)
        Me.lblRadius_U.Name = "lblRadius_U"
        Me.lblRadius_U.Size = New System.Drawing.Size(31, 13)
        Me.lblRadius_U.TabIndex = 81
        Me.lblRadius_U.Text = "Units"
        '
        'txtRadius
        '
        Me.txtRadius.Location = New System.Drawing.Point(141, 481)
        Me.txtRadius.Name = "txtRadius"
        Me.txtRadius.Size = New System.Drawing.Size(100, 20)
        Me.txtRadius.TabIndex = 80
        '
        'lblRadius
        '
        Me.lblRadius.AutoSize = True
        Me.lblRadius.Location = New System.Drawing.Point(17, 484)
        Me.lblRadius.Name = "lblRadius"
        Me.lblRadius.Size = New System.Drawing.Size(40, 13)
        Me.lblRadius.TabIndex = 79
        Me.lblRadius.Text = "Radius"
        '
        'optExitVelocity
        '
        Me.optExitVelocity.AutoSize = True
        Me.optExitVelocity.Location = New System.Drawing.Point(141, 198)
        Me.optExitVelocity.Name = "optExitVelocity"
        Me.optExitVelocity.Size = New System.Drawing.Size(81, 17)
        Me.optExitVelocity.TabIndex = 82
        Me.optExitVelocity.TabStop = True
        Me.optExitVelocity.Text = "Exit velocity"
        Me.optExitVelocity.UseVisualStyleBackColor = True
        '
        'optFlowRate
        '
        Me.optFlowRate.AutoSize = True
        Me.optFlowRate.Location = New System.Drawing.Point(273, 198)
        Me.optFlowRate.Name = "optFlowRate"
        Me.optFlowRate.Size = New System.Drawing.Size(68, 17)
        Me.optFlowRate.TabIndex = 83
        Me.optFlowRate.TabStop = True
        Me.optFlowRate.Text = "Flow rate"
        Me.optFlowRate.UseVisualStyleBackColor = True
        '
        'lblFlowRate_U
        '
        Me.lblFlowRate_U.AutoSize = True
        Me.lblFlowRate_U.Location = New System.Drawing.Point(270, 250)
        Me.lblFlowRate_U.Name = "lblFlowRate_U"
        Me.lblFlowRate_U.Size = New System.Drawing.Size(31, 13)
        Me.lblFlowRate_U.TabIndex = 86
        Me.lblFlowRate_U.Text = "Units"
        '
        'txtFlowRate
        '
        Me.txtFlowRate.Location = New System.Drawing.Point(141, 247)
        Me.txtFlowRate.Name = "txtFlowRate"
        Me.txtFlowRate.Size = New System.Drawing.Size(100, 20)
        Me.txtFlowRate.TabIndex = 85
        '
        'lblFlowRate
        '
        Me.lblFlowRate.AutoSize = True
        Me.lblFlowRate.Location = New System.Drawing.Point(17, 250)
        Me.lblFlowRate.Name = "lblFlowRate"
        Me.lblFlowRate.Size = New System.Drawing.Size(50, 13)
        Me.lblFlowRate.TabIndex = 84
        Me.lblFlowRate.Text = "Flow rate"
        '
        'cmbTemperatureOptions
        '
        Me.cmbTemperatureOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemperatureOptions.FormattingEnabled = True
        Me.cmbTemperatureOptions.Location = New System.Drawing.Point(141, 119)
        Me.cmbTemperatureOptions.Name = "cmbTemperatureOptions"
        Me.cmbTemperatureOptions.Size = New System.Drawing.Size(160, 21)
        Me.cmbTemperatureOptions.TabIndex = 90
        '
        'lblTemperatureOptions
        '
        Me.lblTemperatureOptions.AutoSize = True
        Me.lblTemperatureOptions.Location = New System.Drawing.Point(17, 122)
        Me.lblTemperatureOptions.Name = "lblTemperatureOptions"
        Me.lblTemperatureOptions.Size = New System.Drawing.Size(104, 13)
        Me.lblTemperatureOptions.TabIndex = 91
        Me.lblTemperatureOptions.Text = "Temperature options"
        '
        'txtTemperatureDifference
        '
        Me.txtTemperatureDifference.Location = New System.Drawing.Point(141, 172)
        Me.txtTemperatureDifference.Name = "txtTemperatureDifference"
        Me.txtTemperatureDifference.Size = New System.Drawing.Size(100, 20)
        Me.txtTemperatureDifference.TabIndex = 92
        '
        'lblStackTemperatureDifference
        '
        Me.lblStackTemperatureDifference.AutoSize = True
        Me.lblStackTemperatureDifference.Location = New System.Drawing.Point(17, 175)
        Me.lblStackTemperatureDifference.Name = "lblStackTemperatureDifference"
        Me.lblStackTemperatureDifference.Size = New System.Drawing.Size(117, 13)
        Me.lblStackTemperatureDifference.TabIndex = 93
        Me.lblStackTemperatureDifference.Text = "Temperature difference"
        '
        'lblStackTemperatureDifference_U
        '
        Me.lblStackTemperatureDifference_U.AutoSize = True
        Me.lblStackTemperatureDifference_U.Location = New System.Drawing.Point(270, 175)
        Me.lblStackTemperatureDifference_U.Name = "lblStackTemperatureDifference_U"
        Me.lblStackTemperatureDifference_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackTemperatureDifference_U.TabIndex = 94
        Me.lblStackTemperatureDifference_U.Text = "Units"
        '
        'frmSource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(370, 549)
        Me.Controls.Add(Me.lblStackTemperatureDifference_U)
        Me.Controls.Add(Me.lblStackTemperatureDifference)
        Me.Controls.Add(Me.txtTemperatureDifference)
        Me.Controls.Add(Me.lblTemperatureOptions)
        Me.Controls.Add(Me.cmbTemperatureOptions)
        Me.Controls.Add(Me.lblFlowRate_U)
        Me.Controls.Add(Me.txtFlowRate)
        Me.Controls.Add(Me.lblFlowRate)
        Me.Controls.Add(Me.optFlowRate)
        Me.Controls.Add(Me.optExitVelocity)
        Me.Controls.Add(Me.lblRadius_U)
        Me.Controls.Add(Me.txtRadius)
        Me.Controls.Add(Me.lblRadius)
        Me.Controls.Add(Me.lblSecondSize_U)
        Me.Controls.Add(Me.txtSecondSize)
        Me.Controls.Add(Me.lblSecondSize)
        Me.Controls.Add(Me.lblFirstSize_U)
        Me.Controls.Add(Me.txtFirstSize)
        Me.Controls.Add(Me.lblFirstSize)
        Me.Controls.Add(Me.lblReleaseHeight_U)
        Me.Controls.Add(Me.txtReleaseHeight)
        Me.Controls.Add(Me.lblReleaseHeight)
        Me.Controls.Add(Me.lblInitialVerticalDimension_U)
        Me.Controls.Add(Me.txtInitialVerticalDimension)
        Me.Controls.Add(Me.lblInitialVerticalDimension)
        Me.Controls.Add(Me.lblInitialLateralDimension_U)
        Me.Controls.Add(Me.txtInitialLateralDimension)
        Me.Controls.Add(Me.lblInitialLateralDimension)
        Me.Controls.Add(Me.lblCenterVolumeHeight_U)
        Me.Controls.Add(Me.txtCenterVolumeHeight)
        Me.Controls.Add(Me.lblCenterVolumeHeight)
        Me.Controls.Add(Me.lblHeatLossFraction_U)
        Me.Controls.Add(Me.txtHeatLossFraction)
        Me.Controls.Add(Me.lblHeatLossFraction)
        Me.Controls.Add(Me.lblTotalHeatReleaseRate_U)
        Me.Controls.Add(Me.txtTotalHeatReleaseRate)
        Me.Controls.Add(Me.lblTotalHeatReleaseRate)
        Me.Controls.Add(Me.lblStackExitVelocity_U)
        Me.Controls.Add(Me.txtStackExitVelocity)
        Me.Controls.Add(Me.lblStackExitVelocity)
        Me.Controls.Add(Me.lblStackTemperature_U)
        Me.Controls.Add(Me.txtStackTemperature)
        Me.Controls.Add(Me.lblStackTemperature)
        Me.Controls.Add(Me.lblStackDiameter_U)
        Me.Controls.Add(Me.txtStackDiameter)
        Me.Controls.Add(Me.lblStackDiameter)
        Me.Controls.Add(Me.lblSourceType)
        Me.Controls.Add(Me.cmbSourceType)
        Me.Controls.Add(Me.lblStackHeight_U)
        Me.Controls.Add(Me.txtStackHeight)
        Me.Controls.Add(Me.lblStackHeight)
        Me.Controls.Add(Me.lblEmissionRate_U)
        Me.Controls.Add(Me.txtEmissionRate)
        Me.Controls.Add(Me.lblEmissionRate)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmSource"
        Me.Text = "Source"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblEmissionRate As System.Windows.Forms.Label
    Friend WithEvents txtEmissionRate As System.Windows.Forms.TextBox
    Friend WithEvents lblEmissionRate_U As System.Windows.Forms.Label
    Friend WithEvents lblStackHeight_U As System.Windows.Forms.Label
    Friend WithEvents txtStackHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblStackHeight As System.Windows.Forms.Label
    Friend WithEvents cmbSourceType As System.Windows.Forms.ComboBox
    Friend WithEvents lblSourceType As System.Windows.Forms.Label
    Friend WithEvents lblStackDiameter_U As System.Windows.Forms.Label
    Friend WithEvents txtStackDiameter As System.Windows.Forms.TextBox
    Friend WithEvents lblStackDiameter As System.Windows.Forms.Label
    Friend WithEvents lblStackTemperature_U As System.Windows.Forms.Label
    Friend WithEvents txtStackTemperature As System.Windows.Forms.TextBox
    Friend WithEvents lblStackTemperature As System.Windows.Forms.Label
    Friend WithEvents lblStackExitVelocity As System.Windows.Forms.Label
    Friend WithEvents txtStackExitVelocity As System.Windows.Forms.TextBox
    Friend WithEvents lblStackExitVelocity_U As System.Windows.Forms.Label
    Friend WithEvents lblTotalHeatReleaseRate_U As System.Windows.Forms.Label
    Friend WithEvents txtTotalHeatReleaseRate As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalHeatReleaseRate As System.Windows.Forms.Label
    Friend WithEvents lblHeatLossFraction_U As System.Windows.Forms.Label
    Friend WithEvents txtHeatLossFraction As System.Windows.Forms.TextBox
    Friend WithEvents lblHeatLossFraction As System.Windows.Forms.Label
    Friend WithEvents lblCenterVolumeHeight_U As System.Windows.Forms.Label
    Friend WithEvents txtCenterVolumeHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblCenterVolumeHeight As System.Windows.Forms.Label
    Friend WithEvents lblInitialLateralDimension_U As System.Windows.Forms.Label
    Friend WithEvents txtInitialLateralDimension As System.Windows.Forms.TextBox
    Friend WithEvents lblInitialLateralDimension As System.Windows.Forms.Label
    Friend WithEvents lblInitialVerticalDimension_U As System.Windows.Forms.Label
    Friend WithEvents txtInitialVerticalDimension As System.Windows.Forms.TextBox
    Friend WithEvents lblInitialVerticalDimension As System.Windows.Forms.Label
    Friend WithEvents lblReleaseHeight_U As System.Windows.Forms.Label
    Friend WithEvents txtReleaseHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblReleaseHeight As System.Windows.Forms.Label
    Friend WithEvents lblFirstSize_U As System.Windows.Forms.Label
    Friend WithEvents txtFirstSize As System.Windows.Forms.TextBox
    Friend WithEvents lblFirstSize As System.Windows.Forms.Label
    Friend WithEvents lblSecondSize_U As System.Windows.Forms.Label
    Friend WithEvents txtSecondSize As System.Windows.Forms.TextBox
    Friend WithEvents lblSecondSize As System.Windows.Forms.Label
    Friend WithEvents lblRadius_U As System.Windows.Forms.Label
    Friend WithEvents txtRadius As System.Windows.Forms.TextBox
    Friend WithEvents lblRadius As System.Windows.Forms.Label
    Friend WithEvents optExitVelocity As System.Windows.Forms.RadioButton
    Friend WithEvents optFlowRate As System.Windows.Forms.RadioButton
    Friend WithEvents lblFlowRate_U As System.Windows.Forms.Label
    Friend WithEvents txtFlowRate As System.Windows.Forms.TextBox
    Friend WithEvents lblFlowRate As System.Windows.Forms.Label
    Friend WithEvents cmbTemperatureOptions As System.Windows.Forms.ComboBox
    Friend WithEvents lblTemperatureOptions As System.Windows.Forms.Label
    Friend WithEvents txtTemperatureDifference As System.Windows.Forms.TextBox
    Friend WithEvents lblStackTemperatureDifference As System.Windows.Forms.Label
    Friend WithEvents lblStackTemperatureDifference_U As System.Windows.Forms.Label
End Class
