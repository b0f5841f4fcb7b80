Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmStrucInfo
	Inherits System.Windows.Forms.Form

    Dim iedit As Short
    'UPGRADE_WARNING: Dim has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DDEF2E35AA2"'
    Dim temp1 As String
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' presw tells DisplayStructureDiversionData which labels and year span to use: 1 for
        ' diversions, 2 for pumping.
        presw = 1
        frmHistDiv2.ShowDialog()
    End Sub

    Private Sub ShowHistPumping(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        presw = 2
        frmHistDiv2.ShowDialog()
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        frmCDS2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Any exception from the dialog is discarded without a message.
    ''' </summary>
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        Try

            frmEff2.ShowDialog()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Any exception from the dialog is discarded without a message.
    ''' </summary>
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        Try

            frmIPY2.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        ' The climate dialog gets latitude and elevation as currently typed, before any save.
        tmpLat = txtLatitude.Text
        tmpElev = txtElevation.Text
        frmClimWts.ShowDialog()

        ' ExitFlagfrmClimWts is set by the climate dialog. A save it requests runs after the
        ' dialog closes, with this form's current selection.
        Select Case ExitFlagfrmClimWts

            Case 0 ' Do nothing
            Case 1 ' Call mnuSave
                Call mnuSave_Click(mnuSave, New System.EventArgs())
            Case 2 ' Call mnuSaveAs 
                Call mnuSaveAs_Click(mnuSaveAs, New System.EventArgs())

        End Select

    End Sub


    Private Sub frmStrucInfo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim j1 As Short


        ' set ExistingFile flag to check
        ReserveCheck(strFile)

        ' flgFN = 1 marks a reserved file name, so only Save As is offered and the reserved file
        ' is not overwritten.
        If flgFN = 1 Then mnuSave.Enabled = False


        ' define the column widths for the list control
        ListView2.Clear()
            ListView2.Columns.Add("Name", 180, HorizontalAlignment.Left)
            ListView2.Columns.Add("ID", 60, HorizontalAlignment.Left)
            ListView2.View = View.Details

        Dim item As System.Windows.Forms.ListViewItem

        Dim incst As Short
        Dim inrunst As Short
        Dim i As Short

        '*** Load all of the elements of the structural id and names 
        '*** into the structure list stlist
        isel = 0
        inst = 0
        inst1 = 0


        For i = 1 To NumStr
            ' Str_IDName holds the ID in characters 1-12 and the name in 13-36. Tag keeps the
            ' 1-based array index i for the water-rights match.
            item = New System.Windows.Forms.ListViewItem((Mid(Str_IDName(i), 13, 24)))
            item.SubItems.Add((Mid(Str_IDName(i), 1, 12)))
            item.Tag = i

            ListView2.Items.Add(item)
        Next

        ' Grey out location boxes and buttons until user selects a station id
        txtCounty.Enabled = False
        ' The control face colour here, and the window background once a structure is selected.
        txtCounty.BackColor = System.Drawing.SystemColors.Control
        txtHuc.Enabled = False
        txtHuc.BackColor = System.Drawing.SystemColors.Control
        txtLatitude.Enabled = False
        txtLatitude.BackColor = System.Drawing.SystemColors.Control
        txtElevation.Enabled = False
        txtElevation.BackColor = System.Drawing.SystemColors.Control
        txtSMCap.Enabled = False
        txtSMCap.BackColor = System.Drawing.SystemColors.Control
        Command8.Enabled = False

        Command3.Enabled = False
        Button1.Enabled = False

        Command5.Enabled = False
        Command6.Enabled = False
        Command7.Enabled = False

        ' Assumes at least one structure; with NumStr 0, Items(0) throws.
        ListView2.Items(0).Selected = True

        ' Setting Selected does not raise Click, so the form is filled here for the first
        ' structure.
        Call PopulateFormAfterListClick2()


    End Sub
    ''' <summary>
    ''' Only a mouse click repopulates; changing selection with the keyboard does not raise Click.
    ''' </summary>
    Private Sub ListView2_Click(sender As Object, e As System.EventArgs) Handles ListView2.Click

        Call PopulateFormAfterListClick2()

    End Sub
        Public Sub PopulateFormAfterListClick2()


        Dim j, i As Short
        Dim dum As New VB6.FixedLengthString(67)

            On Error GoTo ErrHandler

        ' Locate this station in the array
        For j = 1 To NumStr
            ' There is no early exit, so the last matching ID wins. If none match, selid keeps its
            ' previous value. With no selected item, SelectedItems(0) raises an error handled at
            ' ErrHandler.
            If VB.Trim(StrID(j)) = VB.Trim(ListView2.SelectedItems(0).SubItems(1).Text) Then
                selid = j
            End If
        Next j

        ' Display selected structure name in label  
        Label1.Text = ListView2.SelectedItems(0).Text

        ClimStaExists = 1

        ' Enable location boxes and buttons
        'UPGRADE_WARNING: Couldn't resolve default property of object txtCounty.BackColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtCounty.BackColor = System.Drawing.SystemColors.Window
        ' Assigning Text below raises TextChanged, which copies the trimmed value straight back
        ' into StrLoc1(selid). The same happens for every box here, so merely selecting a
        ' structure rewrites its array entries.
        txtCounty.Enabled = True

        'UPGRADE_WARNING: Couldn't resolve default property of object StrLoc1(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtCounty.Text = Trim(StrLoc1(selid))

        'UPGRADE_WARNING: Couldn't resolve default property of object txtHuc.BackColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtHuc.BackColor = System.Drawing.SystemColors.Window
        txtHuc.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLoc2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtHuc.Text = Trim(StrLoc2(selid))
        'UPGRADE_WARNING: Couldn't resolve default property of object txtLatitude.BackColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtLatitude.BackColor = System.Drawing.SystemColors.Window
        txtLatitude.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLat(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        If StrLat(selid) = "-999" Then
            txtLatitude.Text = "     "
        Else
            txtLatitude.Text = Trim(StrLat(selid))
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object txtElevation.BackColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtElevation.BackColor = System.Drawing.SystemColors.Window
        txtElevation.Enabled = True
        'UPGRADE_WARNING: Couldn't resolve default property of object StrElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'

        If StrElev(selid) = "-999" Then
            txtElevation.Text = "     "
        Else
            txtElevation.Text = Trim(StrElev(selid))
        End If
        'UPGRADE_WARNING: Couldn't resolve default property of object txtSMCap.BackColor. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtSMCap.BackColor = System.Drawing.SystemColors.Window
        txtSMCap.Enabled = True

        'UPGRADE_WARNING: Couldn't resolve default property of object StrSoil(selid). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        txtSMCap.Text = VB6.Format(StrSoil(selid), "0.0000")

        Command8.Enabled = True
        Command5.Enabled = True


        '**********************************************************************************
        '*** If this structure is a reservoir, streamflow gage, or used as a demand 
        '*** node, switch command buttons off
        '**********************************************************************************

        '*** Enable / disable command buttons for input info for reservoirs and gages
        Select Case iwatsup
            ' iwatsup is one value for the whole file, not per structure. 0 and unlisted values
            ' disable all buttons, 1 and 2 enable everything but pumping, 4 enables all.
            Case 0
                Command3.Enabled = False
                Button1.Enabled = False
                Command6.Enabled = False
                Command7.Enabled = False
            Case 1
                Command3.Enabled = True
                Button1.Enabled = False
                Command6.Enabled = True
                Command7.Enabled = True
            Case 2
                Command3.Enabled = True
                Button1.Enabled = False
                Command6.Enabled = True
                Command7.Enabled = True
            Case 4
                Command3.Enabled = True
                Button1.Enabled = True
                Command6.Enabled = True
                Command7.Enabled = True
            Case Else
                Command3.Enabled = False
                Button1.Enabled = False
                Command6.Enabled = False
                Command7.Enabled = False
        End Select


        ' Water rights are shown only for iwatsup 2 or 3, although 3 falls to Case Else above and
        ' disables every button.
        If iwatsup = 2 Or iwatsup = 3 Then

            dgv1.Enabled = True
            dgv1.Rows.Clear()
            Label4.Enabled = True
            i = 0

            For j = 1 To totwr
                ' strwr1 holds the 1-based structure index, compared with the item's Tag set in
                ' Load. CDbl raises an error on non-numeric text.
                If CDbl(strwr1(j)) = Val(ListView2.SelectedItems(0).Tag) Then
                    i = CShort(i + 1)
                    Dim row() As String = {strwr2(j), strwr3(j)}
                    dgv1.Rows.Add(row)
                End If
            Next

        Else
            dgv1.Rows.Clear()
            dgv1.Enabled = False
            Label4.Enabled = False

        End If

        iedit = 0


' The normal path falls through to here with Err.Number 0, so no message appears. Error 32755
' exits silently.
ErrHandler:
        If Err().Number = cdlCancel Then Exit Sub
            If Err.Number > 0 Then
                MsgBox(Err().Description)
            End If

    End Sub

    Private Sub mnuCancel_Click()
        Me.Close()
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click

        ' InpFile1 tells the modeless info form which file to describe.
        InpFile1 = strFile
        frmInputFileInfo.Show()

    End Sub

    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        PrintForm1.Print()

    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        Dim tmp As Short
        ' Read before On Error, so saving with no selected structure raises an unhandled error.
        ' tmp restores the selection after the form is shown again.
        tmp = CShort(ListView2.SelectedItems(0).Index)

        On Error GoTo ErrHandler


        ExistingFile = strFile

        Call Save(ExistingFile)

        Call SaveSTRfile((False))
        ' The temporary file is deleted only after the structure file has been written.
        If My.Computer.FileSystem.FileExists(temporary_file) Then My.Computer.FileSystem.DeleteFile((temporary_file))
        Me.Close()

        Me.Show()

        ListView2.Items.Item(tmp).Selected = True
        ListView2.SelectedItems(0).EnsureVisible()

        Exit Sub

ErrHandler:
        If Err().Number = cdlCancel Then Exit Sub
            If Err.Number > 0 Then
                MsgBox("Error - " & vb.Err().Description)
            End If

    End Sub

    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click

        Dim tmp As Short
        tmp = CShort(ListView2.SelectedItems(0).Index)

        On Error GoTo ErrHandler

3300:
        Do


            CommonDialog1Save.Filter = "Structure File (*.str)|*.str|All Files (*.*)|*.*"
            CommonDialog1Save.FilterIndex = 1
            CommonDialog1Save.FileName = ""
            ' Overwrite confirmation is left to SaveAs, which reports through flgReplace.
            CommonDialog1Save.OverwritePrompt = False
            On Error GoTo ErrHandler
            CommonDialog1Save.InitialDirectory = datapath
            CommonDialog1Save.Title = "Save Structure Station File"

            Dim cancel_save As System.Windows.Forms.DialogResult = CommonDialog1Save.ShowDialog()
            If cancel_save = Windows.Forms.DialogResult.Cancel Then
                ' With no error set, the handler shows nothing and the sub ends without saving.
                GoTo ErrHandler
            End If

            '*** Consistency check 
            'UPGRADE_WARNING: Couldn't resolve default property of object CommonDialog1Save.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            ReserveCheck((CommonDialog1Save.FileName))
            ' Loops until a non-reserved name is chosen or the dialog is cancelled.
            If flgFN = 1 Then
                MsgBox("Reserved Filename - Select a different filename.", MsgBoxStyle.OkOnly)
            Else
                Exit Do
            End If

        Loop


        ' strFile changes only after SaveAs accepts the name, so a refused name leaves the current
        ' file in place.
        ExistingFile = strFile
        'UPGRADE_WARNING: Couldn't resolve default property of object CommonDialog1Save.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        NewFileName = CommonDialog1Save.FileName

        Call SaveAs(ExistingFile, NewFileName)

        '*** CLIMATE STATION FILE VERIFY
        If CDbl(flgReplace) = 0 Then
            ' flgReplace 0 means the chosen name was not accepted; the dialog is shown again.
            GoTo 3300
        End If

        '*** If we get this far, assign NewFileName to strFile and save currently selected
        strFile = NewFileName

        ' True also shows frmScenSave after the file is written.
        Call SaveSTRfile((True))
        '*** Clean up if a temporary file was opened based on opening the file 
        '*** with an old version of the program.  Indicates delete temporary version of
        '*** file because next this will be opened and forced to be converted to a temporary file
        '*** again
        If My.Computer.FileSystem.FileExists(temporary_file) Then My.Computer.FileSystem.DeleteFile((temporary_file))

        Me.Close()

        Me.Show()


        ListView2.Items.Item(tmp).Selected = True
        ListView2.SelectedItems(0).EnsureVisible()

        Exit Sub

ErrHandler: 'UPGRADE_WARNING: Return has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
        ' Closes both file numbers before leaving on error 32755.
        If Err().Number = cdlCancel Then
            FileClose(1)
            FileClose(2)

            Exit Sub
        End If
            If Err.Number > 0 Then
                MsgBox("Error - " & vb.Err().Description)
            End If

    End Sub

    ''' <summary>
    ''' Writes the whole structure file, using file number 2 as input and file number 1 as output.
    ''' Neither is opened here, so callers run this only after Save or SaveAs. Only selid's fields
    ''' are padded here; other structures keep whatever text their arrays already hold.
    ''' </summary>
    Public Sub SaveSTRfile(ByRef SaveRCU As Boolean)

        Dim tmps1 As String
        Dim i, j, m, Lentmps1 As Short
        Dim nwts As Short

        '*** Number of secondary records for this structure.

        temp1 = txtCounty.Text
        Lentmps1 = CShort(Len(txtCounty.Text))
        ' Pads to 20 characters, e.g. "Weld" gets 16 spaces. Longer text is not cut, and MaxLength
        ' 20 keeps it within width.
        For m = Lentmps1 To 19
            temp1 = temp1 & " "
        Next m
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLoc1(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrLoc1(selid) = temp1

        temp1 = txtHuc.Text
        Lentmps1 = CShort(Len(txtHuc.Text))   '*** Convert text entry to record entry with leading or trailing blanks inserted
        For m = Lentmps1 To 7
            temp1 = temp1 & " "
        Next m
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLoc2(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrLoc2(selid) = temp1

        temp1 = txtLatitude.Text
        Lentmps1 = CShort(Len(txtLatitude.Text)) '*** Convert text entry to record entry with leading or trailing blanks inserted
        ' Pads to 6 characters. A blank latitude is written as 6 spaces.
        For m = Lentmps1 To 5
            temp1 = temp1 & " "
        Next m
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLat(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrLat(selid) = temp1

        If Trim(txtElevation.Text) = "" Then
            temp1 = VB.Space(9)
        Else
            ' Right-justifies to 9 characters with two decimals, e.g. "5280" gives "5280.00",
            ' written as "  5280.00".
            temp1 = VB6.Format(Val(txtElevation.Text), "0.00")
            temp1 = VB.Space(9 - Len(temp1)) & temp1  '*** Convert text entry to record entry with leading blanks
        End If

        'UPGRADE_WARNING: Couldn't resolve default property of object StrElev(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrElev(selid) = temp1


        temp1 = txtSMCap.Text
        Lentmps1 = CShort(Len(txtSMCap.Text))   '*** Convert text entry to record entry with leading or trailing blanks inserted
        ' Prepends spaces so the value is right-justified in 8 characters, e.g. "0.1500" (6 chars)
        ' gets 2 spaces.
        For m = Lentmps1 To 7
            temp1 = " " & temp1
        Next m
        'UPGRADE_WARNING: Couldn't resolve default property of object StrSoil(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrSoil(selid) = temp1


        ' Copies the leading '#' comment lines to the output. The first non-comment line is read
        ' and dropped, because records are rebuilt from the arrays. If input ends inside the
        ' comments, no records are written.
        Do
            If EOF(2) Then GoTo CloseFiles
            tmps1 = LineInput(2)
            If Mid(tmps1, 1, 1) <> "#" Then Exit Do
            PrintLine(1, tmps1)
        Loop

        '*** Create main record for each structure
        For i = 1 To NumStr

            Dim aStringX As String = ""
            'UPGRADE_WARNING: Couldn't resolve default property of object CreateMainSTRRecord1(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            If CreateMainSTRRecord1(i, aStringX) Then
                PrintLine(1, aStringX)
            Else
                ' Closes files 1 and 2 and returns without reaching CloseFiles.
                MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.")
                FileClose(1)
                FileClose(2)
                Exit Sub
            End If

            '*** Check for secondary records
            'UPGRADE_WARNING: Couldn't resolve default property of object NumWts(i). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
            nwts = CShort(Integer.Parse(NumWts(i)))
            ' Integer.Parse throws on a blank or non-numeric NumWts entry. A count of 0 writes no
            ' secondary records.
            For j = 1 To nwts
                'UPGRADE_WARNING: Couldn't resolve default property of object CreateSecondarySTRRecord(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If CreateSecondarySTRRecord(i, j, aStringX) Then
                    PrintLine(1, aStringX)
                Else
                    MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.")
                    FileClose(1)
                    FileClose(2)
                    Exit Sub
                End If
            Next j
        Next i

CloseFiles:
        FileClose(1)
        FileClose(2)

        ' scenfl is set in both modes; frmScenSave reads it only when SaveRCU is True.
        scenfl = strFile
        If SaveRCU Then
            frmScenSave.ShowDialog()
        End If

    End Sub


    ''' <summary>
    ''' Stores raw text without padding; SaveSTRfile pads only the selected structure.
    ''' </summary>
    Private Sub txtCounty_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCounty.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLoc1(selid). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrLoc1(selid) = txtCounty.Text
        If iedit = 1 Then iedit = 0
    End Sub


    Private Sub txtHuc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHuc.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLoc2(selid). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrLoc2(selid) = txtHuc.Text
        If iedit = 1 Then iedit = 0

    End Sub


    Private Sub txtLatitude_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLatitude.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object StrLat(selid). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrLat(selid) = txtLatitude.Text
        If iedit = 1 Then iedit = 0
    End Sub


    Private Sub txtElevation_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtElevation.TextChanged
        StrElev(selid) = txtElevation.Text
        If iedit = 1 Then iedit = 0
    End Sub


    Private Sub txtSMCap_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSMCap.TextChanged
        'UPGRADE_WARNING: Couldn't resolve default property of object StrSoil(selid). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        StrSoil(selid) = txtSMCap.Text
        If iedit = 1 Then iedit = 0
    End Sub

    ''' <summary>
    ''' Right-justifies the numeric value of str1 to width pl, e.g. str3("12.50", 6) gives "  12.5".
    ''' Longer values are not cut, and non-numeric text gives "0".
    ''' </summary>
    Public Function str3(ByRef str1 As String, ByRef pl As Short) As String

        Dim i As Short
        Dim str2 As String

        str2 = CStr(Val(str1))
        If Len(Trim(str2)) < pl Then
            For i = 1 To pl - Len(Trim(str2))
                str2 = " " & str2
            Next i
        End If
        str3 = str2

    End Function

    Public Sub DisplayStructureDiversionData()
        Dim i As Short
        Dim j As Short
        Dim ispan As Short
        If presw = 1 Then
            ispan = ddhYrFlg
        Else
            ispan = pvhYrFlg
        End If

        Dim dtTemp As New DataTable
        ' Clone copies only the schema, so dtTemp holds just this structure's rows.
        dtTemp = DDHFileData.Clone

        ' Rows are matched on the trimmed 12-character ID from Str_IDName.
        Dim DR() As DataRow = DDHFileData.Select("Structure='" & Trim(Mid(Str_IDName(selid), 1, 12)) & "'")

        If DR.Length = 0 Then
            MyMsgBoxPrompt = "Error:  Selected structure is missing from the historical surface water diversion file (*.ddh)."
            MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
            MyMsgBoxTitle = "Check DDH file"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
        Else

            For j = 0 To DR.Length - 1
                dtTemp.ImportRow(DR(j))
            Next


            Dim oMGrid As New MonthlyEditableGrid()

            Select Case presw
                Case 1 ' Historical Surface Water Diversions
                    oMGrid.Label1String = "Historical Surface Water Diversions for Structure: " & Str_IDName(selid)
                    oMGrid.Label2String = "File Header:"
                    oMGrid.Label3String = histcom
                    oMGrid.WindowTitleString = "StateCU - Historical Surface Water Diversion Data"
                Case 2 ' Estimated Pumping Volumes
                    oMGrid.Label1String = "Estimated Pumping Volumes for Structure: " & Str_IDName(selid)
                    oMGrid.Label2String = "File Header:"
                    oMGrid.Label3String = histcom
                    oMGrid.WindowTitleString = "StateCU - Historical Pumping Volume Data"
                Case Else
                    MyMsgBoxPrompt = "Internal Error:  Invalid value of presw in histdiv. Contact StateCU developer."
                    MyMsgBoxStyle = MsgBoxStyle.Critical + MsgBoxStyle.OkOnly
                    MyMsgBoxTitle = "Check frmStrucInfo routine"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    Stop
            End Select

            oMGrid.SetDataSource(dtTemp)
            oMGrid.ShowDialog()

            ' Rows captured in DR before the grid opened are removed, and the edited copies are
            ' imported in their place. The whole file is then rewritten sorted by Year and
            ' Structure.
            If oMGrid.SaveMe Then

                Dim drc As DataRowCollection = DDHFileData.Rows
                For j = 0 To DR.Length - 1
                    drc.Remove(DR(j))
                Next

                For Each drImport As DataRow In dtTemp.Rows
                    DDHFileData.ImportRow(drImport)
                Next


                ' Upper bound 6 gives seven header lines, indexes 0 to 6.
                Dim HeaderLines(6) As String
                HeaderLines(0) = "# File modified by..."
                HeaderLines(1) = "# program:   " & My.Application.Info.Title.ToString & " " & My.Application.Info.Version.ToString
                HeaderLines(2) = "# user:      " & GetUserName()
                HeaderLines(3) = "# date:      " & Date.Now
                HeaderLines(4) = "# host:      " & System.Environment.MachineName
                HeaderLines(5) = "# directory: " & datapath
                HeaderLines(6) = "# "

                Dim rows() As DataRow = DDHFileData.Select("", "Year, Structure")

                CreateMonthlySingleStructureFileFromDataTable(ddhfile, HeaderLines, DDHFileCommentRecords, DDHFileHeaderRecord, rows)

            End If
            oMGrid.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The range is 0 to 90 inclusive and blank is allowed. e.Cancel is left unset, so the message
    ''' and Focus are the only response and the typed text is kept. TryParse uses the current
    ''' culture.
    ''' </summary>
    Private Sub txtLatitude_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtLatitude.Validating
        Select Case Trim(Me.txtLatitude.Text)
            Case "" ' allow blank entries
                Me.txtLatitude.Text = ""
            Case Else
                Dim lat As Single
                If Single.TryParse(Me.txtLatitude.Text, lat) Then
                    Select Case lat
                        Case Is < 0 ' must be positive
                            MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                            Me.txtLatitude.Focus()
                        Case Is > 90
                            MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                            Me.txtLatitude.Focus()
                        Case Else
                            ' OK
                    End Select
                Else
                    MsgBox("Latitude must be a number between 0 and 90.", MsgBoxStyle.Critical)
                    Me.txtLatitude.Focus()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The range is -100 to 12000 ft inclusive and blank is allowed. The text is kept even when the
    ''' message is shown.
    ''' </summary>
    Private Sub txtElevation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtElevation.Validating

        Select Case Trim(Me.txtElevation.Text)
            Case "" ' allow blank entries
                Me.txtElevation.Text = ""
            Case Else
                Dim el As Single
                If Single.TryParse(Me.txtElevation.Text, el) Then
                    Select Case el
                        Case Is < -100
                            MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                            Me.txtElevation.Focus()
                        Case Is > 12000
                            MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                            Me.txtElevation.Focus()
                        Case Else
                            ' OK
                    End Select
                Else
                    MsgBox("Elevation must be a number between -100 and 12000.", MsgBoxStyle.Critical)
                    Me.txtElevation.Focus()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The range is 0 to 1 inclusive and blank is allowed. The text is kept even when the message
    ''' is shown.
    ''' </summary>
    Private Sub txtSMCap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSMCap.Validating

        Select Case Trim(Me.txtSMCap.Text)
            Case "" ' allow blank entries
                Me.txtSMCap.Text = ""
            Case Else
                Dim awc As Single
                If Single.TryParse(Me.txtSMCap.Text, awc) Then
                    Select Case awc
                        Case Is < 0 ' must be positive
                            MsgBox("Soil moisture capacity (AWC) must be a number between 0 and 1.", MsgBoxStyle.Critical)
                            Me.txtSMCap.Focus()
                        Case Is > 1
                            MsgBox("Soil moisture capacity (AWC) must be a number between 0 and 1.", MsgBoxStyle.Critical)
                            Me.txtSMCap.Focus()
                        Case Else
                            ' OK
                    End Select
                Else
                    MsgBox("Soil moisture capacity (AWC) must be a number between 0 and 1.", MsgBoxStyle.Critical)
                    Me.txtSMCap.Focus()
                End If

        End Select
    End Sub

End Class
