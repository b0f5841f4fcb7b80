' Shows a structure scenario's control options from the globals read out of its CCU file, lets the
' user change them, and writes them back as a new control file. Load copies some globals into TMP*
' working values, sets each control from its flag, and falls back to a lower flag when an input
' file that flag needs is absent from the RCU list. mnuSave_Click validates the choices. It then
' calls Save or SaveAs to prepare files 1 and 2, and SaveCCUfile writes the records and updates
' the globals. mnuSaveAs_Click sets SaveAsFileName only while it calls mnuSave_Click. The
' Initializing flag marks the span in which Load, not the user, is setting the options.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Loads the form in a fixed order: layout, the TMP* copies, text fields, supply and drain
	''' options, CU and precipitation methods, the structure and crop lists, fill and output
	''' options. The crop combos must be filled before the subirrigated crops are shown in them. A
	''' runtime error skips to WinLoadErr, so the steps after the failing one do not run.
	''' </summary>
	Public Sub frmStrucControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any runtime error below jumps to WinLoadErr.
        On Error GoTo WinLoadErr

        Dim index As Short
        Dim u As Short

		' Set before any Checked value changes, because each change raises the option handlers
		' while the form is still loading. It is cleared only at the end of a load that finishes.
		Initializing = True
        ComingFromCropDist = False
		' ReserveCheck reports through flgFN. A value of 1 means the current control file name is
		' reserved, so plain Save is disabled and only Save As can write the options.
		Call ReserveCheck(ccufile)

		If flgFN = 1 Then mnuSave.Enabled = False

        ' Fixed form and tab strip heights that the tab panels below are sized to fit.
        Me.Height = 380
		TabStrip1.Height = 300

        ' The form works on these copies. SaveCCUfile writes TMPipresim, the three is values,
        ' TMPiprytsm, TMPismcar, TMPidaily and TMPiwrad back into the globals. iwatsup and ismsw
        ' are instead rebuilt from the controls.
        TMPiwatsup = iwatsup
        TMPidaily = idaily
		TMPiwrad = iwrad
		TMPiprytsm = iprytsm
		TMPipresim = ipresim
		TMPis1 = is1
		TMPis2 = is2
		TMPis3 = is3
		TMPismsw = ismsw
		TMPismcar = ismcar

        Dim myPic As System.Windows.Forms.Panel
        ' Every tab panel gets the same bounds so they stack in one place, and bringing the selected
        ' tab's panel to the front shows that tab. With y = 80 and height 250 the panels end at 330,
        ' inside the 380 form height.
        For index = 0 To fraTab.Count - 1
            myPic = fraTab.Item(index)
            myPic.SetBounds(12, 80, 535, 250)
            myPic = Nothing
        Next index

        ' Tab indexes start at 1 and the panel collection at 0, so tab 1 shows fraTab(0).
        fraTab.Item(TabStrip1.SelectedItem.Index - 1).BringToFront()

        txtComment1.Text = scencom1
        txtComment2.Text = scencom2
        txtComment3.Text = scencom3

        ' These record years are shown only as labels, and mnuSave_Click uses them as the bounds
        ' for the analysis years.
        Label1.Text = intRecBegYr.ToString
        Label2.Text = intRecEndYr.ToString

        txtInpBegYr.Text = intInpBegYr.ToString
        txtInpEndYr.Text = intInpEndYr.ToString

        ' The supply options are enabled only when both the DDH and IPY files are listed. With
        ' either missing they keep their designer state.
        If ddhfile <> "" And ipyfile <> "" Then
            optionWatSupYes.Enabled = True
            optionWatSupNo.Enabled = True
            optionWatRtYes.Enabled = True
            optionWatRtNo.Enabled = True
            optionGWYes.Enabled = True
            optionGWNo.Enabled = True

            chkSM.Enabled = True
            If TMPismsw = 0 Then
                chkSM.CheckState = System.Windows.Forms.CheckState.Unchecked
                cmdEditSM.Enabled = False
            Else
                chkSM.CheckState = System.Windows.Forms.CheckState.Checked
                cmdEditSM.Enabled = True
            End If
        End If

        ' A supply flag of 0, or any value other than 1, 2 or 4, leaves the supply radios as
        ' designed.
        If TMPiwatsup = 1 Then optionWatSupYes.Checked = True
        ' Flag 2 needs the DDR file. Without it the No radio for water rights is checked, so on
        ' save SaveCCUfile derives iwatsup 1, as the warning says. For example, supply Yes with
        ' water rights No and groundwater not Yes gives 1.
        If TMPiwatsup = 2 Then
            optionWatSupYes.Checked = True
            If ddrfile = "" Then
                optionWatRtNo.Checked = True
                cmdDailyProcessingSwitch.Enabled = False
                MsgBox("Warning: Water supply flag (ISUPLY) found in CCU file changed from 2 to 1 because water rights file (*.DDR) is missing from the input file list (*.RCU)", vbOKOnly)
            Else
                optionWatRtYes.Checked = True
                cmdDailyProcessingSwitch.Enabled = True
            End If
        End If
        ' Flag 4 checks both the supply Yes and groundwater Yes radios. SaveCCUfile then derives
        ' 4, unless water rights Yes is also checked, since that case is tested first.
        If TMPiwatsup = 4 Then
            optionWatSupYes.Checked = True
            optionGWYes.Checked = True
            optionGWNo.Checked = False
        End If

        ' Drain flags 1 and 2 need the DRA file. Without it, or when the flag is out of range,
        ' Drain0 is checked, and SaveCCUfile then writes idrain 0.
        Select Case idrain
            Case 0
                Drain0RadioButton.Checked = True
            Case 1
                If drafile = "" Then
                    MsgBox("Warning: IDRAIN flag found in CCU file changed from 1 to 0 because drain/tailwater file (*.DRA) is missing from the input file list (*.RCU)", vbOKOnly)
                    Drain0RadioButton.Checked = True
                Else
                    Drain1RadioButton.Checked = True
                End If
            Case 2
                If drafile = "" Then
                    MsgBox("Warning: IDRAIN flag found in CCU file changed from 2 to 0 because drain/tailwater file (*.DRA) is missing from the input file list (*.RCU)", vbOKOnly)
                    Drain0RadioButton.Checked = True
                Else
                    Drain2RadioButton.Checked = True
                End If
            Case Else
                MsgBox("Warning: Illegal IDRAIN flag found in CCU file.  Changed to 0.", vbOKOnly)
                Drain0RadioButton.Checked = True
        End Select

        ' Both CU methods start disabled and unchecked, and only the one matching ioption is
        ' re-enabled. The user therefore cannot switch the CU method here. With ioption 2 neither
        ' is checked, and SaveCCUfile keeps ioption as loaded.
        CUCalcOption1.Enabled = False
        CUCalcOption1.Checked = False
        CUCalcOption5.Enabled = False
        CUCalcOption5.Checked = False
        Select Case ioption
            Case 2
                'nothing to do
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

        ' All six precipitation methods are reset first, so only those enabled below can be
        ' chosen.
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

        ' Only iclim 1 is handled. Every other value reports an internal error state.
        Select Case iclim  'Climate Option
            Case 1
                ' With ioption 1 only methods 0 to 2 are enabled. A loaded iprec of 3, 4 or 5 is
                ' still checked on its disabled button, and a warning is shown, so the user must
                ' pick one of the enabled methods.
                Select Case ioption
                    Case 1
                        EffPrecOption0.Enabled = True
                        EffPrecOption1.Enabled = True
                        EffPrecOption2.Enabled = True
                        Select Case iprec  'Effective Precipitation Option
                            Case 0
                                EffPrecOption0.Checked = True
                            Case 1
                                EffPrecOption1.Checked = True
                            Case 2
                                EffPrecOption2.Checked = True
                            Case 3
                                EffPrecOption3.Checked = True
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.", vbOKOnly)
                            Case 4
                                EffPrecOption4.Checked = True
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.", vbOKOnly)
                            Case 5
                                EffPrecOption5.Checked = True
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid with this CU method (IOPTION=" & CStr(ioption) & "). Please select a valid effective precipitation method.", vbOKOnly)
                            Case Else
                                MsgBox("Warning: The effective precipitation method (IPREC=" & CStr(iprec) & ") is invalid. Please select a valid effective precipitation method.", vbOKOnly)
                        End Select
                    ' ioption 2, 3 and 4 reach these branches only as internal error states for a
                    ' structure scenario.
                    Case 2
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=2]")
                        Stop
                    Case 3
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=3]")
                        Stop
                    Case 4
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=4]")
                        Stop
                    ' With ioption 5 all six methods are enabled and any iprec from 0 to 5 is
                    ' shown.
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
                                MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.iprec=invalid]")
                                Stop
                        End Select
                    Case Else
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=invalid]")
                        Stop
                End Select
            Case Else
                MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.iclim=invalid]")
                Stop
        End Select

        ' The items are listed in structure order from 1 to NumStr. The first 12 characters of
        ' each item serve as the structure ID, both when matching here and when saving.
        For u = 1 To NumStr
            FourWBCombo.Items.Add(Str_IDName(u))
        Next u

        ' An inpsum other than 0 or 1 leaves both radios unchecked, and SaveCCUfile then writes 0.
        If inpsum = 1 Then
            optionBasicInpSum.Checked = False
            optionDetailInpSum.Checked = True
        ElseIf inpsum = 0 Then
            optionBasicInpSum.Checked = True
            optionDetailInpSum.Checked = False
        End If


        ' With no water supply only output level 1 is offered. Otherwise iout1 picks the level
        ' radio and whether the single-structure budget controls are used.
        If TMPiwatsup = 0 Then
            Option1.Enabled = True
            Option1.Checked = True
            Option2.Enabled = False
            Option3.Enabled = False
        Else
            Option1.Enabled = True
            Option2.Enabled = True
            Option3.Enabled = True

            Select Case iout1
                Case 1
                    Option1.Checked = True
                    FourWBCheck.Checked = False
                    FourWBCheck.Enabled = False
                    FourWBCombo.Enabled = False

                Case 2
                    Option2.Checked = True
                    FourWBCheck.Checked = False
                    FourWBCheck.Enabled = False
                    FourWBCombo.Enabled = False

                Case 3
                    Option3.Checked = True
                    FourWBCheck.Checked = False
                    ' Level 3 preselects the first structure but keeps the list disabled until the
                    ' user ticks FourWBCheck.
                    FourWBCombo.SelectedIndex = 0
                    FourWBCombo.Enabled = False

                Case 4
                    Option3.Checked = True
                    FourWBCheck.Checked = True

                    With FourWBCombo
                        .Enabled = True
                        .SelectedIndex = 0
                        ' The loop does not stop at a match, so the last item whose ID equals
                        ' s4WBStrID is selected. For example, the item "ABC123      Some Ditch"
                        ' trims to "ABC123". With no match the first structure stays selected.
                        For index = 0 To .Items.Count - 1
                            If Trim(Mid(VB6.GetItemString(FourWBCombo, index), 1, 12)) = Trim(s4WBStrID) Then
                                .SelectedIndex = index
                            End If
                        Next index
                    End With

                Case Else
                    Option1.Checked = True
                    FourWBCheck.Checked = False
                    FourWBCheck.Enabled = False
                    FourWBCombo.Enabled = False
            End Select
        End If

        ' Each combo starts with a blank item. A blank choice means no crop in that slot, and
        ' SaveCCUfile skips blank slots.
        With Combo1.Items
            .Clear()
            .Add("")
        End With
        With Combo2.Items
            .Clear()
            .Add("")
        End With
        With Combo3.Items
            .Clear()
            .Add("")
        End With
        With Combo4.Items
            .Clear()
            .Add("")
        End With
        With Combo5.Items
            .Clear()
            .Add("")
        End With

        Dim eachCropName As String
        Dim eachCropNum As String
        Dim I As Short
        ' The crop list comes from the KBC data for ioption 1 and from the KPM data for ioption 5.
        ' For any other ioption, or when the list cannot be read, the combos hold only the blank
        ' item.
        Select Case ioption
            Case 0

            Case 1
                If GetCropListFromKBCfile() = False Then

                Else

                    eachCropName = ""
                    eachCropNum = ""

                    ' ParseCropName is called with "." to split each cropdata entry into a name
                    ' part and a number part. It returns False when the entry cannot be split that
                    ' way, and such entries are skipped.
                    For I = 1 To intKBCcount
                        If ParseCropName(cropdata(I), ".", eachCropName, eachCropNum) = True Then
                            ' For ioption 1 only entries whose number part is "tr21", in any case,
                            ' are offered. The names are lowercased and trimmed so that they match
                            ' what SaveCCUfile compares.
                            If Trim(eachCropNum.ToLower) = "tr21" Then
                                Combo1.Items.Add(Trim(eachCropName.ToLower))
                                Combo2.Items.Add(Trim(eachCropName.ToLower))
                                Combo3.Items.Add(Trim(eachCropName.ToLower))
                                Combo4.Items.Add(Trim(eachCropName.ToLower))
                                Combo5.Items.Add(Trim(eachCropName.ToLower))
                            End If
                        End If
                    Next

                End If

            Case 2

            Case 3

            Case 4

            Case 5
                ' For ioption 5 every parsable KPM entry is offered, whatever its number part.
                If GetCropListFromKPMfile() = False Then

                Else

                    eachCropName = ""
                    eachCropNum = ""

                    ' GetCropListFromKPMfile fills cropdata and counts the crops in intKPMcount.
                    For I = 1 To intKPMcount
                        If ParseCropName(cropdata(I), ".", eachCropName, eachCropNum) = True Then
                            Combo1.Items.Add(Trim(eachCropName.ToLower))
                            Combo2.Items.Add(Trim(eachCropName.ToLower))
                            Combo3.Items.Add(Trim(eachCropName.ToLower))
                            Combo4.Items.Add(Trim(eachCropName.ToLower))
                            Combo5.Items.Add(Trim(eachCropName.ToLower))
                        End If
                    Next

                End If

            Case Else

        End Select

        ' Any imiss2 outside 0 to 5 is shown as no fill and is then saved as 0.
        Select Case imiss2
            Case 0
                FillNoneRadioButton.Checked = True
            Case 1
                FillAggrStrRadioButton.Checked = True
            Case 2
                FillAllRadioButton.Checked = True
            Case 3
                FillClimDiv0RadioButton.Checked = True
            Case 4
                FillClimOnlyRadioButton.Checked = True
            Case 5
                FillDiv0RadioButton.Checked = True
            Case Else
                FillNoneRadioButton.Checked = True
        End Select

        ' iflood counts the subirrigated crops held in strRepCrop(1) onward. Each stored full name
        ' is shown in its combo as its lowercased name part. Only the first five slots are shown,
        ' and an empty slot leaves its combo blank.
        If iflood = 0 Then
            SubIrrCheckBox.Checked = False
        Else
            SubIrrCheckBox.Checked = True

            If strRepCrop(1) <> "" Then
                Dim strCropName As String = ""
                Dim strCropNum As String = ""
                If ParseCropName(strRepCrop(1), ".", strCropName, strCropNum) = True Then
                    Combo1.Text = Trim(strCropName.ToLower)
                End If
            End If

            If strRepCrop(2) <> "" Then
                Dim strCropName As String = ""
                Dim strCropNum As String = ""
                If ParseCropName(strRepCrop(2), ".", strCropName, strCropNum) = True Then
                    Combo2.Text = Trim(strCropName.ToLower)
                End If
            End If

            If strRepCrop(3) <> "" Then
                Dim strCropName As String = ""
                Dim strCropNum As String = ""
                If ParseCropName(strRepCrop(3), ".", strCropName, strCropNum) = True Then
                    Combo3.Text = Trim(strCropName.ToLower)
                End If
            End If

            If strRepCrop(4) <> "" Then
                Dim strCropName As String = ""
                Dim strCropNum As String = ""
                If ParseCropName(strRepCrop(4), ".", strCropName, strCropNum) = True Then
                    Combo4.Text = Trim(strCropName.ToLower)
                End If
            End If

            If strRepCrop(5) <> "" Then
                Dim strCropName As String = ""
                Dim strCropNum As String = ""
                If ParseCropName(strRepCrop(5), ".", strCropName, strCropNum) = True Then
                    Combo5.Text = Trim(strCropName.ToLower)
                End If
            End If
        End If

        ' Any iddc other than 0 or 1 leaves Check2 in its designer state, and saving writes only 0
        ' or 1.
        If iddc = 1 Then
            Check2.CheckState = System.Windows.Forms.CheckState.Checked
        ElseIf iddc = 0 Then
            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        ' From here on the option handlers check the user's choices against the input files.
        Initializing = False

        Exit Sub

WinLoadErr:
        ' An error whose number equals cdlCancel is ignored. Any other error shows its
        ' description. In both cases the load steps after the failing one have not run.
        If Err.Number = cdlCancel Then
            'User hit Cancel button - do nothing
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
    ''' <summary>
    ''' Closes the form without writing anything.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()

    End Sub
	
	''' <summary>
	''' Passes the current control file to the input file information form through InpFile1.
	''' </summary>
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = ccufile
        frmInputFileInfo.Show()

    End Sub
	
	''' <summary>
	''' Prints the form's image through PrintForm1.
	''' </summary>
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        PrintForm1.Print()

	End Sub
	
	''' <summary>
	''' Validates in order: precipitation parameters, the required precipitation file, the analysis
	''' years, then the subirrigated crops. The first failure shows a message and leaves the form
	''' open with nothing written. Otherwise it prepares the files, writes them through SaveCCUfile
	''' and closes.
	''' </summary>
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        On Error GoTo WinLoadErr

        ' IetFlg is the number of the checked precipitation method, and CuOption the number of the
        ' checked CU method.
        Dim CuOption, IetFlg As Short

        'validate input
        If EffPrecOption0.Checked Then
            IetFlg = 0
        ElseIf EffPrecOption1.Checked Then
            IetFlg = 1
        ElseIf EffPrecOption2.Checked Then
            IetFlg = 2
        ElseIf EffPrecOption3.Checked Then
            ' Val reads the leading number of the text and gives 0 when there is none. For
            ' example, "0.5" passes, while "" or "abc" gives 0 and is rejected.
            If Val(EffPrecParam1TextBox.Text) > 0 Then
                IetFlg = 3
            Else
                MyMsgBoxPrompt = "Invalid maximum daily precipitation value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf EffPrecOption4.Checked Then
            If Val(EffPrecParam1TextBox.Text) > 0 Then
                IetFlg = 4
            Else
                MyMsgBoxPrompt = "Invalid daily precipitation fraction value."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        ElseIf EffPrecOption5.Checked Then
            ' The curve method needs all three parameters above zero. For example, 70, 80 and 0 is
            ' rejected.
            If Val(EffPrecParam1TextBox.Text) > 0 And Val(EffPrecParam2TextBox.Text) > 0 And Val(EffPrecParam3TextBox.Text) > 0 Then
                IetFlg = 5
            Else
                MyMsgBoxPrompt = "Invalid effective precipitation curve number."
                MyMsgBoxStyle = MsgBoxStyle.Critical
                MyMsgBoxTitle = "Parameter Not Valid"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                Exit Sub
            End If
        Else
            ' -999 marks that no method is checked. It skips the file check below, and SaveCCUfile
            ' then keeps iprec as loaded.
            IetFlg = -999
        End If

        If CUCalcOption1.Checked Then
            CuOption = 1
        ElseIf CUCalcOption5.Checked Then
            CuOption = 5
        Else
            CuOption = -999
        End If

        'Check to see if PPT file required but is missing
        If IetFlg > 0 Then
            ' The loaded ioption decides which file is needed: the monthly PPT file for method 1
            ' and the daily PDY file for method 5. Method 0 needs neither.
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


        ' CDbl raises on non-numeric text, and the error handler then shows it. For example, with
        ' record years 1950 to 2010, a start of 1940 fails the first test, and a start of 2000
        ' with an end of 1990 fails the third.
        If CDbl(txtInpBegYr.Text) < intRecBegYr Or CDbl(txtInpBegYr.Text) > intRecEndYr Then
            MsgBox("Analysis period start year must be within the available record years.", vbOKOnly)
        ElseIf CDbl(txtInpEndYr.Text) < intRecBegYr Or CDbl(txtInpEndYr.Text) > intRecEndYr Then
            MsgBox("Analysis period end year must be within the available record years.", vbOKOnly)
        ElseIf CDbl(txtInpBegYr.Text) > CDbl(txtInpEndYr.Text) Then
            MsgBox("Analysis period start year must be earlier than analysis period end year.", vbOKOnly)
        Else
            ' Subirrigation needs at least one non-blank crop slot.
            If SubIrrCheckBox.Checked Then
                If Combo1.Text = "" And Combo2.Text = "" And Combo3.Text = "" And Combo4.Text = "" And Combo5.Text = "" Then
                    MsgBox("At least one crop type must be specified if crop subirrigation is selected.", vbOKOnly)
                    Exit Sub
                End If
            End If

            ' Save and SaveAs prepare file 2 on the existing file and file 1 for output, and
            ' SaveCCUfile needs both open.
            ExistingFile = ccufile
            If SaveAsFileName = "" Then
                Save(ExistingFile)
            Else
                ' Save As writes the options to the file chosen in mnuSaveAs_Click, which then
                ' becomes the scenario's control file.
                NewFileName = SaveAsFileName
                SaveAs(ExistingFile, NewFileName)
                ' flgReplace False means the replacement was declined. Nothing is written, and
                ' ccufile keeps its old name.
                If flgReplace = False Then Exit Sub
                ccufile = NewFileName
            End If


            ' Writing closes both files, so the scratch file "temporar" in the current directory
            ' can be deleted after it.
            Call SaveCCUfile()

            If My.Computer.FileSystem.FileExists("temporar") Then
                My.Computer.FileSystem.DeleteFile("temporar")
            End If

            ' Close is reached only after a full write. The frmScenSave dialog opened by
            ' SaveCCUfile is modal, so it has already returned.
            Me.Close()
        End If


        Exit Sub

WinLoadErr:
        ' Same handling as in Load. The form stays open after a reported error.
        If Err.Number = cdlCancel Then
            'User hit Cancel button - do nothing
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub

    ''' <summary>
    ''' Save As: asks for the new control file name, then checks and writes the options through
    ''' mnuSave_Click. A reserved name asks again.
    ''' </summary>
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        ' The file dialog's filter lists CCU files first and selects them.
        CommonDialog1Save.Filter = "Model Control Options (*.ccu)|*.ccu|All Files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        ' The loop repeats until the chosen name passes ReserveCheck with flgFN 0. Cancel leaves
        ' without saving.
        Do
            CommonDialog1Save.FileName = ""
            CommonDialog1Save.InitialDirectory = datapath
            CommonDialog1Save.Title = "Save Model Control Options"
            ' SaveAs asks before replacing an existing file.
            CommonDialog1Save.OverwritePrompt = False
            If CommonDialog1Save.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            ReserveCheck(CommonDialog1Save.FileName)
            If flgFN = 0 Then Exit Do
            MsgBox("Reserved Filename - Select a different filename.")
        Loop

        ' The name is held only while mnuSave_Click runs. It is cleared even when validation stops
        ' the save, so a later plain Save writes to ccufile.
        SaveAsFileName = CommonDialog1Save.FileName
        mnuSave_Click(eventSender, eventArgs)
        SaveAsFileName = ""
    End Sub

    ''' <summary>
    ''' Writes the structure scenario's control file from the form's controls and the working
    ''' values (TMP*) that the soil moisture and daily processing options hold, updating the
    ''' globals to match. File 2 must be open on the old file and file 1 for output; both are
    ''' closed here. The record order is the one openscen reads.
    ''' </summary>
    Sub SaveCCUfile()
        ' Each record is written as a value, a tab to column 40 and a description. The record
        ' order follows the order in which openscen reads them.
        Dim str1 As String
        Dim I As Short
        Dim eachCropName As String = ""
        Dim eachCropNum As String = ""

        '** Copy comment lines
        Do
            ' Leading lines that begin with # are copied as they are. The first line without #
            ' ends the copy and is not written, and the three comment lines from the text boxes
            ' replace it. An empty line also ends the copy.
            str1 = LineInput(2)
            If Mid(str1, 1, 1) <> "#" Then Exit Do
            PrintLine(1, str1)
        Loop

        scencom1 = txtComment1.Text
        PrintLine(1, scencom1)
        scencom2 = txtComment2.Text
        PrintLine(1, scencom2)
        scencom3 = txtComment3.Text
        PrintLine(1, scencom3)

        ' The years were checked with CDbl in mnuSave_Click. CShort rounds a fractional year to
        ' even, so "1995.5" becomes 1996.
        intInpBegYr = CShort(txtInpBegYr.Text)
        intInpEndYr = CShort(txtInpEndYr.Text)
        ' If neither CU method is checked, ioption keeps its loaded value.
        If CUCalcOption1.Checked Then
            ioption = 1
        ElseIf CUCalcOption5.Checked Then
            ioption = 5
        End If
        ' Only methods 3 to 5 update cn, and methods 3 and 4 update only cn(1). If no method is
        ' checked, iprec stays as loaded.
        If EffPrecOption0.Checked Then
            iprec = 0
        ElseIf EffPrecOption1.Checked Then
            iprec = 1
        ElseIf EffPrecOption2.Checked Then
            iprec = 2
        ElseIf EffPrecOption3.Checked Or EffPrecOption4.Checked Then
            If EffPrecOption3.Checked Then iprec = 3 Else iprec = 4
            cn(1) = CSng(Val(EffPrecParam1TextBox.Text))
        ElseIf EffPrecOption5.Checked Then
            iprec = 5
            cn(1) = CSng(Val(EffPrecParam1TextBox.Text))
            cn(2) = CSng(Val(EffPrecParam2TextBox.Text))
            cn(3) = CSng(Val(EffPrecParam3TextBox.Text))
        End If

        ' For example, 1990 and 2005 give "1990  2005" with the description from column 40.
        PrintLine(1, intInpBegYr, TAB(7), intInpEndYr, TAB(40), "- nyr1, nyr2 - begin year, end year of simulation")
        PrintLine(1, Trim(Str(ioption)), TAB(40), "- flag1 - consumptive use option (1=BC, 2=""other uses"", 3=PM, 4=Hargreaves, 5=ASCE Standardized Penman-Monteith)")
        ' Methods 3 and 4 add cn(1) at column 5. Method 5 adds cn(1), cn(2) and cn(3) at columns
        ' 5, 13 and 21.
        Select Case iprec
            Case 3, 4
                PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case 5
                PrintLine(1, Trim(Str(iprec)), TAB(5), Trim(Str(cn(1))), TAB(13), Trim(Str(cn(2))), TAB(21), Trim(Str(cn(3))), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
            Case Else
                PrintLine(1, Trim(Str(iprec)), TAB(40), "- rn_xco - monthly precipitation method (0=none, 1=SCS monthly method, 2=USBR monthly method, 3=total daily max, 4=fraction of total daily, 5=SCS NEH)")
        End Select
        PrintLine(1, Trim(Str(iclim)), TAB(40), "- iclim - model analysis type (0=climate station scenario (unit CU), 1=structure scenario)")

        ' The order of tests matters. No supply gives 0. Then water rights Yes gives 2 and
        ' groundwater Yes gives 4, and anything else gives 1.
        If optionWatSupNo.Checked Then
            iwatsup = 0
        ElseIf optionWatRtYes.Checked Then
            iwatsup = 2
        ElseIf optionGWYes.Checked Then
            iwatsup = 4
        Else
            iwatsup = 1
        End If
        PrintLine(1, Trim(Str(iwatsup)), TAB(40), "- isuply - water supply option (0=none (PCU only), 1=water supply limited by structure, 2=water rights considered, 4=ground water)")
        If optionDetailInpSum.Checked Then inpsum = 1 Else inpsum = 0
        PrintLine(1, Trim(Str(inpsum)), TAB(40), "- sout - type of input summary (*.sum) output file (0 = basic, 1 = detailed)")

        ' Soil moisture: 1 is user initialized and 2 a presimulation, which openscen reads back as
        ' ismsw 1 with ipresim 1.
        If chkSM.CheckState = System.Windows.Forms.CheckState.Checked Then ismsw = 1 Else ismsw = 0
        ipresim = TMPipresim
        is1 = TMPis1
        is2 = TMPis2
        is3 = TMPis3
        iprytsm = TMPiprytsm
        ismcar = TMPismcar
        ' The written value is ismsw × (1 + ipresim). For example, ismsw 1 with ipresim 1 gives 2,
        ' ismsw 1 with ipresim 0 gives 1, and ismsw 0 always gives 0.
        PrintLine(1, Trim(Str(ismsw * (1 + ipresim))), TAB(40), "- ism - consider soil moisture (0=do not consider soil mosture, 1=consider-user initialized, 2=consider-run presimulation to initialize)")
        ' Each fraction is written with two decimals, so 0.5 becomes "0.50".
        PrintLine(1, Format(is1, "0.00") & " " & Format(is2, "0.00") & " " & Format(is3, "0.00"), TAB(40), "- initial soil moisture content for senior, junior, other parcels (fraction of capacity for each type)")
        PrintLine(1, Trim(Str(iprytsm)), TAB(40), "- iprytsm - operate soil moisture (0=by proration, 1=by priority)")
        PrintLine(1, Trim(Str(ismcar)), TAB(40), "- ismcar - default annual carry over soil moisture coefficient (fraction)")

        ' Output level 4 is level 3 plus the land-category water budget of one structure, whose ID
        ' follows the level.
        If Option2.Checked Then
            iout1 = 2
        ElseIf Option3.Checked Then
            iout1 = 3
        Else
            iout1 = 1
        End If
        ' Level 4 is possible only from level 3 with FourWBCheck ticked. The ID is the first 12
        ' characters of the chosen item, trimmed.
        If iout1 = 3 And FourWBCheck.Checked Then
            iout1 = 4
            s4WBStrID = Trim(Mid(FourWBCombo.Text, 1, 12))
        End If
        ' For example, level 4 for structure ABC123 is written as "4 ABC123".
        If iout1 = 4 Then str1 = "4 " & s4WBStrID Else str1 = Trim(Str(iout1))
        PrintLine(1, str1, TAB(40), "- typout - output report level (0=*.sum, 1=0 + *.cir, *.wsl, 2=1 + *swb, 3=2 + *.dwb, 4=3 + *.4wb)")

        ' Each subirrigated crop is written under the full name it was listed from.
        iflood = 0
        If SubIrrCheckBox.Checked Then
            ' The combos are read in order and blank ones are skipped, so the names are packed
            ' from slot 1. For example, with only Combo3 set, iflood is 1 and strRepCrop(1) holds
            ' that crop.
            For Each cboCrop As System.Windows.Forms.ComboBox In New System.Windows.Forms.ComboBox() {Combo1, Combo2, Combo3, Combo4, Combo5}
                If cboCrop.Text <> "" Then
                    iflood = iflood + 1
                    strRepCrop(iflood) = cboCrop.Text
                    ' The count matches the list the combos were filled from: intKPMcount for
                    ' ioption 5, otherwise intKBCcount.
                    For I = 1 To IIf(ioption = 5, intKPMcount, intKBCcount)
                        If ParseCropName(cropdata(I), ".", eachCropName, eachCropNum) Then
                            ' A later match replaces an earlier one. For ioption 1 only "tr21"
                            ' entries qualify. If nothing matches, the slot keeps the combo text.
                            If Trim(eachCropName.ToLower) = cboCrop.Text And (ioption <> 1 Or Trim(eachCropNum.ToLower) = "tr21") Then strRepCrop(iflood) = Trim(cropdata(I))
                        End If
                    Next I
                End If
            Next
        End If
        ' The count line is followed by one line per crop name, in slot order.
        PrintLine(1, Trim(Str(iflood)), TAB(40), "- iflood - number of subirrigated crops; if iflood>1 then read iflood lines of crop names")
        For I = 1 To iflood
            PrintLine(1, strRepCrop(I))
        Next I

        ' The checkbox can express only 0 or 1.
        If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then iddc = 1 Else iddc = 0
        PrintLine(1, Trim(Str(iddc)), TAB(40), "- ddscw - switch to create StateMod format output (0=no, 1=yes-in calendar year, 2=yes-in water year)")
        ' These values come unchanged from the TMP copies set in Load. iwrad is written as trimmed
        ' text.
        idaily = TMPidaily
        PrintLine(1, Trim(Str(idaily)), TAB(40), "- idaily - operate daily precprocessor (1=daily diversions w/ daily admin, 2=daily div w/ mo admin, 3=daily div w/ single admin, 4=mo div w/ mo admin, 5=mo div w/ single admin)")
        iwrad = Trim(TMPiwrad)
        PrintLine(1, iwrad, TAB(40), "- administration number for CU by priority")
        ' Any drain choice other than 1 or 2 is written as 0.
        If Drain1RadioButton.Checked Then
            idrain = 1
        ElseIf Drain2RadioButton.Checked Then
            idrain = 2
        Else
            idrain = 0
        End If
        PrintLine(1, Trim(Str(idrain)), TAB(40), "- idrain, consider supply from drains (0=no drain file, 1=use drain supply file, 2=use drain supply file with negative values allowed - special case only)")
        ' The mapping mirrors Load's imiss2 cases, and no fill radio checked gives 0.
        If FillAggrStrRadioButton.Checked Then
            imiss2 = 1
        ElseIf FillAllRadioButton.Checked Then
            imiss2 = 2
        ElseIf FillClimDiv0RadioButton.Checked Then
            imiss2 = 3
        ElseIf FillClimOnlyRadioButton.Checked Then
            imiss2 = 4
        ElseIf FillDiv0RadioButton.Checked Then
            imiss2 = 5
        Else
            imiss2 = 0
        End If
        PrintLine(1, Trim(Str(imiss2)), TAB(40), "- imiss, missing data fill options: 0=none, 1=Fill div using avg shortage, 2=Fill clim w/ hist avg & div w/ hist avg, 3=Fill clim w/ hist avg & div w/ 0, 4=Fill clim w/ hist avg & do not fill div, 5=Fill div w/ 0 & do not fill clim")

        ' Both files are closed here, after the last record. Callers must not write to them
        ' afterward.
        FileClose(1)
        FileClose(2)

        ' After Save As, ccufile already holds the new name, so frmScenSave is given the file that
        ' was just written.
        scenfl = ccufile
        frmScenSave.ShowDialog()
    End Sub

    ' The file chosen by Save As while mnuSave_Click writes to it; "" for a plain Save.
    Private SaveAsFileName As String = ""
End Class
