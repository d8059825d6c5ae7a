''' <summary>
''' A CheckBox that paints its own square glyph over the base rendering. Assigning AutoSize any
''' value forces it True and changes the text alignment from MiddleRight to MiddleLeft.
''' </summary>
Public Class MyCheckBox
    Inherits CheckBox

    Public Sub New()
        MyBase.New()
        MyBase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    End Sub

    Public Overrides Property AutoSize() As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal value As Boolean)
            MyBase.AutoSize = True
            MyBase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The glyph is the client height minus 2 px, drawn at (0,1); for example, a 20 px height
        ' gives an 18 px box.
        Dim boxSize As Integer = (Me.ClientSize.Height - 2)
        Dim boxRect As Rectangle = New Rectangle(New Point(0, 1), New Size(boxSize, boxSize))
        ControlPaint.DrawCheckBox(e.Graphics, boxRect, (CType(If(Checked, System.Windows.Forms.ButtonState.Checked, System.Windows.Forms.ButtonState.Normal), System.Windows.Forms.ButtonState)))
    End Sub
End Class
