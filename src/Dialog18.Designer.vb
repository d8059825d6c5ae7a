Partial Class Dialog18
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Week_Poule = New System.Windows.Forms.Label()
        Me.Competitie = New System.Windows.Forms.Label()
        Me.DownloadLabel = New System.Windows.Forms.Label()
        Me.WeekNummer = New System.Windows.Forms.TextBox()
        Me.GegevensNietBeschikbaar = New System.Windows.Forms.Label()
        Me.LEmail = New System.Windows.Forms.Label()
        Me.Email = New System.Windows.Forms.TextBox()
        Me.Gegevensophalen = New System.Windows.Forms.Button()
        Me.CanselButton = New System.Windows.Forms.Button()
        Me.Reset2 = New System.Windows.Forms.Button()
        Me.Reset = New System.Windows.Forms.Button()
        Me.OkayButton = New System.Windows.Forms.Button()
        Me.ZALDEREN = New System.Windows.Forms.Label()
        Me.PlB7 = New System.Windows.Forms.Label()
        Me.PlB6 = New System.Windows.Forms.Label()
        Me.PlB5 = New System.Windows.Forms.Label()
        Me.PlB4 = New System.Windows.Forms.Label()
        Me.PlB3 = New System.Windows.Forms.Label()
        Me.PlB2 = New System.Windows.Forms.Label()
        Me.PlB1 = New System.Windows.Forms.Label()
        Me.PlT7 = New System.Windows.Forms.Label()
        Me.PlT6 = New System.Windows.Forms.Label()
        Me.PlT5 = New System.Windows.Forms.Label()
        Me.PlT4 = New System.Windows.Forms.Label()
        Me.PlT3 = New System.Windows.Forms.Label()
        Me.PlT2 = New System.Windows.Forms.Label()
        Me.PlT1 = New System.Windows.Forms.Label()
        Me.PuB7 = New System.Windows.Forms.Label()
        Me.PuB6 = New System.Windows.Forms.Label()
        Me.PuB5 = New System.Windows.Forms.Label()
        Me.PuB4 = New System.Windows.Forms.Label()
        Me.PuB3 = New System.Windows.Forms.Label()
        Me.PuB2 = New System.Windows.Forms.Label()
        Me.PuB1 = New System.Windows.Forms.Label()
        Me.Tb7 = New System.Windows.Forms.Label()
        Me.Tb6 = New System.Windows.Forms.Label()
        Me.Tb5 = New System.Windows.Forms.Label()
        Me.Tb4 = New System.Windows.Forms.Label()
        Me.Tb3 = New System.Windows.Forms.Label()
        Me.Tb2 = New System.Windows.Forms.Label()
        Me.Tb1 = New System.Windows.Forms.Label()
        Me.PuT7 = New System.Windows.Forms.Label()
        Me.PuT6 = New System.Windows.Forms.Label()
        Me.PuT5 = New System.Windows.Forms.Label()
        Me.PuT4 = New System.Windows.Forms.Label()
        Me.PuT3 = New System.Windows.Forms.Label()
        Me.PuT2 = New System.Windows.Forms.Label()
        Me.PuT1 = New System.Windows.Forms.Label()
        Me.LWedstrijdWeek = New System.Windows.Forms.Label()
        Me.Ts7 = New System.Windows.Forms.Label()
        Me.Ts6 = New System.Windows.Forms.Label()
        Me.Ts5 = New System.Windows.Forms.Label()
        Me.Ts4 = New System.Windows.Forms.Label()
        Me.Ts3 = New System.Windows.Forms.Label()
        Me.Ts2 = New System.Windows.Forms.Label()
        Me.Ts1 = New System.Windows.Forms.Label()
        Me.Bezoekers = New System.Windows.Forms.Label()
        Me.Thuisploeg = New System.Windows.Forms.Label()
        Me.ThuisploegTBox = New System.Windows.Forms.TextBox()
        Me.LThuisploeg = New System.Windows.Forms.Label()
        Me.MinimumA = New System.Windows.Forms.Label()
        Me.MinimumB = New System.Windows.Forms.Label()
        Me.LKVA = New System.Windows.Forms.Button()
        Me.LCompetitie = New System.Windows.Forms.Button()
        Me.WedstrijdDatum = New System.Windows.Forms.Label()
        Me.PloegnamenKnop = New System.Windows.Forms.Button()
        Me.Ploeg2 = New System.Windows.Forms.Label()
        Me.Ploeg3 = New System.Windows.Forms.Label()
        Me.Ploeg4 = New System.Windows.Forms.Label()
        Me.TotMinimumA = New System.Windows.Forms.Label()
        Me.TotMinimumB = New System.Windows.Forms.Label()
        Me.BlockTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Ophalen = New System.Windows.Forms.Timer(Me.components)
        Me.EmailButton = New System.Windows.Forms.Button()
        Me.WeekOphalen = New System.Windows.Forms.Timer(Me.components)
        Me.BlockKeysTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MouseOffTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Week_Poule
        '
        Me.Week_Poule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Week_Poule.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Week_Poule.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Week_Poule.Location = New System.Drawing.Point(330, 158)
        Me.Week_Poule.Name = "Week_Poule"
        Me.Week_Poule.Size = New System.Drawing.Size(180, 44)
        Me.Week_Poule.TabIndex = 150
        Me.Week_Poule.Text = "Poule 22"
        Me.Week_Poule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Competitie
        '
        Me.Competitie.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Competitie.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Competitie.Location = New System.Drawing.Point(161, 158)
        Me.Competitie.Name = "Competitie"
        Me.Competitie.Size = New System.Drawing.Size(159, 44)
        Me.Competitie.TabIndex = 149
        Me.Competitie.Text = "Afdeling"
        Me.Competitie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DownloadLabel
        '
        Me.DownloadLabel.BackColor = System.Drawing.Color.Black
        Me.DownloadLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DownloadLabel.ForeColor = System.Drawing.Color.White
        Me.DownloadLabel.Location = New System.Drawing.Point(163, 429)
        Me.DownloadLabel.Name = "DownloadLabel"
        Me.DownloadLabel.Size = New System.Drawing.Size(1037, 93)
        Me.DownloadLabel.TabIndex = 93
        Me.DownloadLabel.Text = "Wedstrijdgegevens downloaden . . ."
        Me.DownloadLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.DownloadLabel.UseMnemonic = False
        '
        'WeekNummer
        '
        Me.WeekNummer.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WeekNummer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.WeekNummer.Location = New System.Drawing.Point(312, 96)
        Me.WeekNummer.MaxLength = 2
        Me.WeekNummer.Name = "WeekNummer"
        Me.WeekNummer.Size = New System.Drawing.Size(60, 53)
        Me.WeekNummer.TabIndex = 94
        Me.WeekNummer.TabStop = False
        Me.WeekNummer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GegevensNietBeschikbaar
        '
        Me.GegevensNietBeschikbaar.BackColor = System.Drawing.Color.Yellow
        Me.GegevensNietBeschikbaar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GegevensNietBeschikbaar.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GegevensNietBeschikbaar.Location = New System.Drawing.Point(35, 354)
        Me.GegevensNietBeschikbaar.Name = "GegevensNietBeschikbaar"
        Me.GegevensNietBeschikbaar.Size = New System.Drawing.Size(1367, 288)
        Me.GegevensNietBeschikbaar.TabIndex = 148
        Me.GegevensNietBeschikbaar.Text = "Wedstrijdgegevens niet beschikbaar"
        Me.GegevensNietBeschikbaar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LEmail
        '
        Me.LEmail.BackColor = System.Drawing.Color.Transparent
        Me.LEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LEmail.Location = New System.Drawing.Point(37, 737)
        Me.LEmail.Name = "LEmail"
        Me.LEmail.Size = New System.Drawing.Size(311, 51)
        Me.LEmail.TabIndex = 147
        Me.LEmail.Text = "Email bezoekers"
        Me.LEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Email
        '
        Me.Email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Email.Location = New System.Drawing.Point(354, 738)
        Me.Email.Multiline = True
        Me.Email.Name = "Email"
        Me.Email.Size = New System.Drawing.Size(750, 51)
        Me.Email.TabIndex = 146
        Me.Email.WordWrap = False
        '
        'Gegevensophalen
        '
        Me.Gegevensophalen.BackColor = System.Drawing.Color.Yellow
        Me.Gegevensophalen.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Gegevensophalen.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Gegevensophalen.Location = New System.Drawing.Point(790, 93)
        Me.Gegevensophalen.Name = "Gegevensophalen"
        Me.Gegevensophalen.Size = New System.Drawing.Size(646, 59)
        Me.Gegevensophalen.TabIndex = 122
        Me.Gegevensophalen.Text = "Wedstrijd van vandaag ophalen"
        Me.Gegevensophalen.UseVisualStyleBackColor = False
        '
        'CanselButton
        '
        Me.CanselButton.BackColor = System.Drawing.Color.Orange
        Me.CanselButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CanselButton.Location = New System.Drawing.Point(1288, 731)
        Me.CanselButton.Name = "CanselButton"
        Me.CanselButton.Size = New System.Drawing.Size(148, 63)
        Me.CanselButton.TabIndex = 145
        Me.CanselButton.Text = "Cancel"
        Me.CanselButton.UseVisualStyleBackColor = False
        '
        'Reset2
        '
        Me.Reset2.BackColor = System.Drawing.Color.LightGray
        Me.Reset2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reset2.Location = New System.Drawing.Point(790, 657)
        Me.Reset2.Name = "Reset2"
        Me.Reset2.Size = New System.Drawing.Size(135, 63)
        Me.Reset2.TabIndex = 144
        Me.Reset2.Text = "Reset"
        Me.Reset2.UseVisualStyleBackColor = False
        '
        'Reset
        '
        Me.Reset.BackColor = System.Drawing.Color.LightGray
        Me.Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reset.Location = New System.Drawing.Point(35, 657)
        Me.Reset.Name = "Reset"
        Me.Reset.Size = New System.Drawing.Size(135, 63)
        Me.Reset.TabIndex = 143
        Me.Reset.Text = "Reset"
        Me.Reset.UseVisualStyleBackColor = False
        '
        'OkayButton
        '
        Me.OkayButton.BackColor = System.Drawing.Color.LimeGreen
        Me.OkayButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OkayButton.Location = New System.Drawing.Point(1120, 731)
        Me.OkayButton.Name = "OkayButton"
        Me.OkayButton.Size = New System.Drawing.Size(148, 63)
        Me.OkayButton.TabIndex = 142
        Me.OkayButton.Text = "Okay"
        Me.OkayButton.UseVisualStyleBackColor = False
        '
        'ZALDEREN
        '
        Me.ZALDEREN.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZALDEREN.Location = New System.Drawing.Point(37, 160)
        Me.ZALDEREN.Name = "ZALDEREN"
        Me.ZALDEREN.Size = New System.Drawing.Size(110, 42)
        Me.ZALDEREN.TabIndex = 123
        Me.ZALDEREN.Text = "ZALDEREN"
        Me.ZALDEREN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PlB7
        '
        Me.PlB7.BackColor = System.Drawing.Color.White
        Me.PlB7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB7.Location = New System.Drawing.Point(790, 591)
        Me.PlB7.Name = "PlB7"
        Me.PlB7.Size = New System.Drawing.Size(55, 51)
        Me.PlB7.TabIndex = 124
        Me.PlB7.Text = "0"
        Me.PlB7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlB6
        '
        Me.PlB6.BackColor = System.Drawing.Color.White
        Me.PlB6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB6.Location = New System.Drawing.Point(790, 540)
        Me.PlB6.Name = "PlB6"
        Me.PlB6.Size = New System.Drawing.Size(55, 51)
        Me.PlB6.TabIndex = 125
        Me.PlB6.Text = "0"
        Me.PlB6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlB5
        '
        Me.PlB5.BackColor = System.Drawing.Color.White
        Me.PlB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB5.Location = New System.Drawing.Point(790, 489)
        Me.PlB5.Name = "PlB5"
        Me.PlB5.Size = New System.Drawing.Size(55, 51)
        Me.PlB5.TabIndex = 126
        Me.PlB5.Text = "0"
        Me.PlB5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlB4
        '
        Me.PlB4.BackColor = System.Drawing.Color.White
        Me.PlB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB4.Location = New System.Drawing.Point(790, 438)
        Me.PlB4.Name = "PlB4"
        Me.PlB4.Size = New System.Drawing.Size(55, 51)
        Me.PlB4.TabIndex = 127
        Me.PlB4.Text = "0"
        Me.PlB4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlB3
        '
        Me.PlB3.BackColor = System.Drawing.Color.White
        Me.PlB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB3.Location = New System.Drawing.Point(790, 387)
        Me.PlB3.Name = "PlB3"
        Me.PlB3.Size = New System.Drawing.Size(55, 51)
        Me.PlB3.TabIndex = 131
        Me.PlB3.Text = "0"
        Me.PlB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlB2
        '
        Me.PlB2.BackColor = System.Drawing.Color.White
        Me.PlB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB2.Location = New System.Drawing.Point(790, 336)
        Me.PlB2.Name = "PlB2"
        Me.PlB2.Size = New System.Drawing.Size(55, 51)
        Me.PlB2.TabIndex = 129
        Me.PlB2.Text = "0"
        Me.PlB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlB1
        '
        Me.PlB1.BackColor = System.Drawing.Color.White
        Me.PlB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlB1.Location = New System.Drawing.Point(790, 285)
        Me.PlB1.Name = "PlB1"
        Me.PlB1.Size = New System.Drawing.Size(55, 51)
        Me.PlB1.TabIndex = 130
        Me.PlB1.Text = "0"
        Me.PlB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT7
        '
        Me.PlT7.BackColor = System.Drawing.Color.White
        Me.PlT7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT7.Location = New System.Drawing.Point(35, 591)
        Me.PlT7.Name = "PlT7"
        Me.PlT7.Size = New System.Drawing.Size(55, 51)
        Me.PlT7.TabIndex = 141
        Me.PlT7.Text = "0"
        Me.PlT7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT6
        '
        Me.PlT6.BackColor = System.Drawing.Color.White
        Me.PlT6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT6.Location = New System.Drawing.Point(35, 540)
        Me.PlT6.Name = "PlT6"
        Me.PlT6.Size = New System.Drawing.Size(55, 51)
        Me.PlT6.TabIndex = 132
        Me.PlT6.Text = "0"
        Me.PlT6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT5
        '
        Me.PlT5.BackColor = System.Drawing.Color.White
        Me.PlT5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT5.Location = New System.Drawing.Point(35, 489)
        Me.PlT5.Name = "PlT5"
        Me.PlT5.Size = New System.Drawing.Size(55, 51)
        Me.PlT5.TabIndex = 133
        Me.PlT5.Text = "0"
        Me.PlT5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT4
        '
        Me.PlT4.BackColor = System.Drawing.Color.White
        Me.PlT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT4.Location = New System.Drawing.Point(35, 438)
        Me.PlT4.Name = "PlT4"
        Me.PlT4.Size = New System.Drawing.Size(55, 51)
        Me.PlT4.TabIndex = 134
        Me.PlT4.Text = "0"
        Me.PlT4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT3
        '
        Me.PlT3.BackColor = System.Drawing.Color.White
        Me.PlT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT3.Location = New System.Drawing.Point(35, 387)
        Me.PlT3.Name = "PlT3"
        Me.PlT3.Size = New System.Drawing.Size(55, 51)
        Me.PlT3.TabIndex = 135
        Me.PlT3.Text = "0"
        Me.PlT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT2
        '
        Me.PlT2.BackColor = System.Drawing.Color.White
        Me.PlT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT2.Location = New System.Drawing.Point(35, 336)
        Me.PlT2.Name = "PlT2"
        Me.PlT2.Size = New System.Drawing.Size(55, 51)
        Me.PlT2.TabIndex = 136
        Me.PlT2.Text = "0"
        Me.PlT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PlT1
        '
        Me.PlT1.BackColor = System.Drawing.Color.White
        Me.PlT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PlT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PlT1.Location = New System.Drawing.Point(35, 285)
        Me.PlT1.Name = "PlT1"
        Me.PlT1.Size = New System.Drawing.Size(55, 51)
        Me.PlT1.TabIndex = 137
        Me.PlT1.Text = "0"
        Me.PlT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB7
        '
        Me.PuB7.BackColor = System.Drawing.Color.White
        Me.PuB7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB7.Location = New System.Drawing.Point(1346, 591)
        Me.PuB7.Name = "PuB7"
        Me.PuB7.Size = New System.Drawing.Size(90, 51)
        Me.PuB7.TabIndex = 138
        Me.PuB7.Text = "000"
        Me.PuB7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB6
        '
        Me.PuB6.BackColor = System.Drawing.Color.White
        Me.PuB6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB6.Location = New System.Drawing.Point(1346, 540)
        Me.PuB6.Name = "PuB6"
        Me.PuB6.Size = New System.Drawing.Size(90, 51)
        Me.PuB6.TabIndex = 139
        Me.PuB6.Text = "000"
        Me.PuB6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB5
        '
        Me.PuB5.BackColor = System.Drawing.Color.White
        Me.PuB5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB5.Location = New System.Drawing.Point(1346, 489)
        Me.PuB5.Name = "PuB5"
        Me.PuB5.Size = New System.Drawing.Size(90, 51)
        Me.PuB5.TabIndex = 140
        Me.PuB5.Text = "000"
        Me.PuB5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB4
        '
        Me.PuB4.BackColor = System.Drawing.Color.White
        Me.PuB4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB4.Location = New System.Drawing.Point(1346, 438)
        Me.PuB4.Name = "PuB4"
        Me.PuB4.Size = New System.Drawing.Size(90, 51)
        Me.PuB4.TabIndex = 121
        Me.PuB4.Text = "000"
        Me.PuB4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB3
        '
        Me.PuB3.BackColor = System.Drawing.Color.White
        Me.PuB3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB3.Location = New System.Drawing.Point(1346, 387)
        Me.PuB3.Name = "PuB3"
        Me.PuB3.Size = New System.Drawing.Size(90, 51)
        Me.PuB3.TabIndex = 96
        Me.PuB3.Text = "000"
        Me.PuB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB2
        '
        Me.PuB2.BackColor = System.Drawing.Color.White
        Me.PuB2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB2.Location = New System.Drawing.Point(1346, 336)
        Me.PuB2.Name = "PuB2"
        Me.PuB2.Size = New System.Drawing.Size(90, 51)
        Me.PuB2.TabIndex = 119
        Me.PuB2.Text = "000"
        Me.PuB2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuB1
        '
        Me.PuB1.BackColor = System.Drawing.Color.White
        Me.PuB1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuB1.Location = New System.Drawing.Point(1346, 285)
        Me.PuB1.Name = "PuB1"
        Me.PuB1.Size = New System.Drawing.Size(90, 51)
        Me.PuB1.TabIndex = 118
        Me.PuB1.Text = "000"
        Me.PuB1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tb7
        '
        Me.Tb7.BackColor = System.Drawing.Color.White
        Me.Tb7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb7.Location = New System.Drawing.Point(849, 591)
        Me.Tb7.Name = "Tb7"
        Me.Tb7.Size = New System.Drawing.Size(491, 51)
        Me.Tb7.TabIndex = 97
        Me.Tb7.Text = "Speler 7"
        Me.Tb7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tb6
        '
        Me.Tb6.BackColor = System.Drawing.Color.White
        Me.Tb6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb6.Location = New System.Drawing.Point(849, 540)
        Me.Tb6.Name = "Tb6"
        Me.Tb6.Size = New System.Drawing.Size(491, 51)
        Me.Tb6.TabIndex = 98
        Me.Tb6.Text = "Speler 6"
        Me.Tb6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tb5
        '
        Me.Tb5.BackColor = System.Drawing.Color.White
        Me.Tb5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb5.Location = New System.Drawing.Point(849, 489)
        Me.Tb5.Name = "Tb5"
        Me.Tb5.Size = New System.Drawing.Size(491, 51)
        Me.Tb5.TabIndex = 99
        Me.Tb5.Text = "Speler 5"
        Me.Tb5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tb4
        '
        Me.Tb4.BackColor = System.Drawing.Color.White
        Me.Tb4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb4.Location = New System.Drawing.Point(849, 438)
        Me.Tb4.Name = "Tb4"
        Me.Tb4.Size = New System.Drawing.Size(491, 51)
        Me.Tb4.TabIndex = 100
        Me.Tb4.Text = "Speler 4"
        Me.Tb4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tb3
        '
        Me.Tb3.BackColor = System.Drawing.Color.White
        Me.Tb3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb3.Location = New System.Drawing.Point(849, 387)
        Me.Tb3.Name = "Tb3"
        Me.Tb3.Size = New System.Drawing.Size(491, 51)
        Me.Tb3.TabIndex = 101
        Me.Tb3.Text = "Speler 3"
        Me.Tb3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tb2
        '
        Me.Tb2.BackColor = System.Drawing.Color.White
        Me.Tb2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb2.Location = New System.Drawing.Point(849, 336)
        Me.Tb2.Name = "Tb2"
        Me.Tb2.Size = New System.Drawing.Size(491, 51)
        Me.Tb2.TabIndex = 102
        Me.Tb2.Text = "Speler 2"
        Me.Tb2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tb1
        '
        Me.Tb1.BackColor = System.Drawing.Color.White
        Me.Tb1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tb1.Location = New System.Drawing.Point(849, 285)
        Me.Tb1.Name = "Tb1"
        Me.Tb1.Size = New System.Drawing.Size(491, 51)
        Me.Tb1.TabIndex = 103
        Me.Tb1.Text = "Speler 1"
        Me.Tb1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PuT7
        '
        Me.PuT7.BackColor = System.Drawing.Color.White
        Me.PuT7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT7.Location = New System.Drawing.Point(591, 591)
        Me.PuT7.Name = "PuT7"
        Me.PuT7.Size = New System.Drawing.Size(90, 51)
        Me.PuT7.TabIndex = 104
        Me.PuT7.Text = "000"
        Me.PuT7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuT6
        '
        Me.PuT6.BackColor = System.Drawing.Color.White
        Me.PuT6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT6.Location = New System.Drawing.Point(591, 540)
        Me.PuT6.Name = "PuT6"
        Me.PuT6.Size = New System.Drawing.Size(90, 51)
        Me.PuT6.TabIndex = 105
        Me.PuT6.Text = "000"
        Me.PuT6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuT5
        '
        Me.PuT5.BackColor = System.Drawing.Color.White
        Me.PuT5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT5.Location = New System.Drawing.Point(591, 489)
        Me.PuT5.Name = "PuT5"
        Me.PuT5.Size = New System.Drawing.Size(90, 51)
        Me.PuT5.TabIndex = 106
        Me.PuT5.Text = "000"
        Me.PuT5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuT4
        '
        Me.PuT4.BackColor = System.Drawing.Color.White
        Me.PuT4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT4.Location = New System.Drawing.Point(591, 438)
        Me.PuT4.Name = "PuT4"
        Me.PuT4.Size = New System.Drawing.Size(90, 51)
        Me.PuT4.TabIndex = 107
        Me.PuT4.Text = "000"
        Me.PuT4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuT3
        '
        Me.PuT3.BackColor = System.Drawing.Color.White
        Me.PuT3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT3.Location = New System.Drawing.Point(591, 387)
        Me.PuT3.Name = "PuT3"
        Me.PuT3.Size = New System.Drawing.Size(90, 51)
        Me.PuT3.TabIndex = 108
        Me.PuT3.Text = "000"
        Me.PuT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuT2
        '
        Me.PuT2.BackColor = System.Drawing.Color.White
        Me.PuT2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT2.Location = New System.Drawing.Point(591, 336)
        Me.PuT2.Name = "PuT2"
        Me.PuT2.Size = New System.Drawing.Size(90, 51)
        Me.PuT2.TabIndex = 109
        Me.PuT2.Text = "000"
        Me.PuT2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PuT1
        '
        Me.PuT1.BackColor = System.Drawing.Color.White
        Me.PuT1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PuT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PuT1.Location = New System.Drawing.Point(591, 285)
        Me.PuT1.Name = "PuT1"
        Me.PuT1.Size = New System.Drawing.Size(90, 51)
        Me.PuT1.TabIndex = 110
        Me.PuT1.Text = "000"
        Me.PuT1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LWedstrijdWeek
        '
        Me.LWedstrijdWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWedstrijdWeek.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LWedstrijdWeek.Location = New System.Drawing.Point(23, 92)
        Me.LWedstrijdWeek.Name = "LWedstrijdWeek"
        Me.LWedstrijdWeek.Size = New System.Drawing.Size(281, 57)
        Me.LWedstrijdWeek.TabIndex = 95
        Me.LWedstrijdWeek.Text = "Wedstrijd week"
        Me.LWedstrijdWeek.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts7
        '
        Me.Ts7.BackColor = System.Drawing.Color.White
        Me.Ts7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts7.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts7.Location = New System.Drawing.Point(94, 591)
        Me.Ts7.Name = "Ts7"
        Me.Ts7.Size = New System.Drawing.Size(491, 51)
        Me.Ts7.TabIndex = 111
        Me.Ts7.Text = "Speler 7"
        Me.Ts7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts6
        '
        Me.Ts6.BackColor = System.Drawing.Color.White
        Me.Ts6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts6.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts6.Location = New System.Drawing.Point(94, 540)
        Me.Ts6.Name = "Ts6"
        Me.Ts6.Size = New System.Drawing.Size(491, 51)
        Me.Ts6.TabIndex = 112
        Me.Ts6.Text = "Speler 6"
        Me.Ts6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts5
        '
        Me.Ts5.BackColor = System.Drawing.Color.White
        Me.Ts5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts5.Location = New System.Drawing.Point(94, 489)
        Me.Ts5.Name = "Ts5"
        Me.Ts5.Size = New System.Drawing.Size(491, 51)
        Me.Ts5.TabIndex = 113
        Me.Ts5.Text = "Speler 5"
        Me.Ts5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts4
        '
        Me.Ts4.BackColor = System.Drawing.Color.White
        Me.Ts4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts4.Location = New System.Drawing.Point(94, 438)
        Me.Ts4.Name = "Ts4"
        Me.Ts4.Size = New System.Drawing.Size(491, 51)
        Me.Ts4.TabIndex = 114
        Me.Ts4.Text = "Speler 4"
        Me.Ts4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts3
        '
        Me.Ts3.BackColor = System.Drawing.Color.White
        Me.Ts3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts3.Location = New System.Drawing.Point(94, 387)
        Me.Ts3.Name = "Ts3"
        Me.Ts3.Size = New System.Drawing.Size(491, 51)
        Me.Ts3.TabIndex = 115
        Me.Ts3.Text = "Speler 3"
        Me.Ts3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts2
        '
        Me.Ts2.BackColor = System.Drawing.Color.White
        Me.Ts2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts2.Location = New System.Drawing.Point(94, 336)
        Me.Ts2.Name = "Ts2"
        Me.Ts2.Size = New System.Drawing.Size(491, 51)
        Me.Ts2.TabIndex = 116
        Me.Ts2.Text = "Speler 2"
        Me.Ts2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Ts1
        '
        Me.Ts1.BackColor = System.Drawing.Color.White
        Me.Ts1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ts1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ts1.Location = New System.Drawing.Point(94, 285)
        Me.Ts1.Name = "Ts1"
        Me.Ts1.Size = New System.Drawing.Size(491, 51)
        Me.Ts1.TabIndex = 117
        Me.Ts1.Text = "Speler 1"
        Me.Ts1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Bezoekers
        '
        Me.Bezoekers.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezoekers.Location = New System.Drawing.Point(832, 224)
        Me.Bezoekers.Name = "Bezoekers"
        Me.Bezoekers.Size = New System.Drawing.Size(395, 42)
        Me.Bezoekers.TabIndex = 128
        Me.Bezoekers.Text = "Bezoekers"
        Me.Bezoekers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Bezoekers.UseMnemonic = False
        '
        'Thuisploeg
        '
        Me.Thuisploeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuisploeg.Location = New System.Drawing.Point(35, 224)
        Me.Thuisploeg.Name = "Thuisploeg"
        Me.Thuisploeg.Size = New System.Drawing.Size(753, 42)
        Me.Thuisploeg.TabIndex = 120
        Me.Thuisploeg.Text = "Thuisploeg"
        Me.Thuisploeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Thuisploeg.UseMnemonic = False
        '
        'ThuisploegTBox
        '
        Me.ThuisploegTBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ThuisploegTBox.Location = New System.Drawing.Point(383, 26)
        Me.ThuisploegTBox.Name = "ThuisploegTBox"
        Me.ThuisploegTBox.Size = New System.Drawing.Size(591, 49)
        Me.ThuisploegTBox.TabIndex = 0
        Me.ThuisploegTBox.TabStop = False
        '
        'LThuisploeg
        '
        Me.LThuisploeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LThuisploeg.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.LThuisploeg.Location = New System.Drawing.Point(148, 19)
        Me.LThuisploeg.Margin = New System.Windows.Forms.Padding(0)
        Me.LThuisploeg.Name = "LThuisploeg"
        Me.LThuisploeg.Size = New System.Drawing.Size(224, 57)
        Me.LThuisploeg.TabIndex = 152
        Me.LThuisploeg.Text = "Thuisploeg"
        Me.LThuisploeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MinimumA
        '
        Me.MinimumA.AutoSize = True
        Me.MinimumA.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumA.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MinimumA.Location = New System.Drawing.Point(299, 660)
        Me.MinimumA.Name = "MinimumA"
        Me.MinimumA.Size = New System.Drawing.Size(268, 42)
        Me.MinimumA.TabIndex = 154
        Me.MinimumA.Text = "Minimum totaal"
        Me.MinimumA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MinimumB
        '
        Me.MinimumB.AutoSize = True
        Me.MinimumB.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimumB.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MinimumB.Location = New System.Drawing.Point(1060, 660)
        Me.MinimumB.Name = "MinimumB"
        Me.MinimumB.Size = New System.Drawing.Size(268, 42)
        Me.MinimumB.TabIndex = 155
        Me.MinimumB.Text = "Minimum totaal"
        Me.MinimumB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKVA
        '
        Me.LKVA.BackColor = System.Drawing.Color.Yellow
        Me.LKVA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LKVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LKVA.Location = New System.Drawing.Point(383, 94)
        Me.LKVA.Name = "LKVA"
        Me.LKVA.Size = New System.Drawing.Size(118, 55)
        Me.LKVA.TabIndex = 156
        Me.LKVA.Text = "KVA"
        Me.LKVA.UseVisualStyleBackColor = False
        '
        'LCompetitie
        '
        Me.LCompetitie.BackColor = System.Drawing.Color.Yellow
        Me.LCompetitie.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LCompetitie.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCompetitie.Location = New System.Drawing.Point(520, 94)
        Me.LCompetitie.Name = "LCompetitie"
        Me.LCompetitie.Size = New System.Drawing.Size(217, 55)
        Me.LCompetitie.TabIndex = 157
        Me.LCompetitie.Text = "Competitie"
        Me.LCompetitie.UseVisualStyleBackColor = False
        '
        'WedstrijdDatum
        '
        Me.WedstrijdDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WedstrijdDatum.Location = New System.Drawing.Point(536, 160)
        Me.WedstrijdDatum.Name = "WedstrijdDatum"
        Me.WedstrijdDatum.Size = New System.Drawing.Size(229, 42)
        Me.WedstrijdDatum.TabIndex = 158
        Me.WedstrijdDatum.Text = "Datum"
        Me.WedstrijdDatum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PloegnamenKnop
        '
        Me.PloegnamenKnop.BackColor = System.Drawing.Color.Yellow
        Me.PloegnamenKnop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PloegnamenKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PloegnamenKnop.Location = New System.Drawing.Point(994, 22)
        Me.PloegnamenKnop.Name = "PloegnamenKnop"
        Me.PloegnamenKnop.Size = New System.Drawing.Size(442, 55)
        Me.PloegnamenKnop.TabIndex = 159
        Me.PloegnamenKnop.Text = "Ploegnamen opzoeken"
        Me.PloegnamenKnop.UseVisualStyleBackColor = False
        '
        'Ploeg2
        '
        Me.Ploeg2.BackColor = System.Drawing.Color.White
        Me.Ploeg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ploeg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploeg2.Location = New System.Drawing.Point(790, 160)
        Me.Ploeg2.Name = "Ploeg2"
        Me.Ploeg2.Size = New System.Drawing.Size(210, 54)
        Me.Ploeg2.TabIndex = 160
        Me.Ploeg2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ploeg3
        '
        Me.Ploeg3.BackColor = System.Drawing.Color.White
        Me.Ploeg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ploeg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploeg3.Location = New System.Drawing.Point(1008, 160)
        Me.Ploeg3.Name = "Ploeg3"
        Me.Ploeg3.Size = New System.Drawing.Size(210, 54)
        Me.Ploeg3.TabIndex = 161
        Me.Ploeg3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ploeg4
        '
        Me.Ploeg4.BackColor = System.Drawing.Color.White
        Me.Ploeg4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ploeg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ploeg4.Location = New System.Drawing.Point(1226, 160)
        Me.Ploeg4.Name = "Ploeg4"
        Me.Ploeg4.Size = New System.Drawing.Size(210, 54)
        Me.Ploeg4.TabIndex = 162
        Me.Ploeg4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotMinimumA
        '
        Me.TotMinimumA.BackColor = System.Drawing.Color.White
        Me.TotMinimumA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotMinimumA.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotMinimumA.Location = New System.Drawing.Point(591, 660)
        Me.TotMinimumA.Name = "TotMinimumA"
        Me.TotMinimumA.Size = New System.Drawing.Size(90, 51)
        Me.TotMinimumA.TabIndex = 163
        Me.TotMinimumA.Text = "000"
        Me.TotMinimumA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotMinimumB
        '
        Me.TotMinimumB.BackColor = System.Drawing.Color.White
        Me.TotMinimumB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotMinimumB.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotMinimumB.Location = New System.Drawing.Point(1346, 660)
        Me.TotMinimumB.Name = "TotMinimumB"
        Me.TotMinimumB.Size = New System.Drawing.Size(90, 51)
        Me.TotMinimumB.TabIndex = 164
        Me.TotMinimumB.Text = "000"
        Me.TotMinimumB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmailButton
        '
        Me.EmailButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.EmailButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailButton.Location = New System.Drawing.Point(35, 22)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(98, 52)
        Me.EmailButton.TabIndex = 165
        Me.EmailButton.Text = "Email"
        Me.EmailButton.UseVisualStyleBackColor = False
        '
        'BlockKeysTimer
        '
        Me.BlockKeysTimer.Interval = 150
        '
        'MouseOffTimer
        '
        Me.MouseOffTimer.Interval = 3000
        '
        'Dialog18
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1480, 840)
        Me.ControlBox = False
        Me.Controls.Add(Me.EmailButton)
        Me.Controls.Add(Me.GegevensNietBeschikbaar)
        Me.Controls.Add(Me.TotMinimumB)
        Me.Controls.Add(Me.TotMinimumA)
        Me.Controls.Add(Me.Ploeg4)
        Me.Controls.Add(Me.Ploeg3)
        Me.Controls.Add(Me.Ploeg2)
        Me.Controls.Add(Me.PloegnamenKnop)
        Me.Controls.Add(Me.WedstrijdDatum)
        Me.Controls.Add(Me.LCompetitie)
        Me.Controls.Add(Me.LKVA)
        Me.Controls.Add(Me.MinimumB)
        Me.Controls.Add(Me.MinimumA)
        Me.Controls.Add(Me.ThuisploegTBox)
        Me.Controls.Add(Me.LThuisploeg)
        Me.Controls.Add(Me.Week_Poule)
        Me.Controls.Add(Me.Competitie)
        Me.Controls.Add(Me.DownloadLabel)
        Me.Controls.Add(Me.WeekNummer)
        Me.Controls.Add(Me.LEmail)
        Me.Controls.Add(Me.Email)
        Me.Controls.Add(Me.Gegevensophalen)
        Me.Controls.Add(Me.CanselButton)
        Me.Controls.Add(Me.Reset2)
        Me.Controls.Add(Me.Reset)
        Me.Controls.Add(Me.OkayButton)
        Me.Controls.Add(Me.ZALDEREN)
        Me.Controls.Add(Me.PlB7)
        Me.Controls.Add(Me.PlB6)
        Me.Controls.Add(Me.PlB5)
        Me.Controls.Add(Me.PlB4)
        Me.Controls.Add(Me.PlB3)
        Me.Controls.Add(Me.PlB2)
        Me.Controls.Add(Me.PlB1)
        Me.Controls.Add(Me.PlT7)
        Me.Controls.Add(Me.PlT6)
        Me.Controls.Add(Me.PlT5)
        Me.Controls.Add(Me.PlT4)
        Me.Controls.Add(Me.PlT3)
        Me.Controls.Add(Me.PlT2)
        Me.Controls.Add(Me.PlT1)
        Me.Controls.Add(Me.PuB7)
        Me.Controls.Add(Me.PuB6)
        Me.Controls.Add(Me.PuB5)
        Me.Controls.Add(Me.PuB4)
        Me.Controls.Add(Me.PuB3)
        Me.Controls.Add(Me.PuB2)
        Me.Controls.Add(Me.PuB1)
        Me.Controls.Add(Me.Tb7)
        Me.Controls.Add(Me.Tb6)
        Me.Controls.Add(Me.Tb5)
        Me.Controls.Add(Me.Tb4)
        Me.Controls.Add(Me.Tb3)
        Me.Controls.Add(Me.Tb2)
        Me.Controls.Add(Me.Tb1)
        Me.Controls.Add(Me.PuT7)
        Me.Controls.Add(Me.PuT6)
        Me.Controls.Add(Me.PuT5)
        Me.Controls.Add(Me.PuT4)
        Me.Controls.Add(Me.PuT3)
        Me.Controls.Add(Me.PuT2)
        Me.Controls.Add(Me.PuT1)
        Me.Controls.Add(Me.LWedstrijdWeek)
        Me.Controls.Add(Me.Ts7)
        Me.Controls.Add(Me.Ts6)
        Me.Controls.Add(Me.Ts5)
        Me.Controls.Add(Me.Ts4)
        Me.Controls.Add(Me.Ts3)
        Me.Controls.Add(Me.Ts2)
        Me.Controls.Add(Me.Ts1)
        Me.Controls.Add(Me.Bezoekers)
        Me.Controls.Add(Me.Thuisploeg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog18"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Wedstrijdgegevens"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
