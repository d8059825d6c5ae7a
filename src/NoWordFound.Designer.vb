<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoWordFound
    Inherits Dialog7

    'Only what differs from Dialog7.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.Label1.Text = "Geen verdere resultaten gevonden"
        Me.Size = New System.Drawing.Size(700, 180)
        Me.TopMost = True
        Me.Name = "NoWordFound"
        Me.ResumeLayout(False)

    End Sub
End Class
