Option Explicit On

Imports System.IO
Imports System.Math

Module modPrepareInput

#Region "Classes"

#End Region

#Region "Delegates"

#End Region

#Region "Events"

#End Region

#Region "Constants"

	' Unit conversion factors (English to metric)

	Private Const dConvert_Rate As Double = 0.125997881
	''' <summary>
	''' Feet to metres; also used for all other English lengths, not only heights.
	''' </summary>
	Private Const dConvert_Height As Double = 3.048E-01
	''' <summary>
	''' Inches to metres, used only for the stack diameter.
	''' </summary>
	Private Const dConvert_Diameter As Double = 2.54E-02
	Private Const dConvert_Velocity As Double = 3.048E-01
	''' <summary>
	''' Equals 0.028316846592 m³ × 60, the number of m³/h in one ft³/min.
	''' </summary>
	Private Const dConvert_FlowRate As Double = 1.69901079552
	Private Const sQuote As Char = Chr(34)

#End Region

#Region "Variables"

#End Region

#Region "Functions"

	''' <summary>
	''' Example: 68 °F gives (68 - 32) * 5 / 9 + 273.15 = 293.15 K.
	''' </summary>
	Private Function dF2K(ByVal dT_F As Double) As Double

		' Convert Fahrenheit to Kelvin
		Return (dT_F - 32) * 5 / 9 + 273.15

	End Function

#End Region

#Region "Subs"

	''' <summary>
	''' Answers are written one per line in the exact order the model asks its questions, so adding,
	''' dropping or reordering any line shifts every later answer. The cleanup runs outside the Try
	''' and reports its own errors, so preparation goes on even if cleanup fails.
	''' </summary>
	Public Sub PrepareInput()

		' Clean working directory
		CleanWorkingDirectory()

		Try

			' This subroutine creates the input file for AERSCREEN

			Dim iFn As Integer
			Dim sErrMsg As String
			Dim dRate As Double
			Dim dHeight As Double
			Dim dTemp As Double
			Dim dDiam As Double
			Dim dVelocity As Double
			Dim dFlow As Double
			Dim dLength As Double
			Dim dWidth As Double
			Dim dSigmaY As Double
			Dim dSigmaZ As Double
			Dim dRadius As Double

			' Compose file names
			Executables.sInput = Options.sOutputDirectory & Executables.sFileName & ".inp"
			' This path is written as the last answer before the blank terminating line; earlier
			' *.out files have already been deleted.
			Executables.sOutput = Options.sOutputDirectory & Executables.sFileName & ".out"

			' Open input file
			iFn = FreeFile()
			' Reset so that only a failure in a Get routine makes it non-Nothing.
			sErrMsg = Nothing
			' OpenMode.Output truncates any existing file of the same name.
			FileOpen(iFn, Executables.sInput, OpenMode.Output, OpenAccess.Write)

			' Write the heading
			PrintLine(iFn, Options.sRunTitle)

			' Print METRIC
			PrintLine(iFn, "M")

			' Print source type
			PrintLine(iFn, sSourceTypeLetter)

			' Get source parameters
			If Source.sSourceType = Sources.POINT.ToString Or Source.sSourceType = Sources.POINTCAP.ToString Or Source.sSourceType = Sources.POINTHOR.ToString Then

				' Point, point capped or horizontal point source
				GetPointSourceParameters(dRate, dHeight, dTemp, dDiam, dVelocity, dFlow, sErrMsg)
				' The Get routines set sErrMsg only on failure. Here the partly written file is
				' closed, bInputPrepared keeps its previous value, and the menus are not
				' refreshed.
				If sErrMsg IsNot Nothing Then
					FileClose(iFn)
					IssueErrorMessage(sErrMsg)
					Exit Sub
				End If

				' Print source parameters
				PrintLine(iFn, dRate)
				PrintLine(iFn, dHeight)
				PrintLine(iFn, dDiam)
				PrintLine(iFn, dTemp)
				PrintLine(iFn, "1")
				PrintLine(iFn, dVelocity)

			ElseIf Source.sSourceType = Sources.FLARE.ToString Then

				' Flare source parameters
				GetFlareSourceParameters(dRate, dHeight, sErrMsg)
				If sErrMsg IsNot Nothing Then
					FileClose(iFn)
					IssueErrorMessage(sErrMsg)
					Exit Sub
				End If

				' Print source parameters
				PrintLine(iFn, dRate)
				PrintLine(iFn, dHeight)
				' Heat release rate and heat loss fraction are written as entered, with no unit
				' conversion.
				PrintLine(iFn, Source.dTotalHeatReleaseRate)
				PrintLine(iFn, Source.dHeatLossFraction)

			ElseIf Source.sSourceType = Sources.AREA.ToString Then

				' Rectangular source parameters
				GetAreaSourceParameters(dRate, dHeight, dLength, dWidth, dSigmaZ, sErrMsg)
				If sErrMsg IsNot Nothing Then
					FileClose(iFn)
					IssueErrorMessage(sErrMsg)
					Exit Sub
				End If

				' Print rectangular area source parameters
				PrintLine(iFn, dRate)
				PrintLine(iFn, dHeight)
				PrintLine(iFn, dLength)
				PrintLine(iFn, dWidth)
				PrintLine(iFn, dSigmaZ)

			ElseIf Source.sSourceType = Sources.AREACIRC.ToString Then

				' Circular area source parameters
				GetCircularSourceParameters(dRate, dHeight, dRadius, dSigmaZ, sErrMsg)
				If sErrMsg IsNot Nothing Then
					FileClose(iFn)
					IssueErrorMessage(sErrMsg)
					Exit Sub
				End If

				' Print circular area source parameters
				PrintLine(iFn, dRate)
				PrintLine(iFn, dHeight)
				PrintLine(iFn, dRadius)
				PrintLine(iFn, dSigmaZ)

			ElseIf Source.sSourceType = Sources.VOLUME.ToString Then

				' Volume source parameters
				GetVolumeSourceParameters(dRate, dHeight, dSigmaY, dSigmaZ, sErrMsg)
				If sErrMsg IsNot Nothing Then
					FileClose(iFn)
					IssueErrorMessage(sErrMsg)
					Exit Sub
				End If

				' Print volume source parameters
				PrintLine(iFn, dRate)
				PrintLine(iFn, dHeight)
				PrintLine(iFn, dSigmaY)
				PrintLine(iFn, dSigmaZ)

			End If

			' Print land use code
			If Options.sLandUse = LandUse.Rural.ToString Then
				PrintLine(iFn, "R")
			Else
				PrintLine(iFn, "U")
				' Population is asked only for urban land use, so it is written only in this
				' branch.
				PrintLine(iFn, Options.iPopulation)
			End If

			' Print minimum distance to ambient air
			PrintLine(iFn, Receptors.dMinimumDistanceToAmbientAir)

			' Print chemistry options
			If Chemistry.bNotUsed Then

				' Not considered
				PrintLine(iFn, "1")

			ElseIf Chemistry.bOLM Then

				' Ozone Limiting Method (OLM)
				PrintLine(iFn, "2")

				' Write the ozone part of the input file
				WriteOzonePart(iFn)

			ElseIf Chemistry.bPVMRM Then

				' Plume Volume Molar Ratio Method (PVMRM)
				PrintLine(iFn, "3")

				' Write the ozone part of the input file
				WriteOzonePart(iFn)

			End If

			' Downwash questions are asked only for point and flare sources; other types skip
			' them.
			If Source.sSourceType = Sources.POINT.ToString Or Source.sSourceType = Sources.POINTCAP.ToString Or Source.sSourceType = Sources.POINTHOR.ToString Or Source.sSourceType = Sources.FLARE.ToString Then

				' Building downwash
				If BuildingDownwash.bNotUsed Then

					' Not calculated
					PrintLine(iFn, "N")

				Else

					' In case users selected to consider building downwash
					PrintLine(iFn, "Y")

					If BuildingDownwash.bBPIPPRM Then

						' In case PRIME downwash will be used
						PrintLine(iFn, "Y")
						PrintLine(iFn, BuildingDownwash.sBPIPPRMFile)

					Else

						' In case BPIP downwash will be used
						PrintLine(iFn, "N")
						PrintLine(iFn, BuildingDownwash.dBuildingHeight)
						PrintLine(iFn, BuildingDownwash.dBuildingMaximumDimension)
						PrintLine(iFn, BuildingDownwash.dBuildingMinimumDimension)
						PrintLine(iFn, BuildingDownwash.dAngleToNorth)
						PrintLine(iFn, BuildingDownwash.dStackDirection)
						PrintLine(iFn, BuildingDownwash.dStackDistance)

					End If
				End If
			End If

			' Print terrain handling
			If Not Options.bUseTerrain Or Source.sSourceType = Sources.AREA.ToString Then

				' Not using AERMAP for terrain
				PrintLine(iFn, "N")

			Else

				' Using AERMAP for terrain
				PrintLine(iFn, "Y")

			End If

			' Probe distance
			PrintLine(iFn, Receptors.dProbeDistance)

			' Discrete receptors
			If Receptors.iDiscreteReceptors > 0 Then

				' Write the file with discrete receptors
				PrintLine(iFn, "Y")
				' Only the file name is written, while the file itself is created in
				' Options.sOutputDirectory.
				PrintLine(iFn, "disc_rec.inp")

				' Open the file
				Dim iFnr As Integer = FreeFile()
				' Created after the cleanup, so the *.inp deletion does not remove it.
				FileOpen(iFnr, Options.sOutputDirectory & "disc_rec.inp", OpenMode.Output, OpenAccess.Write)

				' Write the heading
				PrintLine(iFnr, "units: " & Receptors.sDistanceUnits)

				Dim I As Byte
				For I = 0 To Receptors.iDiscreteReceptors - 1
					PrintLine(iFnr, Receptors.dDistance(I).ToString)
				Next I

				' Close the file
				FileClose(iFnr)

			Else

				' No discrete receptors used
				PrintLine(iFn, "N")

			End If

			' Flagpole receptors?
			If Receptors.bFlagpole Then

				' Flagpole receptors used
				PrintLine(iFn, "Y")
				PrintLine(iFn, Receptors.dFlagpoleHeight)
			Else

				' Flagpole receptors not used
				PrintLine(iFn, "N")
			End If

			If Not Options.bUseTerrain Or Source.sSourceType = Sources.AREA.ToString Then

				' Not using terrain
				PrintLine(iFn, Terrain.dSourceBaseHeight)

			Else

				' Using terrain
				If Terrain.bSourceBaseAERMAP Then
					' An empty answer replaces the base height when the base elevation comes from
					' AERMAP; the coordinates follow in both cases.
					PrintLine(iFn, String.Empty)
					WriteCoordinatesPart(iFn)
				Else
					PrintLine(iFn, Terrain.dSourceBaseHeight)
					WriteCoordinatesPart(iFn)
				End If

			End If

			' Print minimum temperature
			PrintLine(iFn, Meteorology.dMinT)

			' Print maximum temperature
			PrintLine(iFn, Meteorology.dMaxT)

			' Print minimum wind speed
			PrintLine(iFn, Meteorology.dMinWS)

			' Print anemometer height
			PrintLine(iFn, Meteorology.dAnemometerHeight)

			' Only one of bManual, bProfile and bAERSURFACE should be set; if none is, no surface
			' answers are written and all later answers shift.
			If Meteorology.bManual Then

				' User wants to manually assign albedo, Bowen ratio and surface roughness
				PrintLine(iFn, "1")

				' Write manually assigned surface parameters
				PrintLine(iFn, Meteorology.dAlbedo)
				PrintLine(iFn, Meteorology.dBowenRatio)
				PrintLine(iFn, Meteorology.dRoughness)

			ElseIf Meteorology.bProfile Then

				' User wants to select a standard surface profile
				PrintLine(iFn, "2")

				' Write surface profile and moisture code
				PrintLine(iFn, iProfileNumber)
				' Both numbers are 1-based positions in the lists; 0 is written when the stored
				' name is not found.
				PrintLine(iFn, iMoistureNumber)

			ElseIf Meteorology.bAERSURFACE Then

				' User wants to use AERSURFACE
				PrintLine(iFn, "3")

				' Write location of the .sfc file
				PrintLine(iFn, Meteorology.sAERSURFACE)

			End If

			' Print ustar adjustment
			If Meteorology.bAdjustUstar Then
				PrintLine(iFn, "Y")
			Else
				PrintLine(iFn, "N")
			End If

			' Fumigation questions are asked only for point and flare sources.
			If Source.sSourceType = Sources.POINT.ToString Or Source.sSourceType = Sources.POINTCAP.ToString Or Source.sSourceType = Sources.POINTHOR.ToString Or Source.sSourceType = Sources.FLARE.ToString Then

				' fumigation allowed for point sources only

				' Print fumigation
				If Fumigation.bInverseFumigation Then
					PrintLine(iFn, "Y")
				Else
					PrintLine(iFn, "N")
				End If

				' Print shoreline fumigation
				If Fumigation.bShorelineFumigation Then
					PrintLine(iFn, "Y")
					PrintLine(iFn, Fumigation.dShorelineDistance)
					If Fumigation.bShorelineDirection Then
						PrintLine(iFn, Fumigation.dShorelineDirection)
					Else
						' -9 is written when no shoreline direction is given.
						PrintLine(iFn, "-9")
					End If
				Else
					PrintLine(iFn, "N")
				End If

				' The downwash answers are written a second time here, after the fumigation
				' answers; this block and the earlier one must stay identical.
				If BuildingDownwash.bNotUsed Then

					' Not calculated
					PrintLine(iFn, "N")

				ElseIf BuildingDownwash.bBPIPPRM Then

					' In case PRIME downwash will be used
					PrintLine(iFn, "Y")
					PrintLine(iFn, "Y")
					PrintLine(iFn, BuildingDownwash.sBPIPPRMFile)

				Else

					' In case BPIP downwash will be used
					PrintLine(iFn, "Y")
					PrintLine(iFn, "N")
					PrintLine(iFn, BuildingDownwash.dBuildingHeight)
					PrintLine(iFn, BuildingDownwash.dBuildingMaximumDimension)
					PrintLine(iFn, BuildingDownwash.dBuildingMinimumDimension)
					PrintLine(iFn, BuildingDownwash.dAngleToNorth)
					PrintLine(iFn, BuildingDownwash.dStackDirection)
					PrintLine(iFn, BuildingDownwash.dStackDistance)

				End If
			End If

			' Debug mode
			If Options.bDebug Then
                PrintLine(iFn, "Y")
			Else
                PrintLine(iFn, "N")
			End If

			' Define AERMOD name of output file
			PrintLine(iFn, Executables.sOutput)

			' End of instruction reached
			PrintLine(iFn, String.Empty)

			' Close input file
			FileClose(iFn)

			' Record that input file has been created
			InputDefined.bInputPrepared = True

			' Enables the submenu Run using the arrow icon (only the submenu Edit input file using the Pen icon)
			EnableDisableMenu()

			' Tell the user that input file was correctly created
			MessageBox.Show("Input file correctly prepared." & vbNewLine & "Now you can launch the simulation!", "AERSCREEN Easy", MessageBoxButtons.OK, MessageBoxIcon.Information)

		Catch ex As Exception

			' Record that input file has not been created, and close the files left open
			InputDefined.bInputPrepared = False
			FileClose()

			' Enables the submenu Run using the arrow icon (only the submenu Edit input file using the Pen icon)
			EnableDisableMenu()

			' Inform user and exit sub
			IssueErrorMessage("Error encountered while preparing the input file." & vbNewLine & ex.Message)
			Exit Sub

		End Try

	End Sub

	''' <summary>
	''' Any exception stops the remaining deletions, is reported, and is not rethrown. Every *.inp,
	''' *.out and *.txt file in the output folder is removed, not only this run's, so nothing else
	''' should be kept in that folder.
	''' </summary>
	Private Sub CleanWorkingDirectory()

		Try

			' This subroutine deletes all files (.bat, .txt, .inp and .out files)
			' that are present in the working directory at the beginning of each run

			' Initialize variables
			Dim sFilePath As String = Nothing

			' Delete the DEM list file
			sFilePath = Options.sOutputDirectory & "demlist.txt"
			If File.Exists(sFilePath) Then File.Delete(sFilePath)

			' Delete all the other files
			sFilePath = Options.sOutputDirectory & "aermap.dat"
			If File.Exists(sFilePath) Then File.Delete(sFilePath)

			sFilePath = Options.sOutputDirectory & "aermap.lst"
			If File.Exists(sFilePath) Then File.Delete(sFilePath)

			sFilePath = Options.sOutputDirectory & "aerscreen.fil"
			If File.Exists(sFilePath) Then File.Delete(sFilePath)

			sFilePath = Options.sOutputDirectory & "aerscreen.plt"
			If File.Exists(sFilePath) Then File.Delete(sFilePath)

			sFilePath = Options.sOutputDirectory & Executables.sFileName & "_max_conc_distance.txt"
			If File.Exists(sFilePath) Then File.Delete(sFilePath)

			' Delete all previous .kil files
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.kil")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

			' Delete all previous .out files
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.out")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

			' Delete all previous .sfc files
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.sfc")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

			' Delete all previous .pfl files
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.pfl")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

			' Delete all previous .log files
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.log")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

			' Delete all previous .inp files
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.inp")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

			' Delete all previous .txt files (receptor and building data for BPIPPRM, AERMINUTE data files)
			For Each sFilePath In Directory.GetFiles(Options.sOutputDirectory, "*.txt")
				If File.Exists(sFilePath) Then File.Delete(sFilePath)
			Next

		Catch ex As Exception
			IssueErrorMessage("Problems cleaning working directory." & vbNewLine & "You can proceed anyway, but it is safer" & vbNewLine & "to manually clean the directory." & ex.Message)
			Exit Sub
		End Try

	End Sub

	''' <summary>
	''' Returns Nothing when the source type matches none of the cases.
	''' </summary>
	Private Function sSourceTypeLetter() As String

		' Return letter defining the starting source type
		Dim sSt As String = Nothing

		Select Case Source.sSourceType
			Case Sources.POINT.ToString
				sSt = "P"
			Case Sources.POINTCAP.ToString
				sSt = "S"
			Case Sources.POINTHOR.ToString
				sSt = "H"
			Case Sources.FLARE.ToString
				sSt = "F"
			Case Sources.VOLUME.ToString
				sSt = "V"
			Case Sources.AREA.ToString
				sSt = "A"
			Case Sources.AREACIRC.ToString
				sSt = "C"
		End Select

		Return sSt

	End Function

	''' <summary>
	''' Returns the 1-based index of the matching surface name, or 0 when none matches.
	''' </summary>
	Private Function iProfileNumber() As Byte

		' Return profile number
		Dim iP As Byte = 0
		Dim I As Byte
		For I = 0 To sSurface.GetUpperBound(0)
			If Meteorology.sSurfaceProfile = sSurface(I) Then
				iP = CByte(I + 1)
				Exit For
			End If
		Next

		Return iP

	End Function

	Private Function iMoistureNumber() As Byte

		' Return moisture number
		Dim iM As Byte = 0
		Dim I As Byte
		For I = 0 To sMoisture.GetUpperBound(0)
			If Meteorology.sMoistureProfile = sMoisture(I) Then
				iM = CByte(I + 1)
				Exit For
			End If
		Next

		Return iM

	End Function

	''' <summary>
	''' Unit codes are 1 for µg/m³, 2 for ppm and 3 for ppb; an unmatched unit writes no line and
	''' shifts the answers that follow.
	''' </summary>
	Private Sub WriteOzonePart(ByVal iFn As Integer)

		' Write NO2/NOx ratio
		PrintLine(iFn, Chemistry.dNO2NOXRatio)

		' Write ozone units
		If Chemistry.sOzoneUnits = OzoneUnits.ugm3.ToString Then
			PrintLine(iFn, "1")
		ElseIf Chemistry.sOzoneUnits = OzoneUnits.ppm.ToString Then
			PrintLine(iFn, "2")
		ElseIf Chemistry.sOzoneUnits = OzoneUnits.ppb.ToString Then
			PrintLine(iFn, "3")
		End If

		' Write Ozone concentration
		PrintLine(iFn, Chemistry.dOzoneConcentration)

	End Sub

	''' <summary>
	''' For UTM, X is written before Y and followed by the zone. For geographic coordinates, Y
	''' (latitude) comes first, with four decimals instead of one.
	''' </summary>
	Private Sub WriteCoordinatesPart(ByVal iFn As Integer)

		' Write coordinate system used to locate the source
		PrintLine(iFn, Options.sCoordinateType)

		' Write coordinates of the source
		If Options.sCoordinateType = CoordinateTypes.UTM.ToString Then

			' Write UTM coordinates and zone
			PrintLine(iFn, Terrain.dSourceX.ToString("F1"))
			PrintLine(iFn, Terrain.dSourceY.ToString("F1"))
			PrintLine(iFn, Terrain.iSourceUTM.ToString)
		Else

			' Write latitude and longitude in degrees
			PrintLine(iFn, Terrain.dSourceY.ToString("F4"))
			PrintLine(iFn, Terrain.dSourceX.ToString("F4"))
		End If

		' Write datum
		If Terrain.sDatum = Datum.NAD27.ToString Then
			' NAD27 is written as 1; every other datum is written as 4.
			PrintLine(iFn, "1")
		Else
			PrintLine(iFn, "4")
		End If

	End Sub

	Private Sub GetPointSourceParameters(ByRef dRate As Double, ByRef dHeight As Double, ByRef dTemp As Double, ByRef dDiam As Double, ByRef dVelocity As Double, ByRef dFlow As Double, ByRef sErrMsg As String)

		Try

			dRate = Source.dEmissionRate
			dHeight = Source.dStackHeight
			dDiam = Source.dStackDiameter

			' If the option matches none of the three, dTemp keeps the value passed in.
			If Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString Then

				' Temperature used is the Emission Temperature
				dTemp = Source.dStackTemperature

			ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.AmbientTemperature.ToString Then

				' Temperature used is no defined (ambient temperature) --> AERSCREEN will use ambient temperature
				dTemp = 0.0

			ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString Then

				' Temperature used is the Temperature difference, written as a negative value
				dTemp = -Source.dStackTemperatureDifference

			End If

			If Source.bUseVelocity Then

				' Velocity will be used
				dVelocity = Source.dStackExitVelocity
				' -999 flags whichever of velocity or flow rate the user did not enter.
				dFlow = -999.0

			Else

				' Flow rate will be used
				dVelocity = -999.0
				dFlow = Source.dStackFlowRate
			End If

			' Convert units if needed
			If Options.sUnits = Units.English.ToString Then

				' Source data entered in English units --> convert to metric units
				dRate = dRate * dConvert_Rate
				dHeight = dHeight * dConvert_Height

				' Emission temperature is converted from Fahrenheit to Kelvin; 300 °F gives 422.04
				' K.
				If Source.sStackTemperatureOption = StackTemperatureOptions.EmissionTemperature.ToString Then

					' Temperature given as Emission temperature --> convert to Kelvin
					dTemp = dF2K(dTemp)

				ElseIf Source.sStackTemperatureOption = StackTemperatureOptions.TemperatureDifference.ToString Then

					' Temperature given as temperature difference --> convert to Kelvin deg
					dTemp = dTemp * 5.0 / 9.0

				End If

				' Diameter is entered in inches in English mode, unlike the other lengths, which
				' are in feet.
				dDiam = dDiam * dConvert_Diameter

				' 0.7853981633974483 is pi/4, so this is the stack cross-section in square metres;
				' a 1 m diameter gives 0.785 m².
				Dim dArea As Double = 0.7853981633974483 * dDiam * dDiam

				' If velocity used, convert its units to m3 and m/s, otherwise convert flow rate to m3/h
				If Source.bUseVelocity Then
					dVelocity = dVelocity * dConvert_Velocity
					dFlow = dArea * dVelocity * 3600
					dFlow = dFlow * dConvert_FlowRate
				Else
					dVelocity = dFlow * dConvert_FlowRate / dArea / 3600
					dFlow = Source.dStackFlowRate / dConvert_FlowRate
				End If

			ElseIf Not Source.bUseVelocity Then

				' Metric flow rate in m3/h --> velocity in m/s over the stack cross-section
				dVelocity = dFlow / (0.7853981633974483 * dDiam * dDiam) / 3600

			End If

			' Make sure that stack velocity is at least 0.00001 m/s
			dVelocity = Max(dVelocity, 0.00001)

		Catch ex As Exception
			sErrMsg = "Error getting stack parameters." & vbNewLine & ex.Message
			Exit Sub
		End Try

	End Sub

	Private Sub GetFlareSourceParameters(ByRef dRate As Double, ByRef dHeight As Double, ByRef sErrMsg As String)

		Try

			dRate = Source.dEmissionRate
			dHeight = Source.dStackHeight

			' Convert units if needed
			If Options.sUnits = Units.English.ToString Then

				' Source data entered in English units --> convert to metric units
				dRate = dRate * dConvert_Rate
				dHeight = dHeight * dConvert_Height

			End If

		Catch ex As Exception
			sErrMsg = "Error getting flare parameters." & vbNewLine & ex.Message
			Exit Sub
		End Try

	End Sub

	''' <summary>
	''' Uses Source values as stored, with no unit conversion. Example: heat release 1,000,000 with
	''' loss fraction 0.55 gives a diameter of 0.000988 × sqrt(450,000) ≈ 0.663 and a height of dH +
	''' 0.00456 × 1,000,000^0.478 ≈ dH + 3.37.
	''' </summary>
	Private Sub FlarePseudoStack(ByVal dH As Double, ByRef dEffDia As Double, ByRef dEffHgt As Double, ByRef sErrMsg As String)

		Try

			' Get effective diameter from total heat released using equation in AERMOD
			dEffDia = 0.000988 * Math.Sqrt((1.0 - Source.dHeatLossFraction) * Source.dTotalHeatReleaseRate)
			' Make sure pseudostack diameter is at least 0.00001 m
			dEffDia = Max(dEffDia, 0.00001)
			' Get effective height
			dEffHgt = dH + 0.00456 * Source.dTotalHeatReleaseRate ^ 0.478

		Catch ex As Exception
			sErrMsg = "Error calculating flare pseudo-stack parameters." & vbNewLine & ex.Message
			Exit Sub
		End Try

	End Sub

	Private Sub GetVolumeSourceParameters(ByRef dRate As Double, ByRef dHeight As Double, ByRef dSigmaY As Double, ByRef dSigmaZ As Double, ByRef sErrMsg As String)

		Try

			dRate = Source.dEmissionRate
			dHeight = Source.dCenterVolumeHeight
			' Lateral and vertical initial dimensions are lengths, so the feet factor applies to
			' both.
			dSigmaY = Source.dInitialLateralDimension
			dSigmaZ = Source.dInitialVerticalDimension

			' Convert units if needed
			If Options.sUnits = Units.English.ToString Then

				' Source data entered in English units --> convert to metric units
				dRate = dRate * dConvert_Rate
				dHeight = dHeight * dConvert_Height
				dSigmaY = dSigmaY * dConvert_Height
				dSigmaZ = dSigmaZ * dConvert_Height

			End If

		Catch ex As Exception
			sErrMsg = "Error getting volume source parameters." & vbNewLine & ex.Message
			Exit Sub
		End Try

	End Sub

	Private Sub GetAreaSourceParameters(ByRef dRate As Double, ByRef dHeight As Double, ByRef dLength As Double, ByRef dWidth As Double, ByRef dSigmaZ As Double, ByRef sErrMsg As String)

		Try

			dRate = Source.dEmissionRate
			dHeight = Source.dReleaseHeight

			' Length is the greater of the 2 size
			dLength = Math.Max(Source.dFirstSize, Source.dSecondSize)
			' Width is the smaller of the 2 size
			dWidth = Math.Min(Source.dFirstSize, Source.dSecondSize)

			dSigmaZ = Source.dInitialVerticalDimension

			' Convert units if needed
			If Options.sUnits = Units.English.ToString Then

				' Source data entered in English units --> convert to metric units
				dRate = dRate * dConvert_Rate
				dHeight = dHeight * dConvert_Height
				dLength = dLength * dConvert_Height
				dWidth = dWidth * dConvert_Height
				dSigmaZ = dSigmaZ * dConvert_Height

			End If

		Catch ex As Exception
			sErrMsg = "Error getting rectangular area source parameters." & vbNewLine & ex.Message
			Exit Sub
		End Try

	End Sub

	Private Sub GetCircularSourceParameters(ByRef dRate As Double, ByRef dHeight As Double, ByRef dRadius As Double, ByRef dSigmaZ As Double, ByRef sErrMsg As String)

		Try

			dRate = Source.dEmissionRate
			dHeight = Source.dReleaseHeight
			dRadius = Source.dRadius

			dSigmaZ = Source.dInitialVerticalDimension

			' Convert units if needed
			If Options.sUnits = Units.English.ToString Then

				' Source data entered in English units --> convert to metric units
				dRate = dRate * dConvert_Rate
				dHeight = dHeight * dConvert_Height
				dRadius = dRadius * dConvert_Height
				dSigmaZ = dSigmaZ * dConvert_Height

			End If

		Catch ex As Exception
			sErrMsg = "Error getting circular area source parameters." & vbNewLine & ex.Message
			Exit Sub
		End Try

	End Sub

#End Region

#Region "Classes"

#End Region

End Module
