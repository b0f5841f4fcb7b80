' Lets the user pick one of five daily-processing modes and an administration number, reading and
' writing the shared values TMPidaily, TMPiwrad, dddfile, admfile and addfile. On load it checks
' that each named file exists, clearing the path and switching off the modes that need it when it
' does not. It then normalizes TMPiwrad and restores the remembered mode, falling back to mode 5
' when that option is disabled. Each option's CheckedChanged handler sets which buttons and the
' number box are usable. Okay writes the mode number and the formatted box text back to the
' globals before closing, while Cancel just closes.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmDailyProcessing
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdAdminNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAdminNo.Click
        ' Shown modally, so this form waits until frmAdminNo closes.
        frmAdminNo.ShowDialog()
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		
		' Writes nothing, but any normalization already done in Load or by validation stays in the
		' globals.
		Me.Close()
	End Sub
	
	Private Sub cmdOkay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOkay.Click
        ' Only one branch runs, and if no option is checked nothing is written. Each branch stores
        ' its option number, then the box text with five decimals, e.g. "42" becomes "42.00000";
        ' text that does not parse stores "99999.00000".
        If Option1.Checked = True Then
            TMPidaily = 1
            Dim n As Double = 99999
            Dim isValid = Double.TryParse(txtAdminNo.Text, n)
            If isValid Then
                TMPiwrad = n.ToString("#####0.00000")
            Else
                TMPiwrad = "99999.00000"
            End If
        ElseIf Option2.Checked = True Then
            TMPidaily = 2
            Dim n As Double = 99999
            Dim isValid = Double.TryParse(txtAdminNo.Text, n)
            If isValid Then
                TMPiwrad = n.ToString("#####0.00000")
            Else
                TMPiwrad = "99999.00000"
            End If
        ElseIf Option3.Checked = True Then
            TMPidaily = 3
            Dim n As Double = 99999
            Dim isValid = Double.TryParse(txtAdminNo.Text, n)
            If isValid Then
                TMPiwrad = n.ToString("#####0.00000")
            Else
                TMPiwrad = "99999.00000"
            End If
        ElseIf Option4.Checked = True Then
            TMPidaily = 4
            Dim n As Double = 99999
            Dim isValid = Double.TryParse(txtAdminNo.Text, n)
            If isValid Then
                TMPiwrad = n.ToString("#####0.00000")
            Else
                TMPiwrad = "99999.00000"
            End If
        ElseIf Option5.Checked = True Then
            TMPidaily = 5
            Dim n As Double = 99999
            Dim isValid = Double.TryParse(txtAdminNo.Text, n)
            If isValid Then
                TMPiwrad = n.ToString("#####0.00000")
            Else
                TMPiwrad = "99999.00000"
            End If
        End If
        Me.Close()
	End Sub
	
	Private Sub cmdViewDailyDiversions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdViewDailyDiversions.Click
        ' Shown modally, like the admin number dialog.
        frmDDD2.ShowDialog()
	End Sub
	
	Private Sub frmDailyProcessing_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        ' Everything starts enabled and the file checks below only switch controls off, so a mode
        ' stays usable only when every file it depends on exists.
        Option1.Enabled = True
        Option2.Enabled = True
        Option3.Enabled = True
        Option4.Enabled = True
        Option5.Enabled = True

        cmdViewDailyDiversions.Enabled = True
        cmdAdminNo.Enabled = True
        lblSingleAdminNo.Enabled = True
        txtAdminNo.Enabled = True

        'Verify File Locations 
        If dddfile <> "" Then
            ' The cleared path is written back to the shared global, not just used by this form.
            If My.Computer.FileSystem.FileExists(dddfile) = False Then
                MsgBox("Warning: Specified daily diversion file (" & dddfile & ") does not exist.  Daily diversion options disabled.")
                dddfile = ""
            End If
        End If
        ' Modes 1, 2 and 3 and the diversion viewer depend on the daily diversion file.
        If dddfile = "" Then
            Option1.Enabled = False
            Option2.Enabled = False
            Option3.Enabled = False
            cmdViewDailyDiversions.Enabled = False
        End If
        If admfile <> "" Then
            If My.Computer.FileSystem.FileExists(admfile) = False Then
                MsgBox("Warning: Specified monthly administration file (" & admfile & ") does not exist.  Monthly administration options disabled.")
                admfile = ""
            End If
        End If
        ' Modes 2 and 4 depend on the monthly administration file.
        If admfile = "" Then
            Option2.Enabled = False
            Option4.Enabled = False
        End If
        If addfile <> "" Then
            If My.Computer.FileSystem.FileExists(addfile) = False Then
                MsgBox("Warning: Specified daily administration file (" & addfile & ") does not exist.  Daily administration options disabled.")
                addfile = ""
            End If
        End If
        ' Mode 1 also needs the daily administration file, so it needs both this file and the
        ' daily diversion file.
        If addfile = "" Then
            Option1.Enabled = False
        End If
        ' The admin number button goes off only when neither administration file is present; the
        ' option handlers below can still change it.
        If admfile = "" And addfile = "" Then
            cmdAdminNo.Enabled = False
        End If

        'Set TMPiwrad tmpidaily
        Dim TMPiwradDouble As Double = 0
        ' Anything not numeric or outside 0 to 99999 becomes "99999.00000"; e.g. "-5" and "abc"
        ' both map to it, while "12.5" becomes "12.50000".
        If Double.TryParse(TMPiwrad, TMPiwradDouble) Then
            If TMPiwradDouble >= 0 AndAlso TMPiwradDouble <= 99999 Then
                TMPiwrad = TMPiwradDouble.ToString("#####0.00000")
            Else
                TMPiwrad = "99999.00000"
            End If
        Else
            TMPiwrad = "99999.00000"
        End If
        txtAdminNo.Text = TMPiwrad
        ' The remembered mode is restored only if its option survived the file checks; otherwise,
        ' and for any value outside 1 to 5, mode 5 is selected and written back. Setting Checked
        ' fires that option's CheckedChanged handler, which sets the button and box states.
        Select Case TMPidaily
            Case 1
                If Option1.Enabled = True Then
                    Option1.Checked = True
                Else
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 2
                If Option2.Enabled = True Then
                    Option2.Checked = True
                Else
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 3
                If Option3.Enabled = True Then
                    Option3.Checked = True
                Else
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 4
                If Option4.Enabled = True Then
                    Option4.Checked = True
                Else
                    TMPidaily = 5
                    Option5.Checked = True
                End If
            Case 5
                TMPidaily = 5
                Option5.Checked = True
            Case Else
                TMPidaily = 5
                Option5.Checked = True
        End Select
        ' Asks the form to validate its active control, which can run txtAdminNo_Validating before
        ' the user edits anything.
        Me.Validate()

	End Sub
	
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		' Checked is read late-bound, which Option Strict Off allows. Modes 1 and 2 lock the
		' number box and turn on the viewer and admin number buttons.
		If eventSender.Checked Then
			cmdViewDailyDiversions.Enabled = True
			cmdAdminNo.Enabled = True
			lblSingleAdminNo.Enabled = False
			txtAdminNo.Enabled = False
		End If		
	End Sub
	
	Private Sub Option2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option2.CheckedChanged
		If eventSender.Checked Then
			cmdViewDailyDiversions.Enabled = True
			cmdAdminNo.Enabled = True
			lblSingleAdminNo.Enabled = False
			txtAdminNo.Enabled = False
		End If		
	End Sub
	
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
		' Mode 3 is the only mode that offers both the viewer and the number box. The box is
		' refilled from TMPiwrad, so text not yet accepted by validation is replaced.
		If eventSender.Checked Then
			cmdViewDailyDiversions.Enabled = True
			lblSingleAdminNo.Enabled = True
			cmdAdminNo.Enabled = False
			txtAdminNo.Enabled = True
			txtAdminNo.Text = VB6.Format(TMPiwrad, "#####0.00000")
		End If		
	End Sub
	
	Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
		' Mode 4 leaves only the admin number button usable.
		If eventSender.Checked Then
			cmdViewDailyDiversions.Enabled = False
			cmdAdminNo.Enabled = True
			lblSingleAdminNo.Enabled = False
			txtAdminNo.Enabled = False
		End If		
	End Sub
	
	Private Sub Option5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option5.CheckedChanged
		' Mode 5 leaves only the number box usable, refilled from TMPiwrad as in mode 3.
		If eventSender.Checked Then
			cmdViewDailyDiversions.Enabled = False
			cmdAdminNo.Enabled = False
			lblSingleAdminNo.Enabled = True
			txtAdminNo.Enabled = True
			txtAdminNo.Text = VB6.Format(TMPiwrad, "#####0.00000")
		End If		
	End Sub

    Private Sub txtAdminNo_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles txtAdminNo.Validating
        Dim n As Double
        Dim isValid = Double.TryParse(txtAdminNo.Text, n)
        If isValid Then
            ' The accepted range is 0 to 99999 inclusive. Out-of-range input cancels the focus
            ' change and puts the user back in the box.
            If n < 0 Then
                MsgBox("Administration number must be a number between 0 and 99999", MsgBoxStyle.Critical)
                e.Cancel = True
                txtAdminNo.Focus()
            ElseIf n > 99999 Then
                MsgBox("Administration number must be a number between 0 and 99999", MsgBoxStyle.Critical)
                e.Cancel = True
                txtAdminNo.Focus()
            Else
                ' In-range values are stored at once, so Cancel still keeps them; e.g. "7" becomes
                ' "7.00000" in both TMPiwrad and the box.
                TMPiwrad = n.ToString("####0.00000")
                txtAdminNo.Text = TMPiwrad
            End If
        Else
            ' Text that does not parse shows the same message and refocuses the box, leaving
            ' TMPiwrad as it was.
            MsgBox("Administration number must be a number between 0 and 99999", MsgBoxStyle.Critical)
            txtAdminNo.Focus()
        End If
    End Sub
End Class
