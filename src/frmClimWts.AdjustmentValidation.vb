' Range-checks the numbers typed into this form's text boxes as each box is validated, with one
' Validating handler per box: precipitation weights 4 and 5, five orographic temperature
' adjustments, five orographic precipitation adjustments, latitude and elevation. Every handler
' does nothing unless the form-level flag ok_to_validate is True, so the form can turn checking
' off while it sets the boxes itself. Each handler parses the text with Single.TryParse and
' compares it with inclusive bounds. Bad input shows a message box and calls Focus on the box, and
' only the two weight handlers also set eventArgs.Cancel.
Option Strict Off
Option Explicit On
#Region "Imports Statements"

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

#End Region

Partial Friend Class frmClimWts
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Accepts weight 4 only when the text parses as a Single from 0.0 to 10.0 inclusive. With the
	''' default number styles and current culture, surrounding spaces and thousands separators still
	''' parse, so " 2.5" is accepted as 2.5.
	''' </summary>
	Private Sub txtpptwt4_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtPptWt4.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim wt As Single
			If Single.TryParse(txtPptWt4.Text, fVal) Then
				wt = fVal

				' Both bounds are inclusive: 0 and 10.0 pass, while -0.1 fails here and 10.01
				' fails the next test. Any value in range falls through to the empty Else and is
				' left as typed.
				If wt < 0 Then
					MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
					txtPptWt4.Focus()
					' Cancelling the Validating event keeps focus in this box, so the user cannot
					' move on until the weight is fixed or ok_to_validate is cleared.
					eventArgs.Cancel = True
				ElseIf wt > 10.0F Then
					MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
					txtPptWt4.Focus()
					eventArgs.Cancel = True
				Else
				End If
			Else
				' Reached when TryParse fails, for example on blank or alphabetic text. Unlike
				' latitude and elevation, an empty weight box is rejected.
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtPptWt4.Focus()
				eventArgs.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Same check as weight 4, applied to weight 5 with the same 0.0 to 10.0 inclusive range and
	''' the same cancel-and-refocus handling.
	''' </summary>
	Private Sub txtpptwt5_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtPptWt5.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim wt As Single
			If Single.TryParse(txtPptWt5.Text, fVal) Then
				wt = fVal

				If wt < 0 Then
					MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
					txtPptWt5.Focus()
					eventArgs.Cancel = True
				ElseIf wt > 10.0F Then
					MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
					txtPptWt5.Focus()
					eventArgs.Cancel = True
				Else
				End If
			Else
				MsgBox("Invalid weight value. Enter a vlid value (0.0 to 10.0).")
				txtPptWt5.Focus()
				eventArgs.Cancel = True
			End If
		End If
	End Sub
	''' <summary>
	''' Orographic temperature adjustment 1 must parse and lie from -10.0 to 10.0 inclusive.
	''' Negative values are allowed here, unlike the weights. On bad input this handler calls Focus
	''' but leaves eventArgs.Cancel False.
	''' </summary>
	Private Sub txtorotmpadj1_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroTmpAdj1.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroTmpAdj1.Text, fVal) Then
				adj = fVal

				' Example: -10.0 and 10.0 both pass, -12 is caught here and 10.5 by the next test.
				If adj < -10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj1.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj1.Focus()
				Else
				End If
			Else
				' Blank or non-numeric text also fails, because an empty string does not parse as
				' a Single.
				MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
				txtOroTmpAdj1.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same -10.0 to 10.0 check and message as adjustment 1, for the second box.
	''' </summary>
	Private Sub txtorotmpadj2_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroTmpAdj2.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroTmpAdj2.Text, fVal) Then
				adj = fVal

				If adj < -10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj2.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj2.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
				txtOroTmpAdj2.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same -10.0 to 10.0 check for the third temperature adjustment box.
	''' </summary>
	Private Sub txtorotmpadj3_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroTmpAdj3.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroTmpAdj3.Text, fVal) Then
				adj = fVal

				If adj < -10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj3.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj3.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
				txtOroTmpAdj3.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same -10.0 to 10.0 check for the fourth temperature adjustment box.
	''' </summary>
	Private Sub txtorotmpadj4_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroTmpAdj4.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroTmpAdj4.Text, fVal) Then
				adj = fVal

				If adj < -10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj4.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj4.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
				txtOroTmpAdj4.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same -10.0 to 10.0 check for the fifth temperature adjustment box.
	''' </summary>
	Private Sub txtorotmpadj5_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroTmpAdj5.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroTmpAdj5.Text, fVal) Then
				adj = fVal

				If adj < -10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj5.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
					txtOroTmpAdj5.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic temperature adjustment value. Enter a valid value ( -10.0 to 10.0).")
				txtOroTmpAdj5.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Orographic precipitation adjustment 1 uses the weight range, 0.0 to 10.0 inclusive, rather
	''' than the signed temperature range. Like the temperature handlers, it calls Focus without
	''' setting eventArgs.Cancel.
	''' </summary>
	Private Sub txtoropptadj1_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroPptAdj1.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroPptAdj1.Text, fVal) Then
				adj = fVal

				' Example: 0 and 10 pass, while -0.5 is caught here and 11 by the next test.
				If adj < 0 Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj1.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj1.Focus()
				Else
				End If
			Else
				' An unparsable or empty entry gets the same message as an out-of-range one.
				MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
				txtOroPptAdj1.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same 0.0 to 10.0 check for the second precipitation adjustment box.
	''' </summary>
	Private Sub txtoropptadj2_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroPptAdj2.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroPptAdj2.Text, fVal) Then
				adj = fVal

				If adj < 0 Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj2.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj2.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
				txtOroPptAdj2.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same 0.0 to 10.0 check for the third precipitation adjustment box.
	''' </summary>
	Private Sub txtoropptadj3_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroPptAdj3.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroPptAdj3.Text, fVal) Then
				adj = fVal

				If adj < 0 Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj3.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj3.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
				txtOroPptAdj3.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same 0.0 to 10.0 check for the fourth precipitation adjustment box.
	''' </summary>
	Private Sub txtoropptadj4_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroPptAdj4.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroPptAdj4.Text, fVal) Then
				adj = fVal

				If adj < 0 Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj4.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj4.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
				txtOroPptAdj4.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Same 0.0 to 10.0 check for the fifth precipitation adjustment box.
	''' </summary>
	Private Sub txtoropptadj5_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtOroPptAdj5.Validating
		If ok_to_validate Then
			Dim fVal As Single
			Dim adj As Single
			If Single.TryParse(txtOroPptAdj5.Text, fVal) Then
				adj = fVal

				If adj < 0 Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj5.Focus()
				ElseIf adj > 10.0F Then
					MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
					txtOroPptAdj5.Focus()
				Else
				End If
			Else
				MsgBox("Invalid orographic precipitation adjustment value. Enter a value (0.0 to 10.0)")
				txtOroPptAdj5.Focus()
			End If
		End If
	End Sub
	''' <summary>
	''' Latitude may be left blank. Otherwise it must parse and lie from 0 to 90 inclusive, so
	''' negative values such as -33 are refused.
	''' </summary>
	Private Sub txtLat_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtLat.Validating
		If ok_to_validate Then
			' Text made only of spaces counts as blank and is reset to an empty string, so later
			' reads of the box see "" rather than whitespace.
			If Trim(txtLat.Text) = "" Then
				txtLat.Text = ""
			Else
				Dim fVal As Single
				Dim l As Single
				If Single.TryParse(txtLat.Text, fVal) Then
					l = fVal
					' Example: 0, 45.5 and 90 pass, -1 is caught here and 90.1 by the next test.
					If l < 0 Then
						MsgBox("Invalid latitude value. Enter a value between 0 and 90")
						txtLat.Focus()
					ElseIf l > 90 Then
						MsgBox("Invalid latitude value. Enter a value between 0 and 90")
						txtLat.Focus()
					Else
					End If
				Else
					' Reached for non-blank text that does not parse, such as "N45".
					MsgBox("Invalid latitude value. Enter a value between 0 and 90")
					txtLat.Focus()
				End If
			End If
		End If
	End Sub
	''' <summary>
	''' Elevation follows the latitude pattern: blank or whitespace-only text is allowed and
	''' cleared, and anything else must parse and lie from -200 to 12000 inclusive.
	''' </summary>
	Private Sub txtelev_Validating(ByVal sender As Object, ByVal eventArgs As CancelEventArgs) Handles txtElev.Validating
		If ok_to_validate Then
			If Trim(txtElev.Text) = "" Then
				txtElev.Text = ""
			Else
				Dim fVal As Single
				Dim l As Single
				If Single.TryParse(txtElev.Text, fVal) Then
					l = fVal
					' Example: -200, 0 and 12000 pass, -250 is caught here and 12500 by the next
					' test. Thousands separators parse, so "1,500" is read as 1500 under a culture
					' that uses commas.
					If l < -200 Then
						MsgBox("Invalid elevation value. Enter a value between -200 and 12000")
						txtElev.Focus()
					ElseIf l > 12000 Then
						MsgBox("Invalid elevation value. Enter a value between -200 and 12000")
						txtElev.Focus()
					Else
					End If
				Else
					' Non-numeric elevation text shows the same range message and returns focus to
					' the box.
					MsgBox("Invalid elevation value. Enter a value between -200 and 12000")
					txtElev.Focus()
				End If
			End If
		End If
	End Sub
End Class
