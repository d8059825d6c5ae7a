<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog8
    Inherits Dialog3

    'Only what differs from Dialog3.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Wedstrijd is nog bezig"
        Me.Label2.Text = "Scorebord toch afsluiten?"
        Me.Size = New System.Drawing.Size(700, 205)
        Me.Name = "Dialog8"
        Me.ResumeLayout(False)

    End Sub
End Class
