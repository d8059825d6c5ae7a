' Lets the operator replace an away-team player at positions 3 and 4 by right-clicking that
' player's box, and saves the lineup to disk. A right-click first runs CheckInputData. The swap
' goes ahead only if the entered names still match the stored selection, that position's match has
' not started, a match ID exists and at least one of the four matches is under way. The
' SpelersAanpassen dialog then picks the replacement. Its result, read from VervangenSpeler and
' VervangenTSP, updates the text boxes and the UitSpelersSel arrays before WriteCheckData saves
' them. Last, the substitution message is written to Meldingen.dat.
Imports System.Printing
Imports System.Threading
Imports System.Media
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Management
Imports WinSCP

Partial Public Class Form2
    Inherits System.Windows.Forms.Form
    Implements IMessageFilter


    ''' <summary>
    ''' Field order and Integer sizes follow the Win32 device-broadcast header, so reordering or
    ''' resizing them breaks any marshalled read of that header.
    ''' </summary>
    Public Structure DEV_BROADCAST_HDR
        Dim dbch_size As Integer
        Dim dbch_devicetype As Integer
        Dim dbch_reserved As Integer
    End Structure

    ''' <summary>
    ''' The Win32 volume arrival layout. In dbcv_unitmask, bit 0 stands for drive A, bit 1 for drive
    ''' B, and so on.
    ''' </summary>
    Private Structure DEV_BROADCAST_VOLUME
        Dim dbcv_size As Integer
        Dim dbcv_devicetype As Integer
        Dim dbcv_reserved As Integer
        Dim dbcv_unitmask As Integer
        Dim dbcv_flags As Short
    End Structure

    ''' <summary>
    ''' Flags for the Win32 SetThreadExecutionState call. ES_CONTINUOUS makes the other flags stay
    ''' in force until the next call.
    ''' </summary>
    Private Enum EXECUTION_STATE
        ES_SYSTEM_REQUIRED = &H1
        ES_DISPLAY_REQUIRED = &H2
        ES_CONTINUOUS = &H80000000
    End Enum

    ''' <summary>
    ''' Right-click substitution for away position 3. A left click is ignored.
    ''' </summary>
    Private Sub SPB3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SPB3.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            ' VB's And evaluates all three tests. Any stale input, a started match 3 or a zero
            ' match ID falls to the Else branch.
            If InputChanged = False And MatchStarted(3) = False And WedstrijdID > 0 Then
                Dim WedstrijdIsGestartA As Boolean = False
                Dim SpelerMouvement As String
                ' Sets the flag if any of the four matches has started. For example, with only
                ' match 1 started, position 3 can still be replaced, because match 3 itself has
                ' not begun.
                For actieveMatchen = 1 To 4
                    If MatchStarted(actieveMatchen) Then WedstrijdIsGestartA = True

                Next
                If WedstrijdIsGestartA Then
                    ' The substitution is abandoned unless this confirmation dialog returns OK.
                    Vermelding.ShowDialog()
                    If Vermelding.DialogResult <> DialogResult.OK Then
                        Vermelding.Dispose()
                        Exit Sub
                    Else
                        Vermelding.Dispose()
                    End If
                Else
                    ' With no match started, the lineup is changed through Nieuw instead, so the
                    ' handler stops here.
                    Dialog13.Label1.Text = "Er is nog geen wedstrijd gestart"
                    Dialog13.Label2.Text = "Klik op Nieuw om de ploeg aan te passen"
                    Dialog13.ShowDialog()
                    Dialog13.Close()
                    Dialog13.Dispose()
                    Exit Sub
                End If
                ' Keeps the outgoing player's name before the arrays are overwritten, so the
                ' message built later can name both players.
                SpelerMouvement = UitSpelersSel(3)

                ' Tells the dialog which team, player, TSP, slot and minimum TSP it is working on
                ' before it is shown.
                SpelersAanpassen.VervangingVoorUitploeg = True
                SpelersAanpassen.TevervangenSpeler = UitSpelersSel(3)
                SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(3)
                SpelersAanpassen.TevervangenSpelerPlaats = 3
                SpelersAanpassen.MinimumTSP = MinimimumTSPB(3)
                For spl = 1 To 7
                    If UitSpelersSel(3) = UitPloegSpelers(spl) Then SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(3)

                Next
                SpelersAanpassen.Ploegnaam.Text = Bezoekers.Text
                SpelersAanpassen.ShowDialog()
                If SpelersAanpassen.DialogResult = Windows.Forms.DialogResult.OK Then
                    UitMelding(3) = ""
                    ' The text box and the arrays both receive the replacement. WriteCheckData
                    ' saves the text boxes and the arrays to separate files, so both must be
                    ' updated first.
                    SPB3.Text = VervangenSpeler
                    TSPSB3.Text = VervangenTSP

                    UitSpelersSel(3) = VervangenSpeler
                    UitSpelersSelTSP(3) = VervangenTSP
                    SpelersUitID(3) = SpelersAanpassen.VervangenSpelerID
                    Call WriteCheckData()

                    For spl = 1 To 7
                        If (UitSpelersSel(3) = UitPloegSpelers(spl)) Then
                            Dim TestInt As Integer = UitspelersOrgTSP(spl)
                        End If
                        If UitSpelersSel(2) = UitPloegSpelers(spl) Then
                            Dim TestInt As Integer = UitspelersOrgTSP(spl)
                        End If
                    Next

                    ' For example, "Wedstrijd 3 A (Team) vervangen door B", where A and B are the
                    ' old and new names.
                    UitMelding(3) = "Wedstrijd 3 " & SpelerMouvement & " (" & Bezoekers.Text & ")" & " vervangen door " & UitSpelersSel(3)

                    ' StreamWriter overwrites the file. It always holds eight lines: four home
                    ' messages, then four away messages. iniDir is joined without a separator, so
                    ' it must already end with one.
                    Using writer As New System.IO.StreamWriter(iniDir & "Meldingen.dat")


                        For s = 1 To 4
                            writer.WriteLine(ThuisMelding(s))
                        Next
                        For s = 1 To 4
                            writer.WriteLine(UitMelding(s))
                        Next
                    End Using

                End If
                ' Runs on OK and on cancel, after every value the code needs has been read from
                ' the dialog.
                SpelersAanpassen.Dispose()
            Else
                ' Suppresses the text box's built-in context menu when substitution is not
                ' allowed.
                SPB3.ShortcutsEnabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as SPB3_MouseDown, but for away position 4, using MatchStarted(4) and index 4
    ''' throughout.
    ''' </summary>
    Private Sub SPB4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SPB4.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            CheckInputData()
            If InputChanged = False And MatchStarted(4) = False And WedstrijdID > 0 Then
                Dim WedstrijdIsGestartA As Boolean = False
                Dim SpelerMouvement As String
                For actieveMatchen = 1 To 4
                    If MatchStarted(actieveMatchen) Then WedstrijdIsGestartA = True

                Next
                If WedstrijdIsGestartA Then
                    Vermelding.ShowDialog()
                    If Vermelding.DialogResult <> DialogResult.OK Then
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
                ' Old name kept for the message in UitMelding(4).
                SpelerMouvement = UitSpelersSel(4)

                SpelersAanpassen.VervangingVoorUitploeg = True
                SpelersAanpassen.TevervangenSpeler = UitSpelersSel(4)
                SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(4)
                SpelersAanpassen.TevervangenSpelerPlaats = 4
                SpelersAanpassen.MinimumTSP = MinimimumTSPB(4)
                For spl = 1 To 7
                    If UitSpelersSel(4) = UitPloegSpelers(spl) Then SpelersAanpassen.SpelerTSP = UitSpelersSelTSP(4)
                Next
                SpelersAanpassen.Ploegnaam.Text = Bezoekers.Text
                SpelersAanpassen.ShowDialog()
                If SpelersAanpassen.DialogResult = Windows.Forms.DialogResult.OK Then
                    UitMelding(4) = ""
                    SPB4.Text = VervangenSpeler
                    TSPSB4.Text = VervangenTSP

                    UitSpelersSel(4) = VervangenSpeler
                    UitSpelersSelTSP(4) = VervangenTSP
                    SpelersUitID(4) = SpelersAanpassen.VervangenSpelerID
                    Call WriteCheckData()

                    For spl = 1 To 7
                        If (UitSpelersSel(3) = UitPloegSpelers(spl)) Then
                            Dim TestInt As Integer = UitPloegSpelersTSP(spl)
                        End If
                        If UitSpelersSel(4) = UitPloegSpelers(spl) Then
                            Dim TestInt As Integer = UitPloegSpelersTSP(spl)
                        End If
                    Next

                    ' Only UitMelding(4) changes; the other seven messages are rewritten as they
                    ' stand.
                    UitMelding(4) = "Wedstrijd 4 " & SpelerMouvement & " (" & Bezoekers.Text & ")" & " vervangen door " & UitSpelersSel(4)

                    Using writer As New System.IO.StreamWriter(iniDir & "Meldingen.dat")


                        For s = 1 To 4
                            writer.WriteLine(ThuisMelding(s))
                        Next
                        For s = 1 To 4
                            writer.WriteLine(UitMelding(s))
                        Next
                    End Using

                End If
                SpelersAanpassen.Dispose()
            Else
                SPB4.ShortcutsEnabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the on-screen lineup and the matching IDs. Any code reading these files must use the
    ''' same line order.
    ''' </summary>
    Public Sub WriteCheckData()
        ' Writes 19 lines: the week, the two team names, eight player names (home 1–4, then away
        ' 1–4) and their eight TSP values. The last line uses Write, so the file has no trailing
        ' line break.
        Using writer As New System.IO.StreamWriter(AangepastControleFile)
            writer.WriteLine(Week.Text)
            writer.WriteLine(Thuisploeg.Text)
            writer.WriteLine(Bezoekers.Text)
            writer.WriteLine(SPT1.Text)
            writer.WriteLine(SPT2.Text)
            writer.WriteLine(SPT3.Text)
            writer.WriteLine(SPT4.Text)
            writer.WriteLine(SPB1.Text)
            writer.WriteLine(SPB2.Text)
            writer.WriteLine(SPB3.Text)
            writer.WriteLine(SPB4.Text)
            writer.WriteLine(TSPST1.Text)
            writer.WriteLine(TSPST2.Text)
            writer.WriteLine(TSPST3.Text)
            writer.WriteLine(TSPST4.Text)
            writer.WriteLine(TSPSB1.Text)
            writer.WriteLine(TSPSB2.Text)
            writer.WriteLine(TSPSB3.Text)
            writer.Write(TSPSB4.Text)

        End Using
        ' Writes 35 values: the match, home and away IDs, then four values for each of the eight
        ' positions (name, minimum TSP, TSP, player ID). Home positions come first, then away.
        ' Each value after the first is preceded by vbCrLf, so there is no trailing line break.
        Using writer As New System.IO.StreamWriter(iniDir & "IdNummer.dat")
            writer.Write(WedstrijdID)
            writer.Write(vbCrLf & ThuisPloegID)
            writer.Write(vbCrLf & UitPloegID)
            For cid = 1 To 4
                writer.Write(vbCrLf & ThuisSpelersSel(cid))
                writer.Write(vbCrLf & MinimimumTSPA(cid))
                writer.Write(vbCrLf & ThuisSpelersSelTSP(cid))
                writer.Write(vbCrLf & SpelersThuisID(cid))
            Next
            For cid = 1 To 4
                writer.Write(vbCrLf & UitSpelersSel(cid))
                writer.Write(vbCrLf & MinimimumTSPB(cid))
                writer.Write(vbCrLf & UitSpelersSelTSP(cid))
                writer.Write(vbCrLf & SpelersUitID(cid))
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Compares the names in Checktext with the stored selections, ignoring case. Slots 1–4 map to
    ''' home positions 1–4 and slots 5–8 to away positions 1–4. For example, "jan" and "JAN" match,
    ''' but "Jan" and "Jans" set InputChanged, which blocks substitution.
    ''' </summary>
    Public Sub CheckInputData()
        InputChanged = False
        If UCase(Checktext(1)) <> UCase(ThuisSpelersSel(1)) Then InputChanged = True
        If UCase(Checktext(2)) <> UCase(ThuisSpelersSel(2)) Then InputChanged = True
        If UCase(Checktext(3)) <> UCase(ThuisSpelersSel(3)) Then InputChanged = True
        If UCase(Checktext(4)) <> UCase(ThuisSpelersSel(4)) Then InputChanged = True
        If UCase(Checktext(5)) <> UCase(UitSpelersSel(1)) Then InputChanged = True
        If UCase(Checktext(6)) <> UCase(UitSpelersSel(2)) Then InputChanged = True
        If UCase(Checktext(7)) <> UCase(UitSpelersSel(3)) Then InputChanged = True
        If UCase(Checktext(8)) <> UCase(UitSpelersSel(4)) Then InputChanged = True
    End Sub


    ''' <summary>
    ''' A one-shot timer. It stops itself on the first tick and then clears NoWedClick.
    ''' </summary>
    Private Sub NoClick_Tick(sender As System.Object, e As System.EventArgs) Handles NoClick.Tick
        NoClick.Stop()
        NoWedClick = False

    End Sub

End Class
