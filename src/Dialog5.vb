' Dialog5: an error in Label1 and a fixed question (Label2) whether to save the result instead. Ja returns OK.
' Dialog3 with its own texts and size (Dialog5.Designer.vb).
Public Class Dialog5
End Class
