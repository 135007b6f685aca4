''' <summary>
''' Edits the shared Source object through a dialog. Load fills the source-type and
''' temperature-option combos from the caption arrays, selects the entries that match the stored
''' strings, writes the unit labels, enables the boxes the selected type uses and copies stored
''' nonzero values into them. The combo index 0 to 6 is the common key, so the captions, both
''' name/index mappings, the enabling code, the checks and the write-back must all keep the same
''' order. OK validates only the chosen type's boxes, flags bad ones with the error provider, and
''' writes back to Source only when every check passes.
''' </summary>
Public Class frmSource
    ''' <summary>
    ''' One provider serves every box. It is cleared at the end of load and at the start of each OK
    ''' click, so icons from an earlier failed attempt never carry over into a new check.
    ''' </summary>
    Private errPrv As New ErrorProvider
    ''' <summary>
    ''' Caption position is the index order: position 0 maps to POINT and position 6 to AREACIRC in
    ''' iGetSourceType and sSourceType, and the Case 0 to 6 branches elsewhere assume the same
    ''' positions. Inserting a caption therefore means shifting all of them together.
    ''' </summary>
    Private sSourceCaptions() As String = {"Point (uncapped vertical stack)", "Capped stack", "Horizontal stack", "Flare", "Volume", "Rectangular area", "Circular area"}
    ''' <summary>
    ''' Index 0 is the emission temperature, which uses txtStackTemperature; 1 is ambient, with no
    ''' value box; 2 is the constant difference, which uses txtTemperatureDifference.
    ''' iGetTemperatureOption, the combo handler, bCheckInput and btnOk_Click all test these
    ''' indexes.
    ''' </summary>
    Private sTemperatureCaptions() As String = {"Emission temperature", "Ambient temperature", "Constant difference"}
    ''' <summary>
    ''' Order matters here. The combos must be filled before their SelectedIndex is set, and setting
    ''' each index raises its SelectedIndexChanged handler at once. Box enabling is therefore
    ''' applied once more after every control holds its final value.
    ''' </summary>
    Private Sub frmSource_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            DefineToolTips()
            'determine the source type
            cmbSourceType.Items.Clear()
            ' A Byte counter is enough, because the arrays hold seven and three captions.
            Dim i As Byte
            For i = 0 To sSourceCaptions.GetUpperBound(0)
                ' Items are added in array order, so each item's index equals its array position.
                cmbSourceType.Items.Add(sSourceCaptions(i))
            Next
            ' Setting this raises cmbSourceType_SelectedIndexChanged, which runs
            ' EnableSourceParameters while the temperature combo is still unset and the option
            ' buttons still hold their initial state. The enabling applied at this point is only
            ' provisional.
            cmbSourceType.SelectedIndex = iGetSourceType(Source.sSourceType)
            cmbTemperatureOptions.Items.Clear()
            For i = 0 To sTemperatureCaptions.GetUpperBound(0)
                cmbTemperatureOptions.Items.Add(sTemperatureCaptions(i))
            Next
            ' This raises cmbTemperatureOptions_SelectedIndexChanged, which enables a temperature
            ' box whatever the source type is. Example: a stored FLARE source with
            ' EmissionTemperature gets txtStackTemperature enabled here, and the later
            ' EnableSourceParameters call with index 3 disables it again.
            cmbTemperatureOptions.SelectedIndex = iGetTemperatureOption(Source.sStackTemperatureOption)
            'setup the units
            SetUnitsSource()
            'set exitvelocity OR flow rate
            optExitVelocity.Checked = Source.bUseVelocity
            ' These two assignments fire the CheckedChanged handlers, which also enable the
            ' velocity or flow box. Because both values agree, exactly one button ends up checked.
            ' The EnableSourceParameters call after them then re-applies enabling with the final
            ' combo and option state, switching off any box the handlers turned on for a non-point
            ' type.
            optFlowRate.Checked = Not Source.bUseVelocity

            'set the empty fields on the basis of the selected source 
            EnableSourceParameters(cmbSourceType.SelectedIndex)
            'fill the form fields with current property values
            FillForm()
            'initialize error provider
            errPrv.BlinkStyle = ErrorBlinkStyle.NeverBlink
            errPrv.Clear()
        Catch ex As Exception
            ' An exception from any step above is shown as a message instead of stopping the load.
            ' The steps after the failing one are skipped, so the form can open with some fields
            ' unset.
            IssueErrorMessage("Error loading form source." & vbNewLine & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one balloon tooltip for the buttons and input boxes. The tip texts describe the value
    ''' rules that bCheckInput applies, so changing a rule there means updating its tip here too.
    ''' </summary>
    Private Sub DefineToolTips()
        Dim tpSrc As New ToolTip
        With tpSrc
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .ToolTipTitle = "Source tips"
            .BackColor = tipBkgColor
            .SetToolTip(btnOk, "Save and close")
            .SetToolTip(btnClose, "Close without saving")
            .SetToolTip(cmbSourceType, "Select the source type")
            .SetToolTip(txtEmissionRate, "Enter the emission rate." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtStackHeight, "Enter the stack height." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtStackDiameter, "Enter the stack diameter." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtStackTemperature, "Enter the stack temperature." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtTemperatureDifference, "Enter the difference between stack temperature and ambient temperature." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtStackExitVelocity, "Enter the stack exit velocity." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtFlowRate, "Enter the stack flow rate." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtTotalHeatReleaseRate, "Enter the heat released by the flare." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtHeatLossFraction, "Enter the heat loss fraction." & vbNewLine & "Must be within [0,1]. Suggested value: 0.55")
            .SetToolTip(txtCenterVolumeHeight, "Enter the height of the center of the volume source." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtInitialLateralDimension, "Enter the initial lateral dimension." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtInitialVerticalDimension, "Enter the initial vertical dimension." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtReleaseHeight, "Enter the release height." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtFirstSize, "Enter the first size of the rectangular area source." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtSecondSize, "Enter the second size of the rectangular area source." & vbNewLine & "Must be a positive number")
            .SetToolTip(txtRadius, "Enter the radius size of the circular area source." & vbNewLine & "Must be a positive number")
            .Active = True
        End With
    End Sub
    ''' <summary>
    ''' Copies stored values into the boxes of the stored source type only; the boxes of other types
    ''' stay as they are. A Double compared with Nothing is compared with 0, so a stored 0 leaves
    ''' its box empty instead of showing "0".
    ''' </summary>
    Private Sub FillForm()
        'filling tutte le parti comuni e quelle che dipendono dalla scelta del source
        'common part
        If Source.dEmissionRate <> Nothing Then
            ' Double.ToString writes with the current culture and CDbl in bCheckInput and
            ' btnOk_Click reads with it too, so a shown value parses back with the same decimal
            ' separator.
            txtEmissionRate.Text = Source.dEmissionRate.ToString
        End If
        ' The cases compare against enum member names. An empty or unknown type string matches
        ' none of them, so only the emission rate is shown while the type combo falls back to
        ' index 0.
        Select Case Source.sSourceType
            Case Sources.POINT.ToString, Sources.POINTCAP.ToString, Sources.POINTHOR.ToString
                If Source.dStackHeight <> Nothing Then
                    txtStackHeight.Text = Source.dStackHeight.ToString
                End If
                If Source.dStackDiameter <> Nothing Then
                    txtStackDiameter.Text = Source.dStackDiameter.ToString
                End If
                ' Each temperature box is filled only for the option that uses it. With the
                ' ambient option neither box is filled, since that option carries no value.
                If Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString Then
                    If Source.dStackTemperature <> Nothing Then
                        txtStackTemperature.Text = Source.dStackTemperature.ToString
                    End If
                ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString Then
                    If Source.dStackTemperatureDifference <> Nothing Then
                        txtTemperatureDifference.Text = Source.dStackTemperatureDifference.ToString
                    End If
                End If
                ' Only the box for the stored choice is filled, which matches the one btnOk_Click
                ' writes back.
                If Source.bUseVelocity Then
                    If Source.dStackExitVelocity <> Nothing Then
                        txtStackExitVelocity.Text = Source.dStackExitVelocity.ToString
                    End If
                Else
                    If Source.dStackFlowRate <> Nothing Then
                        txtFlowRate.Text = Source.dStackFlowRate.ToString
                    End If
                End If
            ' Flare shares txtStackHeight with the point types, so a stored height appears for
            ' either.
            Case Sources.FLARE.ToString
                If Source.dStackHeight <> Nothing Then
                    txtStackHeight.Text = Source.dStackHeight.ToString
                End If
                If Source.dTotalHeatReleaseRate <> Nothing Then
                    txtTotalHeatReleaseRate.Text = Source.dTotalHeatReleaseRate.ToString
                End If
                If Source.dHeatLossFraction <> Nothing Then
                    txtHeatLossFraction.Text = Source.dHeatLossFraction.ToString
                End If
            Case Sources.VOLUME.ToString
                If Source.dCenterVolumeHeight <> Nothing Then
                    txtCenterVolumeHeight.Text = Source.dCenterVolumeHeight.ToString
                End If
                If Source.dInitialLateralDimension <> Nothing Then
                    txtInitialLateralDimension.Text = Source.dInitialLateralDimension.ToString
                End If
                If Source.dInitialVerticalDimension <> Nothing Then
                    txtInitialVerticalDimension.Text = Source.dInitialVerticalDimension.ToString
                End If
            ' The area types share txtInitialVerticalDimension with the volume type and
            ' txtReleaseHeight with each other. These boxes show whichever type is loaded.
            Case Sources.AREA.ToString
                If Source.dInitialVerticalDimension <> Nothing Then
                    txtInitialVerticalDimension.Text = Source.dInitialVerticalDimension.ToString
                End If
                If Source.dReleaseHeight <> Nothing Then
                    txtReleaseHeight.Text = Source.dReleaseHeight.ToString
                End If
                If Source.dFirstSize <> Nothing Then
                    txtFirstSize.Text = Source.dFirstSize.ToString
                End If
                If Source.dSecondSize <> Nothing Then
                    txtSecondSize.Text = Source.dSecondSize.ToString
                End If
            Case Sources.AREACIRC.ToString
                If Source.dInitialVerticalDimension <> Nothing Then
                    txtInitialVerticalDimension.Text = Source.dInitialVerticalDimension.ToString
                End If
                If Source.dReleaseHeight <> Nothing Then
                    txtReleaseHeight.Text = Source.dReleaseHeight.ToString
                End If
                If Source.dRadius <> Nothing Then
                    txtRadius.Text = Source.dRadius.ToString
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Maps a stored type name to its combo index, the inverse of sSourceType for indexes 0 to 6.
    ''' For example, "VOLUME" gives 4. Empty and unrecognized strings both give 0, so a source with
    ''' no type yet opens as a point source.
    ''' </summary>
    Private Function iGetSourceType(ByVal sST As String) As Byte
        Select Case sST
            Case String.Empty
                Return 0
            Case Sources.POINT.ToString
                Return 0
            Case Sources.POINTCAP.ToString
                Return 1
            Case Sources.POINTHOR.ToString
                Return 2
            Case Sources.FLARE.ToString
                Return 3
            Case Sources.VOLUME.ToString
                Return 4
            Case Sources.AREA.ToString
                Return 5
            Case Sources.AREACIRC.ToString
                Return 6
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Maps a stored temperature option name to its combo index; for example, "AmbientTemperature"
    ''' gives 1. An empty string gives 0 (emission temperature), but an unrecognized non-empty
    ''' string gives 2 (constant difference).
    ''' </summary>
    Private Function iGetTemperatureOption(ByVal sTO As String) As Byte
        Select Case sTO
            Case String.Empty
                Return 0
            Case StackTemperatureOptions.EmissionTemperature.ToString
                Return 0
            Case StackTemperatureOptions.EmissionTemperature.ToString 'string default
                Return 0
            Case StackTemperatureOptions.AmbientTemperature.ToString
                Return 1
            Case StackTemperatureOptions.TemperatureDifference.ToString
                Return 2
            Case Else
                Return 2
        End Select
    End Function
    ''' <summary>
    ''' Each branch sets Enabled on every type-specific box, on both option buttons and on the
    ''' temperature combo, so switching types never leaves an earlier type's box enabled.
    ''' txtEmissionRate is never touched, because every type uses it. Indexes above 6 match no
    ''' branch and change nothing.
    ''' </summary>
    Private Sub EnableSourceParameters(ByVal iSource As Byte)
        Select Case iSource
            Case 0, 1, 2 'point, point cap, point hor
                txtStackHeight.Enabled = True
                txtStackDiameter.Enabled = True
                ' For point types the temperature boxes follow the current combo selection, as the
                ' combo's own handler does when the user changes the option.
                txtStackTemperature.Enabled = (cmbTemperatureOptions.SelectedIndex = 0)
                txtTemperatureDifference.Enabled = (cmbTemperatureOptions.SelectedIndex = 2)
                ' The velocity and flow boxes likewise follow the option buttons, so exactly one
                ' of them is enabled once the buttons agree.
                txtStackExitVelocity.Enabled = optExitVelocity.Checked
                txtFlowRate.Enabled = optFlowRate.Checked
                txtTotalHeatReleaseRate.Enabled = False
                txtHeatLossFraction.Enabled = False
                txtCenterVolumeHeight.Enabled = False
                txtInitialLateralDimension.Enabled = False
                txtInitialVerticalDimension.Enabled = False
                txtReleaseHeight.Enabled = False
                txtFirstSize.Enabled = False
                txtSecondSize.Enabled = False
                txtRadius.Enabled = False
                optExitVelocity.Enabled = True
                optFlowRate.Enabled = True
                cmbTemperatureOptions.Enabled = True
            ' Besides the emission rate, flare uses only the stack height, heat release rate and
            ' heat loss fraction. The option buttons and temperature combo are disabled, so the
            ' user cannot change settings that btnOk_Click ignores for this type.
            Case 3 'flare
                txtStackHeight.Enabled = True
                txtStackDiameter.Enabled = False
                txtStackTemperature.Enabled = False
                txtTemperatureDifference.Enabled = False
                txtStackExitVelocity.Enabled = False
                txtFlowRate.Enabled = False
                txtTotalHeatReleaseRate.Enabled = True
                txtHeatLossFraction.Enabled = True
                txtCenterVolumeHeight.Enabled = False
                txtInitialLateralDimension.Enabled = False
                txtInitialVerticalDimension.Enabled = False
                txtReleaseHeight.Enabled = False
                txtFirstSize.Enabled = False
                txtSecondSize.Enabled = False
                txtRadius.Enabled = False
                optExitVelocity.Enabled = False
                optFlowRate.Enabled = False
                cmbTemperatureOptions.Enabled = False
            ' Volume enables only the center height and the two initial dimensions.
            Case 4 'volume
                txtStackHeight.Enabled = False
                txtStackDiameter.Enabled = False
                txtStackTemperature.Enabled = False
                txtTemperatureDifference.Enabled = False
                txtStackExitVelocity.Enabled = False
                txtFlowRate.Enabled = False
                txtTotalHeatReleaseRate.Enabled = False
                txtHeatLossFraction.Enabled = False
                txtCenterVolumeHeight.Enabled = True
                txtInitialLateralDimension.Enabled = True
                txtInitialVerticalDimension.Enabled = True
                txtReleaseHeight.Enabled = False
                txtFirstSize.Enabled = False
                txtSecondSize.Enabled = False
                txtRadius.Enabled = False
                optExitVelocity.Enabled = False
                optFlowRate.Enabled = False
                cmbTemperatureOptions.Enabled = False
            ' Rectangular area enables the vertical dimension, the release height and both sizes.
            Case 5 'area
                txtStackHeight.Enabled = False
                txtStackDiameter.Enabled = False
                txtStackTemperature.Enabled = False
                txtTemperatureDifference.Enabled = False
                txtStackExitVelocity.Enabled = False
                txtFlowRate.Enabled = False
                txtTotalHeatReleaseRate.Enabled = False
                txtHeatLossFraction.Enabled = False
                txtCenterVolumeHeight.Enabled = False
                txtInitialLateralDimension.Enabled = False
                txtInitialVerticalDimension.Enabled = True
                txtReleaseHeight.Enabled = True
                txtFirstSize.Enabled = True
                txtSecondSize.Enabled = True
                txtRadius.Enabled = False
                optExitVelocity.Enabled = False
                optFlowRate.Enabled = False
                cmbTemperatureOptions.Enabled = False
            ' Circular area matches the rectangular case, except that txtRadius takes the place of
            ' the two sizes.
            Case 6 'area circ
                txtStackHeight.Enabled = False
                txtStackDiameter.Enabled = False
                txtStackTemperature.Enabled = False
                txtTemperatureDifference.Enabled = False
                txtStackExitVelocity.Enabled = False
                txtFlowRate.Enabled = False
                txtTotalHeatReleaseRate.Enabled = False
                txtHeatLossFraction.Enabled = False
                txtCenterVolumeHeight.Enabled = False
                txtInitialLateralDimension.Enabled = False
                txtInitialVerticalDimension.Enabled = True
                txtReleaseHeight.Enabled = True
                txtFirstSize.Enabled = False
                txtSecondSize.Enabled = False
                txtRadius.Enabled = True
                optExitVelocity.Enabled = False
                optFlowRate.Enabled = False
                cmbTemperatureOptions.Enabled = False
        End Select
    End Sub
    ''' <summary>
    ''' Fills every unit label from one of two lookup tables, keyed by the Variables member name.
    ''' Any units setting other than the English name selects the metric table. Several labels share
    ''' a key: the stack, center and release heights use Height; the dimensions, sizes and radius
    ''' use Length; and both temperature labels use Temperature.
    ''' </summary>
    Private Sub SetUnitsSource()
        ' The heat loss fraction has no unit, so its label gets fixed text outside the table
        ' lookup.
        lblHeatLossFraction_U.Text = "-"
        If Options.sUnits = Units.English.ToString Then
            lblEmissionRate_U.Text = CStr(EnglishUnitsTable.Item(Variables.EmissionRate.ToString))
            lblStackHeight_U.Text = CStr(EnglishUnitsTable.Item(Variables.Height.ToString))
            lblStackDiameter_U.Text = CStr(EnglishUnitsTable.Item(Variables.StackDiameter.ToString))
            lblStackTemperature_U.Text = CStr(EnglishUnitsTable.Item(Variables.Temperature.ToString))
            lblStackTemperatureDifference_U.Text = CStr(EnglishUnitsTable.Item(Variables.Temperature.ToString))
            lblStackExitVelocity_U.Text = CStr(EnglishUnitsTable.Item(Variables.ExitVelocity.ToString))
            lblFlowRate_U.Text = CStr(EnglishUnitsTable.Item(Variables.FlowRate.ToString))
            lblCenterVolumeHeight_U.Text = CStr(EnglishUnitsTable.Item(Variables.Height.ToString))
            lblInitialLateralDimension_U.Text = CStr(EnglishUnitsTable.Item(Variables.Length.ToString))
            lblInitialVerticalDimension_U.Text = CStr(EnglishUnitsTable.Item(Variables.Length.ToString))
            lblReleaseHeight_U.Text = CStr(EnglishUnitsTable.Item(Variables.Height.ToString))
            lblFirstSize_U.Text = CStr(EnglishUnitsTable.Item(Variables.Length.ToString))
            lblSecondSize_U.Text = CStr(EnglishUnitsTable.Item(Variables.Length.ToString))
            lblRadius_U.Text = CStr(EnglishUnitsTable.Item(Variables.Length.ToString))
            lblTotalHeatReleaseRate_U.Text = CStr(EnglishUnitsTable.Item(Variables.HeatReleaseRate.ToString))
        Else
            lblEmissionRate_U.Text = CStr(MetricUnitsTable.Item(Variables.EmissionRate.ToString))
            lblStackHeight_U.Text = CStr(MetricUnitsTable.Item(Variables.Height.ToString))
            lblStackDiameter_U.Text = CStr(MetricUnitsTable.Item(Variables.StackDiameter.ToString))
            lblStackTemperature_U.Text = CStr(MetricUnitsTable.Item(Variables.Temperature.ToString))
            lblStackTemperatureDifference_U.Text = CStr(MetricUnitsTable.Item(Variables.Temperature.ToString))
            lblStackExitVelocity_U.Text = CStr(MetricUnitsTable.Item(Variables.ExitVelocity.ToString))
            lblFlowRate_U.Text = CStr(MetricUnitsTable.Item(Variables.FlowRate.ToString))
            lblCenterVolumeHeight_U.Text = CStr(MetricUnitsTable.Item(Variables.Height.ToString))
            lblInitialLateralDimension_U.Text = CStr(MetricUnitsTable.Item(Variables.Length.ToString))
            lblInitialVerticalDimension_U.Text = CStr(MetricUnitsTable.Item(Variables.Length.ToString))
            lblReleaseHeight_U.Text = CStr(MetricUnitsTable.Item(Variables.Height.ToString))
            lblFirstSize_U.Text = CStr(MetricUnitsTable.Item(Variables.Length.ToString))
            lblSecondSize_U.Text = CStr(MetricUnitsTable.Item(Variables.Length.ToString))
            lblRadius_U.Text = CStr(MetricUnitsTable.Item(Variables.Length.ToString))
            lblTotalHeatReleaseRate_U.Text = CStr(MetricUnitsTable.Item(Variables.HeatReleaseRate.ToString))
        End If
    End Sub
    ''' <summary>
    ''' Closes without copying anything to Source, since values are written back only in
    ''' btnOk_Click. Anything typed into the boxes is discarded.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates first and does nothing more if any check fails, leaving the form open with its
    ''' error icons. On success it writes the type name and emission rate, then only the values of
    ''' the selected type. Source fields that belong to other types keep their earlier values.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Removes icons from the previous click, so only the current failures are marked.
        errPrv.Clear()
        'check input
        If bCheckInput(cmbSourceType.SelectedIndex) Then
            'caricando le properties del source
            'caricare tutte le properties
            Source.sSourceType = sSourceType(CByte(cmbSourceType.SelectedIndex))
            ' CDbl here relies on bCheckInput having confirmed that this text is numeric.
            Source.dEmissionRate = CDbl(txtEmissionRate.Text)

            ' The branches use the same index order as bCheckInput, so each value read here has
            ' just been validated.
            Select Case cmbSourceType.SelectedIndex
                Case 0, 1, 2 'point, point cap, point hor
                    Source.dStackHeight = CDbl(txtStackHeight.Text)
                    Source.dStackDiameter = CDbl(txtStackDiameter.Text)
                    ' With the ambient option (index 1), only the option name is stored; the
                    ' stored temperature and difference keep whatever they held.
                    If cmbTemperatureOptions.SelectedIndex = 0 Then
                        Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString
                        Source.dStackTemperature = CDbl(txtStackTemperature.Text)
                    ElseIf cmbTemperatureOptions.SelectedIndex = 1 Then
                        Source.sStackTemperatureOption = StackTemperatureOptions.AmbientTemperature.ToString
                    ElseIf cmbTemperatureOptions.SelectedIndex = 2 Then
                        Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString
                        Source.dStackTemperatureDifference = CDbl(txtTemperatureDifference.Text)
                    End If
                    ' Only the chosen one of exit velocity and flow rate is overwritten, and the
                    ' other keeps its previous value. FillForm later shows only the one that
                    ' matches bUseVelocity.
                    Source.bUseVelocity = optExitVelocity.Checked
                    If optExitVelocity.Checked Then
                        Source.dStackExitVelocity = CDbl(txtStackExitVelocity.Text)
                    Else
                        Source.dStackFlowRate = CDbl(txtFlowRate.Text)
                    End If
                Case 3 'flare
                    Source.dStackHeight = CDbl(txtStackHeight.Text)
                    Source.dTotalHeatReleaseRate = CDbl(txtTotalHeatReleaseRate.Text)
                    ' Validation has limited this value to 0 or more and below 1.
                    Source.dHeatLossFraction = CDbl(txtHeatLossFraction.Text)
                Case 4 'volume
                    Source.dCenterVolumeHeight = CDbl(txtCenterVolumeHeight.Text)
                    Source.dInitialLateralDimension = CDbl(txtInitialLateralDimension.Text)
                    Source.dInitialVerticalDimension = CDbl(txtInitialVerticalDimension.Text)
                Case 5 'area
                    Source.dInitialVerticalDimension = CDbl(txtInitialVerticalDimension.Text)
                    Source.dReleaseHeight = CDbl(txtReleaseHeight.Text)
                    Source.dFirstSize = CDbl(txtFirstSize.Text)
                    Source.dSecondSize = CDbl(txtSecondSize.Text)
                Case 6 'area circ
                    Source.dInitialVerticalDimension = CDbl(txtInitialVerticalDimension.Text)
                    Source.dReleaseHeight = CDbl(txtReleaseHeight.Text)
                    Source.dRadius = CDbl(txtRadius.Text)
            End Select

            ' Marks the source as defined and clears bInputPrepared, so the flags no longer report
            ' prepared input once the source has changed.
            InputDefined.bSource = True
            InputDefined.bInputPrepared = False
            'enable disable menu
            EnableDisableMenu()
            'hide the data grid (in this case no results)
            If My.Forms.frmMain.grdDisplay.Visible Then My.Forms.frmMain.grdDisplay.Visible = False
            'refresh 
            My.Forms.frmMain.WriteSource()
            ' Close comes last, so frmMain has already been refreshed through WriteSource.
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Turns a combo index back into the type name stored in Source. Indexes 0 to 6 map in caption
    ''' order, so for example 3 gives "FLARE".
    ''' </summary>
    Private Function sSourceType(ByVal iST As Byte) As String
        ' Any index that no case matches returns Nothing.
        sSourceType = Nothing
        Select Case iST
            Case 0
                sSourceType = Sources.POINT.ToString
            Case 1
                sSourceType = Sources.POINTCAP.ToString
            Case 2
                sSourceType = Sources.POINTHOR.ToString
            Case 3
                sSourceType = Sources.FLARE.ToString
            Case 4
                sSourceType = Sources.VOLUME.ToString
            Case 5
                sSourceType = Sources.AREA.ToString
            Case 6
                sSourceType = Sources.AREACIRC.ToString
        End Select
    End Function
    ''' <summary>
    ''' Runs every check for the chosen type without stopping at the first failure, so all bad boxes
    ''' get an icon in one click. Each condition tests blank text, then IsNumeric, then the value,
    ''' and OrElse stops at the first true test, so CDbl never sees non-numeric text. Example: "abc"
    ''' fails on IsNumeric, while "-2" fails on the value test.
    ''' </summary>
    Private Function bCheckInput(ByVal iSource As Integer) As Boolean
        ' Stays Nothing until a check fails; the returned flag depends only on this. When several
        ' checks fail, the last message is the one kept.
        Dim emessage As String = Nothing
        'common part
        'emission rate
        If Trim(txtEmissionRate.Text) = String.Empty OrElse Not IsNumeric(txtEmissionRate.Text) OrElse CDbl(txtEmissionRate.Text) <= 0 Then
            ' The emission rate is checked for every type, before the type-specific checks.
            emessage = "Insert a positive value for the emission rate."
            errPrv.SetError(txtEmissionRate, emessage)
        End If
        Select Case iSource
            ' Point types always check height and diameter, then only the temperature box of the
            ' selected option and only the velocity or flow box whose button is checked.
            Case 0, 1, 2 'point, point cap, point hor
                'stack height
                If (txtStackHeight.Text.Trim = String.Empty) OrElse Not IsNumeric(txtStackHeight.Text) OrElse CDbl(txtStackHeight.Text) <= 0 Then
                    emessage = "Insert a positive value for the stack height."
                    errPrv.SetError(txtStackHeight, emessage)
                End If
                'stack diameter
                If (txtStackDiameter.Text.Trim = String.Empty) OrElse Not IsNumeric(txtStackDiameter.Text) OrElse CDbl(txtStackDiameter.Text) <= 0 Then
                    emessage = "Insert a positive value for the stack diameter."
                    errPrv.SetError(txtStackDiameter, emessage)
                End If
                'emission temp
                If cmbTemperatureOptions.SelectedIndex = 0 Then
                    ' Index 1 (ambient) has no box, so nothing is checked for it.
                    If (txtStackTemperature.Text.Trim = String.Empty) OrElse Not IsNumeric(txtStackTemperature.Text) OrElse CDbl(txtStackTemperature.Text) <= 0 Then
                        emessage = "Insert a positive value for the stack temperature."
                        errPrv.SetError(txtStackTemperature, emessage)
                    ElseIf (Options.sUnits = Units.Metric.ToString And CDbl(txtStackTemperature.Text) <= 273.15) Then
                        ' In metric units the temperature must also exceed 273.15, which the
                        ' message treats as kelvin; English units only need a positive value. This
                        ' branch is reached only for numeric positive text, so its CDbl does not
                        ' fail. Example: metric 250 passes the first test but fails here, while
                        ' 300 passes both.
                        emessage = "Stack temperature in K must be greater than 273.15."
                        errPrv.SetError(txtStackTemperature, emessage)
                    End If
                End If
                'temp difference
                If cmbTemperatureOptions.SelectedIndex = 2 Then
                    If (txtTemperatureDifference.Text.Trim = String.Empty) OrElse Not IsNumeric(txtTemperatureDifference.Text) OrElse CDbl(txtTemperatureDifference.Text) <= 0 Then
                        emessage = "Insert a positive value for the temperature difference."
                        errPrv.SetError(txtTemperatureDifference, emessage)
                    End If
                End If
                'exit velocity
                If optExitVelocity.Checked Then
                    ' Only the checked option's box is validated: exit velocity here, flow rate
                    ' below.
                    If (txtStackExitVelocity.Text.Trim = String.Empty) OrElse Not IsNumeric(txtStackExitVelocity.Text) OrElse CDbl(txtStackExitVelocity.Text) <= 0 Then
                        emessage = "Insert a positive value for the stack exit velocity."
                        errPrv.SetError(txtStackExitVelocity, emessage)
                    End If
                End If
                'flowrate
                If optFlowRate.Checked Then
                    If (txtFlowRate.Text.Trim = String.Empty) OrElse Not IsNumeric(txtFlowRate.Text) OrElse CDbl(txtFlowRate.Text) <= 0 Then
                        emessage = "Insert a positive value for the stack flow rate."
                        errPrv.SetError(txtFlowRate, emessage)
                    End If
                End If
            ' Flare checks the stack height, the heat release rate and the heat loss fraction.
            Case 3 'flare
                'stack height
                If (txtStackHeight.Text.Trim = String.Empty) OrElse Not IsNumeric(txtStackHeight.Text) OrElse CDbl(txtStackHeight.Text) <= 0 Then
                    emessage = "Insert a positive value for the stack height."
                    errPrv.SetError(txtStackHeight, emessage)
                End If
                'heatrate
                If (txtTotalHeatReleaseRate.Text.Trim = String.Empty) OrElse Not IsNumeric(txtTotalHeatReleaseRate.Text) OrElse CDbl(txtTotalHeatReleaseRate.Text) <= 0 Then
                    emessage = "Insert a positive value for the total heat released."
                    errPrv.SetError(txtTotalHeatReleaseRate, emessage)
                End If
                'heat loss
                If (txtHeatLossFraction.Text.Trim = String.Empty) OrElse Not IsNumeric(txtHeatLossFraction.Text) OrElse CDbl(txtHeatLossFraction.Text) < 0 OrElse CDbl(txtHeatLossFraction.Text) >= 1 Then
                    ' The heat loss fraction must satisfy 0 <= value < 1, so 0 and 0.55 pass while
                    ' 1 and -0.1 fail. Unlike the other boxes, zero is accepted here.
                    emessage = "Insert a non negative value smaller than 1."
                    errPrv.SetError(txtHeatLossFraction, emessage)
                End If
            ' Volume requires a positive center height and two positive initial dimensions.
            Case 4 'volume
                'central height
                If (txtCenterVolumeHeight.Text.Trim = String.Empty) OrElse Not IsNumeric(txtCenterVolumeHeight.Text) OrElse CDbl(txtCenterVolumeHeight.Text) <= 0 Then
                    emessage = "Insert a positive value for the center volume height."
                    errPrv.SetError(txtCenterVolumeHeight, emessage)
                End If
                'initial lateral dimension
                If (txtInitialLateralDimension.Text.Trim = String.Empty) OrElse Not IsNumeric(txtInitialLateralDimension.Text) OrElse CDbl(txtInitialLateralDimension.Text) <= 0 Then
                    emessage = "Insert a positive value for the initial lateral dimension."
                    errPrv.SetError(txtInitialLateralDimension, emessage)
                End If
                'initial vert diemsnion
                If (txtInitialVerticalDimension.Text.Trim = String.Empty) OrElse Not IsNumeric(txtInitialVerticalDimension.Text) OrElse CDbl(txtInitialVerticalDimension.Text) <= 0 Then
                    emessage = "Insert a positive value for the initial vertical dimension."
                    errPrv.SetError(txtInitialVerticalDimension, emessage)
                End If
            ' Rectangular area requires a positive vertical dimension, release height and both
            ' sizes.
            Case 5 'area
                'initial vert dimension
                If (txtInitialVerticalDimension.Text.Trim = String.Empty) OrElse Not IsNumeric(txtInitialVerticalDimension.Text) OrElse CDbl(txtInitialVerticalDimension.Text) <= 0 Then
                    emessage = "Insert a positive value for the initial vertical dimension."
                    errPrv.SetError(txtInitialVerticalDimension, emessage)
                End If
                'release height
                If (txtReleaseHeight.Text.Trim = String.Empty) OrElse Not IsNumeric(txtReleaseHeight.Text) OrElse CDbl(txtReleaseHeight.Text) <= 0 Then
                    emessage = "Insert a positive value for the release height."
                    errPrv.SetError(txtReleaseHeight, emessage)
                End If
                'first size
                If (txtFirstSize.Text.Trim = String.Empty) OrElse Not IsNumeric(txtFirstSize.Text) OrElse CDbl(txtFirstSize.Text) <= 0 Then
                    emessage = "Insert a positive value for the first size."
                    errPrv.SetError(txtFirstSize, emessage)
                End If
                'second size
                If (txtSecondSize.Text.Trim = String.Empty) OrElse Not IsNumeric(txtSecondSize.Text) OrElse CDbl(txtSecondSize.Text) <= 0 Then
                    emessage = "Insert a positive value for the second size."
                    errPrv.SetError(txtSecondSize, emessage)
                End If
            ' Circular area checks the same vertical dimension and release height as the
            ' rectangular case, then the radius.
            Case 6 'area circ
                'initial vert dimension
                If (txtInitialVerticalDimension.Text.Trim = String.Empty) OrElse Not IsNumeric(txtInitialVerticalDimension.Text) OrElse CDbl(txtInitialVerticalDimension.Text) <= 0 Then
                    emessage = "Insert a positive value for the initial vertical dimension."
                    errPrv.SetError(txtInitialVerticalDimension, emessage)
                End If
                'release height
                If (txtReleaseHeight.Text.Trim = String.Empty) OrElse Not IsNumeric(txtReleaseHeight.Text) OrElse CDbl(txtReleaseHeight.Text) <= 0 Then
                    emessage = "Insert a positive value for the release height."
                    errPrv.SetError(txtReleaseHeight, emessage)
                End If
                'radius
                If (txtRadius.Text.Trim = String.Empty) OrElse Not IsNumeric(txtRadius.Text) OrElse CDbl(txtRadius.Text) <= 0 Then
                    emessage = "Insert a positive value for the radius."
                    errPrv.SetError(txtRadius, emessage)
                End If
        End Select
        'assign error flag
        Return emessage Is Nothing
    End Function
    ''' <summary>
    ''' The two option handlers keep the buttons exclusive. Each sets the other button to the
    ''' opposite state, which fires the other handler once; that handler writes back the value this
    ''' button already has, so no further event fires. Both handlers also toggle the velocity and
    ''' flow boxes regardless of source type, which is why load calls EnableSourceParameters after
    ''' setting them.
    ''' </summary>
    Private Sub optExitVelocity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optExitVelocity.CheckedChanged
        txtStackExitVelocity.Enabled = optExitVelocity.Checked
        txtFlowRate.Enabled = Not optExitVelocity.Checked
        optFlowRate.Checked = Not optExitVelocity.Checked
    End Sub
    ''' <summary>
    ''' Example: checking flow rate sets optExitVelocity to False. Its handler then sets optFlowRate
    ''' to True, which it already is, and the chain ends there.
    ''' </summary>
    Private Sub optFlowRate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFlowRate.CheckedChanged
        txtFlowRate.Enabled = optFlowRate.Checked
        txtStackExitVelocity.Enabled = Not optFlowRate.Checked
        optExitVelocity.Checked = Not optFlowRate.Checked
    End Sub

    ''' <summary>
    ''' Re-applies enabling for the new type. Text already typed into the boxes stays, and
    ''' btnOk_Click reads only the boxes of the selected type.
    ''' </summary>
    Private Sub cmbSourceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSourceType.SelectedIndexChanged
        EnableSourceParameters(cmbSourceType.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Only the temperature boxes change: index 0 enables txtStackTemperature, 2 enables
    ''' txtTemperatureDifference, and 1 disables both. The combo is disabled for non-point types, so
    ''' users reach this only with a point type selected, though during load it runs for any type.
    ''' </summary>
    Private Sub cmbTemperatureOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTemperatureOptions.SelectedIndexChanged
        txtStackTemperature.Enabled = (cmbTemperatureOptions.SelectedIndex = 0)
        txtTemperatureDifference.Enabled = (cmbTemperatureOptions.SelectedIndex = 2)
    End Sub

#Region "numeric keypress"
    ''' <summary>
    ''' Each key-press handler follows one pattern. The key is turned into its code,
    ''' AccettaSoloNumeri may change it or set it to zero, the possibly changed character is written
    ''' back, and a zero code marks the key Handled so the box does not receive it. The emission
    ''' rate, flow rate and heat release rate boxes pass True as the last argument; the other boxes
    ''' pass False.
    ''' </summary>
    Private Sub txtEmissionRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtEmissionRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtEmissionRate, False, True, True)
        ' When the key is rejected, Chr(0) is written back here; the Handled flag set below is
        ' what keeps it out of the box.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as the emission rate handler, but with False as the last argument.
    ''' </summary>
    Private Sub txtstackheight_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStackHeight.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtStackHeight, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtStackDiameter_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStackDiameter.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtStackDiameter, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtStackTemperature_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStackTemperature.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtStackTemperature, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtStackExitVelocity_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStackExitVelocity.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtStackExitVelocity, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtFlowRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFlowRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Flow rate passes True as the last argument, like the emission rate.
        AccettaSoloNumeri(KeyAscii, txtFlowRate, False, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtTotalHeatReleaseRate_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalHeatReleaseRate.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtTotalHeatReleaseRate, False, True, True)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Keystrokes are filtered here, but the range of 0 up to but not including 1 is enforced only
    ''' in bCheckInput when OK is clicked.
    ''' </summary>
    Private Sub txtHeatLossFraction_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtHeatLossFraction.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtHeatLossFraction, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtInitialLateralDimension_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInitialLateralDimension.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtInitialLateralDimension, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtInitialVerticalDimension_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtInitialVerticalDimension.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtInitialVerticalDimension, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtReleaseHeight_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtReleaseHeight.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtReleaseHeight, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtFirstSize_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtFirstSize.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtFirstSize, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub txtSecondSize_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSecondSize.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtSecondSize, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The radius box gets the same filter, and its positive-value rule is enforced in bCheckInput.
    ''' </summary>
    Private Sub txtRadius_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtRadius.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        AccettaSoloNumeri(KeyAscii, txtRadius, False, True, False)
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
#End Region
End Class
