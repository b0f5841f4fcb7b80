Imports Microsoft.VisualBasic.Compatibility.VB6
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class frmWBSum_New
	Inherits System.Windows.Forms.Form

	Public Sub Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Save.Click
		Dim I As Short
		Dim FileNo As Short
		Dim f As AxMSHierarchicalFlexGridLib.AxMSHFlexGrid
		Dim cbo As System.Windows.Forms.ComboBox

		' This guard means a template file is never written without at least one grid row.
		If NumDataViewRecords = 0 Then
			MyMsgBoxPrompt = "Error: The Data View options form is empty. You must have at least one data row before saving."
			MyMsgBoxStyle = MsgBoxStyle.Critical
			MyMsgBoxTitle = "Check Data"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			Exit Sub
		End If

		CommonDialog2Save.OverwritePrompt = True
		CommonDialog2Save.Filter = "All Files (*.*)|*.*|StateCU Time Series Data View Template Files (*.dv1)|*.dv1"
		CommonDialog2Save.FilterIndex = 2
		CommonDialog2Save.Title = "Create StateCU Time Series Data View Template File"
        If CommonDialog2Save.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
		FileNo = FreeFile
		FileOpen(FileNo, CommonDialog2Save.FileName, OpenMode.Output)
		''Saves the number of Data View Options rows to the file.
		f = DataViewOptionsFlexGrid
		' The layout is as follows: the row count, then seven fields per row (grid columns 1 to
		' 7), then each year list's item count and selected index followed by its items, then
		' NumTSA. Open_Click reads these back in exactly this order.
		WriteLine(FileNo, NumDataViewRecords)
		With f
			For I = 1 To NumDataViewRecords
				WriteLine(FileNo, .TextMatrix(I, 1), .TextMatrix(I, 2), .TextMatrix(I, 3), .TextMatrix(I, 4), .TextMatrix(I, 5), .TextMatrix(I, 6), .TextMatrix(I, 7))
			Next 
		End With

		cbo = BeginYearList
		' SelectedIndex is saved as -1 when nothing is selected, and Open_Click restores that as
		' no selection.
		WriteLine(FileNo, cbo.Items.Count, cbo.SelectedIndex)
		For I = 1 To cbo.Items.Count
			WriteLine(FileNo, GetItemString(BeginYearList, I - 1))
		Next 

		cbo = EndYearList
		WriteLine(FileNo, cbo.Items.Count, cbo.SelectedIndex)
		For I = 1 To cbo.Items.Count
			WriteLine(FileNo, GetItemString(EndYearList, I - 1))
		Next 

		WriteLine(FileNo, NumTSA)

		FileClose(FileNo)
		' This is cleared only after the file has been written and closed.
		DirtyFlag = False

	End Sub
	
	Public Sub Open_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Open.Click
		Dim TSInputFileName As String
		Dim TSOutputFileName As String
		Dim DataType As String
		Dim OutPutInterval As String
		Dim WaterClass As String
		Dim FileName As String
		Dim FileYear As String
		Dim FileNo As Short
		Dim row As Short
		Dim I As Short
		Dim NBeginYears As Short 'number of years in BeginYearList combobox
		Dim BeginYearIndex As Short ' selected index in BeginYearList combobox
		Dim NEndYears As Short ' number of years in EndYearList combobo
		Dim EndYearIndex As Short ' selected index in EndYearList combobo
		Dim ComboItem As String

		'Ask the user if they are sure if there are already data view options.
		If NumDataViewRecords > 0 Then
			MyMsgBoxPrompt = "Warning: Opening a new data view template file will clear the existing data view options.  Are you sure you want to open a new data view template file?"
			MyMsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
			MyMsgBoxTitle = "StateCU Time Series Data Tool"
			MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
			If MyMsgBoxResponse = MsgBoxResult.No Then
				Exit Sub
			End If
		End If

		' The options are reset before the dialog opens, so cancelling the dialog still leaves the
		' grid cleared.
		ResetDataViewOptions()

		CommonDialog2Open.CheckFileExists = True
		CommonDialog2Open.CheckPathExists = True
		CommonDialog2Open.Filter = "All Files (*.*)|*.*|StateCU Time Series Data View Template Files (*.dv1)|*.dv1"
		CommonDialog2Open.FilterIndex = 2
		CommonDialog2Open.Title = "Open StateCU Time Series Data View Template File"
        If CommonDialog2Open.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        FileNo = FreeFile
		FileOpen(FileNo, CommonDialog2Open.FileName, OpenMode.Input)
		Try
		' Each pass reads one full block in the same order Save_Click writes it. Any field that is
		' missing or out of order shifts every later read.
		Do While Not (EOF(FileNo))
			Input(FileNo, NumDataViewRecords)
			' The extra row keeps row 0 as the header, so data rows use 1 to NumDataViewRecords.
			DataViewOptionsFlexGrid.Rows = NumDataViewRecords + 1
			For row = 1 To NumDataViewRecords
				Input(FileNo, TSInputFileName)
				Input(FileNo, TSOutputFileName)
				Input(FileNo, WaterClass)
				Input(FileNo, DataType)
				Input(FileNo, OutPutInterval)
				Input(FileNo, FileYear)
				Input(FileNo, FileName)
				With DataViewOptionsFlexGrid
					.TextMatrix(row, 0) = CStr(row)
					.Row = row
					.Col = 0
					.CellAlignment = 4
					.CellFontBold = True
					.TextMatrix(row, 1) = TSInputFileName
					.TextMatrix(row, 2) = TSOutputFileName
					.TextMatrix(row, 3) = WaterClass
					.TextMatrix(row, 4) = DataType
					.TextMatrix(row, 5) = OutPutInterval
					.TextMatrix(row, 6) = FileYear
					.TextMatrix(row, 7) = FileName
				End With
			Next
			Input(FileNo, NBeginYears)
			Input(FileNo, BeginYearIndex)

			For I = 1 To NBeginYears
				Input(FileNo, ComboItem)
				Call BeginYearList.Items.Add((ComboItem))
			Next 
			' The index is applied only after all items have been added, so that it falls inside
			' the list.
			BeginYearList.SelectedIndex = BeginYearIndex
			BeginYearList.Enabled = True

			Input(FileNo, NEndYears)
			Input(FileNo, EndYearIndex)

			For I = 1 To NEndYears
				Input(FileNo, ComboItem)
				Call EndYearList.Items.Add((ComboItem))
			Next 
			EndYearList.SelectedIndex = EndYearIndex
			EndYearList.Enabled = True

			Input(FileNo, NumTSA)
		Loop 

		If NumDataViewRecords > 0 Then
			DataViewOptionsFlexGrid.Enabled = True
			DataViewOptionsFlexGrid.ColSel = 0
			DataViewOptionsFlexGrid.RowSel = 0
		End If

		Finally
			FileClose(FileNo)
		End Try

	End Sub
	
	Private Sub StructureListComboBox_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StructureListComboBox.SelectedIndexChanged
		If UserSelected Then
			' Writes to the cell recorded by the last grid click, which may be a different cell
			' from the one under the combo box if the grid was clicked since.
			DataViewOptionsFlexGrid.TextMatrix(LastRow, LastCol) = StructureListComboBox.Text
			StructureListComboBox.Visible = False
			DirtyFlag = True
		End If
	End Sub

	Private Sub frmWBSum_New_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' Populate the forms data
		' Data View Template Files have two forms of component data.
		' Header data - the metadata for each input binary file
		' Body data - the listing of what data records to extract for export.

		ResetDataViewOptions()

	End Sub


	Private Sub DataViewOptionsFlexGrid_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DataViewOptionsFlexGrid.ClickEvent
		Dim I As Integer
		Dim FileName As String

		' When user clicks on the DataViewOptionsFlexGrid, hide structure & field dropdown lists.
		StructureListComboBox.Visible = False
		FieldListComboBox.Visible = False
		' Cleared before the combo boxes are filled and given a SelectedIndex, so
		' SelectedIndexChanged does not write those changes into the grid. It is set True again at
		' the end, so only a later pick by the user is copied back to LastRow and LastCol.
		UserSelected = False            ' we're leaving the combo box,


		With DataViewOptionsFlexGrid
			Select Case .Col      ' Populates the combobox depending on column
				Case 2      'Structure combobox
					If .Row > 0 Then
						' Get the file name on the row, then call ReadFileHeaderIntoControlLists
						' so we have all the metadata options for the file.
						FileName = .TextMatrix(.Row, 7)
						' Appends the structure names onto list boxes.
						ReadFileHeaderIntoControlLists(FileName)
						StructureListComboBox.Width = CInt(VB6.TwipsToPixelsX(.CellWidth))
						' CellTop is in twips relative to the grid, while the grid's Top is in
						' pixels, so the grid offset is converted to twips, added, and the sum
						' converted back. At 15 twips per pixel, a grid Top of 100 px and a
						' CellTop of 300 twips give 1800 twips, or 120 px.
						StructureListComboBox.Top = CInt(VB6.TwipsToPixelsY((.CellTop + VB6.PixelsToTwipsY(DataViewOptionsFlexGrid.Top))))
						StructureListComboBox.Left = CInt(VB6.TwipsToPixelsX((.CellLeft + VB6.PixelsToTwipsX(DataViewOptionsFlexGrid.Left))))
						' Select the cell's current value in the drop down list.
						If .TextMatrix(.Row, .Col) = strDefault Then
							' A cell still holding the placeholder selects no item, so that any pick,
							' the first item too, changes the selection and reaches the cell.
							' Otherwise the loop selects the matching item; if several match, the
							' last one wins.
							StructureListComboBox.SelectedIndex = (-1)
						Else
							For I = 0 To StructureListComboBox.Items.Count - 1
								If .TextMatrix(.Row, .Col) = GetItemString(StructureListComboBox, I) Then
									StructureListComboBox.SelectedIndex = (I)
								End If
							Next 
						End If
						StructureListComboBox.Visible = True
					Else
						'In case the user clicks on top row
					End If
				Case 4      'time series  changed from analysis method to Data Type
					If .Row > 0 Then  ' user clicked anywhere but column 0 (the column of row numbers)

						' Get the file name of from the 7th grid (hidden) column
						FileName = .TextMatrix(.Row, 7)
						' Appends the structure names onto list boxes.
						ReadFileHeaderIntoControlLists(FileName) ' this also populates the FieldListComboBox

						FieldListComboBox.Width = CInt(VB6.TwipsToPixelsX(.CellWidth))
						FieldListComboBox.Top = CInt(VB6.TwipsToPixelsY((.CellTop + VB6.PixelsToTwipsY(DataViewOptionsFlexGrid.Top))))
						FieldListComboBox.Left = CInt(VB6.TwipsToPixelsX((.CellLeft + VB6.PixelsToTwipsX(DataViewOptionsFlexGrid.Left))))
						If .TextMatrix(.Row, .Col) = strDefault Then
							FieldListComboBox.SelectedIndex = (-1)
						Else
							For I = 0 To FieldListComboBox.Items.Count - 1
								If .TextMatrix(.Row, .Col) = GetItemString(FieldListComboBox, I) Then
									FieldListComboBox.SelectedIndex = (I)
								End If
							Next 
						End If
						FieldListComboBox.Visible = True
					Else
						'In case the user clicks on the top row
					End If
			End Select
			' Recorded for every click, including clicks on the header row and on columns that
			' show no combo box.
			LastRow = CShort(.Row)
			LastCol = CShort(.Col)
		End With
		UserSelected = True

	End Sub

    Public Sub CheckDataViewGrid()
        Dim curRow As Short
        Dim FileNo As Short
        Dim strFile As String
        Dim curField As Short
        Dim bFieldFound As Boolean
        Dim bStructureFound As Boolean
        Dim curStructure As Short ' current structure number
        Dim abbrvFieldName As String

        ' Check the Data view options to assure they are valid for creating a report

        ' If there are no data view records then dont process form
        If NumDataViewRecords < 1 Then
            MyMsgBoxPrompt = "Error: The data view options grid is empty.  You must add data rows from the binary file before creating a report."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            NoData = True
            Exit Sub
        End If

        ' Determine total number of records to be processed.
        NumStrFldFileTuplesToDisplayTotal = 0
        NumFieldsToDisplayTotal = 0
        NumStructuresToDisplayTotal = 0
        curStructure = 0
        bNonNumericField = False


        'loop thru rows
        For curRow = 1 To NumDataViewRecords
            With DataViewOptionsFlexGrid    ' use form's flexgrid to test values
                ' Test for constraints
                If .TextMatrix(curRow, 2) = strDefault Or .TextMatrix(curRow, 4) = strDefault Then
                    MyMsgBoxPrompt = "Error: Record " & CStr(curRow) & " has an empty field. You must complete the data view record before creating a report. (Be sure to select an item from the dropdown list BEFORE leaving the cell.)"
                    MyMsgBoxStyle = MsgBoxStyle.Critical
                    MyMsgBoxTitle = "Check Data"
                    MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
                    NoData = True
                    Exit Sub
                End If

                ' Determine the number of data lines in the source data file.
                ' (Output will accumulate one line for each record in the data file.)
                If .TextMatrix(curRow, 2) = strAllStructures Then
                    strFile = .TextMatrix(curRow, 7)
                    FileNo = FreeFile
                    FileOpen(FileNo, strFile, OpenMode.Binary, OpenAccess.Read)
                    ' Next line assumes first entry in file is the number of time steps or data lines!!!!
                    ' So its the count that is required. Note that this is different than TSDataListNumRec which
                    ' includes all time steps for all structures.
                    FileGet(FileNo, NumStr)
                    FileClose(FileNo)
                Else
                    ' User has a single structure selected.
                    NumStr = 1
                End If

                ' Accumulate the Num Structures summing times the count of structures selected times the records in the data view template file.
                NumStrFldFileTuplesToDisplayTotal = NumStrFldFileTuplesToDisplayTotal + NumStr

                ' Check list of fields to see if already in list
                bFieldFound = True
                For curField = 1 To NumFieldsToDisplayTotal
                    If cFldNameList(curField) = .TextMatrix(curRow, 4) Then
                        bFieldFound = False
                    End If
                Next

                ' If field not in list, then add it
                If bFieldFound Then
                    NumFieldsToDisplayTotal = NumFieldsToDisplayTotal + 1
                    cFldNameList(NumFieldsToDisplayTotal) = .TextMatrix(curRow, 4)
                End If

                ' Make sure structure name not repeated
                bStructureFound = True
                For curField = 1 To curStructure
                    If cStrNameList(curField) = .TextMatrix(curRow, 2) Then
                        bStructureFound = False
                    End If
                Next

                ' If structure name not repeated and this is a single channel/selected wdid or a total,
                '   then keep track of it and count it once.
                If bStructureFound Then
                    NumStructuresToDisplayTotal = NumStructuresToDisplayTotal + NumStr
                    curStructure = curStructure + 1
                    cStrNameList(curStructure) = .TextMatrix(curRow, 2)
                End If

                abbrvFieldName = LCase(Trim(DataViewOptionsFlexGrid.TextMatrix(curRow, 4)))
                Select Case abbrvFieldName
                    ' The match is made after lower-casing and trimming, so any capitalization or
                    ' surrounding spaces still count as this non-numeric field.
                    Case "analysis method"
                        bNonNumericField = True
                End Select
            End With

        Next
        ' Test if begin year > end year.  If so, then error
        If BeginYearList.SelectedIndex > EndYearList.SelectedIndex Then
            MyMsgBoxPrompt = "Error: The selected begin year must lower than the selected end year.  Adjust the selected years."
            MyMsgBoxStyle = MsgBoxStyle.Critical
            MyMsgBoxTitle = "Check Data"
            MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)
            NoData = True
            Exit Sub
        End If
    End Sub


End Class
