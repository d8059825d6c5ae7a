' Stands in for Windows' Control.DrawToBitmap of a control with its children, which Mono lacks:
' Mono's DrawToBitmap paints the control alone, so a panel full of labels comes out blank. On
' Windows this simply calls DrawToBitmap.
Friend Module Afbeelding
    Private ReadOnly OpMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    ' The control's own Visible flag (Mono): Visible is False for every child of a form not yet shown.
    Private ReadOnly EigenZichtbaar As Reflection.FieldInfo = GetType(Control).GetField("is_visible", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)

    ''' <summary>
    ''' Draws Ctl into Bmp within TargetBounds as Windows does: the control, then its shown
    ''' children at their offsets, each with its border. As Windows' documentation says, children
    ''' come out in reverse order: the front one first, so under the others (Form3 and Form4 bring
    ''' their black and white backing labels to the front for the drawing).
    ''' </summary>
    Sub DrawToBitmap(Ctl As Control, Bmp As Bitmap, TargetBounds As Rectangle)
        If Not OpMono Then
            Ctl.DrawToBitmap(Bmp, TargetBounds)
            Exit Sub
        End If
        ' The border sits outside the client area, which Mono's DrawToBitmap paints from its corner.
        Dim Rand = (Ctl.Width - Ctl.ClientSize.Width) \ 2
        Dim Stijl = Ctl.GetType.GetProperty("BorderStyle", GetType(BorderStyle))
        If Rand > 0 And Stijl IsNot Nothing Then
            Using g = Graphics.FromImage(Bmp)
                Dim Kader As New Rectangle(TargetBounds.Location, Ctl.Size)
                If Stijl.GetValue(Ctl) = BorderStyle.Fixed3D Then
                    ControlPaint.DrawBorder3D(g, Kader, Border3DStyle.Sunken)
                Else
                    ControlPaint.DrawBorder(g, Kader, Color.Black, ButtonBorderStyle.Solid)
                End If
            End Using
        End If
        Dim Binnen As New Rectangle(TargetBounds.X + Rand, TargetBounds.Y + Rand, Ctl.ClientSize.Width, Ctl.ClientSize.Height)
        Ctl.DrawToBitmap(Bmp, Binnen)
        ' Controls(0) is the front one.
        For Each Kind As Control In Ctl.Controls
            If EigenZichtbaar.GetValue(Kind) Then DrawToBitmap(Kind, Bmp, New Rectangle(Binnen.X + Kind.Left, Binnen.Y + Kind.Top, Kind.Width, Kind.Height))
        Next
    End Sub
End Module
