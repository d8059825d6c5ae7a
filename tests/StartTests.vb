Imports System.IO
Imports Xunit

Public Class StartTests
    ' The start page as the program opens it: Form2 through My.Forms, with its Load, on a first start
    ' (no data folder yet).
    <Fact>
    Public Sub StartPageLoadsItsDataFolderAndGames()
        Dim Data = Environ("SystemDrive") & "/SeldaVik/Wedstrijddata"
        CloseStartPage()
        If Directory.Exists(Data) Then Directory.Delete(Data, True)
        Dim Page = StartPage()
        Run(Sub()
                Assert.True(Directory.Exists(Data))
                Assert.Equal(Environ("SystemDrive") & "\SeldaVik\Wedstrijddata\", Page.iniDir)
                Assert.Contains(Now.ToString("dd-MM-yyyy"), Page.Datum.Text)
                Assert.True(Page.W1.Enabled And Page.W2.Enabled And Page.W3.Enabled And Page.W4.Enabled)
            End Sub)
    End Sub
End Class
