' Edits the model control options file through radio buttons for the consumptive use method and
' the effective precipitation method, three parameter boxes, three scenario comment boxes and an
' analysis-year range. Load copies the shared settings (ioption, iprec, cn, iclim, the year range
' and the comments) into the controls while Initialize is set, so the option handlers fill in
' parameters without running their file checks. Save and Save As run the same validation, then
' call Save or SaveAs and finally SaveCCUfile. SaveCCUfile writes the controls back into the
' shared settings and into output file number 1, copying leading comment lines from file number 2.
' After a successful write the form closes.
Imports VB = Microsoft.VisualBasic
Friend Class frmClimControl
	Inherits System.Windows.Forms.Form
	'Purpose: Form to edit model control options (CCU) file
	Private Initialize As Boolean
	
	''' <summary>
	''' Method 0 needs no parameters, so the label and all three boxes are emptied, greyed and
	''' disabled. The fallback in the other handlers, which sets this option checked, also reaches
	''' this handler when it changes the check.
	''' </summary>
	Private Sub EffPrecOption0_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption0.CheckedChanged
		If eventSender.Checked Then
			EffPrecParamLabel.Text = ""
			EffPrecParamLabel.Enabled = False
			EffPrecParam1TextBox.Text = ""
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam1TextBox.Enabled = False
			EffPrecParam2TextBox.Text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.Text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Methods 1 and 2 need a precipitation file: the monthly one (pptfile) for ioption 1 or the
	''' daily one (pdyfile) for ioption 5. If that name is empty, the choice falls back to method 0.
	''' The boxes are cleared either way, since neither method uses parameters.
	''' </summary>
	Private Sub EffPrecOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption1.CheckedChanged
		If eventSender.Checked Then
			If Not Initialize Then
				Select Case ioption
					Case 1
						If pptfile = "" Then
							MsgBox("Unable to select effective precipitation method 1 until a monthly precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
					Case 5
						If pdyfile = "" Then
							MsgBox("Unable to select effective precipitation method 1 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
			End If
			EffPrecParamLabel.Text = ""
			EffPrecParamLabel.Enabled = False
			EffPrecParam1TextBox.Text = ""
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam1TextBox.Enabled = False
			EffPrecParam2TextBox.Text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.Text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Same rule as method 1: without the precipitation file that matches ioption, the selection
	''' reverts to method 0, then the parameter boxes are cleared and disabled.
	''' </summary>
	Private Sub EffPrecOption2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption2.CheckedChanged
		If eventSender.Checked Then
			If Not Initialize Then
				Select Case ioption
					Case 1
						If pptfile = "" Then
							MsgBox("Unable to select effective precipitation method 2 until a monthly precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
					Case 5
						If pdyfile = "" Then
							MsgBox("Unable to select effective precipitation method 2 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
						End If
				End Select
			End If
			EffPrecParamLabel.Text = ""
			EffPrecParamLabel.Enabled = False
			EffPrecParam1TextBox.Text = ""
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam1TextBox.Enabled = False
			EffPrecParam2TextBox.Text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.Text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Method 3 takes one parameter, a daily precipitation maximum. It is refused outright for
	''' ioption 1 and needs a daily file for ioption 5. Exit Sub after the fallback keeps the box
	''' from being enabled while method 0 is selected.
	''' </summary>
	Private Sub EffPrecOption3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption3.CheckedChanged
		If eventSender.Checked Then
			If Not Initialize Then
				Select Case ioption
					Case 1
						MsgBox("Effective precipitation method 3 is not valid for monthly Blaney-Criddle ET Method.")
						EffPrecOption0.Checked = True
						Exit Sub
					Case 5
						If pdyfile = "" Then
							MsgBox("Unable to select effective precipitation method 3 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
							Exit Sub
						End If
				End Select
			End If
			EffPrecParamLabel.Text = "Daily precip. max (in):"
			EffPrecParamLabel.Enabled = True
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
			' The stored cn(1) is shown only when the loaded method is already 3, so switching
			' from another method does not carry over that method's value. Example: iprec = 4,
			' cn(1) = 0.8, user picks method 3, and the box starts blank.
			If iprec = 3 Then EffPrecParam1TextBox.Text = CStr(cn(1)) Else EffPrecParam1TextBox.Text = ""
			EffPrecParam1TextBox.Enabled = True
			EffPrecParam2TextBox.Text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.Text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Method 4 takes one parameter, a fraction of daily precipitation, with the same refusal for
	''' ioption 1 and the same daily-file requirement for ioption 5 as method 3.
	''' </summary>
	Private Sub EffPrecOption4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption4.CheckedChanged
		If eventSender.Checked Then
			If Not Initialize Then
				Select Case ioption
					Case 1
						MsgBox("Effective precipitation method 4 is not valid for monthly Blaney-Criddle ET Method.")
						EffPrecOption0.Checked = True
						Exit Sub
					Case 5
						If pdyfile = "" Then
							MsgBox("Unable to select effective precipitation method 4 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
							Exit Sub
						End If
				End Select
			End If
			EffPrecParamLabel.Text = "Precip. fraction (0.0-1.0):"
			EffPrecParamLabel.Enabled = True
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
			If iprec = 4 Then EffPrecParam1TextBox.Text = CStr(cn(1)) Else EffPrecParam1TextBox.Text = ""
			EffPrecParam1TextBox.Enabled = True
			EffPrecParam2TextBox.Text = ""
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam2TextBox.Enabled = False
			EffPrecParam3TextBox.Text = ""
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.InactiveBorder
			EffPrecParam3TextBox.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Method 5 is the only one that uses all three boxes; they hold three curve numbers, read from
	''' and later stored in cn(1) through cn(3).
	''' </summary>
	Private Sub EffPrecOption5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EffPrecOption5.CheckedChanged
		If eventSender.Checked Then
			If Not Initialize Then
				Select Case ioption
					Case 1
						MsgBox("Effective precipitation method 5 is not valid for monthly Blaney-Criddle ET Method.")
						EffPrecOption0.Checked = True
						Exit Sub
					Case 5
						If pdyfile = "" Then
							MsgBox("Unable to select effective precipitation method 5 until a daily precipitation file is defined.")
							EffPrecOption0.Checked = True
							Exit Sub
						End If
				End Select
			End If
			EffPrecParamLabel.Text = "Curve numbers (I, II, III):"
			EffPrecParamLabel.Enabled = True
			EffPrecParam1TextBox.BackColor = System.Drawing.SystemColors.Window
			' Values are prefilled only when the loaded method is 5, because for methods 3 and 4
			' cn(1) holds that method's single parameter instead of a curve number.
			If iprec = 5 Then
				EffPrecParam1TextBox.Text = CStr(cn(1))
				EffPrecParam2TextBox.Text = CStr(cn(2))
				EffPrecParam3TextBox.Text = CStr(cn(3))
			Else
				EffPrecParam1TextBox.Text = ""
				EffPrecParam2TextBox.Text = ""
				EffPrecParam3TextBox.Text = ""
			End If
			EffPrecParam1TextBox.Enabled = True
			EffPrecParam2TextBox.BackColor = System.Drawing.SystemColors.Window
			EffPrecParam2TextBox.Enabled = True
			EffPrecParam3TextBox.BackColor = System.Drawing.SystemColors.Window
			EffPrecParam3TextBox.Enabled = True
		End If
	End Sub


	''' <summary>
	''' Fills the controls from the shared settings. The order matters: every option is first
	''' disabled and unchecked, then the valid ones for the iclim and ioption pair are enabled. The
	''' stored iprec is checked while Initialize is still true, so the handlers load parameters
	''' without validation.
	''' </summary>
	Private Sub frmClimControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i As Short
		
		Initialize = True 
		' flgFN, checked right after ReserveCheck runs on the current file name, disables plain
		' Save when it equals 1, leaving only Save As.
		ReserveCheck(ccufile)
		If flgFN = 1 Then mnuSave.Enabled = False

		Me.Width = 584
		Me.Height = 410
		
		'Resize the tab strip outside of the designer
		TabStripclim.Height = 300
		
		'Move tabs to matching tabstrip tab position
		For i = 0 To fraTabclim.Count() - 1
			' All tab frames get identical bounds, so they lie on top of each other; which one is
			' visible depends only on which one is brought to the front.
			With fraTabclim(i)
				.SetBounds(20, 89, 528, 212)
			End With
		Next i
		
		'Show the selected tab (the strip keeps its tab when the form is shown again)
		fraTabclim(TabStripclim.SelectedItem.Index - 1).BringToFront() 
		
		'Set labels to valid file values
		txtComent1.Text = scencom1
		txtComent2.Text = scencom2
		txtComent3.Text = scencom3
		' Record years are shown as labels, not editable; they bound the analysis years entered in
		' txtInpBegYr and txtInpEndYr.
		lblRecBegYr.Text = CStr(intRecBegYr)
		lblRecEndYr.Text = CStr(intRecEndYr)
		txtInpBegYr.Text = CStr(intInpBegYr)
		txtInpEndYr.Text = CStr(intInpEndYr)
		
		' Both CU method buttons start disabled and unchecked. Only the one matching ioption is
		' then enabled and checked, so ioption 0 leaves neither available.
		CUCalcOption1.Enabled = False
		CUCalcOption1.Checked = False
		CUCalcOption5.Enabled = False
		CUCalcOption5.Checked = False
		Select Case ioption
			Case 0
			Case 1
				CUCalcOption1.Enabled = True
				CUCalcOption1.Checked = True
				CUCalcOption5.Enabled = False
				CUCalcOption5.Checked = False
			Case 5
				CUCalcOption1.Enabled = False
				CUCalcOption1.Checked = False
				CUCalcOption5.Enabled = True
				CUCalcOption5.Checked = True
		End Select
		
		' All six precipitation options are reset before the iclim and ioption cases enable a
		' subset; unchecking does not pass the handlers' Checked test, so nothing is cleared or
		' validated here.
		EffPrecOption0.Enabled = False
		EffPrecOption0.Checked = False
		EffPrecOption1.Enabled = False
		EffPrecOption1.Checked = False
		EffPrecOption2.Enabled = False
		EffPrecOption2.Checked = False
		EffPrecOption3.Enabled = False
		EffPrecOption3.Checked = False
		EffPrecOption4.Enabled = False
		EffPrecOption4.Checked = False
		EffPrecOption5.Enabled = False
		EffPrecOption5.Checked = False
		
		
		' Only iclim 0 is handled. For ioption 1, options 0 to 2 are enabled, and a stored iprec
		' of 3 to 5 is still checked and its parameters shown, but with a warning; since those
		' options stay disabled, the user must pick another. For ioption 5 all six options are
		' enabled. Example: iclim 0, ioption 5, iprec 3 gives option 3 checked, the daily maximum
		' prompt, and cn(1) in the box.
		Select Case iclim
			Case 0 '(0 climate station scenario; unit CU)
				Select Case ioption
					Case 1
						EffPrecOption0.Enabled = True
						EffPrecOption1.Enabled = True
						EffPrecOption2.Enabled = True
						Select Case iprec
							Case 0
								EffPrecOption0.Checked = True
							Case 1
								EffPrecOption1.Checked = True
							Case 2
								EffPrecOption2.Checked = True
							Case 3
								EffPrecOption3.Checked = True
								MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.")
							Case 4
								EffPrecOption4.Checked = True
								MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.")
							Case 5
								EffPrecOption5.Checked = True
								MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.")
							Case Else
								MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid. Please select a valid effective precipitation method.")
						End Select
					' CU methods 2 to 4 and any other value are not handled by this form: a
					' message names the value and Stop breaks into the debugger.
					Case 2
						MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=2]")
						Stop
					Case 3
						MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=3]")
						Stop
					Case 4
						MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=4]")
						Stop
					Case 5
						EffPrecOption0.Enabled = True
						EffPrecOption1.Enabled = True
						EffPrecOption2.Enabled = True
						EffPrecOption3.Enabled = True
						EffPrecOption4.Enabled = True
						EffPrecOption5.Enabled = True
						Select Case iprec
							Case 0
								EffPrecOption0.Checked = True
							Case 1
								EffPrecOption1.Checked = True
							Case 2
								EffPrecOption2.Checked = True
							Case 3
								EffPrecOption3.Checked = True
							Case 4
								EffPrecOption4.Checked = True
							Case 5
								EffPrecOption5.Checked = True
							Case Else
								MsgBox("StateCUI Internal Code Error [frmClimControl.Load.iprec=invalid]")
								Stop
						End Select
					Case Else
						MsgBox("StateCUI Internal Code Error [frmClimControl.Load.ioption=invalid]")
						Stop
				End Select
			Case Else
				MsgBox("StateCUI Internal Code Error [frmClimControl.Load.iclim=invalid]")
				Stop
		End Select
		' Cleared only at the end, so every handler raised during Load ran with validation
		' suppressed; after this, user clicks are checked against the precipitation files.
		Initialize = False
	End Sub
	
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		Me.Close()
	End Sub
	
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
		' The info form gets the file name through the shared InpFile1, so it must be set before
		' Show.
		InpFile1 = ccufile
		frmInputFileInfo.Show() 
	End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		PrintForm1.Print() 
	End Sub
	
	''' <summary>
	''' Validates the controls, then writes the control file under its current name. Checks run in
	''' this order: method parameters, the precipitation file for the chosen method, then the year
	''' range. Each failure shows a message and returns without writing.
	''' </summary>
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		On Error GoTo error_Renamed
		Dim intIPrec As Short
		Dim intIOption As Short
		Dim iYear As Integer
		
		'Validate and set intIPrec
		If EffPrecOption0.Checked = True Then
			intIPrec = 0
		ElseIf EffPrecOption1.Checked = True Then 
			intIPrec = 1
		ElseIf EffPrecOption2.Checked = True Then 
			intIPrec = 2
		ElseIf EffPrecOption3.Checked = True Then 
			' VB.Val reads the leading number and yields 0 for blank or non-numeric text, so those
			' fail the > 0 test. Example: '2.5in' gives 2.5 and passes; 'abc' gives 0 and is
			' rejected.
			If VB.Val(EffPrecParam1TextBox.Text) > 0 Then
				intIPrec = 3
			Else
				MyMsgBoxPrompt = "Invalid maximum daily precipitation value."
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "Parameter Not Valid"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		ElseIf EffPrecOption4.Checked = True Then 
			If VB.Val(EffPrecParam1TextBox.Text) > 0 Then
				intIPrec = 4
			Else
				MyMsgBoxPrompt = "Invalid daily precipitation fraction value."
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "Parameter Not Valid"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		ElseIf EffPrecOption5.Checked = True Then 
			' All three curve numbers must be positive; one blank box rejects the whole set.
			If VB.Val(EffPrecParam1TextBox.Text) > 0 And VB.Val(EffPrecParam2TextBox.Text) > 0 And VB.Val(EffPrecParam3TextBox.Text) > 0 Then
				intIPrec = 5
			Else
				MyMsgBoxPrompt = "Invalid effective precipitation curve number."
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "Parameter Not Valid"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		Else
			' -999 marks that no option is checked; it is not positive, so the file check below is
			' skipped.
			intIPrec = -999
		End If
		
		'Validate and set intIOption
		If CUCalcOption1.Checked = True Then 
			intIOption = 1
		ElseIf CUCalcOption5.Checked = True Then 
			intIOption = 5
		Else
			intIOption = -999
		End If
		
		' Methods 1 to 5 read precipitation data, so the file required by the stored ioption must
		' be named. Method 0 passes without a file. The check uses the global ioption, not
		' intIOption.
		If intIPrec > 0 Then
			If ioption = 1 Then
				If pptfile = "" Then
					MyMsgBoxPrompt = "Monthly precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
					MyMsgBoxStyle = MsgBoxStyle.Critical
					MyMsgBoxTitle = "Missing file."
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					Exit Sub
				End If
			ElseIf ioption = 5 Then 
				If pdyfile = "" Then
					MyMsgBoxPrompt = "Daily precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
					MyMsgBoxStyle = MsgBoxStyle.Critical
					MyMsgBoxTitle = "Missing file."
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					Exit Sub
				End If
			End If
		End If
		
		'Validate and set intInpBegYr and intInpEndYr
		If Not Integer.TryParse(txtInpBegYr.Text, iYear) Then
			MsgBox("Error: Invalid start year.")
			Exit Sub
		ElseIf Not Integer.TryParse(txtInpEndYr.Text, iYear) Then 
			MsgBox("Error: Invalid end year.")
			Exit Sub
		ElseIf Integer.Parse(txtInpBegYr.Text) < intRecBegYr Or Integer.Parse(txtInpBegYr.Text) > intRecEndYr Then 
			MsgBox("Analysis period start year must be within the available record years.")
			Exit Sub
		ElseIf Integer.Parse(txtInpEndYr.Text) < intRecBegYr Or Integer.Parse(txtInpEndYr.Text) > intRecEndYr Then 
			MsgBox("Analysis period end year must be within the available record years.")
			Exit Sub
		ElseIf Integer.Parse(txtInpBegYr.Text) > Integer.Parse(txtInpEndYr.Text) Then 
			MsgBox("Analysis period start year must be earlier than analysis period end year.")
			Exit Sub
		End If
		
		' SaveCCUfile, called right after, reads file number 2 and writes file number 1, so both
		' must be open once Save returns.
		ExistingFile = ccufile
		Save(ExistingFile)
		
		SaveCCUfile()

		' The relative name 'temporar' is looked up in the current directory and removed if it is
		' present.
		If My.Computer.FileSystem.FileExists("temporar") Then My.Computer.FileSystem.DeleteFile("temporar")

		Me.Close()
		Exit Sub
' Any runtime error jumps here. Both file numbers are closed so a failed write does not leave them
' open for the next save. A cancel code returns silently.
error_Renamed: 
		FileClose(1, 2)
		If Err.Number = cdlCancel Then Exit Sub
		If Err.Number > 0 Then MsgBox("Error - " & Err.Description)
	End Sub
	
	''' <summary>
	''' Runs the same validation as Save, then asks for a new file name, writes to it and makes it
	''' the current control file.
	''' </summary>
	Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
		On Error GoTo error_Renamed
		Dim intIOption As Short
		Dim intIPrec As Short
		Dim intReturn As System.Windows.Forms.DialogResult
		Dim iYear As Integer

		'Validate and set intIPrec
		If EffPrecOption0.Checked = True Then
			intIPrec = 0
		ElseIf EffPrecOption1.Checked = True Then 
			intIPrec = 1
		ElseIf EffPrecOption2.Checked = True Then 
			intIPrec = 2
		ElseIf EffPrecOption3.Checked = True Then 
			If VB.Val(EffPrecParam1TextBox.Text) > 0 Then
				intIPrec = 3
			Else
				MyMsgBoxPrompt = "Invalid maximum daily precipitation value."
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "Parameter Not Valid"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		ElseIf EffPrecOption4.Checked = True Then 
			If VB.Val(EffPrecParam1TextBox.Text) > 0 Then
				intIPrec = 4
			Else
				MyMsgBoxPrompt = "Invalid daily precipitation fraction value."
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "Parameter Not Valid"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		ElseIf EffPrecOption5.Checked = True Then 
			If VB.Val(EffPrecParam1TextBox.Text) > 0 And VB.Val(EffPrecParam2TextBox.Text) > 0 And VB.Val(EffPrecParam3TextBox.Text) > 0 Then
				intIPrec = 5
			Else
				MyMsgBoxPrompt = "Invalid effective precipitation curve number."
				MyMsgBoxStyle = MsgBoxStyle.Critical
				MyMsgBoxTitle = "Parameter Not Valid"
				MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Exit Sub
			End If
		Else
			intIPrec = -999
		End If

		'Validate and set intIOption
		If CUCalcOption2.Checked = True Then 
			intIOption = 2 
		ElseIf CUCalcOption1.Checked = True Then 
			intIOption = 1
		ElseIf CUCalcOption5.Checked = True Then 
			intIOption = 5
		Else
			intIOption = -999
		End If

		If intIPrec > 0 Then
			If ioption = 1 Then
				If pptfile = "" Then
					MyMsgBoxPrompt = "Monthly precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
					MyMsgBoxStyle = MsgBoxStyle.Critical
					MyMsgBoxTitle = "Missing file."
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					Exit Sub
				End If
			ElseIf ioption = 5 Then 
				If pdyfile = "" Then
					MyMsgBoxPrompt = "Daily precipitation file missing in scenario (RCU) file.  Correct before changing effective precipitation method."
					MyMsgBoxStyle = MsgBoxStyle.Critical
					MyMsgBoxTitle = "Missing file."
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					Exit Sub
				End If
			End If
		End If
		
		'Validate and set intInpBegYr and intInpEndYr
		If Not Integer.TryParse(txtInpBegYr.Text, iYear) Then
			MsgBox("Error: Invalid start year.")
			Exit Sub
		ElseIf Not Integer.TryParse(txtInpEndYr.Text, iYear) Then 
			MsgBox("Error: Invalid end year.")
			Exit Sub
		ElseIf Integer.Parse(txtInpBegYr.Text) < intRecBegYr Or Integer.Parse(txtInpBegYr.Text) > intRecEndYr Then 
			MsgBox("Analysis period start year must be within the available record years.")
			Exit Sub
		ElseIf Integer.Parse(txtInpEndYr.Text) < intRecBegYr Or Integer.Parse(txtInpEndYr.Text) > intRecEndYr Then 
			MsgBox("Analysis period end year must be within the available record years.")
			Exit Sub
		ElseIf Integer.Parse(txtInpBegYr.Text) > Integer.Parse(txtInpEndYr.Text) Then 
			MsgBox("Analysis period start year must be earlier than analysis period end year.")
			Exit Sub
		End If
		
		CommonDialog1Save.Filter = "Model Control Options (*.ccu)|*.ccu|All Files (*.*)|*.*"
		CommonDialog1Save.FilterIndex = 1
' Loop target: a reserved name or a False flgReplace returns here to show the dialog again with an
' empty name.
TryAgain: 
		CommonDialog1Save.FileName = ""
		CommonDialog1Save.InitialDirectory = datapath
		CommonDialog1Save.Title = "Save CU Input Filelist"
		' Overwrite prompting is off in the dialog; what happens next is decided by the flgReplace
		' value checked after SaveAs.
		CommonDialog1Save.OverwritePrompt = False
		
		intReturn = CommonDialog1Save.ShowDialog()
		' Cancel returns without writing anything, and the form stays open.
		If intReturn = Windows.Forms.DialogResult.Cancel Then
			If Err.Number = cdlCancel Then Exit Sub
			If Err.Number > 0 Then MsgBox("Error - " & Err.Description)
			Exit Sub
		End If
		' The chosen name goes through the same ReserveCheck as in Load; flgFN equal to 1 sends
		' the user back to the dialog.
		ReserveCheck(CommonDialog1Save.FileName)
		If flgFN = 1 Then
			MsgBox("Reserved Filename - Select a different filename.")
			GoTo TryAgain
		End If
		
		ExistingFile = ccufile
		NewFileName = CommonDialog1Save.FileName
		SaveAs(ExistingFile, NewFileName)
		If flgReplace = False Then GoTo TryAgain
		' ccufile is switched before SaveCCUfile, so the scenfl value passed to the scenario save
		' dialog is the new name.
		ccufile = NewFileName
		
		SaveCCUfile()
		
		If My.Computer.FileSystem.FileExists("temporar") Then My.Computer.FileSystem.DeleteFile("temporar")
		
		Me.Close()
		Exit Sub
error_Renamed: 
		If Err.Number = cdlCancel Then Exit Sub
		If Err.Number > 0 Then MsgBox("Error - " & Err.Description)
	End Sub
	
	''' <summary>
	''' Tab indexes start at 1 and the frame array at 0, hence the -1: the second tab (Index 2)
	''' shows fraTabclim(1).
	''' </summary>
	Private Sub TabStripclim_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TabStripclim.ClickEvent
		fraTabclim(TabStripclim.SelectedItem.Index - 1).BringToFront() 
	End Sub
	
	''' <summary>
	''' Setting Cancel keeps focus in the box. An out-of-range or non-numeric start year is replaced
	''' by the first record year. Example: record 1950-2010, entering 2020 shows the message and
	''' resets the box to 1950.
	''' </summary>
	Private Sub txtInpBegYr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInpBegYr.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim iYear As Integer
		If Integer.TryParse(txtInpBegYr.Text, iYear) Then
			Select Case iYear
				Case Is < intRecBegYr
					Cancel = True
					MsgBox("Analysis period start year must be within the available record years. Value reset.")
					txtInpBegYr.Text = CStr(intRecBegYr)
				Case Is > intRecEndYr
					Cancel = True
					MsgBox("Analysis period start year must be within the available record years. Value reset.")
					txtInpBegYr.Text = CStr(intRecBegYr)
				Case Else
					'valid information
			End Select
		Else
			Cancel = True
			MsgBox("Invalid analysis period start year. Value reset.")
			txtInpBegYr.Text = CStr(intRecBegYr)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	''' <summary>
	''' Mirrors the start-year check, but a bad value is reset to the last record year.
	''' </summary>
	Private Sub txtInpEndYr_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles txtInpEndYr.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim iYear As Integer
		If Integer.TryParse(txtInpEndYr.Text, iYear) Then
			Select Case iYear
				Case Is < intRecBegYr
					Cancel = True
					MsgBox("Analysis period end year must be within the available record years. Value reset.")
					txtInpEndYr.Text = CStr(intRecEndYr)
				Case Is > intRecEndYr
					Cancel = True
					MsgBox("Analysis period end year must be within the available record years. Value reset.")
					txtInpEndYr.Text = CStr(intRecEndYr)
				Case Else
					'valid information
			End Select
		Else
			Cancel = True
			MsgBox("Invalid analysis period end year. Value reset.")
			txtInpEndYr.Text = CStr(intRecEndYr)
		End If
		eventArgs.Cancel = Cancel
	End Sub

	''' <summary>
	''' Writes the control file body and copies the form values into the shared settings. It needs
	''' file number 2 open for reading and file number 1 open for writing, and it closes both before
	''' opening the scenario save dialog.
	''' </summary>
	Sub SaveCCUfile()
		Dim str1 As String
				
		'** Copy comment lines
		Do 
			str1 = LineInput(2)
			If Mid(str1, 1, 1) <> "#" Then Exit Do
			PrintLine(1, str1)
		Loop 

		scencom1 = txtComent1.Text
		PrintLine(1, scencom1)
		scencom2 = txtComent2.Text
		PrintLine(1, scencom2)
		scencom3 = txtComent3.Text
		PrintLine(1, scencom3)
		
		'Set variables for printing
		intInpBegYr = CShort(txtInpBegYr.Text) ' scenario beginning year
		intInpEndYr = CShort(txtInpEndYr.Text) ' scenario ending year
		' ioption and iprec change only when an option is checked; with none checked they keep
		' their loaded values.
		If CUCalcOption2.Checked = True Then
			ioption = 2 ' consumptive use calc option
		ElseIf CUCalcOption1.Checked = True Then 
			ioption = 1 ' consumptive use calc option
		ElseIf CUCalcOption5.Checked = True Then 
			ioption = 5 ' consumptive use calc option
		Else
			'UNKNOWN ERROR - IOPTION
		End If
		If EffPrecOption0.Checked = True Then
			iprec = 0 'eff precip option
		ElseIf EffPrecOption1.Checked = True Then 
			iprec = 1 'eff precip option
		ElseIf EffPrecOption2.Checked = True Then 
			iprec = 2 'eff precip option
		ElseIf EffPrecOption3.Checked = True Then 
			iprec = 3 'eff precip option
			' cn is set only for methods 3 to 5; for methods 0 to 2 it keeps its previous
			' contents, which are not written to the file.
			cn(1) = CSng(VB.Val(EffPrecParam1TextBox.Text)) 'max daily precip for method 3
		ElseIf EffPrecOption4.Checked = True Then 
			iprec = 4 'eff precip option
			cn(1) = CSng(VB.Val(EffPrecParam1TextBox.Text)) 'precip fraction for method 4
		ElseIf EffPrecOption5.Checked = True Then 
			iprec = 5 'eff precip option
			cn(1) = CSng(VB.Val(EffPrecParam1TextBox.Text)) 'curve numbers for method 5
			cn(2) = CSng(VB.Val(EffPrecParam2TextBox.Text)) 'curve numbers for method 5
			cn(3) = CSng(VB.Val(EffPrecParam3TextBox.Text)) 'curve numbers for method 5
		Else
			'UNKNOWN ERROR - IPREC
		End If
		
		' TAB(n) moves output to column n, so values start at fixed columns and each description
		' starts at column 40.
		PrintLine(1, intInpBegYr, TAB(7), intInpEndYr, TAB(40), "- nyr1, nyr2 - begin year, end year of simulation")
		PrintLine(1, Trim(Str(ioption)), TAB(40), "- flag1 - consumptive use option (1=BC, 2=""other uses"", 3=PM, 4=Hargreaves, 5=ASCE Standardized Penman-Monteith)")
		Select Case iprec
			Case 0, 1, 2
				PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
			Case 3, 4
				' Str adds a leading space for non-negative numbers, which Trim removes. Example:
				' iprec 5 with curve numbers 60, 75 and 90 writes '5' at column 1 and '60', '75',
				' '90' at columns 5, 13 and 21.
				PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
			Case 5
				PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(13), Trim(Str(cn(2))), TAB(21), Trim(Str(cn(3))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
			Case Else
				PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
		End Select
		' iclim is not editable on this form; its loaded value is written back unchanged.
		PrintLine(1, Trim(Str(iclim)), TAB(40), "- iclim - model analysis type (0=climate station scenario (unit CU), 1=structure scenario)")
		
		FileClose(1)
		FileClose(2)

		' The scenario save dialog gets the file name through the shared scenfl and is shown
		' modally, so this method returns only after that dialog closes.
		scenfl = ccufile
		frmScenSave.ShowDialog() 
	End Sub
End Class
