<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog6
    Inherits Dialog3

    'Only what differs from Dialog3.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Uitslag is reeds verstuurd"
        Me.Label2.Text = "Opnieuw versturen?"
        Me.Size = New System.Drawing.Size(700, 205)
        Me.Name = "Dialog6"
        Me.ResumeLayout(False)

    End Sub
End Class
