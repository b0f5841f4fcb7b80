Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' The scenario (response, *.rcu) file editor. It lists the scenario_files table of the source data
''' set, one row per input file type, and writes the RCU file named by scenfull through the target
''' data set. The caller fills scenario_files first: from the open scenario (Input File List), from
''' an RCU file (Edit existing RCU file), or empty with scenfull = "" (Create new RCU file). A save
''' sets scenfull to the file written and new_data_saved to True.
''' </summary>
Friend Class frmRCU2
  Inherits System.Windows.Forms.Form

  Dim dt As DataTable ' the file list shown in the grid, one row per scenario_files row and in the same order
  Dim dgv_ready As Boolean ' this flag is used to make sure we aren't dealing with events when the dgv is loading
  Dim dirty_flag As Boolean 'this flag is set when the data is modified, indicating that it needs to be saved

  Private Sub frmRCU2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Dim fileType As String = ""
    Dim ext As String = ""

    dgv_ready = False
    ' A new RCU file starts without the comment records of a file read earlier.
    If scenfull = "" Then StateCUSourceDataSet.Tables("rcu_copied_records").Clear()
    ShowScenarioFileName()

    dt = New DataTable
    With dt
      .Columns.Add("token", GetType(System.String)) '0
      .Columns.Add("extension", GetType(System.String)) '1
      .Columns.Add("file_name", GetType(System.String)) '2
    End With
    For Each row As DataRow In StateCUSourceDataSet.Tables("scenario_files").Rows
      ConvertFileTypeTokenToFileTypeAndExtension(row("token").ToString, fileType, ext)
      dt.Rows.Add(row("token").ToString, ext, row("file_name").ToString)
    Next

    With dgv_files
      .DataSource = dt
      .AllowUserToOrderColumns = False
      .Columns("token").HeaderText = "File Type"
      .Columns("token").ReadOnly = True
      .Columns("extension").HeaderText = "Extension"
      .Columns("extension").ReadOnly = True
      .Columns("file_name").HeaderText = "File Name"
      .Columns("file_name").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
      ' Rows stay in table order, since save and browse find a row by its index.
      For Each c As DataGridViewColumn In .Columns
        c.SortMode = DataGridViewColumnSortMode.NotSortable
      Next
    End With

    dgv_ready = True
    dirty_flag = False
  End Sub

  Private Sub ShowScenarioFileName()
    If scenfull = "" Then
      Label1.Text = "Scenario file: (new, not yet saved)"
    Else
      Label1.Text = "Scenario file: " & scenfull
    End If
  End Sub

  Private Sub CellChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv_files.CellValueChanged
    If dgv_ready Then dirty_flag = True
  End Sub

  Public Sub cmdBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBrowse.Click
    Dim fileType As String = ""
    Dim ext As String = ""

    If dgv_files.CurrentRow Is Nothing Then Exit Sub
    Dim row As DataRow = dt.Rows(dgv_files.CurrentRow.Index)
    ConvertFileTypeTokenToFileTypeAndExtension(row("token").ToString, fileType, ext)

    OpenFileDialog1.Filter = fileType & " (*." & ext & ")|*." & ext & "|All Files (*.*)|*.*"
    OpenFileDialog1.FilterIndex = 1
    OpenFileDialog1.FileName = ""
    OpenFileDialog1.InitialDirectory = datapath
    OpenFileDialog1.Title = "Select " & fileType & " File"
    If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      dgv_files.EndEdit()
      row("file_name") = OpenFileDialog1.FileName
      dirty_flag = True
    End If
  End Sub

  Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
    If Not Me.Validate Then
      Exit Sub
    End If

    ' A new RCU file has no name yet, so Save asks for one.
    If scenfull = "" Then
      save_as()
    Else
      save(scenfull)
    End If
  End Sub

  Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click
    If Not Me.Validate Then
      Exit Sub
    End If

    save_as()
  End Sub

  Private Sub save_as()
    SaveFileDialog1.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"
    SaveFileDialog1.FilterIndex = 1
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.InitialDirectory = datapath
    SaveFileDialog1.Title = "Save Scenario File"

    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      save(SaveFileDialog1.FileName)
    End If
  End Sub

  ''' <summary>
  ''' Puts the grid's file names back into the source scenario_files rows and writes the RCU file
  ''' from the target data set. Rows with a blank name are left out of the file.
  ''' </summary>
  Private Sub save(ByVal fileName As String)
    dgv_files.EndEdit()
    BindingContext(dt).EndCurrentEdit()

    Dim scenarioFiles As DataTable = StateCUSourceDataSet.Tables("scenario_files")
    For i As Integer = 0 To dt.Rows.Count - 1
      scenarioFiles.Rows(i)("file_name") = Trim(dt.Rows(i)("file_name").ToString)
    Next

    CopyRCUCopiedRecordsFromSourceToTargetDataset()
    CopyRCUFileFromSourceToTargetDataset()
    CreateRCUFileFromTargetDataset(fileName, "# " & If(scenfull = "", "Created", "Modified") & " by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)

    scenfull = fileName
    new_data_saved = True
    dirty_flag = False
    ShowScenarioFileName()
  End Sub

  Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
    Me.Close()
  End Sub

  Private Sub frmRCU2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Dim x As DialogResult

    dgv_files.EndEdit()
    If dirty_flag = True Then
      x = MessageBox.Show("Some file names have been changed.  Do you want to save the changes before exiting?", "StateCU", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
      If x = Windows.Forms.DialogResult.Yes Then
        If scenfull = "" Then
          save_as()
        Else
          save(scenfull)
        End If
      End If
      dirty_flag = False
    End If
  End Sub

End Class
