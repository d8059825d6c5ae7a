' Dialog9: one-button message (Label1, "Okay"): Dialog7 without Kader, with its own text (Dialog9.Designer.vb).
Public Class Dialog9
End Class
