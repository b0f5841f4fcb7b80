' Keeps the orographic-adjustment controls for five station slots in step with the entered
' elevation, and range-checks the temperature and precipitation weight boxes on the climate
' weights form. When the elevation text changes, each slot's combo box selection is checked
' against StaElev. The slot's checkbox and its two adjustment boxes are then filled from OroTmpAdj
' and OroPptAdj at row CurrentStrIndex, or cleared and disabled. The Validating handlers act only
' while ok_to_validate is true, and they hold focus on any weight that does not parse or falls
' outside 0 to 10.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class frmClimWts
	Inherits System.Windows.Forms.Form
#Region "Elevation and weight checks"
	''' <summary>
	''' Opens the help form modally, so the weights form waits until the help form is closed.
	''' </summary>
	Public Sub OroAdjHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OroAdjHelp.Click
		frmOroAdjHelp.ShowDialog()
	End Sub
	''' <summary>
	''' Rebuilds all five slots on every keystroke in txtElev. Only whether the elevation is blank
	''' or "-999" matters here; the value itself is never read. Each slot ends in one of three
	''' states: checked with filled, enabled boxes; enabled but unchecked with empty, disabled
	''' boxes; or fully disabled and cleared.
	''' </summary>
	Private Sub txtElev_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtElev.TextChanged
		' VB "And" evaluates both Trim calls. Typing "-999" is treated the same as an empty box,
		' so the outer Else clears and disables all five slots.
		If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
			Dim i As Short
			' The combo position doubles as the StaElev index, so combo items must line up with
			' StaElev entries one for one.
			i = Combo1.SelectedIndex
			' Index 0 (or -1 when nothing is selected) means no station is chosen for this slot.
			If i > 0 Then
				' A station whose stored elevation is blank or "-999" cannot be adjusted, which
				' leads to the Else at the matching branch below.
				If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then

					Check1.Enabled = True
					' Slot 1 also requires ClimStaExists > 0 before it shows stored adjustments;
					' slots 2 to 5 test only the stored values. A stored value in either array is
					' enough to check the box and enable both adjustment fields.
					If ClimStaExists > 0 And (Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 1)) <> "") Then
						Check1.CheckState = System.Windows.Forms.CheckState.Checked
						txtOroTmpAdj1.Enabled = True
						txtOroPptAdj1.Enabled = True
						If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
							' Stored values are shown with two decimals; for example, a stored
							' "3.6" displays as "3.60".
							txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
						Else
							' If only a precipitation adjustment is stored, the temperature field
							' gets the default 3.6, shown as "3.60".
							txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
						End If
						If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
							txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
						Else
							' If only a temperature adjustment is stored, the precipitation field
							' gets the default 1, shown as "1.00".
							txtOroPptAdj1.Text = Trim(VB6.Format(1, "#0.00"))
						End If
					Else
						' The station has a usable elevation but no stored adjustment. The
						' checkbox stays enabled so the user can opt in, while both fields are
						' emptied and locked.
						Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
						txtOroTmpAdj1.Text = ""
						txtOroPptAdj1.Text = ""
						txtOroTmpAdj1.Enabled = False
						txtOroPptAdj1.Enabled = False
					End If
				Else
					' The selected station has no usable elevation, so the checkbox itself is
					' disabled as well.
					Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check1.Enabled = False
					txtOroTmpAdj1.Text = ""
					txtOroPptAdj1.Text = ""
					txtOroTmpAdj1.Enabled = False
					txtOroPptAdj1.Enabled = False
				End If
			Else
				' No station is selected in Combo1, so slot 1 is reset to fully disabled.
				Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check1.Enabled = False
				txtOroTmpAdj1.Text = ""
				txtOroPptAdj1.Text = ""
				txtOroTmpAdj1.Enabled = False
				txtOroPptAdj1.Enabled = False
			End If
			' Slot 2 repeats the slot 1 logic using Combo2 and column 2 of the adjustment arrays,
			' without the ClimStaExists test.
			i = Combo2.SelectedIndex
			If i > 0 Then
				If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
					Check2.Enabled = True
					' The same rule as slot 1: either stored adjustment for column 2 checks the
					' box and enables both fields.
					If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
						Check2.CheckState = System.Windows.Forms.CheckState.Checked
						txtOroTmpAdj2.Enabled = True
						txtOroPptAdj2.Enabled = True
						If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Then
							txtOroTmpAdj2.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 2), "#0.00"))
						Else
							txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
						End If
						If Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
							txtOroPptAdj2.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 2), "#0.00"))
						Else
							txtOroPptAdj2.Text = Trim(VB6.Format(1, "#0.00"))
						End If
					Else
						Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check2.Enabled = True
						txtOroTmpAdj2.Text = ""
						txtOroPptAdj2.Text = ""
						txtOroTmpAdj2.Enabled = False
						txtOroPptAdj2.Enabled = False
					End If
				Else
					Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check2.Enabled = False
					txtOroTmpAdj2.Text = ""
					txtOroPptAdj2.Text = ""
					txtOroTmpAdj2.Enabled = False
					txtOroPptAdj2.Enabled = False
				End If
			Else
				Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check2.Enabled = False
				txtOroTmpAdj2.Text = ""
				txtOroPptAdj2.Text = ""
				txtOroTmpAdj2.Enabled = False
				txtOroPptAdj2.Enabled = False
			End If

			' Slot 3 follows the same pattern with Combo3 and column 3.
			i = Combo3.SelectedIndex
			If i > 0 Then
				If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
					Check3.Enabled = True
					If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
						Check3.CheckState = System.Windows.Forms.CheckState.Checked
						txtOroTmpAdj3.Enabled = True
						txtOroPptAdj3.Enabled = True
						If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Then
							txtOroTmpAdj3.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 3), "#0.00"))
						Else
							txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
						End If
						If Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
							txtOroPptAdj3.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 3), "#0.00"))
						Else
							txtOroPptAdj3.Text = Trim(VB6.Format(1, "#0.00"))
						End If
					Else
						Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check3.Enabled = True
						txtOroTmpAdj3.Text = ""
						txtOroPptAdj3.Text = ""
						txtOroTmpAdj3.Enabled = False
						txtOroPptAdj3.Enabled = False
					End If
				Else
					Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check3.Enabled = False
					txtOroTmpAdj3.Text = ""
					txtOroPptAdj3.Text = ""
					txtOroTmpAdj3.Enabled = False
					txtOroPptAdj3.Enabled = False
				End If
			Else
				Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check3.Enabled = False
				txtOroTmpAdj3.Text = ""
				txtOroPptAdj3.Text = ""
				txtOroTmpAdj3.Enabled = False
				txtOroPptAdj3.Enabled = False
			End If
			' Slot 4 follows the same pattern with Combo4 and column 4.
			i = Combo4.SelectedIndex
			If i > 0 Then
				If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
					Check4.Enabled = True
					If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
						Check4.CheckState = System.Windows.Forms.CheckState.Checked
						txtOroTmpAdj4.Enabled = True
						txtOroPptAdj4.Enabled = True
						If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Then
							txtOroTmpAdj4.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 4), "#0.00"))
						Else
							txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
						End If
						If Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
							txtOroPptAdj4.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 4), "#0.00"))
						Else
							txtOroPptAdj4.Text = Trim(VB6.Format(1, "#0.00"))
						End If
					Else
						Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check4.Enabled = True
						txtOroTmpAdj4.Text = ""
						txtOroPptAdj4.Text = ""
						txtOroTmpAdj4.Enabled = False
						txtOroPptAdj4.Enabled = False
					End If
				Else
					Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check4.Enabled = False
					txtOroTmpAdj4.Text = ""
					txtOroPptAdj4.Text = ""
					txtOroTmpAdj4.Enabled = False
					txtOroPptAdj4.Enabled = False
				End If
			Else
				Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check4.Enabled = False
				txtOroTmpAdj4.Text = ""
				txtOroPptAdj4.Text = ""
				txtOroTmpAdj4.Enabled = False
				txtOroPptAdj4.Enabled = False
			End If
			' Slot 5 follows the same pattern with Combo5 and column 5.
			i = Combo5.SelectedIndex
			If i > 0 Then
				If Trim(StaElev(i)) <> "" And Trim(StaElev(i)) <> "-999" Then
					Check5.Enabled = True
					If Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 5)) <> "" Then
						Check5.CheckState = System.Windows.Forms.CheckState.Checked
						txtOroTmpAdj5.Enabled = True
						txtOroPptAdj5.Enabled = True
						If Trim(OroTmpAdj(CurrentStrIndex, 5)) <> "" Then
							txtOroTmpAdj5.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 5), "#0.00"))
						Else
							txtOroTmpAdj5.Text = Trim(VB6.Format(3.6, "#0.00"))
						End If
						If Trim(OroPptAdj(CurrentStrIndex, 5)) <> "" Then
							txtOroPptAdj5.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 5), "#0.00"))
						Else
							txtOroPptAdj5.Text = Trim(VB6.Format(1, "#0.00"))
						End If
					Else
						Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check5.Enabled = True
						txtOroTmpAdj5.Text = ""
						txtOroPptAdj5.Text = ""
						txtOroTmpAdj5.Enabled = False
						txtOroPptAdj5.Enabled = False
					End If
				Else
					Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check5.Enabled = False
					txtOroTmpAdj5.Text = ""
					txtOroPptAdj5.Text = ""
					txtOroTmpAdj5.Enabled = False
					txtOroPptAdj5.Enabled = False
				End If
			Else
				Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
				Check5.Enabled = False
				txtOroTmpAdj5.Text = ""
				txtOroPptAdj5.Text = ""
				txtOroTmpAdj5.Enabled = False
				txtOroPptAdj5.Enabled = False
			End If
		Else
			Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
			Check1.Enabled = False
			txtOroTmpAdj1.Text = ""
			txtOroPptAdj1.Text = ""
			txtOroTmpAdj1.Enabled = False
			txtOroPptAdj1.Enabled = False
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
			Check2.Enabled = False
			txtOroTmpAdj2.Text = ""
			txtOroPptAdj2.Text = ""
			txtOroTmpAdj2.Enabled = False
			txtOroPptAdj2.Enabled = False
			Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
			Check3.Enabled = False
			txtOroTmpAdj3.Text = ""
			txtOroPptAdj3.Text = ""
			txtOroTmpAdj3.Enabled = False
			txtOroPptAdj3.Enabled = False
			Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
			Check4.Enabled = False
			txtOroTmpAdj4.Text = ""
			txtOroPptAdj4.Text = ""
			txtOroTmpAdj4.Enabled = False
			txtOroPptAdj4.Enabled = False
			Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
			Check5.Enabled = False
			txtOroTmpAdj5.Text = ""
			txtOroPptAdj5.Text = ""
			txtOroTmpAdj5.Enabled = False
			txtOroPptAdj5.Enabled = False
		End If
	End Sub
	''' <summary>
	''' Runs when txtTmpWt1 is about to lose focus, and only while ok_to_validate is true. Accepted
	''' values are 0 to 10 inclusive: "0" and "10" pass, while "-0.1", "10.5" and "" fail. Setting
	''' e.Cancel keeps focus in the box until the value is fixed.
	''' </summary>
	Private Sub txtTmpWt1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt1.Validating
		If ok_to_validate Then
			Dim Value As Single
			' Single.TryParse uses the current culture, so the decimal separator follows the
			' user's regional settings. An empty or non-numeric entry falls to the outer Else.
			If Single.TryParse(txtTmpWt1.Text, Value) Then
				' The two Case Is branches reject values below 0 and above 10; anything in
				' between, including both end points, reaches Case Else and is accepted.
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt1.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt1.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				' The text did not parse as a number, so the same message is shown and the focus
				' change is cancelled.
				txtTmpWt1.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Applies the same 0 to 10 inclusive check to txtTmpWt2, active only while ok_to_validate is
	''' true.
	''' </summary>
	Private Sub txttmpwt2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt2.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtTmpWt2.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt2.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt2.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtTmpWt2.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Applies the same 0 to 10 inclusive check to txtTmpWt3; an unparsable entry is rejected like
	''' an out-of-range one.
	''' </summary>
	Private Sub txttmpwt3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt3.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtTmpWt3.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt3.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt3.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtTmpWt3.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Applies the same 0 to 10 inclusive check to txtTmpWt4; a rejected value keeps focus via
	''' e.Cancel.
	''' </summary>
	Private Sub txttmpwt4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt4.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtTmpWt4.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt4.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt4.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtTmpWt4.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Applies the same 0 to 10 inclusive check to txtTmpWt5, active only while ok_to_validate is
	''' true.
	''' </summary>
	Private Sub txttmpwt5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTmpWt5.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtTmpWt5.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt5.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtTmpWt5.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtTmpWt5.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Checks the precipitation weight in txtPptWt1 against the same 0 to 10 inclusive range and
	''' message used for the temperature weights.
	''' </summary>
	Private Sub txtpptwt1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt1.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtPptWt1.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtPptWt1.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtPptWt1.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtPptWt1.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Applies the same 0 to 10 inclusive check to txtPptWt2; for example, "2.5" passes and "11" is
	''' rejected with focus held.
	''' </summary>
	Private Sub txtpptwt2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt2.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtPptWt2.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtPptWt2.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtPptWt2.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtPptWt2.Focus()
				e.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Applies the same 0 to 10 inclusive check to txtPptWt3, active only while ok_to_validate is
	''' true.
	''' </summary>
	Private Sub txtpptwt3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPptWt3.Validating
		If ok_to_validate Then
			Dim Value As Single
			If Single.TryParse(txtPptWt3.Text, Value) Then
				Select Case Value
					Case Is < 0
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtPptWt3.Focus()
						e.Cancel = True
					Case Is > 10
						MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
						txtPptWt3.Focus()
						e.Cancel = True
					Case Else
						'all is well
				End Select
			Else
				'trouble
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtPptWt3.Focus()
				e.Cancel = True
			End If
		End If
	End Sub

#End Region 
End Class
