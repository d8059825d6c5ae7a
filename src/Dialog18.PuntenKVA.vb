Partial Public Class Dialog18
	Inherits System.Windows.Forms.Form

	Private Sub PuT6_Click(sender As Object, e As MouseEventArgs) _
		Handles PuT6.Click 'Indien een TS al 9 beurten gehad heeft
		Ts6.Focus
		If PuT6.Text <> "" Then
			' Val reads the leading number, so "12a" gives 12. Empty text never reaches here.
			EditedTSP = Val(PuT6.Text)
			Bcolor = PuT6.BackColor
			PuT6.BackColor = Color.Aqua
			Gegevensophalen.Visible = False 'Voorkom registratie van een positiewissel
			Dialog16.LocLeft = PuT6.Right + Left + 8
			' This adds half the height difference. With ResV 1080 and ClientSize.Height 800, that
			' is 140 + 8 pixels below PuT6.Top.
			Dialog16.LocTop = PuT6.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
			Dialog16.label2.Text = CStr(EditedTSP)
			' EditedTSP keeps the label's old value unless something sets it while the dialog is
			' open. Whatever it holds when the dialog closes is treated as the new score.
			Dialog16.ShowDialog 'Ingave nieuwe puntenstand
			' Dialog16 is a default instance. After Dispose, the next access creates a new form,
			' so LocLeft, LocTop and label2 must be set again before every ShowDialog.
			Dialog16.Dispose 'wis formulier geheugen
			' And (not AndAlso) always evaluates SLT(6), even when Comp is not "ZALDEREN", so SLT needs
			' an element at every position in every competition. The same holds for SLT/SLB in the
			' other handlers.
			If Comp = "ZALDEREN" And SLT(6) Then
				' For a selected ZALDEREN player the only lower bound is GecorigeerdePuntenT(6);
				' TSPA(6) is not checked on this path. An entry equal to the minimum is accepted.
				If GecorigeerdePuntenT(6) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow 'interessante tint van groen
					Dialog13.Label1.Text = "Punten voor " & Ts6.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(6)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuT6.BackColor = Bcolor
					PuT6.Text = GecorigeerdePuntenT(6)
					Exit Sub
				End If
			Else
				' This Else covers non-ZALDEREN competitions and unselected ZALDEREN players alike. An entry
				' of 0 puts back TSPA(6) without a warning.
				If EditedTSP = 0 Then
					PuT6.Text = TSPA(6)
					PuT6.BackColor = Bcolor
					Gegevensophalen.Visible = True
					Exit Sub
				End If
				' The comparison is strict. With TSPA(6) = 12, an entry of 12 passes and 11 is
				' refused and reset to 12.
				If TSPA(6) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow
					Dialog13.Label1.Text = "Punten voor " & Ts6.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPA(6)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuT6.Text = TSPA(6)
					PuT6.BackColor = Bcolor
					Exit Sub
				End If
			End If
			Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
			If Comp = "ZALDEREN" Then
				If SLT(6) And GecorigeerdePuntenT(6) > EditedTSP Then
					PuT6.Text = GecorigeerdePuntenT(6) 'puntenstand blijft gelden
				Else
					PuT6.Text = EditedTSP
				End If
			Else
				PuT6.Text = EditedTSP
			End If
			PuT6.BackColor = Bcolor
			' The team total is recalculated only after an accepted change. Refused entries exit
			' earlier with the old value restored, so the totals stay valid.
			If Comp = "KVA" And TPloegOkay Then GetKVATotalA()
		End If
	End Sub

	''' <summary>
	''' Same correction flow as PuT6_Click, for position 7 of team T.
	''' </summary>
	Private Sub PuT7_Click(sender As Object, e As MouseEventArgs) _
		Handles PuT7.Click 'Indien een TS al 9 beurten gehad heeft
		Ts7.Focus
		If PuT7.Text <> "" Then
			EditedTSP = Val(PuT7.Text)
			Bcolor = PuT7.BackColor
			PuT7.BackColor = Color.Aqua
			Gegevensophalen.Visible = False 'Voorkom registratie van een positiewissel
			Dialog16.LocLeft = PuT7.Right + Left + 8
			Dialog16.LocTop = PuT7.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
			Dialog16.label2.Text = CStr(EditedTSP)
			Dialog16.ShowDialog 'Ingave nieuwe puntenstand
			Dialog16.Dispose 'wis formulier geheugen
			If Comp = "ZALDEREN" And SLT(7) Then
				If GecorigeerdePuntenT(7) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow 'interessante tint van groen
					Dialog13.Label1.Text = "Punten voor " & Ts7.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenT(7)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuT7.BackColor = Bcolor
					PuT7.Text = CStr(GecorigeerdePuntenT(7))
					Exit Sub
				End If
			Else
				If EditedTSP = 0 Then
					PuT7.Text = TSPA(7)
					PuT7.BackColor = Bcolor
					Gegevensophalen.Visible = True
					Exit Sub
				End If
				If TSPA(7) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow
					Dialog13.Label1.Text = "Punten voor " & Ts7.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & CStr(TSPA(7))
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuT7.Text = TSPA(7)
					PuT7.BackColor = Bcolor
					Exit Sub
				End If
			End If
			Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
			If Comp = "ZALDEREN" Then
				If SLT(7) And GecorigeerdePuntenT(7) > EditedTSP Then
					PuT7.Text = CStr(GecorigeerdePuntenT(7)) 'puntenstand blijft gelden
				Else
					PuT7.Text = CStr(EditedTSP)
				End If
			Else
				PuT7.Text = EditedTSP
			End If
			PuT7.BackColor = Bcolor
			If Comp = "KVA" And TPloegOkay Then GetKVATotalA()
		End If
	End Sub

	''' <summary>
	''' Collects the points of team T players whose name label is yellow, in position order. If
	''' yellow at positions 2, 5, 6 and 7, KVAPNTT(1..4) = PuT2, PuT5, PuT6, PuT7.
	''' </summary>
	Sub GetKVATotalA()
		Dim KI As Byte, N As Integer
		' TotKVA is only reset here. This method does not add up the collected points.
		TotKVA = 0
		' Clearing slots 1 to 4 first means a player who is no longer highlighted leaves a zero,
		' not their earlier points.
		For N = 1 To 4 'Voorzien voor control, MINDESTENS 4 KVA-Punten
			KVAPNTT(N) = 0
		Next
		KI = 0
		' This matches only a BackColor set to the named Color.Yellow. A yellow built from ARGB
		' values compares unequal and is skipped.
		If Ts1.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT1.Text)
		End If
		If Ts2.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT2.Text)
		End If
		If Ts3.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT3.Text)
		End If
		If Ts4.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT4.Text)
		End If
		If Ts5.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT5.Text)
		End If
		If Ts6.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT6.Text)
		End If
		If Ts7.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTT(KI) = Val(PuT7.Text)
		End If
		' The check runs only with exactly four highlighted players. With fewer, the unused slots
		' stay at zero and no check is made.
		If KI = 4 Then
			CheckKVA()
		End If
		' MinimumA is shown whatever the count, and only for team T; GetKVATotalb has no
		' counterpart.
		MinimumA.Visible = True
	End Sub

	''' <summary>
	''' Same collection for team B, from Tb1..Tb7 and PuB1..PuB7 into KVAPNTB, ending in CheckKVAB.
	''' </summary>
	Sub GetKVATotalb()
		Dim KI As Byte, N As Integer
		TotKVAB = 0
		For N = 1 To 4 'Voorzien voor control, MINDESTENS 4 KVA-Punten
			KVAPNTB(N) = 0
		Next
		KI = 0
		If Tb1.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB1.Text)
		End If
		If Tb2.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB2.Text)
		End If
		If Tb3.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB3.Text)
		End If
		If Tb4.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB4.Text)
		End If
		If Tb5.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB5.Text)
		End If
		If Tb6.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB6.Text)
		End If
		If Tb7.BackColor = Color.Yellow Then
			KI = KI + 1 : KVAPNTB(KI) = Val(PuB7.Text)
		End If
		If KI = 4 Then
			CheckKVAB()
		End If
	End Sub

	''' <summary>
	''' Correction flow for position 1 of team B, using SLB, GecorigeerdePuntenB and TSPB, and
	''' GetKVATotalb when BPloegOkay.
	''' </summary>
	Private Sub Pub1_Click(sender As Object, e As MouseEventArgs) _
		Handles PuB1.Click 'Indien een TS al 9 beurten gehad heeft
		Tb1.Focus
		If PuB1.Text <> "" Then
			EditedTSP = Val(PuB1.Text)
			Bcolor = PuB1.BackColor
			PuB1.BackColor = Color.Aqua
			Gegevensophalen.Visible = False 'Voorkom registratie van een positiewissel
			Dialog16.LocLeft = PuB1.Right + Left + 8
			Dialog16.LocTop = PuB1.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
			Dialog16.label2.Text = CStr(EditedTSP)
			Dialog16.ShowDialog 'Ingave nieuwe puntenstand
			Dialog16.Dispose 'wis formulier geheugen
			If Comp = "ZALDEREN" And SLB(1) Then
				If GecorigeerdePuntenB(1) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow 'interessante tint van groen
					Dialog13.Label1.Text = "Punten voor " & Tb1.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(1)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB1.BackColor = Bcolor
					PuB1.Text = GecorigeerdePuntenB(1)
					Exit Sub
				End If
			Else
				If EditedTSP = 0 Then
					PuB1.Text = TSPB(1)
					PuB1.BackColor = Bcolor
					Gegevensophalen.Visible = True
					Exit Sub
				End If
				If TSPB(1) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow
					Dialog13.Label1.Text = "Punten voor " & Tb1.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(1)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB1.Text = TSPB(1)
					PuB1.BackColor = Bcolor
					Exit Sub
				End If
			End If
			Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
			If Comp = "ZALDEREN" Then
				If SLB(1) And GecorigeerdePuntenB(1) > EditedTSP Then
					PuB1.Text = GecorigeerdePuntenB(1) 'puntenstand blijft gelden
				Else
					PuB1.Text = CStr(EditedTSP)
				End If
			Else
				PuB1.Text = CStr(EditedTSP)
			End If
			PuB1.BackColor = Bcolor
			If Comp = "KVA" And BPloegOkay Then GetKVATotalb()
		End If
	End Sub

	''' <summary>
	''' Same team B flow, for position 2.
	''' </summary>
	Private Sub Pub2_Click(sender As Object, e As MouseEventArgs) _
		Handles PuB2.Click 'Indien een TS al 9 beurten gehad heeft
		Tb2.Focus
		If PuB2.Text <> "" Then
			EditedTSP = Val(PuB2.Text)
			Bcolor = PuB2.BackColor
			PuB2.BackColor = Color.Aqua
			Gegevensophalen.Visible = False 'Voorkom registratie van een positiewissel
			Dialog16.LocLeft = PuB2.Right + Left + 8
			Dialog16.LocTop = PuB2.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
			Dialog16.label2.Text = CStr(EditedTSP)
			Dialog16.ShowDialog 'Ingave nieuwe puntenstand
			Dialog16.Dispose 'wis formulier geheugen
			If Comp = "ZALDEREN" And SLB(2) Then
				If GecorigeerdePuntenB(2) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow 'interessante tint van groen
					Dialog13.Label1.Text = "Punten voor " & Tb2.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(2)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB2.BackColor = Bcolor
					PuB2.Text = GecorigeerdePuntenB(2)
					Exit Sub
				End If
			Else
				If EditedTSP = 0 Then
					PuB2.Text = TSPB(2)
					PuB2.BackColor = Bcolor
					Gegevensophalen.Visible = True
					Exit Sub
				End If
				If TSPB(2) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow
					Dialog13.Label1.Text = "Punten voor " & Tb2.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(2)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB2.Text = TSPB(2)
					PuB2.BackColor = Bcolor
					Exit Sub
				End If
			End If
			Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
			If Comp = "ZALDEREN" Then
				If SLB(2) And GecorigeerdePuntenB(2) > EditedTSP Then
					PuB2.Text = GecorigeerdePuntenB(2) 'puntenstand blijft gelden
				Else
					PuB2.Text = CStr(EditedTSP)
				End If
			Else
				PuB2.Text = CStr(EditedTSP)
			End If
			PuB2.BackColor = Bcolor
			If Comp = "KVA" And BPloegOkay Then GetKVATotalb()
		End If
	End Sub

	''' <summary>
	''' Same team B flow, for position 3.
	''' </summary>
	Private Sub Pub3_Click(sender As Object, e As MouseEventArgs) _
		Handles PuB3.Click 'Indien een TS al 9 beurten gehad heeft
		Tb3.Focus
		If PuB3.Text <> "" Then
			EditedTSP = Val(PuB3.Text)
			Bcolor = PuB3.BackColor
			PuB3.BackColor = Color.Aqua
			Gegevensophalen.Visible = False 'Voorkom registratie van een positiewissel
			Dialog16.LocLeft = PuB3.Right + Left + 8
			Dialog16.LocTop = PuB3.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
			Dialog16.label2.Text = CStr(EditedTSP)
			Dialog16.ShowDialog 'Ingave nieuwe puntenstand
			Dialog16.Dispose 'wis formulier geheugen
			If Comp = "ZALDEREN" And SLB(3) Then
				If GecorigeerdePuntenB(3) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow 'interessante tint van groen
					Dialog13.Label1.Text = "Punten voor " & Tb3.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(3)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB3.BackColor = Bcolor
					PuB3.Text = GecorigeerdePuntenB(3)
					Exit Sub
				End If
			Else
				If EditedTSP = 0 Then
					PuB3.Text = TSPB(3)
					PuB3.BackColor = Bcolor
					Gegevensophalen.Visible = True
					Exit Sub
				End If
				If TSPB(3) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow
					Dialog13.Label1.Text = "Punten voor " & Tb3.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(3)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB3.Text = TSPB(3)
					PuB3.BackColor = Bcolor
					Exit Sub
				End If
			End If
			Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
			If Comp = "ZALDEREN" Then
				If SLB(3) And GecorigeerdePuntenB(3) > EditedTSP Then
					PuB3.Text = GecorigeerdePuntenB(3) 'puntenstand blijft gelden
				Else
					PuB3.Text = CStr(EditedTSP)
				End If
			Else
				PuB3.Text = CStr(EditedTSP)
			End If
			PuB3.BackColor = Bcolor
			If Comp = "KVA" And BPloegOkay Then GetKVATotalb()
		End If
	End Sub

	''' <summary>
	''' Same team B flow, for position 4.
	''' </summary>
	Private Sub Pub4_Click(sender As Object, e As MouseEventArgs) _
		Handles PuB4.Click 'Indien een TS al 9 beurten gehad heeft
		Tb4.Focus
		If PuB4.Text <> "" Then
			EditedTSP = Val(PuB4.Text)
			Bcolor = PuB4.BackColor
			PuB4.BackColor = Color.Aqua
			Gegevensophalen.Visible = False 'Voorkom registratie van een positiewissel
			Dialog16.LocLeft = PuB4.Right + Left + 8
			Dialog16.LocTop = PuB4.Top + (Scorebord.ResV - ClientSize.Height) / 2 + 8
			Dialog16.label2.Text = CStr(EditedTSP)
			Dialog16.ShowDialog 'Ingave nieuwe puntenstand
			Dialog16.Dispose 'wis formulier geheugen
			If Comp = "ZALDEREN" And SLB(4) Then
				If GecorigeerdePuntenB(4) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow 'interessante tint van groen
					Dialog13.Label1.Text = "Punten voor " & Tb4.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & GecorigeerdePuntenB(4)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB4.BackColor = Bcolor
					PuB4.Text = GecorigeerdePuntenB(4)
					Exit Sub
				End If
			Else
				If EditedTSP = 0 Then
					PuB4.Text = TSPB(4)
					PuB4.BackColor = Bcolor
					Gegevensophalen.Visible = True
					Exit Sub
				End If
				If TSPB(4) > EditedTSP Then
					'Welke minimumwaarde gaan we invoeren?
					Dialog13.BackColor = Color.GreenYellow
					Dialog13.Label1.Text = "Punten voor " & Tb4.Text
					Dialog13.Label2.Text = "mag niet minder zijn dan " & TSPB(4)
					Dialog13.ShowDialog
					Dialog13.Dispose
					Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
					PuB4.Text = TSPB(4)
					PuB4.BackColor = Bcolor
					Exit Sub
				End If
			End If
			Gegevensophalen.Visible = True 'opheffen verbod op registratie positiewissel
			If Comp = "ZALDEREN" Then
				If SLB(4) And GecorigeerdePuntenB(4) > EditedTSP Then
					PuB4.Text = GecorigeerdePuntenB(4) 'puntenstand blijft gelden
				Else
					PuB4.Text = CStr(EditedTSP)
				End If
			Else
				PuB4.Text = CStr(EditedTSP)
			End If
			PuB4.BackColor = Bcolor
			If Comp = "KVA" And BPloegOkay Then GetKVATotalb()
		End If
	End Sub
End Class
