''' <summary>
''' Lets the user choose structures or climate stations from a list and write them into a structure
''' file. Load fills a two-column list from the StrName and StrID arrays and pre-selects the first
''' entry. Save and Save As both end in SaveSTRfile, which reads from file number 2 and writes to
''' file number 1, so both must be open before it runs. SaveSTRfile closes both files and this form,
''' then opens frmScenSave.
''' </summary>
Friend Class frmCreateNew
	Inherits System.Windows.Forms.Form
    Private Sub frmCreateNew_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' ReserveCheck sets flgFN to 1 for a reserved filename. In that case Save is disabled, so
        ' the user can only save under a new name with Save As.
        Call ReserveCheck(strFile)
        If flgFN = 1 Then mnuSave.Enabled = False
        ListView2.Clear()
        ListView2.Columns.Add("Name", 150, HorizontalAlignment.Left)
        ListView2.Columns.Add("ID", 75, HorizontalAlignment.Left)
        ListView2.View = View.Details
        For i As Short = 1 To NumStr
            ' The item text gets a trailing "." added. Tag holds the 1-based array index, so the
            ' first item's Tag is 1.
            Dim LstItem As New ListViewItem(StrName(i) & ".")
            LstItem.SubItems.Add(StrID(i))
            LstItem.Tag = i
            ListView2.Items.Add(LstItem)
        Next

        ' An iclim of 0 means the list holds climate stations, so the hint uses that wording.
        If iclim = 0 Then
            Label1.Text = "Note:" & vbLf & vbLf & "Select multiple climate stations by pressing SHIFT + Mouse Click or SHIFT + Up/Down Arrow Keys." & vbLf & vbLf & "Select/deselect individual climate stations by pressing CTRL + Mouse Click."
        Else
            Label1.Text = "Note:" & vbLf & vbLf & "Select multiple structures by pressing SHIFT + Mouse Click or SHIFT + Up/Down Arrow Keys." & vbLf & vbLf & "Select/deselect individual structures by pressing CTRL + Mouse Click."
        End If
        ' Selecting the first item by default means a save has something to write even if the user
        ' never clicks the list.
        ListView2.Items(0).Selected = True
    End Sub
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        For i As Short = 1 To NumStr
            ' The arrays start at 1 and the list starts at 0, so array entry i is list item i - 1.
            ListView2.Items(i - 1).Selected = True
        Next
        ListView2.Focus()
    End Sub
    Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
    Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        InpFile1 = strFile
        frmInputFileInfo.Show()
    End Sub
    Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        PrintForm1.Print()
    End Sub
    Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        On Error GoTo Err_mnuSave_Click

        ExistingFile = strFile
        Save(ExistingFile)

        'Copy temporar data into the structure file
        SaveSTRfile()
        ' The "temporar" file is looked up in the current working directory and deleted once its
        ' contents are written out.
        If My.Computer.FileSystem.FileExists("temporar") Then
            My.Computer.FileSystem.DeleteFile("temporar")
        End If
        Me.Close()

        Exit Sub

Err_mnuSave_Click:
        If (Err.Number = cdlCancel) Then
            Exit Sub
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If
    End Sub
    Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
        On Error GoTo Err_mnuSaveAs_Click

        'save as substitute
Save_as:
33:
        CommonDialog1Save.Filter = "Structure File (*.str)|*.str|All Files (*.*)|*.*"
        CommonDialog1Save.Title = "Save Structure File"
        CommonDialog1Save.FilterIndex = 1
        CommonDialog1Save.FileName = ""
        ' The dialog does not ask about overwriting. SaveAs decides that and reports the result
        ' through flgReplace.
        CommonDialog1Save.OverwritePrompt = False
        CommonDialog1Save.InitialDirectory = datapath
        Dim DialogResult As DialogResult = CommonDialog1Save.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.Cancel Then
            If (Err.Number = cdlCancel) Then
                Exit Sub
            ElseIf Err.Number > 0 Then
                MsgBox("Error - " & Err.Description)
            End If
            Exit Sub
        Else
            ReserveCheck((CommonDialog1Save.FileName))
            If flgFN = 1 Then
                MsgBox("Reserved Filename - Select a different filename.")
                ' The dialog reopens until the user picks a name that is not reserved or cancels.
                GoTo Save_as
            End If
            ExistingFile = strFile
            NewFileName = CommonDialog1Save.FileName
            SaveAs(ExistingFile, NewFileName)
            ' An flgReplace of 0 means the file was not written, so the user is asked for another
            ' name.
            If flgReplace = 0 Then GoTo Save_as
            ' strFile is updated so that scenfl and later saves use the new path.
            strFile = NewFileName

            'Copy current data into the file
            SaveSTRfile()
            If My.Computer.FileSystem.FileExists("temporar") Then
                My.Computer.FileSystem.DeleteFile("temporar")
            End If
            Me.Close()
        End If
        Exit Sub
Err_mnuSaveAs_Click:
        If (Err.Number = cdlCancel) Then
            Exit Sub
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
    Sub SaveSTRfile()
        Dim Li As Short
        Dim stime As String
        Dim li1 As Short

        ' Header lines starting with "#" are copied unchanged. The first line without "#" ends the
        ' copy and is itself discarded.
        Do While Not EOF(2)
            stime = LineInput(2)
            If Mid(stime, 1, 1) = "#" Then PrintLine(1, stime) Else GoTo clearitup
        Loop
        'clean it up
clearitup:
        Dim item As ListViewItem
        For Each item In ListView2.SelectedItems
            '        first select right id
            For li1 = 1 To NumStr
                ' The record is found by comparing trimmed ID text from the second column. If
                ' several IDs match, the last one wins. If none match, selid keeps its previous
                ' value.
                If Trim(StrID(li1)) = Trim(item.SubItems(1).Text) Then selid = li1
            Next li1
            Dim line As String = ""
            ' If a record cannot be built, both files are closed and the method returns, leaving
            ' the output only partly written.
            If CreateMainSTRRecord1(selid, line) Then PrintLine(1, line) Else MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.") : FileClose(1) : FileClose(2) : Return
            ' NumWts holds the record count as text. For example, "3" writes secondary records 1,
            ' 2 and 3 after the main record.
            For Li = 1 To Integer.Parse(NumWts(selid))
                If CreateSecondarySTRRecord(selid, Li, line) Then
                    PrintLine(1, line)
                Else
                    MsgBox("Unrecoverable error creating STR file.  Current STR file may be unusable.") : FileClose(1) : FileClose(2) : Return
                End If
            Next Li

        Next
        '    this is the secondary id  rest
closeitup:
        ' scenfl passes the saved path on to frmScenSave.
        scenfl = strFile
        FileClose(1)
        FileClose(2)
        Me.Close()
        frmScenSave.ShowDialog()
        If Err.Number = cdlCancel Then
            Exit Sub
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If
    End Sub
End Class
