' Edits the terrain settings for one source: how the source base height is obtained, the source
' coordinates, the datum, the terrain file format and units, and a list of terrain files. On load
' the form copies the shared Terrain, Options and Source values into its controls and rebuilds the
' list view from Terrain.sTerrainFiles. A file is picked through an open-file dialog into a
' read-only text box, checked by bCheckLevel, then appended by AddLevel. The fields iListedFiles,
' iSel and sExtOld hold the row count, the selected row and the common extension, and every add or
' remove path has to keep them in step with the list, which also decides whether the format combo
' is locked. OK runs bCheckInput first and only then writes everything back to Terrain and asks
' the main form to redisplay it.
Option Strict Off
Option Explicit On

Public Class frmTerrain
    ''' <summary>
    ''' Number of rows the form believes lstTerrainFiles holds. It is taken from Terrain on load,
    ''' incremented by AddLevel, recounted from the list after a single removal and zeroed by Remove
    ''' all. Several handlers test it to lock or unlock the format and units combos.
    ''' </summary>
    Private iListedFiles As Integer
    ''' <summary>
    ''' Index of the selected list row, or -1 when no row is selected. btnRemove refuses to act
    ''' while it is negative.
    ''' </summary>
    Private iSel As Integer = -1
    ''' <summary>
    ''' Tells ListViewMakeRow whether to append a new row (True) or to overwrite the texts of row
    ''' iSel (False).
    ''' </summary>
    Private bAddTerrainFile As Boolean
    ''' <summary>
    ''' Full path of the last file chosen in the dialog. Its folder becomes the dialog's starting
    ''' folder the next time.
    ''' </summary>
    Private sSelectedTerrainFile As String = String.Empty
    ''' <summary>
    ''' Lower-case last three characters of the listed paths. vbNullString means no extension is
    ''' fixed yet, so the next accepted file sets it.
    ''' </summary>
    Private sExtOld As String = vbNullString
    ''' <summary>
    ''' One provider flags every invalid control with an icon. It is cleared at the start of each
    ''' Add and OK so that old marks do not persist.
    ''' </summary>
    Private errPrv As New ErrorProvider

    Private Sub frmTerrain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------
        ' Load the form
        '-----------------
        Try
            '
            ' Define tooltips
            '
            DefineToolTips()
            '
            ' Changing units ?
            '
            SetUnitsTerrain()
            '
            ' Datum
            '
            cmbDatum.Items.Clear()
            ' Only these two datums are offered. Setting Text to the stored name selects the
            ' matching item.
            cmbDatum.Items.Add(Datum.NAD83.ToString)
            cmbDatum.Items.Add(Datum.NAD27.ToString)
            cmbDatum.Text = Terrain.sDatum
            '
            ' Terrain file format
            '
            cmbFileFormat.Items.Clear()
            cmbFileFormat.Items.Add(TerrainFileFormat.DEM.ToString)
            cmbFileFormat.Items.Add(TerrainFileFormat.NED.ToString)
            ' Setting Text can raise SelectedIndexChanged while iListedFiles is still 0. The units
            ' state is therefore set explicitly below.
            cmbFileFormat.Text = Terrain.sTerrainFormat
            '
            ' Terrain units
            '
            cmbUnits.Items.Clear()
            cmbUnits.Items.Add(TerrainUnits.DECIMETERS.ToString)
            cmbUnits.Items.Add(TerrainUnits.DECAMETERS.ToString)
            cmbUnits.Items.Add(TerrainUnits.METERS.ToString)
            cmbUnits.Items.Add(TerrainUnits.FEET.ToString)
            cmbUnits.Items.Add(TerrainUnits.DECAFEET.ToString)
            cmbUnits.Items.Add(TerrainUnits.DECIFEET.ToString)
            cmbUnits.Text = Terrain.sUnits
            ' Units matter only for NED files, so the units combo starts enabled only when the
            ' stored format is NED.
            cmbUnits.Enabled = Terrain.sTerrainFormat = TerrainFileFormat.NED.ToString
            '
            ' Get source base elevation
            '
            optSourceBaseHeightManually.Checked = Terrain.bSourceBaseEntered
            txtSourceBaseHeight.Enabled = Terrain.bSourceBaseEntered
            ' With Option Strict Off the Double is tested as a Boolean, so a stored value of zero
            ' leaves the box empty rather than showing "0". The coordinate and zone lines below
            ' behave the same way.
            If Terrain.dSourceBaseHeight Then txtSourceBaseHeight.Text = Terrain.dSourceBaseHeight.ToString
            optSourceBaseHeightAERMAP.Checked = Terrain.bSourceBaseAERMAP
            ' Area sources cannot take their base height from AERMAP. The form therefore forces
            ' the manual option and enables the height box, whatever was stored.
            If Source.sSourceType = Sources.AREA.ToString Then
                optSourceBaseHeightAERMAP.Checked = False
                optSourceBaseHeightAERMAP.Enabled = False
                optSourceBaseHeightManually.Checked = True
                txtSourceBaseHeight.Enabled = True
            End If
            '
            ' Get source coordinates
            '
            If Options.sCoordinateType = CoordinateTypes.LATLON.ToString Then
                txtUTMZone.Visible = False
                lblUTMZone.Visible = False

                lblX.Text = "Longitude"
                lblY.Text = "Latitude"
            Else
                txtUTMZone.Visible = True
                lblUTMZone.Visible = True

                lblX.Text = "Easting"
                lblY.Text = "Northing"
            End If
            If Terrain.dSourceX Then txtX.Text = Terrain.dSourceX.ToString
            If Terrain.dSourceY Then txtY.Text = Terrain.dSourceY.ToString
            If Terrain.iSourceUTM Then txtUTMZone.Text = Terrain.iSourceUTM.ToString

            ' The path can only arrive through the file dialog or by selecting a row, never by
            ' typing.
            txtTerrainFile.ReadOnly = True
            '
            ' Initialise to the levels already specified
            '
            InitialiseListView()

            ' LoadTerrainFiles sets iListedFiles, so the format lock below must come after it. A
            ' non-empty list fixes the format.
            LoadTerrainFiles()

            If iListedFiles > 0 Then
                cmbFileFormat.Enabled = False
            Else
                cmbFileFormat.Enabled = True
            End If

            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            errPrv.Clear()

        Catch ex As Exception
            '
            ' Abort
            '
            IssueErrorMessage("Error loading form terrain." & Environment.NewLine & ex.Message)
            ' On any failure the message is shown and the form stays open with whatever controls
            ' were filled before the exception.
            Exit Sub
        End Try
    End Sub

    Private Sub DefineToolTips()
        '-------------------
        ' Set tooltipds
        '-------------------
        Dim toolTipF As New ToolTip

        With toolTipF
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .ToolTipTitle = "Terrain tips"
            .BackColor = tipBkgColor

            .SetToolTip(btnOk, "Save and close")
            .SetToolTip(btnClose, "Close without saving")
            .SetToolTip(btnTerrainFile, "Click to select a terrain file")
            .SetToolTip(btnAdd, "Click to add the selected terrain file to the list")
            .SetToolTip(btnRemove, "Click to remove the selected terrain file from the list")
            .SetToolTip(btnRemoveAll, "Click to remove all the terrain files from the list")
            .SetToolTip(txtSourceBaseHeight, "Enter the source base height." & Environment.NewLine & _
                                             "Must be a non negative number.")
            .SetToolTip(txtX, "Enter the source coordinate." & Environment.NewLine & _
                              "Longitude or UTM Easting.")
            .SetToolTip(txtY, "Enter the source coordinate." & Environment.NewLine & _
                              "Latitude or UTM Northing.")
            .SetToolTip(txtUTMZone, "Enter the source UTM zone." & Environment.NewLine & _
                                    "Integer number from 1 to 60.")
            .SetToolTip(cmbFileFormat, "Select NED for GeoTIFF files, DEM for Digital Elevation Model files with any resolution.")
            .SetToolTip(cmbUnits, "Terrain units. Needed only for NED (GeoTIFF) files.")
            .Active = True
        End With
    End Sub


    Private Sub cmbFileFormat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFileFormat.SelectedIndexChanged
        If iListedFiles = 0 Then cmbUnits.Enabled = cmbFileFormat.Text = TerrainFileFormat.NED.ToString
    End Sub

    Private Sub optSourceBaseHeightManually_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSourceBaseHeightManually.CheckedChanged
        txtSourceBaseHeight.Enabled = optSourceBaseHeightManually.Checked
    End Sub

    Private Sub optSourceBaseHeightAERMAP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSourceBaseHeightAERMAP.CheckedChanged
        txtSourceBaseHeight.Enabled = Not optSourceBaseHeightAERMAP.Checked
    End Sub

    Private Sub SetUnitsTerrain()
        '------------------------------------------
        ' Set units of measure of terrain section
        '------------------------------------------
        If Options.sUnits = Units.English.ToString Then
            lblSourceBaseHeight_U.Text = EnglishUnitsTable(Variables.Height.ToString)
        Else
            lblSourceBaseHeight_U.Text = MetricUnitsTable(Variables.Height.ToString)
        End If
    End Sub

    Private Sub ListViewMakeColumnHeaders(ByVal lvw As ListView, ByVal ParamArray header_info() As Object)
        '------------------------------------------------------------------
        ' Make a ListView control's column headers.
        ' Pass this routine triples of column header text, width, 
        ' and alignment.
        '------------------------------------------------------------------
        ' Create the column headers.
        lvw.Columns.Clear()
        ' The arguments must come in groups of three (text, width, alignment), read by stepping
        ' three at a time. For example, the single triple "Terrain file", 500, Left makes one
        ' 500-pixel column.
        For i As Integer = header_info.GetLowerBound(0) To header_info.GetUpperBound(0) Step 3
            lvw.Columns.Add(CType(header_info(i), System.String), _
                CType(header_info(i + 1), System.Int32), _
                CType(header_info(i + 2), HorizontalAlignment))
        Next i
    End Sub

    Private Sub ListViewMakeRow(ByVal lvw As ListView, _
        ByVal item_title As String, _
        ByVal ParamArray subitem_titles() As String)
        '------------------------------------------------------------------
        ' Make a new item for the ListView control.
        ' Return the item.
        '------------------------------------------------------------------
        ' Make a new item and add any subitems.
        Dim new_item As ListViewItem

        ' When adding, a new row is appended. Otherwise row iSel is rewritten in place, so iSel
        ' must be a valid index in that case.
        If bAddTerrainFile Then
            new_item = lvw.Items.Add(item_title)
        Else
            new_item = lvw.Items(iSel)
            new_item.Text = item_title
        End If
        new_item.UseItemStyleForSubItems = False
        For i As Integer = subitem_titles.GetLowerBound(0) To subitem_titles.GetUpperBound(0)
            If bAddTerrainFile Then
                new_item.SubItems.Add(subitem_titles(i))
            Else
                ' SubItems(0) is the row's own text, so the subitem for argument i sits at index i
                ' + 1.
                new_item.SubItems(i + 1).Text = subitem_titles(i)
            End If
        Next i
    End Sub

    Private Sub InitialiseListView()
        '-----------------------------------
        ' Initialise layout
        '-----------------------------------
        Dim lstview As ListView = lstTerrainFiles

        lstview.Items.Clear()

        lstview.AllowColumnReorder = True
        lstview.FullRowSelect = True
        lstview.LabelEdit = True
        lstview.View = View.Details
        lstview.MultiSelect = False
        lstview.GridLines = True
        lstview.Anchor = System.Windows.Forms.AnchorStyles.None

        '
        ' Make the column headers.
        '
        ListViewMakeColumnHeaders(lstTerrainFiles, _
            "Terrain file", 500, HorizontalAlignment.Left)

    End Sub

    Private Sub AddLevel()
        '-------------------------------------------
        ' Add level to ListView
        '-------------------------------------------

        ' Indicate that we are adding a terrain file.
        bAddTerrainFile = True
        ' The count rises before the row is added, so it already includes the new row when the
        ' Remove buttons are enabled below.
        If bAddTerrainFile Then iListedFiles += 1

        ' Add it.
        ListViewMakeRow(lstTerrainFiles, txtTerrainFile.Text)

        If iListedFiles > 0 Then
            btnRemove.Enabled = True
            btnRemoveAll.Enabled = True
        End If

    End Sub

    Private Sub lstTerrainFiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTerrainFiles.SelectedIndexChanged
        ' The event also fires when a row is deselected, so the index is reset first and only set
        ' again if a row is still selected.
        iSel = -1
        If lstTerrainFiles.SelectedIndices.Count > 0 Then
            iSel = lstTerrainFiles.SelectedIndices(0)
            ' Copying the path into the text box is what lets btnRemove act on this row. Pressing
            ' Add with it would be rejected as a duplicate.
            txtTerrainFile.Text = lstTerrainFiles.Items(iSel).SubItems(0).Text
        End If
    End Sub

    Sub LoadTerrainFiles()
        '--------------------------------------------------
        ' Initialise controls to those already specified
        '--------------------------------------------------
        Dim i As Integer

        lstTerrainFiles.Items.Clear()

        iListedFiles = Terrain.iTerrainFiles

        ' The integer count is tested as a Boolean here, so any nonzero count rebuilds the rows.
        If iListedFiles Then

            ' Rows are appended, never rewritten, while the stored files are reloaded.
            bAddTerrainFile = True
            For i = 0 To iListedFiles - 1
                ListViewMakeRow(lstTerrainFiles, Terrain.sTerrainFiles(i))
            Next i
            ' This takes the last three characters of the first stored path in lower case, as
            ' bCheckLevel does, e.g. "C:\t\a.TIF" gives "tif". Later adds are compared against it.
            sExtOld = Terrain.sTerrainFiles(0).Substring(Terrain.sTerrainFiles(0).Length - 3).ToLower
            btnRemoveAll.Enabled = True
            btnRemove.Enabled = True
        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        '---------------------------------------------
        ' Add terrain file. Check for errors first.
        '---------------------------------------------

        errPrv.Clear()

        ' A file is added only when every check passes. Once any file is listed, the format combo
        ' is locked so the list cannot mix formats.
        If bCheckLevel() Then
            AddLevel()
            If iListedFiles > 0 Then
                cmbFileFormat.Enabled = False
            Else
                cmbFileFormat.Enabled = True
            End If
        End If

    End Sub

    Private Function bCheckLevel() As Boolean
        '-----------------------
        ' Check input values
        '-----------------------
        Dim sError As String = Nothing
        Dim iPos As Integer
        Dim i As Integer
        Dim bLevelFound As Boolean
        Dim sExt As String

        ' An empty box stops the checks at once, because the later steps need a path.
        If txtTerrainFile.Text.Trim = String.Empty Then
            sError = "Select a terrain file."
            errPrv.SetError(txtTerrainFile, sError)
        Else
            '
            ' Check if level already in listview
            '
            bLevelFound = False
            If iListedFiles > 0 Then
                For i = 0 To iListedFiles - 1
                    ' The duplicate test is an exact, case-sensitive text match against every
                    ' listed row.
                    If lstTerrainFiles.Items(i).SubItems(0).Text = txtTerrainFile.Text.Trim Then
                        bLevelFound = True
                        Exit For
                    End If
                Next i
            End If
            If bLevelFound Then
                sError = "Terrain file already in list."
                errPrv.SetError(txtTerrainFile, sError)
            Else
                '
                ' Check that extension is all the same
                '
                iPos = txtTerrainFile.Text.Trim.Length
                ' Takes the last three characters of the trimmed path in lower case, e.g.
                ' "D:\x\b.TIF" gives "tif".
                sExt = (txtTerrainFile.Text.Trim.Substring(iPos - 3)).ToLower
                If sExtOld <> vbNullString Then
                    ' Example: after "a.dem" has set sExtOld to "dem", the path "b.tif" gives
                    ' "tif" and is refused. A second ".dem" path passes and keeps "dem".
                    If sExt <> sExtOld Then
                        sError = "Files in list must have the same extension."
                        errPrv.SetError(txtTerrainFile, sError)
                    Else
                        sExtOld = sExt
                    End If
                Else
                    ' The first file in an empty list fixes the extension, and it does so before
                    ' AddLevel actually adds the row.
                    sExtOld = sExt
                End If

            End If
        End If
        ' Any check that set a message makes the result False.
        If sError = vbNullString Then
            Return True
        Else
            Return False
        End If

    End Function
    
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        '-------------------
        ' Remove a level
        '-------------------

        If txtTerrainFile.Text.Trim = String.Empty OrElse iSel < 0 Then
            MessageBox.Show("Select the terrain file to remove.", "AERSCREEN Easy", MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
            Exit Sub
        End If

        ' The row is removed by index, and the count is then taken from the list itself instead of
        ' being decremented.
        lstTerrainFiles.Items(iSel).Remove()
        iListedFiles = lstTerrainFiles.Items.Count
        '
        ' No levels left
        '
        If iListedFiles = 0 Then
            btnRemove.Enabled = False
            btnRemoveAll.Enabled = False
            ' With the list empty, the extension lock is released so the next file may have any
            ' extension.
            sExtOld = vbNullString
        End If
        iSel = -1
        txtTerrainFile.Text = String.Empty

        If iListedFiles > 0 Then
            cmbFileFormat.Enabled = False
        Else
            cmbFileFormat.Enabled = True
        End If

    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click
        '---------------------
        ' Remove all levels
        '---------------------

        If iListedFiles = 0 Then
            MessageBox.Show("There are no files to remove.", String.Empty, MessageBoxButtons.OK, _
                      MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Any answer other than No clears the list. With Yes/No buttons that means only Yes.
        If MessageBox.Show("Remove all files ?.", _
                         String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.No Then
            lstTerrainFiles.Items.Clear()
            btnRemove.Enabled = False
            btnRemoveAll.Enabled = False
            ' Resets all the list state at once (rows, selection, count, format lock and
            ' extension), matching what the form looks like with no stored files.
            btnAdd.Enabled = True
            txtTerrainFile.Text = String.Empty
            iSel = -1
            iListedFiles = 0
            cmbFileFormat.Enabled = True
            sExtOld = vbNullString
        End If

    End Sub

    Private Sub btnOutputDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTerrainFile.Click
        GetTerrainFile()
    End Sub

    Private Sub GetTerrainFile()
        Dim ofd As New OpenFileDialog
        Dim sResult As DialogResult
        Dim sDefaultFolder As String
        Dim sTitle As String

        Dim sExt As String
        ' Any format text other than DEM gets the .tif filter, so the dialog lists only files of
        ' the chosen format.
        If cmbFileFormat.Text = TerrainFileFormat.DEM.ToString Then
            sExt = "*.dem"
        Else
            sExt = "*.tif"
        End If
        sTitle = "AERSCREEN Easy terrain file (" & sExt & ")|" & sExt
        ofd.Filter = sTitle
        ofd.CheckFileExists = True

        ' Before any pick the dialog starts in the application folder. After a pick it reopens in
        ' the folder of the last file chosen.
        If sSelectedTerrainFile = String.Empty Then
            ofd.InitialDirectory = ProgramInfo.sApplicationFolder
        Else
            sDefaultFolder = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(sSelectedTerrainFile))
            ofd.InitialDirectory = sDefaultFolder
        End If

        sResult = ofd.ShowDialog(Me)

        ' Cancel leaves the text box and sSelectedTerrainFile unchanged. A chosen file only fills
        ' the box, and Add must still be pressed.
        If sResult = System.Windows.Forms.DialogResult.OK Then
            sSelectedTerrainFile = ofd.FileName
            txtTerrainFile.Text = sSelectedTerrainFile
            ofd = Nothing
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        errPrv.Clear()
        ' Nothing is written to Terrain unless every check passes. The form then stays open with
        ' the offending controls flagged.
        If bCheckInput() Then
            Terrain.bSourceBaseEntered = optSourceBaseHeightManually.Checked
            Terrain.bSourceBaseAERMAP = optSourceBaseHeightAERMAP.Checked
            If Terrain.bSourceBaseEntered Then
                Terrain.dSourceBaseHeight = CDbl(txtSourceBaseHeight.Text)
            Else
                ' When AERMAP supplies the base height, the stored manual height is reset to zero.
                Terrain.dSourceBaseHeight = 0
            End If
            '
            ' Get source coordinates
            '
            Terrain.dSourceX = CDbl(txtX.Text)
            Terrain.dSourceY = CDbl(txtY.Text)
            ' The zone is stored only in UTM mode, so in latitude/longitude mode the previous zone
            ' is kept. The 1 to 60 check in bCheckInput keeps CByte from overflowing.
            If Options.sCoordinateType = CoordinateTypes.UTM.ToString Then Terrain.iSourceUTM = CByte(CInt(txtUTMZone.Text))
            '
            ' Datum
            '
            Terrain.sDatum = cmbDatum.Text
            '
            ' File format (.dem / .tif)
            '
            Terrain.sTerrainFormat = cmbFileFormat.Text
            '
            ' Units 
            '
            Terrain.sUnits = cmbUnits.Text
            '
            ' Terrain files
            ' 
            Terrain.iTerrainFiles = CType(iListedFiles, Short)
            ' The array is resized to exactly the listed count. With no files ReDim to -1 yields
            ' an empty array.
            ReDim Terrain.sTerrainFiles(iListedFiles - 1)

            For i As Int32 = 1 To iListedFiles
                ' Paths are copied in the list's current display order.
                Terrain.sTerrainFiles(i - 1) = lstTerrainFiles.Items(i - 1).SubItems(0).Text
            Next i

            ' Marking terrain as defined while clearing bInputPrepared means the prepared input
            ' must be rebuilt before the next run.
            InputDefined.bTerrain = True
            InputDefined.bInputPrepared = False
            EnableDisableMenu()
            If frmMain.grdDisplay.Visible Then frmMain.grdDisplay.Visible = False
            ' The grid is hidden before the main form writes the terrain summary, and the dialog
            ' then closes.
            frmMain.WriteTerrain()
            Me.Close()
        End If
    End Sub


    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Function bCheckInput() As Boolean
        '-----------------------
        ' Check input values
        '-----------------------
        Dim sError As String = Nothing
        Dim i As Integer, sExt As String

        '
        ' Source base height
        '
        If optSourceBaseHeightManually.Checked Then
            ' OrElse keeps CDbl away from empty or non-numeric text.
            If txtSourceBaseHeight.Text.Trim = String.Empty OrElse Not IsNumeric(txtSourceBaseHeight.Text) OrElse CDbl(txtSourceBaseHeight.Text) < 0 Then
                sError = "Insert a non-negative value for the source base height."
                errPrv.SetError(txtSourceBaseHeight, sError)
            End If
        End If
        '
        ' Coordinates
        '
        If Options.sCoordinateType = CoordinateTypes.LATLON.ToString Then
            ' Longitude must be within -180 to +180 and latitude within -90 to +90. Eastings and
            ' northings only need to be numeric.
            If txtX.Text.Trim = String.Empty OrElse Not IsNumeric(txtX.Text) OrElse CDbl(txtX.Text) < -180 OrElse CDbl(txtX.Text) > +180 Then
                sError = "Insert a value between -180 and +180 for longitude."
                errPrv.SetError(txtX, sError)
            End If
            If txtY.Text.Trim = String.Empty OrElse Not IsNumeric(txtY.Text) OrElse CDbl(txtY.Text) < -90 OrElse CDbl(txtY.Text) > +90 Then
                sError = "Insert a value between -90 and +90 for latitude."
                errPrv.SetError(txtY, sError)
            End If
        Else
            If txtX.Text.Trim = String.Empty OrElse Not IsNumeric(txtX.Text) Then
                sError = "Insert a numeric value for Easting."
                errPrv.SetError(txtX, sError)
            End If
            If txtY.Text.Trim = String.Empty OrElse Not IsNumeric(txtY.Text) Then
                sError = "Insert a numeric value for Northing."
                errPrv.SetError(txtY, sError)
            End If
            ' The zone must be numeric and between 1 and 60. That range lets btnOk convert it to a
            ' Byte.
            If txtUTMZone.Text.Trim = String.Empty OrElse Not IsNumeric(txtUTMZone.Text) OrElse CInt(txtUTMZone.Text) < 1 OrElse CInt(txtUTMZone.Text) > 60 Then
                sError = "Insert an integer value between 1 and 60 for UTM zone."
                errPrv.SetError(txtUTMZone, sError)
            End If
        End If
        '
        ' Terrain files
        ' 
        
        If Options.bUseTerrain Then
            If iListedFiles <= 0 Then
                sError = "At least a terrain file must be listed."
                errPrv.SetError(txtTerrainFile, sError)
            Else
                For i = 1 To iListedFiles
                    sExt = "dem"
                    If cmbFileFormat.Text = TerrainFileFormat.NED.ToString Then sExt = "tif"

                    ' Unlike bCheckLevel, this uses the real extension with its dot in lower case.
                    ' For example, "a.TIF" gives ".tif", which passes for NED but fails for DEM.
                    If IO.Path.GetExtension(lstTerrainFiles.Items(i - 1).SubItems(0).Text).ToLower <> "." & sExt Then
                        sError = "All terrain files must be of the specified format."
                        errPrv.SetError(txtTerrainFile, sError)
                        Exit For
                    End If
                Next i
            End If
        End If

        ' If a check set a message, no Return runs, so the function yields the Boolean default,
        ' False.
        If sError = vbNullString Then Return True

    End Function


    Private Sub txtSourceBaseHeight_KeyPress(ByVal eventSender As System.Object, _
                                             ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                                             Handles txtSourceBaseHeight.KeyPress
        '
        ' Numbers only.
        ' Non negative
        '
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' The key code is passed to AccettaSoloNumeri with txtSourceBaseHeight and three flags. If
        ' KeyAscii comes back as zero, the key is suppressed through Handled. Otherwise the
        ' possibly changed character replaces the typed one.
        AccettaSoloNumeri(KeyAscii, txtSourceBaseHeight, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtX_KeyPress(ByVal eventSender As System.Object, _
                              ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                              Handles txtX.KeyPress
        '
        ' Numbers only.
        ' Allow negative
        '
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' Same filtering as the base height box, but with the first flag set to True for the
        ' coordinate.
        AccettaSoloNumeri(KeyAscii, txtX, True, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

   
    Private Sub txtY_KeyPress(ByVal eventSender As System.Object, _
                              ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                              Handles txtY.KeyPress
        '
        ' Numbers only.
        ' Allow negative
        '
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' Same call as txtX, so latitude and northing are filtered in the same way as longitude
        ' and easting.
        AccettaSoloNumeri(KeyAscii, txtY, True, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    Private Sub txtUTMZone_KeyPress(ByVal eventSender As System.Object, _
                                    ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                                    Handles txtUTMZone.KeyPress
        '
        ' Numbers only.
        ' Non negative int
        '
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' All three flags are False for the zone. The range itself is checked later by
        ' bCheckInput.
        AccettaSoloNumeri(KeyAscii, txtUTMZone, False, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
