<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog22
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
        Me.Annuleren = New System.Windows.Forms.Button()
        Me.Ploeg1 = New System.Windows.Forms.Button()
        Me.Ploeg2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Ploeg3 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Annuleren
        '
        Me.Annuleren.BackColor = System.Drawing.Color.Lime
        Me.Annuleren.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Annuleren.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Annuleren.Location = New System.Drawing.Point(12, 385)
        Me.Annuleren.Name = "Annuleren"
        Me.Annuleren.Size = New System.Drawing.Size(834, 52)
        Me.Annuleren.TabIndex = 41
        Me.Annuleren.Text = "E-mail adressen invoeren annuleren"
        Me.Annuleren.UseVisualStyleBackColor = False
        '
        'Ploeg1
        '
        Me.Ploeg1.BackColor = System.Drawing.Color.Cyan
        Me.Ploeg1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ploeg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploeg1.Location = New System.Drawing.Point(12, 145)
        Me.Ploeg1.Name = "Ploeg1"
        Me.Ploeg1.Size = New System.Drawing.Size(834, 52)
        Me.Ploeg1.TabIndex = 40
        Me.Ploeg1.Text = "Ploeg1"
        Me.Ploeg1.UseVisualStyleBackColor = False
        '
        'Ploeg2
        '
        Me.Ploeg2.BackColor = System.Drawing.Color.Cyan
        Me.Ploeg2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ploeg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploeg2.Location = New System.Drawing.Point(12, 222)
        Me.Ploeg2.Name = "Ploeg2"
        Me.Ploeg2.Size = New System.Drawing.Size(834, 52)
        Me.Ploeg2.TabIndex = 39
        Me.Ploeg2.Text = "Ploeg2"
        Me.Ploeg2.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Yellow
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(834, 107)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Kies de ploeg waarvan de E-mails mogen overschreven worden"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ploeg3
        '
        Me.Ploeg3.BackColor = System.Drawing.Color.Cyan
        Me.Ploeg3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ploeg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploeg3.Location = New System.Drawing.Point(12, 306)
        Me.Ploeg3.Name = "Ploeg3"
        Me.Ploeg3.Size = New System.Drawing.Size(834, 52)
        Me.Ploeg3.TabIndex = 43
        Me.Ploeg3.Text = "Ploeg3"
        Me.Ploeg3.UseVisualStyleBackColor = False
        '
        'Dialog22
        '
        Me.AcceptButton = Me.Annuleren
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(858, 462)
        Me.ControlBox = False
        Me.Controls.Add(Me.Ploeg3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Annuleren)
        Me.Controls.Add(Me.Ploeg1)
        Me.Controls.Add(Me.Ploeg2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog22"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "E-mail settings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Annuleren As System.Windows.Forms.Button
    Friend WithEvents Ploeg1 As System.Windows.Forms.Button
    Friend WithEvents Ploeg2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Ploeg3 As System.Windows.Forms.Button
End Class
