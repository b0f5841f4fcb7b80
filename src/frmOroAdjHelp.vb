Option Strict Off
Option Explicit On
''' <summary>
''' Help text for the orographic adjustments of frmClimWts (Help > Orographic Adjustments).
''' </summary>
Friend Class frmOroAdjHelp
  Inherits System.Windows.Forms.Form

  Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
    Me.Close()
  End Sub

End Class
