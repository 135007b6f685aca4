<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChemistry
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChemistry))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.optPVMRM = New System.Windows.Forms.RadioButton()
        Me.optOLM = New System.Windows.Forms.RadioButton()
        Me.optNotUsed = New System.Windows.Forms.RadioButton()
        Me.grpChemistry = New System.Windows.Forms.GroupBox()
        Me.cmbOzoneUnits = New System.Windows.Forms.ComboBox()
        Me.txtOzoneConcentration = New System.Windows.Forms.TextBox()
        Me.lblOzoneConcentration = New System.Windows.Forms.Label()
        Me.txtRatio = New System.Windows.Forms.TextBox()
        Me.lblRatio = New System.Windows.Forms.Label()
        Me.grpOptions.SuspendLayout()
        Me.grpChemistry.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 204)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 40
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(435, 204)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 39
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.optPVMRM)
        Me.grpOptions.Controls.Add(Me.optOLM)
        Me.grpOptions.Controls.Add(Me.optNotUsed)
        Me.grpOptions.Location = New System.Drawing.Point(12, 12)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(447, 90)
        Me.grpOptions.TabIndex = 63
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Options"
        '
        'optPVMRM
        '
        Me.optPVMRM.AutoSize = True
        Me.optPVMRM.Location = New System.Drawing.Point(6, 65)
        Me.optPVMRM.Name = "optPVMRM"
        Me.optPVMRM.Size = New System.Drawing.Size(259, 17)
        Me.optPVMRM.TabIndex = 5
        Me.optPVMRM.TabStop = True
        Me.optPVMRM.Text = "Use Plume Volume Molar Ratio Method (PVMRM)"
        Me.optPVMRM.UseVisualStyleBackColor = True
        '
        'optOLM
        '
        Me.optOLM.AutoSize = True
        Me.optOLM.Location = New System.Drawing.Point(6, 42)
        Me.optOLM.Name = "optOLM"
        Me.optOLM.Size = New System.Drawing.Size(187, 17)
        Me.optOLM.TabIndex = 4
        Me.optOLM.TabStop = True
        Me.optOLM.Text = "Use Ozone Limiting Method (OLM)"
        Me.optOLM.UseVisualStyleBackColor = True
        '
        'optNotUsed
        '
        Me.optNotUsed.AutoSize = True
        Me.optNotUsed.Location = New System.Drawing.Point(6, 19)
        Me.optNotUsed.Name = "optNotUsed"
        Me.optNotUsed.Size = New System.Drawing.Size(149, 17)
        Me.optNotUsed.TabIndex = 3
        Me.optNotUsed.TabStop = True
        Me.optNotUsed.Text = "Do not use NO2 chemistry"
        Me.optNotUsed.UseVisualStyleBackColor = True
        '
        'grpChemistry
        '
        Me.grpChemistry.Controls.Add(Me.cmbOzoneUnits)
        Me.grpChemistry.Controls.Add(Me.txtOzoneConcentration)
        Me.grpChemistry.Controls.Add(Me.lblOzoneConcentration)
        Me.grpChemistry.Controls.Add(Me.txtRatio)
        Me.grpChemistry.Controls.Add(Me.lblRatio)
        Me.grpChemistry.Location = New System.Drawing.Point(12, 108)
        Me.grpChemistry.Name = "grpChemistry"
        Me.grpChemistry.Size = New System.Drawing.Size(447, 88)
        Me.grpChemistry.TabIndex = 64
        Me.grpChemistry.TabStop = False
        Me.grpChemistry.Text = "Chemistry"
        '
        'cmbOzoneUnits
        '
        Me.cmbOzoneUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOzoneUnits.FormattingEnabled = True
        Me.cmbOzoneUnits.Location = New System.Drawing.Point(263, 52)
        Me.cmbOzoneUnits.Name = "cmbOzoneUnits"
        Me.cmbOzoneUnits.Size = New System.Drawing.Size(178, 21)
        Me.cmbOzoneUnits.TabIndex = 67
        '
        'txtOzoneConcentration
        '
        Me.txtOzoneConcentration.Location = New System.Drawing.Point(139, 52)
        Me.txtOzoneConcentration.Name = "txtOzoneConcentration"
        Me.txtOzoneConcentration.Size = New System.Drawing.Size(100, 20)
        Me.txtOzoneConcentration.TabIndex = 66
        '
        'lblOzoneConcentration
        '
        Me.lblOzoneConcentration.AutoSize = True
        Me.lblOzoneConcentration.Location = New System.Drawing.Point(9, 55)
        Me.lblOzoneConcentration.Name = "lblOzoneConcentration"
        Me.lblOzoneConcentration.Size = New System.Drawing.Size(106, 13)
        Me.lblOzoneConcentration.TabIndex = 65
        Me.lblOzoneConcentration.Text = "Ozone concentration"
        '
        'txtRatio
        '
        Me.txtRatio.Location = New System.Drawing.Point(139, 26)
        Me.txtRatio.Name = "txtRatio"
        Me.txtRatio.Size = New System.Drawing.Size(100, 20)
        Me.txtRatio.TabIndex = 64
        '
        'lblRatio
        '
        Me.lblRatio.AutoSize = True
        Me.lblRatio.Location = New System.Drawing.Point(9, 29)
        Me.lblRatio.Name = "lblRatio"
        Me.lblRatio.Size = New System.Drawing.Size(121, 13)
        Me.lblRatio.TabIndex = 63
        Me.lblRatio.Text = "In-stack NO2/NOX ratio"
        '
        'frmChemistry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(471, 240)
        Me.Controls.Add(Me.grpChemistry)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmChemistry"
        Me.Text = "NO2 Chemistry"
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        Me.grpChemistry.ResumeLayout(False)
        Me.grpChemistry.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents optPVMRM As System.Windows.Forms.RadioButton
    Friend WithEvents optOLM As System.Windows.Forms.RadioButton
    Friend WithEvents optNotUsed As System.Windows.Forms.RadioButton
    Friend WithEvents grpChemistry As System.Windows.Forms.GroupBox
    Friend WithEvents cmbOzoneUnits As System.Windows.Forms.ComboBox
    Friend WithEvents txtOzoneConcentration As System.Windows.Forms.TextBox
    Friend WithEvents lblOzoneConcentration As System.Windows.Forms.Label
    Friend WithEvents txtRatio As System.Windows.Forms.TextBox
    Friend WithEvents lblRatio As System.Windows.Forms.Label
End Class
