' Dialog18.GetVALVOTOTotalA: the team-total check of the home team for a "VALVOTO" competition.
Partial Public Class Dialog18
    ''' <summary>
    ''' The rule is the one of GetKVATotalA: the points of the four selected home players against
    ''' MinTSPT(5). For a competition other than KVA, MinTSPT was loaded from the Minimum_TSP row of
    ''' the competition's short name, so this is VALVOTO's own minimum. Loading shows TotMinimumA
    ''' only for KVA, so it is shown here next to MinimumA.
    ''' </summary>
    Sub GetVALVOTOTotalA()
        GetKVATotalA()
        TotMinimumA.Visible = True
    End Sub
End Class
