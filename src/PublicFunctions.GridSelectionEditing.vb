' Reads a fixed-width climate station file into the climate_stations table of
' StateCUSourceDataSet, and supplies helpers that act on a DataGridView selection: clipboard copy,
' CSV paste wrappers, the column span of the selection, and adding to or multiplying selected cell
' values. The edit routines ask for a number with InputBox and reject bad input with a MsgBox.
' Each MsgBox is built through the shared MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle and
' MyMsgBoxResponse variables, which are overwritten on every call. The constrained variants check
' every selected cell in one pass before a second pass writes anything, so a batch changes either
' every eligible cell or none. Cells holding -999 are left as they are by all four edit routines.
Imports System.IO

Partial Module PublicFunctions

#Region "Read StateCU Data Functions"

	''' <summary>
	''' Returns the number of data lines loaded, or 0 when the file does not exist. The table is
	''' cleared only after the file is found, so a missing file leaves any earlier rows in place.
	''' </summary>
	Public Function intReadCLIFileFixedWidth(ByRef strFileName As String) As Integer
		Dim fiFileInfo As FileInfo = New FileInfo(strFileName)
		Dim intRecordCount As Integer = 0

		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		'	First Verify File Exists
		''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
		If fiFileInfo.Exists Then
			''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			'	File Exists:  Then read the file
			''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
			Using MyTextFieldParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
				MyTextFieldParser.TextFieldType = FileIO.FieldType.FixedWidth
				' The fields are id (12 characters), latitude (6), elevation (9), a 2-character
				' gap, region1 (20), region2 (8), another 2-character gap and name (24), for 83
				' characters in all. Fields 3 and 6 are parsed but not stored.
				MyTextFieldParser.SetFieldWidths(12, 6, 9, 2, 20, 8, 2, 24)

				'	Clear the Source dataset
				StateCUSourceDataSet.Tables("climate_stations").Clear()

				While Not MyTextFieldParser.EndOfData
					Try
						Dim currentRow As String()

						' Read next row
						currentRow = MyTextFieldParser.ReadFields

						' Lines whose first field starts with # are comments and do not advance
						' the counter, so station_index numbers only data lines.
						If Left(currentRow(0), 1) = "#" Then
							'	This is a comment line.
							'	Do nothing.
						Else
							' The index is 1-based and counts data lines only: the lines #hdr, A,
							' #note, B give A index 1 and B index 2.
							intRecordCount = intRecordCount + 1
							Dim MyRow As DataRow

							'	This is a data line
							'	Read Data from the file into memory
							MyRow = StateCUSourceDataSet.Tables("climate_stations").NewRow
							MyRow("station_index") = intRecordCount
							MyRow("id") = currentRow(0)
							' A latitude or elevation that CSng cannot convert raises a cast
							' exception rather than MalformedLineException, so the Catch below
							' does not handle it and the exception leaves this function.
							MyRow("latitude") = CSng(currentRow(1))
							MyRow("elevation") = CSng(currentRow(2))
							MyRow("region1") = currentRow(4)
							MyRow("region2") = currentRow(5)
							MyRow("name") = currentRow(7)
							StateCUSourceDataSet.Tables("climate_stations").Rows.Add(MyRow)
						End If
					Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
						' Malformed lines that come before the first data line are skipped without
						' a message. Later ones are reported, and the loop carries on with the
						' next line.
						If intRecordCount > 0 Then
							MsgBox("Climate Station file line " & ex.Message & "is not valid and will be skipped.")
						End If
					End Try
				End While
			End Using
			Return (intRecordCount)
		Else
			'	File doesn't exist.
			Return 0
		End If
	End Function


    Public Function GetClimateStationIndex(ByRef ClimateStationID As String) As Integer

        ' Returns 1 for whatever ID is passed in.
        Return 1

	End Function

	Public Sub copyToClipboard(ByRef DGVObject As DataGridView)

		' GetClipboardContent gives Nothing when there is nothing to copy; in that case the
		' existing clipboard contents are left unchanged.
		Dim dataObj As IDataObject = DGVObject.GetClipboardContent
		If dataObj Is Nothing Then Exit Sub
		Clipboard.SetDataObject(dataObj)

	End Sub

	Public Function dgv_selected_column_min(ByRef DGVObject As DataGridView) As Integer
		' An empty selection gives -1. A single cell returns its own column without running the
		' scan.
		Select Case DGVObject.SelectedCells.Count
			Case 0
				Return -1
			Case 1
				Return DGVObject.SelectedCells.Item(0).ColumnIndex
		End Select

		' The 99999 start is replaced by the first cell scanned. For selected cells in columns 3,
		' 1 and 4 the result is 1, even when the selection is not rectangular.
		Dim minColumns As Integer = 99999
		For Each cell As DataGridViewCell In DGVObject.SelectedCells
			If cell.ColumnIndex < minColumns Then
				minColumns = cell.ColumnIndex
			End If
		Next

		'	Found a selection
		Return minColumns
	End Function

	Public Function dgv_selected_column_max(ByRef DGVObject As DataGridView) As Integer
		Select Case DGVObject.SelectedCells.Count
			Case 0
				Return -1
			Case 1
				Return DGVObject.SelectedCells.Item(0).ColumnIndex
		End Select

		' The -99999 start is replaced by the first cell scanned. For columns 3, 1 and 4 the
		' result is 4, so together with dgv_selected_column_min this gives the selection's column
		' span.
		Dim maxColumns As Integer = -99999
		For Each cell As DataGridViewCell In DGVObject.SelectedCells
			If cell.ColumnIndex > maxColumns Then
				maxColumns = cell.ColumnIndex
			End If
		Next

		'	Found a selection
		Return maxColumns
	End Function

	Public Function pasteFromClipboardCSV(ByRef DGVObject As DataGridView) As Integer
		Dim intReturn As Integer = 0
		' The paste runs only when the clipboard holds CSV data; otherwise 0 is returned and the
		' grid is untouched. The helper's result is passed back unchanged.
		If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
			Dim dataObj As IDataObject = Clipboard.GetDataObject
			intReturn = intPasteCSVObjectIntoDataGridView(dataObj, DGVObject)
		End If
		Return (intReturn)
	End Function

	''' <summary>
	''' Uses the same CSV gate as pasteFromClipboardCSV, but passes the minimum and maximum bounds
	''' on to the constrained paste helper.
	''' </summary>
	Public Function pasteFromClipboardCSVConstrained(ByRef DGVObject As DataGridView, minimum_value As Single, maximum_value As Single) As Integer
		Dim intReturn As Integer = 0
		If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
			Dim dataObj As IDataObject = Clipboard.GetDataObject
			intReturn = intPasteCSVObjectIntoDataGridViewConstrained(dataObj, DGVObject, minimum_value, maximum_value)
		End If
		Return (intReturn)
	End Function

	''' <summary>
	''' Uses the same CSV gate, passing the Single bounds to the no-missing constrained helper.
	''' </summary>
	Public Function pasteFromClipboardCSVConstrainedNoMissing(ByRef DGVObject As DataGridView, minimum_value As Single, maximum_value As Single) As Integer
		Dim intReturn As Integer = 0
		If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
			Dim dataObj As IDataObject = Clipboard.GetDataObject
			intReturn = intPasteCSVObjectIntoDataGridViewConstrainedNoMissing(dataObj, DGVObject, minimum_value, maximum_value)
		End If
		Return (intReturn)
	End Function

	''' <summary>
	''' Uses the same CSV gate, with Integer bounds for the integer no-missing helper.
	''' </summary>
	Public Function pasteFromClipboardCSVConstrainedNoMissingInteger(ByRef DGVObject As DataGridView, minimum_value As Integer, maximum_value As Integer) As Integer
		Dim intReturn As Integer = 0
		If Clipboard.ContainsData(DataFormats.CommaSeparatedValue) Then
			Dim dataObj As IDataObject = Clipboard.GetDataObject
			intReturn = intPasteCSVObjectIntoDataGridViewConstrainedNoMissingInteger(dataObj, DGVObject, minimum_value, maximum_value)
		End If
		Return (intReturn)
	End Function

	'	To shift a section of a data table column by a constant value
	Public Sub ShiftDataGridViewSelection(ByRef DGVObject As DataGridView)

		If (DGVObject.SelectedCells Is Nothing) Then
			'No rows are selected.  Show an error message
			MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Add Value"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Return
		End If

		Dim strInputData As String = ""
		Dim currentGridViewCell As DataGridViewCell
		Dim sngValue As Single


		' InputBox returns an empty string on Cancel. Because the entry is trimmed, a blank or
		' spaces-only entry is also treated as a cancel.
		strInputData = Trim(InputBox("Enter a numeric value to add to the cells:", "StateCU - Add Value", "0.0"))
		If strInputData = "" Then
			'Cancel the process
			Exit Sub
		End If

		'	Try to convert the value into a Single
		If Single.TryParse(strInputData, sngValue) Then
			'	Then success
			'	Value adjustment must be between -100000 and 100000, should this depend on units?

			Select Case sngValue
				' The tests are strict, so exactly -100000 and exactly 100000 are accepted.
				Case Is < -100000
					MyMsgBoxPrompt = "Error:  Added value can not be less than -100000"
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Add Value"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Is > 100000
					MyMsgBoxPrompt = "Error:  Added value can not be greater than 100000"
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Add Value"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Else

					'	Ok here we loop through the cells and add the value
					For Each currentGridViewCell In DGVObject.SelectedCells
						With currentGridViewCell
							' Read-only cells are skipped without any message.
							If (.ReadOnly = False) Then
								' Cells equal to -999 keep that value and are not shifted.
								If (.Value <> -999.0) Then
									' Val reads the leading numeric part of the cell value, so a
									' cell of 12.5 shifted by 2 becomes 14.5.
									.Value = Val(.Value) + sngValue
								End If
							End If
						End With
					Next
			End Select

		Else
			'	Then error - inform and return
			MyMsgBoxPrompt = "Error:  Added value must be a numeric value."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Add Value"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
		End If

	End Sub

	''' <summary>
	''' Returns the number of cells changed. The result is 0 when the user cancels, when the shift
	''' is out of range, or when any eligible cell would end up outside minimum_value to
	''' maximum_value.
	''' </summary>
	Public Function ShiftDataGridViewSelectionConstrained(ByRef DGVObject As DataGridView,
		minimum_value As Single, maximum_value As Single,
		minimum_shift As Single, maximum_shift As Single) As Integer

		If (DGVObject.SelectedCells Is Nothing) Then
			'No rows are selected.  Show an error message
			MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Add Value"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Return 0
		End If

		Dim strInputData As String = ""
		Dim currentGridViewCell As DataGridViewCell
		Dim sngValue As Single
		Dim iAffected As Integer = 0

		' A blank or cancelled entry returns 0 before any cell is examined.
		strInputData = Trim(InputBox("Enter a numeric value to add to the cells:", "StateCU - Add Value", "0.0"))
		If strInputData = "" Then
			'Cancel the process
			Return 0
		End If

		'	Try to convert the value into a Single
		If Single.TryParse(strInputData, sngValue) Then
			'	Then success
			'	Value adjustment must be between minimum_shift and maximum_shift

			Select Case sngValue
				' The comparisons are strict, so a shift exactly equal to minimum_shift or
				' maximum_shift is allowed.
				Case Is < minimum_shift
					MyMsgBoxPrompt = "Error:  Added value can not be less than " & minimum_shift
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Add Value"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Is > maximum_shift
					MyMsgBoxPrompt = "Error:  Added value can not be greater than " & maximum_shift
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Add Value"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Else

					' This flag is cleared by the first pass and decides whether the second pass
					' runs at all.
					Dim all_shifts_ok As Boolean = True

					'	first check if all shift values are allowed before any altered!
					For Each currentGridViewCell In DGVObject.SelectedCells
						Dim dgvCell As DataGridViewCell
						dgvCell = currentGridViewCell
						With dgvCell
							If (Not .ReadOnly) Then
								Dim currentCellValue As Single
								' Cells whose value does not parse as a Single are ignored in both
								' passes: they neither block the shift nor get changed.
								If (Single.TryParse(.Value.ToString(), currentCellValue)) Then
									Select Case currentCellValue
										' Select Case takes the first matching branch, so -999 is
										' skipped even when it lies inside minimum_value to
										' maximum_value.
										Case -999
											'	Already missing
										Case (minimum_value) To (maximum_value)
											' Example with bounds 0 to 100, cells 95 and 10, and a
											' shift of 10: 95 becomes 105, which fails the check,
											' so neither cell is changed.
											Dim newValue As Single = currentCellValue + sngValue
											Select Case newValue
												Case (minimum_value) To (maximum_value)
													'	Ok
												Case Else
													all_shifts_ok = False
											End Select
										' A current value that is already outside the range (other
										' than -999) blocks the whole shift, even if the shift
										' would bring it back inside.
										Case Else
											all_shifts_ok = False
									End Select
								End If
							Else
							End If
						End With
					Next

					' The second pass repeats the same tests, so it writes exactly the cells the
					' first pass approved.
					If (all_shifts_ok) Then

						'	Ok here we loop through the cells and add the value
						For Each currentGridViewCell In DGVObject.SelectedCells
							Dim dgvCell As DataGridViewCell
							dgvCell = currentGridViewCell
							With dgvCell
								If (Not .ReadOnly) Then
									Dim currentCellValue As Single
									If (Single.TryParse(.Value.ToString(), currentCellValue)) Then
										Select Case currentCellValue
											Case -999
												'	Already missing
											Case (minimum_value) To (maximum_value)
												Dim newValue As Single = currentCellValue + sngValue
												Select Case newValue
													Case (minimum_value) To (maximum_value)
														' Counts only the cells actually written, which
														' becomes the function's return value.
														iAffected = iAffected + 1
														.Value = newValue
													Case Else
												End Select
											Case Else
										End Select

									End If
								Else
								End If
							End With
						Next
					Else
						'	Error
						MyMsgBoxPrompt = "Error:  Unable to adjust values because it would result in one or more invalid values.  Valid values are " & minimum_value & " to " & maximum_value & "."
						MyMsgBoxStyle = MsgBoxStyle.Exclamation
						MyMsgBoxTitle = "StateCU - Add Value"
						MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					End If

			End Select

		Else
			'	Then error - inform and return
			MyMsgBoxPrompt = "Error:  Added value must be a numeric value."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Add Value"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
		End If

		' Returns 0 on every rejection path, since iAffected only grows inside the apply loop.
		Return iAffected

	End Function

	'	To scale a section of a data table column by a constant factor
	Public Sub ScaleDataGridViewSelection(ByRef DGVObject As DataGridView)

		If (DGVObject.SelectedCells Is Nothing) Then
			'No rows are selected.  Show an error message
			MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Scale Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Return
		End If

		Dim strInputData As String = ""
		Dim currentGridViewCell As DataGridViewCell
		Dim sngValue As Single


		' The default factor of 1.0 leaves the values unchanged if the user just confirms.
		strInputData = Trim(InputBox("Enter a numeric scale factor:", "StateCU - Scale Data", "1.0"))
		If strInputData = "" Then
			'Cancel the process
			Exit Sub
		End If

		'	Try to convert the value into a Single
		If Single.TryParse(strInputData, sngValue) Then
			'	Then success
			'	Scaling must be between 0 and 100.

			Select Case sngValue
				' Because the tests are strict, 0 is accepted and sets every eligible cell to 0,
				' and 100 is accepted as well.
				Case Is < 0
					MyMsgBoxPrompt = "Error:  Scale factor can not be negative."
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Scale Data"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Is > 100
					MyMsgBoxPrompt = "Error:  Scale factor can not be greater than 100"
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Scale Data"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Else

					'	Ok here we loop through the cells and multiply by the value
					For Each currentGridViewCell In DGVObject.SelectedCells
						With currentGridViewCell
							If (.ReadOnly = False) Then
								' Cells equal to -999 are not scaled.
								If (.Value <> -999.0) Then
									' For example, 12.5 scaled by 2 becomes 25.
									.Value = Val(.Value) * sngValue
								End If
							End If
						End With
					Next
			End Select

		Else
			'	Then error - inform and return
			MyMsgBoxPrompt = "Error:  Scale factor must be a numeric value."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Scale Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
		End If

	End Sub

	''' <summary>
	''' Follows the same two-pass, all-or-nothing pattern as ShiftDataGridViewSelectionConstrained
	''' but multiplies instead of adds, and returns the number of cells changed.
	''' </summary>
	Public Function ScaleDataGridViewSelectionConstrained(ByRef DGVObject As DataGridView,
		minimum_value As Single, maximum_value As Single,
		minimum_scale As Single, maximum_scale As Single) As Integer

		If (DGVObject.SelectedCells Is Nothing) Then
			'No rows are selected.  Show an error message
			MyMsgBoxPrompt = "Warning:  No cell(s) selected.  Please select one or more cells to adjust."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Scale Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Return 0
		End If

		Dim strInputData As String = ""
		Dim currentGridViewCell As DataGridViewCell
		Dim sngValue As Single
		Dim iAffected As Integer = 0

		' A blank or cancelled entry returns 0 before any cell is examined.
		strInputData = Trim(InputBox("Enter a numeric scale factor:", "StateCU - Scale Data", "1.0"))
		If strInputData = "" Then
			'Cancel the process
			Return 0
		End If

		'	Try to convert the value into a Single
		If Single.TryParse(strInputData, sngValue) Then
			'	Then success
			'	Value must be between minimum_scale and maximum_scale

			Select Case sngValue
				' A factor exactly equal to minimum_scale or maximum_scale is allowed.
				Case Is < minimum_scale
					MyMsgBoxPrompt = "Error:  Scale factor can not be less than " & minimum_scale
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Scale Data"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Is > maximum_scale
					MyMsgBoxPrompt = "Error:  Scale factor can not be greater than " & maximum_scale
					MyMsgBoxStyle = MsgBoxStyle.Exclamation
					MyMsgBoxTitle = "StateCU - Scale Data"
					MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
				Case Else

					' Shares its name with the flag in the shift routine, but here it records
					' whether every scaled value stays in range.
					Dim all_shifts_ok As Boolean = True

					'	first check if all scaled values are allowed before any altered!
					For Each currentGridViewCell In DGVObject.SelectedCells

						Dim dgvCell As DataGridViewCell
						dgvCell = currentGridViewCell

						With dgvCell
							If (Not .ReadOnly) Then
								Dim currentCellValue As Single
								' Values that do not parse are ignored in both passes.
								If (Single.TryParse(.Value.ToString(), currentCellValue)) Then
									Select Case currentCellValue
										' Checked first so that -999 is never scaled, even inside
										' the bounds.
										Case -999
											'	Already missing
										Case (minimum_value) To (maximum_value)
											' Example with bounds 0 to 1 and cells 0.4 and 0.6: a
											' factor of 1.5 gives 0.6 and 0.9, so both are
											' applied; a factor of 2 gives 1.2 for the second
											' cell, so nothing changes.
											Dim newValue As Single = currentCellValue * sngValue
											Select Case newValue
												Case (minimum_value) To (maximum_value)
													'	Ok
												Case Else
													all_shifts_ok = False
											End Select
										Case Else
											' An existing value already outside the bounds blocks
											' the whole scale operation.
											all_shifts_ok = False
									End Select
								End If
							Else
							End If
						End With
					Next

					' Writes happen only if the first pass approved every eligible cell.
					If (all_shifts_ok) Then
						'	Ok here we loop through the cells and multiply by the value
						For Each currentGridViewCell In DGVObject.SelectedCells
							Dim dgvCell As DataGridViewCell
							dgvCell = currentGridViewCell

							With dgvCell
								If (Not .ReadOnly) Then
									Dim currentCellValue As Single
									If (Single.TryParse(.Value.ToString(), currentCellValue)) Then
										Select Case currentCellValue
											Case -999
												'	Already missing
											Case (minimum_value) To (maximum_value)
												Dim newValue As Single = currentCellValue * sngValue
												Select Case newValue
													Case (minimum_value) To (maximum_value)
														' Counts the cells written, which becomes the return
														' value.
														iAffected = iAffected + 1
														.Value = newValue
													Case Else
												End Select
											Case Else
										End Select
									End If
								Else
								End If
							End With
						Next
					Else
						' The message gives the allowed value range, not the range for the factor.
						MyMsgBoxPrompt = "Error:  Unable to scale values because it would result in one or more invalid values.  Valid values are " & minimum_value & " to " & maximum_value & "."
						MyMsgBoxStyle = MsgBoxStyle.Exclamation
						MyMsgBoxTitle = "StateCU - Scale Data"
						MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
					End If
			End Select


		Else
			'	Then error - inform and return
			MyMsgBoxPrompt = "Error:  Scale factor must be a numeric value."
			MyMsgBoxStyle = MsgBoxStyle.Exclamation
			MyMsgBoxTitle = "StateCU - Scale Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
		End If

		' Returns 0 on cancel, on a rejected factor, or when the range check fails.
		Return iAffected

	End Function

#End Region

#Region "Data Cleaning Functions"


#End Region

End Module
