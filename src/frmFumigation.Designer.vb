<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFumigation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFumigation))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.chkInversionFumigation = New System.Windows.Forms.CheckBox()
        Me.chkShorelineFumigation = New System.Windows.Forms.CheckBox()
        Me.grpShorelineFumigation = New System.Windows.Forms.GroupBox()
        Me.lblDirectionShoreline_U = New System.Windows.Forms.Label()
        Me.txtDirectionShoreline = New System.Windows.Forms.TextBox()
        Me.lblDirectionShoreline = New System.Windows.Forms.Label()
        Me.lblDistanceShoreline_U = New System.Windows.Forms.Label()
        Me.txtDistanceShoreline = New System.Windows.Forms.TextBox()
        Me.lblDistanceShoreline = New System.Windows.Forms.Label()
        Me.chkSpecificDirection = New System.Windows.Forms.CheckBox()
        Me.grpShorelineFumigation.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 177)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 38
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(279, 177)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 37
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'chkInversionFumigation
        '
        Me.chkInversionFumigation.AutoSize = True
        Me.chkInversionFumigation.Location = New System.Drawing.Point(12, 12)
        Me.chkInversionFumigation.Name = "chkInversionFumigation"
        Me.chkInversionFumigation.Size = New System.Drawing.Size(193, 17)
        Me.chkInversionFumigation.TabIndex = 39
        Me.chkInversionFumigation.Text = "Apply inversion break-up fumigation"
        Me.chkInversionFumigation.UseVisualStyleBackColor = True
        '
        'chkShorelineFumigation
        '
        Me.chkShorelineFumigation.AutoSize = True
        Me.chkShorelineFumigation.Location = New System.Drawing.Point(12, 35)
        Me.chkShorelineFumigation.Name = "chkShorelineFumigation"
        Me.chkShorelineFumigation.Size = New System.Drawing.Size(148, 17)
        Me.chkShorelineFumigation.TabIndex = 40
        Me.chkShorelineFumigation.Text = "Apply shoreline fumigation"
        Me.chkShorelineFumigation.UseVisualStyleBackColor = True
        '
        'grpShorelineFumigation
        '
        Me.grpShorelineFumigation.Controls.Add(Me.lblDirectionShoreline_U)
        Me.grpShorelineFumigation.Controls.Add(Me.txtDirectionShoreline)
        Me.grpShorelineFumigation.Controls.Add(Me.lblDirectionShoreline)
        Me.grpShorelineFumigation.Controls.Add(Me.lblDistanceShoreline_U)
        Me.grpShorelineFumigation.Controls.Add(Me.txtDistanceShoreline)
        Me.grpShorelineFumigation.Controls.Add(Me.lblDistanceShoreline)
        Me.grpShorelineFumigation.Controls.Add(Me.chkSpecificDirection)
        Me.grpShorelineFumigation.Location = New System.Drawing.Point(12, 68)
        Me.grpShorelineFumigation.Name = "grpShorelineFumigation"
        Me.grpShorelineFumigation.Size = New System.Drawing.Size(291, 103)
        Me.grpShorelineFumigation.TabIndex = 48
        Me.grpShorelineFumigation.TabStop = False
        Me.grpShorelineFumigation.Text = "Shoreline fumigation"
        '
        'lblDirectionShoreline_U
        '
        Me.lblDirectionShoreline_U.AutoSize = True
        Me.lblDirectionShoreline_U.Location = New System.Drawing.Point(228, 73)
        Me.lblDirectionShoreline_U.Name = "lblDirectionShoreline_U"
        Me.lblDirectionShoreline_U.Size = New System.Drawing.Size(47, 13)
        Me.lblDirectionShoreline_U.TabIndex = 54
        Me.lblDirectionShoreline_U.Text = "Degrees"
        '
        'txtDirectionShoreline
        '
        Me.txtDirectionShoreline.Location = New System.Drawing.Point(119, 70)
        Me.txtDirectionShoreline.Name = "txtDirectionShoreline"
        Me.txtDirectionShoreline.Size = New System.Drawing.Size(100, 20)
        Me.txtDirectionShoreline.TabIndex = 53
        '
        'lblDirectionShoreline
        '
        Me.lblDirectionShoreline.AutoSize = True
        Me.lblDirectionShoreline.Location = New System.Drawing.Point(7, 73)
        Me.lblDirectionShoreline.Name = "lblDirectionShoreline"
        Me.lblDirectionShoreline.Size = New System.Drawing.Size(106, 13)
        Me.lblDirectionShoreline.TabIndex = 52
        Me.lblDirectionShoreline.Text = "Direction to shoreline"
        '
        'lblDistanceShoreline_U
        '
        Me.lblDistanceShoreline_U.AutoSize = True
        Me.lblDistanceShoreline_U.Location = New System.Drawing.Point(228, 47)
        Me.lblDistanceShoreline_U.Name = "lblDistanceShoreline_U"
        Me.lblDistanceShoreline_U.Size = New System.Drawing.Size(31, 13)
        Me.lblDistanceShoreline_U.TabIndex = 51
        Me.lblDistanceShoreline_U.Text = "Units"
        '
        'txtDistanceShoreline
        '
        Me.txtDistanceShoreline.Location = New System.Drawing.Point(119, 44)
        Me.txtDistanceShoreline.Name = "txtDistanceShoreline"
        Me.txtDistanceShoreline.Size = New System.Drawing.Size(100, 20)
        Me.txtDistanceShoreline.TabIndex = 50
        '
        'lblDistanceShoreline
        '
        Me.lblDistanceShoreline.AutoSize = True
        Me.lblDistanceShoreline.Location = New System.Drawing.Point(7, 47)
        Me.lblDistanceShoreline.Name = "lblDistanceShoreline"
        Me.lblDistanceShoreline.Size = New System.Drawing.Size(106, 13)
        Me.lblDistanceShoreline.TabIndex = 49
        Me.lblDistanceShoreline.Text = "Distance to shoreline"
        '
        'chkSpecificDirection
        '
        Me.chkSpecificDirection.AutoSize = True
        Me.chkSpecificDirection.Location = New System.Drawing.Point(10, 19)
        Me.chkSpecificDirection.Name = "chkSpecificDirection"
        Me.chkSpecificDirection.Size = New System.Drawing.Size(215, 17)
        Me.chkSpecificDirection.TabIndex = 48
        Me.chkSpecificDirection.Text = "Consider a specific direction to shoreline"
        Me.chkSpecificDirection.UseVisualStyleBackColor = True
        '
        'frmFumigation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(316, 215)
        Me.Controls.Add(Me.grpShorelineFumigation)
        Me.Controls.Add(Me.chkShorelineFumigation)
        Me.Controls.Add(Me.chkInversionFumigation)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmFumigation"
        Me.Text = "Fumigation"
        Me.grpShorelineFumigation.ResumeLayout(False)
        Me.grpShorelineFumigation.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents chkInversionFumigation As System.Windows.Forms.CheckBox
    Friend WithEvents chkShorelineFumigation As System.Windows.Forms.CheckBox
    Friend WithEvents grpShorelineFumigation As System.Windows.Forms.GroupBox
    Friend WithEvents lblDirectionShoreline_U As System.Windows.Forms.Label
    Friend WithEvents txtDirectionShoreline As System.Windows.Forms.TextBox
    Friend WithEvents lblDirectionShoreline As System.Windows.Forms.Label
    Friend WithEvents lblDistanceShoreline_U As System.Windows.Forms.Label
    Friend WithEvents txtDistanceShoreline As System.Windows.Forms.TextBox
    Friend WithEvents lblDistanceShoreline As System.Windows.Forms.Label
    Friend WithEvents chkSpecificDirection As System.Windows.Forms.CheckBox
End Class
