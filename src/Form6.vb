' Form6: start-up splash, shown non-modal by Form2_Load and closed by it. It never takes the focus;
' it is not topmost, so the messages Form2_Load may show while it is up stay in front of it.
Public Class Form6
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim v As Single = Scorebord.Verhh
        Me.Size = New Size(Width * v, Height * v)
        Label1.Font = New Font(Label1.Font.FontFamily, Label1.Font.Size * v, Label1.Font.Style)
        Label2.Font = New Font(Label2.Font.FontFamily, Label2.Font.Size * v)
        Label1.SetBounds(0, 40 * v, Width, 90 * v)
        Label2.SetBounds(0, Label1.Bottom + 10 * v, Width, 50 * v)
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Width) / 2, (Screen.PrimaryScreen.Bounds.Height - Height) / 2)
    End Sub
End Class
