Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' Shown by the editors' save paths after they have written an input file and put its name in
''' scenfl. It offers to write the scenario (response) file, so that the scenario lists the file
''' names now held in the globals. The RCU file is written through the data set and a
''' StreamWriter, never through file numbers 1 and 2, since frmCropCoef shows this form while it
''' still has both open.
''' </summary>
Friend Class frmScenSave
  Inherits System.Windows.Forms.Form

  Private Sub frmScenSave_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Label2.Text = scenfl
    Label4.Text = scenfull
    ' Without a scenario file name only Save As can write one.
    cmdSave.Enabled = (scenfull <> "")
  End Sub

  Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
    SaveScenario(scenfull)
  End Sub

  Private Sub cmdSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAs.Click
    On Error GoTo ErrHandler

    SaveFileDialog1.Filter = "Response (*.rcu)|*.rcu|All Files (*.*)|*.*"
    SaveFileDialog1.FilterIndex = 1
    SaveFileDialog1.FileName = ""
    SaveFileDialog1.InitialDirectory = datapath
    SaveFileDialog1.Title = "Save Scenario File"
    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
      scenfull = SaveFileDialog1.FileName
      SaveScenario(scenfull)
    End If
    Exit Sub

ErrHandler:
    ' Error 32755 (the common-dialog Cancel code) leaves the form open without a message.
    If Err.Number = cdlCancel Then Exit Sub
    MsgBox("Error - " & Err.Description)
    Err.Clear()
  End Sub

  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' Rewrites the scenario file from the current file name globals, which the caller has already
  ''' pointed at the file it saved.
  ''' </summary>
  Private Sub SaveScenario(ByVal fileName As String)
    On Error GoTo ErrHandler

    LoadRCUDataIntoSourceDataSet()
    CopyRCUCopiedRecordsFromSourceToTargetDataset()
    CopyRCUFileFromSourceToTargetDataset()
    CreateRCUFileFromTargetDataset(fileName, "# Modified (updated " & RemovePath(scenfl) & ") by the StateCU GUI on: " & Date.Now & " by user: " & My.User.Name)
    Me.Close()
    Exit Sub

ErrHandler:
    If Err.Number = cdlCancel Then Exit Sub
    MsgBox("Error - " & Err.Description)
    Err.Clear()
  End Sub
End Class
