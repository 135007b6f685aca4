''' <summary>
''' Edits the shared Chemistry settings: chemistry off (optNotUsed), or optOLM or optPVMRM, each
''' with an in-stack NO2/NOX ratio and an ozone concentration with units. Load copies the Chemistry
''' values into the controls. OK runs bCheckInput, writes the values back to Chemistry, flags the
''' chemistry input as defined and calls frmMain.WriteChemistry. Stored unit names and combo indexes
''' are converted by iGetOzoneUnits and sO3Units, which both assume the order of sOzoneUnits.
''' </summary>
Public Class frmChemistry

    Dim errPrv As New ErrorProvider
    ''' <summary>
    ''' Index order (0 ug/m3, 1 ppm, 2 ppb) must match iGetOzoneUnits and sO3Units, or saved units
    ''' would be mislabelled.
    ''' </summary>
    Dim sOzoneUnits() As String = {"Micrograms per cubic meter (ug/m3)", "Parts per million (ppm)", "Parts per billion (ppb)"}

    Private Sub frmChemistry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DefineToolTips()

            'Ozone Units
            cmbOzoneUnits.Items.Clear()
            For i As Byte = 0 To sOzoneUnits.GetUpperBound(0)
                cmbOzoneUnits.Items.Add(sOzoneUnits(i))
            Next i
            ' Selects the first unit so the combo shows a value even when chemistry is not used.
            cmbOzoneUnits.SelectedIndex = 0

            If Chemistry.bNotUsed Then
                optNotUsed.Checked = True
                grpChemistry.Enabled = False
            Else
                grpChemistry.Enabled = True
                optOLM.Checked = Chemistry.bOLM
                optPVMRM.Checked = Chemistry.bPVMRM
                ' For a Double, Nothing equals 0, so a stored zero leaves the box blank instead of
                ' showing "0".
                If Not Chemistry.dOzoneConcentration = Nothing Then txtOzoneConcentration.Text = Chemistry.dOzoneConcentration.ToString
                If Not Chemistry.dNO2NOXRatio = Nothing Then txtRatio.Text = Chemistry.dNO2NOXRatio.ToString
                ' An empty or unrecognised stored unit name falls back to index 0, ug/m3.
                cmbOzoneUnits.SelectedIndex = iGetOzoneUnits(Chemistry.sOzoneUnits)
            End If

            With errPrv
                .BlinkStyle = ErrorBlinkStyle.NeverBlink
                .Clear()
            End With
        Catch ex As Exception
            IssueErrorMessage("Error loading form chemistry." & Environment.NewLine & ex.Message)
        End Try
    End Sub

    Private Sub DefineToolTips()
        Dim toolTip1 As New System.Windows.Forms.ToolTip()
        With toolTip1
            'Enable Balloon.
            .IsBalloon = True
            'Set up the ToolTip icon.
            .ToolTipIcon = ToolTipIcon.Info
            'Create the ToolTip title.
            .ToolTipTitle = "Chemistry tips"
            .BackColor = tipBkgColor

        End With

        'Create the ToolTip for OK button
        toolTip1.SetToolTip(btnOk, "Save and close")

        'Create the ToolTip for close button
        toolTip1.SetToolTip(btnClose, "Close without saving")

        'Create the ToolTip for NO2/NOX ratio
        toolTip1.SetToolTip(txtRatio, "Enter the in-stack ratio between NO2 and NOX." & Environment.NewLine & "Must be a number between 0 and 1.")

        'Create the ToolTip for Ozone concentration and units
        toolTip1.SetToolTip(txtOzoneConcentration, "Enter the ozone concentration and select the units." & Environment.NewLine & "Must be a positive number.")


        'Force ToolTip text to be displayed whether or not the form is active.
        toolTip1.Active = True

    End Sub

    ''' <summary>
    ''' Converts a stored OzoneUnits name into a combo index. For example, "ppb" gives 2, while an
    ''' empty string or any other text gives 0.
    ''' </summary>
    Private Function iGetOzoneUnits(ByVal sOU As String) As Byte
        Select Case sOU
            Case String.Empty
                iGetOzoneUnits = 0
            Case OzoneUnits.ugm3.ToString
                iGetOzoneUnits = 0
            Case OzoneUnits.ppm.ToString
                iGetOzoneUnits = 1
            Case OzoneUnits.ppb.ToString
                iGetOzoneUnits = 2
            Case Else
                iGetOzoneUnits = 0
        End Select
    End Function

    Private Sub txtRatio_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRatio.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' The key code is passed to AccettaSoloNumeri and read back afterward. A zero means the
        ' key was rejected.
        AccettaSoloNumeri(KeyAscii, txtRatio, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Setting Handled drops a rejected key before it reaches the text box.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtOzoneConcentration_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOzoneConcentration.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtOzoneConcentration, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        errPrv.Clear()

        If bCheckInput() Then
            ' Only the flags are reset here. The old ozone and ratio values stay in Chemistry, but
            ' Load shows them only when chemistry is in use.
            If optNotUsed.Checked Then
                Chemistry.bNotUsed = True
                Chemistry.bOLM = False
                Chemistry.bPVMRM = False
            Else
                Chemistry.bNotUsed = False
                Chemistry.bOLM = optOLM.Checked
                Chemistry.bPVMRM = optPVMRM.Checked
                ' bCheckInput has already confirmed that this text is numeric when OLM or PVMRM is
                ' checked.
                Chemistry.dOzoneConcentration = CDbl(txtOzoneConcentration.Text)
                Chemistry.dNO2NOXRatio = CDbl(txtRatio.Text)
                ' Stores the enum name, not the display text, so iGetOzoneUnits can read it back
                ' on the next Load.
                Chemistry.sOzoneUnits = sO3Units(cmbOzoneUnits.SelectedIndex)
            End If

            ' Marks chemistry as defined. Clearing bInputPrepared means the prepared input no
            ' longer reflects these settings.
            InputDefined.bChemistry = True
            InputDefined.bInputPrepared = False
            EnableDisableMenu()
            ' The grid is hidden before frmMain.WriteChemistry is called.
            If frmMain.grdDisplay.Visible Then frmMain.grdDisplay.Visible = False
            frmMain.WriteChemistry()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Inverse of iGetOzoneUnits. An index outside 0 to 2, such as -1 when nothing is selected,
    ''' returns Nothing.
    ''' </summary>
    Private Function sO3Units(ByVal iOU As Byte) As String
        sO3Units = Nothing
        Select Case iOU
            Case 0
                sO3Units = OzoneUnits.ugm3.ToString
            Case 1
                sO3Units = OzoneUnits.ppm.ToString
            Case 2
                sO3Units = OzoneUnits.ppb.ToString
        End Select
        Return sO3Units
    End Function

    ''' <summary>
    ''' Checks both boxes, not just the first failure, so each bad field gets its own ErrorProvider
    ''' icon. Returns True only if no message was set. For example, ratio "1.5" fails the upper
    ''' bound and ozone "0" fails the positive test. With optNotUsed checked, nothing is checked.
    ''' </summary>
    Private Function bCheckInput() As Boolean
        Dim sError As String = Nothing

        If optOLM.Checked Or optPVMRM.Checked Then
            ' OrElse short-circuits, so CDbl runs only on text that passed IsNumeric. "abc" is
            ' rejected without an exception.
            If txtRatio.Text.Trim = String.Empty OrElse Not IsNumeric(txtRatio.Text) OrElse CDbl(txtRatio.Text) < 0 OrElse CDbl(txtRatio.Text) > 1 Then
                sError = "Insert a value between 0 and 1 for the NO2/NOX ratio."
                errPrv.SetError(txtRatio, sError)
            End If
            If txtOzoneConcentration.Text.Trim = String.Empty OrElse Not IsNumeric(txtOzoneConcentration.Text) OrElse CDbl(txtOzoneConcentration.Text) <= 0 Then
                sError = "Insert a positive value for the ozone concentration."
                errPrv.SetError(txtOzoneConcentration, sError)
            End If
        End If
        Return sError Is Nothing
    End Function

    ''' <summary>
    ''' The group is disabled only while optNotUsed is checked. Choosing OLM or PVMRM re-enables it
    ''' through their own handlers.
    ''' </summary>
    Private Sub optNotUsed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optNotUsed.CheckedChanged
        grpChemistry.Enabled = Not optNotUsed.Checked
    End Sub

    Private Sub optOLM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOLM.CheckedChanged
        grpChemistry.Enabled = optOLM.Checked
    End Sub

    Private Sub optPVMRM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPVMRM.CheckedChanged
        grpChemistry.Enabled = optPVMRM.Checked
    End Sub
End Class
