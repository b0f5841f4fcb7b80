Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmStrucControl
	Inherits System.Windows.Forms.Form
	
	Public Sub frmStrucControl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo WinLoadErr

        Dim Rching As Short
        Dim u As Short

		Initializing = True
        ComingFromCropDist = False
		Call ReserveCheck(ccufile)

		' When flgFN is 1 the save menu is disabled, so mnuSave_Click cannot run from the menu.
		If flgFN = 1 Then mnuSave.Enabled = False

        Me.Height = 380
		TabStrip1.Height = 300

        ' The working copies are what the rest of the load reads for water supply and soil
        ' moisture. The original globals are left untouched here.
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
        ' Every tab panel gets the same bounds so they stack in one place, and bringing panel 0 to
        ' the front shows the first tab. With y = 80 and height 250 the panels end at 330, inside
        ' the 380 form height.
        For Rching = 0 To fraTab.Count - 1
            myPic = fraTab.Item(Rching)
            myPic.SetBounds(12, 80, 535, 250)
            myPic = Nothing
        Next Rching

        fraTab.Item(0).BringToFront()

        txtComment1.Text = scencom1
        txtComment2.Text = scencom2
        txtComment3.Text = scencom3

        Label1.Text = intRecBegYr.ToString
        Label2.Text = intRecEndYr.ToString

        txtInpBegYr.Text = intInpBegYr.ToString
        txtInpEndYr.Text = intInpEndYr.ToString

        ' Water supply, water rights, groundwater and soil moisture controls are enabled only when
        ' both ddhfile and ipyfile are named. Otherwise they keep their designer state.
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

        If TMPiwatsup = 1 Then optionWatSupYes.Checked = True
        If TMPiwatsup = 2 Then
            optionWatSupYes.Checked = True
            ' ISUPLY 2 needs the water rights file. Without it the form shows "no water rights"
            ' and disables daily processing. The stored flag itself is not changed here.
            If ddrfile = "" Then
                optionWatRtNo.Checked = True
                cmdDailyProcessingSwitch.Enabled = False
                MsgBox("Warning: Water supply flag (ISUPLY) found in CCU file changed from 2 to 1 because water rights file (*.DDR) is missing from the input file list (*.RCU)", vbOKOnly)
            Else
                optionWatRtYes.Checked = True
                cmdDailyProcessingSwitch.Enabled = True
            End If
        End If
        If TMPiwatsup = 4 Then
            optionWatSupYes.Checked = True
            optionGWYes.Checked = True
            optionGWNo.Checked = False
        End If

        ' IDRAIN 1 and 2 need the drain/tailwater file. If it is missing, or the flag is outside 0
        ' to 2, the form shows 0 and the stored idrain is left as read.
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

        ' Both CU method buttons start cleared, so ioption 2 or any unlisted value leaves neither
        ' selected. mnuSave then sets CuOption to -999.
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

        ' All six effective precipitation buttons start disabled and unchecked, and only those
        ' valid for the CU method are enabled below. With ioption 1, a stored IPREC of 3 to 5 is
        ' still shown checked on a disabled button, so the user can see it and must pick 0, 1 or
        ' 2.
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

        ' Only climate option 1 is handled. Any other iclim, and ioption values 2 to 4 or out of
        ' range, are reported as internal errors and hit Stop.
        Select Case iclim  'Climate Option
            Case 1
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
                    Case 2
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=2]")
                        Stop
                    Case 3
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=3]")
                        Stop
                    Case 4
                        MsgBox("StateCUI Internal Code Error [frmStrucControl.Load.ioption=4]")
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

        For u = 1 To NumStr
            FourWBCombo.Items.Add(Str_IDName(u))
        Next u

        ' An inpsum other than 0 or 1 leaves both summary buttons as designed.
        If inpsum = 1 Then
            optionBasicInpSum.Checked = False
            optionDetailInpSum.Checked = True
        ElseIf inpsum = 0 Then
            optionBasicInpSum.Checked = True
            optionDetailInpSum.Checked = False
        End If


        ' With no water supply (ISUPLY 0), only the first output level is offered.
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
                    ' With NumStr = 0 the combo is empty, so setting SelectedIndex = 0 raises an
                    ' error. WinLoadErr then reports it and the rest of the load is skipped.
                    FourWBCombo.SelectedIndex = 0
                    FourWBCombo.Enabled = False

                Case 4
                    Option3.Checked = True
                    FourWBCheck.Checked = True

                    With FourWBCombo
                        .Enabled = True
                        .SelectedIndex = 0
                        ' Combo items are matched on their first 12 characters, trimmed, against
                        ' s4WBStrID. The last match wins; with no match, the first structure stays
                        ' selected.
                        For Rching = 0 To .Items.Count - 1
                            If Trim(Mid(VB6.GetItemString(FourWBCombo, Rching), 1, 12)) = Trim(s4WBStrID) Then
                                .SelectedIndex = Rching
                            End If
                        Next Rching
                    End With

                Case Else
                    Option1.Checked = True
                    FourWBCheck.Checked = False
                    FourWBCheck.Enabled = False
                    FourWBCombo.Enabled = False
            End Select
        End If

        ' Each subirrigation crop list starts with a blank item so "no crop" can be chosen. The
        ' save checks that not all five are blank.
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
        ' Only CU methods 1 and 5 fill the crop lists. Names are trimmed and lowercased so they
        ' match the text set from strRepCrop further down.
        Select Case ioption
            Case 0

            Case 1
                If GetCropListFromKBCfile() = False Then

                Else

                    eachCropName = ""
                    eachCropNum = ""

                    For I = 1 To intKBCcount
                        If ParseCropName(cropdata(I), ".", eachCropName, eachCropNum) = True Then
                            ' For method 1 only crops whose number part is "tr21" are listed,
                            ' compared trimmed and case-insensitively.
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
                If GetCropListFromKPMfile() = False Then

                Else

                    eachCropName = ""
                    eachCropNum = ""

                    ' This branch loops over the same cropdata and intKBCcount as the method 1
                    ' branch, after GetCropListFromKPMfile.
                    For I = 1 To intKBCcount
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

        ' An imiss2 outside 0 to 5 is shown as no gap filling.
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

        ' Any nonzero iflood is shown as subirrigation selected.
        If iflood = 0 Then
            SubIrrCheckBox.Checked = False
        Else
            SubIrrCheckBox.Checked = True

            ' strRepCrop(1) to (5) map to Combo1 to Combo5. Setting Text directly shows a stored
            ' crop even if it is not in the list.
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

        ' An iddc other than 0 or 1 leaves Check2 as designed.
        If iddc = 1 Then
            Check2.CheckState = System.Windows.Forms.CheckState.Checked
        ElseIf iddc = 0 Then
            Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        Exit Sub

WinLoadErr:
        ' Any error ends the load at the step that failed. Settings already applied stay on the
        ' form.
        If Err.Number = 32755 Then
            'User hit Cancel button - do nothing
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()

    End Sub
	
	Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = ccufile
        frmInputFileInfo.Show()

    End Sub
	
	Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        PrintForm1.Print()

	End Sub
	
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        On Error GoTo WinLoadErr

        Dim CuOption, IetFlg As Short

        'validate input
        If EffPrecOption0.Checked Then
            IetFlg = 0
        ElseIf EffPrecOption1.Checked Then
            IetFlg = 1
        ElseIf EffPrecOption2.Checked Then
            IetFlg = 2
        ElseIf EffPrecOption3.Checked Then
            ' Val returns 0 for text that does not start with a number, so blank or non-numeric
            ' parameters fail the "> 0" test and stop the save.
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
            ' Method 5 needs all three parameters to be positive.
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
            ' -999 means no effective precipitation button is checked. It also skips the
            ' precipitation file check below, because that check runs only for IetFlg > 0.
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


        ' CDbl raises an error on blank or non-numeric text, and WinLoadErr reports it. When any
        ' year check fails, a message is shown and the form stays open without saving.
        If CDbl(txtInpBegYr.Text) < intRecBegYr Or CDbl(txtInpBegYr.Text) > intRecEndYr Then
            MsgBox("Analysis period start year must be within the available record years.", vbOKOnly)
        ElseIf CDbl(txtInpEndYr.Text) < intRecBegYr Or CDbl(txtInpEndYr.Text) > intRecEndYr Then
            MsgBox("Analysis period end year must be within the available record years.", vbOKOnly)
        ElseIf txtInpBegYr.Text > txtInpEndYr.Text Then
            MsgBox("Analysis period start year must be earlier than analysis period end year.", vbOKOnly)
        Else
            ' Subirrigation needs at least one crop; this is checked only after the years pass.
            If SubIrrCheckBox.Checked Then
                If Combo1.Text = "" And Combo2.Text = "" And Combo3.Text = "" And Combo4.Text = "" And Combo5.Text = "" Then
                    MsgBox("At least one crop type must be specified if crop subirrigation is selected.", vbOKOnly)
                    Exit Sub
                End If
            End If

            ' The save writes ccufile through Save first and then calls SaveCCUfile, before the
            ' form closes.
            ExistingFile = ccufile
            Save(ExistingFile)


            Call SaveCCUfile()

            ' "temporar" is a relative path, so it is looked up in the current working directory.
            If My.Computer.FileSystem.FileExists("temporar") Then
                My.Computer.FileSystem.DeleteFile("temporar")
            End If

            Me.Close()
        End If


        Exit Sub

WinLoadErr:
        If Err.Number = 32755 Then
            'User hit Cancel button - do nothing
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
End Class
