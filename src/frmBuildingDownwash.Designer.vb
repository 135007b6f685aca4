<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuildingDownwash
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuildingDownwash))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.optExistingFile = New System.Windows.Forms.RadioButton()
        Me.optBuildingGeometry = New System.Windows.Forms.RadioButton()
        Me.optNotUsed = New System.Windows.Forms.RadioButton()
        Me.grpFile = New System.Windows.Forms.GroupBox()
        Me.lblBPIPPRM = New System.Windows.Forms.Label()
        Me.btnSelectFile = New System.Windows.Forms.Button()
        Me.txtBPIPPRM = New System.Windows.Forms.TextBox()
        Me.grpBuildingGeometry = New System.Windows.Forms.GroupBox()
        Me.lblStackDistance_U = New System.Windows.Forms.Label()
        Me.txtStackDistance = New System.Windows.Forms.TextBox()
        Me.lblStackDistance = New System.Windows.Forms.Label()
        Me.lblStackDirection_U = New System.Windows.Forms.Label()
        Me.txtStackDirection = New System.Windows.Forms.TextBox()
        Me.lblStackDirection = New System.Windows.Forms.Label()
        Me.lblAngleTrueNorth_U = New System.Windows.Forms.Label()
        Me.txtAngleTrueNorth = New System.Windows.Forms.TextBox()
        Me.lblAngleTrueNorth = New System.Windows.Forms.Label()
        Me.lblMinimumDimension_U = New System.Windows.Forms.Label()
        Me.txtMinimumDimension = New System.Windows.Forms.TextBox()
        Me.lblMinimumDimension = New System.Windows.Forms.Label()
        Me.lblMaximumDimension_U = New System.Windows.Forms.Label()
        Me.txtMaximumDimension = New System.Windows.Forms.TextBox()
        Me.lblMaximumDimension = New System.Windows.Forms.Label()
        Me.lblHeight_U = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.lblHeight = New System.Windows.Forms.Label()
        Me.grpOptions.SuspendLayout()
        Me.grpFile.SuspendLayout()
        Me.grpBuildingGeometry.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 374)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 38
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(554, 374)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 37
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.optExistingFile)
        Me.grpOptions.Controls.Add(Me.optBuildingGeometry)
        Me.grpOptions.Controls.Add(Me.optNotUsed)
        Me.grpOptions.Location = New System.Drawing.Point(12, 12)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(566, 95)
        Me.grpOptions.TabIndex = 39
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'optExistingFile
        '
        Me.optExistingFile.AutoSize = True
        Me.optExistingFile.Location = New System.Drawing.Point(10, 69)
        Me.optExistingFile.Name = "optExistingFile"
        Me.optExistingFile.Size = New System.Drawing.Size(149, 17)
        Me.optExistingFile.TabIndex = 2
        Me.optExistingFile.TabStop = True
        Me.optExistingFile.Text = "Use existing BPIPPRM file"
        Me.optExistingFile.UseVisualStyleBackColor = True
        '
        'optBuildingGeometry
        '
        Me.optBuildingGeometry.AutoSize = True
        Me.optBuildingGeometry.Location = New System.Drawing.Point(10, 46)
        Me.optBuildingGeometry.Name = "optBuildingGeometry"
        Me.optBuildingGeometry.Size = New System.Drawing.Size(135, 17)
        Me.optBuildingGeometry.TabIndex = 1
        Me.optBuildingGeometry.TabStop = True
        Me.optBuildingGeometry.Text = "Enter building geometry"
        Me.optBuildingGeometry.UseVisualStyleBackColor = True
        '
        'optNotUsed
        '
        Me.optNotUsed.AutoSize = True
        Me.optNotUsed.Location = New System.Drawing.Point(10, 23)
        Me.optNotUsed.Name = "optNotUsed"
        Me.optNotUsed.Size = New System.Drawing.Size(170, 17)
        Me.optNotUsed.TabIndex = 0
        Me.optNotUsed.TabStop = True
        Me.optNotUsed.Text = "Do not use building downwash"
        Me.optNotUsed.UseVisualStyleBackColor = True
        '
        'grpFile
        '
        Me.grpFile.Controls.Add(Me.lblBPIPPRM)
        Me.grpFile.Controls.Add(Me.btnSelectFile)
        Me.grpFile.Controls.Add(Me.txtBPIPPRM)
        Me.grpFile.Location = New System.Drawing.Point(12, 113)
        Me.grpFile.Name = "grpFile"
        Me.grpFile.Size = New System.Drawing.Size(566, 66)
        Me.grpFile.TabIndex = 40
        Me.grpFile.TabStop = False
        Me.grpFile.Text = "BPIPPRM file"
        '
        'lblBPIPPRM
        '
        Me.lblBPIPPRM.AutoSize = True
        Me.lblBPIPPRM.Location = New System.Drawing.Point(7, 42)
        Me.lblBPIPPRM.Name = "lblBPIPPRM"
        Me.lblBPIPPRM.Size = New System.Drawing.Size(157, 13)
        Me.lblBPIPPRM.TabIndex = 5
        Me.lblBPIPPRM.Text = "Select an existing BPIPPRM file"
        '
        'btnSelectFile
        '
        Me.btnSelectFile.BackColor = System.Drawing.Color.Transparent
        Me.btnSelectFile.Image = CType(resources.GetObject("btnSelectFile.Image"), System.Drawing.Image)
        Me.btnSelectFile.Location = New System.Drawing.Point(536, 19)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(24, 24)
        Me.btnSelectFile.TabIndex = 4
        Me.btnSelectFile.UseVisualStyleBackColor = False
        '
        'txtBPIPPRM
        '
        Me.txtBPIPPRM.Location = New System.Drawing.Point(10, 19)
        Me.txtBPIPPRM.Name = "txtBPIPPRM"
        Me.txtBPIPPRM.Size = New System.Drawing.Size(491, 20)
        Me.txtBPIPPRM.TabIndex = 3
        '
        'grpBuildingGeometry
        '
        Me.grpBuildingGeometry.Controls.Add(Me.lblStackDistance_U)
        Me.grpBuildingGeometry.Controls.Add(Me.txtStackDistance)
        Me.grpBuildingGeometry.Controls.Add(Me.lblStackDistance)
        Me.grpBuildingGeometry.Controls.Add(Me.lblStackDirection_U)
        Me.grpBuildingGeometry.Controls.Add(Me.txtStackDirection)
        Me.grpBuildingGeometry.Controls.Add(Me.lblStackDirection)
        Me.grpBuildingGeometry.Controls.Add(Me.lblAngleTrueNorth_U)
        Me.grpBuildingGeometry.Controls.Add(Me.txtAngleTrueNorth)
        Me.grpBuildingGeometry.Controls.Add(Me.lblAngleTrueNorth)
        Me.grpBuildingGeometry.Controls.Add(Me.lblMinimumDimension_U)
        Me.grpBuildingGeometry.Controls.Add(Me.txtMinimumDimension)
        Me.grpBuildingGeometry.Controls.Add(Me.lblMinimumDimension)
        Me.grpBuildingGeometry.Controls.Add(Me.lblMaximumDimension_U)
        Me.grpBuildingGeometry.Controls.Add(Me.txtMaximumDimension)
        Me.grpBuildingGeometry.Controls.Add(Me.lblMaximumDimension)
        Me.grpBuildingGeometry.Controls.Add(Me.lblHeight_U)
        Me.grpBuildingGeometry.Controls.Add(Me.txtHeight)
        Me.grpBuildingGeometry.Controls.Add(Me.lblHeight)
        Me.grpBuildingGeometry.Location = New System.Drawing.Point(12, 185)
        Me.grpBuildingGeometry.Name = "grpBuildingGeometry"
        Me.grpBuildingGeometry.Size = New System.Drawing.Size(566, 183)
        Me.grpBuildingGeometry.TabIndex = 41
        Me.grpBuildingGeometry.TabStop = False
        Me.grpBuildingGeometry.Text = "Building geometry"
        '
        'lblStackDistance_U
        '
        Me.lblStackDistance_U.AutoSize = True
        Me.lblStackDistance_U.Location = New System.Drawing.Point(412, 152)
        Me.lblStackDistance_U.Name = "lblStackDistance_U"
        Me.lblStackDistance_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackDistance_U.TabIndex = 72
        Me.lblStackDistance_U.Text = "Units"
        '
        'txtStackDistance
        '
        Me.txtStackDistance.Location = New System.Drawing.Point(279, 149)
        Me.txtStackDistance.Name = "txtStackDistance"
        Me.txtStackDistance.Size = New System.Drawing.Size(100, 20)
        Me.txtStackDistance.TabIndex = 71
        '
        'lblStackDistance
        '
        Me.lblStackDistance.AutoSize = True
        Me.lblStackDistance.Location = New System.Drawing.Point(12, 152)
        Me.lblStackDistance.Name = "lblStackDistance"
        Me.lblStackDistance.Size = New System.Drawing.Size(215, 13)
        Me.lblStackDistance.TabIndex = 70
        Me.lblStackDistance.Text = "Distance between stack and building centre"
        '
        'lblStackDirection_U
        '
        Me.lblStackDirection_U.AutoSize = True
        Me.lblStackDirection_U.Location = New System.Drawing.Point(412, 126)
        Me.lblStackDirection_U.Name = "lblStackDirection_U"
        Me.lblStackDirection_U.Size = New System.Drawing.Size(31, 13)
        Me.lblStackDirection_U.TabIndex = 69
        Me.lblStackDirection_U.Text = "Units"
        '
        'txtStackDirection
        '
        Me.txtStackDirection.Location = New System.Drawing.Point(279, 123)
        Me.txtStackDirection.Name = "txtStackDirection"
        Me.txtStackDirection.Size = New System.Drawing.Size(100, 20)
        Me.txtStackDirection.TabIndex = 68
        '
        'lblStackDirection
        '
        Me.lblStackDirection.AutoSize = True
        Me.lblStackDirection.Location = New System.Drawing.Point(12, 126)
        Me.lblStackDirection.Name = "lblStackDirection"
        Me.lblStackDirection.Size = New System.Drawing.Size(174, 13)
        Me.lblStackDirection.TabIndex = 67
        Me.lblStackDirection.Text = "Direction of stack to building centre"
        '
        'lblAngleTrueNorth_U
        '
        Me.lblAngleTrueNorth_U.AutoSize = True
        Me.lblAngleTrueNorth_U.Location = New System.Drawing.Point(412, 100)
        Me.lblAngleTrueNorth_U.Name = "lblAngleTrueNorth_U"
        Me.lblAngleTrueNorth_U.Size = New System.Drawing.Size(31, 13)
        Me.lblAngleTrueNorth_U.TabIndex = 66
        Me.lblAngleTrueNorth_U.Text = "Units"
        '
        'txtAngleTrueNorth
        '
        Me.txtAngleTrueNorth.Location = New System.Drawing.Point(279, 97)
        Me.txtAngleTrueNorth.Name = "txtAngleTrueNorth"
        Me.txtAngleTrueNorth.Size = New System.Drawing.Size(100, 20)
        Me.txtAngleTrueNorth.TabIndex = 65
        '
        'lblAngleTrueNorth
        '
        Me.lblAngleTrueNorth.AutoSize = True
        Me.lblAngleTrueNorth.Location = New System.Drawing.Point(12, 100)
        Me.lblAngleTrueNorth.Name = "lblAngleTrueNorth"
        Me.lblAngleTrueNorth.Size = New System.Drawing.Size(254, 13)
        Me.lblAngleTrueNorth.TabIndex = 64
        Me.lblAngleTrueNorth.Text = "Angle from maximum building dimension to true North"
        '
        'lblMinimumDimension_U
        '
        Me.lblMinimumDimension_U.AutoSize = True
        Me.lblMinimumDimension_U.Location = New System.Drawing.Point(412, 74)
        Me.lblMinimumDimension_U.Name = "lblMinimumDimension_U"
        Me.lblMinimumDimension_U.Size = New System.Drawing.Size(31, 13)
        Me.lblMinimumDimension_U.TabIndex = 63
        Me.lblMinimumDimension_U.Text = "Units"
        '
        'txtMinimumDimension
        '
        Me.txtMinimumDimension.Location = New System.Drawing.Point(279, 71)
        Me.txtMinimumDimension.Name = "txtMinimumDimension"
        Me.txtMinimumDimension.Size = New System.Drawing.Size(100, 20)
        Me.txtMinimumDimension.TabIndex = 62
        '
        'lblMinimumDimension
        '
        Me.lblMinimumDimension.AutoSize = True
        Me.lblMinimumDimension.Location = New System.Drawing.Point(12, 74)
        Me.lblMinimumDimension.Name = "lblMinimumDimension"
        Me.lblMinimumDimension.Size = New System.Drawing.Size(185, 13)
        Me.lblMinimumDimension.TabIndex = 61
        Me.lblMinimumDimension.Text = "Minimum horizontal building dimension"
        '
        'lblMaximumDimension_U
        '
        Me.lblMaximumDimension_U.AutoSize = True
        Me.lblMaximumDimension_U.Location = New System.Drawing.Point(412, 48)
        Me.lblMaximumDimension_U.Name = "lblMaximumDimension_U"
        Me.lblMaximumDimension_U.Size = New System.Drawing.Size(31, 13)
        Me.lblMaximumDimension_U.TabIndex = 60
        Me.lblMaximumDimension_U.Text = "Units"
        '
        'txtMaximumDimension
        '
        Me.txtMaximumDimension.Location = New System.Drawing.Point(279, 45)
        Me.txtMaximumDimension.Name = "txtMaximumDimension"
        Me.txtMaximumDimension.Size = New System.Drawing.Size(100, 20)
        Me.txtMaximumDimension.TabIndex = 59
        '
        'lblMaximumDimension
        '
        Me.lblMaximumDimension.AutoSize = True
        Me.lblMaximumDimension.Location = New System.Drawing.Point(12, 48)
        Me.lblMaximumDimension.Name = "lblMaximumDimension"
        Me.lblMaximumDimension.Size = New System.Drawing.Size(188, 13)
        Me.lblMaximumDimension.TabIndex = 58
        Me.lblMaximumDimension.Text = "Maximum horizontal building dimension"
        '
        'lblHeight_U
        '
        Me.lblHeight_U.AutoSize = True
        Me.lblHeight_U.Location = New System.Drawing.Point(412, 22)
        Me.lblHeight_U.Name = "lblHeight_U"
        Me.lblHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblHeight_U.TabIndex = 57
        Me.lblHeight_U.Text = "Units"
        '
        'txtHeight
        '
        Me.txtHeight.Location = New System.Drawing.Point(279, 19)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtHeight.TabIndex = 56
        '
        'lblHeight
        '
        Me.lblHeight.AutoSize = True
        Me.lblHeight.Location = New System.Drawing.Point(12, 22)
        Me.lblHeight.Name = "lblHeight"
        Me.lblHeight.Size = New System.Drawing.Size(76, 13)
        Me.lblHeight.TabIndex = 55
        Me.lblHeight.Text = "Building height"
        '
        'frmBuildingDownwash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(592, 410)
        Me.Controls.Add(Me.grpBuildingGeometry)
        Me.Controls.Add(Me.grpFile)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmBuildingDownwash"
        Me.Text = "Building downwash"
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.grpFile.ResumeLayout(False)
        Me.grpFile.PerformLayout()
        Me.grpBuildingGeometry.ResumeLayout(False)
        Me.grpBuildingGeometry.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optExistingFile As System.Windows.Forms.RadioButton
    Friend WithEvents optBuildingGeometry As System.Windows.Forms.RadioButton
    Friend WithEvents optNotUsed As System.Windows.Forms.RadioButton
    Friend WithEvents grpFile As System.Windows.Forms.GroupBox
    Friend WithEvents grpBuildingGeometry As System.Windows.Forms.GroupBox
    Friend WithEvents lblMaximumDimension_U As System.Windows.Forms.Label
    Friend WithEvents txtMaximumDimension As System.Windows.Forms.TextBox
    Friend WithEvents lblMaximumDimension As System.Windows.Forms.Label
    Friend WithEvents lblHeight_U As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblHeight As System.Windows.Forms.Label
    Friend WithEvents lblMinimumDimension_U As System.Windows.Forms.Label
    Friend WithEvents txtMinimumDimension As System.Windows.Forms.TextBox
    Friend WithEvents lblMinimumDimension As System.Windows.Forms.Label
    Friend WithEvents lblAngleTrueNorth_U As System.Windows.Forms.Label
    Friend WithEvents txtAngleTrueNorth As System.Windows.Forms.TextBox
    Friend WithEvents lblAngleTrueNorth As System.Windows.Forms.Label
    Friend WithEvents lblStackDistance_U As System.Windows.Forms.Label
    Friend WithEvents txtStackDistance As System.Windows.Forms.TextBox
    Friend WithEvents lblStackDistance As System.Windows.Forms.Label
    Friend WithEvents lblStackDirection_U As System.Windows.Forms.Label
    Friend WithEvents txtStackDirection As System.Windows.Forms.TextBox
    Friend WithEvents lblStackDirection As System.Windows.Forms.Label
    Friend WithEvents lblBPIPPRM As System.Windows.Forms.Label
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents txtBPIPPRM As System.Windows.Forms.TextBox
End Class
