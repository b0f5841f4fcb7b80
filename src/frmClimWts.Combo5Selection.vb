' When the fifth station selector changes, the handler refreshes the fifth row of weight and
' adjustment controls from the Dimensions arrays at row CurrentStrIndex, column 5. It clears
' ok_to_validate while it writes the controls and sets it again on every exit path, so code that
' reads the flag can skip validation during the refresh. Combo5ListIndex holds the last handled
' index, so a repeated event for the same index changes nothing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Class frmClimWts
	Inherits System.Windows.Forms.Form

	
	'UPGRADE_WARNING: Event Combo5.SelectedIndexChanged may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="88B12AE1-6DE0-48A0-86F1-60C0686C026A"'
	Private Sub Combo5_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.SelectedIndexChanged
		ok_to_validate = False
		' The index was already handled, so there is nothing to refresh; the flag must still be
		' restored before leaving.
		If Combo5.SelectedIndex = Combo5ListIndex Then
			ok_to_validate = True
			Exit Sub
		End If
		Combo5ListIndex = CShort(Combo5.SelectedIndex)
		Select Case Combo5.SelectedIndex
            ' Any positive index enables the row, while index 0 and -1 (no selection) fall to Case
            ' Else.
            Case Is > 0
                txtTmpWt5.Enabled = True
                txtPptWt5.Enabled = True
                txtTmpWt5.Text = VB.Trim(Dimensions.TmpWt(CurrentStrIndex, 5))
                txtPptWt5.Text = VB.Trim(Dimensions.PptWt(CurrentStrIndex, 5))
                ' The adjustment check box is offered only when the form's elevation and the
                ' chosen station's StaElev are both non-blank and not -999.
                If VB.Trim(txtElev.Text) <> "" And VB.Trim(txtElev.Text) <> "-999" Then
                    If VB.Trim(Dimensions.StaElev(Combo5.SelectedIndex)) <> "" And VB.Trim(Dimensions.StaElev(Combo5.SelectedIndex)) <> "-999" Then
                        Check5.Enabled = True
                        ' A stored value in either adjustment column checks the box, and the empty
                        ' one gets a default (3.60 or 1.00), so both boxes show a number.
                        If VB.Trim(Dimensions.OroTmpAdj(CurrentStrIndex, 5)) <> "" Or VB.Trim(Dimensions.OroPptAdj(CurrentStrIndex, 5)) <> "" Then
                            Check5.CheckState = System.Windows.Forms.CheckState.Checked
                            txtOroTmpAdj5.Enabled = True
                            txtOroPptAdj5.Enabled = True

                            If VB.Trim(Dimensions.OroTmpAdj(CurrentStrIndex, 5)) <> "" Then
                                ' The "#0.00" format keeps two decimals and at least one leading
                                ' digit, so 0.5 shows as "0.50".
                                txtOroTmpAdj5.Text = VB.Trim(VB6.Format(Dimensions.OroTmpAdj(CurrentStrIndex, 5), "#0.00"))
                            Else
                                txtOroTmpAdj5.Text = VB.Trim(VB6.Format(3.6, "#0.00"))
                            End If

                            If VB.Trim(Dimensions.OroPptAdj(CurrentStrIndex, 5)) <> "" Then
                                txtOroPptAdj5.Text = VB.Trim(VB6.Format(Dimensions.OroPptAdj(CurrentStrIndex, 5), "#0.00"))
                            Else
                                txtOroPptAdj5.Text = VB.Trim(VB6.Format(1.0, "#0.00"))
                            End If
                        Else
                            ' There are no stored adjustments, so the box stays enabled but
                            ' unchecked and the existing adjustment text is left as it is.
                            Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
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
            ' With no station selected, the whole row is cleared and disabled.
            Case Else
                txtTmpWt5.Enabled = False
                txtPptWt5.Enabled = False
                txtTmpWt5.Text = ""
                txtPptWt5.Text = ""
                Check5.CheckState = System.Windows.Forms.CheckState.Unchecked
                Check5.Enabled = False
                txtOroTmpAdj5.Text = ""
                txtOroPptAdj5.Text = ""
                txtOroTmpAdj5.Enabled = False
                txtOroPptAdj5.Enabled = False
        End Select
        ok_to_validate = True
    End Sub

End Class
