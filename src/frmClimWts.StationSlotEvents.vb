' Keeps the station-weight rows of frmClimWts in step with the choices made in them. Each row
' pairs a combo box, with index 0 as the "no station" entry, with temperature and precipitation
' weight boxes, a check box and two orographic adjustment boxes. Choosing a station loads that
' row's saved values from the TmpWt, PptWt, OroTmpAdj and OroPptAdj arrays for CurrentStrIndex.
' Setting a check box from a combo handler raises the matching check handler, which writes the
' defaults first. Every handler holds ok_to_validate False while it rewrites the boxes.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form

	Public WithEvents Label8 As System.Windows.Forms.Label

	''' <summary>
	''' Turns on or off the two orographic adjustment boxes of row 1 and fills or clears them; the
	''' combo handler also reaches it indirectly by setting Check1.CheckState.
	''' </summary>
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		' Held False while the boxes are rewritten, so code that checks this flag sees these text
		' changes as made by the program rather than by the user.
		ok_to_validate = False
		Select Case Check1.CheckState
			Case System.Windows.Forms.CheckState.Unchecked
				' Unchecking throws away any adjustment typed into the row, so it cannot be kept
				' once the box is off.
				txtOroTmpAdj1.Text = ""
				txtOroPptAdj1.Text = ""
				txtOroTmpAdj1.Enabled = False
				txtOroPptAdj1.Enabled = False
			Case System.Windows.Forms.CheckState.Checked
				' Checking always puts in the defaults, not the stored values: 3.6 formats as
				' "3.60" and 1.0 as "1.00" under "#0.00".
				txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
				txtOroPptAdj1.Text = Trim(VB6.Format(1.0, "#0.00"))
				txtOroTmpAdj1.Enabled = True
				txtOroPptAdj1.Enabled = True
		End Select
		' Set True on exit even when this handler was raised from inside a combo handler, so the
		' flag is already True for the rest of that combo handler.
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same as Check1_CheckStateChanged, applied to the row 2 boxes.
	''' </summary>
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		ok_to_validate = False
		Select Case Check2.CheckState
			Case System.Windows.Forms.CheckState.Unchecked
				txtOroTmpAdj2.Text = ""
				txtOroPptAdj2.Text = ""
				txtOroTmpAdj2.Enabled = False
				txtOroPptAdj2.Enabled = False
			Case System.Windows.Forms.CheckState.Checked
				txtOroTmpAdj2.Text = Trim(VB6.Format(3.6, "#0.00"))
				txtOroPptAdj2.Text = Trim(VB6.Format(1.0, "#0.00"))
				txtOroTmpAdj2.Enabled = True
				txtOroPptAdj2.Enabled = True
		End Select
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same as Check1_CheckStateChanged, applied to the row 3 boxes.
	''' </summary>
	Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
		ok_to_validate = False
		Select Case Check3.CheckState
			Case System.Windows.Forms.CheckState.Unchecked
				txtOroTmpAdj3.Text = ""
				txtOroPptAdj3.Text = ""
				txtOroTmpAdj3.Enabled = False
				txtOroPptAdj3.Enabled = False
			Case System.Windows.Forms.CheckState.Checked
				txtOroTmpAdj3.Text = Trim(VB6.Format(3.6, "#0.00"))
				txtOroPptAdj3.Text = Trim(VB6.Format(1.0, "#0.00"))
				txtOroTmpAdj3.Enabled = True
				txtOroPptAdj3.Enabled = True
		End Select
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same as Check1_CheckStateChanged, applied to the row 4 boxes.
	''' </summary>
	Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
		ok_to_validate = False
		Select Case Check4.CheckState
			Case System.Windows.Forms.CheckState.Unchecked
				txtOroTmpAdj4.Text = ""
				txtOroPptAdj4.Text = ""
				txtOroTmpAdj4.Enabled = False
				txtOroPptAdj4.Enabled = False
			Case System.Windows.Forms.CheckState.Checked
				txtOroTmpAdj4.Text = Trim(VB6.Format(3.6, "#0.00"))
				txtOroPptAdj4.Text = Trim(VB6.Format(1.0, "#0.00"))
				txtOroTmpAdj4.Enabled = True
				txtOroPptAdj4.Enabled = True
		End Select
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same as Check1_CheckStateChanged, applied to the row 5 boxes.
	''' </summary>
	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
		ok_to_validate = False
		Select Case Check5.CheckState
			Case System.Windows.Forms.CheckState.Unchecked
				txtOroTmpAdj5.Text = ""
				txtOroPptAdj5.Text = ""
				txtOroTmpAdj5.Enabled = False
				txtOroPptAdj5.Enabled = False
			Case System.Windows.Forms.CheckState.Checked
				txtOroTmpAdj5.Text = Trim(VB6.Format(3.6, "#0.00"))
				txtOroPptAdj5.Text = Trim(VB6.Format(1.0, "#0.00"))
				txtOroTmpAdj5.Enabled = True
				txtOroPptAdj5.Enabled = True
		End Select
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Sets up row 1 for the station picked in Combo1. The selected index is used directly as the
	''' position in Sta_IDName and StaElev, so the list order must match those arrays.
	''' </summary>
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		Dim SelIndex As Short

		' Cleared before anything else; the combo is only acted on when its index differs from the
		' one stored in Combo1ListIndex.
		ok_to_validate = False
		' Repeated events for the same index leave the row alone, so weights or adjustments typed
		' by the user are not overwritten.
		If Combo1.SelectedIndex <> Combo1ListIndex Then
			Combo1ListIndex = Combo1.SelectedIndex
			SelIndex = Combo1.SelectedIndex
			' An index above 0 is a real station; 0, the empty entry, and -1, no selection, both
			' fall to Case Else.
			Select Case SelIndex
				Case Is > 0
					'Pass the name back not the ID or index
					Combo1.Text = Sta_IDName(SelIndex)
					' The weights are read from the arrays by row number 1, not by station index,
					' so switching stations shows the same stored weights for the row.
					txtTmpWt1.Enabled = True
					txtPptWt1.Enabled = True
					txtTmpWt1.Text = Trim(TmpWt(CurrentStrIndex, 1))
					txtPptWt1.Text = Trim(PptWt(CurrentStrIndex, 1))
					' An adjustment is only offered when both the current elevation box and the
					' station's elevation hold a value other than blank or the -999 marker. VB And
					' evaluates both sides here.
					If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
						If Trim(StaElev(SelIndex)) <> "" And Trim(StaElev(SelIndex)) <> "-999" Then
							Check1.Enabled = True
							'check for lapse rate adjustments
							If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
								' Setting Checked raises Check1_CheckStateChanged if the state
								' changes, which writes 3.60 and 1.00. The lines below then
								' replace those defaults with the stored values.
								Check1.CheckState = System.Windows.Forms.CheckState.Checked
								txtOroTmpAdj1.Enabled = True
								txtOroPptAdj1.Enabled = True
								' When only one of the pair is stored, the other falls back to its
								' default. For example, a stored temperature adjustment of 2.5
								' with no precipitation value gives "2.50" and "1.00".
								If Trim(OroTmpAdj(CurrentStrIndex, 1)) <> "" Then
									txtOroTmpAdj1.Text = Trim(VB6.Format(OroTmpAdj(CurrentStrIndex, 1), "#0.00"))
								Else
									txtOroTmpAdj1.Text = Trim(VB6.Format(3.6, "#0.00"))
								End If
								If Trim(OroPptAdj(CurrentStrIndex, 1)) <> "" Then
									txtOroPptAdj1.Text = Trim(VB6.Format(OroPptAdj(CurrentStrIndex, 1), "#0.00"))
								Else
									txtOroPptAdj1.Text = Trim(VB6.Format(1.0, "#0.00"))
								End If
							Else
								' Unchecking raises the check handler when the state changes, and
								' that handler empties the two boxes; if the box was already
								' unchecked, their text is left as it was.
								Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj1.Enabled = False
								txtOroPptAdj1.Enabled = False
							End If
						Else
							'set the default values
							Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
							' Without a usable elevation, the check box is disabled so no
							' adjustment can be switched on for this station.
							Check1.Enabled = False
							txtOroTmpAdj1.Text = ""
							txtOroPptAdj1.Text = ""
							txtOroTmpAdj1.Enabled = False
							txtOroPptAdj1.Enabled = False
						End If
					Else
						'set the default values
						Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check1.Enabled = False
						txtOroTmpAdj1.Text = ""
						txtOroPptAdj1.Text = ""
						txtOroTmpAdj1.Enabled = False
						txtOroPptAdj1.Enabled = False
					End If
				' With no station chosen, the whole row is emptied and locked, including the
				' weights.
				Case Else
					txtTmpWt1.Enabled = False
					txtPptWt1.Enabled = False
					txtTmpWt1.Text = ""
					txtPptWt1.Text = ""
					' This may again raise Check1_CheckStateChanged; the explicit clearing that
					' follows makes the result the same either way.
					Check1.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check1.Enabled = False
					txtOroTmpAdj1.Text = ""
					txtOroPptAdj1.Text = ""
					txtOroTmpAdj1.Enabled = False
					txtOroPptAdj1.Enabled = False
			End Select
		End If
		' Restored here for every path, including the one where the index had not changed.
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same steps as Combo1_SelectedIndexChanged, applied to row 2 with column 2 of the stored
	''' arrays. It reads Combo2.SelectedIndex directly and does not write Combo2.Text.
	''' </summary>
	Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
		ok_to_validate = False
		' Combo2ListIndex holds the last handled index, so only a real change in the selection is
		' processed.
		If Combo2.SelectedIndex <> Combo2ListIndex Then
			Combo2ListIndex = Combo2.SelectedIndex
			Select Case Combo2.SelectedIndex
				Case Is > 0
					txtTmpWt2.Enabled = True
					txtPptWt2.Enabled = True
					txtTmpWt2.Text = Trim(TmpWt(CurrentStrIndex, 2))
					txtPptWt2.Text = Trim(PptWt(CurrentStrIndex, 2))
					If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
						' StaElev is looked up by the combo's own index, so row 2 uses the same
						' station order as row 1.
						If Trim(StaElev(Combo2.SelectedIndex)) <> "" And Trim(StaElev(Combo2.SelectedIndex)) <> "-999" Then
							Check2.Enabled = True
							'check for lapse rate adjustments
							If Trim(OroTmpAdj(CurrentStrIndex, 2)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 2)) <> "" Then
								' Raises Check2_CheckStateChanged first, so its defaults are then
								' overwritten by any stored adjustments below.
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
									txtOroPptAdj2.Text = Trim(VB6.Format(1.0, "#0.00"))
								End If
							Else
								' The row 2 adjustment boxes are cleared through the check handler
								' rather than here.
								Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj2.Enabled = False
								txtOroPptAdj2.Enabled = False
							End If
						Else
							'set the default values
							Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
							Check2.Enabled = False
							txtOroTmpAdj2.Text = ""
							txtOroPptAdj2.Text = ""
							txtOroTmpAdj2.Enabled = False
							txtOroPptAdj2.Enabled = False
						End If
					Else
						'set the default values
						Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check2.Enabled = False
						txtOroTmpAdj2.Text = ""
						txtOroPptAdj2.Text = ""
						txtOroTmpAdj2.Enabled = False
						txtOroPptAdj2.Enabled = False
					End If
				' Covers both index 0 and -1 for row 2.
				Case Else
					txtTmpWt2.Enabled = False
					txtPptWt2.Enabled = False
					txtTmpWt2.Text = ""
					txtPptWt2.Text = ""
					Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check2.Enabled = False
					txtOroTmpAdj2.Text = ""
					txtOroPptAdj2.Text = ""
					txtOroTmpAdj2.Enabled = False
					txtOroPptAdj2.Enabled = False
			End Select
		End If
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same steps as Combo2_SelectedIndexChanged, applied to row 3 and column 3 of the arrays.
	''' </summary>
	Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
		ok_to_validate = False
		If Combo3.SelectedIndex <> Combo3ListIndex Then
			Combo3ListIndex = Combo3.SelectedIndex
			Select Case Combo3.SelectedIndex
				Case Is > 0
					txtTmpWt3.Enabled = True
					txtPptWt3.Enabled = True
					txtTmpWt3.Text = Trim(TmpWt(CurrentStrIndex, 3))
					txtPptWt3.Text = Trim(PptWt(CurrentStrIndex, 3))
					If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
						' Both the current elevation and the row 3 station elevation must be
						' present and not -999 before Check3 is enabled.
						If Trim(StaElev(Combo3.SelectedIndex)) <> "" And Trim(StaElev(Combo3.SelectedIndex)) <> "-999" Then
							Check3.Enabled = True
							'check for lapse rate adjustments
							If Trim(OroTmpAdj(CurrentStrIndex, 3)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 3)) <> "" Then
								' Order matters: the check handler fills the defaults, and then
								' the stored values for column 3 replace them.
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
									txtOroPptAdj3.Text = Trim(VB6.Format(1.0, "#0.00"))
								End If
							Else
								' Turning the box off here relies on Check3_CheckStateChanged to
								' empty and disable the adjustment boxes.
								Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj3.Enabled = False
								txtOroPptAdj3.Enabled = False
							End If
						Else
							'set the default values
							Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
							Check3.Enabled = False
							txtOroTmpAdj3.Text = ""
							txtOroPptAdj3.Text = ""
							txtOroTmpAdj3.Enabled = False
							txtOroPptAdj3.Enabled = False
						End If
					Else
						'set the default values
						Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check3.Enabled = False
						txtOroTmpAdj3.Text = ""
						txtOroPptAdj3.Text = ""
						txtOroTmpAdj3.Enabled = False
						txtOroPptAdj3.Enabled = False
					End If
				' Clears and locks the row 3 weights, check box and adjustments when no station is
				' chosen.
				Case Else
					txtTmpWt3.Enabled = False
					txtPptWt3.Enabled = False
					txtTmpWt3.Text = ""
					txtPptWt3.Text = ""
					Check3.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check3.Enabled = False
					txtOroTmpAdj3.Text = ""
					txtOroPptAdj3.Text = ""
					txtOroTmpAdj3.Enabled = False
					txtOroPptAdj3.Enabled = False
			End Select
		End If
		ok_to_validate = True
	End Sub

	''' <summary>
	''' Same steps as Combo2_SelectedIndexChanged, applied to row 4 and column 4 of the arrays.
	''' </summary>
	Private Sub Combo4_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.SelectedIndexChanged
		ok_to_validate = False
		If Combo4.SelectedIndex <> Combo4ListIndex Then
			Combo4ListIndex = Combo4.SelectedIndex
			Select Case Combo4.SelectedIndex
				Case Is > 0
					txtTmpWt4.Enabled = True
					txtPptWt4.Enabled = True
					txtTmpWt4.Text = Trim(TmpWt(CurrentStrIndex, 4))
					txtPptWt4.Text = Trim(PptWt(CurrentStrIndex, 4))
					If Trim(txtElev.Text) <> "" And Trim(txtElev.Text) <> "-999" Then
						' A blank or -999 elevation for the row 4 station falls to the default
						' branch, which disables Check4.
						If Trim(StaElev(Combo4.SelectedIndex)) <> "" And Trim(StaElev(Combo4.SelectedIndex)) <> "-999" Then
							Check4.Enabled = True
							'check for lapse rate adjustments
							If Trim(OroTmpAdj(CurrentStrIndex, 4)) <> "" Or Trim(OroPptAdj(CurrentStrIndex, 4)) <> "" Then
								' Stored row 4 adjustments are formatted with "#0.00" after the
								' check handler has put in its defaults.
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
									txtOroPptAdj4.Text = Trim(VB6.Format(1.0, "#0.00"))
								End If
							Else
								Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
								txtOroTmpAdj4.Enabled = False
								txtOroPptAdj4.Enabled = False
							End If
						Else
							'set the default values
							Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
							Check4.Enabled = False

							txtOroTmpAdj4.Text = ""
							txtOroPptAdj4.Text = ""
							txtOroTmpAdj4.Enabled = False
							txtOroPptAdj4.Enabled = False

						End If
					Else
						'set the default values
						Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
						Check4.Enabled = False
						txtOroTmpAdj4.Text = ""
						txtOroPptAdj4.Text = ""
						txtOroTmpAdj4.Enabled = False
						txtOroPptAdj4.Enabled = False
					End If
				' Index 0 or -1 empties and disables every row 4 box.
				Case Else
					txtTmpWt4.Enabled = False
					txtPptWt4.Enabled = False
					txtTmpWt4.Text = ""
					txtPptWt4.Text = ""
					Check4.CheckState = System.Windows.Forms.CheckState.Unchecked
					Check4.Enabled = False

					txtOroTmpAdj4.Text = ""
					txtOroPptAdj4.Text = ""
					txtOroTmpAdj4.Enabled = False
					txtOroPptAdj4.Enabled = False
			End Select
		End If
		' Reset to True at the end, matching the other handlers.
		ok_to_validate = True
	End Sub

End Class
