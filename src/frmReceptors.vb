''' <summary>
''' Dialog for editing the shared receptor settings, which live on the global Receptors object:
''' minimum distance to ambient air, maximum distance to probe, optional flagpole height and up to
''' ten discrete receptor distances. Load copies Receptors into the controls, and the check boxes
''' enable or disable their dependent fields. Keypress handlers filter the numeric text boxes
''' through AccettaSoloNumeri. OK first runs bCheckInput, snaps the probe distance down to a
''' multiple of 25 and validates again, then writes everything back to Receptors, updates
''' InputDefined, calls EnableDisableMenu and frmMain.WriteReceptors, and closes. Close discards any
''' edits.
''' </summary>
Public Class frmReceptors

#Region "Declarations"
    ''' <summary>
    ''' Marks invalid fields next to their controls; bCheckInput and CheckDiscreteReceptor set the
    ''' marks, and Load and OK clear them so no mark from an earlier attempt remains.
    ''' </summary>
    Private errPrv As New ErrorProvider
    ''' <summary>
    ''' Factors that convert a discrete distance to meters, indexed by cmbUnits.SelectedIndex; they
    ''' line up with the order Load adds the items (meters, feet, kilometers, miles), so 3 km
    ''' becomes 3 * 1000 = 3000 before being compared with the distance limits.
    ''' </summary>
    Private dCnv As Double() = New Double() {1, 0.3048, 1000, 1609.344}
#End Region

#Region "Form events"
    ''' <summary>
    ''' Any exception while filling the controls is caught and reported through IssueErrorMessage,
    ''' so the form still opens with whatever was filled before the failure.
    ''' </summary>
    Private Sub frmReceptors_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Loads form.
        Try
            ' Defines tooltips.
            DefineToolTips()
            ' Sets the unit labels before the fields are filled; this step does not depend on the
            ' stored values.
            SetUnitsReceptors()
            ' Setting Checked can raise chkFlagpole_CheckedChanged, but the height box is also
            ' enabled explicitly on the next line, so its state matches the stored flag either
            ' way.
            chkFlagpole.Checked = Receptors.bFlagpole
            txtFlagpoleHeight.Enabled = Receptors.bFlagpole
            chkDiscreteReceptors.Checked = Receptors.bUseDiscreteReceptors
            EnableDisableDiscreteReceptors(Receptors.bUseDiscreteReceptors)
            ' The combo is rebuilt on each load in a fixed order, because that order is what lets
            ' dCnv be indexed by SelectedIndex.
            cmbUnits.Items.Clear()
            cmbUnits.Items.Add(DistanceUnits.meters.ToString)
            cmbUnits.Items.Add(DistanceUnits.feet.ToString)
            cmbUnits.Items.Add(DistanceUnits.kilometers.ToString)
            cmbUnits.Items.Add(DistanceUnits.miles.ToString)
            ' Assigned after the items exist, so a stored unit name that matches an item also
            ' selects it and gives SelectedIndex a value that dCnv can use.
            cmbUnits.Text = Receptors.sDistanceUnits
            ' With a count of zero the ten receptor boxes keep their designer text, and the
            ' dDistance array is not read.
            If Receptors.iDiscreteReceptors > 0 Then FillDiscreteReceptorsFields()
            txtMinimumDistance.Text = Receptors.dMinimumDistanceToAmbientAir.ToString
            txtDistanceToProbe.Text = Receptors.dProbeDistance.ToString
            txtFlagpoleHeight.Text = Receptors.dFlagpoleHeight.ToString
            ' Clears error provider.
            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            ' Clearing here removes any mark left from an earlier session of the form, so it opens
            ' with no error icons.
            errPrv.Clear()
        Catch ex As Exception
            IssueErrorMessage("Error loading form receptors." & Environment.NewLine & ex.Message)
        End Try
    End Sub


#End Region

#Region "Controls events"
    ''' <summary>
    ''' Only enables or disables the height box; its text is kept, and it is ignored on save while
    ''' unchecked.
    ''' </summary>
    Private Sub chkFlagpole_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFlagpole.CheckedChanged
        txtFlagpoleHeight.Enabled = chkFlagpole.Checked
    End Sub
    ''' <summary>
    ''' Unchecking only disables the ten boxes and keeps their values; on save an unchecked box sets
    ''' the receptor count to zero.
    ''' </summary>
    Private Sub chkDiscreteReceptors_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDiscreteReceptors.CheckedChanged
        EnableDisableDiscreteReceptors(chkDiscreteReceptors.Checked)
    End Sub
    ''' <summary>
    ''' Enabled state is the only thing changed; the text in each box is left as it is.
    ''' </summary>
    Private Sub EnableDisableDiscreteReceptors(ByVal bEnabled As Boolean)
        txtRec1.Enabled = bEnabled
        txtRec2.Enabled = bEnabled
        txtRec3.Enabled = bEnabled
        txtRec4.Enabled = bEnabled
        txtRec5.Enabled = bEnabled
        txtRec6.Enabled = bEnabled
        txtRec7.Enabled = bEnabled
        txtRec8.Enabled = bEnabled
        txtRec9.Enabled = bEnabled
        txtRec10.Enabled = bEnabled

    End Sub
#End Region

#Region "Keyboard controls"
    ''' <summary>
    ''' AccettaSoloNumeri receives the key code by reference along with the box and three flags, and
    ''' may change it; every other KeyPress handler below follows this same pattern with its own
    ''' box.
    ''' </summary>
    Private Sub txtMinimumDistance_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimumDistance.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtMinimumDistance, False, True, False)
        ' Writes the possibly changed code back, so a substitution made by AccettaSoloNumeri
        ' reaches the text box.
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A code of 0 returned from AccettaSoloNumeri means reject; setting Handled stops the
        ' character from being entered.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtDistanceToProbe_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDistanceToProbe.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtDistanceToProbe, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtFlagpoleHeight_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFlagpoleHeight.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtFlagpoleHeight, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec1.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec1, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec2, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec3, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec4.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec4, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec5, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec6_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec6.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec6, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec7.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec7, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec8.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec8, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec9_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec9.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec9, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtRec10_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRec10.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRec10, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region

#Region "Buttons"

    ''' <summary>
    ''' Leaves Receptors untouched, so the next Load shows the last saved values again.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Nothing is saved unless bCheckInput passes; on success the values are written back, the main
    ''' form is updated and the dialog closes.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnOk.Click

        ' Checks input.
        errPrv.Clear()
        ' Clearing first means only problems found in this attempt stay marked.
        If bCheckInput() Then
            ' Check if maximum distance to probe value is a multiple of 25 m.
            Dim dDistancetoProbe As Double = CDbl(txtDistanceToProbe.Text)
            Dim dRoundedDistance As Double
            ' Int takes the floor, so the value is rounded down, not to the nearest multiple: 5010
            ' gives 200 * 25 = 5000, 5049 still gives 5000, and 20 gives 0.
            dRoundedDistance = Int(dDistancetoProbe / 25) * 25
            ' Exact multiples such as 5000 skip the prompt and go straight to saving.
            If dDistancetoProbe <> dRoundedDistance Then
                txtDistanceToProbe.Text = dRoundedDistance.ToString
                ' The rounded value is already in the box before the question is asked, so
                ' answering No keeps it there and leaves the dialog open without saving.
                If MessageBox.Show("The maximum distance to probe has been" & Chr(13) & Chr(10) & _
                         "changed to the closest multiple of 25 m." & Chr(13) & Chr(10) & _
                         "Do you want to continue ?", "AERSCREEN Easy", _
                         MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
                ' The rounded value (0 below 25 m) is checked again against the other limits.
                If Not bCheckInput() Then Exit Sub
            End If
            ' Saves receptors data in global variables.
            Receptors.bFlagpole = chkFlagpole.Checked
            ' The height is read only when the box is checked; when unchecked, 0 is stored
            ' whatever the text says.
            If chkFlagpole.Checked Then
                Receptors.dFlagpoleHeight = CDbl(txtFlagpoleHeight.Text)
            Else
                Receptors.dFlagpoleHeight = 0
            End If
            Receptors.dMinimumDistanceToAmbientAir = CDbl(txtMinimumDistance.Text)
            Receptors.dProbeDistance = CDbl(txtDistanceToProbe.Text)
            ' Units and distances are stored only when discrete receptors are used; otherwise the
            ' count is reset to 0 and the units fall back to meters.
            If chkDiscreteReceptors.Checked Then
                Receptors.bUseDiscreteReceptors = True
                ' The distances are stored in these units, not converted, so the units must be
                ' saved with them for Load and later consumers to read them correctly.
                Receptors.sDistanceUnits = cmbUnits.Text
                ' bCheckInput has already confirmed that every non-blank receptor box is numeric,
                ' so the CDbl calls in GetDistances cannot fail on text.
                GetDistances()
            Else
                ' Only the count is reset; dDistance keeps its old contents, and Load skips it
                ' because the count is 0.
                Receptors.bUseDiscreteReceptors = False
                Receptors.iDiscreteReceptors = 0
                Receptors.sDistanceUnits = DistanceUnits.meters.ToString
            End If
            ' The flags are set before EnableDisableMenu, so the menu is rebuilt from the new
            ' state, with receptors defined and the prepared input cleared.
            InputDefined.bReceptors = True
            InputDefined.bInputPrepared = False
            EnableDisableMenu()
            ' The grid is hidden before WriteReceptors, so it does not stay on screen showing
            ' output built from the previous settings.
            If frmMain.grdDisplay.Visible Then frmMain.grdDisplay.Visible = False
            ' writes receptors data in  output file information table.
            frmMain.WriteReceptors()
            ' Closes form.
            Me.Close()
        End If
    End Sub
#End Region

#Region "Procedures"

    ''' <summary>
    ''' Builds one balloon tooltip shared by the buttons and the three main fields; the receptor
    ''' boxes get no tips.
    ''' </summary>
    Private Sub DefineToolTips()
        ' Defines tooltips.
        Dim ttInfo As New ToolTip() With {.IsBalloon = True, .ToolTipIcon = ToolTipIcon.Info, .ToolTipTitle = "Receptors tips", .BackColor = tipBkgColor}
        ttInfo.SetToolTip(btnOk, "Save and close")
        ttInfo.SetToolTip(btnClose, "Close without saving")
        ' The wording matches the checks in bCheckInput: the minimum distance must be numeric and
        ' meet the source-type limit, the flagpole height must be above zero.
        ttInfo.SetToolTip(txtMinimumDistance, "Enter the minimum distance to ambient air." & Environment.NewLine & _
                                            "Must be a non negative number.")
        ttInfo.SetToolTip(txtDistanceToProbe, "Enter the maximum distance to probe (multiple of 25 m)." & Environment.NewLine & _
                                              "Default is 5000 m for flat terrain and 10000 m for complex terrain.")
        ttInfo.SetToolTip(txtFlagpoleHeight, "Enter the receptors flagpole height." & Environment.NewLine & _
                                             "Must be a positive number.")
        ttInfo.Active = True
    End Sub

    ''' <summary>
    ''' Both branches take the distance labels from MetricUnitsTable; only the flagpole height label
    ''' changes with Options.sUnits.
    ''' </summary>
    Private Sub SetUnitsReceptors()
        ' Sets units of distances and heights.
        If Options.sUnits = Units.English.ToString Then
            ' Distances show the metric label here too, matching the meters that the 25 m rounding
            ' and the dCnv conversion assume.
            lblMinimumDistance_U.Text = MetricUnitsTable.Item(Variables.Distance.ToString)
            lblDistanceToProbe_U.Text = MetricUnitsTable.Item(Variables.Distance.ToString)
            lblFlagpoleHeight_U.Text = EnglishUnitsTable.Item(Variables.Height.ToString)
        Else
            lblMinimumDistance_U.Text = MetricUnitsTable.Item(Variables.Distance.ToString)
            lblDistanceToProbe_U.Text = MetricUnitsTable.Item(Variables.Distance.ToString)
            lblFlagpoleHeight_U.Text = MetricUnitsTable.Item(Variables.Height.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Runs every check without stopping at the first failure, so each bad field gets its own mark;
    ''' sMsg holds the last message set, and a Nothing result means no check failed.
    ''' </summary>
    Private Function bCheckInput() As Boolean
        ' Checks input.
        Dim sMsg As String = Nothing
        ' Check minimum distance to ambient air field.
        If txtMinimumDistance.Text.Trim = String.Empty OrElse Not IsNumeric(txtMinimumDistance.Text) Then
            sMsg = "Insert a non-negative value for the minimum distance to ambient air."
            errPrv.SetError(txtMinimumDistance, sMsg)
        ElseIf Source.sSourceType <> Sources.VOLUME.ToString Then
            ' For non-volume sources a value under 1 is rejected, and exactly 1 is accepted.
            If CDbl(txtMinimumDistance.Text) < 1 Then
                sMsg = "The minimum distance to ambient air for current source type must be greater than 1 m."
                errPrv.SetError(txtMinimumDistance, sMsg)
            End If
        Else
            ' For volume sources the lower limit grows with the source's initial lateral
            ' dimension: with 4 m it is 2.15 * 4 + 1.1 = 9.7, which the message shows as 9.7.
            Dim dMinDist As Double = 2.15 * Source.dInitialLateralDimension + 1.1
            If CDbl(txtMinimumDistance.Text) < dMinDist Then
                sMsg = "The minimum distance to ambient air for current source type must be greater than " & dMinDist.ToString("F1") & " m."
                errPrv.SetError(txtMinimumDistance, sMsg)
            End If
        End If
        ' Checks probe distance specified by the user
        If txtDistanceToProbe.Text.Trim = String.Empty OrElse Not IsNumeric(txtDistanceToProbe.Text) OrElse CDbl(txtDistanceToProbe.Text) <= 0 Then
            ' Zero and negative values are rejected here, before the comparison with the minimum
            ' distance below.
            sMsg = "Insert a positive value for the maximum distance to probe."
            errPrv.SetError(txtDistanceToProbe, sMsg)
        End If
        ' Verifies that the distance to probe value is greater than the minimum distance to ambient air.
        If IsNumeric(txtDistanceToProbe.Text) AndAlso _
           IsNumeric(txtMinimumDistance.Text) AndAlso CDbl(txtDistanceToProbe.Text) <= CDbl(txtMinimumDistance.Text) Then
            ' This check runs even when the minimum distance failed its own check, as long as both
            ' texts are numeric, so equal values such as 100 and 100 mark the probe box as well.
            sMsg = "The maximum distance to probe must be greater than the minimum distance to ambient air."
            errPrv.SetError(txtDistanceToProbe, sMsg)
        End If
        ' Check flagpole height.
        If chkFlagpole.Checked Then
            ' The height is checked only while the flagpole box is ticked, which matches the save
            ' step that ignores it otherwise.
            If txtFlagpoleHeight.Text.Trim = String.Empty OrElse Not IsNumeric(txtFlagpoleHeight.Text) OrElse CDbl(txtFlagpoleHeight.Text) <= 0 Then
                sMsg = "Insert a positive value for the flagpole height."
                errPrv.SetError(txtFlagpoleHeight, sMsg)
            End If
        End If
        ' Each receptor check receives sMsg by reference, so a failure in any one of them makes
        ' the function return False.
        If chkDiscreteReceptors.Checked Then
            ' Checks discrete receptor distance.
            CheckDiscreteReceptor(txtRec1, sMsg)
            CheckDiscreteReceptor(txtRec2, sMsg)
            CheckDiscreteReceptor(txtRec3, sMsg)
            CheckDiscreteReceptor(txtRec4, sMsg)
            CheckDiscreteReceptor(txtRec5, sMsg)
            CheckDiscreteReceptor(txtRec6, sMsg)
            CheckDiscreteReceptor(txtRec7, sMsg)
            CheckDiscreteReceptor(txtRec8, sMsg)
            CheckDiscreteReceptor(txtRec9, sMsg)
            CheckDiscreteReceptor(txtRec10, sMsg)
        End If
        ' Returns True if no error was detected.
        Return sMsg Is Nothing
    End Function
    ''' <summary>
    ''' Blank boxes are allowed and simply skipped, so any number of the ten boxes from none to all
    ''' can be used, in any position.
    ''' </summary>
    Private Sub CheckDiscreteReceptor(ByVal oTxt As TextBox, ByRef sMsg As String)
        ' Checks distance of discrete receptor.
        ' Without numeric minimum and maximum distances (already marked) there is nothing to compare.
        If oTxt.Text.Trim <> String.Empty AndAlso IsNumeric(txtMinimumDistance.Text) AndAlso IsNumeric(txtDistanceToProbe.Text) Then
            ' Converts to meters before comparing, with inclusive limits: with a minimum of 100
            ' and a maximum of 5000, 3 miles is 3 * 1609.344 = 4828.0 and passes, while 4 miles is
            ' 6437.4 and is marked.
            If Not IsNumeric(oTxt.Text) OrElse CDbl(oTxt.Text) * dCnv(cmbUnits.SelectedIndex) < CDbl(txtMinimumDistance.Text) OrElse _
                CDbl(oTxt.Text) * dCnv(cmbUnits.SelectedIndex) > CDbl(txtDistanceToProbe.Text) Then
                sMsg = "Insert a value between the minimum and the maximum distance."
                errPrv.SetError(oTxt, sMsg)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the non-blank boxes in order from 1 to 10 into Receptors.dDistance, closing any gaps;
    ''' with boxes 2 and 5 filled the array gets two entries and the count becomes 2.
    ''' </summary>
    Private Sub GetDistances()
        ' Calculates number of discrete receptors.
        Dim iIndex As Byte = 0
        ' Each filled box raises the count by one and grows the array to match, so the array
        ' length always equals the count once the method ends.
        If txtRec1.Text.Trim <> String.Empty Then
            iIndex += 1
            ' Preserve keeps the values already copied; without it each ReDim would wipe the
            ' earlier distances.
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec1.Text)
        End If
        If txtRec2.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec2.Text)
        End If
        If txtRec3.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec3.Text)
        End If
        If txtRec4.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec4.Text)
        End If
        If txtRec5.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec5.Text)
        End If
        If txtRec6.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec6.Text)
        End If
        If txtRec7.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec7.Text)
        End If
        If txtRec8.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec8.Text)
        End If
        If txtRec9.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec9.Text)
        End If
        If txtRec10.Text.Trim <> String.Empty Then
            iIndex += 1
            ReDim Preserve Receptors.dDistance(iIndex - 1)
            Receptors.dDistance(iIndex - 1) = CDbl(txtRec10.Text)
        End If
        ' Saves the number of discrete receptors.
        Receptors.iDiscreteReceptors = iIndex
    End Sub
    ''' <summary>
    ''' Clears all ten boxes, then fills the first N from dDistance, so receptors saved from
    ''' scattered boxes come back packed into the top boxes.
    ''' </summary>
    Private Sub FillDiscreteReceptorsFields()
        ' Populates distances of discrete receptors.
        txtRec1.Text = String.Empty
        txtRec2.Text = String.Empty
        txtRec3.Text = String.Empty
        txtRec4.Text = String.Empty
        txtRec5.Text = String.Empty
        txtRec6.Text = String.Empty
        txtRec7.Text = String.Empty
        txtRec8.Text = String.Empty
        txtRec9.Text = String.Empty
        txtRec10.Text = String.Empty
        ' A count above 10 matches no case and leaves every box empty; each listed case reads only
        ' indexes below the count, which matches the array length that GetDistances leaves.
        Select Case Receptors.iDiscreteReceptors
            Case 1
                txtRec1.Text = Receptors.dDistance(0).ToString
            Case 2
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
            Case 3
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString : txtRec3.Text = Receptors.dDistance(2).ToString
            Case 4
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
            Case 5
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
                txtRec5.Text = Receptors.dDistance(4).ToString
            Case 6
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
                txtRec5.Text = Receptors.dDistance(4).ToString : txtRec6.Text = Receptors.dDistance(5).ToString
            Case 7
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
                txtRec5.Text = Receptors.dDistance(4).ToString : txtRec6.Text = Receptors.dDistance(5).ToString
                txtRec7.Text = Receptors.dDistance(6).ToString
            Case 8
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
                txtRec5.Text = Receptors.dDistance(4).ToString : txtRec6.Text = Receptors.dDistance(5).ToString
                txtRec7.Text = Receptors.dDistance(6).ToString : txtRec8.Text = Receptors.dDistance(7).ToString
            Case 9
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
                txtRec5.Text = Receptors.dDistance(4).ToString : txtRec6.Text = Receptors.dDistance(5).ToString
                txtRec7.Text = Receptors.dDistance(6).ToString : txtRec8.Text = Receptors.dDistance(7).ToString
                txtRec9.Text = Receptors.dDistance(8).ToString
            Case 10
                txtRec1.Text = Receptors.dDistance(0).ToString : txtRec2.Text = Receptors.dDistance(1).ToString
                txtRec3.Text = Receptors.dDistance(2).ToString : txtRec4.Text = Receptors.dDistance(3).ToString
                txtRec5.Text = Receptors.dDistance(4).ToString : txtRec6.Text = Receptors.dDistance(5).ToString
                txtRec7.Text = Receptors.dDistance(6).ToString : txtRec8.Text = Receptors.dDistance(7).ToString
                txtRec9.Text = Receptors.dDistance(8).ToString : txtRec10.Text = Receptors.dDistance(9).ToString
        End Select

    End Sub

#End Region

End Class
