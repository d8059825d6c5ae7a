' Part of Form3 that turns the result panels into PNG images, shows them in picture boxes, and
' handles closing, the F1 help and opening Form4. MakeFile renders Panel1 into a 300-dpi bitmap,
' and Panel2 too when Panel2View is True. It saves the bitmaps under Form2.UserMap, named from
' today's date and the two team names, and sets Afdruk1 and Afdruk2 to the part paths. Before
' saving, any existing file of that name is renamed to a .$$$ file and deleted; if that step
' fails, the save for that part is skipped. Button2 asks for confirmation through Dialog3 only
' while Form2 reports the result as neither printed, sent nor saved.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class Form3
    Inherits System.Windows.Forms.Form


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Confirmation is needed only when all three Form2 flags are False; if any of them is True
        ' the form closes at once.
        If Form2.UitslagAfgedrukt = False And Form2.UitslagVerzonden = False And Form2.UitslagOpgeslagen = False Then

            Dialog3.ShowDialog()
            If Dialog3.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Keeps calling Form2.ShowCursor(-1) and storing each result in MouseStatus until
                ' MouseStatus is no longer negative; a value of zero or more skips the loop
                ' entirely.
                Do While Form2.MouseStatus < 0
                    Form2.MouseStatus = Form2.ShowCursor(-1)
                Loop
                Dialog3.Dispose()
                Form2.Focus()
                ' Lets pending messages, such as the focus change to Form2, be processed before
                ' this form closes.
                Application.DoEvents()

                Me.Close()
            End If
            ' Reached after both OK and cancel, so on cancel this is the only disposal of Dialog3.
            Dialog3.Dispose()
        Else
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Besides writing files, this changes the form itself: it hides Panel1 and Panel2 and adds
    ''' pb1, and pb2 in the two-part case, to Me.Controls.
    ''' </summary>
    Sub MakeFile()
        ' Afdruk2 stays empty unless Panel2View is True or the part-2 rename fails.
        Afdruk1 = ""
        Afdruk2 = ""
        Dim b As New Bitmap(Panel1.Width, Panel1.Height)
        ' Zwart stays in front only while Panel1 is captured; it is sent back after the save.
        Zwart.BringToFront()
        ' Sets only the resolution stored with the image; the pixel size stays Panel1.Width by
        ' Panel1.Height.
        b.SetResolution(300, 300)
        Afbeelding.DrawToBitmap(Panel1, b, Panel1.ClientRectangle)
        Dim m As String
        Dim BestandNaamBasis As String
        BestandNaamBasis = Date.Now.ToString("dd-MM-yyyy") & " Uitslagen " & Form2.Thuisploeg.Text & " - " & Form2.Bezoekers.Text
        ' Replaces characters Windows forbids in file names; for example, home "A/B" and visitors
        ' "C?" give "... Uitslagen A-B - C " after the date.
        BestandNaamBasis = BestandNaamBasis.Replace(",", " ")
        BestandNaamBasis = BestandNaamBasis.Replace("<", " ")
        BestandNaamBasis = BestandNaamBasis.Replace(">", " ")
        BestandNaamBasis = BestandNaamBasis.Replace("|", " ")
        BestandNaamBasis = BestandNaamBasis.Replace(";", " ")
        ' Only runs of exactly three dots are replaced; single dots stay.
        BestandNaamBasis = BestandNaamBasis.Replace("...", " ")
        BestandNaamBasis = BestandNaamBasis.Replace("\", "-")
        BestandNaamBasis = BestandNaamBasis.Replace("/", "-")
        BestandNaamBasis = BestandNaamBasis.Replace(Chr(58), " ")
        BestandNaamBasis = BestandNaamBasis.Replace("""", " ")
        BestandNaamBasis = BestandNaamBasis.Replace("?", " ")
        BestandNaamBasis = BestandNaamBasis.Replace("*", " ")

        If Panel2View = True Then
            m = Form2.UserMap & BestandNaamBasis & " Deel 1" & ".png"
            UitSlag1 = m
            ' Built from the raw team texts without the replacements above, and set only in the
            ' two-part case.
            BestandnaamVoorOpslaan = Date.Now.ToString("dd-MM-yyyy") & " Uitslagen " & Form2.Thuisploeg.Text & " - " & Form2.Bezoekers.Text
        Else
            m = Form2.UserMap & BestandNaamBasis & ".png"
            UitSlag1 = m
        End If
        Panel1.Visible = False
        ' The preview is scaled by Scorebord.Verhh, and Zoom keeps the bitmap's aspect ratio
        ' inside it.
        pb1.Width = Panel1.Width * Scorebord.Verhh
        pb1.Height = Panel1.Height * Scorebord.Verhh
        pb1.Top = 20 * Scorebord.Verhh
        pb1.Left = Panel1.Left
        pb1.Image = b
        pb1.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(pb1)
        Dim BestandVerwijderFout As Boolean
        BestandVerwijderFout = False
        Dim objFSO2 As Scripting.FileSystemObject
        Dim Bestandsattributen As FileAttributes
        objFSO2 = New Scripting.FileSystemObject
        ' Any exception in this block sets BestandVerwijderFout, and then the new image is not
        ' saved over a file that could not be moved aside.
        Try

            If Panel2View = True Then

                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".png") Then
                    Bestandsattributen = System.IO.File.GetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".png")
                    If (Bestandsattributen And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Bestandsattributen = RemoveAttribute(Bestandsattributen, FileAttributes.ReadOnly)
                        System.IO.File.SetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".png", Bestandsattributen)
                        Application.DoEvents()
                    End If
                End If

                ' A leftover .$$$ file from an earlier run is removed here; a failed delete is
                ' ignored because the rename step deletes it again.
                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$") Then
                    Bestandsattributen = System.IO.File.GetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$")
                    If (Bestandsattributen And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Bestandsattributen = RemoveAttribute(Bestandsattributen, FileAttributes.ReadOnly)
                        System.IO.File.SetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$", Bestandsattributen)
                        Application.DoEvents()
                    End If
                    Try
                        If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$") Then
                            ' With force set to True, FileSystemObject.DeleteFile also removes
                            ' read-only files.
                            objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$", True)
                        End If
                    Catch
                    End Try
                End If

                ' Part 2's png only has its attributes reset here; its rename happens in a
                ' separate Try further down, so a failure there affects only part 2.
                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png") Then
                    Bestandsattributen = System.IO.File.GetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png")
                    If (Bestandsattributen And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Bestandsattributen = RemoveAttribute(Bestandsattributen, FileAttributes.ReadOnly)
                        System.IO.File.SetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png", Bestandsattributen)
                        Application.DoEvents()
                    End If
                End If

                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$") Then
                    Bestandsattributen = System.IO.File.GetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$")
                    If (Bestandsattributen And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Bestandsattributen = RemoveAttribute(Bestandsattributen, FileAttributes.ReadOnly)
                        System.IO.File.SetAttributes(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$", Bestandsattributen)
                        Application.DoEvents()
                    End If
                    Try
                        If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$") Then
                            objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$", True)
                        End If
                    Catch
                    End Try
                End If

                ' File.Move fails if the target exists, so any .$$$ file is deleted first and the
                ' old png is then renamed out of the way.
                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".png") Then
                    If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$") Then
                        objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$", True)
                    End If

                    System.IO.File.Move(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".png", Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$")
                End If
            Else

                If System.IO.File.Exists(m) Then
                    Bestandsattributen = System.IO.File.GetAttributes(m)
                    If (Bestandsattributen And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Bestandsattributen = RemoveAttribute(Bestandsattributen, FileAttributes.ReadOnly)
                        System.IO.File.SetAttributes(m, Bestandsattributen)
                        Application.DoEvents()
                    End If
                End If

                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & ".$$$") Then
                    Bestandsattributen = System.IO.File.GetAttributes(Form2.UserMap & BestandNaamBasis & ".$$$")
                    If (Bestandsattributen And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                        Bestandsattributen = RemoveAttribute(Bestandsattributen, FileAttributes.ReadOnly)
                        System.IO.File.SetAttributes(Form2.UserMap & BestandNaamBasis & ".$$$", Bestandsattributen)
                        Application.DoEvents()
                    End If
                    Try
                        If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & ".$$$") Then
                            objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & ".$$$", True)
                        End If
                    Catch
                    End Try
                End If

                If System.IO.File.Exists(m) Then
                    If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & ".$$$") Then objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & ".$$$", True)
                    System.IO.File.Move(m, Form2.UserMap & BestandNaamBasis & ".$$$")
                End If
            End If


        Catch
            ' Afdruk1 is set to the new path even though no image will be written there.
            BestandVerwijderFout = True
            Afdruk1 = m
        End Try

        Dim BestandVerwijderFoutC As Boolean
        BestandVerwijderFoutC = False

        ' Deletes the renamed old images for both the single and the part-1 names, whatever
        ' Panel2View is; errors are ignored, so an old image may remain as .$$$.
        Try
            If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & ".$$$") Then
                objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & ".$$$", True)
            End If
        Catch ex As Exception
        End Try

        Try
            If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$") Then
                objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 1" & ".$$$", True)
            End If
        Catch ex As Exception
        End Try
        ' Same rename for part 2; a failure sets BestandVerwijderFoutC and Afdruk2, and only the
        ' part-2 save is then skipped.
        Try
            If Panel2View = True Then
                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png") Then
                    If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$") Then
                        objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$", True)
                    End If
                    System.IO.File.Move(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png", Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$")
                End If
            End If
        Catch
            BestandVerwijderFoutC = True
            Afdruk2 = Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png"
        End Try

        Try
            If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$") Then
                objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$", True)
            End If
        Catch ex As Exception
        End Try

        ' In the two-part case, tries again to delete the part-2 .$$$ file.
        If Panel2View = True Then
            Try
                If System.IO.File.Exists(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$") Then
                    objFSO2.DeleteFile(Form2.UserMap & BestandNaamBasis & " Deel 2" & ".$$$", True)
                End If
            Catch ex As Exception

            End Try
        End If
        ' Saving happens only after the old file was cleared out of the way.
        ' GDI+ opens the file itself, so the path gets this system's separators (MONO_IOMAP does
        ' not reach it).
        If BestandVerwijderFout = False Then
            b.Save(m.Replace("\"c, IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Png)
            Afdruk1 = m
        End If

        ' Zwart goes back behind the content now that Panel1 has been captured and saved.
        Zwart.SendToBack()

        If Panel2View = True Then
            ' b now holds a new bitmap; pb1.Image still refers to the first one.
            b = New Bitmap(Panel2.Width, Panel2.Height)
            Zwart2.BringToFront()
            b.SetResolution(300, 300)
            Afbeelding.DrawToBitmap(Panel2, b, Panel2.ClientRectangle)
            m = Form2.UserMap & BestandNaamBasis & " Deel 2" & ".png"

            ' Afdruk2 gets the part-2 path before the save check, so it is set whether or not the
            ' file is written.
            Afdruk2 = m
            If BestandVerwijderFoutC = False Then
                b.Save(m.Replace("\"c, IO.Path.DirectorySeparatorChar), Imaging.ImageFormat.Png)
                Afdruk2 = m
            End If

            Zwart2.SendToBack()
            pb2.Width = pb1.Width
            pb2.Height = pb1.Height
            pb2.Top = pb1.Top
            ' pb2 has pb1's size and sits directly to the right of it, giving a side-by-side
            ' preview.
            pb2.Left = pb1.Bounds.Right
            pb2.Image = b
            pb2.SizeMode = PictureBoxSizeMode.Zoom
            Me.Controls.Add(pb2)
        End If
        ' Panel2 is hidden in both cases, so after this call only the picture boxes show the
        ' result.
        Panel2.Visible = False
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Form3 stops being always-on-top so that Form4 can appear above it.
        Me.TopMost = False
        Form4.Opacity = 0
        ' The DoEvents call repaints the button with its waiting text before Form4.Show runs.
        Button4.Text = "Even geduld..."
        Application.DoEvents()
        Form4.Show()

    End Sub

    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' F1 shows the help dialog modally, with TopMost off so the dialog is not hidden behind
        ' this form.
        If e.KeyCode = Keys.F1 Then
            Me.TopMost = False
            Help.ShowDialog()
            Help.Dispose()
            Application.DoEvents()
            ' Turning TopMost on and then off raises Form3 above other windows after the help
            ' closes, without leaving it pinned on top.
            Me.TopMost = True
            Application.DoEvents()
            Me.TopMost = False

        End If

    End Sub


End Class
