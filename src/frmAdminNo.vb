' Shows the administration numbers of a scenario in an editable grid and writes the edited values
' back out. frmDailyProcessing.Option1 decides the mode: daily gives one row per month with 31 day
' columns, and monthly gives one row per year with 12 month columns. Load fills dgv1 from the
' shared dailydata or MonthlyData arrays. CellValidating keeps each edited cell between 0 and
' 99999. Save and Save As copy the grid back into those arrays through PADadmin. SaveADMfile then
' writes fixed-width records to file number 1, closes files 1 and 2, and the form closes itself
' along with frmStrucControl and frmDailyProcessing.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmAdminNo
	Inherits System.Windows.Forms.Form
	'     This form displays the administration numbers read from a
	'     previous scenario, if any.  It allows the user to edit the data.

    Private I As Short, i1 As Short, J As Short, K As Short, iloop As Short, sum As Double
    ''' <summary>
    ''' Holds each line that SaveADMfile reads from file number 2 while it copies the comment lines.
    ''' </summary>
    Private X As String
    '  Dealing with structure aliases sometimes making the structure ID longer.
    Private x11 As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(11)
    ''' <summary>
    ''' numyrs is set only in Load and sizes every loop in SaveADMfile, so a save relies on Load
    ''' having run first.
    ''' </summary>
    Private x12 As New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(12),  numyrs As Short
    Private origmo As Short, origopt As Short, origday As Short, imon As Short
    ''' <summary>
    ''' pstr holds a grid cell's text and pstr1 holds it after PADadmin has padded it to 14
    ''' characters.
    ''' </summary>
    Private pstr As String, pstr1 As String

    '12/18/03 Declared month average as new variable and moved out of sub
    Private MonthAvg As Double

    ''' <summary>
    ''' Stays False while Load rebuilds the grid, so dgv1_CellValidating checks nothing until every
    ''' cell has been filled.
    ''' </summary>
    Private dgv_ready As Boolean = False

    ' Copy and paste for the data grid
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, mnuCopy.Click
        PublicFunctions.copyToClipboard(dgv1)
    End Sub
    ''' <summary>
    ''' The toolbar item and the menu item both lead here, and the pasted text is parsed as
    ''' comma-separated values into dgv1.
    ''' </summary>
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click, mnuPaste.Click
        PublicFunctions.pasteFromClipboardCSV(dgv1)
    End Sub

    Public Sub mnuSelectAllVisible_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        Call dgv1.SelectAll()
    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()

    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click
        ' frmInputFileInfo is given admfile through the shared InpFile1 before it is shown.
        InpFile1 = admfile
        frmInputFileInfo.Show()

    End Sub
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' Any error, including a dialog cancel reported as cdlCancel, jumps to the handler at the
        ' end of the method, and the forms are then left open.
        On Error GoTo mnuSave_Click_Error


        ' In daily mode the daily file is saved, and otherwise the monthly file is saved.
        If frmDailyProcessing.Option1.Checked Then
            ExistingFile = addfile
        Else
            ExistingFile = admfile
        End If
        Call Save(ExistingFile)
        ' SaveADMfile writes through file numbers 1 and 2 without opening them itself, so it runs
        ' after Save.
        Call SaveADMfile()
        'Destroy this file if it has been allocated previously.
        If My.Computer.FileSystem.FileExists("temporar") = True Then My.Computer.FileSystem.DeleteFile("temporar")

        ' This form is closed first, then the structure control form, then the processing form.
        Me.Close()

        frmStrucControl.Close()

        frmDailyProcessing.Close()


        Exit Sub
mnuSave_Click_Error:

        If Err.Number = cdlCancel Then
            'UPGRADE_WARNING: Exit Sub has been added to prevent automatic execution of the procedure. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F184AC8A-5202-4802-819D-FC720BF1FC13"'
            Exit Sub
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click

        Dim filename As String


        On Error GoTo mnuSaveAs_Click_Error

        ' The two branches differ only in filter, title, labels and which file variable (addfile
        ' or admfile) takes the new name.
        If frmDailyProcessing.Option1.Checked = True Then
            With CommonDialog1Save
                .Filter = "Daily Administration Numbers File (*.add)|*.add|All Files (*.*)|*.*"
                .FilterIndex = 1

                Do 'Show the 'Save As' dialog
33:
                ' The name is cleared on each pass, so every pass back to label 33 opens a fresh
                ' dialog in datapath.
                .FileName = ""
                .InitialDirectory = datapath
                .Title = "Save Daily Administration Numbers File"
                Dim result As DialogResult = .ShowDialog()
                ' Cancel ends the method without saving anything, so SaveADMfile never runs.
                If result = DialogResult.Cancel Then
                    'UPGRADE_WARNING: Exit Sub has been added to prevent automatic execution of the procedure. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F184AC8A-5202-4802-819D-FC720BF1FC13"'
                    If Err.Number = cdlCancel Then Exit Sub
                    If Err.Number > 0 Then
                        MsgBox(Err.Description)
                    End If
                    'UPGRADE_WARNING: Exit Sub has been added to prevent automatic execution of the procedure. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F184AC8A-5202-4802-819D-FC720BF1FC13"'
                    Exit Sub
                End If
a:
                filename = .FileName 'Get the name of the file to save
                Call ReserveCheck(filename)
                ' ReserveCheck sets flgFN to 1 for a reserved name, and the code then jumps back
                ' to show the dialog again.
                If flgFN = 1 Then
                    MsgBox("Reserved Filename - Select a different filename.")
                    GoTo 33
                End If
                ExistingFile = addfile
                NewFileName = .FileName
                Call SaveAs(ExistingFile, NewFileName)
                ' When SaveAs leaves flgReplace at 0, the dialog is shown again. Otherwise the
                ' chosen name becomes the new addfile.
                If flgReplace = 0 Then
                    GoTo 33
                End If
                addfile = NewFileName
                Exit Do 'Exit the Do...Loop
            Loop

            End With
        Else
            With CommonDialog1Save
                .Filter = "Monthly Administration Numbers File (*.adm)|*.adm|All Files (*.*)|*.*"
                .FilterIndex = 1

                Do 'Show the 'Save As' dialog
34:
                .FileName = ""
                .InitialDirectory = datapath
                .Title = "Save Monthly Administration Numbers File"

                Dim result As DialogResult = .ShowDialog()
                If result = DialogResult.Cancel Then
                    'UPGRADE_WARNING: Exit Sub has been added to prevent automatic execution of the procedure. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F184AC8A-5202-4802-819D-FC720BF1FC13"'
                    If Err.Number = cdlCancel Then Exit Sub
                    If Err.Number > 0 Then
                        MsgBox(Err.Description)
                    End If
                    'UPGRADE_WARNING: Exit Sub has been added to prevent automatic execution of the procedure. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F184AC8A-5202-4802-819D-FC720BF1FC13"'
                    Exit Sub
                End If
b:
                filename = .FileName 'Get the name of the file to save
                Call ReserveCheck(filename)
                If flgFN = 1 Then
                    MsgBox("Reserved Filename - Select a different filename.")
                    GoTo 34
                End If
                ExistingFile = admfile
                NewFileName = .FileName
                Call SaveAs(ExistingFile, NewFileName)
                If flgReplace = 0 Then
                    GoTo 34
                End If
                admfile = NewFileName
                Exit Do 'Exit the Do...Loop
            Loop

            End With
        End If

        ' Both branches reach this point only after a name has been accepted, so the grid is
        ' written to the file that SaveAs set up.
        Call SaveADMfile()
        'Destroy this file if it has been allocated previously.
        If My.Computer.FileSystem.FileExists("temporar") = True Then My.Computer.FileSystem.DeleteFile("temporar")

        Me.Close()

        frmStrucControl.Close()

        frmDailyProcessing.Close()


        Exit Sub
mnuSaveAs_Click_Error:

        If Err.Number = cdlCancel Then
            'UPGRADE_WARNING: Exit Sub has been added to prevent automatic execution of the procedure. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="F184AC8A-5202-4802-819D-FC720BF1FC13"'
            Exit Sub
        ElseIf Err.Number > 0 Then
            MsgBox("Error - " & Err.Description)
        End If

    End Sub
    Sub SaveADMfile()


        ' Lines beginning with "#" are copied from file 2 to file 1. The first line without "#" is
        ' read and dropped, which ends the loop.
        Do 'Read and write scenario comments to output file #1.
            x = LineInput(2)
            If Mid(x, 1, 1) <> "#" Then Exit Do
            PrintLine(1, x)
        Loop

        'Imported on 5/05/05
        If frmDailyProcessing.Option1.Checked Then
            'Print Daily Administration Numbers
            '11/20/03  Added ending year to input file
            For i = 1 To numyrs
                ' Day k of month j in year i sits at row (i-1)*12+j-1 and column k+1. For example,
                ' i=2, j=3, k=5 reads row 14, column 6.
                For j = 1 To 12
                    For k = 1 To 31
                        pstr = CStr(dgv1.Item(k + 1, (i - 1) * 12 + j - 1).Value)
                        PADadmin(pstr, pstr1, 14)
                        dailydata(i, j, k) = pstr1
                    Next k
                Next j
            Next i

            ' The first row gives the begin month and year, and the last row gives the end month
            ' and year. With numyrs 10, the last row is row 119.
            admmb = CShort(Val(dgv1.Item(1, 0).Value)) 'begin month
            admyb = CShort(Val(dgv1.Item(0, 0).Value)) 'begin year
            admme = CShort(Val(dgv1.Item(1, numyrs * 12 - 1).Value)) 'end month
            admye = CShort(Val(dgv1.Item(0, numyrs * 12 - 1).Value)) 'end year

            ' The header line is written only when the first row is January. Rows in October-first
            ' order get no header line.
            If admmb = 1 Then
                admYrFlg = 0
                PrintLine(1, "    " & Format(admmb, "##") & "/" & Format(admyb, "####") & "  -     " & Format(admme, "##") & "/" & Format(admye, "####") & " ACFT  CYR")
            End If
            'Enabled the following loop and two others to print years and
            'months in the first two columns of the .ADD file - 9/25/02
            For i = 1 To numyrs
                For j = 1 To 12
                    ' imon is taken from the row's Month column.
                    imon = CShort(Val(dgv1.Item(1, (i - 1) * 12 + j - 1).Value))
                    ' The year printed comes from intInpBegYr plus the year index, not from the
                    ' grid's Year column.
                    Print(1, VB6.Format(intInpBegYr + i - 1, "####"))
                    If imon > 9 Then Print(1, VB6.Format(imon, "  ##"))
                    If imon < 10 Then Print(1, VB6.Format(imon, "   #"))
                    For k = 1 To 31
                        ' Every record has 31 fields of 14 characters. Day 31 of a 30-day month is
                        ' written as a blank-padded "0". February always gets "0" for days 29 to
                        ' 31, whatever the year.
                        Select Case imon
                            Case 4, 6, 9, 11
                                If k = 31 Then PrintLine(1, "        0     ")
                                If k < 31 Then Print(1, Strings.Right(dailydata(i, j, k), 14))
                            Case 2
                                If k = 29 Or k = 30 Then Print(1, "        0     ")
                                If k = 31 Then PrintLine(1, "        0     ")
                                If k < 29 Then Print(1, Strings.Right(dailydata(i, j, k), 14))
                            Case Else
                                If k < 31 Then Print(1, Strings.Right(dailydata(i, j, k), 14))
                                ' Only day 31 uses PrintLine, which ends the record.
                                If k = 31 Then PrintLine(1, Strings.Right(dailydata(i, j, k), 14))
                        End Select
                    Next k
                Next j
            Next i

            ' scenfl is set to the file just written before frmScenSave is shown.
            scenfl = addfile
        Else
            'Print Monthly Administration Numbers
            '11/20/03  Added ending year to input file
            For i = 1 To numyrs
                For j = 1 To 12
                    ' Month j is in column j, because column 0 holds the year.
                    pstr = CStr(dgv1.Item(j, i - 1).Value)
                    PADadmin(pstr, pstr1, 14)
                    MonthlyData(i, j) = pstr1
                Next j
            Next i

            'If month headers of output grid are Jan
            'have year values represent those of years rather than index number
            Dim firstHeader As String
            firstHeader = dgv1.Columns(1).HeaderText
            admyb = CShort(Val(dgv1.Item(0, 0).Value)) 'begin year
            admye = CShort(Val(dgv1.Item(0, numyrs - 1).Value)) 'end year

            '2/14/2005 - standardized outputs to ".ADM" files across models
            If Trim(firstHeader) = "Jan" Then
                admYrFlg = 0
                PrintLine(1, "    " & "1/" & Format(admyb, "####") & "  -     12/" & Format(admye, "####") & " ACFT  CYR")
            End If
            For i = 1 To numyrs
                ' The year takes four digits followed by four spaces, and then come twelve
                ' 14-character month fields.
                Print(1, VB6.Format(intInpBegYr + i - 1, "####    "))
                For j = 1 To 12
                    If j < 12 Then Print(1, Strings.Right(MonthlyData(i, j), 14))
                    If j = 12 Then PrintLine(1, Strings.Right(MonthlyData(i, j), 14))
                Next j
            Next i

            scenfl = admfile
        End If

        ' Both file numbers are closed here, so a later save needs them opened again.
        FileClose(1)
        FileClose(2)

        'Create Scenario Name File with SENS extension for documentation purposes.
        frmScenSave.ShowDialog()


    End Sub

    Private Sub frmAdminNo_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim yr As Short

        dgv_ready = False

        ' The year count includes both ends. For example, years 1990 to 1999 give 10, which means
        ' 120 rows in daily mode or 10 rows in monthly mode.
        numyrs = intInpEndYr - intInpBegYr + 1
        dgv1.Rows.Clear()
        ' Clearing the columns as well as the rows lets the same grid switch between the daily and
        ' monthly layouts.
        dgv1.Columns.Clear()
        If frmDailyProcessing.Option1.Checked Then
            Label1.Text = "Daily Administration Data:"
            ReserveCheck(addfile)
            ' A reserved file name disables plain Save, which leaves only Save As.
            If flgFN = 1 Then mnuSave.Enabled = False

            With dgv1
                .Enabled = True
                With .Columns
                    .Add("year", "Year")
                    .Add("month", "Month")
                    For i = 1 To 31
                        .Add("day" & i, "Day " & i)
                    Next i
                End With
                With .Columns("year")
                    .ValueType = GetType(Short)
                    .ReadOnly = True
                    .Width = 45
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                With .Columns("month")
                    .ValueType = GetType(Short)
                    .ReadOnly = True
                    .Width = 45
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                ' Columns 2 to 32 are the 31 editable day columns. Year and Month stay read-only.
                For i = 2 To .Columns.Count - 1
                    With .Columns(i)
                        .ValueType = GetType(Double)
                        .ReadOnly = False
                        .Width = 100
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Format = "####0.00000"
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                Next i
            End With

            Dim count As Integer = 0
            For i = 1 To numyrs
                yr = addyb + (i - 1)
                For j = 1 To 12
                    count += 1

                    ' With addYrFlg 0 the months run 1 to 12. Otherwise they start in October: j=1
                    ' gives month 10, j=3 gives 12, and j=4 gives 1.
                    If addYrFlg = 0 Then
                        imon = j
                    Else
                        If j < 4 Then imon = j + 9
                        If j >= 4 Then imon = j - 3
                    End If
                    dgv1.Rows.Add()
                    ' The Year cell takes addyb plus the year index, so it can differ from
                    ' intInpBegYr, which the save writes out.
                    dgv1.Item(0, count - 1).Value = yr
                    dgv1.Item(1, count - 1).Value = imon

                    'Determine number of days in month and loop
                    For k = 2 To 32

                        Dim dval As Double = 0
                        ' Any value that doesn't parse, or that falls outside 0 to 99999, is shown
                        ' as 99999. For example, "abc" or -5 both become 99999.
                        If (Double.TryParse(dailydata(i, j, k - 1), dval)) Then
                            Select Case dval
                                Case 0 To 99999
                                    dgv1.Item(k, count - 1).Value = dval
                                Case Else
                                    dgv1.Item(k, count - 1).Value = 99999.0
                            End Select
                        Else
                            dgv1.Item(k, count - 1).Value = 99999.0
                        End If
                    Next k
                Next j
            Next i
        ' frmDailyProcessing enables its monthly administration methods (2 and 4) exactly when
        ' admfile is given; its controls read as disabled while this form is shown over it.
        ElseIf admfile <> "" Then
            ' If neither mode applies, the grid is left with no columns and no rows.
            Label1.Text = "Monthly Administration Data:"
            ReserveCheck(admfile)
            If flgFN = 1 Then mnuSave.Enabled = False

            With dgv1
                .Enabled = True
                With .Columns
                    .Add("year", "Year")
                    .Add("jan", "Jan")
                    .Add("feb", "Feb")
                    .Add("mar", "Mar")
                    .Add("apr", "Apr")
                    .Add("may", "May")
                    .Add("jun", "Jun")
                    .Add("jul", "Jul")
                    .Add("aug", "Aug")
                    .Add("sep", "Sep")
                    .Add("oct", "Oct")
                    .Add("nov", "Nov")
                    .Add("dec", "Dec")
                End With
                With .Columns("year")
                    .ValueType = GetType(Short)
                    .ReadOnly = True
                    .Width = 45
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                End With
                ' Every column from Jan to Dec is an editable Double.
                For i = 1 To .Columns.Count - 1
                    With .Columns(i)
                        .ValueType = GetType(Double)
                        .ReadOnly = False
                        .Width = 100
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Format = "####0.00000"
                        .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End With
                Next i
            End With

            Dim count As Integer = 0
            For i = 1 To numyrs
                count += 1
                dgv1.Rows.Add()
                ' Each row's year comes from intInpBegYr, the same source the save uses.
                yr = intInpBegYr + (i - 1)
                dgv1.Item(0, count - 1).Value = yr
                sum = 0

                'Loop through the months
                For j = 1 To 12

                    Dim dval As Double = 0
                    ' The same 99999 substitution as the daily grid applies to values that don't
                    ' parse or are out of range.
                    If (Double.TryParse(MonthlyData(i, j), dval)) Then
                        Select Case dval
                            Case 0 To 99999
                                dgv1.Item(j, count - 1).Value = dval
                            Case Else
                                dgv1.Item(j, count - 1).Value = 99999.0
                        End Select
                    Else
                        dgv1.Item(j, count - 1).Value = 99999.0
                    End If
                Next j
            Next i
        End If

        ' The grid is ready only here, so the edits the user makes from now on are validated.
        dgv_ready = True

    End Sub
    ''' <summary>
    ''' Turns the text in pstr into pstr1: trimmed, with at least five digits after the decimal
    ''' point, and padded with spaces on the left to ilr characters.
    ''' </summary>
    Sub PADadmin(ByRef pstr As String, ByRef pstr1 As String, ByRef ilr As Short)
        'Added on 3/10/2005
        Dim ipos As Short

        pstr1 = Trim(Mid(pstr, 1, Len(pstr)))
        Do
            ' A number without a point gets ".00000". For example, "7" becomes "7.00000".
            ipos = InStr(1, pstr1, ".")
            If ipos = 0 Then
                pstr1 = pstr1 & ".00000"
                Exit Do
            End If
            ' The loop adds zeros until five digits follow the point. For example, "12.5" becomes
            ' "12.50000", and the padding below then adds 6 spaces to reach 14 characters.
            ' "1.234567" is left as it is.
            If Len(pstr1) >= ipos + 5 Then Exit Do
            pstr1 = pstr1 & "0"
        Loop

        If Len(pstr1) = ilr Then Exit Sub
        ' Text longer than ilr gets no padding, because this loop then runs zero times. The writer
        ' keeps only its rightmost 14 characters.
        For ipos = 1 To ilr - Len(pstr1)
            pstr1 = " " & pstr1
        Next ipos
    End Sub

    Private Sub dgv1_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgv1.CellValidating
        If dgv_ready Then
            ' Only the Year column is skipped. In daily mode the read-only Month column is still
            ' checked, and its values of 1 to 12 pass.
            Select Case e.ColumnIndex
                Case 0
                    'This is the year column.
                Case Else
                    CheckAdminNo(e)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Blank text, text that doesn't parse as a Single, and numbers outside 0 to 99999 inclusive
    ''' are all rejected. For example, 100000 and -1 both fail, while 0 and 99999 pass.
    ''' </summary>
    Private Shared Sub CheckAdminNo(ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)

        Dim adminNumber As Single = 0

        If String.IsNullOrEmpty(newValue.FormattedValue.ToString()) Then
            NotifyUserAndForceRedo("Please enter an administration number (0 to 99999)", newValue)
        ElseIf Single.TryParse(newValue.FormattedValue.ToString(), adminNumber) Then
            Select Case adminNumber
                Case 0 To 99999
                Case Else
                    NotifyUserAndForceRedo("An administration number must be a number between 0 and 99999", newValue)
            End Select
        Else
            NotifyUserAndForceRedo("An administration number must be a number between 0 and 99999", newValue)
        End If

    End Sub

    Private Shared Sub NotifyUserAndForceRedo(ByVal errorMessage As String, ByVal newValue As System.Windows.Forms.DataGridViewCellValidatingEventArgs)
        MessageBox.Show(errorMessage)
        ' Cancelling the validation keeps focus in the cell until the user enters a valid value.
        newValue.Cancel = True
    End Sub

End Class
