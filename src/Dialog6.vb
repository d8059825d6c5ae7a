' Dialog6: the result was sent already; Ja (OK) sends it again, Nee (the default) returns Cancel.
' Dialog3 with its own texts and size (Dialog6.Designer.vb).
Public Class Dialog6
End Class
