Option Strict Off
Option Explicit On
''' <summary>
''' The output-file twin of frmInputFileInfo: it shows the output file named in InpFile1.
''' </summary>
Friend Class frmOutputFileInfo
	Inherits frmInputFileInfo

	Public Sub New()
		MyBase.New()
		Me.Name = "frmOutputFileInfo"
		Me.Text = "StateCU - Current Output File"
		Label1.Text = "You are currently viewing data from the following StateCU output file:"
	End Sub
End Class
