<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog17
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(0, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(950, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Toetsen van het scorebord"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(40, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(420, 400)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "PageDown, pijl rechts, pijl omhoog, +" & vbCrLf & "PageUp, pijl links, pijl omlaag, -" & vbCrLf & "Enter of B" & vbCrLf & "/, C, Shift of Esc" & vbCrLf & "O of 0 + 7" & vbCrLf & "F6 of 0 + 6" & vbCrLf & "Ctrl + M" & vbCrLf & "Ctrl + R" & vbCrLf & "Ctrl + B of 0 + Backspace" & vbCrLf & "F1" & vbCrLf & "F2" & vbCrLf & "F10" & vbCrLf & "F11 / F12" & vbCrLf & "1, 2 of 3" & vbCrLf & "Esc, Shift of 4 na het einde" & vbCrLf & "0 + 4, Home of Ctrl + A"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(500, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(400, 400)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Punt erbij" & vbCrLf & "Punt eraf" & vbCrLf & "Beurt afsluiten" & vbCrLf & "Vorige beurt verbeteren" & vbCrLf & "Overzicht van de beurten" & vbCrLf & "Tijd per stoot of gemiddelde tonen" & vbCrLf & "Maximum tijd per stoot instellen" & vbCrLf & "Afstandsbediening testen" & vbCrLf & "Backup-apparaat zoeken" & vbCrLf & "Help" & vbCrLf & "Dit overzicht" & vbCrLf & "Bel" & vbCrLf & "Volume lager / hoger" & vbCrLf & "Varken of duim omhoog met geluid" & vbCrLf & "Terug naar de beginpagina" & vbCrLf & "Scorebord afsluiten"
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.Lime
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(395, 500)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(160, 55)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Sluiten"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Dialog17
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(950, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog17"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Toetsen van het scorebord"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
