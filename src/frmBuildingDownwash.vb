' Lets the user choose how building downwash is described: not used, an existing BPIPPRM output
' file, or building geometry typed into the form. On load, the shared BuildingDownwash settings
' are copied into the controls, and the three option buttons switch which group box is enabled. OK
' runs bCheckInput first, which marks each bad field through errPrv. Only if every check passes
' are the chosen mode and its values written back to BuildingDownwash, the InputDefined flags
' updated, the menus refreshed, the main grid hidden and frmMain.WriteBuilding called. The numeric
' text boxes filter each keystroke through AccettaSoloNumeri.
Option Strict On
Option Explicit On

Public Class frmBuildingDownwash

#Region "Global Declarations"

    ''' <summary>
    ''' Shared by bCheckInput, which sets an icon and message per invalid box, and btnOk_Click,
    ''' which clears all icons before each new check so errors from a previous attempt do not
    ''' linger.
    ''' </summary>
    Private errPrv As New ErrorProvider
#End Region

    ''' <summary>
    ''' Tooltips and unit labels are set up before the saved state is restored. The flags are tested
    ''' in the order bNotUsed, bBPIPPRM, bGeometry, and only the first true one is applied. If none
    ''' is true, no option is checked and the group boxes keep their designer state.
    ''' </summary>
    Private Sub frmBuildingDownwash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            DefineToolTips()

            'default setup
            SetUnitsBuilding()

            'initial settings
            txtBPIPPRM.ReadOnly = True
            ' The path can only be filled through the file dialog, so the box is read-only and
            ' focus skips it.
            txtBPIPPRM.TabStop = False

            If BuildingDownwash.bNotUsed = True Then
                optNotUsed.Checked = True
                grpFile.Enabled = False
                grpBuildingGeometry.Enabled = False
            ElseIf BuildingDownwash.bBPIPPRM Then
                optExistingFile.Checked = True
                grpFile.Enabled = True
                grpBuildingGeometry.Enabled = False
                txtBPIPPRM.Text = BuildingDownwash.sBPIPPRMFile
            ElseIf BuildingDownwash.bGeometry Then
                optBuildingGeometry.Checked = True
                grpFile.Enabled = False
                grpBuildingGeometry.Enabled = True

                ' Each geometry value is shown only when it is non-zero, so a stored zero is
                ' treated as not entered and its box stays blank.
                If BuildingDownwash.dBuildingHeight <> 0 Then
                    txtHeight.Text = BuildingDownwash.dBuildingHeight.ToString
                End If

                If BuildingDownwash.dBuildingMaximumDimension <> 0 Then
                    txtMaximumDimension.Text = BuildingDownwash.dBuildingMaximumDimension.ToString
                End If

                If BuildingDownwash.dBuildingMinimumDimension <> 0 Then
                    txtMinimumDimension.Text = BuildingDownwash.dBuildingMinimumDimension.ToString
                End If

                If BuildingDownwash.dAngleToNorth <> 0 Then
                    txtAngleTrueNorth.Text = BuildingDownwash.dAngleToNorth.ToString
                End If

                If BuildingDownwash.dStackDirection <> 0 Then
                    txtStackDirection.Text = BuildingDownwash.dStackDirection.ToString
                End If

                If BuildingDownwash.dStackDistance <> 0 Then
                    txtStackDistance.Text = BuildingDownwash.dStackDistance.ToString
                End If

            End If

            'error provider
            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            errPrv.Clear()

        Catch ex As Exception
            IssueErrorMessage("Error loading form building." & Environment.NewLine & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The ranges stated in these tips match the limits that bCheckInput enforces, for example 0 to
    ''' 179 for the angle to North. The ToolTip object is local, but its texts stay bound to the
    ''' controls it was given.
    ''' </summary>
    Private Sub DefineToolTips()

        Dim th As New ToolTip

        'tooltip setup
        th.IsBalloon = True
        th.ToolTipIcon = ToolTipIcon.Info
        th.ToolTipTitle = "Building tips"
        th.BackColor = tipBkgColor

        '--- BUTTONS ---
        th.SetToolTip(Me.btnOk, "Save and close")
        th.SetToolTip(Me.btnClose, "Close without saving")
        th.SetToolTip(Me.btnSelectFile, "Select the BPIPPRM file")
        th.SetToolTip(Me.txtHeight,
                      "Enter the building height." & Environment.NewLine &
                      "Must be a positive number.")
        th.SetToolTip(Me.txtMaximumDimension,
                      "Enter the maximum dimension." & Environment.NewLine &
                      "Must be a positive number.")
        th.SetToolTip(Me.txtMinimumDimension,
                      "Enter the minimum dimension." & Environment.NewLine &
                      "Must be a positive number.")
        th.SetToolTip(Me.txtAngleTrueNorth,
                      "Enter the angle from max building dimension to true North." & Environment.NewLine &
                      "Must be from 0 to 179 degrees.")
        th.SetToolTip(Me.txtStackDirection,
                      "Enter the direction of stack to building centre." & Environment.NewLine &
                      "Must be from 0 to 360 degrees.")
        th.SetToolTip(Me.txtStackDistance,
                      "Enter the distance between stack and building centre." & Environment.NewLine &
                      "Must a non negative number.")

        th.Active = True

    End Sub

    ''' <summary>
    ''' Runs both when this option becomes checked and when it becomes unchecked. When checked, it
    ''' disables both groups.
    ''' </summary>
    Private Sub optNotUsed_CheckedChanged(sender As Object, e As EventArgs) Handles optNotUsed.CheckedChanged
        grpFile.Enabled = Not optNotUsed.Checked
        grpBuildingGeometry.Enabled = Not optNotUsed.Checked
    End Sub

    ''' <summary>
    ''' When checked, this option enables only the geometry group.
    ''' </summary>
    Private Sub optBuildingGeometry_CheckedChanged(sender As Object, e As EventArgs) Handles optBuildingGeometry.CheckedChanged
        grpBuildingGeometry.Enabled = optBuildingGeometry.Checked
        grpFile.Enabled = Not optBuildingGeometry.Checked
    End Sub

    ''' <summary>
    ''' When checked, this option enables only the file group.
    ''' </summary>
    Private Sub optExistingFile_CheckedChanged(sender As Object, e As EventArgs) Handles optExistingFile.CheckedChanged
        grpFile.Enabled = optExistingFile.Checked
        grpBuildingGeometry.Enabled = Not optExistingFile.Checked
    End Sub
    ''' <summary>
    ''' The English table is used only when Options.sUnits equals the name of Units.English; any
    ''' other value uses the metric table. Both angles use the Direction key, the height uses
    ''' Height, and the two dimensions and the stack distance use Distance. The lookups are passed
    ''' through CStr to turn each table entry into label text.
    ''' </summary>
    Private Sub SetUnitsBuilding()

        If Options.sUnits = Units.English.ToString Then

            'units from distance in English table
            lblStackDirection_U.Text = CStr(EnglishUnitsTable(Variables.Direction.ToString))
            lblAngleTrueNorth_U.Text = CStr(EnglishUnitsTable(Variables.Direction.ToString))
            lblHeight_U.Text = CStr(EnglishUnitsTable(Variables.Height.ToString))
            lblMaximumDimension_U.Text = CStr(EnglishUnitsTable(Variables.Distance.ToString))
            lblMinimumDimension_U.Text = CStr(EnglishUnitsTable(Variables.Distance.ToString))
            lblStackDistance_U.Text = CStr(EnglishUnitsTable(Variables.Distance.ToString))

        Else
            'metric setup
            'units from distance in metric table
            lblStackDirection_U.Text = CStr(MetricUnitsTable(Variables.Direction.ToString))
            lblAngleTrueNorth_U.Text = CStr(MetricUnitsTable(Variables.Direction.ToString))
            lblHeight_U.Text = CStr(MetricUnitsTable(Variables.Height.ToString))
            lblMaximumDimension_U.Text = CStr(MetricUnitsTable(Variables.Distance.ToString))
            lblMinimumDimension_U.Text = CStr(MetricUnitsTable(Variables.Distance.ToString))
            lblStackDistance_U.Text = CStr(MetricUnitsTable(Variables.Distance.ToString))
        End If
    End Sub

    Private Sub btnSelectFile_Click(sender As Object, e As EventArgs) Handles btnSelectFile.Click
        LoadFile()
    End Sub
    ''' <summary>
    ''' CheckFileExists makes the dialog refuse names of files that are not there. The filter
    ''' accepts any extension. If the user cancels, txtBPIPPRM keeps its previous text.
    ''' </summary>
    Private Sub LoadFile()
        Dim ofdExistingFile As New OpenFileDialog

        With ofdExistingFile
            .Filter = "BPIPPRM output file (*.*)|*.*"
            .CheckFileExists = True
        End With

        'set path to applicationi folder
        If txtBPIPPRM.Text = String.Empty Then
            ofdExistingFile.InitialDirectory = ProgramInfo.sApplicationFolder
        End If

        'existing file
        Dim sExistingFileName As String = String.Empty

        If ofdExistingFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'get the existing file and populate the form
            txtBPIPPRM.Text = ofdExistingFile.FileName
            ofdExistingFile = Nothing
        End If

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' If bCheckInput fails, nothing is stored and the form stays open with the error icons
    ''' showing.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        errPrv.Clear()

        If bCheckInput() Then

            ' Each branch sets exactly one of the three mode flags to True. Only the chosen mode's
            ' data is written. For example, choosing the file option leaves any earlier geometry
            ' numbers in BuildingDownwash untouched.
            If optNotUsed.Checked = True Then
                'no building downwash
                BuildingDownwash.bNotUsed = True
                BuildingDownwash.bGeometry = False
                BuildingDownwash.bBPIPPRM = False

            ElseIf optExistingFile.Checked = True Then
                BuildingDownwash.bBPIPPRM = True
                BuildingDownwash.bNotUsed = False
                BuildingDownwash.bGeometry = False

                BuildingDownwash.sBPIPPRMFile = txtBPIPPRM.Text.Trim

            ElseIf optBuildingGeometry.Checked Then

                'set values
                BuildingDownwash.bBPIPPRM = False
                BuildingDownwash.bNotUsed = False
                BuildingDownwash.bGeometry = True

                ' These CDbl conversions rely on bCheckInput having already rejected empty and
                ' non-numeric text in all six boxes.
                BuildingDownwash.dBuildingHeight = CDbl(txtHeight.Text)
                BuildingDownwash.dBuildingMaximumDimension = CDbl(txtMaximumDimension.Text)
                BuildingDownwash.dBuildingMinimumDimension = CDbl(txtMinimumDimension.Text)
                BuildingDownwash.dAngleToNorth = CDbl(txtAngleTrueNorth.Text)
                BuildingDownwash.dStackDirection = CDbl(txtStackDirection.Text)
                BuildingDownwash.dStackDistance = CDbl(txtStackDistance.Text)

            End If

            'the building geometry has been saved
            'save buildign file parameters and aermod input file to be created
            InputDefined.bBuilding = True
            InputDefined.bInputPrepared = False

            'enable/disable menus
            EnableDisableMenu()

            'turn off grid
            If frmMain.grdDisplay.Visible Then frmMain.grdDisplay.Visible = False

            'write input file
            frmMain.WriteBuilding()

            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' Returns True when no check failed. smessage keeps only the last failure, and any failure
    ''' makes it non-Nothing. The checks do not stop at the first error, so every invalid box gets
    ''' its own icon. With the not-used option checked, no test runs and the result is True.
    ''' </summary>
    Private Function bCheckInput() As Boolean

        Dim smessage As String = Nothing

        If optExistingFile.Checked = True Then

            ' The empty test uses the trimmed text. The existence test runs only when that text is
            ' not blank.
            If txtBPIPPRM.Text.Trim = String.Empty Then
                smessage = "Specify an existing BPIPPRM output file."
                errPrv.SetError(txtBPIPPRM, smessage)
            ElseIf Not IO.File.Exists(txtBPIPPRM.Text) Then
                smessage = "The specified BPIPPRM output file does not exist."
                errPrv.SetError(txtBPIPPRM, smessage)
            End If

        ElseIf optBuildingGeometry.Checked Then

            ' OrElse short-circuits, so CDbl is reached only for text that IsNumeric accepted. For
            ' example, "abc" stops at the IsNumeric test without a conversion error.
            If txtHeight.Text.Trim = String.Empty OrElse Not IsNumeric(txtHeight.Text) OrElse CDbl(txtHeight.Text) <= 0 Then
                smessage = "Insert a positive value for the building height."
                errPrv.SetError(txtHeight, smessage)
            End If

            ' bMax and bMin record whether each dimension parsed as a positive number. The
            ' comparison below then converts only text that passed those checks.
            Dim bMax As Boolean = True
            If txtMaximumDimension.Text.Trim = String.Empty OrElse Not IsNumeric(txtMaximumDimension.Text) OrElse CDbl(txtMaximumDimension.Text) <= 0 Then
                smessage = "Insert a positive value for the maximum dimension."
                errPrv.SetError(txtMaximumDimension, smessage)
                bMax = False
            End If

            Dim bMin As Boolean = True
            If txtMinimumDimension.Text.Trim = String.Empty OrElse Not IsNumeric(txtMinimumDimension.Text) OrElse CDbl(txtMinimumDimension.Text) <= 0 Then
                smessage = "Insert a positive value for the minimum dimension."
                errPrv.SetError(txtMinimumDimension, smessage)
                bMin = False
            End If

            'if valid, check max >= min
            If bMax And bMin Then
                ' Equal dimensions are accepted. With a maximum of 10 and a minimum of 20, the
                ' error is attached to the minimum box.
                If CDbl(txtMaximumDimension.Text) < CDbl(txtMinimumDimension.Text) Then
                    smessage = "Minimum dimension cannot be greater then maximum dimension."
                    errPrv.SetError(txtMinimumDimension, smessage)
                End If
            End If

            ' Both ends are inclusive: 0 and 179 pass, 179.5 and 180 fail.
            If txtAngleTrueNorth.Text.Trim = String.Empty OrElse Not IsNumeric(txtAngleTrueNorth.Text) OrElse
               CDbl(txtAngleTrueNorth.Text) < 0 OrElse
               CDbl(txtAngleTrueNorth.Text) > 179 Then
                smessage = "The angle to true North must be within the interval [0,179]."
                errPrv.SetError(txtAngleTrueNorth, smessage)
            End If

            ' Both ends are inclusive, so 0 and 360 are each accepted.
            If txtStackDirection.Text.Trim = String.Empty OrElse Not IsNumeric(txtStackDirection.Text) OrElse
               CDbl(txtStackDirection.Text) < 0 OrElse
               CDbl(txtStackDirection.Text) > 360 Then
                smessage = "The stack direction must be within the interval [0,360]."
                errPrv.SetError(txtStackDirection, smessage)
            End If

            ' Only negative values fail here. A distance of 0 is accepted.
            If txtStackDistance.Text.Trim = String.Empty OrElse Not IsNumeric(txtStackDistance.Text) OrElse
               CDbl(txtStackDistance.Text) < 0 Then
                smessage = "Insert a positive value for the stack distance."
                errPrv.SetError(txtStackDistance, smessage)
            End If

        End If

        bCheckInput = (smessage Is Nothing)
    End Function
    ''' <summary>
    ''' The key code is passed to AccettaSoloNumeri. If it is 0 afterwards, the keystroke is marked
    ''' handled and the box ignores it. Otherwise KeyChar is set back from the code, which lets the
    ''' call alter the character. The other five numeric boxes repeat this pattern with the same
    ''' three flag arguments.
    ''' </summary>
    Private Sub txtHeight_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtHeight.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        AccettaSoloNumeri(KeyAscii, txtHeight, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMaximumDimension_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtMaximumDimension.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        AccettaSoloNumeri(KeyAscii, txtMaximumDimension, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMinimumDimension_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtMinimumDimension.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        AccettaSoloNumeri(KeyAscii, txtMinimumDimension, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtAngleTrueNorth_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtAngleTrueNorth.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        AccettaSoloNumeri(KeyAscii, txtAngleTrueNorth, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtStackDirection_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtStackDirection.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        AccettaSoloNumeri(KeyAscii, txtStackDirection, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same filtering as txtHeight_KeyPress. Zero is a valid distance, but a leading minus is still
    ''' rejected by bCheckInput if the filter lets it through.
    ''' </summary>
    Private Sub txtStackDistance_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles txtStackDistance.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        AccettaSoloNumeri(KeyAscii, txtStackDistance, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtBPIPPRM_TextChanged(sender As Object, e As EventArgs) Handles txtBPIPPRM.TextChanged

    End Sub

    Private Sub lblBPIPPRM_Click(sender As Object, e As EventArgs) Handles lblBPIPPRM.Click

    End Sub
End Class
