Option Strict Off
Option Explicit On
Partial Friend Class frmClimWts
    Inherits System.Windows.Forms.Form

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' Flag 99 marks an exit from the menu, and FormClosing asks whether to save, the same as
        ' for an unflagged close.
        ExitFlagfrmClimWts = 99
        Me.Close()

    End Sub
    Public Sub mnuInputFileInfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInputFileInfo.Click

        InpFile1 = strFile
        frmInputFileInfo.ShowDialog()

    End Sub
    Public Sub mnuPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        PrintForm1.Print()

    End Sub
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click

        ' The form closes only when GetClimateWtsFormData returns True. Otherwise it stays open
        ' with the edits kept.
        If GetClimateWtsFormData() Then
            ExitFlagfrmClimWts = 1
            Me.Close()
        End If
    End Sub
    Public Sub mnuSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveAs.Click



        If GetClimateWtsFormData() Then
            ExitFlagfrmClimWts = 2
            Me.Close()
        End If

    End Sub
    Private Sub frmClimWts_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' Flags 1 and 2 are left as set, so closing after Save or Save As does not prompt again.
        Select Case ExitFlagfrmClimWts
            Case 99

                ' The flag is reset before prompting, so a cancelled close leaves no stale flag.
                ExitFlagfrmClimWts = 0

                MyMsgBoxPrompt = "Do you want to save any changes made on this form?"
                ' OkCancel (1) + AbortRetryIgnore (2) = 3, the YesNoCancel style. DefaultButton3
                ' makes Cancel the default.
                MyMsgBoxStyle = CType(MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore +  _
                    MsgBoxStyle.DefaultButton3, MsgBoxStyle)
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                If MyMsgBoxResponse = MsgBoxResult.Yes Then

                    If GetClimateWtsFormData() Then
                        ExitFlagfrmClimWts = 1
                    Else
                        ' A failed save cancels the close, so unsaved edits are not lost.
                        Cancel = True
                    End If

                ElseIf MyMsgBoxResponse = MsgBoxResult.No Then
                    Cancel = False
                Else
                    ' Cancel, or dismissing the box, keeps the form open.
                    Cancel = True
                End If
            Case 1
                ExitFlagfrmClimWts = 1
            Case 2
                ExitFlagfrmClimWts = 2
            Case Else
                ExitFlagfrmClimWts = 0

                MyMsgBoxPrompt = "Do you want to save any changes made on this form?"
                MyMsgBoxStyle = CType(MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore +  _
                      MsgBoxStyle.DefaultButton3, MsgBoxStyle)
                MyMsgBoxTitle = "Warning"
                MyMsgBoxResponse = MsgBox(MyMsgBoxPrompt, MyMsgBoxStyle, MyMsgBoxTitle)

                If MyMsgBoxResponse = MsgBoxResult.Yes Then

                    If GetClimateWtsFormData() Then
                        ExitFlagfrmClimWts = 1
                    Else
                        Cancel = True
                    End If

                ElseIf MyMsgBoxResponse = MsgBoxResult.No Then
                    Cancel = False
                Else
                    Cancel = True
                End If
        End Select
        ' The local Cancel takes effect only through this write-back.
        eventArgs.Cancel = Cancel
    End Sub
End Class
