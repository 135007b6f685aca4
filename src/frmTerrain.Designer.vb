<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmTerrain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTerrain))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.grpSourceBaseHeight = New System.Windows.Forms.GroupBox()
        Me.lblDatum = New System.Windows.Forms.Label()
        Me.cmbDatum = New System.Windows.Forms.ComboBox()
        Me.lblSourceBaseHeight_U = New System.Windows.Forms.Label()
        Me.txtSourceBaseHeight = New System.Windows.Forms.TextBox()
        Me.optSourceBaseHeightAERMAP = New System.Windows.Forms.RadioButton()
        Me.optSourceBaseHeightManually = New System.Windows.Forms.RadioButton()
        Me.grpSourceCoordinates = New System.Windows.Forms.GroupBox()
        Me.lblUTMZone = New System.Windows.Forms.Label()
        Me.txtUTMZone = New System.Windows.Forms.TextBox()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.lblY = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.lblX = New System.Windows.Forms.Label()
        Me.grpTerrainFiles = New System.Windows.Forms.GroupBox()
        Me.lstTerrainFiles = New System.Windows.Forms.ListView()
        Me.lblTerrainUnits = New System.Windows.Forms.Label()
        Me.cmbUnits = New System.Windows.Forms.ComboBox()
        Me.btnTerrainFile = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtTerrainFile = New System.Windows.Forms.TextBox()
        Me.lblSelectFiles = New System.Windows.Forms.Label()
        Me.cmbFileFormat = New System.Windows.Forms.ComboBox()
        Me.lblFileFormat = New System.Windows.Forms.Label()
        Me.grpSourceBaseHeight.SuspendLayout()
        Me.grpSourceCoordinates.SuspendLayout()
        Me.grpTerrainFiles.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(12, 310)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(24, 24)
        Me.btnClose.TabIndex = 42
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(615, 310)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(24, 24)
        Me.btnOk.TabIndex = 41
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'grpSourceBaseHeight
        '
        Me.grpSourceBaseHeight.Controls.Add(Me.lblDatum)
        Me.grpSourceBaseHeight.Controls.Add(Me.cmbDatum)
        Me.grpSourceBaseHeight.Controls.Add(Me.lblSourceBaseHeight_U)
        Me.grpSourceBaseHeight.Controls.Add(Me.txtSourceBaseHeight)
        Me.grpSourceBaseHeight.Controls.Add(Me.optSourceBaseHeightAERMAP)
        Me.grpSourceBaseHeight.Controls.Add(Me.optSourceBaseHeightManually)
        Me.grpSourceBaseHeight.Location = New System.Drawing.Point(12, 12)
        Me.grpSourceBaseHeight.Name = "grpSourceBaseHeight"
        Me.grpSourceBaseHeight.Size = New System.Drawing.Size(306, 99)
        Me.grpSourceBaseHeight.TabIndex = 43
        Me.grpSourceBaseHeight.TabStop = False
        Me.grpSourceBaseHeight.Text = "Source base height"
        '
        'lblDatum
        '
        Me.lblDatum.AutoSize = True
        Me.lblDatum.Location = New System.Drawing.Point(87, 75)
        Me.lblDatum.Name = "lblDatum"
        Me.lblDatum.Size = New System.Drawing.Size(69, 13)
        Me.lblDatum.TabIndex = 91
        Me.lblDatum.Text = "Select datum"
        '
        'cmbDatum
        '
        Me.cmbDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDatum.FormattingEnabled = True
        Me.cmbDatum.Location = New System.Drawing.Point(162, 72)
        Me.cmbDatum.Name = "cmbDatum"
        Me.cmbDatum.Size = New System.Drawing.Size(80, 21)
        Me.cmbDatum.TabIndex = 90
        '
        'lblSourceBaseHeight_U
        '
        Me.lblSourceBaseHeight_U.AutoSize = True
        Me.lblSourceBaseHeight_U.Location = New System.Drawing.Point(269, 24)
        Me.lblSourceBaseHeight_U.Name = "lblSourceBaseHeight_U"
        Me.lblSourceBaseHeight_U.Size = New System.Drawing.Size(31, 13)
        Me.lblSourceBaseHeight_U.TabIndex = 3
        Me.lblSourceBaseHeight_U.Text = "Units"
        '
        'txtSourceBaseHeight
        '
        Me.txtSourceBaseHeight.Location = New System.Drawing.Point(162, 21)
        Me.txtSourceBaseHeight.Name = "txtSourceBaseHeight"
        Me.txtSourceBaseHeight.Size = New System.Drawing.Size(80, 20)
        Me.txtSourceBaseHeight.TabIndex = 2
        '
        'optSourceBaseHeightAERMAP
        '
        Me.optSourceBaseHeightAERMAP.AutoSize = True
        Me.optSourceBaseHeightAERMAP.Location = New System.Drawing.Point(13, 49)
        Me.optSourceBaseHeightAERMAP.Name = "optSourceBaseHeightAERMAP"
        Me.optSourceBaseHeightAERMAP.Size = New System.Drawing.Size(206, 17)
        Me.optSourceBaseHeightAERMAP.TabIndex = 1
        Me.optSourceBaseHeightAERMAP.TabStop = True
        Me.optSourceBaseHeightAERMAP.Text = "Get source base height from AERMAP"
        Me.optSourceBaseHeightAERMAP.UseVisualStyleBackColor = True
        '
        'optSourceBaseHeightManually
        '
        Me.optSourceBaseHeightManually.AutoSize = True
        Me.optSourceBaseHeightManually.Location = New System.Drawing.Point(13, 22)
        Me.optSourceBaseHeightManually.Name = "optSourceBaseHeightManually"
        Me.optSourceBaseHeightManually.Size = New System.Drawing.Size(143, 17)
        Me.optSourceBaseHeightManually.TabIndex = 0
        Me.optSourceBaseHeightManually.TabStop = True
        Me.optSourceBaseHeightManually.Text = "Enter source base height"
        Me.optSourceBaseHeightManually.UseVisualStyleBackColor = True
        '
        'grpSourceCoordinates
        '
        Me.grpSourceCoordinates.Controls.Add(Me.lblUTMZone)
        Me.grpSourceCoordinates.Controls.Add(Me.txtUTMZone)
        Me.grpSourceCoordinates.Controls.Add(Me.txtY)
        Me.grpSourceCoordinates.Controls.Add(Me.lblY)
        Me.grpSourceCoordinates.Controls.Add(Me.txtX)
        Me.grpSourceCoordinates.Controls.Add(Me.lblX)
        Me.grpSourceCoordinates.Location = New System.Drawing.Point(333, 12)
        Me.grpSourceCoordinates.Name = "grpSourceCoordinates"
        Me.grpSourceCoordinates.Size = New System.Drawing.Size(306, 99)
        Me.grpSourceCoordinates.TabIndex = 44
        Me.grpSourceCoordinates.TabStop = False
        Me.grpSourceCoordinates.Text = "Source coordinates"
        '
        'lblUTMZone
        '
        Me.lblUTMZone.AutoSize = True
        Me.lblUTMZone.Location = New System.Drawing.Point(10, 75)
        Me.lblUTMZone.Name = "lblUTMZone"
        Me.lblUTMZone.Size = New System.Drawing.Size(57, 13)
        Me.lblUTMZone.TabIndex = 5
        Me.lblUTMZone.Text = "UTM zone"
        '
        'txtUTMZone
        '
        Me.txtUTMZone.Location = New System.Drawing.Point(162, 72)
        Me.txtUTMZone.Name = "txtUTMZone"
        Me.txtUTMZone.Size = New System.Drawing.Size(80, 20)
        Me.txtUTMZone.TabIndex = 4
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(162, 46)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(80, 20)
        Me.txtY.TabIndex = 3
        '
        'lblY
        '
        Me.lblY.AutoSize = True
        Me.lblY.Location = New System.Drawing.Point(10, 49)
        Me.lblY.Name = "lblY"
        Me.lblY.Size = New System.Drawing.Size(45, 13)
        Me.lblY.TabIndex = 2
        Me.lblY.Text = "Latitude"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(162, 20)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(80, 20)
        Me.txtX.TabIndex = 1
        '
        'lblX
        '
        Me.lblX.AutoSize = True
        Me.lblX.Location = New System.Drawing.Point(10, 23)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(54, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "Longitude"
        '
        'grpTerrainFiles
        '
        Me.grpTerrainFiles.Controls.Add(Me.lstTerrainFiles)
        Me.grpTerrainFiles.Controls.Add(Me.lblTerrainUnits)
        Me.grpTerrainFiles.Controls.Add(Me.cmbUnits)
        Me.grpTerrainFiles.Controls.Add(Me.btnTerrainFile)
        Me.grpTerrainFiles.Controls.Add(Me.btnRemoveAll)
        Me.grpTerrainFiles.Controls.Add(Me.btnRemove)
        Me.grpTerrainFiles.Controls.Add(Me.btnAdd)
        Me.grpTerrainFiles.Controls.Add(Me.txtTerrainFile)
        Me.grpTerrainFiles.Controls.Add(Me.lblSelectFiles)
        Me.grpTerrainFiles.Controls.Add(Me.cmbFileFormat)
        Me.grpTerrainFiles.Controls.Add(Me.lblFileFormat)
        Me.grpTerrainFiles.Location = New System.Drawing.Point(12, 117)
        Me.grpTerrainFiles.Name = "grpTerrainFiles"
        Me.grpTerrainFiles.Size = New System.Drawing.Size(627, 187)
        Me.grpTerrainFiles.TabIndex = 45
        Me.grpTerrainFiles.TabStop = False
        Me.grpTerrainFiles.Text = "Terrain files"
        '
        'lstTerrainFiles
        '
        Me.lstTerrainFiles.AllowColumnReorder = True
        Me.lstTerrainFiles.FullRowSelect = True
        Me.lstTerrainFiles.LabelEdit = True
        Me.lstTerrainFiles.Location = New System.Drawing.Point(13, 86)
        Me.lstTerrainFiles.Name = "lstTerrainFiles"
        Me.lstTerrainFiles.Size = New System.Drawing.Size(578, 95)
        Me.lstTerrainFiles.TabIndex = 91
        Me.lstTerrainFiles.UseCompatibleStateImageBehavior = False
        Me.lstTerrainFiles.View = System.Windows.Forms.View.Details
        '
        'lblTerrainUnits
        '
        Me.lblTerrainUnits.AutoSize = True
        Me.lblTerrainUnits.Location = New System.Drawing.Point(412, 28)
        Me.lblTerrainUnits.Name = "lblTerrainUnits"
        Me.lblTerrainUnits.Size = New System.Drawing.Size(65, 13)
        Me.lblTerrainUnits.TabIndex = 90
        Me.lblTerrainUnits.Text = "Terrain units"
        '
        'cmbUnits
        '
        Me.cmbUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnits.FormattingEnabled = True
        Me.cmbUnits.Location = New System.Drawing.Point(483, 25)
        Me.cmbUnits.Name = "cmbUnits"
        Me.cmbUnits.Size = New System.Drawing.Size(80, 21)
        Me.cmbUnits.TabIndex = 89
        '
        'btnTerrainFile
        '
        Me.btnTerrainFile.BackColor = System.Drawing.Color.Transparent
        Me.btnTerrainFile.Image = CType(resources.GetObject("btnTerrainFile.Image"), System.Drawing.Image)
        Me.btnTerrainFile.Location = New System.Drawing.Point(597, 48)
        Me.btnTerrainFile.Name = "btnTerrainFile"
        Me.btnTerrainFile.Size = New System.Drawing.Size(24, 24)
        Me.btnTerrainFile.TabIndex = 87
        Me.btnTerrainFile.UseVisualStyleBackColor = False
        '
        'btnRemoveAll
        '
        Me.btnRemoveAll.BackColor = System.Drawing.Color.Transparent
        Me.btnRemoveAll.Image = CType(resources.GetObject("btnRemoveAll.Image"), System.Drawing.Image)
        Me.btnRemoveAll.Location = New System.Drawing.Point(597, 148)
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.btnRemoveAll.Size = New System.Drawing.Size(24, 24)
        Me.btnRemoveAll.TabIndex = 86
        Me.btnRemoveAll.UseVisualStyleBackColor = False
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.Transparent
        Me.btnRemove.Image = CType(resources.GetObject("btnRemove.Image"), System.Drawing.Image)
        Me.btnRemove.Location = New System.Drawing.Point(597, 108)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(24, 24)
        Me.btnRemove.TabIndex = 85
        Me.btnRemove.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(597, 78)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(24, 24)
        Me.btnAdd.TabIndex = 84
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'txtTerrainFile
        '
        Me.txtTerrainFile.Location = New System.Drawing.Point(106, 52)
        Me.txtTerrainFile.Name = "txtTerrainFile"
        Me.txtTerrainFile.Size = New System.Drawing.Size(457, 20)
        Me.txtTerrainFile.TabIndex = 10
        '
        'lblSelectFiles
        '
        Me.lblSelectFiles.AutoSize = True
        Me.lblSelectFiles.Location = New System.Drawing.Point(10, 55)
        Me.lblSelectFiles.Name = "lblSelectFiles"
        Me.lblSelectFiles.Size = New System.Drawing.Size(90, 13)
        Me.lblSelectFiles.TabIndex = 9
        Me.lblSelectFiles.Text = "Select terrain files"
        '
        'cmbFileFormat
        '
        Me.cmbFileFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFileFormat.FormattingEnabled = True
        Me.cmbFileFormat.Location = New System.Drawing.Point(106, 25)
        Me.cmbFileFormat.Name = "cmbFileFormat"
        Me.cmbFileFormat.Size = New System.Drawing.Size(80, 21)
        Me.cmbFileFormat.TabIndex = 8
        '
        'lblFileFormat
        '
        Me.lblFileFormat.AutoSize = True
        Me.lblFileFormat.Location = New System.Drawing.Point(10, 28)
        Me.lblFileFormat.Name = "lblFileFormat"
        Me.lblFileFormat.Size = New System.Drawing.Size(88, 13)
        Me.lblFileFormat.TabIndex = 7
        Me.lblFileFormat.Text = "Terrain file format"
        '
        'frmTerrain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(656, 346)
        Me.Controls.Add(Me.grpTerrainFiles)
        Me.Controls.Add(Me.grpSourceCoordinates)
        Me.Controls.Add(Me.grpSourceBaseHeight)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTerrain"
        Me.Text = "Terrain"
        Me.grpSourceBaseHeight.ResumeLayout(False)
        Me.grpSourceBaseHeight.PerformLayout()
        Me.grpSourceCoordinates.ResumeLayout(False)
        Me.grpSourceCoordinates.PerformLayout()
        Me.grpTerrainFiles.ResumeLayout(False)
        Me.grpTerrainFiles.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpSourceBaseHeight As System.Windows.Forms.GroupBox
    Friend WithEvents optSourceBaseHeightAERMAP As System.Windows.Forms.RadioButton
    Friend WithEvents optSourceBaseHeightManually As System.Windows.Forms.RadioButton
    Friend WithEvents txtSourceBaseHeight As System.Windows.Forms.TextBox
    Friend WithEvents grpSourceCoordinates As System.Windows.Forms.GroupBox
    Friend WithEvents lblUTMZone As System.Windows.Forms.Label
    Friend WithEvents txtUTMZone As System.Windows.Forms.TextBox
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents lblY As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents grpTerrainFiles As System.Windows.Forms.GroupBox
    Friend WithEvents lblSelectFiles As System.Windows.Forms.Label
    Friend WithEvents cmbFileFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblFileFormat As System.Windows.Forms.Label
    Friend WithEvents lblSourceBaseHeight_U As System.Windows.Forms.Label
    Friend WithEvents txtTerrainFile As System.Windows.Forms.TextBox
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnTerrainFile As System.Windows.Forms.Button
    Friend WithEvents lblTerrainUnits As System.Windows.Forms.Label
    Friend WithEvents cmbUnits As System.Windows.Forms.ComboBox
    Friend WithEvents lblDatum As System.Windows.Forms.Label
    Friend WithEvents cmbDatum As System.Windows.Forms.ComboBox
    Friend WithEvents lstTerrainFiles As System.Windows.Forms.ListView
End Class
