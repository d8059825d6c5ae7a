' Dialog18.GetVALVOTOTotalA: the team-total check of the home team after a points edit on rows 1 to
' 5 of a cup match (Comp = "KVA"; its callers test that as PuT6/PuT7 do).
Partial Public Class Dialog18
    ''' <summary>
    ''' The rule is the one of GetKVATotalA: the points of the four selected home players against
    ''' MinTSPT(5), the KVA total of Minimum_TSP.json.
    ''' </summary>
    Sub GetVALVOTOTotalA()
        GetKVATotalA()
    End Sub
End Class
