<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Aftelklok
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
        Me.components = New System.ComponentModel.Container()
        Me.Afteltijd = New System.Windows.Forms.Label()
        Me.Klok = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Inspeeltijd = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Afteltijd
        '
        Me.Afteltijd.BackColor = System.Drawing.Color.Transparent
        Me.Afteltijd.Font = New System.Drawing.Font("Microsoft Sans Serif", 249.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afteltijd.ForeColor = System.Drawing.Color.Yellow
        Me.Afteltijd.Location = New System.Drawing.Point(0, 0)
        Me.Afteltijd.Name = "Afteltijd"
        Me.Afteltijd.Size = New System.Drawing.Size(1355, 617)
        Me.Afteltijd.TabIndex = 0
        Me.Afteltijd.Text = "3:00"
        Me.Afteltijd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Klok
        '
        Me.Klok.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.GalroFen.My.Resources.Resources.luidspreker1
        Me.PictureBox1.Location = New System.Drawing.Point(17, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(92, 91)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Inspeeltijd
        '
        Me.Inspeeltijd.BackColor = System.Drawing.Color.Transparent
        Me.Inspeeltijd.Font = New System.Drawing.Font("Microsoft Sans Serif", 129.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Inspeeltijd.ForeColor = System.Drawing.Color.White
        Me.Inspeeltijd.Location = New System.Drawing.Point(115, 9)
        Me.Inspeeltijd.Name = "Inspeeltijd"
        Me.Inspeeltijd.Size = New System.Drawing.Size(1216, 260)
        Me.Inspeeltijd.TabIndex = 2
        Me.Inspeeltijd.Text = "Inspeeltijd"
        Me.Inspeeltijd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Aftelklok
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MidnightBlue
        Me.ClientSize = New System.Drawing.Size(1352, 612)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Inspeeltijd)
        Me.Controls.Add(Me.Afteltijd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Aftelklok"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Afteltijd As Label
    Friend WithEvents Klok As Timer
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Inspeeltijd As Label
End Class
