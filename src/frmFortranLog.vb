' Shows the simulation log: loading the form marks the main form's label as an unsuccessful
' simulation when ilogsw is 1, then reads the log file line by line into the text box, while the
' menu closes, prints, or sets InpFile1 to the log name and opens the output info form.
Option Strict Off
Option Explicit On
Friend Class frmFortranLog
  Inherits System.Windows.Forms.Form

  Private Sub frmFortranLog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    Dim aline As String


    'If there is an unsuccessful termination of the program then
    '  change the caption on screen
    If ilogsw = 1 Then initfm.Label6.Text = "Unsuccessful Simulation"

    'open the fortran.log file
    If Mid(logfile, 2, 1) = ":" Or Mid(logfile, 1, 1) = "/" Then
      ' A colon as second character or a leading slash means logfile already holds a full path;
      ' otherwise it is joined to datapath, adding a backslash only when datapath lacks one.
      FileOpen(2, logfile, OpenMode.Input)
    ElseIf Mid(datapath, Len(datapath), 1) = "\" Then
      FileOpen(2, datapath & logfile, OpenMode.Input)
    Else
      FileOpen(2, datapath & "\" & logfile, OpenMode.Input)
    End If

    Do
      If EOF(2) Then Exit Do
      aline = LineInput(2)
      ' Each line is prefixed with a line break, so the text never ends with one.
      Text1.Text = Text1.Text & vbCrLf & aline
    Loop

    FileClose(2)
  End Sub
  Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
    Me.Close()
  End Sub
  Public Sub mnuOutputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOutputFileInfo.Click
    If ilogsw = 1 Then
      MsgBox("The StateCU program did not successfully complete its simulation.  Please see log file below.")
    End If
    InpFile1 = logfile
    frmOutputFileInfo.Show()
  End Sub

  Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint.Click
    PrintForm1.Print()
  End Sub


End Class
