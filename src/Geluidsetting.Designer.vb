<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Geluidsetting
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
        Me.Okay = New System.Windows.Forms.Button()
        Me.Volume = New System.Windows.Forms.Label()
        Me.KnopTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Test = New System.Windows.Forms.Label()
        Me.LVolume = New System.Windows.Forms.PictureBox()
        Me.Down = New System.Windows.Forms.PictureBox()
        Me.Up = New System.Windows.Forms.PictureBox()
        CType(Me.LVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Down, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Up, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Okay
        '
        Me.Okay.BackColor = System.Drawing.Color.Cyan
        Me.Okay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Okay.Cursor = System.Windows.Forms.Cursors.Default
        Me.Okay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Okay.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Okay.Location = New System.Drawing.Point(42, 206)
        Me.Okay.Name = "Okay"
        Me.Okay.Size = New System.Drawing.Size(362, 63)
        Me.Okay.TabIndex = 11
        Me.Okay.TabStop = False
        Me.Okay.Text = "Okay"
        Me.Okay.UseVisualStyleBackColor = False
        '
        'Volume
        '
        Me.Volume.BackColor = System.Drawing.Color.Azure
        Me.Volume.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Volume.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Volume.Location = New System.Drawing.Point(172, 10)
        Me.Volume.Margin = New System.Windows.Forms.Padding(0)
        Me.Volume.Name = "Volume"
        Me.Volume.Size = New System.Drawing.Size(202, 91)
        Me.Volume.TabIndex = 10
        Me.Volume.Text = "100%"
        Me.Volume.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KnopTimer
        '
        Me.KnopTimer.Interval = 200
        '
        'Test
        '
        Me.Test.BackColor = System.Drawing.Color.Yellow
        Me.Test.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Test.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Test.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Test.Location = New System.Drawing.Point(261, 124)
        Me.Test.Name = "Test"
        Me.Test.Size = New System.Drawing.Size(143, 61)
        Me.Test.TabIndex = 14
        Me.Test.Text = "Test"
        Me.Test.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LVolume
        '
        Me.LVolume.BackColor = System.Drawing.Color.White
        Me.LVolume.BackgroundImage = My.Resources.Resources.luidspreker1
        Me.LVolume.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LVolume.Image = My.Resources.Resources.luidspreker1
        Me.LVolume.Location = New System.Drawing.Point(69, 10)
        Me.LVolume.Name = "LVolume"
        Me.LVolume.Size = New System.Drawing.Size(88, 88)
        Me.LVolume.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LVolume.TabIndex = 15
        Me.LVolume.TabStop = False
        '
        'Down
        '
        Me.Down.BackColor = System.Drawing.Color.White
        Me.Down.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Down.Image = My.Resources.Resources.Down
        Me.Down.Location = New System.Drawing.Point(150, 124)
        Me.Down.Name = "Down"
        Me.Down.Size = New System.Drawing.Size(100, 63)
        Me.Down.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Down.TabIndex = 13
        Me.Down.TabStop = False
        '
        'Up
        '
        Me.Up.BackColor = System.Drawing.Color.White
        Me.Up.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Up.Image = My.Resources.Resources.Up
        Me.Up.Location = New System.Drawing.Point(42, 124)
        Me.Up.Name = "Up"
        Me.Up.Size = New System.Drawing.Size(100, 63)
        Me.Up.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Up.TabIndex = 12
        Me.Up.TabStop = False
        '
        'Geluidsetting
        '
        Me.AcceptButton = Me.Okay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 270)
        Me.Controls.Add(Me.Okay)
        Me.Controls.Add(Me.Volume)
        Me.Controls.Add(Me.LVolume)
        Me.Controls.Add(Me.Test)
        Me.Controls.Add(Me.Down)
        Me.Controls.Add(Me.Up)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Geluidsetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Geluidsetting"
        CType(Me.LVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Down, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Up, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Okay As Button
    Friend WithEvents Volume As Label
    Friend WithEvents KnopTimer As Timer
    Friend WithEvents LVolume As PictureBox
    Friend WithEvents Test As Label
    Friend WithEvents Down As PictureBox
    Friend WithEvents Up As PictureBox
End Class
