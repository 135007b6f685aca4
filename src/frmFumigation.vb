''' <summary>
''' Dialog that edits the shared Fumigation settings: on load it copies the stored flags, shoreline
''' distance and direction into its controls, and OK validates them, writes them back and hands off
''' to the main form. Validation covers only the shoreline inputs, and each bad field is marked by a
''' non-blinking ErrorProvider; a failed check leaves the form open with nothing saved. A successful
''' save marks fumigation as defined and the prepared input as out of date, refreshes the menus and
''' calls frmMain to write the fumigation before closing, while Close discards edits.
''' </summary>
Public Class frmFumigation

    ''' <summary>
    ''' Shared by Load, btnOk_Click and bCheckInput, and cleared before each validation so marks
    ''' from an earlier attempt don't linger.
    ''' </summary>
    Private errPrv As New ErrorProvider

    Private Sub frmFumigation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            DefineToolTips()
            SetUnitsFumigation()
            chkInversionFumigation.Checked = Fumigation.bInverseFumigation
            chkShorelineFumigation.Checked = Fumigation.bShorelineFumigation
            ' The specific-direction box is ticked only when both shoreline fumigation and a saved
            ' direction flag are set.
            chkSpecificDirection.Checked = Fumigation.bShorelineFumigation And Fumigation.bShorelineDirection
            ' Nothing for a Double is 0, so a stored value of 0 leaves the box empty, unless a
            ' specific direction (0 is one) was saved.
            If Fumigation.dShorelineDirection <> Nothing Or Fumigation.bShorelineDirection Then txtDirectionShoreline.Text = Fumigation.dShorelineDirection.ToString
            ' A stored distance of 0, the Double default, leaves the box blank, which is fine
            ' since valid distances must be above 0.
            If Fumigation.dShorelineDistance <> Nothing Then txtDistanceShoreline.Text = Fumigation.dShorelineDistance.ToString
            ' Mirrors the CheckedChanged handlers so the starting enabled state matches the loaded
            ' check boxes.
            grpShorelineFumigation.Enabled = Fumigation.bShorelineFumigation
            txtDirectionShoreline.Enabled = Fumigation.bShorelineDirection

            'set the error provder blinking options
            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            errPrv.Clear()

        Catch ex As System.Exception
            ' Any exception is reported, and the form still opens with whatever was filled in
            ' before it.
            IssueErrorMessage("Error loading form fumigation." & Environment.NewLine & ex.Message)
        End Try
    End Sub


#Region "Routines"
    Private Sub DefineToolTips()

        Dim ToolTip1 As New ToolTip

        'Set toolTip properties to define appearance
        ToolTip1.IsBalloon = True
        ToolTip1.ToolTipIcon = ToolTipIcon.Info
        ToolTip1.ToolTipTitle = "Fumigation tips"
        ToolTip1.BackColor = tipBkgColor

        'Define the tooltip for the different controls in the form
        ToolTip1.SetToolTip(Me.btnOk, "Save and close")
        ToolTip1.SetToolTip(Me.btnClose, "Close without saving")
        ToolTip1.SetToolTip(Me.chkInversionFumigation, "Select to activate the calculation of the inversion break-up fumigation")
        ToolTip1.SetToolTip(Me.chkShorelineFumigation, "Select to activate the calculation of the shoreline fumigation")
        ' These tips state the same ranges that bCheckInput enforces.
        ToolTip1.SetToolTip(Me.txtDirectionShoreline, "Specify the direction to shoreline [0,360]")
        ToolTip1.SetToolTip(Me.txtDistanceShoreline, "Specify the distance to shoreline (<=3000 m)")

        'Defines if tooltip is active
        ToolTip1.Active = True

    End Sub
    Private Sub SetUnitsFumigation()


        If Options.sUnits = Units.English.ToString Then
            lblDistanceShoreline_U.Text = CStr(MetricUnitsTable(Variables.Length.ToString))
        Else
            lblDistanceShoreline_U.Text = CStr(MetricUnitsTable(Variables.Length.ToString))
        End If

    End Sub
#End Region

#Region "User inputs"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        errPrv.Clear()

        If bCheckInput() = True Then

            'populate the options
            Fumigation.bInverseFumigation = chkInversionFumigation.Checked
            Fumigation.bShorelineFumigation = chkShorelineFumigation.Checked
            Fumigation.bShorelineDirection = chkSpecificDirection.Checked
            ' When shoreline fumigation is unticked the stored distance is left as it was, so it
            ' reappears the next time the form loads.
            If chkShorelineFumigation.Checked Then Fumigation.dShorelineDistance = CType(txtDistanceShoreline.Text, Double)
            If chkSpecificDirection.Checked Then
                ' bCheckInput has already required numeric text in this box whenever it is ticked.
                Fumigation.dShorelineDirection = CType(txtDirectionShoreline.Text, Double)
            Else
                ' Nothing stores 0 here, which Load shows only when bShorelineDirection is true,
                ' so an unticked direction comes back blank.
                Fumigation.dShorelineDirection = Nothing
            End If

            'If everything is ok with the inputs define the BPIP input (bInputPrepared) as FALSE
            'and fumigation (bFumigation) as TRUE
            InputDefined.bFumigation = True
            ' Marks any previously prepared input as out of date now that fumigation settings
            ' changed.
            InputDefined.bInputPrepared = False

            'Enable the display of the conversion menu
            EnableDisableMenu()


            'hide the grid display with conversion factor info
            If frmMain.grdDisplay.Visible Then
                frmMain.grdDisplay.Visible = False
            End If
            frmMain.WriteFumigation()

            'close this
            Me.Close()

        End If
    End Sub
    Private Function bCheckInput() As Boolean
        Dim errorMessage As String = Nothing

        'Inverse: no data available - nothing to check
        'Shoreline: check distance and direction according to user selection
        If chkShorelineFumigation.Checked Then
            ' OrElse short-circuits, so blank or non-numeric text is rejected before CType could
            ' throw; the accepted range is (0, 3000], e.g. "0" fails, "3000" passes, "abc" stops
            ' at IsNumeric.
            If txtDistanceShoreline.Text.Trim = String.Empty OrElse Not IsNumeric(txtDistanceShoreline.Text) OrElse CType(txtDistanceShoreline.Text, Double) <= 0 OrElse CType(txtDistanceShoreline.Text, Double) > 3000 Then
                errorMessage = "Insert a valid value for the shoreline distance (<= 3000 m)."
                errPrv.SetError(txtDistanceShoreline, errorMessage)
            End If
            If chkSpecificDirection.Checked Then
                ' Same pattern with an inclusive range: 0 and 360 pass, -1 fails; it runs only
                ' under a ticked shoreline box.
                If txtDirectionShoreline.Text.Trim = String.Empty OrElse Not IsNumeric(txtDirectionShoreline.Text) OrElse CType(txtDirectionShoreline.Text, Double) < 0 OrElse CType(txtDirectionShoreline.Text, Double) > 360 Then
                    errorMessage = "Insert a valid value for the shoreline direction [0,360]."
                    errPrv.SetError(txtDirectionShoreline, errorMessage)
                End If
            End If
        End If

        ' errorMessage stays Nothing only if no check failed; both fields are checked first, so
        ' each bad box gets its own mark.
        If errorMessage Is Nothing Then
            bCheckInput = True
        Else
            bCheckInput = False
        End If

    End Function

    Private Sub chkShorelineFumigation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShorelineFumigation.CheckedChanged
        grpShorelineFumigation.Enabled = chkShorelineFumigation.Checked
    End Sub

    Private Sub chkNoSpecificDirection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSpecificDirection.CheckedChanged
        ' The handler name differs from its control, but Handles wires it to chkSpecificDirection.
        txtDirectionShoreline.Enabled = chkSpecificDirection.Checked
    End Sub

#End Region

End Class
