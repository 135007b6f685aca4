<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceptors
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceptors))
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.grpDistances = New System.Windows.Forms.GroupBox
        Me.txtDistanceToProbe = New System.Windows.Forms.TextBox
        Me.lblDistanceToProbe_U = New System.Windows.Forms.Label
        Me.lblDistanceToProbe = New System.Windows.Forms.Label
        Me.txtMinimumDistance = New System.Windows.Forms.TextBox
        Me.lblMinimumDistance_U = New System.Windows.Forms.Label
        Me.lblMinimumDistance = New System.Windows.Forms.Label
        Me.grpFlagpole = New System.Windows.Forms.GroupBox
        Me.txtFlagpoleHeight = New System.Windows.Forms.TextBox
        Me.lblFlagpoleHeight_U = New System.Windows.Forms.Label
        Me.lblFlagpoleHeight = New System.Windows.Forms.Label
        Me.chkFlagpole = New System.Windows.Forms.CheckBox
        Me.grpDiscreteReceptors = New System.Windows.Forms.GroupBox
        Me.txtRec10 = New System.Windows.Forms.TextBox
        Me.lblRec10 = New System.Windows.Forms.Label
        Me.txtRec9 = New System.Windows.Forms.TextBox
        Me.lblRec9 = New System.Windows.Forms.Label
        Me.txtRec8 = New System.Windows.Forms.TextBox
        Me.lblRec8 = New System.Windows.Forms.Label
        Me.txtRec7 = New System.Windows.Forms.TextBox
        Me.lblRec7 = New System.Windows.Forms.Label
        Me.txtRec6 = New System.Windows.Forms.TextBox
        Me.lblRec6 = New System.Windows.Forms.Label
        Me.txtRec5 = New System.Windows.Forms.TextBox
        Me.lblRec5 = New System.Windows.Forms.Label
        Me.txtRec4 = New System.Windows.Forms.TextBox
        Me.lblRec4 = New System.Windows.Forms.Label
        Me.txtRec3 = New System.Windows.Forms.TextBox
        Me.lblRec3 = New System.Windows.Forms.Label
        Me.txtRec2 = New System.Windows.Forms.TextBox
        Me.lblRec2 = New System.Windows.Forms.Label
        Me.txtRec1 = New System.Windows.Forms.TextBox
        Me.lblRec1 = New System.Windows.Forms.Label
        Me.lblDiscreteReceptors_U = New System.Windows.Forms.Label
        Me.chkDiscreteReceptors = New System.Windows.Forms.CheckBox
        Me.cmbUnits = New System.Windows.Forms.ComboBox
        Me.grpDistances.SuspendLayout()
        Me.grpFlagpole.SuspendLayout()
        Me.grpDiscreteReceptors.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 410)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 40
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(330, 410)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 39
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'grpDistances
        '
        Me.grpDistances.Controls.Add(Me.txtDistanceToProbe)
        Me.grpDistances.Controls.Add(Me.lblDistanceToProbe_U)
        Me.grpDistances.Controls.Add(Me.lblDistanceToProbe)
        Me.grpDistances.Controls.Add(Me.txtMinimumDistance)
        Me.grpDistances.Controls.Add(Me.lblMinimumDistance_U)
        Me.grpDistances.Controls.Add(Me.lblMinimumDistance)
        Me.grpDistances.Location = New System.Drawing.Point(12, 12)
        Me.grpDistances.Name = "grpDistances"
        Me.grpDistances.Size = New System.Drawing.Size(342, 80)
        Me.grpDistances.TabIndex = 41
        Me.grpDistances.TabStop = False
        Me.grpDistances.Text = "Distances"
        '
        'txtDistanceToProbe
        '
        Me.txtDistanceToProbe.Location = New System.Drawing.Point(173, 45)
        Me.txtDistanceToProbe.Name = "txtDistanceToProbe"
        Me.txtDistanceToProbe.Size = New System.Drawing.Size(100, 20)
        Me.txtDistanceToProbe.TabIndex = 5
        '
        'lblDistanceToProbe_U
        '
        Me.lblDistanceToProbe_U.AutoSize = True
        Me.lblDistanceToProbe_U.Location = New System.Drawing.Point(297, 48)
        Me.lblDistanceToProbe_U.Name = "lblDistanceToProbe_U"
        Me.lblDistanceToProbe_U.Size = New System.Drawing.Size(31, 13)
        Me.lblDistanceToProbe_U.TabIndex = 4
        Me.lblDistanceToProbe_U.Text = "Units"
        '
        'lblDistanceToProbe
        '
        Me.lblDistanceToProbe.AutoSize = True
        Me.lblDistanceToProbe.Location = New System.Drawing.Point(6, 48)
        Me.lblDistanceToProbe.Name = "lblDistanceToProbe"
        Me.lblDistanceToProbe.Size = New System.Drawing.Size(136, 13)
        Me.lblDistanceToProbe.TabIndex = 3
        Me.lblDistanceToProbe.Text = "Maximum distance to probe"
        '
        'txtMinimumDistance
        '
        Me.txtMinimumDistance.Location = New System.Drawing.Point(173, 19)
        Me.txtMinimumDistance.Name = "txtMinimumDistance"
        Me.txtMinimumDistance.Size = New System.Drawing.Size(100, 20)
        Me.txtMinimumDistance.TabIndex = 2
        '
        'lblMinimumDistance_U
        '
        Me.lblMinimumDistance_U.AutoSize = True
        Me.lblMinimumDistance_U.Location = New System.Drawing.Point(297, 22)
        Me.lblMinimumDistance_U.Name = "lblMinimumDistance_U"
        Me.lblMinimumDistance_U.Size = New System.Drawing.Size(31, 13)
        Me.lblMinimumDistance_U.TabIndex = 1
        Me.lblMinimumDistance_U.Text = "Units"
        '
        'lblMinimumDistance
        '
        Me.lblMinimumDistance.AutoSize = True
        Me.lblMinimumDistance.Location = New System.Drawing.Point(6, 22)
        Me.lblMinimumDistance.Name = "lblMinimumDistance"
        Me.lblMinimumDistance.Size = New System.Drawing.Size(157, 13)
        Me.lblMinimumDistance.TabIndex = 0
        Me.lblMinimumDistance.Text = "Minimum distance to ambient air"
        '
        'grpFlagpole
        '
        Me.grpFlagpole.Controls.Add(Me.txtFlagpoleHeight)
        Me.grpFlagpole.Controls.Add(Me.lblFlagpoleHeight_U)
        Me.grpFlagpole.Controls.Add(Me.lblFlagpoleHeight)
        Me.grpFlagpole.Controls.Add(Me.chkFlagpole)
        Me.grpFlagpole.Location = New System.Drawing.Point(12, 98)
        Me.grpFlagpole.Name = "grpFlagpole"
        Me.grpFlagpole.Size = New System.Drawing.Size(342, 80)
        Me.grpFlagpole.TabIndex = 42
        Me.grpFlagpole.TabStop = False
        Me.grpFlagpole.Text = "Flagpole"
        '
        'txtFlagpoleHeight
        '
        Me.txtFlagpoleHeight.Location = New System.Drawing.Point(173, 46)
        Me.txtFlagpoleHeight.Name = "txtFlagpoleHeight"
        Me.txtFlagpoleHeight.Size = New System.Drawing.Size(100, 20)
        Me.txtFlagpoleHeight.TabIndex = 8
        '
        'lblFlagpoleHeight_U
        '
        Me.lblFlagpoleHeight_U.AutoSize = True
        Me.lblFlagpoleHeight_U.Location = New System.Drawing.Point(297, 49)
        Me.lblFlagpoleHeight_U.Name = "lblFlagpoleHeight_U"
        Me.lblFlagpoleHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblFlagpoleHeight_U.TabIndex = 7
        Me.lblFlagpoleHeight_U.Text = "Units"
        '
        'lblFlagpoleHeight
        '
        Me.lblFlagpoleHeight.AutoSize = True
        Me.lblFlagpoleHeight.Location = New System.Drawing.Point(6, 49)
        Me.lblFlagpoleHeight.Name = "lblFlagpoleHeight"
        Me.lblFlagpoleHeight.Size = New System.Drawing.Size(126, 13)
        Me.lblFlagpoleHeight.TabIndex = 6
        Me.lblFlagpoleHeight.Text = "Flagpole receptors height"
        '
        'chkFlagpole
        '
        Me.chkFlagpole.AutoSize = True
        Me.chkFlagpole.Location = New System.Drawing.Point(9, 23)
        Me.chkFlagpole.Name = "chkFlagpole"
        Me.chkFlagpole.Size = New System.Drawing.Size(132, 17)
        Me.chkFlagpole.TabIndex = 0
        Me.chkFlagpole.Text = "Use flagpole receptors"
        Me.chkFlagpole.UseVisualStyleBackColor = True
        '
        'grpDiscreteReceptors
        '
        Me.grpDiscreteReceptors.Controls.Add(Me.cmbUnits)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec10)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec10)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec9)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec9)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec8)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec8)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec7)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec7)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec6)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec6)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec5)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec5)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec4)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec4)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec3)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec3)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec2)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec2)
        Me.grpDiscreteReceptors.Controls.Add(Me.txtRec1)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblRec1)
        Me.grpDiscreteReceptors.Controls.Add(Me.lblDiscreteReceptors_U)
        Me.grpDiscreteReceptors.Controls.Add(Me.chkDiscreteReceptors)
        Me.grpDiscreteReceptors.Location = New System.Drawing.Point(12, 184)
        Me.grpDiscreteReceptors.Name = "grpDiscreteReceptors"
        Me.grpDiscreteReceptors.Size = New System.Drawing.Size(342, 220)
        Me.grpDiscreteReceptors.TabIndex = 43
        Me.grpDiscreteReceptors.TabStop = False
        Me.grpDiscreteReceptors.Text = "Discrete receptors"
        '
        'txtRec10
        '
        Me.txtRec10.Location = New System.Drawing.Point(228, 185)
        Me.txtRec10.Name = "txtRec10"
        Me.txtRec10.Size = New System.Drawing.Size(80, 20)
        Me.txtRec10.TabIndex = 27
        '
        'lblRec10
        '
        Me.lblRec10.AutoSize = True
        Me.lblRec10.Location = New System.Drawing.Point(183, 188)
        Me.lblRec10.Name = "lblRec10"
        Me.lblRec10.Size = New System.Drawing.Size(45, 13)
        Me.lblRec10.TabIndex = 26
        Me.lblRec10.Text = "Rec. 10"
        '
        'txtRec9
        '
        Me.txtRec9.Location = New System.Drawing.Point(51, 185)
        Me.txtRec9.Name = "txtRec9"
        Me.txtRec9.Size = New System.Drawing.Size(80, 20)
        Me.txtRec9.TabIndex = 25
        '
        'lblRec9
        '
        Me.lblRec9.AutoSize = True
        Me.lblRec9.Location = New System.Drawing.Point(6, 188)
        Me.lblRec9.Name = "lblRec9"
        Me.lblRec9.Size = New System.Drawing.Size(39, 13)
        Me.lblRec9.TabIndex = 24
        Me.lblRec9.Text = "Rec. 9"
        '
        'txtRec8
        '
        Me.txtRec8.Location = New System.Drawing.Point(228, 159)
        Me.txtRec8.Name = "txtRec8"
        Me.txtRec8.Size = New System.Drawing.Size(80, 20)
        Me.txtRec8.TabIndex = 23
        '
        'lblRec8
        '
        Me.lblRec8.AutoSize = True
        Me.lblRec8.Location = New System.Drawing.Point(183, 162)
        Me.lblRec8.Name = "lblRec8"
        Me.lblRec8.Size = New System.Drawing.Size(39, 13)
        Me.lblRec8.TabIndex = 22
        Me.lblRec8.Text = "Rec. 8"
        '
        'txtRec7
        '
        Me.txtRec7.Location = New System.Drawing.Point(51, 159)
        Me.txtRec7.Name = "txtRec7"
        Me.txtRec7.Size = New System.Drawing.Size(80, 20)
        Me.txtRec7.TabIndex = 21
        '
        'lblRec7
        '
        Me.lblRec7.AutoSize = True
        Me.lblRec7.Location = New System.Drawing.Point(6, 162)
        Me.lblRec7.Name = "lblRec7"
        Me.lblRec7.Size = New System.Drawing.Size(39, 13)
        Me.lblRec7.TabIndex = 20
        Me.lblRec7.Text = "Rec. 7"
        '
        'txtRec6
        '
        Me.txtRec6.Location = New System.Drawing.Point(228, 133)
        Me.txtRec6.Name = "txtRec6"
        Me.txtRec6.Size = New System.Drawing.Size(80, 20)
        Me.txtRec6.TabIndex = 19
        '
        'lblRec6
        '
        Me.lblRec6.AutoSize = True
        Me.lblRec6.Location = New System.Drawing.Point(183, 136)
        Me.lblRec6.Name = "lblRec6"
        Me.lblRec6.Size = New System.Drawing.Size(39, 13)
        Me.lblRec6.TabIndex = 18
        Me.lblRec6.Text = "Rec. 6"
        '
        'txtRec5
        '
        Me.txtRec5.Location = New System.Drawing.Point(51, 133)
        Me.txtRec5.Name = "txtRec5"
        Me.txtRec5.Size = New System.Drawing.Size(80, 20)
        Me.txtRec5.TabIndex = 17
        '
        'lblRec5
        '
        Me.lblRec5.AutoSize = True
        Me.lblRec5.Location = New System.Drawing.Point(6, 136)
        Me.lblRec5.Name = "lblRec5"
        Me.lblRec5.Size = New System.Drawing.Size(39, 13)
        Me.lblRec5.TabIndex = 16
        Me.lblRec5.Text = "Rec. 5"
        '
        'txtRec4
        '
        Me.txtRec4.Location = New System.Drawing.Point(228, 107)
        Me.txtRec4.Name = "txtRec4"
        Me.txtRec4.Size = New System.Drawing.Size(80, 20)
        Me.txtRec4.TabIndex = 15
        '
        'lblRec4
        '
        Me.lblRec4.AutoSize = True
        Me.lblRec4.Location = New System.Drawing.Point(183, 110)
        Me.lblRec4.Name = "lblRec4"
        Me.lblRec4.Size = New System.Drawing.Size(39, 13)
        Me.lblRec4.TabIndex = 14
        Me.lblRec4.Text = "Rec. 4"
        '
        'txtRec3
        '
        Me.txtRec3.Location = New System.Drawing.Point(51, 107)
        Me.txtRec3.Name = "txtRec3"
        Me.txtRec3.Size = New System.Drawing.Size(80, 20)
        Me.txtRec3.TabIndex = 13
        '
        'lblRec3
        '
        Me.lblRec3.AutoSize = True
        Me.lblRec3.Location = New System.Drawing.Point(6, 110)
        Me.lblRec3.Name = "lblRec3"
        Me.lblRec3.Size = New System.Drawing.Size(39, 13)
        Me.lblRec3.TabIndex = 12
        Me.lblRec3.Text = "Rec. 3"
        '
        'txtRec2
        '
        Me.txtRec2.Location = New System.Drawing.Point(228, 81)
        Me.txtRec2.Name = "txtRec2"
        Me.txtRec2.Size = New System.Drawing.Size(80, 20)
        Me.txtRec2.TabIndex = 11
        '
        'lblRec2
        '
        Me.lblRec2.AutoSize = True
        Me.lblRec2.Location = New System.Drawing.Point(183, 84)
        Me.lblRec2.Name = "lblRec2"
        Me.lblRec2.Size = New System.Drawing.Size(39, 13)
        Me.lblRec2.TabIndex = 10
        Me.lblRec2.Text = "Rec. 2"
        '
        'txtRec1
        '
        Me.txtRec1.Location = New System.Drawing.Point(51, 81)
        Me.txtRec1.Name = "txtRec1"
        Me.txtRec1.Size = New System.Drawing.Size(80, 20)
        Me.txtRec1.TabIndex = 9
        '
        'lblRec1
        '
        Me.lblRec1.AutoSize = True
        Me.lblRec1.Location = New System.Drawing.Point(6, 84)
        Me.lblRec1.Name = "lblRec1"
        Me.lblRec1.Size = New System.Drawing.Size(39, 13)
        Me.lblRec1.TabIndex = 3
        Me.lblRec1.Text = "Rec. 1"
        '
        'lblDiscreteReceptors_U
        '
        Me.lblDiscreteReceptors_U.AutoSize = True
        Me.lblDiscreteReceptors_U.Location = New System.Drawing.Point(6, 47)
        Me.lblDiscreteReceptors_U.Name = "lblDiscreteReceptors_U"
        Me.lblDiscreteReceptors_U.Size = New System.Drawing.Size(31, 13)
        Me.lblDiscreteReceptors_U.TabIndex = 2
        Me.lblDiscreteReceptors_U.Text = "Units"
        '
        'chkDiscreteReceptors
        '
        Me.chkDiscreteReceptors.AutoSize = True
        Me.chkDiscreteReceptors.Location = New System.Drawing.Point(9, 24)
        Me.chkDiscreteReceptors.Name = "chkDiscreteReceptors"
        Me.chkDiscreteReceptors.Size = New System.Drawing.Size(322, 17)
        Me.chkDiscreteReceptors.TabIndex = 1
        Me.chkDiscreteReceptors.Text = "Specify the downwind distances of up to 10 discrete receptors."
        Me.chkDiscreteReceptors.UseVisualStyleBackColor = True
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.FormattingEnabled = True
        Me.cmbUnits.Location = New System.Drawing.Point(51, 44)
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Size = New System.Drawing.Size(80, 21)
        Me.cmbUnits.TabIndex = 28
        '
        'frmReceptors
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(366, 444)
        Me.Controls.Add(Me.grpDiscreteReceptors)
        Me.Controls.Add(Me.grpFlagpole)
        Me.Controls.Add(Me.grpDistances)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmReceptors"
        Me.Text = "Receptors"
        Me.grpDistances.ResumeLayout(False)
        Me.grpDistances.PerformLayout()
        Me.grpFlagpole.ResumeLayout(False)
        Me.grpFlagpole.PerformLayout()
        Me.grpDiscreteReceptors.ResumeLayout(False)
        Me.grpDiscreteReceptors.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpDistances As System.Windows.Forms.GroupBox
    Friend WithEvents lblMinimumDistance As System.Windows.Forms.Label
    Friend WithEvents txtDistanceToProbe As System.Windows.Forms.TextBox
    Friend WithEvents lblDistanceToProbe_U As System.Windows.Forms.Label
    Friend WithEvents lblDistanceToProbe As System.Windows.Forms.Label
    Friend WithEvents txtMinimumDistance As System.Windows.Forms.TextBox
    Friend WithEvents lblMinimumDistance_U As System.Windows.Forms.Label
    Friend WithEvents grpFlagpole As System.Windows.Forms.GroupBox
    Friend WithEvents txtFlagpoleHeight As System.Windows.Forms.TextBox
    Friend WithEvents lblFlagpoleHeight_U As System.Windows.Forms.Label
    Friend WithEvents lblFlagpoleHeight As System.Windows.Forms.Label
    Friend WithEvents chkFlagpole As System.Windows.Forms.CheckBox
    Friend WithEvents grpDiscreteReceptors As System.Windows.Forms.GroupBox
    Friend WithEvents txtRec2 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec2 As System.Windows.Forms.Label
    Friend WithEvents txtRec1 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec1 As System.Windows.Forms.Label
    Friend WithEvents lblDiscreteReceptors_U As System.Windows.Forms.Label
    Friend WithEvents chkDiscreteReceptors As System.Windows.Forms.CheckBox
    Friend WithEvents txtRec10 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec10 As System.Windows.Forms.Label
    Friend WithEvents txtRec9 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec9 As System.Windows.Forms.Label
    Friend WithEvents txtRec8 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec8 As System.Windows.Forms.Label
    Friend WithEvents txtRec7 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec7 As System.Windows.Forms.Label
    Friend WithEvents txtRec6 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec6 As System.Windows.Forms.Label
    Friend WithEvents txtRec5 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec5 As System.Windows.Forms.Label
    Friend WithEvents txtRec4 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec4 As System.Windows.Forms.Label
    Friend WithEvents txtRec3 As System.Windows.Forms.TextBox
    Friend WithEvents lblRec3 As System.Windows.Forms.Label
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
End Class
