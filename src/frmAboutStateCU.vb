Option Strict Off
Option Explicit On
''' <summary>
''' The About box: the program's title and version as the assembly records them.
''' </summary>
Friend Class frmAboutStateCU
	Inherits System.Windows.Forms.Form

	Private Sub frmAboutStateCU_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		lblTitle.Text = My.Application.Info.Title
		lblVersion.Text = "Version " & My.Application.Info.Version.ToString
	End Sub

	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
End Class
