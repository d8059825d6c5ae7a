' Dialog4: Ja/Nee question in one line (Label1). Ja returns OK, Nee (the default) Cancel.
' Dialog3 with an empty Label2; its text and size are in Dialog4.Designer.vb.
Public Class Dialog4
End Class
