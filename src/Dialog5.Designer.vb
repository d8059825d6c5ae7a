<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog5
    Inherits Dialog3

    'Only what differs from Dialog3.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Uitslag kon niet verstuurd worden"
        Me.Label2.Text = "Uitslag opslaan op USB-stick, SD kaart of externe schijf?"
        Me.Size = New System.Drawing.Size(1100, 205)
        Me.Name = "Dialog5"
        Me.ResumeLayout(False)

    End Sub
End Class
