' Dialog8: Ja/Nee question in two lines (Label1, Label2). Ja returns OK, Nee (the default) Cancel.
' Dialog3 with its own texts and size (Dialog8.Designer.vb).
Public Class Dialog8
End Class
