<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpelersAanpassen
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Titel = New System.Windows.Forms.Label()
        Me.VervangSpeler1 = New System.Windows.Forms.Label()
        Me.VervangPunten1 = New System.Windows.Forms.Label()
        Me.VervangPunten2 = New System.Windows.Forms.Label()
        Me.VervangSpeler2 = New System.Windows.Forms.Label()
        Me.VervangPunten3 = New System.Windows.Forms.Label()
        Me.VervangSpeler3 = New System.Windows.Forms.Label()
        Me.TVVSpeler = New System.Windows.Forms.Label()
        Me.TVVLabel = New System.Windows.Forms.Label()
        Me.Ploegnaam = New System.Windows.Forms.Label()
        Me.TVVTSP = New System.Windows.Forms.Label()
        Me.S1 = New System.Windows.Forms.PictureBox()
        Me.S2 = New System.Windows.Forms.PictureBox()
        Me.S3 = New System.Windows.Forms.PictureBox()
        Me.PNT1 = New System.Windows.Forms.Label()
        Me.PNT2 = New System.Windows.Forms.Label()
        Me.PNT3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Waarschuwing = New System.Windows.Forms.Label()
        Me.AchterOk = New System.Windows.Forms.Label()
        Me.AchterCan = New System.Windows.Forms.Label()
        CType(Me.S1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.SystemColors.ControlLight
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(524, 615)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(210, 68)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Okay"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(769, 615)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(207, 68)
        Me.Cancel_Button.TabIndex = 0
        Me.Cancel_Button.Text = "Annuleren"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Titel
        '
        Me.Titel.BackColor = System.Drawing.Color.Yellow
        Me.Titel.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Titel.Location = New System.Drawing.Point(14, 20)
        Me.Titel.Name = "Titel"
        Me.Titel.Size = New System.Drawing.Size(1447, 92)
        Me.Titel.TabIndex = 0
        Me.Titel.Text = "Geselecteerde speler vervangen"
        Me.Titel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangSpeler1
        '
        Me.VervangSpeler1.BackColor = System.Drawing.Color.Yellow
        Me.VervangSpeler1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VervangSpeler1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangSpeler1.Location = New System.Drawing.Point(275, 363)
        Me.VervangSpeler1.Name = "VervangSpeler1"
        Me.VervangSpeler1.Size = New System.Drawing.Size(706, 72)
        Me.VervangSpeler1.TabIndex = 0
        Me.VervangSpeler1.Text = "speler"
        Me.VervangSpeler1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangPunten1
        '
        Me.VervangPunten1.BackColor = System.Drawing.Color.White
        Me.VervangPunten1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VervangPunten1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangPunten1.Location = New System.Drawing.Point(1148, 364)
        Me.VervangPunten1.Name = "VervangPunten1"
        Me.VervangPunten1.Size = New System.Drawing.Size(152, 71)
        Me.VervangPunten1.TabIndex = 0
        Me.VervangPunten1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangPunten2
        '
        Me.VervangPunten2.BackColor = System.Drawing.Color.White
        Me.VervangPunten2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VervangPunten2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangPunten2.Location = New System.Drawing.Point(1148, 442)
        Me.VervangPunten2.Name = "VervangPunten2"
        Me.VervangPunten2.Size = New System.Drawing.Size(152, 71)
        Me.VervangPunten2.TabIndex = 0
        Me.VervangPunten2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangSpeler2
        '
        Me.VervangSpeler2.BackColor = System.Drawing.Color.Yellow
        Me.VervangSpeler2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VervangSpeler2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangSpeler2.Location = New System.Drawing.Point(275, 441)
        Me.VervangSpeler2.Name = "VervangSpeler2"
        Me.VervangSpeler2.Size = New System.Drawing.Size(706, 72)
        Me.VervangSpeler2.TabIndex = 0
        Me.VervangSpeler2.Text = "speler"
        Me.VervangSpeler2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangPunten3
        '
        Me.VervangPunten3.BackColor = System.Drawing.Color.White
        Me.VervangPunten3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VervangPunten3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangPunten3.Location = New System.Drawing.Point(1148, 520)
        Me.VervangPunten3.Name = "VervangPunten3"
        Me.VervangPunten3.Size = New System.Drawing.Size(152, 71)
        Me.VervangPunten3.TabIndex = 0
        Me.VervangPunten3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VervangSpeler3
        '
        Me.VervangSpeler3.BackColor = System.Drawing.Color.Yellow
        Me.VervangSpeler3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VervangSpeler3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangSpeler3.Location = New System.Drawing.Point(275, 519)
        Me.VervangSpeler3.Name = "VervangSpeler3"
        Me.VervangSpeler3.Size = New System.Drawing.Size(706, 72)
        Me.VervangSpeler3.TabIndex = 0
        Me.VervangSpeler3.Text = "speler"
        Me.VervangSpeler3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TVVSpeler
        '
        Me.TVVSpeler.BackColor = System.Drawing.Color.White
        Me.TVVSpeler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TVVSpeler.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVVSpeler.Location = New System.Drawing.Point(14, 129)
        Me.TVVSpeler.Name = "TVVSpeler"
        Me.TVVSpeler.Size = New System.Drawing.Size(706, 72)
        Me.TVVSpeler.TabIndex = 0
        Me.TVVSpeler.Text = "Naam van te vervangen speler"
        Me.TVVSpeler.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TVVLabel
        '
        Me.TVVLabel.BackColor = System.Drawing.Color.White
        Me.TVVLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TVVLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVVLabel.Location = New System.Drawing.Point(14, 218)
        Me.TVVLabel.Name = "TVVLabel"
        Me.TVVLabel.Size = New System.Drawing.Size(1447, 75)
        Me.TVVLabel.TabIndex = 0
        Me.TVVLabel.Text = "Op plaats x vervangen door 1 van onderstaande spelers"
        Me.TVVLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ploegnaam
        '
        Me.Ploegnaam.BackColor = System.Drawing.Color.White
        Me.Ploegnaam.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ploegnaam.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploegnaam.Location = New System.Drawing.Point(863, 129)
        Me.Ploegnaam.Name = "Ploegnaam"
        Me.Ploegnaam.Size = New System.Drawing.Size(598, 72)
        Me.Ploegnaam.TabIndex = 0
        Me.Ploegnaam.Text = "Ploegnaam"
        Me.Ploegnaam.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TVVTSP
        '
        Me.TVVTSP.BackColor = System.Drawing.Color.White
        Me.TVVTSP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TVVTSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVVTSP.Location = New System.Drawing.Point(734, 129)
        Me.TVVTSP.Name = "TVVTSP"
        Me.TVVTSP.Size = New System.Drawing.Size(123, 72)
        Me.TVVTSP.TabIndex = 0
        Me.TVVTSP.Text = "TSP"
        Me.TVVTSP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'S1
        '
        Me.S1.Image = My.Resources.Resources.Vinkje3
        Me.S1.Location = New System.Drawing.Point(195, 363)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(74, 72)
        Me.S1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.S1.TabIndex = 82
        Me.S1.TabStop = False
        '
        'S2
        '
        Me.S2.Image = My.Resources.Resources.Vinkje3
        Me.S2.Location = New System.Drawing.Point(195, 441)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(74, 72)
        Me.S2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.S2.TabIndex = 83
        Me.S2.TabStop = False
        '
        'S3
        '
        Me.S3.Image = My.Resources.Resources.Vinkje3
        Me.S3.Location = New System.Drawing.Point(195, 519)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(74, 72)
        Me.S3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.S3.TabIndex = 84
        Me.S3.TabStop = False
        '
        'PNT1
        '
        Me.PNT1.BackColor = System.Drawing.Color.White
        Me.PNT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PNT1.Location = New System.Drawing.Point(988, 364)
        Me.PNT1.Name = "PNT1"
        Me.PNT1.Size = New System.Drawing.Size(152, 71)
        Me.PNT1.TabIndex = 85
        Me.PNT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PNT2
        '
        Me.PNT2.BackColor = System.Drawing.Color.White
        Me.PNT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PNT2.Location = New System.Drawing.Point(988, 442)
        Me.PNT2.Name = "PNT2"
        Me.PNT2.Size = New System.Drawing.Size(152, 71)
        Me.PNT2.TabIndex = 86
        Me.PNT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PNT3
        '
        Me.PNT3.BackColor = System.Drawing.Color.White
        Me.PNT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PNT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PNT3.Location = New System.Drawing.Point(988, 519)
        Me.PNT3.Name = "PNT3"
        Me.PNT3.Size = New System.Drawing.Size(152, 71)
        Me.PNT3.TabIndex = 87
        Me.PNT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(988, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 47)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "TSP"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.BackColor = System.Drawing.Color.Yellow
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1148, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 47)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Naar TSP"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Waarschuwing
        '
        Me.Waarschuwing.BackColor = System.Drawing.Color.Red
        Me.Waarschuwing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Waarschuwing.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Waarschuwing.ForeColor = System.Drawing.Color.White
        Me.Waarschuwing.Location = New System.Drawing.Point(14, 604)
        Me.Waarschuwing.Name = "Waarschuwing"
        Me.Waarschuwing.Size = New System.Drawing.Size(475, 103)
        Me.Waarschuwing.TabIndex = 89
        Me.Waarschuwing.Text = "Selectie is mogelijk niet reglementair"
        Me.Waarschuwing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AchterOk
        '
        Me.AchterOk.BackColor = System.Drawing.Color.Yellow
        Me.AchterOk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AchterOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchterOk.Location = New System.Drawing.Point(513, 606)
        Me.AchterOk.Name = "AchterOk"
        Me.AchterOk.Size = New System.Drawing.Size(230, 87)
        Me.AchterOk.TabIndex = 90
        Me.AchterOk.Text = "speler"
        Me.AchterOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AchterCan
        '
        Me.AchterCan.BackColor = System.Drawing.Color.Yellow
        Me.AchterCan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AchterCan.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchterCan.Location = New System.Drawing.Point(760, 606)
        Me.AchterCan.Name = "AchterCan"
        Me.AchterCan.Size = New System.Drawing.Size(230, 87)
        Me.AchterCan.TabIndex = 91
        Me.AchterCan.Text = "speler"
        Me.AchterCan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpelersAanpassen
        '
        Me.AcceptButton = Me.Cancel_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1473, 716)
        Me.ControlBox = False
        Me.Controls.Add(Me.Waarschuwing)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PNT3)
        Me.Controls.Add(Me.PNT2)
        Me.Controls.Add(Me.PNT1)
        Me.Controls.Add(Me.S3)
        Me.Controls.Add(Me.S2)
        Me.Controls.Add(Me.S1)
        Me.Controls.Add(Me.TVVTSP)
        Me.Controls.Add(Me.Ploegnaam)
        Me.Controls.Add(Me.TVVLabel)
        Me.Controls.Add(Me.TVVSpeler)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.VervangPunten3)
        Me.Controls.Add(Me.VervangSpeler3)
        Me.Controls.Add(Me.VervangPunten2)
        Me.Controls.Add(Me.VervangPunten1)
        Me.Controls.Add(Me.VervangSpeler1)
        Me.Controls.Add(Me.Titel)
        Me.Controls.Add(Me.VervangSpeler2)
        Me.Controls.Add(Me.AchterOk)
        Me.Controls.Add(Me.AchterCan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SpelersAanpassen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SpelesAanpassen"
        CType(Me.S1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Titel As System.Windows.Forms.Label
    Friend WithEvents VervangSpeler1 As System.Windows.Forms.Label
    Friend WithEvents VervangPunten1 As System.Windows.Forms.Label
    Friend WithEvents VervangPunten2 As System.Windows.Forms.Label
    Friend WithEvents VervangSpeler2 As System.Windows.Forms.Label
    Friend WithEvents VervangPunten3 As System.Windows.Forms.Label
    Friend WithEvents VervangSpeler3 As System.Windows.Forms.Label
    Friend WithEvents TVVSpeler As System.Windows.Forms.Label
    Friend WithEvents TVVLabel As System.Windows.Forms.Label
    Friend WithEvents Ploegnaam As System.Windows.Forms.Label
    Friend WithEvents TVVTSP As System.Windows.Forms.Label
    Friend WithEvents S1 As System.Windows.Forms.PictureBox
    Friend WithEvents S2 As System.Windows.Forms.PictureBox
    Friend WithEvents S3 As System.Windows.Forms.PictureBox
    Friend WithEvents PNT1 As System.Windows.Forms.Label
    Friend WithEvents PNT2 As System.Windows.Forms.Label
    Friend WithEvents PNT3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Waarschuwing As System.Windows.Forms.Label
    Friend WithEvents AchterOk As System.Windows.Forms.Label
    Friend WithEvents AchterCan As System.Windows.Forms.Label
End Class
