Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmClimInfo_Alternative
	Inherits System.Windows.Forms.Form
	'Climate Station Information
	Dim I, J, K, L As Short
	''' <summary>
	''' I, J, K and L are shared by every method. A loop that calls into another method using the
	''' same counter will see that counter change.
	''' </summary>
	Dim temp1 As String
	
	Dim bDataFlag(300, 10) As Boolean
	Dim ExitFlagCreateClimateStationFile, ExitFlagCreateStructureFile As Boolean
    Dim itsaved As Boolean = False
	
	Private Sub frmClimInfo_Alternative_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim f As System.Windows.Forms.Form
        Dim flgFnd, SetFocusForm As Boolean
		Dim S, S1 As String
		
		'UPGRADE_NOTE: Object f may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		If Not CloseAsk_frmClimInfo Then
			
			' CloseAsk_frmClimInfo is False only when a save or add routine closes the form
			' itself. In that case the child windows are closed without asking.
			For	Each f In My.Application.OpenForms
				S1 = LCase(f.Name)
				
				' Form names are compared in lower case, so these matches ignore how each Name is
				' capitalised.
				If S1 = "frmtemp2" Or S1 = "frmprecip2" Or S1 = "frmfrost2" Or S1 = "frmclimwts" Then
					f.Close()
				Else
					'Do nothing
				End If
			Next f 
			Cancel = False
			eventArgs.Cancel = Cancel
			Exit Sub
		End If
		
		' When the form is reached from crop distribution, the child windows close without
		' prompts, and closing goes ahead.
		If ComingFromCropDist Then 
			For	Each f In My.Application.OpenForms
				S1 = LCase(f.Name)
				
				If S1 = "frmtemp2" Or S1 = "frmprecip2" Or S1 = "frmfrost2" Or S1 = "frmclimwts" Then
					f.Close()
				Else
					'Do nothing
				End If
			Next f 
			Cancel = False
		Else
			
			' flgFnd marks open temperature, precipitation or frost windows. SetFocusForm marks an
			' open weighting window.
			flgFnd = False
			SetFocusForm = False
			
			For	Each f In My.Application.OpenForms
				S = LCase(f.Name)
				
				If S = "frmtemp2" Or S = "frmprecip2" Or S = "frmfrost2" Then
					flgFnd = True
					f.Activate()
				ElseIf S = "frmclimwts" Then 
					SetFocusForm = True
				End If
			Next f
			
			If flgFnd Then
				MyMsgBoxPrompt = "Climate data windows are still open!  If you continue these windows will automatically be closed and any unsaved changes made in these windows will be lost.  Are you sure you want to continue?"
				' DefaultButton3 makes Cancel the default answer. Both No and Cancel keep the form
				' open.
				MyMsgBoxStyle = CType(MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel, MsgBoxStyle)
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				If MyMsgBoxResponse = MsgBoxResult.Yes Then 
					For	Each f In My.Application.OpenForms
						S1 = LCase(f.Name)
						
						If S1 = "frmtemp2" Or S1 = "frmprecip2" Or S1 = "frmfrost2" Then
							f.Close()
						Else
							'Do nothing
						End If
					Next f 
				Else
					Cancel = True
					eventArgs.Cancel = Cancel
					Exit Sub
					
				End If
				
			End If
			
			' The weighting window is only checked in field mode (iclim = 0) with a station state
			' set.
			If SetFocusForm And iclim = 0 And ClimStaExists > 0 Then
				Call frmClimWts.Activate()
				MyMsgBoxPrompt = "The station weighting window is still open!  If you continue the station weighting window will automatically be closed and any unsaved changes made in this window will be lost.  Are you sure you want to continue?"
				MyMsgBoxStyle = CType(MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel, MsgBoxStyle)
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				If MyMsgBoxResponse = MsgBoxResult.Yes Then 
					Call frmClimWts.Close()
				Else
					Cancel = True
					eventArgs.Cancel = Cancel
					Exit Sub
				End If
			End If
			
			' The save prompt appears only when a station is selected, or a field is selected in
			' field mode.
			If (ClimStaExists > 0) And (selid > 0 Or (iclim = 0 And selid2 > 0)) Then 
				Call Activate()
				MyMsgBoxPrompt = "Do you need to save any changes that were made on this form for the currently selected station?"
				MyMsgBoxStyle = CType(MsgBoxStyle.DefaultButton3 + MsgBoxStyle.YesNoCancel, MsgBoxStyle)
				MyMsgBoxTitle = "Warning"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				If MyMsgBoxResponse = MsgBoxResult.Yes Then 
					' The save overwrites the current file. It also clears CloseAsk_frmClimInfo
					' and closes the form itself.
					Call SaveClimateInfoFormData(False, False)
					Cancel = False
				ElseIf MyMsgBoxResponse = MsgBoxResult.No Then 
					Cancel = False
				Else
					Cancel = True
				End If
			Else
				Cancel = False
			End If
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Public Sub mnuAboutClimateStations_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
		
		' Field mode (iclim = 0) explains the '+' and '*' markers that Load puts in the Scenario
		' column.
		Select Case iclim
			
			Case 0
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label1.Text = "This form contains a list of climate stations and fields included in a special type of consumptive use analysis for a 'unit' acreage when no water supply is considered."
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label2.Text = "Climate stations with no mark in the 'Scenario' column:"
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label3.Text = "These are climate stations that ARE NOT included in the consumptive use analysis when the StateCU model is run.  However, they CAN be used when creating a new field location by selecting the 'Add a Field Location' button.  The climate station data can be edited in this form, but are not saved until the user selects File/Save from the menu while the station is still selected."
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label4.Text = "Climate stations marked with a '+' symbol in the 'Scenario' column:"
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label5. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label5.Text = "These are climate stations that ARE included in the consumptive use analysis when the StateCU model is run.  They also can be used when creating a new field location by selecting the 'Add a Field Location' button.  The climate station data can be edited in this form and are saved when the user selects File/Save from the menu. The crop information associated with this station can also be viewed/edited using the 'View/Edit Crop Types' button."
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label6. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label6.Text = "Field locations marked with a '*' symbol in the 'Scenario' column:"
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label7. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label7.Text = "These are field locations that ARE included in the consumptive use analysis when the StateCU model is run.  They are associated with one or more climate stations and can be edited by selecting the 'View/Edit Field Weighting and Orographic Adjustments' button.  Data are not saved until the user selects File/Save from the menu. The crop information associated with this field location can also be viewed/edited using the 'View/Edit Crop Types' button."
				
			Case Else
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label1. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label1.Text = "This form contains a list of climate stations availabe to use in the consumptive use analysis."
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label2. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label2.Text = ""
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label3. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label3.Text = "The climate station data can be edited on this form, but are not saved until the user selects File/Save from the menu while the station is still selected."
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label4. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label4.Text = ""
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label5. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label5.Text = "Climate station data for the selected station can be viewed using the matrix of buttons at the bottom of the window."
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label6. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label6.Text = ""
				'UPGRADE_WARNING: Couldn't resolve default property of object frmAboutMap.Label7. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				frmAboutMap.Label7.Text = ""
		End Select
		
		Call frmAboutMap.ShowDialog()
	End Sub
	
	Private Sub ViewDailyMaxTempButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyMaxTempButton.Click
		Call frmTMX2.ShowDialog()
	End Sub
	
	Private Sub ViewDailyMinTempButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyMinTempButton.Click
		Call frmTMN2.ShowDialog()
	End Sub
	
	Private Sub ViewDailyPrecipButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyPrecipButton.Click
		Call frmPDY2.ShowDialog()
	End Sub
	
	Private Sub ViewDailyWindSpeedButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyWindSpeedButton.Click
		Call frmWND2.ShowDialog()
	End Sub
	
	Private Sub ViewDailySolarRadButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewDailySolarRadButton.Click
		Call frmSOL2.ShowDialog()
	End Sub
	
	Private Sub ViewDailyVaporPressButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewDailyVaporPressButton.Click
		Call frmVAP2.ShowDialog()
	End Sub
	
	Private Sub AddWeightedStationButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles AddWeightedStationButton.Click
		
		Dim CurSel As Short
		
		If cdsfile = "" Then 
			MyMsgBoxPrompt = "Error: An existing CDS file (crop distribution data) is required. Check that the RCU file points to a valid CDS file."
			MyMsgBoxStyle = MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check RCU File"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Sub
		End If
		
		' Add passes ClimStaExists = 0 to the weighting form, while Edit passes at least 1.
		' BlendStaCancel is reset for each use of that form.
		ClimStaExists = 0
		BlendStaCancel = 0
		' Raises an error when nothing is selected. This routine has no error handler.
		CurSel = ListView1.SelectedIndices.Item(0)
		Call frmClimWts.ShowDialog()
		
		' ExitFlagfrmClimWts: 0 restores the previous selection, 1 saves into the current files,
		' and 2 prompts for a new structure file and creates a matching crop distribution file.
		If ExitFlagfrmClimWts = 0 Then 
			
			'User cancelled the adding of a new station
			ListView1.Items(CurSel).Selected = True
			Call ResetFormAfterListSelect()
			Exit Sub
			
		ElseIf ExitFlagfrmClimWts = 1 Then 
			
			'User is saving the new station to a parcel that exists already or needs to be created
			CloseAsk_frmClimInfo = False
			' CloseAsk_frmClimInfo is cleared first, because SaveClimateInfoFormData closes this
			' form and the closing handler must then skip its prompts.
			Call SaveClimateInfoFormData(False, True)
			
			'Add the new structure to the crop distribution file
			Call AddNewStructureToCDSFile(False)
			
			MyMsgBoxPrompt = "Note: The new field has been added to the current StateCU structure and crop distribution input files.  The following form allows you to edit the crop distribution data for the new field."
			MyMsgBoxStyle = MsgBoxStyle.Information
			MyMsgBoxTitle = "StateCU"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			
			' Selects the new field, the last structure entry, and switches to field mode before
			' the crop distribution form opens.
			selid2 = NumStr
			iclim = 0
			ClimStaExists = 1
			Call frmCDS2.ShowDialog()
			Call Show()
			' The new field is expected as the last list entry.
			With ListView1
				.Items(.Items.Count - 1).Selected = True
			End With
			Call ResetFormAfterListSelect()
			Exit Sub
			
		ElseIf ExitFlagfrmClimWts = 2 Then 
			
			'User is saving the new station to a new structure file that needs to be created
			'Also, since this is the first station to be added in this parcel, need to create a new CDS file
			
			CloseAsk_frmClimInfo = False
			ExitFlagCreateStructureFile = True 'At this point, this should never exit when the user hits the Cancel button when prompted to the new file name for the structure file - the user already is warned of this.
			Call SaveClimateInfoFormData(True, True)
			
			If ExitFlagCreateStructureFile Then 
				
				'UPGRADE_NOTE: The parameter of AddNewStructureToCDSFile was changed from ByVal to ByRef. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="84D97739-5452-45D1-ACD7-813A9830D121"'
				Call AddNewStructureToCDSFile(True)
				
				MyMsgBoxPrompt = "Note: The new field has been added to the new StateCU structure file that was specified.  Also, a new crop distribution input file was created with the same base name as the structure file that also includes the new field.  The following form allows you to edit the crop distribution data for the new field."
				MyMsgBoxStyle = MsgBoxStyle.Information
				MyMsgBoxTitle = "StateCU"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				
				selid2 = NumStr
				iclim = 0
				ClimStaExists = 1
				Call frmCDS2.ShowDialog()
				Call Show()
				With ListView1
					.Items(.Items.Count - 1).Selected = True
				End With
				Call ResetFormAfterListSelect()
			Else
				' The structure file was not written. This clears the entry at NumStr and lowers
				' the count, so the half-added field is not written by a later save. Because
				' NumWts is cleared too, the CInt in CreateStructureFile never sees this slot.
				StrID(NumStr) = ""
				StrName(NumStr) = ""
				StrLoc1(NumStr) = ""
				StrLoc2(NumStr) = ""
				StrLat(NumStr) = ""
				StrElev(NumStr) = ""
				NumWts(NumStr) = ""
				StrSoil(NumStr) = ""
				For I = 1 To 5
					WtdClimID(NumStr, I) = ""
					TmpWt(NumStr, I) = ""
					PptWt(NumStr, I) = ""
					OroTmpAdj(NumStr, I) = ""
					OroPptAdj(NumStr, I) = ""
				Next I
				' NumStr must drop after the slot is cleared, because the clearing loop indexes by
				' NumStr.
				NumStr = NumStr - 1
				ListView1.Items(CurSel).Selected = True
				Call ResetFormAfterListSelect()
			End If
		Else
			
			'Do nothing - this should never happen
			
		End If
	End Sub
	
	''' <summary>
	''' Appends the field at index NumStr to the crop distribution file. One structure record plus
	''' one crop record is written for each year, after that year's existing structures. The file is
	''' copied to "temporar" first and then rewritten from that copy.
	''' </summary>
	Public Sub AddNewStructureToCDSFile(ByRef PromptForNewFileName As Boolean)
		Dim S, A2, S2, S3, DUM1, DUM2, StaID, strTmp, ln1, ln1A, ln2, ln3, CurSelWtdClimID As String
		Dim Year, SYR, EYR, CurYear, L1, L2 As Short
		Dim J1 As Short
		Dim FirstEntry As Boolean
        Dim FileToOpen As String
		
		If PromptForNewFileName Then
            ' Swaps the last three characters of the structure file name for "cds". For example,
            ' "basin.str" becomes "basin.cds". A three-letter extension is assumed.
            FileToOpen = Mid(strFile, 1, Len(strFile) - 3) & "cds"
        Else
            FileToOpen = cdsfile
        End If
		
		' The scratch copy "temporar" lives in the current directory. Any earlier copy is removed
		' before the source is duplicated into it.
		If Dir("temporar") <> "" Then
			Kill("temporar")
		End If
        FileOpen(2, "temporar", OpenMode.Output)
        FileOpen(1, cdsfile, OpenMode.Input)
		
        Do Until EOF(1)
            ln1 = LineInput(1)
            PrintLine(2, ln1)
        Loop
		
        FileClose(2)
        FileClose(1)

        ' From here on, cdsfile names the destination file. The header line written below
        ' carries the original name kept in A2, and later code that uses cdsfile reads the new
        ' file.
        A2 = cdsfile
        cdsfile = FileToOpen
		
		If Dir(cdsfile) <> "" Then
			Kill(cdsfile)
        End If
        FileOpen(1, cdsfile, OpenMode.Output)
        FileOpen(2, "temporar", OpenMode.Input)
		
        ' The output starts with these two header lines, followed by the original leading '#'
        ' lines.
        PrintLine(1, "#" & "Modified from " & A2 & " by the StateCU interface - added new structure.")
        PrintLine(1, "# --------------------------------------------------------------------------")
		
		'Transfer comments at top of the CDS file to the new file
		ln1 = LineInput(2)
        ' Only the leading run of '#' lines is carried over. The first non-comment line is kept in
        ' ln1 and written after it has been parsed for the year range.
        Do While Mid(ln1, 1, 1) = "#"
            PrintLine(1, ln1)
            ln1 = LineInput(2)
        Loop
		
		ln1A = ln1
		DUM1 = GetFirstParameterFromString(ln1A)
		DUM2 = GetFirstParameterFromString(ln1A)
		StaID = GetFirstParameterFromString(ln1A)
		' The first field of the first data line becomes EYR and the second becomes SYR.
		' New-structure records are written for EYR and then for EYR+1 through SYR. For example,
		' EYR = 1950 and SYR = 1952 gives records for 1950, 1951 and 1952. If SYR is not above
		' EYR, only the EYR record is written.
		EYR = Val(DUM1)
		SYR = Val(DUM2)
		
        PrintLine(1, ln1)
		
		J1 = 0
		CurSelWtdClimID = ""
		strTmp = ""
        ln1 = LineInput(2)
		ln1A = ln1
		DUM1 = GetFirstParameterFromString(ln1A)
		DUM2 = GetFirstParameterFromString(ln1A)
		StaID = GetFirstParameterFromString(ln1A)
		S = GetFirstParameterFromString(ln1A)
		Year = Val(DUM1)
		S2 = DUM2
		L1 = Val(S)
		
		' The block for year EYR ends at the first structure record with a different year. That
		' record stays in ln1, with Year, S2 and L1 already parsed, and is written later by the
		' FirstEntry branch.
		Do While Year = EYR
			
			' J1 counts the structures in year EYR. Every later year is assumed to hold exactly J1
			' structures, because the copy loop below reads by count and never checks the year
			' value.
			J1 = J1 + 1
            PrintLine(1, ln1)
			
			For I = 1 To L1
                ln1 = LineInput(2) 'Crop record
                ln1A = ln1
                DUM1 = GetFirstParameterFromString(ln1A)
                If strTmp = "" Then
                    strTmp = DUM1
                End If
                DUM2 = GetFirstParameterFromString(ln1A)
                StaID = GetFirstParameterFromString(ln1A) 'Crop Coefficient
                ' S2 is the ID on the current structure record. When it matches the new field's
                ' first weighted station, each crop record overwrites CurSelWtdClimID, so the last
                ' crop listed for that structure is kept.
                If S2 = Trim(WtdClimID(NumStr, 1)) Then 'Save the most appropriate crop type for the blended station at the primary station
                    CurSelWtdClimID = DUM1
                End If
                
                PrintLine(1, ln1)
            Next I
			'Read location string
            ln1 = LineInput(2)
            ln1A = ln1
            DUM1 = GetFirstParameterFromString(ln1A)
            DUM2 = GetFirstParameterFromString(ln1A)
            StaID = GetFirstParameterFromString(ln1A)
            S = GetFirstParameterFromString(ln1A)
            Year = Val(DUM1)
            S2 = DUM2
            L1 = Val(S)
        Loop
		
        'This will occur if multiple structure record were not included in the original CDS file
        If CurSelWtdClimID = "" Then
            ' Fallback when no structure matched: use the first crop ID seen in the file.
            CurSelWtdClimID = strTmp
        End If
		'Print a record for year EYR for new structure
        PrintLine(1, VB6.Format(EYR, "0000") & Space(1) & StrID(NumStr) & Space(30 - Len(StrID(NumStr))) & Space(10 - Len(VB6.Format(1.0, "0.000"))) & VB6.Format(1.0, "0.000") & _
            Space(10 - Len(VB6.Format(1, "0"))) & VB6.Format(1, "0"))
		
        ' Crop record for the new field: 5 spaces, the crop ID left-justified in 30, then "1.000"
        ' right-justified in two 10-wide fields (5 spaces plus 5 characters each). A crop ID over
        ' 30 characters makes Space raise an error.
        PrintLine(1, Space(5) & CurSelWtdClimID & Space(30 - Len(CurSelWtdClimID)) & Space(10 - Len(VB6.Format(1.0, "0.000"))) & VB6.Format(1.0, "0.000") & Space(10 - Len(VB6.Format(1.0, "0.000"))) & VB6.Format(1.0, "0.000"))
		
		'Now add crop records for new location from year EYR+1 to year SYR
		FirstEntry = True
		For CurYear = EYR + 1 To SYR
			For L2 = 1 To J1
				If FirstEntry Then
                    ' The first structure of year EYR+1 was already read when the EYR loop ended,
                    ' so it is written without another read.
                    PrintLine(1, ln1)
					FirstEntry = False
				Else
                    ln1 = LineInput(2)
                    ln1A = ln1
                    DUM1 = GetFirstParameterFromString(ln1A)
                    DUM2 = GetFirstParameterFromString(ln1A)
                    StaID = GetFirstParameterFromString(ln1A)
                    S = GetFirstParameterFromString(ln1A)
                    Year = Val(DUM1)
                    S2 = DUM2
                    L1 = Val(S)
                    PrintLine(1, ln1)
				End If
                'Read crop records
                For I = 1 To L1
                    ln1 = LineInput(2)
                    PrintLine(1, ln1)
                Next I
			Next L2
            ' Structure record for the new field: the year as 4 digits, a space, the ID
            ' left-justified in 30, area "1.000" right-justified in 10, and a crop count of 1
            ' right-justified in 10. An ID over 30 characters makes Space raise an error.
            PrintLine(1, VB6.Format(CurYear, "0000") & Space(1) & StrID(NumStr) & Space(30 - Len(StrID(NumStr))) & Space(10 - Len(VB6.Format(1.0, "0.000"))) & VB6.Format(1.0, "0.000") & _
                Space(10 - Len(VB6.Format(1, "0"))) & VB6.Format(1, "0"))
            PrintLine(1, Space(5) & CurSelWtdClimID & Space(30 - Len(CurSelWtdClimID)) & Space(10 - Len(VB6.Format(1.0, "0.000"))) & VB6.Format(1.0, "0.000") & Space(10 - Len(VB6.Format(1.0, "0.000"))) & VB6.Format(1.0, "0.000"))
		Next CurYear
        FileClose(2)
        FileClose(1)

        ' This runs only when a new structure file was created, so the RCU file is rewritten to
        ' point at it.
        If PromptForNewFileName Then
            'Need to save the RCU file also so the crop distribution analysis will assume that it is complete
            'First save this name of the newly created structure file to the original RCU file name
            Save(rcufile)
            'Now change the RCU file to the new structure file name (almost the same name, just a cds extension instead of an rcu extension)
            rcufile = scenfull
            Call SaveRCUfile()
        End If

    End Sub
	
	Private Sub EditWeightedStationButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles EditWeightedStationButton.Click
		Dim CurSel As Short
		On Error GoTo ErrorHandler
		
		CurSel = ListView1.SelectedIndices.Item(0)
		If ClimStaExists = 0 Then
			ClimStaExists = 1
		End If
		BlendStaCancel = 0
		' Latitude and elevation are snapshotted before the weighting form opens, so a cancel can
		' put the boxes back.
		tmpLat = txtLatitude.Text
		tmpElev = txtElevation.Text
		' A station with no matching structure leaves selid2 at 0. The flags set above stay
		' changed when this exits.
		If selid2 = 0 Then
			Exit Sub
		End If
		Call frmClimWts.ShowDialog()
		
		If ExitFlagfrmClimWts = 0 Then 
			
			'User cancelled the editing of the weighting for a selected field
			'Need to reset lat/elev data entry in boxes on the form
			
			txtLatitude.Text = tmpLat
			txtElevation.Text = tmpElev
			Call Show()
			ListView1.Items(CurSel).Selected = True
			Call ResetFormAfterListSelect()
			Exit Sub
			
		ElseIf ExitFlagfrmClimWts = 1 Then 
			
			'User is editing weighting for an existing location and is not saving the lat/elev to the structure file
			'Need to reset lat/elev data entry in boxes on the form
			
			txtLatitude.Text = StrLat(selid2)
			txtElevation.Text = StrElev(selid2)
			CloseAsk_frmClimInfo = False
			Call SaveClimateInfoFormData(False, False)
			Call Show()
			ListView1.Items(CurSel).Selected = True
			Call ResetFormAfterListSelect()
			
		ElseIf ExitFlagfrmClimWts = 2 Then 
			
			txtLatitude.Text = StrLat(selid2)
			txtElevation.Text = StrElev(selid2)
			CloseAsk_frmClimInfo = False
			' Flag 2 saves to a structure file name chosen by the user.
			Call SaveClimateInfoFormData(True, False)
			Call Show()
			ListView1.Items(CurSel).Selected = True
			Call ResetFormAfterListSelect()
			
		Else
			'Do nothing - this should never happen
			
		End If
		
		Exit Sub
		
ErrorHandler: 
		' Error 32755 is treated as a cancel and exits silently. Any other error is shown in a
		' message box.
		If Err.Number = cdlCancel Then
			Exit Sub
			'User cancelled
		ElseIf Err.Number > 0 Then 
			MsgBox(Err.Description)
		End If
		
	End Sub
	
	Private Sub EditCropTypesButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles EditCropTypesButton.Click
		
		frmCDS2.ShowDialog()
		
	End Sub
	
	Private Sub ViewMonthlyTempButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewMonthlyTempButton.Click
		
		frmTemp2.ShowDialog()
		
	End Sub
	
	Private Sub ViewMonthlyPrecipButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewMonthlyPrecipButton.Click
		
		frmPrecip2.ShowDialog()
		
	End Sub
	
	Private Sub ViewAnnualFrostDateButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ViewAnnualFrostDateButton.Click
		
		frmFrost2.ShowDialog()
		
	End Sub
	
	
	
	''' <summary>
	''' Builds the list and then selects its first row. The list shows every climate station,
	''' followed in field mode by each structure whose ID matches no station.
	''' </summary>
	Private Sub frmClimInfo_Alternative_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		selid = 0
		' selid2 is reset only in field mode. Other modes never set it here.
		If iclim = 0 Then
			selid2 = 0
		End If
		CloseAsk_frmClimInfo = True
		ComingFromCropDist = False
		' When ReserveCheck flags the climate file (flgFN = 1), Save is disabled and only Save As
		' remains.
		ReserveCheck(clifile)
		If flgFN = 1 Then
			mnuSave.Enabled = False
		End If
		
		'This form needs to select the first station or field once loaded.  No else programming needed.
		With ListView1
			.Clear()
			.View = System.Windows.Forms.View.Details
			.LabelEdit = False
			.AllowColumnReorder = True
			.CheckBoxes = False
			.MultiSelect = False
			.FullRowSelect = True
			.GridLines = True
			.Sorting = System.Windows.Forms.SortOrder.None
			.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
			.Columns.Add("Name", 210, HorizontalAlignment.Center)
			.Columns.Add("ID", 90, HorizontalAlignment.Center)
			If iclim = 0 Then 
				.Columns.Add("Scenario", 65, HorizontalAlignment.Center)
			End If
		End With
		
		Dim CurLstInd As Short
		CurLstInd = 0

		For I = 1 To NumSta
            ListView1.Items.Add(StaName(I))
            ' The Tag is the 1-based array index, so list row n - 1 holds entry n.
            ListView1.Items.Item(I - 1).Tag = I
            ListView1.Items.Item(I - 1).SubItems.Add(StaID(I))
			
			If iclim = 0 Then
				For J = 1 To NumStr
					' '+' marks a station that also appears as a structure.
					If StaID(I) = StrID(J) Then
                        ListView1.Items.Item(I - 1).SubItems.Add("+")
					End If
				Next J
			End If
			
			' bDataFlag holds at most 300 stations. A NumSta above 300 raises an error here.
			If idcodet(I) > 0 Then
				'At least one of the climate stations has climate data loaded.  No error checking is implemented.
				bDataFlag(I, 1) = True
			End If
		Next I
		
		If iclim = 0 Then 
			'MODFLOW-related climate info window
			'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Label11. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Label11.Text = "Select a climate station or field location:"
            ' 2916 twips at 15 twips per pixel is about 194 pixels at the form's design scale, which
            ' ends the list just above Frame3, shown only in field mode. It is measured from Frame3
            ' so that it holds at any scale.
            ListView1.Height = Frame3.Top - ListView1.Top - 9
			txtCounty.Enabled = False
			txtHuc.Enabled = False
			txtLatitude.Enabled = False
			txtElevation.Enabled = False
			txtInstrHt1.Enabled = False
			txtInstrHt2.Enabled = False
			Frame3.Visible = True
			AddWeightedStationButton.Visible = True
			EditWeightedStationButton.Visible = True
			EditCropTypesButton.Visible = True
			
			' J continues after the stations, so each field row's Tag equals its row index + 1.
			J = NumSta
			For I = 1 To NumStr
				L = 0
				For K = 1 To NumSta
					' A structure whose ID matches a station is not listed again. It already shows
					' as that station's '+' row.
					If StrID(I) = StaID(K) Then
						L = 1
						Exit For
					End If
				Next K
				If L = 0 Then 
					J = J + 1
                    ListView1.Items.Add(StrName(I))
                    ListView1.Items.Item(J - 1).Tag = J
                    ListView1.Items.Item(J - 1).SubItems.Add(StrID(I))
                    ListView1.Items.Item(J - 1).SubItems.Add("*")
				End If
			Next I
			' Add and Edit stay off until a row is selected. ResetFormAfterListSelect turns Add
			' back on.
			AddWeightedStationButton.Enabled = False
			EditWeightedStationButton.Enabled = False
		Else
			'MODFLOW not active - climate info window
			'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Label11. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			Label11.Text = "Select a climate station:"
			Frame3.Visible = False
			AddWeightedStationButton.Visible = False
			EditWeightedStationButton.Visible = False
			EditCropTypesButton.Visible = False
            ' 3900 twips is about 260 pixels at the design scale, which fills the space Frame3 would
            ' use down to Frame1.
            ListView1.Height = Frame1.Top - ListView1.Top - 7
		End If
		
		'Now disable the rest of the buttons since the user can't do anything until a station is selected
		
		txtCounty.Enabled = False
		txtHuc.Enabled = False
		txtLatitude.Enabled = False
		txtElevation.Enabled = False
		txtInstrHt1.Enabled = False
		txtInstrHt2.Enabled = False
		EditCropTypesButton.Enabled = False
		ViewMonthlyTempButton.Enabled = False
		ViewMonthlyPrecipButton.Enabled = False
		ViewAnnualFrostDateButton.Enabled = False
		ViewDailyMaxTempButton.Enabled = False
		ViewDailyMinTempButton.Enabled = False
		ViewDailyPrecipButton.Enabled = False
		ViewDailyWindSpeedButton.Enabled = False
		ViewDailySolarRadButton.Enabled = False
		ViewDailyVaporPressButton.Enabled = False

        ClimStaExists = 0
        BlendStaCancel = 0

        ListView1.Focus()
        ' The list must hold at least one row, or this line raises. Load has no error handler.
        ListView1.Items(0).Selected = True
        Call ResetFormAfterListSelect()
        
	End Sub
	
    Private Sub ListView1_KeyUpEvent(ByVal eventSender As Object, ByVal eventArgs As AxComctlLib.ListViewEvents_KeyUpEvent)
		ResetFormAfterListSelect()
	End Sub
	
	Private Sub ListView1_ClickEvent(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
		
		ResetFormAfterListSelect()
		
	End Sub
	
	''' <summary>
	''' Refreshes the panel for the selected row. selid and selid2 are found by matching the ID text
	''' in column 1, not the Tag, so with duplicate IDs the last match wins. An empty selection
	''' raises, and ErrHandler reports it.
	''' </summary>
	Private Sub ResetFormAfterListSelect()
		
		
        On Error GoTo ErrHandler

        ' ClimStaExists ends as 2 for a station that is also a structure, and as 1 otherwise.
        ClimStaExists = 1
		selid = 0
		selid2 = 0
		
        For I = 1 To NumSta
            If StaID(I) = ListView1.SelectedItems.Item(0).SubItems.Item(1).Text Then
                selid = I
            End If
        Next I
		
		' Only modes 0 and 1 refresh the panel. Any other iclim value leaves the fields as they
		' were.
		Select Case iclim
			
			Case 0
				selid2 = 0
				For I = 1 To NumStr
                    If StrID(I) = ListView1.SelectedItems.Item(0).SubItems.Item(1).Text Then
                        selid2 = I
                    End If
				Next I
				AddWeightedStationButton.Enabled = True
				txtCounty.Enabled = True
				txtHuc.Enabled = True
				txtLatitude.Enabled = True
				txtElevation.Enabled = True
				' Gauge heights start disabled and are enabled only for a station under ioption 3,
				' 4 or 5.
				txtInstrHt1.Enabled = False
				txtInstrHt2.Enabled = False
				' selid2 > 0 means the row is a field, or a station that is also a structure.
				If selid2 > 0 Then 
					EditCropTypesButton.Enabled = True
					' A field only: it has no gauge heights or time series of its own, so those
					' stay off and weighting edits are allowed.
					If selid = 0 Then 
						ClimStaExists = 1
						EditWeightedStationButton.Enabled = True
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Frame2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						Frame2.Text = "Field Data"
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblID.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblID.Text = Trim(StrID(selid2))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblName.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblName.Text = Trim(StrName(selid2))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtCounty.Text = Trim(StrLoc1(selid2))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtHuc.Text = Trim(StrLoc2(selid2))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtLatitude.Text = Trim(StrLat(selid2))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtElevation.Text = Trim(StrElev(selid2))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt1.Text = "NA"
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt2.Text = "NA"
						ViewMonthlyTempButton.Enabled = False
						ViewMonthlyPrecipButton.Enabled = False
						ViewAnnualFrostDateButton.Enabled = False
						ViewDailyMaxTempButton.Enabled = False
						ViewDailyMinTempButton.Enabled = False
						ViewDailyPrecipButton.Enabled = False
						ViewDailyWindSpeedButton.Enabled = False
						ViewDailySolarRadButton.Enabled = False
						ViewDailyVaporPressButton.Enabled = False
					Else
						ClimStaExists = 2
						EditWeightedStationButton.Enabled = False
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Frame2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						Frame2.Text = "Climate Station Data"
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblID.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblID.Text = Trim(StaID(selid))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblName.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblName.Text = Trim(StaName(selid))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtCounty.Text = Trim(StaLoc1(selid))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtHuc.Text = Trim(StaLoc2(selid))
						' A latitude of -999 is shown as an empty box.
						If Trim(StaLat(selid)) = "-999" Then
							'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							txtLatitude.Text = ""
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							txtLatitude.Text = Trim(StaLat(selid))
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtElevation.Text = Trim(StaElev(selid))
						' ioption 2 shows "NA" heights and enables no series buttons. Monthly
						' buttons need ioption 1, daily buttons need 3 to 5, and frost is
						' available under both.
						Select Case ioption
							
							Case 1, 2
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt1.Text = "NA"
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt2.Text = "NA"
								
							Case 3, 4, 5
								txtInstrHt1.Enabled = True
								txtInstrHt2.Enabled = True
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt1.Text = Trim(StaHt1(selid))
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt2.Text = Trim(StaHt2(selid))
						End Select
						ViewMonthlyTempButton.Enabled = False
						ViewMonthlyPrecipButton.Enabled = False
						ViewAnnualFrostDateButton.Enabled = False
						ViewDailyMaxTempButton.Enabled = False
						ViewDailyMinTempButton.Enabled = False
						ViewDailyPrecipButton.Enabled = False
						ViewDailyWindSpeedButton.Enabled = False
						ViewDailySolarRadButton.Enabled = False
						ViewDailyVaporPressButton.Enabled = False
						Select Case ioption
							
							Case 1
								If idcodet(selid) > 0 Then
									ViewMonthlyTempButton.Enabled = True
								End If
								If idcodep(selid) > 0 Then
									ViewMonthlyPrecipButton.Enabled = True
								End If
								If idcodef(selid) > 0 Then
									ViewAnnualFrostDateButton.Enabled = True
								End If
								'UPGRADE_WARNING: Upgrade has determined that an Exit For statement is necessary. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1AD1F02B-6D47-41C4-A053-5F8D40230B00"'
								Exit Select
							Case 3, 4, 5
								If idcodef(selid) > 0 Then
									ViewAnnualFrostDateButton.Enabled = True
								End If
								If idcodetmx(selid) > 0 Then
									ViewDailyMaxTempButton.Enabled = True
								End If
								If idcodetmn(selid) > 0 Then
									ViewDailyMinTempButton.Enabled = True
								End If
								If idcodepdy(selid) > 0 Then
									ViewDailyPrecipButton.Enabled = True
								End If
								If idcodewnd(selid) > 0 Then
									ViewDailyWindSpeedButton.Enabled = True
								End If
								If idcodesol(selid) > 0 Then
									ViewDailySolarRadButton.Enabled = True
								End If
								If idcodevap(selid) > 0 Then
									ViewDailyVaporPressButton.Enabled = True
								End If
								
						End Select
					End If
				Else
					EditCropTypesButton.Enabled = False
					' A row that matches neither a station nor a structure clears and disables the
					' panel.
					If selid = 0 Then
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Frame2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						Frame2.Text = "Climate Station Data"
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblID.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblID.Text = ""
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblName.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblName.Text = ""
						txtCounty.Enabled = False
						txtHuc.Enabled = False
						txtLatitude.Enabled = False
						txtElevation.Enabled = False
						txtInstrHt1.Enabled = False
						txtInstrHt2.Enabled = False
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtCounty.Text = ""
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtHuc.Text = ""
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtLatitude.Text = ""
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtElevation.Text = ""
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt1.Text = ""
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt2.Text = ""
						MsgBox("Error. Illegal selection.")
					Else
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Frame2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						Frame2.Text = "Climate Station Data"
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblID.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblID.Text = Trim(StaID(selid))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblName.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						lblName.Text = Trim(StaName(selid))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtCounty.Text = Trim(StaLoc1(selid))
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtHuc.Text = Trim(StaLoc2(selid))
						If Trim(StaLat(selid)) = "-999" Then
							'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							txtLatitude.Text = ""
						Else
							'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
							txtLatitude.Text = Trim(StaLat(selid))
						End If
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtElevation.Text = Trim(StaElev(selid))
						Select Case ioption
							
							Case 1, 2
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt1.Text = "NA"
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt2.Text = "NA"
								
							Case 3, 4, 5
								txtInstrHt1.Enabled = True
								txtInstrHt2.Enabled = True
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt1.Text = Trim(StaHt1(selid))
								'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
								txtInstrHt2.Text = Trim(StaHt2(selid))
						End Select
						ViewMonthlyTempButton.Enabled = False
						ViewMonthlyPrecipButton.Enabled = False
						ViewAnnualFrostDateButton.Enabled = False
						ViewDailyMaxTempButton.Enabled = False
						ViewDailyMinTempButton.Enabled = False
						ViewDailyPrecipButton.Enabled = False
						ViewDailyWindSpeedButton.Enabled = False
						ViewDailySolarRadButton.Enabled = False
						ViewDailyVaporPressButton.Enabled = False
						Select Case ioption
							
							Case 1
								If idcodet(selid) > 0 Then
									ViewMonthlyTempButton.Enabled = True
								End If
								If idcodep(selid) > 0 Then
									ViewMonthlyPrecipButton.Enabled = True
								End If
								If idcodef(selid) > 0 Then
									ViewAnnualFrostDateButton.Enabled = True
								End If
								
							Case 3, 4, 5
								If idcodef(selid) > 0 Then
									ViewAnnualFrostDateButton.Enabled = True
								End If
								If idcodetmx(selid) > 0 Then
									ViewDailyMaxTempButton.Enabled = True
								End If
								If idcodetmn(selid) > 0 Then
									ViewDailyMinTempButton.Enabled = True
								End If
								If idcodepdy(selid) > 0 Then
									ViewDailyPrecipButton.Enabled = True
								End If
								If idcodewnd(selid) > 0 Then
									ViewDailyWindSpeedButton.Enabled = True
								End If
								If idcodesol(selid) > 0 Then
									ViewDailySolarRadButton.Enabled = True
								End If
								If idcodevap(selid) > 0 Then
									ViewDailyVaporPressButton.Enabled = True
								End If
								
								
						End Select
					End If
				End If
				
			' Station-only mode. Each row is a station, so selid is expected to be greater than 0.
			Case 1
				'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.Frame2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Frame2.Text = "Climate Station Data"
				'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblID.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				lblID.Text = Trim(StaID(selid))
				'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.lblName.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				lblName.Text = Trim(StaName(selid))
				txtCounty.Enabled = True
				'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				txtCounty.Text = Trim(StaLoc1(selid))
				txtHuc.Enabled = True
				'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				txtHuc.Text = Trim(StaLoc2(selid))
				txtLatitude.Enabled = True
				If Trim(StaLat(selid)) = "-999" Then
					'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					txtLatitude.Text = ""
				Else
					'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					txtLatitude.Text = Trim(StaLat(selid))
				End If
				txtElevation.Enabled = True
				'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				txtElevation.Text = Trim(StaElev(selid))
				Select Case ioption
					
					Case 1, 2
						txtInstrHt1.Enabled = False
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt1.Text = "NA"
						txtInstrHt2.Enabled = False
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt2.Text = "NA"
						
					Case 3, 4, 5
						txtInstrHt1.Enabled = True
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt1.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt1.Text = Trim(StaHt1(selid))
						txtInstrHt2.Enabled = True
						'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtInstrHt2.Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
						txtInstrHt2.Text = Trim(StaHt2(selid))
				End Select
				ViewMonthlyTempButton.Enabled = False
				ViewMonthlyPrecipButton.Enabled = False
				ViewAnnualFrostDateButton.Enabled = False
				ViewDailyMaxTempButton.Enabled = False
				ViewDailyMinTempButton.Enabled = False
				ViewDailyPrecipButton.Enabled = False
				ViewDailyWindSpeedButton.Enabled = False
				ViewDailySolarRadButton.Enabled = False
				ViewDailyVaporPressButton.Enabled = False
				Select Case ioption
					
					Case 1
						If idcodet(selid) > 0 Then
							ViewMonthlyTempButton.Enabled = True
						End If
						If idcodep(selid) > 0 Then
							ViewMonthlyPrecipButton.Enabled = True
						End If
						If idcodef(selid) > 0 Then
							ViewAnnualFrostDateButton.Enabled = True
						End If
						'UPGRADE_WARNING: Upgrade has determined that an Exit For statement is necessary. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1AD1F02B-6D47-41C4-A053-5F8D40230B00"'
						Exit Select
					Case 3, 4, 5
						If idcodef(selid) > 0 Then
							ViewAnnualFrostDateButton.Enabled = True
						End If
						If idcodetmx(selid) > 0 Then
							ViewDailyMaxTempButton.Enabled = True
						End If
						If idcodetmn(selid) > 0 Then
							ViewDailyMinTempButton.Enabled = True
						End If
						If idcodepdy(selid) > 0 Then
							ViewDailyPrecipButton.Enabled = True
						End If
						If idcodewnd(selid) > 0 Then
							ViewDailyWindSpeedButton.Enabled = True
						End If
						If idcodesol(selid) > 0 Then
							ViewDailySolarRadButton.Enabled = True
						End If
						If idcodevap(selid) > 0 Then
							ViewDailyVaporPressButton.Enabled = True
						End If
						
						
				End Select
				
				
		End Select
		
		Exit Sub
		
ErrHandler: 
		If Err.Number = cdlCancel Then
			Exit Sub
			'User pressed Cancel
		ElseIf Err.Number > 0 Then 
			MsgBox(Err.Description)
		End If
	End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		
		Call Me.Close()
		
	End Sub
	
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
		
		' Field mode lists both the climate file and the structure file.
		If iclim = 0 Then
			InpFile1 = clifile & vbCrLf & strFile
		Else
			InpFile1 = clifile
		End If
		
		Call frmInputFileInfo.Show()
	End Sub
	
    Public Sub mnuPrint_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
		
		Call PrintForm1.Print()
		
	End Sub
	
	Public Sub mnuSave_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		
		Dim CurSel As Short

        ' Raises an error when nothing is selected. This handler has no error handler.
        CurSel = ListView1.SelectedIndices.Item(0)
        itsaved = True
		Call SaveClimateInfoFormData(False, False)
		
        Call Show()
        

        ' The row is reselected so the panel reloads values from the arrays after the save.
        ListView1.Items(CurSel).Selected = True
		Call ResetFormAfterListSelect()
		
	End Sub
	
	Public Sub mnuSaveAs_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
		
		Dim CurSel As Short

        CurSel = ListView1.SelectedIndices.Item(0)
		Call SaveClimateInfoFormData(True, False)
		
		Call Show()

        ListView1.Items(CurSel).Selected = True
		Call ResetFormAfterListSelect()
		
	End Sub
	
	''' <summary>
	''' Copies the panel into the arrays as fixed-width text, then writes the climate or structure
	''' file. On success it closes the form, and offers the scenario save when a new name was
	''' chosen.
	''' </summary>
	Private Sub SaveClimateInfoFormData(ByRef PromptForNewFileName As Boolean, ByRef AddedNewStation As Boolean)
		
		'Call the appropriate routines depending on the state of the station and whether the user want to change the filename.
        Dim tmp As String
		
		On Error GoTo ErrHandler
		If iclim = 0 Then 
			'MODFLOW
			If AddedNewStation Then 
				Call CreateStructureFile(PromptForNewFileName)
				If Not ExitFlagCreateStructureFile Then
					Exit Sub 'User cancelled saving of the climate station file
				End If
				scenfl = strFile
			Else
				
				' A station that is also a structure takes this branch, so its edits go to the
				' climate file, not the structure file.
				If selid > 0 Then 
					
					'Changes made to a climate station
					tmp = txtCounty.Text
					' Pads the text on the right to 20 characters. For example, a 4-character
					' entry gets 16 spaces. Text already 20 or longer is stored unchanged.
					For J = Len(txtCounty.Text) To 19
						tmp = tmp & " "
					Next 
					StaLoc1(selid) = tmp
					tmp = txtHuc.Text
					For J = Len(txtHuc.Text) To 7
						tmp = tmp & " "
					Next 
					StaLoc2(selid) = tmp
					tmp = txtLatitude.Text
					For J = Len(txtLatitude.Text) To 5
						tmp = tmp & " "
					Next 
					StaLat(selid) = tmp
					' Str adds a leading space for non-negative numbers, and the loop then
					' left-pads to 9. For example, "5280" becomes "     5280" and "-50" becomes "
					' -50". Text that does not parse gives 0.
					tmp = Val(txtElevation.Text)
					tmp = Str(CDbl(tmp))
					For J = Len(tmp) To 8
						tmp = " " & tmp
					Next 
					StaElev(selid) = tmp
					
					Select Case ioption
						
						Case 1, 2
							
						Case 3, 4, 5
							
							'Add instrument heights
							StaHt1(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt1.Text), "###.00"))) & VB6.Format(Val(txtInstrHt1.Text), "###.00")
							StaHt2(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt2.Text), "###.00"))) & VB6.Format(Val(txtInstrHt2.Text), "###.00")
					End Select
					
					Call CreateClimateStationFile(PromptForNewFileName)
					If Not ExitFlagCreateClimateStationFile Then
						Exit Sub 'User cancelled saving of the climate station file
					End If
					scenfl = clifile
					
				ElseIf selid2 > 0 Then 
					
					'Changes made to a non-climate station (field) with blended climate data
                    'NOTE THAT COUNTY, HUC, LATITUDE AND ELEVATION CAN ALL BE EDITED
					tmp = txtCounty.Text
					For J = Len(txtCounty.Text) To 19
						tmp = tmp & " "
					Next 
					StrLoc1(selid2) = tmp
					tmp = txtHuc.Text
					For J = Len(txtHuc.Text) To 7
						tmp = tmp & " "
					Next 
					StrLoc2(selid2) = tmp
					
                    tmp = txtLatitude.Text
                    For J = Len(txtLatitude.Text) To 5
                        tmp = tmp & " "
                    Next
                    StrLat(selid2) = tmp

                    ' Field elevation is padded as typed, without numeric conversion.
                    tmp = txtElevation.Text
                    For J = Len(txtElevation.Text) To 8
                        tmp = " " & tmp
                    Next
                    StrElev(selid2) = tmp

                    'Change in field name is not saved to the CropDist.cds file.  This file only uses location for the ID, not the name.
                    'See Subroutine ModifyCres_2000 in uchop.avb for more information.

					Call CreateStructureFile(PromptForNewFileName)
					If Not ExitFlagCreateStructureFile Then
						Exit Sub 'User cancelled saving of the climate station file
					End If
					scenfl = strFile
				Else
					Call MsgBox("Warning: No station or field is currently selected. Select and edit a station or field before saving data.")
					Exit Sub
				End If
			End If
			
		Else
			'Climate info form only - not needed for MODFLOW
			
			If selid = 0 Then
				' Station-only mode saves only a real climate station.
				Call MsgBox("Warning: Currently selected station is not a valid climate station.  Select and edit a climate station before saving data.")
				Exit Sub
			End If
			
			tmp = txtCounty.Text
			For J = Len(txtCounty.Text) To 19
				tmp = tmp & " "
			Next 
			StaLoc1(selid) = tmp
			tmp = txtHuc.Text
			For J = Len(txtHuc.Text) To 7
				tmp = tmp & " "
			Next 
			StaLoc2(selid) = tmp
			tmp = txtLatitude.Text
			For J = Len(txtLatitude.Text) To 5
				tmp = tmp & " "
			Next 
			StaLat(selid) = tmp
			tmp = Val(txtElevation.Text)
			tmp = Str(CDbl(tmp))
			For J = Len(tmp) To 8
				tmp = " " & tmp
			Next 
			StaElev(selid) = tmp
			
			Select Case ioption
				
				Case 1, 2
					
				Case 3, 4, 5
					
					'Add instrument heights
					StaHt1(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt1.Text), "###.00"))) & VB6.Format(Val(txtInstrHt1.Text), "###.00")
					StaHt2(selid) = Space(6 - Len(VB6.Format(Val(txtInstrHt2.Text), "###.00"))) & VB6.Format(Val(txtInstrHt2.Text), "###.00")
					
			End Select
			
			Call CreateClimateStationFile(PromptForNewFileName)
			If Not ExitFlagCreateClimateStationFile Then
				Exit Sub 'User cancelled saving of the climate station file
			End If
			scenfl = clifile
			
		End If
		
		' Clearing CloseAsk_frmClimInfo before Close makes the closing handler skip its prompts.
		CloseAsk_frmClimInfo = False
		Call Me.Close()
		
		' The scenario save form opens only after a save under a new name.
		If PromptForNewFileName Then 
			Call frmScenSave.ShowDialog()
		End If
		Exit Sub
		
ErrHandler: 
		If Err.Number = cdlCancel Then
			Exit Sub
			'User pressed cancel
		ElseIf Err.Number > 0 Then 
			MsgBox(Err.Description)
		End If
	End Sub
	
	
	
	''' <summary>
	''' Rewrites the climate station file from the Sta arrays. The existing file is overwritten, or
	''' the user is prompted for a new name when PromptForNewFileName is True.
	''' ExitFlagCreateClimateStationFile is True on entry and is cleared when the user cancels or an error is raised.
	''' </summary>
	Private Sub CreateClimateStationFile(ByRef PromptForNewFileName As Boolean)
		Dim TmpStr As String
		Dim CliDone, Validflag As Boolean
		Dim DialogResult As System.Windows.Forms.DialogResult
		Dim StaCnt As Short
		
		On Error GoTo ErrHandler
		ExitFlagCreateClimateStationFile = True
		If PromptForNewFileName Then
			Do 'Do loop ends after a valid file name is obtained.
				Do 
					
					CommonDialog1Save.Filter = "Climate Sation File (*.cli)|*.cli|All Files (*.*)|*.*"
					CommonDialog1Save.FilterIndex = 1
					CommonDialog1Save.FileName = ""
					On Error GoTo ErrHandler
					CommonDialog1Save.InitialDirectory = datapath
					CommonDialog1Save.Title = "Save Climate Station File"
					' The dialog's own overwrite prompt is off. The outer loop repeats the whole
					' prompt for as long as SaveAs leaves flgReplace at 0.
					CommonDialog1Save.OverwritePrompt = False
					
					DialogResult = CommonDialog1Save.ShowDialog
					If DialogResult = Windows.Forms.DialogResult.Cancel Then
						ExitFlagCreateClimateStationFile = False
                        If Err.Number() = cdlCancel Then
							'User cancelled
							ExitFlagCreateClimateStationFile = False
							Exit Sub
						ElseIf Err.Number() > 0 Then 
							MsgBox(Err.Description)
						End If
						Exit Sub 'Exit the routine after the error is handled
					End If
					
					TmpStr = CommonDialog1Save.FileName
					' ReserveCheck sets flgFN, and the dialog reopens until the chosen name passes
					' (flgFN = 0).
					ReserveCheck(TmpStr)
				Loop Until flgFN = 0

				ExistingFile = clifile
				NewFileName = CommonDialog1Save.FileName
				
				Call SaveAs(ExistingFile, NewFileName)
				
			Loop While flgReplace = 0
			' clifile changes only after a name has been accepted, so every later save and the
			' input-file display use the new file.
			clifile = NewFileName
		Else
			'Overwrite the existing file
			ExistingFile = clifile
			' Save and SaveAs must leave the old file open on channel 2 and the new file open on
			' channel 1, because the lines below read and write those channels without opening
			' them.
			Call Save(ExistingFile)
		End If
		
		'Write station data to climate file
		CliDone = True
		'UPGRADE_WARNING: EOF has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEC3998A169"'
		Do While Not EOF(2) And CliDone
			'read comments
			TmpStr = LineInput(2)
			' Only the leading run of '#' lines is copied. The first data line is read here and
			' dropped, and the rest of the old file is never read, because every station is
			' rewritten from the in-memory arrays below.
			If Mid(TmpStr, 1, 1) = "#" Then
                PrintLine(1, TmpStr)
				'UPGRADE_WARNING: Couldn't resolve default property of object CliDone. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				CliDone = True
			Else
				'UPGRADE_WARNING: Couldn't resolve default property of object CliDone. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				CliDone = False
			End If
		Loop 
		
		Select Case ioption
			
			Case 1, 2
				
				For StaCnt = 1 To NumSta
                    ' Fixed columns: ID in 12, latitude "##0.00" right-justified in 6, elevation
                    ' "####0.00" right-justified in 9, 2 spaces, location 1 in 20, location 2 in
                    ' 8, 2 spaces, name in 24. For example, latitude 40.5 becomes " 40.50" and
                    ' elevation 5280 becomes "  5280.00". A value wider than its column makes
                    ' Space raise, and ErrHandler then shows the message.
                    PrintLine(1, Trim(StaID(StaCnt)) & Space(12 - Len(Trim(StaID(StaCnt)))) & Space(6 - Len(Trim(VB6.Format(Val(StaLat(StaCnt)), "##0.00")))) & Trim(VB6.Format(Val(StaLat(StaCnt)), "##0.00")) & Space(9 - Len(Trim(VB6.Format(Val(StaElev(StaCnt)), "####0.00")))) & Trim(VB6.Format(Val(StaElev(StaCnt)), "####0.00")) & Space(2) & Trim(StaLoc1(StaCnt)) & Space(20 - Len(Trim(StaLoc1(StaCnt)))) & Trim(StaLoc2(StaCnt)) & Space(8 - Len(Trim(StaLoc2(StaCnt)))) & Space(2) & Trim(StaName(StaCnt)) & Space(24 - Len(Trim(StaName(StaCnt)))))
				Next StaCnt
				
			Case 3, 4, 5
				
				For StaCnt = 1 To NumSta
                    ' Same columns as the monthly layout, followed by the two gauge heights, each
                    ' "##0.00" right-justified in 6.
                    PrintLine(1, Trim(StaID(StaCnt)) & Space(12 - Len(Trim(StaID(StaCnt)))) & Space(6 - Len(Trim(VB6.Format(Val(StaLat(StaCnt)), "##0.00")))) & Trim(VB6.Format(Val(StaLat(StaCnt)), "##0.00")) & Space(9 - Len(Trim(VB6.Format(Val(StaElev(StaCnt)), "####0.00")))) & Trim(VB6.Format(Val(StaElev(StaCnt)), "####0.00")) & Space(2) & Trim(StaLoc1(StaCnt)) & Space(20 - Len(Trim(StaLoc1(StaCnt)))) & Trim(StaLoc2(StaCnt)) & _
                        Space(8 - Len(Trim(StaLoc2(StaCnt)))) & Space(2) & Trim(StaName(StaCnt)) & Space(24 - Len(Trim(StaName(StaCnt)))) & Space(6 - Len(Trim(VB6.Format(Val(StaHt1(StaCnt)), "##0.00")))) & Trim(VB6.Format(Val(StaHt1(StaCnt)), "##0.00")) & Space(6 - Len(Trim(VB6.Format(Val(StaHt2(StaCnt)), "##0.00")))) & Trim(VB6.Format(Val(StaHt2(StaCnt)), "##0.00")))
				Next StaCnt
				
		End Select
		
        ' Channel 1 must be closed before the file is complete on disk. If an error is raised
        ' before this line, ErrHandler closes both channels.
        FileClose(1)
        FileClose(2)

        Exit Sub

ErrHandler: 
        If Err.Number() = cdlCancel Then
            'User cancelled
            ExitFlagCreateClimateStationFile = False
            Exit Sub
        ElseIf Err.Number() > 0 Then
            MsgBox(Err.Description)
        End If
        FileClose(1)
        FileClose(2)
        ExitFlagCreateClimateStationFile = False
        Exit Sub

    End Sub
	
	''' <summary>
	''' Rewrites the structure file from the Str arrays. It keeps the file's leading '#' lines, then
	''' writes one main record and NumWts secondary records per structure.
	''' ExitFlagCreateStructureFile is True on entry and is cleared when the user cancels or the file cannot be written.
	''' </summary>
	Private Sub CreateStructureFile(ByRef PromptForNewFileName As Boolean)
		
		Dim TmpStr, tmpstr2 As String
		Dim CliDone, Validflag As Boolean
		Dim DialogResult As System.Windows.Forms.DialogResult
		
		On Error GoTo ErrHandler
		ExitFlagCreateStructureFile = True
		If PromptForNewFileName Then
			Do 
				Do 
					
					CommonDialog1Save.Filter = "Structure File (*.str)|*.str|All Files (*.*)|*.*"
					CommonDialog1Save.FilterIndex = 1
					CommonDialog1Save.FileName = ""
					
					On Error GoTo ErrHandler
					CommonDialog1Save.InitialDirectory = datapath
					CommonDialog1Save.Title = "Save Structure Station File"
					
					DialogResult = CommonDialog1Save.ShowDialog
					If DialogResult = Windows.Forms.DialogResult.Cancel Then
						ExitFlagCreateStructureFile = False
						If Err.Number() = cdlCancel Then
							'user cancelled
							ExitFlagCreateStructureFile = False
							Exit Sub
						ElseIf Err.Number() > 0 Then 
							MsgBox(Err.Description)
						End If
						Exit Sub 'Exit the routine after the error is handled
					End If
					
					TmpStr = CommonDialog1Save.FileName
					ReserveCheck(TmpStr)
				Loop Until flgFN = 0 
				ExistingFile = strFile
				NewFileName = CommonDialog1Save.FileName
				Call SaveAs(ExistingFile, NewFileName)
			Loop While flgReplace = 0

			' strFile changes only after a name has been accepted. AddNewStructureToCDSFile
			' derives the new crop distribution file name from it.
			strFile = NewFileName
		Else
			'Overwrite the existing file
			ExistingFile = strFile
			Call Save(ExistingFile)
        End If
        'Write station data to climate file
        CliDone = True
        ' As in the climate file, the first non-comment line is consumed and dropped. All
        ' structures are regenerated below.
        Do While Not EOF(2) And CliDone
            'read comments
            TmpStr = LineInput(2)
            If Mid(TmpStr, 1, 1) = "#" Then
                PrintLine(1, TmpStr)
                CliDone = True
            Else
                CliDone = False
            End If
        Loop

        Dim StaCnt, ishckStr As Short
        Dim WrkShortenedStr As String

        For StaCnt = 1 To NumStr
            WrkShortenedStr = ""
            ' A False return stops writing at that structure. Lines already written stay in the
            ' new file.
            If CreateMainSTRRecord1(StaCnt, WrkShortenedStr) Then
                PrintLine(1, WrkShortenedStr)
            Else 'Create Main STR Record returned FALSE and an error is assumed
                MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.")
                FileClose(1)
                FileClose(2)
                ExitFlagCreateStructureFile = False
                Exit Sub
            End If
            ' NumWts holds text, and CInt fails on an empty or non-numeric entry. Every structure
            ' up to NumStr must carry a weight count.
            For ishckStr = 1 To CInt(NumWts(StaCnt))
                If CreateSecondarySTRRecord(StaCnt, ishckStr, WrkShortenedStr) Then
                    PrintLine(1, WrkShortenedStr)
                Else 'Create Secondary STR Record returned FALSE and an error is assumed
                    MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.")
                    FileClose(1)
                    FileClose(2)
                    ExitFlagCreateStructureFile = False
                    Exit Sub
                End If
            Next ishckStr
        Next StaCnt
        FileClose(1)
        FileClose(2)

        Exit Sub

ErrHandler: 
        If Err.Number() = cdlCancel Then
			'user cancelled
			ExitFlagCreateStructureFile = False
            Exit Sub
        ElseIf Err.Number() > 0 Then
            MsgBox(Err.Description)
        End If
        FileClose(1)
        FileClose(2)
        ExitFlagCreateStructureFile = False
        Exit Sub

    End Sub
	
	Private Sub txtCounty_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtCounty.Enter
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.SelStart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtCounty.SelectionStart = 0
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtCounty.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtCounty.SelectionLength = 10
		
	End Sub
	
	''' <summary>
	''' The selection length equals MaxLength, so the whole entry is selected and typing replaces
	''' it.
	''' </summary>
	Private Sub txtHuc_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtHuc.Enter
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.SelStart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtHuc.SelectionStart = 0
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtHuc.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtHuc.SelectionLength = 8
		
	End Sub
	
	Private Sub txtLatitude_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtLatitude.Enter
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.SelStart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtLatitude.SelectionStart = 0
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtLatitude.SelectionLength = 6
		
	End Sub
	
	Private Sub txtElevation_Enter(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtElevation.Enter
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.SelStart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtElevation.SelectionStart = 0
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtElevation.SelectionLength = 9
		
	End Sub
	
	Private Sub FieldLatitudeTextBox_GotFocus()
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.SelStart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtLatitude.SelectionStart = 0
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtLatitude.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtLatitude.SelectionLength = 6
		
	End Sub
	
	Private Sub FieldElevationTextBox_GotFocus()
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.SelStart. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtElevation.SelectionStart = 0
		'UPGRADE_WARNING: Couldn't resolve default property of object frmClimInfo_Alternative.txtElevation.SelLength. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		txtElevation.SelectionLength = 9
		
    End Sub

    ''' <summary>
    ''' Click and KeyUp both refresh the panel. KeyUp catches arrow-key moves, which change the
    ''' selection without a click.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
        ResetFormAfterListSelect()
    End Sub

    Private Sub ListView1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyUp
        ResetFormAfterListSelect()
    End Sub

    ''' <summary>
    ''' Mono validates every box of the form when it closes. As on Windows, a box is validated when
    ''' the user leaves it, not again on closing.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' None of these validators sets e.Cancel. They show a message and refocus the box, and the
    ''' value is not changed except for an empty latitude.
    ''' </summary>
    Private Sub txtLatitude_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLatitude.Validating
        If Trim$(txtLatitude.Text) = "" Then
            MsgBox("A latitude is required for climate stations and must be a number between 0 and 90.", MsgBoxStyle.Critical)
            txtLatitude.Text = ""
            txtLatitude.Focus()
        Else
            Dim dblValue As Single
            ' Accepts 0 to 90 only, so negative latitudes are rejected.
            If Single.TryParse(txtLatitude.Text, dblValue) Then
                Select Case dblValue
                    Case Is < 0
                        MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                        txtLatitude.Focus()
                    Case Is > 90
                        MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                        txtLatitude.Focus()
                    Case Else
                    End Select
            Else
                MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                txtLatitude.Focus()
            End If
        End If
    End Sub

    Private Sub txtElevation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtElevation.Validating
        ' An empty elevation is accepted. Otherwise the value must be from -100 to 12000 feet.
        If Trim$(txtElevation.Text) = "" Then
        Else
            Dim dblValue As Single
            If Single.TryParse(txtElevation.Text, dblValue) Then
                Select Case dblValue
                    Case Is < -100
                        MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                        txtElevation.Focus()
                    Case Is > 12000
                        MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                        txtElevation.Focus()
                    Case Else
                    End Select
            Else
                MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                txtElevation.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Empty text fails TryParse and is rejected. The "NA" text only appears while the box is
    ''' disabled, so it is never validated.
    ''' </summary>
    Private Sub txtInstrHt1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInstrHt1.Validating
        Dim dblValue As Single
        If Single.TryParse(txtInstrHt1.Text, dblValue) Then
            Select Case dblValue
                Case Is < 0
                    MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical)
                    txtInstrHt1.Focus()
                Case Is > 100
                    MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical)
                    txtInstrHt1.Focus()
                Case Else
            End Select
        Else
            MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical)
            txtInstrHt1.Focus()

        End If
    End Sub

    Private Sub txtInstrHt2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtInstrHt2.Validating
        Dim dblValue As Single
        If Single.TryParse(txtInstrHt2.Text, dblValue) Then
            Select Case dblValue
                Case Is < 0
                    MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical)
                    txtInstrHt2.Focus()
                Case Is > 100
                    MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical)
                    txtInstrHt2.Focus()
                Case Else
            End Select
        Else
            MsgBox("Instrument height must be a number between 0 and 100.", MsgBoxStyle.Critical)
            txtInstrHt2.Focus()

        End If
    End Sub
End Class
