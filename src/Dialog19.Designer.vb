<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog19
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Thuisspeler = New System.Windows.Forms.Label()
        Me.Bezoeker = New System.Windows.Forms.Label()
        Me.FThuis = New System.Windows.Forms.Button()
        Me.FBezoek = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Okay = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3472, 409)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(10, 9, 10, 9)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(486, 87)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(10, 9)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(10, 9, 10, 9)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(223, 69)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(253, 9)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(10, 9, 10, 9)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(223, 69)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Thuisspeler
        '
        Me.Thuisspeler.BackColor = System.Drawing.Color.White
        Me.Thuisspeler.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Thuisspeler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Thuisspeler.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuisspeler.Location = New System.Drawing.Point(391, 43)
        Me.Thuisspeler.Margin = New System.Windows.Forms.Padding(0)
        Me.Thuisspeler.Name = "Thuisspeler"
        Me.Thuisspeler.Size = New System.Drawing.Size(850, 86)
        Me.Thuisspeler.TabIndex = 1
        Me.Thuisspeler.Text = "Thuisspeler"
        Me.Thuisspeler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Bezoeker
        '
        Me.Bezoeker.BackColor = System.Drawing.Color.White
        Me.Bezoeker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bezoeker.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Bezoeker.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezoeker.Location = New System.Drawing.Point(391, 170)
        Me.Bezoeker.Margin = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.Bezoeker.Name = "Bezoeker"
        Me.Bezoeker.Size = New System.Drawing.Size(850, 85)
        Me.Bezoeker.TabIndex = 2
        Me.Bezoeker.Text = "Bezoeker"
        Me.Bezoeker.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FThuis
        '
        Me.FThuis.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FThuis.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FThuis.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FThuis.ForeColor = System.Drawing.Color.Black
        Me.FThuis.Location = New System.Drawing.Point(39, 43)
        Me.FThuis.Name = "FThuis"
        Me.FThuis.Size = New System.Drawing.Size(311, 86)
        Me.FThuis.TabIndex = 3
        Me.FThuis.Text = "Forfait voor"
        Me.FThuis.UseVisualStyleBackColor = False
        '
        'FBezoek
        '
        Me.FBezoek.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FBezoek.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FBezoek.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FBezoek.Location = New System.Drawing.Point(39, 169)
        Me.FBezoek.Name = "FBezoek"
        Me.FBezoek.Size = New System.Drawing.Size(311, 86)
        Me.FBezoek.TabIndex = 4
        Me.FBezoek.Text = "Forfait voor"
        Me.FBezoek.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.Lime
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.Location = New System.Drawing.Point(496, 285)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(279, 86)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "Annuleren"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Okay
        '
        Me.Okay.BackColor = System.Drawing.Color.Yellow
        Me.Okay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Okay.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Okay.Location = New System.Drawing.Point(873, 285)
        Me.Okay.Name = "Okay"
        Me.Okay.Size = New System.Drawing.Size(279, 86)
        Me.Okay.TabIndex = 7
        Me.Okay.Text = "Okay"
        Me.Okay.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(41, 285)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(309, 70)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Klik op de naam van de speler die forfait gaf"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Dialog19
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(20.0!, 39.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(1280, 405)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Okay)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.FBezoek)
        Me.Controls.Add(Me.FThuis)
        Me.Controls.Add(Me.Bezoeker)
        Me.Controls.Add(Me.Thuisspeler)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(10, 9, 10, 9)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog19"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Forfait"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Thuisspeler As System.Windows.Forms.Label
    Friend WithEvents Bezoeker As System.Windows.Forms.Label
    Friend WithEvents FThuis As System.Windows.Forms.Button
    Friend WithEvents FBezoek As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Okay As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
