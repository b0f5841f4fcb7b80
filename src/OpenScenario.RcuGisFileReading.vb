' Reads a scenario's control file, and an optional GIS control file, line by line and records each
' named input file in module-level variables that the rest of the module reads. ReadRCUFile and
' ReadGISFile pass each line to GetRCUParameters or GetGISParameters and, when that returns True,
' hand the two values it filled in to SetRCUParameters or SetGISParameters. Those setters run the
' name through a path helper and store it under the variable chosen by the keyword. Both readers
' use file number 1, so they must run one after the other. The number helpers cut off trailing
' delimiter text and read space-separated values with Val.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Partial Module OpenScenario

	''' <summary>
	''' Maps a control-file keyword to the module-level variable that holds that input's file name,
	''' with short and long keywords leading to the same variable. An unrecognised keyword stores
	''' nothing, though addpath has already run on the name.
	''' </summary>
	Public Sub SetRCUParameters(ByRef rcuName As String, ByRef rcuID As String)

		' rcuName is passed ByRef, so any change addpath makes to it is what gets stored below and
		' what the caller sees afterwards.
		addpath(rcuName)

		Select Case Trim(rcuID)
			Case "ccu", "CUControl"
				ccufile = rcuName
			Case "cli", "ClimateStation"
				clifile = rcuName
			Case "str", "Structure"
				strFile = rcuName
			Case "tmp", "MeanTemperature_Monthly"
				tmpfile = rcuName
			Case "ppt", "Precipitation_Monthly"
				pptfile = rcuName
			Case "fd", "FrostDate_Yearly"
				fdfile = rcuName
			Case "cch", "CropCharacteristic"
				cchfile = rcuName
			Case "kbc", "Blaney-Criddle_CropCoefficient"
				kbcfile = rcuName
			Case "cds", "CropDistribution_Yearly"
				cdsfile = rcuName
			Case "ddh", "Diversion_Historic_Monthly"
				ddhfile = rcuName
			Case "pvh", "Well_Historic_Monthly"
				pvhfile = rcuName
			Case "ipy", "IrrigationParameter_Yearly"
				ipyfile = rcuName
			Case "ddr", "Diversion_Right"
				ddrfile = rcuName
			Case "adm", "AdministrationDate_Monthly"
				admfile = rcuName
			Case "add", "AdministrationDate_Daily"
				addfile = rcuName
			' The daily diversion keyword fills dddfile, not a variable named after ddy.
			Case "ddy", "Diversion_Historic_Daily"
				dddfile = rcuName
			Case "kpm", "Penman_CropCoefficient"
				kpmfile = rcuName
			Case "tmx", "MaxTemperature_Daily"
				tmxfile = rcuName
			Case "tmn", "MinTemperature_Daily"
				tmnfile = rcuName
			Case "pdy", "Precipitation_Daily"
				pdyfile = rcuName
			Case "sol", "SolarRadiation_Daily"
				solfile = rcuName
			Case "vap", "VaporPressure_Daily"
				vapfile = rcuName
			Case "wnd", "Wind_Daily"
				wndfile = rcuName
			Case "kmh", "ModifiedHargreaves_CropCoefficient"
				kmhfile = rcuName
			Case "dra", "Drain_Historic_Monthly"
				drafile = rcuName
			Case "gis", "GeographicInformation"
				gisfile = rcuName

				'     ERROR CORRECTING ROUTINE: Runoff 5.1.2 lowest.opt contains shapefile keywords
				'                                corresponding to pre-CU-4.1.13 keywords.
				'                                Here we simply correct it to match CU-8.x.
			Case "gis_state", "stateboundary", "stategis"
				stategis = rcuName
			Case "gis_div", "basin", "divgis", "divisionboundary", "gis_basins"
				divgis = rcuName
			Case "gis_hydro", "hydrogis", "rivers", "gis_rivers"
				hydrogis = rcuName
			Case "gis_str", "strucgis", "diversion", "gis_structures"
				strucgis = rcuName
			Case "gis_clim", "climgis", "gis_climate_stations", "climatestation"
				climgis = rcuName
		End Select

	End Sub

	''' <summary>
	''' Keeps the same shapefile keyword handling as SetRCUParameters, but the name goes through
	''' addgispath instead of addpath, and only shapefile keywords are recognised.
	''' </summary>
	Public Sub SetGISParameters(ByRef gisName As String, ByRef gisID As String)

		addgispath(gisName)

		Select Case Trim(gisID)
				'     ERROR CORRECTING ROUTINE: Runoff 5.1.2 lowest.opt contains shapefile keywords
				'                                corresponding to pre-CU-4.1.13 keywords.
				'                                Here we simply correct it to match CU-8.x.
			Case "gis_state", "stateboundary", "stategis"
				stategis = gisName
			Case "gis_div", "basin", "divgis", "divisionboundary", "gis_basins"
				divgis = gisName
			Case "gis_hydro", "hydrogis", "rivers", "gis_rivers"
				hydrogis = gisName
			Case "gis_str", "strucgis", "diversion", "gis_structures"
				strucgis = gisName
			Case "gis_clim", "climgis", "gis_climate_stations", "climatestation"
				climgis = gisName
		End Select

	End Sub

	''' <summary>
	''' Reads three space-separated numbers from the start of a line and ignores everything from the
	''' delimiter character on. Returns False when the line starts with the delimiter, is blank, or
	''' holds fewer than three tokens; sngValue1 or sngValue2 may already be set by then. strString
	''' is ByRef and is left holding the last token read. Example: "1.5  2 3.25 # c" gives 1.5, 2
	''' and 3.25 and returns True.
	''' </summary>
	Public Function GetThreeNumbersFromString(ByRef strString As String, ByRef sngValue1 As Single, ByRef sngValue2 As Single, ByRef sngValue3 As Single) As Boolean

		Dim delimiter, scalar As String
		Dim FoundAt As Short

		delimiter = CStr(Chr(35))
		FoundAt = InStr(1, strString, delimiter, CompareMethod.Binary)

		' A delimiter in the first column marks a line with no values.
		If FoundAt = 1 Then
			GetThreeNumbersFromString = False
			Exit Function
		ElseIf FoundAt = 0 Then  'it is probably another parameter in the file that doesn't have 3 values.
		Else
			strString = Mid(strString, 1, FoundAt - 1)
		End If

		' Trim strips only spaces, and only spaces are searched for below, so tabs do not separate
		' values.
		strString = Trim(strString)

		If Len(strString) = 0 Then
			GetThreeNumbersFromString = False
			Exit Function
		End If

		scalar = " "
		FoundAt = InStr(1, strString, scalar, CompareMethod.Binary)

		If FoundAt = 0 Then
			GetThreeNumbersFromString = False
			Exit Function
		Else
			' Val reads the leading numeric part of the token and yields 0 when there is none, so
			' a non-numeric token is not rejected.
			sngValue1 = CSng(Val(Mid(strString, 1, FoundAt - 1)))
			' Mid from the space's position keeps that space, and the Trim that follows drops it
			' along with any run of extra spaces between values.
			strString = Mid(strString, FoundAt)
			strString = Trim(strString) ''remove any leading blanks/spaces
		End If
		If Len(strString) = 0 Then
			GetThreeNumbersFromString = False
			Exit Function
		End If
		FoundAt = InStr(1, strString, scalar, CompareMethod.Binary)
		If FoundAt = 0 Then
			GetThreeNumbersFromString = False
			Exit Function
		Else
			sngValue2 = CSng(Val(Mid(strString, 1, FoundAt - 1)))
			strString = Mid(strString, FoundAt)
			strString = Trim(strString) ''remove any leading blanks/spaces
		End If
		If Len(strString) = 0 Then
			GetThreeNumbersFromString = False
			Exit Function
		End If
		' The third value may end the line or be followed by more tokens, which are ignored.
		FoundAt = InStr(1, strString, scalar, CompareMethod.Binary)
		If FoundAt = 0 Then
			'just redefine the string
		Else
			strString = Mid(strString, 1, FoundAt - 1)
		End If
		sngValue3 = CSng(Val(strString))

		GetThreeNumbersFromString = True

	End Function


	''' <summary>
	''' Single-value form of the parser above. It drops delimiter text and returns False for a line
	''' that starts with the delimiter or is blank. Otherwise it reads the first token, so "42
	''' extra" gives 42 and returns True.
	''' </summary>
	Public Function GetOneNumberFromString(ByRef strString As String, ByRef sngValue1 As Single) As Boolean

		Dim delimiter, scalar As String
		Dim FoundAt As Short

		delimiter = CStr(Chr(35))
		FoundAt = InStr(1, strString, delimiter, CompareMethod.Binary)

		If FoundAt = 1 Then
			GetOneNumberFromString = False
			Exit Function
		ElseIf FoundAt = 0 Then  'it is probably another parameter in the file that doesn't have 3 values.
		Else
			strString = Mid(strString, 1, FoundAt - 1)
		End If
		strString = Trim(strString)
		If Len(strString) = 0 Then
			GetOneNumberFromString = False
			Exit Function
		End If

		scalar = " "
		FoundAt = InStr(1, strString, scalar, CompareMethod.Binary)
		If FoundAt = 0 Then
			'just redefine the string
		Else
			strString = Mid(strString, 1, FoundAt - 1)
		End If
		sngValue1 = CSng(Val(strString))

		GetOneNumberFromString = True

	End Function

	''' <summary>
	''' Opens fixed file number 1 with no existence check, so a missing file raises an error instead
	''' of returning False. The result is True whenever the loop finishes.
	''' </summary>
	Public Function ReadRCUFile(ByRef strRCUFileName As String) As Boolean
		' Read CU File

		Dim strLine As String
		Dim rcuID As String
		Dim rcuName As String
		Dim strDirectoryName As String

		rcuID = ""
		rcuName = ""
		'===================================================================================================
		'++++ 4. Read the CU File
		'===================================================================================================

		FileOpen(1, strRCUFileName, OpenMode.Input)
		Do While Not EOF(1)
			strLine = LineInput(1)
			If GetRCUParameters(strLine, rcuID, rcuName) Then
				strDirectoryName = My.Computer.FileSystem.GetFileInfo(strRCUFileName).DirectoryName
				strDirectoryName = strDirectoryName & "\"
				' Arguments go in the order GetRCUParameters filled them; SetRCUParameters treats
				' the first as the file name and the second as the keyword.
				SetRCUParameters(rcuID, rcuName)
			Else
			End If
		Loop
		FileClose(1)

		' The log name is built from the current scenario value once all lines are read.
		logfile = scenario & ".log"

		ReadRCUFile = True

	End Function

	''' <summary>
	''' Returns False, touching no shapefile variable, when the file is absent. Otherwise each line
	''' that GetGISParameters accepts goes to SetGISParameters, and the result is True.
	''' </summary>
	Public Function ReadGISFile(ByRef strGISFileName As String) As Boolean
		' Read GIS File and instantiate files

		Dim strLine As String
		Dim gisID As String
		Dim gisName As String

		gisID = ""
		gisName = ""
		If My.Computer.FileSystem.FileExists(strGISFileName) Then

			' File number 1 is also used by ReadRCUFile, so the two readers cannot overlap.
			FileOpen(1, strGISFileName, OpenMode.Input)
			Do While Not EOF(1)
				strLine = LineInput(1)
				If GetGISParameters(strLine, gisID, gisName) Then
					SetGISParameters(gisID, gisName)
				Else
				End If
			Loop
			FileClose(1)

			ReadGISFile = True
		Else
			ReadGISFile = False
		End If

	End Function

	Public Function ReadRESERVEFFile() As Boolean

		' Only resets irf, and always reports success.
		irf = 0

		ReadRESERVEFFile = True

	End Function

	''' <summary>
	''' Delegates to GetFirstDelimitedParameter with a space as separator and the comment character
	''' as delimiter, returning the first field as text rather than a number.
	''' </summary>
	Public Function GetFirstParameterFromString(ByRef strString As String) As String
		' sol is actually three numbers; srtm, al, abc. We just want the first one
		Return GetFirstDelimitedParameter(strString, " ", "#")
	End Function
End Module
