<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog9
    Inherits Dialog7

    'Only what differs from Dialog7.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Thuisploeg niet ingevuld"
        Me.Name = "Dialog9"
        Me.ResumeLayout(False)

    End Sub
End Class
