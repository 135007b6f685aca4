<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.grpCredits = New System.Windows.Forms.GroupBox()
        Me.rtxtCredits = New System.Windows.Forms.RichTextBox()
        Me.frpInfo = New System.Windows.Forms.GroupBox()
        Me.lblZalroniaSite = New System.Windows.Forms.LinkLabel()
        Me.lblProgramName = New System.Windows.Forms.Label()
        Me.lblAllRights = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.grpSamplesFolder = New System.Windows.Forms.GroupBox()
        Me.txtSamplesFolder = New System.Windows.Forms.TextBox()
        Me.grpCredits.SuspendLayout()
        Me.frpInfo.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSamplesFolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 372)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 43
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'grpCredits
        '
        Me.grpCredits.Controls.Add(Me.rtxtCredits)
        Me.grpCredits.Location = New System.Drawing.Point(12, 199)
        Me.grpCredits.Name = "grpCredits"
        Me.grpCredits.Size = New System.Drawing.Size(430, 167)
        Me.grpCredits.TabIndex = 112
        Me.grpCredits.TabStop = False
        Me.grpCredits.Text = "Credits"
        '
        'rtxtCredits
        '
        Me.rtxtCredits.Location = New System.Drawing.Point(11, 19)
        Me.rtxtCredits.Name = "rtxtCredits"
        Me.rtxtCredits.Size = New System.Drawing.Size(409, 133)
        Me.rtxtCredits.TabIndex = 109
        Me.rtxtCredits.Text = ""
        '
        'frpInfo
        '
        Me.frpInfo.Controls.Add(Me.lblZalroniaSite)
        Me.frpInfo.Controls.Add(Me.lblProgramName)
        Me.frpInfo.Controls.Add(Me.lblAllRights)
        Me.frpInfo.Controls.Add(Me.lblInfo)
        Me.frpInfo.Controls.Add(Me.lblCopyright)
        Me.frpInfo.Controls.Add(Me.picLogo)
        Me.frpInfo.Location = New System.Drawing.Point(9, 10)
        Me.frpInfo.Name = "frpInfo"
        Me.frpInfo.Size = New System.Drawing.Size(433, 127)
        Me.frpInfo.TabIndex = 111
        Me.frpInfo.TabStop = False
        Me.frpInfo.Text = "Info"
        '
        'lblZalroniaSite
        '
        Me.lblZalroniaSite.AutoSize = True
        Me.lblZalroniaSite.Location = New System.Drawing.Point(225, 96)
        Me.lblZalroniaSite.Name = "lblZalroniaSite"
        Me.lblZalroniaSite.Size = New System.Drawing.Size(140, 13)
        Me.lblZalroniaSite.TabIndex = 20
        Me.lblZalroniaSite.TabStop = True
        Me.lblZalroniaSite.Text = "https://www.zalronia.com"
        '
        'lblProgramName
        '
        Me.lblProgramName.BackColor = System.Drawing.Color.Transparent
        Me.lblProgramName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblProgramName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblProgramName.Location = New System.Drawing.Point(123, 19)
        Me.lblProgramName.Name = "lblProgramName"
        Me.lblProgramName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblProgramName.Size = New System.Drawing.Size(121, 17)
        Me.lblProgramName.TabIndex = 19
        Me.lblProgramName.Text = "AERSCREEN Easy"
        '
        'lblAllRights
        '
        Me.lblAllRights.BackColor = System.Drawing.Color.Transparent
        Me.lblAllRights.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAllRights.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAllRights.Location = New System.Drawing.Point(123, 94)
        Me.lblAllRights.Name = "lblAllRights"
        Me.lblAllRights.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAllRights.Size = New System.Drawing.Size(96, 17)
        Me.lblAllRights.TabIndex = 18
        Me.lblAllRights.Text = "All rights reserved"
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInfo.Location = New System.Drawing.Point(123, 44)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInfo.Size = New System.Drawing.Size(121, 17)
        Me.lblInfo.TabIndex = 17
        Me.lblInfo.Text = "What it does"
        '
        'lblCopyright
        '
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCopyright.Location = New System.Drawing.Point(123, 69)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(121, 17)
        Me.lblCopyright.TabIndex = 16
        Me.lblCopyright.Text = "Copyright"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(14, 19)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(100, 100)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 15
        Me.picLogo.TabStop = False
        '
        'grpSamplesFolder
        '
        Me.grpSamplesFolder.Controls.Add(Me.txtSamplesFolder)
        Me.grpSamplesFolder.Location = New System.Drawing.Point(12, 143)
        Me.grpSamplesFolder.Name = "grpSamplesFolder"
        Me.grpSamplesFolder.Size = New System.Drawing.Size(429, 50)
        Me.grpSamplesFolder.TabIndex = 113
        Me.grpSamplesFolder.TabStop = False
        Me.grpSamplesFolder.Text = "Samples folder"
        '
        'txtSamplesFolder
        '
        Me.txtSamplesFolder.Location = New System.Drawing.Point(11, 19)
        Me.txtSamplesFolder.Name = "txtSamplesFolder"
        Me.txtSamplesFolder.Size = New System.Drawing.Size(409, 20)
        Me.txtSamplesFolder.TabIndex = 0
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(453, 404)
        Me.Controls.Add(Me.grpSamplesFolder)
        Me.Controls.Add(Me.grpCredits)
        Me.Controls.Add(Me.frpInfo)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.Text = "About"
        Me.grpCredits.ResumeLayout(False)
        Me.frpInfo.ResumeLayout(False)
        Me.frpInfo.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSamplesFolder.ResumeLayout(False)
        Me.grpSamplesFolder.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grpCredits As System.Windows.Forms.GroupBox
    Friend WithEvents rtxtCredits As System.Windows.Forms.RichTextBox
    Friend WithEvents frpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents lblZalroniaSite As System.Windows.Forms.LinkLabel
    Public WithEvents lblProgramName As System.Windows.Forms.Label
    Public WithEvents lblAllRights As System.Windows.Forms.Label
    Public WithEvents lblInfo As System.Windows.Forms.Label
    Public WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grpSamplesFolder As System.Windows.Forms.GroupBox
    Friend WithEvents txtSamplesFolder As System.Windows.Forms.TextBox
End Class
