''' <summary>
''' Edits the run options held in the shared Options object. On load, the controls are filled from
''' Options. OK runs bCheckInput and, if it passes, copies the controls back into Options, flags the
''' options as defined and the input as not yet prepared, refreshes the menu, hides the main grid,
''' writes the options through frmMain and closes. The population box is usable only when land use
''' is not Rural, and the coordinate type list only when terrain is checked. Validation failures are
''' shown by one ErrorProvider that is cleared before each check.
''' </summary>
Public Class frmOptions
    ''' <summary>
    ''' Shared by load, OK and bCheckInput, so error markers stay on their controls until the next
    ''' Clear.
    ''' </summary>
    Dim errPrv As New ErrorProvider()

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            DefineToolTips()
            cmbUnits.Items.Clear()
            ' The lists are built from the enum names, so the strings saved in Options match a
            ' list entry when they are assigned back to Text.
            cmbUnits.Items.Add(Units.Metric.ToString)
            cmbUnits.Items.Add(Units.English.ToString)
            cmbUnits.Text = Options.sUnits

            cmbLandUse.Items.Clear()
            cmbLandUse.Items.Add(LandUse.Rural.ToString)
            cmbLandUse.Items.Add(LandUse.Urban.ToString)
            cmbLandUse.Text = Options.sLandUse

            cmbCoordinateType.Items.Clear()
            cmbCoordinateType.Items.Add(CoordinateTypes.UTM.ToString)
            cmbCoordinateType.Items.Add(CoordinateTypes.LATLON.ToString)
            cmbCoordinateType.Text = Options.sCoordinateType

            txtOutputDirectory.ReadOnly = True
            txtOutputDirectory.Text = Options.sOutputDirectory
            txtTitle.Text = Options.sRunTitle
            txtPopulation.Text = Options.iPopulation.ToString
            chkTerrain.Checked = Options.bUseTerrain
            cmbCoordinateType.Enabled = Options.bUseTerrain
            ' This applies the same Rural rule as cmbLandUse_SelectedIndexChanged, so the
            ' population box starts in the state that matches the loaded land use.
            If Options.sLandUse = LandUse.Rural.ToString Then
                txtPopulation.Enabled = False
            Else
                txtPopulation.Enabled = True
            End If
            chkDebug.Checked = Options.bDebug
            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            errPrv.Clear()

        Catch ex As Exception
            IssueErrorMessage("Error loading form options." & Environment.NewLine & ex.Message)
        End Try
    End Sub

    Private Sub DefineToolTips()
        Dim tpOptions As New ToolTip With {
            .IsBalloon = True,
            .ToolTipIcon = ToolTipIcon.Info,
            .ToolTipTitle = "Options tips",
            .BackColor = tipBkgColor
        }
        tpOptions.SetToolTip(Me.btnOk, "Save and close")
        tpOptions.SetToolTip(Me.btnClose, "Close without saving")
        tpOptions.SetToolTip(Me.btnOutputDirectory, "Choose the output directory")
        tpOptions.SetToolTip(Me.txtTitle, "Enter the run title.")
        tpOptions.SetToolTip(Me.txtPopulation, "Enter the population of the urban area." & Environment.NewLine & "Must be a number greater than 100.")
        tpOptions.Active = True
    End Sub

    Private Sub btnOutputDirectory_Click(sender As Object, e As EventArgs) Handles btnOutputDirectory.Click
        Dim oFb As New FolderBrowserDialog With {
            .Description = "Select the output directory",
            .ShowNewFolderButton = True
        }
        If oFb.ShowDialog = DialogResult.OK Then
            txtOutputDirectory.Text = oFb.SelectedPath
        End If
    End Sub

    Private Sub cmbLandUse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLandUse.SelectedIndexChanged
        If cmbLandUse.Text = LandUse.Rural.ToString Then
            txtPopulation.Enabled = False
        Else
            txtPopulation.Enabled = True
        End If
    End Sub

    Private Sub txtPopulation_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As _
                                    System.Windows.Forms.KeyPressEventArgs) Handles txtPopulation.KeyPress
        ' KeyChar is rebuilt from KeyAscii after the call, so whatever value the call leaves
        ' replaces the typed character. A value of 0 is treated as a rejected key and marked
        ' handled, so nothing is inserted.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtPopulation, False, False, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub FilterCharacters(ByRef ASCIICode As Short, ByVal tBox As TextBox)
        If ASCIICode >= 32 And ASCIICode <= 44 Then ASCIICode = 0
        If ASCIICode = 46 Or ASCIICode = 47 Then ASCIICode = 0
        If ASCIICode >= 58 And ASCIICode <= 64 Then ASCIICode = 0
        If ASCIICode >= 91 And ASCIICode <= 94 Then ASCIICode = 0
        If ASCIICode = 96 Then ASCIICode = 0
        If ASCIICode >= 123 Then ASCIICode = 0
    End Sub

    Private Sub chkTerrain_CheckedChanged(sender As Object, e As EventArgs) Handles chkTerrain.CheckedChanged
        ' Coordinate type matters only when terrain is used, so the list follows the checkbox.
        cmbCoordinateType.Enabled = chkTerrain.Checked
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        ' Markers from an earlier failed attempt are removed, so only the problems found now are
        ' flagged.
        errPrv.Clear()
        If bCheckInput() Then
            Options.sOutputDirectory = txtOutputDirectory.Text
            ' The path is stored with a trailing backslash, for example "C:\out" becomes
            ' "C:\out\", so file names can be appended directly.
            If Not Options.sOutputDirectory.EndsWith("\") Then _
                    Options.sOutputDirectory = Options.sOutputDirectory &
                                               "\"
            Options.sRunTitle = txtTitle.Text
            Options.sUnits = cmbUnits.Text
            Options.sLandUse = cmbLandUse.Text
            ' CInt cannot fail here, because bCheckInput has either validated an urban integer
            ' above 100 or replaced a non-integer rural entry with "0".
            Options.iPopulation = CInt(txtPopulation.Text)
            Options.sCoordinateType = cmbCoordinateType.Text
            Options.bUseTerrain = chkTerrain.Checked
            Options.bDebug = chkDebug.Checked
            ' Changed options make any earlier prepared input stale, so the flags are reset before
            ' the menu state is recalculated.
            InputDefined.bOptions = True
            InputDefined.bInputPrepared = False
            EnableDisableMenu()
            If frmMain.grdDisplay.Visible Then frmMain.grdDisplay.Visible = False

            frmMain.WriteOptions()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Every check runs, so all faulty fields get a marker in one pass. The result is True only
    ''' when no check assigned errMsg; the message text itself is not returned.
    ''' </summary>
    Private Function bCheckInput() As Boolean
        Dim errMsg As String = Nothing

        'check the output directory
        If txtOutputDirectory.Text.Trim() = String.Empty Then
            errMsg = "Specify the output directory."
            errPrv.SetError(txtOutputDirectory, errMsg)
        End If

        'check that the output directory exists
        If Not IO.Directory.Exists(txtOutputDirectory.Text) Then
            errMsg = "The output directory does not exist."
            errPrv.SetError(txtOutputDirectory, errMsg)
        End If

        'check the run title
        If txtTitle.Text.Trim() = String.Empty Then
            errMsg = "Specify a title for current simulation."
            errPrv.SetError(txtTitle, errMsg)
        End If

        'check the population
        Dim iPopulation As Integer
        If cmbLandUse.Text = LandUse.Urban.ToString Then
            ' Integers of 100 or less fail, so "100" fails and "101" passes; text such as "abc"
            ' fails because TryParse returns False.
            If Not Integer.TryParse(txtPopulation.Text, iPopulation) OrElse iPopulation <= 100 Then
                errMsg = "Specify a value > 100 for population."
                errPrv.SetError(txtPopulation, errMsg)
            End If
        Else
            ' For rural land use an empty (or non-integer) population becomes "0", so the CInt
            ' conversion when saving always gets a number.
            If Not Integer.TryParse(txtPopulation.Text, iPopulation) Then txtPopulation.Text = "0"
        End If

        Return errMsg Is Nothing
    End Function
End Class
