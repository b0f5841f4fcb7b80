<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutMap
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Dim components As System.ComponentModel.IContainer
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.Command1 = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Command1
		'
		Me.Command1.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Command1.Location = New System.Drawing.Point(385, 290)
		Me.Command1.Name = "Command1"
		Me.Command1.Size = New System.Drawing.Size(67, 24)
		Me.Command1.TabIndex = 0
		Me.Command1.Text = "OK"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(440, 48)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "The climate station and structure lists on the main window show the scenario's stations and structures beside the map layers named in the response (*.rcu) file."
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(12, 64)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(440, 18)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Marked with a '+' symbol:"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(12, 86)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(440, 48)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "In Data, On Map: the station or structure is in the scenario's data files and on the map layer."
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(12, 138)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(440, 18)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "Marked with a '-' symbol:"
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(12, 160)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(440, 48)
		Me.Label5.TabIndex = 5
		Me.Label5.Text = "In Data, Not on Map: the station or structure is in the scenario's data files but not on the map layer."
		'
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(12, 212)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(440, 18)
		Me.Label6.TabIndex = 6
		Me.Label6.Text = "Marked with a '*' symbol:"
		'
		'Label7
		'
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(12, 234)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(440, 48)
		Me.Label7.TabIndex = 7
		Me.Label7.Text = "Not in Data, On Map: the station or structure is on the map layer but not in the scenario's data files."
		'
		'frmAboutMap
		'
		Me.AcceptButton = Me.Command1
		Me.CancelButton = Me.Command1
		Me.ClientSize = New System.Drawing.Size(464, 326)
		Me.Controls.Add(Me.Command1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label7)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAboutMap"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "StateCU - About Map Features"
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
