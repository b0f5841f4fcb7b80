<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOroAdjHelp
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
  Private components As System.ComponentModel.IContainer
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents Command1 As System.Windows.Forms.Button
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOroAdjHelp))
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Command1 = New System.Windows.Forms.Button()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.Location = New System.Drawing.Point(12, 12)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(436, 236)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Orographic adjustments correct the data of a climate station for the difference in elevation between the station and the structure or field location that it is weighted to." & vbCrLf & vbCrLf & _
      "An adjustment can be turned on (On / Off) for a station only when both the location and the station have an elevation." & vbCrLf & vbCrLf & _
      "Temperature Adj.: the station's temperatures are decreased by this many degrees F per 1000 feet that the location lies above the station.  Enter a value from -10.0 to 10.0; use 0.0 for no adjustment and 3.6 for the standard adjustment." & vbCrLf & vbCrLf & _
      "Precipitation factor: the station's precipitation values are multiplied by this factor (fraction).  Enter a value from 0.0 to 10.0; use 1.0 for no adjustment."
    '
    'Command1
    '
    Me.Command1.Location = New System.Drawing.Point(188, 256)
    Me.Command1.Name = "Command1"
    Me.Command1.Size = New System.Drawing.Size(85, 25)
    Me.Command1.TabIndex = 1
    Me.Command1.Text = "OK"
    '
    'frmOroAdjHelp
    '
    Me.AcceptButton = Me.Command1
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(460, 292)
    Me.Controls.Add(Me.Command1)
    Me.Controls.Add(Me.Label1)
    Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmOroAdjHelp"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "StateCU - Orographic Adjustments"
    Me.ResumeLayout(False)

  End Sub
#End Region
End Class
