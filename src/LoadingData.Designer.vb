<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoadingData
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LoadingDataLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LoadingDataLabel
        '
        Me.LoadingDataLabel.AutoSize = True
        Me.LoadingDataLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadingDataLabel.Location = New System.Drawing.Point(12, 31)
        Me.LoadingDataLabel.Name = "LoadingDataLabel"
        Me.LoadingDataLabel.Size = New System.Drawing.Size(223, 16)
        Me.LoadingDataLabel.TabIndex = 0
        Me.LoadingDataLabel.Text = "Please wait, loading data from files..."
        Me.LoadingDataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LoadingData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 85)
        Me.ControlBox = False
        Me.Controls.Add(Me.LoadingDataLabel)
        Me.Name = "LoadingData"
        Me.Text = "StateCU"
        Me.UseWaitCursor = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LoadingDataLabel As System.Windows.Forms.Label
End Class
