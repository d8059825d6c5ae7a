<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog12
    Inherits System.Windows.Forms.Form

    'Dispose is in Dialog12.vb.

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LServer = New System.Windows.Forms.Label()
        Me.Server = New System.Windows.Forms.TextBox()
        Me.LPoort = New System.Windows.Forms.Label()
        Me.Poort = New System.Windows.Forms.TextBox()
        Me.LSSL = New System.Windows.Forms.Label()
        Me.SSL = New GalroFen.MyCheckBox()
        Me.LAfzender = New System.Windows.Forms.Label()
        Me.Afzender = New System.Windows.Forms.TextBox()
        Me.LWachtwoord = New System.Windows.Forms.Label()
        Me.Wachtwoord = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(0, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(900, 50)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "E-mail instellingen"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LServer
        '
        Me.LServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LServer.ForeColor = System.Drawing.Color.White
        Me.LServer.Location = New System.Drawing.Point(20, 80)
        Me.LServer.Name = "LServer"
        Me.LServer.Size = New System.Drawing.Size(300, 34)
        Me.LServer.TabIndex = 21
        Me.LServer.Text = "SMTP-server"
        Me.LServer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Server
        '
        Me.Server.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Server.Location = New System.Drawing.Point(330, 82)
        Me.Server.MaxLength = 100
        Me.Server.Name = "Server"
        Me.Server.Size = New System.Drawing.Size(550, 29)
        Me.Server.TabIndex = 0
        '
        'LPoort
        '
        Me.LPoort.Font = Me.LServer.Font
        Me.LPoort.ForeColor = System.Drawing.Color.White
        Me.LPoort.Location = New System.Drawing.Point(20, 116)
        Me.LPoort.Name = "LPoort"
        Me.LPoort.Size = New System.Drawing.Size(300, 34)
        Me.LPoort.TabIndex = 22
        Me.LPoort.Text = "Poort"
        Me.LPoort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Poort
        '
        Me.Poort.Font = Me.Server.Font
        Me.Poort.Location = New System.Drawing.Point(330, 118)
        Me.Poort.MaxLength = 5
        Me.Poort.Name = "Poort"
        Me.Poort.Size = New System.Drawing.Size(120, 29)
        Me.Poort.TabIndex = 1
        '
        'LSSL
        '
        Me.LSSL.Font = Me.LServer.Font
        Me.LSSL.ForeColor = System.Drawing.Color.White
        Me.LSSL.Location = New System.Drawing.Point(20, 152)
        Me.LSSL.Name = "LSSL"
        Me.LSSL.Size = New System.Drawing.Size(300, 34)
        Me.LSSL.TabIndex = 23
        Me.LSSL.Text = "Beveiligde verbinding (SSL)"
        Me.LSSL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SSL
        '
        Me.SSL.BackColor = System.Drawing.Color.White
        Me.SSL.Location = New System.Drawing.Point(330, 156)
        Me.SSL.Name = "SSL"
        Me.SSL.Size = New System.Drawing.Size(28, 26)
        Me.SSL.TabIndex = 2
        Me.SSL.UseVisualStyleBackColor = False
        '
        'LAfzender
        '
        Me.LAfzender.Font = Me.LServer.Font
        Me.LAfzender.ForeColor = System.Drawing.Color.White
        Me.LAfzender.Location = New System.Drawing.Point(20, 188)
        Me.LAfzender.Name = "LAfzender"
        Me.LAfzender.Size = New System.Drawing.Size(300, 34)
        Me.LAfzender.TabIndex = 24
        Me.LAfzender.Text = "Afzender (E-mail adres)"
        Me.LAfzender.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Afzender
        '
        Me.Afzender.Font = Me.Server.Font
        Me.Afzender.Location = New System.Drawing.Point(330, 190)
        Me.Afzender.MaxLength = 100
        Me.Afzender.Name = "Afzender"
        Me.Afzender.Size = New System.Drawing.Size(550, 29)
        Me.Afzender.TabIndex = 3
        '
        'LWachtwoord
        '
        Me.LWachtwoord.Font = Me.LServer.Font
        Me.LWachtwoord.ForeColor = System.Drawing.Color.White
        Me.LWachtwoord.Location = New System.Drawing.Point(20, 224)
        Me.LWachtwoord.Name = "LWachtwoord"
        Me.LWachtwoord.Size = New System.Drawing.Size(300, 34)
        Me.LWachtwoord.TabIndex = 25
        Me.LWachtwoord.Text = "Wachtwoord"
        Me.LWachtwoord.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Wachtwoord
        '
        Me.Wachtwoord.Font = Me.Server.Font
        Me.Wachtwoord.Location = New System.Drawing.Point(330, 226)
        Me.Wachtwoord.MaxLength = 100
        Me.Wachtwoord.Name = "Wachtwoord"
        Me.Wachtwoord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Wachtwoord.Size = New System.Drawing.Size(550, 29)
        Me.Wachtwoord.TabIndex = 4
        '
        'OK_Button
        '
        Me.OK_Button.BackColor = System.Drawing.Color.Cyan
        Me.OK_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OK_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(220, 580)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(220, 50)
        Me.OK_Button.TabIndex = 14
        Me.OK_Button.Text = "Opslaan"
        Me.OK_Button.UseVisualStyleBackColor = False
        '
        'Cancel_Button
        '
        Me.Cancel_Button.BackColor = System.Drawing.Color.Lime
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel_Button.Font = Me.OK_Button.Font
        Me.Cancel_Button.Location = New System.Drawing.Point(460, 580)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(220, 50)
        Me.Cancel_Button.TabIndex = 15
        Me.Cancel_Button.Text = "Annuleren"
        Me.Cancel_Button.UseVisualStyleBackColor = False
        '
        'Dialog12
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(900, 650)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LServer)
        Me.Controls.Add(Me.Server)
        Me.Controls.Add(Me.LPoort)
        Me.Controls.Add(Me.Poort)
        Me.Controls.Add(Me.LSSL)
        Me.Controls.Add(Me.SSL)
        Me.Controls.Add(Me.LAfzender)
        Me.Controls.Add(Me.Afzender)
        Me.Controls.Add(Me.LWachtwoord)
        Me.Controls.Add(Me.Wachtwoord)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog12"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "E-mail instellingen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LServer As System.Windows.Forms.Label
    Friend WithEvents Server As System.Windows.Forms.TextBox
    Friend WithEvents LPoort As System.Windows.Forms.Label
    Friend WithEvents Poort As System.Windows.Forms.TextBox
    Friend WithEvents LSSL As System.Windows.Forms.Label
    Friend WithEvents SSL As GalroFen.MyCheckBox
    Friend WithEvents LAfzender As System.Windows.Forms.Label
    Friend WithEvents Afzender As System.Windows.Forms.TextBox
    Friend WithEvents LWachtwoord As System.Windows.Forms.Label
    Friend WithEvents Wachtwoord As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
