' Form4.EmailInput: loads the e-mail settings of Form2.Thuisploeg from the file that Dialog12
' writes (format in Dialog12.LeesPloegen) and shows the addresses under "Uitslag versturen naar"
' (EmailAdressen). An unknown team leaves everything empty and port 0, which the sending in
' Form4.UitslagVersturen reports as missing settings.
Partial Public Class Form4
    Sub EmailInput()
        SMTPServer = "" : PoortNr = 0 : SSLon = False : Afzender = "" : WWoord = ""
        For i = 1 To 9
            Email(i) = ""
        Next
        EmailAdressen.Text = ""
        Dim Ploegen = Dialog12.LeesPloegen()
        Dim Nr = Dialog12.PloegIndex(Ploegen, Form2.Thuisploeg.Text)
        If Nr < 0 Then Exit Sub
        Dim Blok = Ploegen(Nr)
        SMTPServer = Blok(1).Trim
        Int16.TryParse(Blok(2).Trim, PoortNr)
        SSLon = String.Equals(Blok(3).Trim, "True", StringComparison.OrdinalIgnoreCase)
        Afzender = Blok(4).Trim
        WWoord = Blok(5)
        For i = 1 To 9
            Email(i) = Blok(5 + i).Trim
        Next
        EmailAdressen.Text = String.Join(vbLf, Email.Skip(1).Where(Function(a) a <> ""))
    End Sub
End Class
