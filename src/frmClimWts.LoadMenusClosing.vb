Option Strict Off
Option Explicit On
Partial Friend Class frmClimWts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the structure or field being weighted: the one selected in Structure Information
    ''' (selid) or in Climate Station Information (selid2, iclim = 0), or a blank new field when
    ''' Climate Station Information adds one (ClimStaExists = 0). Combo index i is station i and
    ''' index 0 is no station; selecting a station fills its slot's weights and adjustments.
    ''' </summary>
    Private Sub frmClimWts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim combos() As ComboBox = {Combo1, Combo2, Combo3, Combo4, Combo5}
        Dim i, k As Short
        ExitFlagfrmClimWts = 0
        If iclim = 0 And ClimStaExists = 0 Then
            ' The new field starts at the location of the station selected in the list.
            CurrentStrIndex = 0
            txtLat.Text = frmClimInfo_Alternative.txtLatitude.Text
            txtElev.Text = frmClimInfo_Alternative.txtElevation.Text
            TempStrLoc1 = frmClimInfo_Alternative.txtCounty.Text
            TempStrLoc2 = frmClimInfo_Alternative.txtHuc.Text
        Else
            If iclim = 0 Then CurrentStrIndex = selid2 Else CurrentStrIndex = selid
            ' Latitude and elevation as the calling form shows them (tmpLat, tmpElev).
            txtLat.Text = tmpLat
            txtElev.Text = tmpElev
        End If
        txtID.Text = Trim(StrID(CurrentStrIndex))
        txtName.Text = Trim(StrName(CurrentStrIndex))
        Combo1ListIndex = -1
        Combo2ListIndex = -1
        Combo3ListIndex = -1
        Combo4ListIndex = -1
        Combo5ListIndex = -1
        For k = 0 To 4
            combos(k).Items.Clear()
            combos(k).Items.Add("")
            For i = 1 To NumSta
                combos(k).Items.Add(Sta_IDName(i))
            Next i
            combos(k).SelectedIndex = 0
        Next k
        For k = 1 To Val(NumWts(CurrentStrIndex))
            For i = 1 To NumSta
                If Trim(StaID(i)) = Trim(WtdClimID(CurrentStrIndex, k)) Then combos(k - 1).SelectedIndex = i
            Next i
        Next k
        ok_to_validate = True
    End Sub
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
    ''' <summary>
    ''' Mono validates every box of the form when it closes. As on Windows, a box is validated when
    ''' the user leaves it, not again on closing.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return True
    End Function
    Private Sub frmClimWts_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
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
