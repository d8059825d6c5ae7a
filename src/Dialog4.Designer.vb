<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog4
    Inherits Dialog3

    'Only what differs from Dialog3.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Uitslag op de ZALDEREN website plaatsen?"
        Me.Label2.Text = ""
        Me.Size = New System.Drawing.Size(750, 205)
        Me.Name = "Dialog4"
        Me.ResumeLayout(False)

    End Sub
End Class
