Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO

''' <summary>
''' Dialog that edits the shared Meteorology settings. Nothing is written back until OK passes
''' bCheckInput; Close discards every change.
''' </summary>
Public Class frmMeteorology
    Inherits System.Windows.Forms.Form
    Dim errPrv As New System.Windows.Forms.ErrorProvider
    'True if the Form_load event has been completed
    Dim bLoaded As Boolean
    'Here we store combinations of surface characteristics for low and high wind conditions
    Dim dRoughnessValues(,) As Double = New Double(,) {{0.001, 0.001, 0.001, 0.001}, _
                                                         {1.0, 1.3, 0.8, 0.5}, _
                                                         {1.3, 1.3, 1.3, 1.3}, _
                                                         {0.2, 0.2, 0.2, 0.05}, _
                                                         {0.03, 0.2, 0.05, 0.01}, _
                                                         {0.05, 0.1, 0.01, 0.001}, _
                                                         {1.0, 1.0, 1.0, 1.0}, _
                                                         {0.3, 0.3, 0.3, 0.15}}
    'Albedo
    Dim dAlbedoValues(,) As Double = New Double(,) {{0.12, 0.1, 0.14, 0.2}, _
                                                      {0.12, 0.12, 0.12, 0.5}, _
                                                      {0.12, 0.12, 0.12, 0.35}, _
                                                      {0.12, 0.14, 0.16, 0.3}, _
                                                      {0.14, 0.2, 0.18, 0.6}, _
                                                      {0.18, 0.18, 0.2, 0.6}, _
                                                      {0.14, 0.16, 0.18, 0.35}, _
                                                      {0.3, 0.28, 0.28, 0.45}}
    'Bowen
    Dim dBowenValues(,) As Double = New Double(,) {{0.1, 0.1, 0.1, 1.5}, _
                                                     {0.7, 0.3, 1.0, 1.5}, _
                                                     {0.7, 0.3, 0.8, 1.5}, _
                                                     {0.1, 0.1, 0.1, 1.5}, _
                                                     {0.3, 0.5, 0.7, 1.5}, _
                                                     {0.4, 0.8, 1.0, 1.5}, _
                                                     {1.0, 2.0, 2.0, 1.5}, _
                                                     {3.0, 4.0, 6.0, 6.0}, _
                                                     {0.1, 0.1, 0.1, 0.3}, _
                                                     {0.3, 0.2, 0.4, 0.5}, _
                                                     {0.3, 0.2, 0.3, 0.3}, _
                                                     {0.1, 0.1, 0.1, 0.5}, _
                                                     {0.2, 0.3, 0.4, 0.5}, _
                                                     {0.3, 0.4, 0.5, 0.5}, _
                                                     {0.5, 1.0, 1.0, 0.5}, _
                                                     {1.0, 5.0, 2.0, 2.0}, _
                                                     {0.1, 0.1, 0.1, 2.0}, _
                                                     {1.5, 0.6, 2.0, 2.0}, _
                                                     {1.5, 0.6, 1.5, 2.0}, _
                                                     {0.2, 0.2, 0.2, 2.0}, _
                                                     {1.0, 1.5, 2.0, 2.0}, _
                                                     {1.0, 2.0, 2.0, 2.0}, _
                                                     {2.0, 4.0, 4.0, 2.0}, _
                                                     {5.0, 6.0, 10.0, 10.0}}

    Private Sub frmMeteorology_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim iIndex As Byte

        ' If Load throws, this stays False and the table lookups never run for this dialog.
        bLoaded = False

        Try
            'Define Form ToolTips
            DefineToolTips()

            'Define measurement units
            SetUnitsMeteo()

            'First we make sure the combo boxes are not populated
            Me.cmbSurfaceProfile.Items.Clear()
            'Here we populate the surface profile combobox
            For iIndex = 0 To modDeclarations.sSurface.GetUpperBound(0)
                ' Items are added in array order, so the combo index matches the table row index
                ' used in GetSurfaceParameters.
                Me.cmbSurfaceProfile.Items.Add(sSurface(iIndex))
            Next iIndex
            'And we select the existing surface profile
            Me.cmbSurfaceProfile.Text = Meteorology.sSurfaceProfile

            'And we do the same with the moisture profiles
            Me.cmbMoistureProfile.Items.Clear()
            For iIndex = 0 To modDeclarations.sMoisture.GetUpperBound(0)
                Me.cmbMoistureProfile.Items.Add(sMoisture(iIndex))
            Next iIndex
            Me.cmbMoistureProfile.Text = Meteorology.sMoistureProfile

            'And finally for the seasons
            Me.cmbSeason.Items.Clear()
            For iIndex = 0 To modDeclarations.sSeasons.GetUpperBound(0)
                Me.cmbSeason.Items.Add(sSeasons(iIndex))
            Next iIndex
            ' Setting Text selects the item whose text matches the stored season.
            Me.cmbSeason.Text = Meteorology.sSeason

            'So we already have some information from a previous run
            'So we set the parameters
            Me.optManually.Checked = Meteorology.bManual
            ' Setting Checked raises CheckedChanged, but bLoaded is still False, so only enabling
            ' is done and the stored values stay in place.
            Me.optProfiles.Checked = Meteorology.bProfile
            Me.optAERSURFACE.Checked = Meteorology.bAERSURFACE
            ' Enabling is also set directly, so the groups match the stored mode even when no
            ' option changes state.
            Me.grpProfiles.Enabled = Meteorology.bProfile
            Me.grpAERSURFACE.Enabled = Meteorology.bAERSURFACE
            'So we further enable and disable items in groups
            Me.txtAlbedo.Enabled = Meteorology.bManual
            Me.txtBowen.Enabled = Meteorology.bManual
            Me.txtRoughness.Enabled = Meteorology.bManual
            'End user decided to adjust u* or not
            Me.chkAdjustUstar.Checked = Meteorology.bAdjustUstar
            ' The path can only be changed through the file dialog.
            Me.txtAERSURFACE.ReadOnly = True
            Me.txtAERSURFACE.TabStop = False


            Me.txtMinWS.Text = Meteorology.dMinWS.ToString
            Me.txtAnemometerHeight.Text = Meteorology.dAnemometerHeight.ToString
            Me.txtMinT.Text = Meteorology.dMinT.ToString
            Me.txtMaxT.Text = Meteorology.dMaxT.ToString

            ' In AERSURFACE mode the three boxes keep whatever Load left in them.
            If Meteorology.bManual Or Meteorology.bProfile Then
                'You can opt for a profile choice and then the albedo, bowen and roughness values 
                'are specific depending on the choice of season, surface profile, moisture profile
                If Meteorology.dAlbedo <> Nothing Then
                    Me.txtAlbedo.Text = Meteorology.dAlbedo.ToString
                End If
                If Meteorology.dBowenRatio <> Nothing Then
                    Me.txtBowen.Text = Meteorology.dBowenRatio.ToString
                End If
                If Meteorology.dRoughness <> Nothing Then
                    Me.txtRoughness.Text = Meteorology.dRoughness.ToString
                End If
            End If

            If Meteorology.bAERSURFACE Then
                'Let's enter a previously selected AERSURFACE file
                Me.txtAERSURFACE.Text = Meteorology.sAERSURFACE
            End If

            'Clear any error message
            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            ' NeverBlink is set before clearing so that later errors show without blinking.
            errPrv.Clear()

            'BE THE FINAL STATEMENTS IN THIS FUNCTION------------
            bLoaded = True
            '----------------------------------------------------
        Catch ex As Exception
            'Notify of the error
            modUtilities.IssueErrorMessage("Error loading form meteorology." & System.Environment.NewLine & ex.Message)
        End Try
    End Sub
    Private Sub DefineToolTips()
        Dim myToolTip As New ToolTip

        With myToolTip
            'Enable/Disable the balloon style.
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .ToolTipTitle = "Meteorology tips"
            .BackColor = tipBkgColor
        End With
        'Now we can set the tooltips.
        myToolTip.SetToolTip(btnOk, "Save and close")
        myToolTip.SetToolTip(btnClose, "Close without saving")
        myToolTip.SetToolTip(btnSelectFile, "Select the AERSURFACE output file")
        myToolTip.SetToolTip(txtMinWS, "Enter the minimum wind speed." & _
                             System.Environment.NewLine & _
                             "Default is 0.5 m/s.")
        myToolTip.SetToolTip(txtAnemometerHeight, "Enter the anemometer height." & _
                             System.Environment.NewLine & _
                             "Default is 10 m.")
        myToolTip.SetToolTip(txtMinT, "Enter the minimum temperature." & _
                             System.Environment.NewLine & _
                             "Default is 250 K.")
        myToolTip.SetToolTip(txtMaxT, "Enter the maximum temperature." & _
                             System.Environment.NewLine & _
                             "Default is 310 K.")
        myToolTip.SetToolTip(txtAlbedo, "Enter the albedo." & _
                             System.Environment.NewLine & _
                             "Must be between 0 and 1.")
        myToolTip.SetToolTip(txtBowen, "Enter the Bowen ratio." & _
                             System.Environment.NewLine & _
                             "Must be between -10 and 10.")
        myToolTip.SetToolTip(txtRoughness, "Enter the roughness length." & _
                             System.Environment.NewLine & _
                             "Must be between 0.001 m and 2 m.")
        'Finally we activate them
        myToolTip.Active = True

    End Sub
    Private Sub btnSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectFile.Click
        'Open a file
        LoadFile()
    End Sub
    Private Sub LoadFile()
        'Opens the Dialog
        Dim myFileDialog As New OpenFileDialog()
        Dim fileName As String

        'Define Filters for the OpenFileDialog (show all file types)
        myFileDialog.Filter = "AERSURFACE output file (*.*)|*.*"
        'Check only if file exists
        myFileDialog.CheckFileExists = True
        'If no file is selected, then set default directory to the application folder
        If txtAERSURFACE.Text = String.Empty Then
            ' With a path already present, the dialog opens in its own default folder instead.
            myFileDialog.InitialDirectory = ProgramInfo.sApplicationFolder
        End If
        'Set the file to the type selected in the OpenFileDialog 
        fileName = String.Empty
        ' Passing Me makes the file dialog modal to this form.
        If myFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'Get file name and selects the file
            txtAERSURFACE.Text = myFileDialog.FileName
            'Release the resources
            myFileDialog = Nothing

        End If
    End Sub
    Private Sub optManually_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optManually.CheckedChanged
        'Here we enable or disable form elements when user chose to insert surface parameter manually
        EnableDisableElements()
    End Sub
    Private Sub optProfiles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optProfiles.CheckedChanged
        'Here we enable or disable form elements when user chose to let the program figure out surface parameters
        EnableDisableElements()
    End Sub
    Private Sub optAERSURFACE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAERSURFACE.CheckedChanged
        'Here we enable or disable form elements when user chose to upload AERSURFACE output file
        EnableDisableElements()
    End Sub
    Private Sub EnableDisableElements()
        'Clear any error message
        errPrv.Clear()

        'Enable and disable elements on the dialog box
        Me.txtAlbedo.Enabled = Me.optManually.Checked
        Me.txtBowen.Enabled = Me.optManually.Checked
        Me.txtRoughness.Enabled = Me.optManually.Checked
        Me.grpProfiles.Enabled = Me.optProfiles.Checked
        Me.grpAERSURFACE.Enabled = Me.optAERSURFACE.Checked

        ' Every option change runs the lookup, whatever option is now checked. Switching to manual
        ' entry therefore starts from the table values for the current combo choices.
        GetSurfaceParameters()
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        'Make sure your input is ok.
        errPrv.Clear()
        ' All fields are validated before any Meteorology member is changed, so a rejected OK
        ' leaves the stored settings untouched.
        If Not bCheckInput() Then Exit Sub

        Meteorology.bManual = Me.optManually.Checked
        Meteorology.bProfile = Me.optProfiles.Checked
        Meteorology.bAERSURFACE = Me.optAERSURFACE.Checked
        ' Option Strict is Off, so the text is converted to Double implicitly using the current
        ' culture. This relies on bCheckInput having accepted the text.
        Meteorology.dAnemometerHeight = Me.txtAnemometerHeight.Text
        Meteorology.dMinWS = Me.txtMinWS.Text
        Meteorology.dMinT = Me.txtMinT.Text
        Meteorology.dMaxT = Me.txtMaxT.Text
        Meteorology.bAdjustUstar = Me.chkAdjustUstar.Checked
        'Define albedo, bowen, roughness etc.

        If Meteorology.bManual Or Meteorology.bProfile Then
            Meteorology.dRoughness = Me.txtRoughness.Text
            Meteorology.dAlbedo = Me.txtAlbedo.Text
            Meteorology.dBowenRatio = Me.txtBowen.Text
        Else
            'AERSURFACE will figure these out
            Meteorology.dRoughness = Nothing
            Meteorology.dAlbedo = Nothing
            Meteorology.dBowenRatio = Nothing
        End If

        ' Combo choices are stored in every mode, so they come back on the next load.
        Meteorology.sSeason = Me.cmbSeason.Text
        Meteorology.sSurfaceProfile = Me.cmbSurfaceProfile.Text
        Meteorology.sMoistureProfile = Me.cmbMoistureProfile.Text

        'get aersurface path
        If Me.optAERSURFACE.Checked Then
            ' When another option is chosen, the previously stored path is kept.
            Meteorology.sAERSURFACE = Me.txtAERSURFACE.Text.Trim
        End If
        'Make so that input will need to be checked again.
        InputDefined.bInputPrepared = False

        'If grid was visible, make it invisible
        If frmMain.grdDisplay.Visible Then
            frmMain.grdDisplay.Visible = False
        End If
        'And update the TextBox on the frmMain
        frmMain.WriteMeteorology()
        Me.Close()
    End Sub
    Private Function bCheckInput() As Boolean
        Dim sErr As String
        sErr = Nothing

        'Check that anemometer height is a number
        If Me.txtAnemometerHeight.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtAnemometerHeight.Text) OrElse Me.txtAnemometerHeight.Text <= 0 Then
            sErr = "Insert a positive number."
            errPrv.SetError(Me.txtAnemometerHeight, sErr)
        End If

        'Check that minimum wind speed is a number
        If Me.txtMinWS.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtMinWS.Text) OrElse Me.txtMinWS.Text <= 0 Then
            sErr = "Insert a positive number."
            errPrv.SetError(Me.txtMinWS, sErr)
        End If

        ' Only manual entry is range-checked. Profile values come from the tables and are not
        ' checked here.
        If Me.optManually.Checked Then
            ' The limits match the tooltip: 0.001 to 2 m, with both ends allowed.
            If Me.txtRoughness.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtRoughness.Text) OrElse Me.txtRoughness.Text < 0.001 OrElse Me.txtRoughness.Text > 2.0 Then
                sErr = "Insert a number between 0.001 and 2."
                errPrv.SetError(Me.txtRoughness, sErr)
            End If

            If Me.txtAlbedo.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtAlbedo.Text) OrElse Me.txtAlbedo.Text < 0.0 OrElse Me.txtAlbedo.Text > 1.0 Then
                sErr = "Insert a number between 0 and 1."
                errPrv.SetError(Me.txtAlbedo, sErr)
            End If

            If Me.txtBowen.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtBowen.Text) OrElse Me.txtBowen.Text < -10.0 OrElse Me.txtBowen.Text > 10.0 Then
                sErr = "Insert a number between -10 and 10."
                errPrv.SetError(Me.txtBowen, sErr)
            End If
        End If

        'Check that minimum and maximum temperatures are numbers
        If Me.txtMinT.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtMinT.Text) OrElse Me.txtMinT.Text < 183.0 OrElse Me.txtMinT.Text > 331.0 Then
            sErr = "Insert a reasonable value."
            errPrv.SetError(Me.txtMinT, sErr)
        End If

        If Me.txtMaxT.Text.Trim = String.Empty OrElse Not IsNumeric(Me.txtMaxT.Text) OrElse Me.txtMaxT.Text < 183.0 OrElse Me.txtMaxT.Text > 331.0 Then
            sErr = "Insert a reasonable value."
            errPrv.SetError(Me.txtMaxT, sErr)
        End If

        'Maximum T must be greater than minimum T
        If IsNumeric(Me.txtMinT.Text) AndAlso IsNumeric(Me.txtMaxT.Text) Then
            If CDbl(Me.txtMinT.Text) > CDbl(Me.txtMaxT.Text) Then
                sErr = "Maximum T must be greater than minimum T."
                errPrv.SetError(Me.txtMaxT, sErr)
            End If
        End If

        If Me.optAERSURFACE.Checked Then
            If Me.txtAERSURFACE.Text.Trim = String.Empty Then
                sErr = "Specify an AERSURFACE file."
                errPrv.SetError(Me.txtAERSURFACE, sErr)
            ElseIf Not File.Exists(Me.txtAERSURFACE.Text) Then
                sErr = "The specified AERSURFACE file does not exist."
                errPrv.SetError(Me.txtAERSURFACE, sErr)
            End If
        End If

        ' Every check runs so that all bad fields are marked at once. sErr stays Nothing only when
        ' no check failed.
        Return (sErr Is Nothing)
    End Function

    Private Sub cmbSurfaceProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSurfaceProfile.SelectedIndexChanged
        'First we update the values of surface parameters
        GetSurfaceParameters()
    End Sub

    Private Sub cmbMoistureProfile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMoistureProfile.SelectedIndexChanged
        'First we update the values of surface parameters
        GetSurfaceParameters()
    End Sub

    Private Sub cmbSeason_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeason.SelectedIndexChanged
        'First we update the values of surface parameters
        GetSurfaceParameters()
    End Sub
    Private Sub GetSurfaceParameters()

        Dim iBowenIndex As Byte
        Dim iRoughIndex As Byte
        Dim iSeasonIndex As Byte
        Dim iMoistureIndex As Byte

        'Only once the form is loaded
        If Not bLoaded Then Exit Sub

        ' A stored text that matches no item leaves a combo without a selection (-1): there is
        ' then no table value to look up.
        If Me.cmbSeason.SelectedIndex < 0 Or Me.cmbSurfaceProfile.SelectedIndex < 0 Or Me.cmbMoistureProfile.SelectedIndex < 0 Then Exit Sub
        'Get the index from the ComboBox
        iSeasonIndex = Me.cmbSeason.SelectedIndex
        iRoughIndex = Me.cmbSurfaceProfile.SelectedIndex
        iMoistureIndex = Me.cmbMoistureProfile.SelectedIndex
        ' Rows of the roughness and albedo tables follow the order of sSurface, and columns follow
        ' the order of sSeasons.
        Me.txtRoughness.Text = dRoughnessValues(iRoughIndex, iSeasonIndex).ToString()
        Me.txtAlbedo.Text = dAlbedoValues(iRoughIndex, iSeasonIndex).ToString
        ' The Bowen table holds one block of rows per moisture profile, and each block has one row
        ' per surface profile. With 8 surface profiles, surface index 2 and moisture index 1 give
        ' row 2 + 8 * 1 = 10.
        iBowenIndex = iRoughIndex + (modDeclarations.sSurface.GetUpperBound(0) + 1) * iMoistureIndex
        Me.txtBowen.Text = dBowenValues(iBowenIndex, iSeasonIndex).ToString

    End Sub
    Private Sub SetUnitsMeteo()
        ' Set the units of measurement for meteorology input.
        Me.lblBowen_U.Text = "-"
        Me.lblAlbedo_U.Text = "-"
        Me.lblRoughness_U.Text = "m"

        'First check what measurement system are we using so we can label all inputs 
        ' accordingly
        If modDeclarations.Options.sUnits = modDeclarations.Units.English.ToString Then
            'English Units
            Me.lblAnemometerHeight_U.Text = EnglishUnitsTable.Item(modDeclarations.Variables.Height.ToString)
            ' Minimum wind speed reuses the unit entry for ExitVelocity.
            Me.lblMinWS_U.Text = EnglishUnitsTable.Item(modDeclarations.Variables.ExitVelocity.ToString)
            Me.lblMinT_U.Text = EnglishUnitsTable.Item(modDeclarations.Variables.Temperature.ToString)
            Me.lblMaxT_U.Text = EnglishUnitsTable.Item(modDeclarations.Variables.Temperature.ToString)
        Else
            'Metric Units
            Me.lblAnemometerHeight_U.Text = MetricUnitsTable.Item(modDeclarations.Variables.Height.ToString)
            Me.lblMinWS_U.Text = MetricUnitsTable.Item(modDeclarations.Variables.ExitVelocity.ToString)
            Me.lblMinT_U.Text = MetricUnitsTable.Item(modDeclarations.Variables.Temperature.ToString)
            Me.lblMaxT_U.Text = MetricUnitsTable.Item(modDeclarations.Variables.Temperature.ToString)
        End If
    End Sub

    Private Sub txtAnemometerHeight_KeyPress( _
                           ByVal eventSender As System.Object, _
                           ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                           Handles txtAnemometerHeight.KeyPress
        'Wind Speeds should be only positive numbers.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtAnemometerHeight, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zero from the helper marks the key as rejected. Handled stops the TextBox from
        ' inserting it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMinWS_KeyPress( _
                       ByVal eventSender As System.Object, _
                       ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
                       Handles txtMinWS.KeyPress
        'Wind Speeds should be only positive numbers.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtMinWS, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtMinT_KeyPress( _
               ByVal eventSender As System.Object, _
               ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
               Handles txtMinT.KeyPress
        'Temperatures should be only positive numbers.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtMinT, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtMaxT_KeyPress( _
           ByVal eventSender As System.Object, _
           ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
           Handles txtMaxT.KeyPress
        'Temperatures should be only positive numbers.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtMaxT, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtAlbedo_KeyPress( _
           ByVal eventSender As System.Object, _
           ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
           Handles txtAlbedo.KeyPress
        'Albedo is only a positive number
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtAlbedo, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtBowen_KeyPress( _
            ByVal eventSender As System.Object, _
            ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
            Handles txtBowen.KeyPress
        'Bowen can be a negative number.
        'First you have to enable a negative number
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only this field passes True as the third argument, in line with negative Bowen ratios
        ' being allowed.
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtBowen, True, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub txtRoughness_KeyPress( _
           ByVal eventSender As System.Object, _
           ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) _
           Handles txtRoughness.KeyPress
        'Roughness is only a positive number
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        modUtilities.AccettaSoloNumeri(KeyAscii, Me.txtRoughness, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
