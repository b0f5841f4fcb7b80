' Shows one crop's coefficient curve in a two-column grid and writes every crop's curve back to a
' coefficient file. The data comes from the shared arrays UserData1 (time step) and userdata2
' (coefficient), indexed by icrop1 and a 1-based point number, and goes back to the same arrays.
' On load, ioption picks the file kind: 1 for .kbc, 5 for .kpm. For .kbc, croptyp and the crop
' name's method suffix decide which ET method buttons are offered. Save and Save As first call
' Save or SaveAs, then SaveKBCfile or SaveKPMfile. Those writers need file number 2 open for
' reading and file number 1 open for writing.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmCropCoef

    Dim ichg, ityp As Short
    ''' <summary>
    ''' Stays False while Load builds and fills the grid, so CellValidating checks nothing until the
    ''' grid is ready.
    ''' </summary>
    Dim dgv_ready As Boolean
    Dim dirty_flag As Boolean
    ''' <summary>
    ''' Copies the grid's selection to the clipboard through the shared helper. It serves both the
    ''' context menu and the visible menu.
    ''' </summary>
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyContextMenuItem.Click, mnuCopyVisible.Click
        Call PublicFunctions.copyToClipboard(DataGridView1)
    End Sub

    ''' <summary>
    ''' Pastes CSV text from the clipboard into the grid using the shared helper.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, PasteToolStripMenuItem1.Click
        Call PublicFunctions.pasteFromClipboardCSV(DataGridView1)

    End Sub

    Public Sub SelectAllToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SelectAllContextMenuItem.Click, mnuSelectAllVisible.Click

        Call DataGridView1.SelectAll()

    End Sub

    ''' <summary>
    ''' Clearing icrop1 before closing makes a later Save or Save As return at once, because both
    ''' stop when icrop1 is 0.
    ''' </summary>
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        icrop1 = 0
        Me.Close()

    End Sub

    ''' <summary>
    ''' Validate runs any pending cell validation first, so no chart is drawn while the grid holds a
    ''' rejected value. Only ioption 1 and 5 produce a chart; the other options do nothing.
    ''' </summary>
    Public Sub mnuGraph_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraph.Click

        If Me.Validate = False Then Exit Sub

        ' Sets the shared chart-mode flag before the charting helper runs.
        intChartFlag = 2
        Select Case ioption
            Case 1

                Dim xlabel As String
                Dim ylabel As String
                Dim charttitle As String
                Dim chartTemplateFileName As String

                ' croptyp 1 curves are indexed by day of year and croptyp 2 by percent of season.
                ' Any other type falls back to the day-of-year label.
                Select Case croptyp(icrop1)
                    Case 1
                        xlabel = "Day of Year"
                        ylabel = "Crop Coefficient"
                    Case 2
                        xlabel = "Percent of Season"
                        ylabel = "Crop Coefficient"
                    Case Else
                        xlabel = "Day of Year"
                        ylabel = "Crop Coefficient"

                End Select
                charttitle = "Crop coefficients for " + Label3.Text

                chartTemplateFileName = "DailyCropCoefficientChart.xlt"

                Call ExcelCharting.CreateExcelChartFromDailyDataGridView(DataGridView1, chartTemplateFileName, xlabel, ylabel, charttitle)

            Case 2

            Case 3

            Case 4

            Case 5

                Dim xlabel As String
                Dim ylabel As String
                Dim charttitle As String
                Dim chartTemplateFileName As String

                xlabel = "Percent of Growth Period"
                ylabel = "Crop Coefficient"

                charttitle = "Crop Coefficients for " + Label3.Text

                chartTemplateFileName = "PMCropCoefficientChart.xlt"

                Call ExcelCharting.CreateExcelChartFromDailyDataGridView(DataGridView1, chartTemplateFileName, xlabel, ylabel, charttitle)

        End Select

    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' Points InpFile1 at the current coefficient file so the info form can describe it. For
        ' options 2 to 4 InpFile1 keeps whatever value it had before.
        Select Case ioption
            Case 1
                InpFile1 = kbcfile
            Case 2

            Case 3

            Case 4

            Case 5
                InpFile1 = kpmfile
        End Select

        frmInputFileInfo.Show()

    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves back to the current file name and closes this form and Newcrop. Nothing happens when
    ''' no crop is selected (icrop1 = 0) or when the grid fails validation.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        If Me.Validate = False Then Exit Sub
        ' Any runtime error in the save path, including one raised inside the writers, jumps to
        ' L0. A normal run also falls through to L0, where Err.Number is 0 and nothing is shown.
        On Error GoTo L0
        Select Case ioption
            Case 1
10:
                If icrop1 = 0 Then Exit Sub
                dirty_flag = False
                ExistingFile = kbcfile
                ' Save is called before SaveKBCfile because the writer reads file number 2 and
                ' writes file number 1.
                Save(ExistingFile)
                SaveKBCfile()
                ' Removes the scratch file named temporar from the current directory, if it
                ' exists.
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If
                Me.Close()
                Newcrop.Close()
            Case 2

            Case 3

            Case 4

            Case 5
                If icrop1 = 0 Then Exit Sub
                dirty_flag = False
                ExistingFile = kpmfile
                Save(ExistingFile)
                SaveKPMfile()
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If
                Me.Close()
                Newcrop.Close()
        End Select
L0:
        ' A cancelled common dialog is not an error for the user, so it exits quietly. Any other
        ' error is shown with its description.
        If Err.Number = cdlCancel Then Exit Sub
        If Err.Number > 0 Then
            MsgBox("Error - " + Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new file name, saves to it, and then writes the curves to it. The dialog is shown
    ''' again until a name is accepted or the user cancels.
    ''' </summary>
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        If Me.Validate = False Then Exit Sub
        On Error GoTo L0
        Select Case ioption
            Case 1
                If icrop1 = 0 Then Exit Sub
                CommonDialog1Save.Filter = "Crop Coefficient File for Structures(*.kbc)|*.kbc|All Files (*.*)|*.*"
                CommonDialog1Save.FilterIndex = 1
L1:
33:
                ' The dialog starts with an empty name in the data folder each time, including
                ' when the loop comes back to L1.
                CommonDialog1Save.FileName = ""
                CommonDialog1Save.InitialDirectory = datapath
                CommonDialog1Save.OverwritePrompt = False
                CommonDialog1Save.Title = "Save Crop Coefficient File"
                Dim inpvalue As DialogResult

                inpvalue = CommonDialog1Save.ShowDialog()

                ' A Cancel result ends the command without saving.
                If inpvalue = Windows.Forms.DialogResult.Cancel Then
                    If Err.Number = cdlCancel Then Exit Sub
                    If Err.Number > 0 Then
                        MsgBox("Error - " + Err.Description)
                    End If
                    Exit Sub
                End If
                ' ReserveCheck sets flgFN to 1 for a reserved file name. In that case the user is
                ' warned and the dialog reopens at L1.
                ReserveCheck(CommonDialog1Save.FileName)
                If flgFN = 1 Then
                    MsgBox("Reserved Filename - Select a different filename.")
                    GoTo L1
                End If
                dirty_flag = False
                ExistingFile = kbcfile
                NewFileName = CommonDialog1Save.FileName
                SaveAs(ExistingFile, NewFileName)
                ' When SaveAs leaves flgReplace at 0 the name was not taken, so the dialog is
                ' shown again.
                If flgReplace = 0 Then GoTo L1
                ' kbcfile takes the new name only after SaveAs has run. SaveKBCfile then passes
                ' the new name on as scenfl.
                kbcfile = NewFileName
                SaveKBCfile()
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If

                Me.Close()
                Newcrop.Close()
            Case 2

            Case 3

            Case 4

            Case 5
                If icrop1 = 0 Then Exit Sub
                ' This is the same flow as the .kbc branch, with kpmfile and SaveKPMfile.
                ' OverwritePrompt is not set here, so the dialog keeps whatever value it already
                ' has.
                CommonDialog1Save.Filter = "Crop Coefficient File for Structures(*.kpm)|*.kpm|All Files (*.*)|*.*"
                CommonDialog1Save.FilterIndex = 1
L2:
331:
                CommonDialog1Save.FileName = ""
                CommonDialog1Save.InitialDirectory = datapath
                CommonDialog1Save.Title = "Save Crop Coefficient File"
                Dim inpvalue As DialogResult

                inpvalue = CommonDialog1Save.ShowDialog()

                If inpvalue = Windows.Forms.DialogResult.Cancel Then
                    If Err.Number = cdlCancel Then Exit Sub
                    If Err.Number > 0 Then
                        MsgBox("Error - " + Err.Description)
                    End If
                    Exit Sub
                End If
                ReserveCheck(CommonDialog1Save.FileName)
                If flgFN = 1 Then
                    MsgBox("Reserved Filename - Select a different filename.")
                    GoTo L2
                End If
                dirty_flag = False
                ExistingFile = kpmfile
                NewFileName = CommonDialog1Save.FileName
                SaveAs(ExistingFile, NewFileName)

                If flgReplace = 0 Then GoTo L2
                kpmfile = NewFileName
                SaveKPMfile()
                If My.Computer.FileSystem.FileExists("temporar") Then
                    My.Computer.FileSystem.DeleteFile("temporar")
                End If
                Me.Close()
                Newcrop.Close()
        End Select
L0:
        If Err.Number = cdlCancel Then Exit Sub
        If Err.Number > 0 Then
            MsgBox("Error - " + Err.Description)
        End If
    End Sub

    ''' <summary>
    ''' Writes a complete .kbc file: the comment header, the crop count, and then for each crop a
    ''' title line followed by its curve. The edited crop's values come from the grid; every other
    ''' crop is written from the shared arrays unchanged.
    ''' </summary>
    Public Sub SaveKBCfile()
        Dim j As Integer
        Dim strLine As String
        Dim jj As Short

        ' Maps the checked option button to the stored ET method code: ModBC 0, BC 1, ModBC with
        ' elevation 2, BC with elevation 3, Pochop 4. When no button is checked, for example after
        ' Load reported an unknown flag, CUtyp keeps its current value.
        If OptionBC.Checked = True Then
            CUtyp(icrop1) = 1
        ElseIf OptionBCwElevAdj.Checked = True Then
            CUtyp(icrop1) = 3
        ElseIf OptionModBC.Checked = True Then
            CUtyp(icrop1) = 0
        ElseIf OptionModBCwElevAdj.Checked = True Then
            CUtyp(icrop1) = 2
        ElseIf OptionPochop.Checked = True Then
            CUtyp(icrop1) = 4
        Else
        End If

        ' Grid row jj-1 holds point jj. The row count must match Load, which adds 25 rows for day
        ' curves and 21 for percent curves.
        Select Case croptyp(icrop1)
            Case 1

                For jj = 1 To 25
                    userdata2(icrop1, jj) = DataGridView1.Item(1, jj - 1).Value
                Next jj

            Case 2

                For jj = 1 To 21
                    userdata2(icrop1, jj) = DataGridView1.Item(1, jj - 1).Value
                Next jj
        End Select

        ' Copies the leading lines that start with # from file 2 to file 1. The first line without
        ' # ends the loop and is not copied; the fixed title below takes its place. Reading past
        ' the end of file 2 raises an error, which reaches the menu handler's On Error.
        Do
            strLine = LineInput(2)
            If Mid(strLine, 1, 1) <> "#" Then Exit Do

            PrintLine(1, strLine)
        Loop

        PrintLine(1, "Crop Coefficient Curves")

        ' The crop count goes on its own line. For example, 7 crops are written as "7".
        PrintLine(1, VB6.Format(intKBCcount, "##"))


        '5 number of crops
        For j = 1 To intKBCcount
            ' Print leaves the line open, so the crop number and the following PrintLine form one
            ' line. For example, crop 3 named CORN with a day curve and method 1 becomes "3 CORN
            ' Day 1".
            Print(1, VB6.Format(j, "##"))

            If croptyp(j) = 1 Then
                PrintLine(1, " " & cropdata(j) & " Day " & CUtyp(j))
            End If

            If croptyp(j) = 2 Then
                PrintLine(1, " " & cropdata(j) & " Percent " & CUtyp(j))
            End If

            Select Case croptyp(j)
                Case 1

                    For jj = 1 To 25
                        ' The time step is written with at least one digit, so 0 prints as "0".
                        ' TAB(8) then moves the coefficient to column 8.
                        PrintLine(1, VB6.Format(UserData1(j, jj), "##0"), TAB(8), userdata2(j, jj))
                    Next jj

                Case 2

                    For jj = 1 To 21
                        PrintLine(1, VB6.Format(UserData1(j, jj), "##0"), TAB(8), userdata2(j, jj))
                    Next jj
            End Select
        Next j

        ' scenfl tells the modal scenario-save form which file was written. Files 1 and 2 are
        ' closed only after that form is dismissed.
        scenfl = kbcfile
        frmScenSave.ShowDialog()
        FileClose(1)
        FileClose(2)
        ' Sets the shared change flag after a successful write.
        ischg = 1


        Me.Close()

    End Sub

    ''' <summary>
    ''' Writes a complete .kpm file. The layout matches .kbc, except that crop lines hold only the
    ''' number and name, and the point count is taken from the crop name.
    ''' </summary>
    Public Sub SaveKPMfile()
        Dim j As Integer
        Dim jj As Short
        ' The edited crop's rows must be copied first. The loop below reassigns NumCropCoeff for
        ' every crop, so afterwards it holds the last crop's count.
        For jj = 1 To NumCropCoeff
            userdata2(icrop1, jj) = DataGridView1.Item(1, jj - 1).Value
        Next jj

        Dim strLine As String

        Do
            strLine = LineInput(2)
            If Mid(strLine, 1, 1) <> "#" Then Exit Do
            PrintLine(1, strLine)
        Loop

        PrintLine(1, "Crop Coefficient Curves")

        PrintLine(1, VB6.Format(intKPMcount, "##"))
        For j = 1 To intKPMcount
            PrintLine(1, VB6.Format(j, "##") + " " + cropdata(j))
            Dim compString As String
            ' The point count depends on the first five letters of the trimmed, lower-cased name,
            ' by the same rule Load uses. For example, "Alfalfa" becomes "alfal" and gives 33,
            ' "Grass" gives 11, and "Corn" gives 22.
            compString = LCase(Microsoft.VisualBasic.Left(Trim(cropdata(j)), 5))
            Select Case compString
                Case "alfal" : NumCropCoeff = 33
                Case "grass" : NumCropCoeff = 11
                Case Else : NumCropCoeff = 22
            End Select

            For jj = 1 To NumCropCoeff
                PrintLine(1, VB6.Format(UserData1(j, jj), "##0"), TAB(8), userdata2(j, jj))
            Next jj
        Next j
        scenfl = kpmfile
        frmScenSave.ShowDialog()
        FileClose(1)
        FileClose(2)
        ischg = 1

        Me.Close()

    End Sub

    ''' <summary>
    ''' RefreshEdit drops any uncommitted cell edit, so a value left in edit mode is not kept when
    ''' the form closes.
    ''' </summary>
    Private Sub frmCropCoef_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        DataGridView1.RefreshEdit()

    End Sub


    ''' <summary>
    ''' Prepares the form for the crop at icrop1. It sets which ET method buttons are available,
    ''' builds the two grid columns, and fills NumCropCoeff rows from the shared arrays.
    ''' </summary>
    Private Sub frmCropCoef_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim temp As String = ""
        Dim j As Short
        Dim method As String = ""
        Dim baseName As String = ""

        dgv_ready = False
        dirty_flag = False
        Select Case ioption

            Case 1
                temp = kbcfile
            Case 2

            Case 3

            Case 4

            Case 5
                temp = kpmfile

        End Select
        ' A reserved file name disables Save. Save As stays available and refuses reserved names.
        Call ReserveCheck(temp)
        If flgFN = 1 Then
            mnuSave.Enabled = False
        End If
        ' Every method button starts disabled and unchecked. Only the buttons that fit the file
        ' kind and the stored method code are then switched on.
        OptionBC.Enabled = False
        OptionBC.Checked = False
        OptionBCwElevAdj.Enabled = False
        OptionBCwElevAdj.Checked = False
        OptionModBC.Enabled = False
        OptionModBC.Checked = False
        OptionModBCwElevAdj.Enabled = False
        OptionModBCwElevAdj.Checked = False
        OptionPochop.Enabled = False
        OptionPochop.Checked = False
        OptionASCE.Enabled = False
        OptionASCE.Checked = False

        Select Case ioption

            Case 1

                Dim period As String = "."
                ' First tries to split the crop name at a period. If that gives an empty method,
                ' it tries an underscore. If the first parse fails, no method button is enabled.
                If PublicFunctions.ParseCropName(CropName, period, baseName, method) Then
                    If (method = "") Then
                        period = "_"
                        If PublicFunctions.ParseCropName(CropName, period, baseName, method) Then
                            '==========================================================================
                            '=== Name is of the form <crop>_<method flag> Use new naming convention ===
                            '==========================================================================
                        Else
                            method = ""
                        End If
                    Else
                        '==========================================================================
                        '=== Name is of the form <crop>.<method flag> Use new naming convention ===
                        '==========================================================================
                    End If

                    ' Each suffix expects certain method codes: TR21 expects 0 or 2,
                    ' CCUP/CCLP/CCRG expect 0, DWHA/UGHA/HA/CCHA expect 1, and POCHOP expects 4. A
                    ' mismatch gives a warning, but the button for the stored code is still
                    ' checked, so saving keeps that code.
                    Select Case method
                        Case "TR21"

                            ' For TR21, both modified Blaney-Criddle buttons are enabled, so the
                            ' user can switch between codes 0 and 2.
                            Select Case CUtyp(icrop1)
                                Case 0
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                    OptionModBCwElevAdj.Enabled = True

                                    OptionModBCwElevAdj.Checked = False
                                Case 2
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = False
                                    OptionModBCwElevAdj.Enabled = True

                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select

                        Case "CCUP", "CCLP", "CCRG"

                            Select Case CUtyp(icrop1)
                                Case 0
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                Case 2
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select

                        Case "DWHA", "UGHA", "HA", "CCHA"

                            Select Case CUtyp(icrop1)
                                Case 0
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                Case 2
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select

                        Case "POCHOP"

                            Select Case CUtyp(icrop1)
                                Case 0
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True
                                Case 2
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True
                                Case 3
                                    MsgBox("Warning!  Error in data. Crop Name extension, " & method & ", does not match ET method flag, " & CUtyp(icrop1) & ".")
                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select
                        ' Without a recognised suffix, the matching pair of buttons is enabled: 0
                        ' and 2 both enable the modified pair, and 1 and 3 both enable the plain
                        ' pair. An unknown code leaves every button unchecked.
                        Case Else

                            Select Case CUtyp(icrop1)
                                Case 0
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = True

                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = False
                                Case 2
                                    OptionModBC.Enabled = True
                                    OptionModBC.Checked = False

                                    OptionModBCwElevAdj.Enabled = True
                                    OptionModBCwElevAdj.Checked = True
                                Case 1
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = True

                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = False
                                Case 3
                                    OptionBC.Enabled = True
                                    OptionBC.Checked = False

                                    OptionBCwElevAdj.Enabled = True
                                    OptionBCwElevAdj.Checked = True
                                Case 4
                                    OptionPochop.Enabled = True
                                    OptionPochop.Checked = True
                                Case Else
                                    MsgBox("Warning!  Error in data. Unknown ET method flag, " & CUtyp(icrop1) & ".")
                            End Select


                    End Select

                Else
                End If

            Case 2

            Case 3

            Case 4

            Case 5
                ' Only the ASCE button is offered for .kpm files, and SaveKPMfile never reads the
                ' buttons.
                OptionASCE.Enabled = True
                OptionASCE.Checked = True
        End Select
        With DataGridView1
            ' Clearing rows and columns first means a second load does not add duplicate columns.
            .Rows.Clear()
            .Columns.Clear()
            .Columns.Add("timestep", "Time Step")
            .Columns.Add("coefficient", "Coefficient")

            ' The time-step column is read-only and no column can be sorted. This keeps row order
            ' equal to point order, which both writers rely on.
            With .Columns("timestep")
                .DisplayIndex = 0
                .ReadOnly = True
                .SortMode = DataGridViewColumnSortMode.NotSortable
            End With

            With .Columns("coefficient")
                .DisplayIndex = 1
                ' A Single value type makes the grid hold coefficients as numbers, matching the
                ' range check in CheckCoefficient.
                .ValueType = GetType(Single)
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = False
            End With

        End With

        Select Case ioption

            Case 1

                ' The row count follows the curve type: 25 points for day-of-year curves and 21
                ' for percent-of-season. Unknown types and options 2 to 4 get 0.
                Select Case croptyp(icrop1)
                    Case 1
                        DataGridView1.Columns("timestep").HeaderText = "Day of Year"
                        NumCropCoeff = 25
                    Case 2
                        DataGridView1.Columns("timestep").HeaderText = "% of Season"
                        NumCropCoeff = 21
                    Case Else
                        DataGridView1.Columns("timestep").HeaderText = "error"
                        NumCropCoeff = 0
                End Select
            Case 2
                DataGridView1.Columns("timestep").HeaderText = "error"
                NumCropCoeff = 0
            Case 3
                DataGridView1.Columns("timestep").HeaderText = "error"
                NumCropCoeff = 0
            Case 4
                DataGridView1.Columns("timestep").HeaderText = "error"
                NumCropCoeff = 0
            Case 5
                DataGridView1.Columns("timestep").HeaderText = "Percent"
                Dim compString As String
                ' Uses the same five-letter name rule as SaveKPMfile, so load and save agree on
                ' each crop's point count.
                compString = LCase(Microsoft.VisualBasic.Left(Trim(cropname), 5))
                Select Case compString
                    Case "alfal" : NumCropCoeff = 33
                    Case "grass" : NumCropCoeff = 11
                    Case Else : NumCropCoeff = 22
                End Select

        End Select

        DataGridView1.Columns("coefficient").HeaderText = "Value"
        DataGridView1.Rows.Add(NumCropCoeff)
        ' Grid row j-1 receives point j of the current crop from both arrays.
        For j = 1 To NumCropCoeff
            DataGridView1.Item(0, j - 1).Value = UserData1(icrop1, j)
            DataGridView1.Item(1, j - 1).Value = userdata2(icrop1, j)
        Next j

        ' The trimmed long crop name also becomes part of the chart title in mnuGraph.
        Label3.Text = Trim(LongCropName)
        ' Validation is switched on only after the grid is built and filled.
        dgv_ready = True
        dirty_flag = False
        Me.BringToFront()

    End Sub

    Private Sub dataGridView1_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating
        ' Only the coefficient column is checked; the time-step column is read-only.
        If dgv_ready = True Then
            If e.ColumnIndex = 0 Then
                'allow anything for now
            Else
                CheckCoefficient(e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The checks run in order: empty, not a number, below 0, above 10. The first failure shows its
    ''' message. For example, "abc" fails as not a number, "-0.5" fails the lower bound, "12" fails
    ''' the upper bound, and "0.85" passes. Parsing uses the current culture.
    ''' </summary>
    Private Shared Sub CheckCoefficient(ByVal newValue As DataGridViewCellValidatingEventArgs)

        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter a coefficient value", newValue)
        ElseIf Not Single.TryParse(newValue.FormattedValue.ToString(), 0) Then
            NotifyUserAndForceRedo("Crop coefficient must be a number", newValue)
        ElseIf Single.Parse(newValue.FormattedValue.ToString()) < 0 Then
            NotifyUserAndForceRedo("Crop coefficient must be >= 0.0", newValue)
        ElseIf Single.Parse(newValue.FormattedValue.ToString()) > 10 Then
            NotifyUserAndForceRedo("Crop coefficient must be <= 10.0", newValue)
        End If

    End Sub

    ''' <summary>
    ''' Shows the message and cancels the validation. The cell stays in edit mode until an
    ''' acceptable value is entered.
    ''' </summary>
    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As DataGridViewCellValidatingEventArgs)

        MessageBox.Show(errorMessage)
        newValue.Cancel = True

    End Sub

End Class
