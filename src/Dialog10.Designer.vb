<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog10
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
        Me.TSPA = New System.Windows.Forms.Label()
        Me.TSPB = New System.Windows.Forms.Label()
        Me.SpelerB = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SpelerA = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TSPA
        '
        Me.TSPA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TSPA.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TSPA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPA.ForeColor = System.Drawing.Color.Black
        Me.TSPA.Location = New System.Drawing.Point(1086, -2)
        Me.TSPA.Name = "TSPA"
        Me.TSPA.Size = New System.Drawing.Size(74, 40)
        Me.TSPA.TabIndex = 317
        Me.TSPA.Text = "08"
        Me.TSPA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TSPB
        '
        Me.TSPB.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TSPB.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TSPB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPB.ForeColor = System.Drawing.Color.Black
        Me.TSPB.Location = New System.Drawing.Point(1086, 40)
        Me.TSPB.Name = "TSPB"
        Me.TSPB.Size = New System.Drawing.Size(74, 40)
        Me.TSPB.TabIndex = 316
        Me.TSPB.Text = "08"
        Me.TSPB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SpelerB
        '
        Me.SpelerB.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SpelerB.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SpelerB.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerB.ForeColor = System.Drawing.Color.Black
        Me.SpelerB.Location = New System.Drawing.Point(365, 42)
        Me.SpelerB.Name = "SpelerB"
        Me.SpelerB.Size = New System.Drawing.Size(715, 40)
        Me.SpelerB.TabIndex = 315
        Me.SpelerB.Text = "Speler B : "
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Black
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(1218, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 56)
        Me.Button1.TabIndex = 314
        Me.Button1.Text = "Sluiten"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'SpelerA
        '
        Me.SpelerA.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SpelerA.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SpelerA.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerA.ForeColor = System.Drawing.Color.Black
        Me.SpelerA.Location = New System.Drawing.Point(364, -2)
        Me.SpelerA.Name = "SpelerA"
        Me.SpelerA.Size = New System.Drawing.Size(716, 40)
        Me.SpelerA.TabIndex = 313
        Me.SpelerA.Text = "Speler A : "
        '
        'Dialog10
        '
        Me.AcceptButton = Me.Button1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(1584, 861)
        Me.Controls.Add(Me.TSPA)
        Me.Controls.Add(Me.TSPB)
        Me.Controls.Add(Me.SpelerB)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SpelerA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog10"
        Me.Opacity = 0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TSPA As System.Windows.Forms.Label
    Friend WithEvents TSPB As System.Windows.Forms.Label
    Friend WithEvents SpelerB As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SpelerA As System.Windows.Forms.Label
End Class
