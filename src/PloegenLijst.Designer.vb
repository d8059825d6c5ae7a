<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PloegenLijst
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Reeks = New System.Windows.Forms.Label()
        Me.PL1 = New System.Windows.Forms.Label()
        Me.PL2 = New System.Windows.Forms.Label()
        Me.PL3 = New System.Windows.Forms.Label()
        Me.PL4 = New System.Windows.Forms.Label()
        Me.PL5 = New System.Windows.Forms.Label()
        Me.PL6 = New System.Windows.Forms.Label()
        Me.PL7 = New System.Windows.Forms.Label()
        Me.PL8 = New System.Windows.Forms.Label()
        Me.PL9 = New System.Windows.Forms.Label()
        Me.PL10 = New System.Windows.Forms.Label()
        Me.PL11 = New System.Windows.Forms.Label()
        Me.PL12 = New System.Windows.Forms.Label()
        Me.PL13 = New System.Windows.Forms.Label()
        Me.PL14 = New System.Windows.Forms.Label()
        Me.PL15 = New System.Windows.Forms.Label()
        Me.PL16 = New System.Windows.Forms.Label()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Reeks
        '
        Me.Reeks.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reeks.Location = New System.Drawing.Point(1, 7)
        Me.Reeks.Name = "Reeks"
        Me.Reeks.Size = New System.Drawing.Size(981, 52)
        Me.Reeks.TabIndex = 1
        Me.Reeks.Text = "Reeks"
        Me.Reeks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.Color.White
        Me.PL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.Location = New System.Drawing.Point(16, 147)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(465, 42)
        Me.PL1.TabIndex = 7
        Me.PL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL1.UseMnemonic = False
        '
        'PL2
        '
        Me.PL2.BackColor = System.Drawing.Color.White
        Me.PL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL2.Location = New System.Drawing.Point(16, 199)
        Me.PL2.Name = "PL2"
        Me.PL2.Size = New System.Drawing.Size(465, 42)
        Me.PL2.TabIndex = 8
        Me.PL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL2.UseMnemonic = False
        '
        'PL3
        '
        Me.PL3.BackColor = System.Drawing.Color.White
        Me.PL3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL3.Location = New System.Drawing.Point(16, 251)
        Me.PL3.Name = "PL3"
        Me.PL3.Size = New System.Drawing.Size(465, 42)
        Me.PL3.TabIndex = 9
        Me.PL3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL3.UseMnemonic = False
        '
        'PL4
        '
        Me.PL4.BackColor = System.Drawing.Color.White
        Me.PL4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL4.Location = New System.Drawing.Point(16, 303)
        Me.PL4.Name = "PL4"
        Me.PL4.Size = New System.Drawing.Size(465, 42)
        Me.PL4.TabIndex = 10
        Me.PL4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL4.UseMnemonic = False
        '
        'PL5
        '
        Me.PL5.BackColor = System.Drawing.Color.White
        Me.PL5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL5.Location = New System.Drawing.Point(16, 355)
        Me.PL5.Name = "PL5"
        Me.PL5.Size = New System.Drawing.Size(465, 42)
        Me.PL5.TabIndex = 11
        Me.PL5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL5.UseMnemonic = False
        '
        'PL6
        '
        Me.PL6.BackColor = System.Drawing.Color.White
        Me.PL6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL6.Location = New System.Drawing.Point(16, 407)
        Me.PL6.Name = "PL6"
        Me.PL6.Size = New System.Drawing.Size(465, 42)
        Me.PL6.TabIndex = 12
        Me.PL6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL6.UseMnemonic = False
        '
        'PL7
        '
        Me.PL7.BackColor = System.Drawing.Color.White
        Me.PL7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL7.Location = New System.Drawing.Point(17, 459)
        Me.PL7.Name = "PL7"
        Me.PL7.Size = New System.Drawing.Size(465, 42)
        Me.PL7.TabIndex = 13
        Me.PL7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL7.UseMnemonic = False
        '
        'PL8
        '
        Me.PL8.BackColor = System.Drawing.Color.White
        Me.PL8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL8.Location = New System.Drawing.Point(17, 511)
        Me.PL8.Name = "PL8"
        Me.PL8.Size = New System.Drawing.Size(465, 42)
        Me.PL8.TabIndex = 14
        Me.PL8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL8.UseMnemonic = False
        '
        'PL9
        '
        Me.PL9.BackColor = System.Drawing.Color.White
        Me.PL9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL9.Location = New System.Drawing.Point(501, 148)
        Me.PL9.Name = "PL9"
        Me.PL9.Size = New System.Drawing.Size(465, 42)
        Me.PL9.TabIndex = 15
        Me.PL9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL9.UseMnemonic = False
        '
        'PL10
        '
        Me.PL10.BackColor = System.Drawing.Color.White
        Me.PL10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL10.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL10.Location = New System.Drawing.Point(501, 200)
        Me.PL10.Name = "PL10"
        Me.PL10.Size = New System.Drawing.Size(465, 42)
        Me.PL10.TabIndex = 16
        Me.PL10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL10.UseMnemonic = False
        '
        'PL11
        '
        Me.PL11.BackColor = System.Drawing.Color.White
        Me.PL11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL11.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL11.Location = New System.Drawing.Point(501, 252)
        Me.PL11.Name = "PL11"
        Me.PL11.Size = New System.Drawing.Size(465, 42)
        Me.PL11.TabIndex = 17
        Me.PL11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL11.UseMnemonic = False
        '
        'PL12
        '
        Me.PL12.BackColor = System.Drawing.Color.White
        Me.PL12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL12.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL12.Location = New System.Drawing.Point(501, 304)
        Me.PL12.Name = "PL12"
        Me.PL12.Size = New System.Drawing.Size(465, 42)
        Me.PL12.TabIndex = 18
        Me.PL12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL12.UseMnemonic = False
        '
        'PL13
        '
        Me.PL13.BackColor = System.Drawing.Color.White
        Me.PL13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL13.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL13.Location = New System.Drawing.Point(501, 356)
        Me.PL13.Name = "PL13"
        Me.PL13.Size = New System.Drawing.Size(465, 42)
        Me.PL13.TabIndex = 19
        Me.PL13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL13.UseMnemonic = False
        '
        'PL14
        '
        Me.PL14.BackColor = System.Drawing.Color.White
        Me.PL14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL14.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL14.Location = New System.Drawing.Point(501, 408)
        Me.PL14.Name = "PL14"
        Me.PL14.Size = New System.Drawing.Size(465, 42)
        Me.PL14.TabIndex = 20
        Me.PL14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL14.UseMnemonic = False
        '
        'PL15
        '
        Me.PL15.BackColor = System.Drawing.Color.White
        Me.PL15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL15.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL15.Location = New System.Drawing.Point(501, 460)
        Me.PL15.Name = "PL15"
        Me.PL15.Size = New System.Drawing.Size(465, 42)
        Me.PL15.TabIndex = 21
        Me.PL15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL15.UseMnemonic = False
        '
        'PL16
        '
        Me.PL16.BackColor = System.Drawing.Color.White
        Me.PL16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PL16.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL16.Location = New System.Drawing.Point(501, 512)
        Me.PL16.Name = "PL16"
        Me.PL16.Size = New System.Drawing.Size(465, 42)
        Me.PL16.TabIndex = 22
        Me.PL16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PL16.UseMnemonic = False
        '
        'Cancel
        '
        Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(801, 62)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(165, 47)
        Me.Cancel.TabIndex = 23
        Me.Cancel.Text = "Terug"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'PloegenLijst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ClientSize = New System.Drawing.Size(985, 582)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.PL16)
        Me.Controls.Add(Me.PL15)
        Me.Controls.Add(Me.PL14)
        Me.Controls.Add(Me.PL13)
        Me.Controls.Add(Me.PL12)
        Me.Controls.Add(Me.PL11)
        Me.Controls.Add(Me.PL10)
        Me.Controls.Add(Me.PL9)
        Me.Controls.Add(Me.PL8)
        Me.Controls.Add(Me.PL7)
        Me.Controls.Add(Me.PL6)
        Me.Controls.Add(Me.PL5)
        Me.Controls.Add(Me.PL4)
        Me.Controls.Add(Me.PL3)
        Me.Controls.Add(Me.PL2)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Reeks)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PloegenLijst"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ploegen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Reeks As Label
    Friend WithEvents PL1 As Label
    Friend WithEvents PL2 As Label
    Friend WithEvents PL3 As Label
    Friend WithEvents PL4 As Label
    Friend WithEvents PL5 As Label
    Friend WithEvents PL6 As Label
    Friend WithEvents PL7 As Label
    Friend WithEvents PL8 As Label
    Friend WithEvents PL9 As Label
    Friend WithEvents PL10 As Label
    Friend WithEvents PL11 As Label
    Friend WithEvents PL12 As Label
    Friend WithEvents PL13 As Label
    Friend WithEvents PL14 As Label
    Friend WithEvents PL15 As Label
    Friend WithEvents PL16 As Label
    Friend WithEvents Cancel As Button
End Class
