' Lets the operator replace a player in one match slot by right-clicking that slot's player text
' box, for the home team (slots 1–4) or the visiting team (slots 1–2). Each handler follows the
' same path. It calls CheckInputData and refuses the change when input has changed, the slot's own
' match has started or no WedstrijdID is set. It then requires that some other match has started
' and that Vermelding is confirmed, and opens SpelersAanpassen preset for that side and slot. On
' OK it overwrites the slot's text boxes and the parallel slot-indexed arrays from
' VervangenSpeler, VervangenTSP and the dialog's VervangenSpelerID, calls WriteCheckData and
' rewrites all eight substitution messages to Meldingen.dat.
Imports System.Management
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Permissions
Imports WinSCP
Imports Newtonsoft
Imports Newtonsoft.Json



Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click handler for home slot 1; other buttons do nothing here. The guards run in a
    ''' fixed order: CheckInputData, then the slot and match-ID checks, then the any-match-started
    ''' test.
    ''' </summary>
    Private Sub SPT1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPT1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Runs before InputChanged is read on the next line, so the guard tests the value left
            ' by this call.
            CheckInputData()
            ' A slot whose own match is already running cannot be substituted; turning off
            ' ShortcutsEnabled suppresses the text box's standard right-click context menu, so the
            ' click has no visible effect.
            If InputChanged Or MatchStarted(1) Then
                SPT1.ShortcutsEnabled = False
                Exit Sub
            End If
            ' A WedstrijdID of 0 or below is refused the same silent way.
            If WedstrijdID < 1 Then
                SPT1.ShortcutsEnabled = False
                Exit Sub
            End If
            ' MatchStarted(1) is known to be False here, so Started becomes True only when one of
            ' matches 2–4 has begun; e.g. MatchStarted = {F,T,F,F} allows the substitution, while
            ' all False sends the user to Dialog13.
            Dim Started As Boolean = False
            For i As Integer = 1 To 4
                If MatchStarted(i) Then Started = True
            Next
            If Started Then
                ' Confirmation gate: any result other than OK, including closing the window,
                ' cancels before anything changes; the form is disposed on both branches.
                Vermelding.ShowDialog()
                If Vermelding.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Vermelding.Dispose()
                    Exit Sub
                Else
                    Vermelding.Dispose()
                End If
            Else
                ' With no match started, the message points to Nieuw for changing the line-up, and
                ' the handler ends without opening SpelersAanpassen.
                Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                Dialog13.ShowDialog()
                Dialog13.Close()
                Dialog13.Dispose()
                Exit Sub
            End If

            ' The outgoing name must be captured now, because ThuisSpelersSel(1) is overwritten
            ' with the new player before the message is built; without this the message would name
            ' the new player twice.
            Dim Oudevervangenspeler As String
            Oudevervangenspeler = ThuisSpelersSel(1)
            ' Presets for the dialog: home side, the player and slot being replaced, and slot 1's
            ' minimum TSP taken from MinimimumTSPA.
            SpelersAanpassen.VervangingVoorUitploeg = False
            SpelersAanpassen.TevervangenSpeler = ThuisSpelersSel(1)
            SpelersAanpassen.MinimumTSP = MinimimumTSPA(1)
            SpelersAanpassen.TevervangenSpelerPlaats = 1
            ' SpelerTSP is passed only when the selected name equals one of the seven home roster
            ' entries ThuisPloegSpelers(1..7); if none matches, this handler leaves SpelerTSP
            ' unassigned, and a duplicate name just repeats the same assignment.
            For j As Integer = 1 To 7
                If ThuisSpelersSel(1) = ThuisPloegSpelers(j) Then SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(1)
            Next
            SpelersAanpassen.Ploegnaam.Text = Thuisploeg.Text
            ' Modal call: execution waits until SpelersAanpassen closes, and its DialogResult
            ' decides whether the slot changes.
            SpelersAanpassen.ShowDialog()
            If SpelersAanpassen.DialogResult <> Windows.Forms.DialogResult.OK Then
                SpelersAanpassen.Dispose()
                Exit Sub
            Else
                ' The slot's message is blanked before WriteCheckData runs and refilled only
                ' afterwards, so during that call this slot holds no message.
                ThuisMelding(1) = ""
                ' VervangenSpeler and VervangenTSP are read after the dialog closes; the text
                ' boxes and the slot-1 arrays receive the same values, keeping display and data in
                ' step.
                SPT1.Text = VervangenSpeler
                TSPST1.Text = VervangenTSP
                ThuisSpelersSel(1) = VervangenSpeler
                ThuisSpelersSelTSP(1) = VervangenTSP
                SpelersThuisID(1) = SpelersAanpassen.VervangenSpelerID
                ' Called only after the name, TSP and ID for slot 1 are all updated, so it sees
                ' the new player.
                WriteCheckData()

                ' Example: if slot 1 held "A", the dialog chose "B" and the home team is "X", the
                ' message reads "Wedstrijd 1 A (X) vervangen door B".
                ThuisMelding(1) = "Wedstrijd 1 " + Oudevervangenspeler + " (" + Thuisploeg.Text + ") vervangen door " + ThuisSpelersSel(1)

                Using outFile As New StreamWriter(iniDir + "Meldingen.dat")
                    For i As Integer = 1 To 4
                        outFile.WriteLine(ThuisMelding(i))
                    Next
                    For i As Integer = 1 To 4
                        outFile.WriteLine(UitMelding(i))
                    Next
                End Using

            End If
            ' Disposes the dialog on the OK path; the cancel path already disposed it before
            ' returning.
            SpelersAanpassen.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Home slot 2, same flow with index 2 and gated on MatchStarted(2).
    ''' </summary>
    Private Sub SPT2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPT2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            If InputChanged Or MatchStarted(2) Then
                SPT2.ShortcutsEnabled = False
                Exit Sub
            End If
            If WedstrijdID < 1 Then
                SPT2.ShortcutsEnabled = False
                Exit Sub
            End If
            Dim Started As Boolean = False
            For i As Integer = 1 To 4
                If MatchStarted(i) Then Started = True
            Next
            If Started Then
                Vermelding.ShowDialog()
                If Vermelding.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Vermelding.Dispose()
                    Exit Sub
                Else
                    Vermelding.Dispose()
                End If
            Else
                Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                Dialog13.ShowDialog()
                Dialog13.Close()
                Dialog13.Dispose()
                Exit Sub
            End If
            Dim Oudevervangenspeler As String
            Oudevervangenspeler = ThuisSpelersSel(2)
            SpelersAanpassen.VervangingVoorUitploeg = False
            SpelersAanpassen.TevervangenSpeler = ThuisSpelersSel(2)
            ' Unlike slot 1, SpelerTSP is set unconditionally, so the dialog receives the slot's
            ' TSP even when the name is absent from ThuisPloegSpelers; the loop below only
            ' reassigns the same value.
            SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(2)
            SpelersAanpassen.MinimumTSP = MinimimumTSPA(2)
            SpelersAanpassen.TevervangenSpelerPlaats = 2
            For j As Integer = 1 To 7
                If ThuisSpelersSel(2) = ThuisPloegSpelers(j) Then SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(2)
            Next
            SpelersAanpassen.Ploegnaam.Text = Thuisploeg.Text
            SpelersAanpassen.ShowDialog()
            If SpelersAanpassen.DialogResult <> Windows.Forms.DialogResult.OK Then
                SpelersAanpassen.Dispose()
                Exit Sub
            Else
                ThuisMelding(2) = ""
                SPT2.Text = VervangenSpeler
                TSPST2.Text = VervangenTSP
                ThuisSpelersSel(2) = VervangenSpeler
                ThuisSpelersSelTSP(2) = VervangenTSP
                SpelersThuisID(2) = SpelersAanpassen.VervangenSpelerID
                WriteCheckData()

                ThuisMelding(2) = "Wedstrijd 2 " + Oudevervangenspeler + " (" + Thuisploeg.Text + ") vervangen door " + ThuisSpelersSel(2)

                Using outFile As New StreamWriter(iniDir + "Meldingen.dat")
                    For i As Integer = 1 To 4
                        outFile.WriteLine(ThuisMelding(i))
                    Next
                    For i As Integer = 1 To 4
                        outFile.WriteLine(UitMelding(i))
                    Next
                End Using

            End If
            SpelersAanpassen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Home slot 3, same flow with index 3; it needs one of matches 1, 2 or 4 to be running.
    ''' </summary>
    Private Sub SPT3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPT3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            If InputChanged Or MatchStarted(3) Then
                SPT3.ShortcutsEnabled = False
                Exit Sub
            End If
            If WedstrijdID < 1 Then
                SPT3.ShortcutsEnabled = False
                Exit Sub
            End If
            Dim Started As Boolean = False
            For i As Integer = 1 To 4
                If MatchStarted(i) Then Started = True
            Next
            If Started Then
                Vermelding.ShowDialog()
                If Vermelding.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Vermelding.Dispose()
                    Exit Sub
                Else
                    Vermelding.Dispose()
                End If
            Else
                Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                Dialog13.ShowDialog()
                Dialog13.Close()
                Dialog13.Dispose()
                Exit Sub
            End If
            Dim Oudevervangenspeler As String
            Oudevervangenspeler = ThuisSpelersSel(3)
            SpelersAanpassen.VervangingVoorUitploeg = False
            SpelersAanpassen.TevervangenSpeler = ThuisSpelersSel(3)
            ' The presets are assigned in a different order than for slot 1, but all are set
            ' before ShowDialog, so the order has no effect.
            SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(3)
            SpelersAanpassen.TevervangenSpelerPlaats = 3
            SpelersAanpassen.MinimumTSP = MinimimumTSPA(3)
            For j As Integer = 1 To 7
                If ThuisSpelersSel(3) = ThuisPloegSpelers(j) Then SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(3)
            Next
            SpelersAanpassen.Ploegnaam.Text = Thuisploeg.Text
            SpelersAanpassen.ShowDialog()
            If SpelersAanpassen.DialogResult <> Windows.Forms.DialogResult.OK Then
                SpelersAanpassen.Dispose()
                Exit Sub
            Else
                ThuisMelding(3) = ""
                SPT3.Text = VervangenSpeler
                TSPST3.Text = VervangenTSP
                ThuisSpelersSel(3) = VervangenSpeler
                ThuisSpelersSelTSP(3) = VervangenTSP
                SpelersThuisID(3) = SpelersAanpassen.VervangenSpelerID
                WriteCheckData()

                ThuisMelding(3) = "Wedstrijd 3 " + Oudevervangenspeler + " (" + Thuisploeg.Text + ") vervangen door " + ThuisSpelersSel(3)

                Using outFile As New StreamWriter(iniDir + "Meldingen.dat")
                    For i As Integer = 1 To 4
                        outFile.WriteLine(ThuisMelding(i))
                    Next
                    For i As Integer = 1 To 4
                        outFile.WriteLine(UitMelding(i))
                    Next
                End Using


            End If
            SpelersAanpassen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Home slot 4, same flow with index 4 and gated on MatchStarted(4).
    ''' </summary>
    Private Sub SPT4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPT4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            If InputChanged Or MatchStarted(4) Then
                SPT4.ShortcutsEnabled = False
                Exit Sub
            End If
            If WedstrijdID < 1 Then
                SPT4.ShortcutsEnabled = False
                Exit Sub
            End If
            Dim Started As Boolean = False
            For i As Integer = 1 To 4
                If MatchStarted(i) Then Started = True
            Next
            If Started Then
                Vermelding.ShowDialog()
                If Vermelding.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Vermelding.Dispose()
                    Exit Sub
                Else
                    Vermelding.Dispose()
                End If
            Else
                Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                Dialog13.ShowDialog()
                Dialog13.Close()
                Dialog13.Dispose()
                Exit Sub
            End If
            Dim Oudevervangenspeler As String
            Oudevervangenspeler = ThuisSpelersSel(4)
            SpelersAanpassen.VervangingVoorUitploeg = False
            SpelersAanpassen.TevervangenSpeler = ThuisSpelersSel(4)
            SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(4)
            SpelersAanpassen.TevervangenSpelerPlaats = 4
            SpelersAanpassen.MinimumTSP = MinimimumTSPA(4)
            For j As Integer = 1 To 7
                If ThuisSpelersSel(4) = ThuisPloegSpelers(j) Then SpelersAanpassen.SpelerTSP = ThuisSpelersSelTSP(4)
            Next
            SpelersAanpassen.Ploegnaam.Text = Thuisploeg.Text
            SpelersAanpassen.ShowDialog()
            If SpelersAanpassen.DialogResult <> Windows.Forms.DialogResult.OK Then
                SpelersAanpassen.Dispose()
                Exit Sub
            Else
                ThuisMelding(4) = ""
                SPT4.Text = VervangenSpeler
                TSPST4.Text = VervangenTSP
                ThuisSpelersSel(4) = VervangenSpeler
                ThuisSpelersSelTSP(4) = VervangenTSP
                SpelersThuisID(4) = SpelersAanpassen.VervangenSpelerID
                WriteCheckData()

                ThuisMelding(4) = "Wedstrijd 4 " + Oudevervangenspeler + " (" + Thuisploeg.Text + ") vervangen door " + ThuisSpelersSel(4)
                Using outFile As New StreamWriter(iniDir + "Meldingen.dat")
                    For i As Integer = 1 To 4
                        outFile.WriteLine(ThuisMelding(i))
                    Next
                    For i As Integer = 1 To 4
                        outFile.WriteLine(UitMelding(i))
                    Next
                End Using


            End If
            SpelersAanpassen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Visiting-team slot 1: same gates as the home handlers, but the dialog is flagged for the
    ''' visiting side and reads from the Uit arrays, MinimimumTSPB and Bezoekers.
    ''' </summary>
    Private Sub SPB1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPB1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            If InputChanged Or MatchStarted(1) Then
                SPB1.ShortcutsEnabled = False
                Exit Sub
            End If
            If WedstrijdID < 1 Then
                SPB1.ShortcutsEnabled = False
                Exit Sub
            End If
            Dim Started As Boolean = False
            For i As Integer = 1 To 4
                If MatchStarted(i) Then Started = True
            Next
            If Started Then
                Vermelding.ShowDialog()
                If Vermelding.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Vermelding.Dispose()
                    Exit Sub
                Else
                    Vermelding.Dispose()
                End If
            Else
                Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                Dialog13.ShowDialog()
                Dialog13.Close()
                Dialog13.Dispose()
                Exit Sub
            End If
            Dim Oudevervangenspeler As String
            ' Captured before UitSpelersSel(1) is replaced below, for the same reason as on the
            ' home side.
            Oudevervangenspeler = UitSpelersSel(1)
            ' True tells SpelersAanpassen the substitution belongs to the visiting team.
            SpelersAanpassen.VervangingVoorUitploeg = True
            SpelersAanpassen.TevervangenSpeler = UitSpelersSel(1)
            SpelersAanpassen.MinimumTSP = MinimimumTSPB(1)
            SpelersAanpassen.TevervangenSpelerPlaats = 1
            ' As for home slot 1, SpelerTSP is set only when the name matches one of
            ' UitPloegSpelers(1..7).
            For j As Integer = 1 To 7
                If UitSpelersSel(1) = UitPloegSpelers(j) Then SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(1)
            Next
            SpelersAanpassen.Ploegnaam.Text = Bezoekers.Text
            SpelersAanpassen.ShowDialog()
            If SpelersAanpassen.DialogResult <> Windows.Forms.DialogResult.OK Then
                SpelersAanpassen.Dispose()
                Exit Sub
            Else
                UitMelding(1) = ""
                SPB1.Text = VervangenSpeler
                TSPSB1.Text = VervangenTSP
                UitSpelersSel(1) = VervangenSpeler
                UitSpelersSelTSP(1) = VervangenTSP
                ' The new player's ID goes to SpelersUitID, the visiting counterpart of
                ' SpelersThuisID.
                SpelersUitID(1) = SpelersAanpassen.VervangenSpelerID
                WriteCheckData()

                ' Visiting messages put Bezoekers.Text in parentheses, e.g. "Wedstrijd 1 A (Y)
                ' vervangen door B" for visiting team "Y".
                UitMelding(1) = "Wedstrijd 1 " + Oudevervangenspeler + " (" + Bezoekers.Text + ") vervangen door " + UitSpelersSel(1)

                Using outFile As New StreamWriter(iniDir + "Meldingen.dat")
                    For i As Integer = 1 To 4
                        outFile.WriteLine(ThuisMelding(i))
                    Next
                    For i As Integer = 1 To 4
                        outFile.WriteLine(UitMelding(i))
                    Next
                End Using


            End If
            SpelersAanpassen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Visiting slot 2; unlike visiting slot 1, it passes UitSpelersSelTSP(2) unconditionally
    ''' before the roster loop.
    ''' </summary>
    Private Sub SPB2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SPB2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            If InputChanged Or MatchStarted(2) Then
                SPB2.ShortcutsEnabled = False
                Exit Sub
            End If
            If WedstrijdID < 1 Then
                SPB2.ShortcutsEnabled = False
                Exit Sub
            End If
            Dim Started As Boolean = False
            For i As Integer = 1 To 4
                If MatchStarted(i) Then Started = True
            Next
            If Started Then
                Vermelding.ShowDialog()
                If Vermelding.DialogResult <> Windows.Forms.DialogResult.OK Then
                    Vermelding.Dispose()
                    Exit Sub
                Else
                    Vermelding.Dispose()
                End If
            Else
                Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                Dialog13.ShowDialog()
                Dialog13.Close()
                Dialog13.Dispose()
                Exit Sub
            End If
            Dim Oudevervangenspeler As String
            Oudevervangenspeler = UitSpelersSel(2)
            SpelersAanpassen.VervangingVoorUitploeg = True
            SpelersAanpassen.TevervangenSpeler = UitSpelersSel(2)
            SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(2)
            SpelersAanpassen.MinimumTSP = MinimimumTSPB(2)
            SpelersAanpassen.TevervangenSpelerPlaats = 2
            For j As Integer = 1 To 7
                If UitSpelersSel(2) = UitPloegSpelers(j) Then SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(2)
            Next
            SpelersAanpassen.Ploegnaam.Text = Bezoekers.Text
            SpelersAanpassen.ShowDialog()
            If SpelersAanpassen.DialogResult <> Windows.Forms.DialogResult.OK Then
                SpelersAanpassen.Dispose()
                Exit Sub
            Else
                UitMelding(2) = ""
                SPB2.Text = VervangenSpeler
                TSPSB2.Text = VervangenTSP
                UitSpelersSel(2) = VervangenSpeler
                UitSpelersSelTSP(2) = VervangenTSP
                SpelersUitID(2) = SpelersAanpassen.VervangenSpelerID
                WriteCheckData()

                UitMelding(2) = "Wedstrijd 2 " + Oudevervangenspeler + " (" + Bezoekers.Text + ") vervangen door " + UitSpelersSel(2)

                Using outFile As New StreamWriter(iniDir + "Meldingen.dat")
                    For i As Integer = 1 To 4
                        outFile.WriteLine(ThuisMelding(i))
                    Next
                    For i As Integer = 1 To 4
                        outFile.WriteLine(UitMelding(i))
                    Next
                End Using

            End If
            ' OK-path disposal; the cancel path disposed the dialog before returning.
            SpelersAanpassen.Dispose()
        End If
    End Sub

End Class
