<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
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
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Sluiten = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Zoeken = New System.Windows.Forms.Label()
        Me.AchterTextBox = New System.Windows.Forms.Label()
        Me.ZoekenBack = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.CausesValidation = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(11, 54)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.ShortcutsEnabled = False
        Me.TextBox1.Size = New System.Drawing.Size(1263, 695)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        '
        'Sluiten
        '
        Me.Sluiten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Sluiten.BackColor = System.Drawing.Color.Lime
        Me.Sluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sluiten.Location = New System.Drawing.Point(0, 2)
        Me.Sluiten.Name = "Sluiten"
        Me.Sluiten.Size = New System.Drawing.Size(1014, 49)
        Me.Sluiten.TabIndex = 1
        Me.Sluiten.Text = "Sluiten"
        Me.Sluiten.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(843, 6)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(222, 28)
        Me.TextBox2.TabIndex = 0
        Me.TextBox2.TabStop = False
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox2.WordWrap = False
        '
        'Zoeken
        '
        Me.Zoeken.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zoeken.Location = New System.Drawing.Point(1036, 29)
        Me.Zoeken.Name = "Zoeken"
        Me.Zoeken.Size = New System.Drawing.Size(216, 22)
        Me.Zoeken.TabIndex = 2
        Me.Zoeken.Text = "Zoeken"
        Me.Zoeken.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AchterTextBox
        '
        Me.AchterTextBox.BackColor = System.Drawing.Color.White
        Me.AchterTextBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AchterTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchterTextBox.Location = New System.Drawing.Point(1020, 2)
        Me.AchterTextBox.Name = "AchterTextBox"
        Me.AchterTextBox.Size = New System.Drawing.Size(254, 27)
        Me.AchterTextBox.TabIndex = 0
        Me.AchterTextBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ZoekenBack
        '
        Me.ZoekenBack.BackColor = System.Drawing.Color.Blue
        Me.ZoekenBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoekenBack.Location = New System.Drawing.Point(653, 13)
        Me.ZoekenBack.Name = "ZoekenBack"
        Me.ZoekenBack.Size = New System.Drawing.Size(206, 59)
        Me.ZoekenBack.TabIndex = 3
        Me.ZoekenBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Help
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(1264, 742)
        Me.ControlBox = False
        Me.Controls.Add(Me.ZoekenBack)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Zoeken)
        Me.Controls.Add(Me.Sluiten)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.AchterTextBox)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Help"
        Me.Opacity = 0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Scorebord Help"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Sluiten As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Zoeken As System.Windows.Forms.Label
    Friend WithEvents AchterTextBox As System.Windows.Forms.Label
    Friend WithEvents ZoekenBack As System.Windows.Forms.Label
End Class
