Option Strict Off
Option Explicit On
''' <summary>
''' Explains the symbols of the main window's station and structure lists. A caller may set the
''' seven labels to its own texts before it shows the form.
''' </summary>
Friend Class frmAboutMap
	Inherits System.Windows.Forms.Form

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
End Class
