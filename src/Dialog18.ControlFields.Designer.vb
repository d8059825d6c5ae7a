Partial Class Dialog18
    Inherits System.Windows.Forms.Form

    Friend WithEvents Week_Poule As Label
    Friend WithEvents Competitie As Label
    Friend WithEvents DownloadLabel As Label
    Friend WithEvents WeekNummer As TextBox
    Friend WithEvents GegevensNietBeschikbaar As Label
    Friend WithEvents LEmail As Label
    Friend WithEvents Email As TextBox
    Friend WithEvents Gegevensophalen As Button
    Friend WithEvents CanselButton As Button
    Friend WithEvents Reset2 As Button
    Friend WithEvents Reset As Button
    Friend WithEvents OkayButton As Button
    Friend WithEvents ZALDEREN As Label
    Friend WithEvents PlB7 As Label
    Friend WithEvents PlB6 As Label
    Friend WithEvents PlB5 As Label
    Friend WithEvents PlB4 As Label
    Friend WithEvents PlB3 As Label
    Friend WithEvents PlB2 As Label
    Friend WithEvents PlB1 As Label
    Friend WithEvents PlT7 As Label
    Friend WithEvents PlT6 As Label
    Friend WithEvents PlT5 As Label
    Friend WithEvents PlT4 As Label
    Friend WithEvents PlT3 As Label
    Friend WithEvents PlT2 As Label
    Friend WithEvents PlT1 As Label
    Friend WithEvents PuB7 As Label
    Friend WithEvents PuB6 As Label
    Friend WithEvents PuB5 As Label
    Friend WithEvents PuB4 As Label
    Friend WithEvents PuB3 As Label
    Friend WithEvents PuB2 As Label
    Friend WithEvents PuB1 As Label
    Friend WithEvents Tb7 As Label
    Friend WithEvents Tb6 As Label
    Friend WithEvents Tb5 As Label
    Friend WithEvents Tb4 As Label

End Class
