Partial Class Form2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.USBDetected = New System.Windows.Forms.Label()
        Me.BackupLabel = New System.Windows.Forms.Label()
        Me.CloseLabel = New System.Windows.Forms.Label()
        Me.Afsluiten = New System.Windows.Forms.Label()
        Me.Nieuw = New System.Windows.Forms.Label()
        Me.EmailButton = New System.Windows.Forms.Label()
        Me.HelpKnop = New System.Windows.Forms.Label()
        Me.LLokaal = New System.Windows.Forms.Label()
        Me.Lokaal = New System.Windows.Forms.TextBox()
        Me.LWeek = New System.Windows.Forms.Label()
        Me.Week = New System.Windows.Forms.TextBox()
        Me.LAfdeling = New System.Windows.Forms.Label()
        Me.Afdeling = New System.Windows.Forms.TextBox()
        Me.LDatum = New System.Windows.Forms.Label()
        Me.Datum = New System.Windows.Forms.TextBox()
        Me.Thuisploeg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Bezoekers = New System.Windows.Forms.TextBox()
        Me.SPT1 = New System.Windows.Forms.TextBox()
        Me.TSPST1 = New System.Windows.Forms.TextBox()
        Me.SPT2 = New System.Windows.Forms.TextBox()
        Me.TSPST2 = New System.Windows.Forms.TextBox()
        Me.SPT3 = New System.Windows.Forms.TextBox()
        Me.TSPST3 = New System.Windows.Forms.TextBox()
        Me.SPT4 = New System.Windows.Forms.TextBox()
        Me.TSPST4 = New System.Windows.Forms.TextBox()
        Me.SPB1 = New System.Windows.Forms.TextBox()
        Me.TSPSB1 = New System.Windows.Forms.TextBox()
        Me.SPB2 = New System.Windows.Forms.TextBox()
        Me.TSPSB2 = New System.Windows.Forms.TextBox()
        Me.SPB3 = New System.Windows.Forms.TextBox()
        Me.TSPSB3 = New System.Windows.Forms.TextBox()
        Me.SPB4 = New System.Windows.Forms.TextBox()
        Me.TSPSB4 = New System.Windows.Forms.TextBox()
        Me.T1 = New System.Windows.Forms.PictureBox()
        Me.T2 = New System.Windows.Forms.PictureBox()
        Me.T3 = New System.Windows.Forms.PictureBox()
        Me.T4 = New System.Windows.Forms.PictureBox()
        Me.B1 = New System.Windows.Forms.PictureBox()
        Me.B2 = New System.Windows.Forms.PictureBox()
        Me.B3 = New System.Windows.Forms.PictureBox()
        Me.B4 = New System.Windows.Forms.PictureBox()
        Me.LThuisploeg = New System.Windows.Forms.Label()
        Me.LBezoekers = New System.Windows.Forms.Label()
        Me.W1 = New System.Windows.Forms.Button()
        Me.W2 = New System.Windows.Forms.Button()
        Me.W3 = New System.Windows.Forms.Button()
        Me.W4 = New System.Windows.Forms.Button()
        Me.Wedstrijdblad = New System.Windows.Forms.Button()
        Me.Backup = New System.Windows.Forms.Label()
        Me.Achter1 = New System.Windows.Forms.Label()
        Me.Achter2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.MouseOffTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DiskBackUpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TopmostTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PageLoadISReady = New System.Windows.Forms.Timer(Me.components)
        Me.EnterTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NoClick = New System.Windows.Forms.Timer(Me.components)
        CType(Me.T1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.B4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'USBDetected
        '
        Me.USBDetected.BackColor = System.Drawing.Color.Yellow
        Me.USBDetected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.USBDetected.Font = New System.Drawing.Font("Microsoft Sans Serif", 32.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USBDetected.ForeColor = System.Drawing.Color.Black
        Me.USBDetected.Location = New System.Drawing.Point(350, 300)
        Me.USBDetected.Name = "USBDetected"
        Me.USBDetected.Size = New System.Drawing.Size(900, 220)
        Me.USBDetected.Text = "Bezig USB-Apparaat te installeren"
        Me.USBDetected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.USBDetected.Visible = False
        '
        'BackupLabel
        '
        Me.BackupLabel.BackColor = System.Drawing.Color.Yellow
        Me.BackupLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BackupLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackupLabel.ForeColor = System.Drawing.Color.Black
        Me.BackupLabel.Location = New System.Drawing.Point(350, 450)
        Me.BackupLabel.Name = "BackupLabel"
        Me.BackupLabel.Size = New System.Drawing.Size(900, 160)
        Me.BackupLabel.Text = "Bezig wedstrijd backup te installeren"
        Me.BackupLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.BackupLabel.Visible = False
        '
        'CloseLabel
        '
        Me.CloseLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseLabel.Location = New System.Drawing.Point(0, 870)
        Me.CloseLabel.Name = "CloseLabel"
        Me.CloseLabel.Size = New System.Drawing.Size(60, 30)
        Me.CloseLabel.Text = ""
        Me.CloseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Afsluiten
        '
        Me.Afsluiten.BackColor = System.Drawing.Color.Red
        Me.Afsluiten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afsluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afsluiten.ForeColor = System.Drawing.Color.White
        Me.Afsluiten.Location = New System.Drawing.Point(0, 840)
        Me.Afsluiten.Name = "Afsluiten"
        Me.Afsluiten.Size = New System.Drawing.Size(220, 60)
        Me.Afsluiten.Text = "Afsluiten"
        Me.Afsluiten.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Afsluiten.Visible = False
        '
        'Nieuw
        '
        Me.Nieuw.BackColor = System.Drawing.Color.Gold
        Me.Nieuw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nieuw.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nieuw.ForeColor = System.Drawing.Color.Black
        Me.Nieuw.Location = New System.Drawing.Point(8, 7)
        Me.Nieuw.Name = "Nieuw"
        Me.Nieuw.Size = New System.Drawing.Size(170, 52)
        Me.Nieuw.Text = "Nieuw"
        Me.Nieuw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmailButton
        '
        Me.EmailButton.BackColor = System.Drawing.Color.Gold
        Me.EmailButton.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EmailButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailButton.ForeColor = System.Drawing.Color.Black
        Me.EmailButton.Location = New System.Drawing.Point(188, 7)
        Me.EmailButton.Name = "EmailButton"
        Me.EmailButton.Size = New System.Drawing.Size(170, 52)
        Me.EmailButton.Text = "Email"
        Me.EmailButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HelpKnop
        '
        Me.HelpKnop.BackColor = System.Drawing.Color.Gold
        Me.HelpKnop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HelpKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpKnop.ForeColor = System.Drawing.Color.Black
        Me.HelpKnop.Location = New System.Drawing.Point(8, 68)
        Me.HelpKnop.Name = "HelpKnop"
        Me.HelpKnop.Size = New System.Drawing.Size(170, 52)
        Me.HelpKnop.Text = "Help"
        Me.HelpKnop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LLokaal
        '
        Me.LLokaal.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLokaal.ForeColor = System.Drawing.Color.White
        Me.LLokaal.Location = New System.Drawing.Point(368, 8)
        Me.LLokaal.Name = "LLokaal"
        Me.LLokaal.Size = New System.Drawing.Size(130, 50)
        Me.LLokaal.Text = "Lokaal"
        Me.LLokaal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lokaal
        '
        Me.Lokaal.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lokaal.Location = New System.Drawing.Point(501, 7)
        Me.Lokaal.Name = "Lokaal"
        Me.Lokaal.TabIndex = 0
        Me.Lokaal.Width = 1089
        '
        'LWeek
        '
        Me.LWeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LWeek.ForeColor = System.Drawing.Color.White
        Me.LWeek.Location = New System.Drawing.Point(228, 70)
        Me.LWeek.Name = "LWeek"
        Me.LWeek.Size = New System.Drawing.Size(100, 50)
        Me.LWeek.Text = "Week"
        Me.LWeek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Week
        '
        Me.Week.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Week.Location = New System.Drawing.Point(338, 68)
        Me.Week.Name = "Week"
        Me.Week.MaxLength = 2
        Me.Week.TabIndex = 1
        Me.Week.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Week.Width = 80
        '
        'LAfdeling
        '
        Me.LAfdeling.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LAfdeling.ForeColor = System.Drawing.Color.White
        Me.LAfdeling.Location = New System.Drawing.Point(418, 70)
        Me.LAfdeling.Name = "LAfdeling"
        Me.LAfdeling.Size = New System.Drawing.Size(150, 50)
        Me.LAfdeling.Text = "Afdeling"
        Me.LAfdeling.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Afdeling
        '
        Me.Afdeling.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdeling.Location = New System.Drawing.Point(585, 68)
        Me.Afdeling.Name = "Afdeling"
        Me.Afdeling.TabIndex = 2
        Me.Afdeling.Width = 300
        '
        'LDatum
        '
        Me.LDatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDatum.ForeColor = System.Drawing.Color.White
        Me.LDatum.Location = New System.Drawing.Point(902, 70)
        Me.LDatum.Name = "LDatum"
        Me.LDatum.Size = New System.Drawing.Size(150, 50)
        Me.LDatum.Text = "Datum"
        Me.LDatum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Datum
        '
        Me.Datum.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum.Location = New System.Drawing.Point(1069, 68)
        Me.Datum.Name = "Datum"
        Me.Datum.TabIndex = 3
        Me.Datum.Width = 521
        '
        'Thuisploeg
        '
        Me.Thuisploeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuisploeg.Location = New System.Drawing.Point(722, 130)
        Me.Thuisploeg.Name = "Thuisploeg"
        Me.Thuisploeg.TabIndex = 4
        Me.Thuisploeg.Width = 410
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(1142, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 45)
        Me.Label2.Text = "-"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bezoekers
        '
        Me.Bezoekers.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezoekers.Location = New System.Drawing.Point(1172, 130)
        Me.Bezoekers.Name = "Bezoekers"
        Me.Bezoekers.TabIndex = 5
        Me.Bezoekers.Width = 410
        '
        'SPT1
        '
        Me.SPT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPT1.Location = New System.Drawing.Point(722, 200)
        Me.SPT1.Name = "SPT1"
        Me.SPT1.TabIndex = 6
        Me.SPT1.Width = 698
        '
        'TSPST1
        '
        Me.TSPST1.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPST1.Location = New System.Drawing.Point(1425, 200)
        Me.TSPST1.Name = "TSPST1"
        Me.TSPST1.MaxLength = 3
        Me.TSPST1.TabIndex = 7
        Me.TSPST1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPST1.Width = 160
        '
        'SPT2
        '
        Me.SPT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPT2.Location = New System.Drawing.Point(722, 278)
        Me.SPT2.Name = "SPT2"
        Me.SPT2.TabIndex = 8
        Me.SPT2.Width = 698
        '
        'TSPST2
        '
        Me.TSPST2.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPST2.Location = New System.Drawing.Point(1425, 278)
        Me.TSPST2.Name = "TSPST2"
        Me.TSPST2.MaxLength = 3
        Me.TSPST2.TabIndex = 9
        Me.TSPST2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPST2.Width = 160
        '
        'SPT3
        '
        Me.SPT3.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPT3.Location = New System.Drawing.Point(722, 356)
        Me.SPT3.Name = "SPT3"
        Me.SPT3.TabIndex = 10
        Me.SPT3.Width = 698
        '
        'TSPST3
        '
        Me.TSPST3.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPST3.Location = New System.Drawing.Point(1425, 356)
        Me.TSPST3.Name = "TSPST3"
        Me.TSPST3.MaxLength = 3
        Me.TSPST3.TabIndex = 11
        Me.TSPST3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPST3.Width = 160
        '
        'SPT4
        '
        Me.SPT4.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPT4.Location = New System.Drawing.Point(722, 434)
        Me.SPT4.Name = "SPT4"
        Me.SPT4.TabIndex = 12
        Me.SPT4.Width = 698
        '
        'TSPST4
        '
        Me.TSPST4.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPST4.Location = New System.Drawing.Point(1425, 434)
        Me.TSPST4.Name = "TSPST4"
        Me.TSPST4.MaxLength = 3
        Me.TSPST4.TabIndex = 13
        Me.TSPST4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPST4.Width = 160
        '
        'SPB1
        '
        Me.SPB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPB1.Location = New System.Drawing.Point(722, 540)
        Me.SPB1.Name = "SPB1"
        Me.SPB1.TabIndex = 14
        Me.SPB1.Width = 698
        '
        'TSPSB1
        '
        Me.TSPSB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSB1.Location = New System.Drawing.Point(1425, 540)
        Me.TSPSB1.Name = "TSPSB1"
        Me.TSPSB1.MaxLength = 3
        Me.TSPSB1.TabIndex = 15
        Me.TSPSB1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPSB1.Width = 160
        '
        'SPB2
        '
        Me.SPB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPB2.Location = New System.Drawing.Point(722, 618)
        Me.SPB2.Name = "SPB2"
        Me.SPB2.TabIndex = 16
        Me.SPB2.Width = 698
        '
        'TSPSB2
        '
        Me.TSPSB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSB2.Location = New System.Drawing.Point(1425, 618)
        Me.TSPSB2.Name = "TSPSB2"
        Me.TSPSB2.MaxLength = 3
        Me.TSPSB2.TabIndex = 17
        Me.TSPSB2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPSB2.Width = 160
        '
        'SPB3
        '
        Me.SPB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPB3.Location = New System.Drawing.Point(722, 696)
        Me.SPB3.Name = "SPB3"
        Me.SPB3.TabIndex = 18
        Me.SPB3.Width = 698
        '
        'TSPSB3
        '
        Me.TSPSB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSB3.Location = New System.Drawing.Point(1425, 696)
        Me.TSPSB3.Name = "TSPSB3"
        Me.TSPSB3.MaxLength = 3
        Me.TSPSB3.TabIndex = 19
        Me.TSPSB3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPSB3.Width = 160
        '
        'SPB4
        '
        Me.SPB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPB4.Location = New System.Drawing.Point(722, 774)
        Me.SPB4.Name = "SPB4"
        Me.SPB4.TabIndex = 20
        Me.SPB4.Width = 698
        '
        'TSPSB4
        '
        Me.TSPSB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 42.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSB4.Location = New System.Drawing.Point(1425, 774)
        Me.TSPSB4.Name = "TSPSB4"
        Me.TSPSB4.MaxLength = 3
        Me.TSPSB4.TabIndex = 21
        Me.TSPSB4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TSPSB4.Width = 160
        '
        'T1
        '
        Me.T1.BackColor = System.Drawing.Color.Yellow
        Me.T1.Location = New System.Drawing.Point(631, 200)
        Me.T1.Name = "T1"
        Me.T1.Size = New System.Drawing.Size(73, 73)
        Me.T1.Visible = False
        '
        'T2
        '
        Me.T2.BackColor = System.Drawing.Color.Yellow
        Me.T2.Location = New System.Drawing.Point(631, 278)
        Me.T2.Name = "T2"
        Me.T2.Size = New System.Drawing.Size(73, 73)
        Me.T2.Visible = False
        '
        'T3
        '
        Me.T3.BackColor = System.Drawing.Color.Yellow
        Me.T3.Location = New System.Drawing.Point(631, 356)
        Me.T3.Name = "T3"
        Me.T3.Size = New System.Drawing.Size(73, 73)
        Me.T3.Visible = False
        '
        'T4
        '
        Me.T4.BackColor = System.Drawing.Color.Yellow
        Me.T4.Location = New System.Drawing.Point(631, 434)
        Me.T4.Name = "T4"
        Me.T4.Size = New System.Drawing.Size(73, 73)
        Me.T4.Visible = False
        '
        'B1
        '
        Me.B1.BackColor = System.Drawing.Color.Yellow
        Me.B1.Location = New System.Drawing.Point(631, 540)
        Me.B1.Name = "B1"
        Me.B1.Size = New System.Drawing.Size(73, 73)
        Me.B1.Visible = False
        '
        'B2
        '
        Me.B2.BackColor = System.Drawing.Color.Yellow
        Me.B2.Location = New System.Drawing.Point(631, 618)
        Me.B2.Name = "B2"
        Me.B2.Size = New System.Drawing.Size(73, 73)
        Me.B2.Visible = False
        '
        'B3
        '
        Me.B3.BackColor = System.Drawing.Color.Yellow
        Me.B3.Location = New System.Drawing.Point(631, 696)
        Me.B3.Name = "B3"
        Me.B3.Size = New System.Drawing.Size(73, 73)
        Me.B3.Visible = False
        '
        'B4
        '
        Me.B4.BackColor = System.Drawing.Color.Yellow
        Me.B4.Location = New System.Drawing.Point(631, 774)
        Me.B4.Name = "B4"
        Me.B4.Size = New System.Drawing.Size(73, 73)
        Me.B4.Visible = False
        '
        'LThuisploeg
        '
        Me.LThuisploeg.BackColor = System.Drawing.Color.White
        Me.LThuisploeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LThuisploeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LThuisploeg.ForeColor = System.Drawing.Color.Black
        Me.LThuisploeg.Location = New System.Drawing.Point(8, 200)
        Me.LThuisploeg.Name = "LThuisploeg"
        Me.LThuisploeg.Size = New System.Drawing.Size(210, 50)
        Me.LThuisploeg.Text = "Thuisploeg"
        Me.LThuisploeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LBezoekers
        '
        Me.LBezoekers.BackColor = System.Drawing.Color.White
        Me.LBezoekers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBezoekers.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBezoekers.ForeColor = System.Drawing.Color.Black
        Me.LBezoekers.Location = New System.Drawing.Point(8, 540)
        Me.LBezoekers.Name = "LBezoekers"
        Me.LBezoekers.Size = New System.Drawing.Size(210, 50)
        Me.LBezoekers.Text = "Bezoekers"
        Me.LBezoekers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'W1
        '
        Me.W1.BackColor = System.Drawing.Color.GhostWhite
        Me.W1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W1.ForeColor = System.Drawing.Color.Black
        Me.W1.Location = New System.Drawing.Point(360, 252)
        Me.W1.Name = "W1"
        Me.W1.Size = New System.Drawing.Size(250, 90)
        Me.W1.TabStop = False
        Me.W1.Text = "Wedstrijd 1"
        Me.W1.UseVisualStyleBackColor = False
        '
        'W2
        '
        Me.W2.BackColor = System.Drawing.Color.GhostWhite
        Me.W2.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W2.ForeColor = System.Drawing.Color.Black
        Me.W2.Location = New System.Drawing.Point(360, 360)
        Me.W2.Name = "W2"
        Me.W2.Size = New System.Drawing.Size(250, 90)
        Me.W2.TabStop = False
        Me.W2.Text = "Wedstrijd 2"
        Me.W2.UseVisualStyleBackColor = False
        '
        'W3
        '
        Me.W3.BackColor = System.Drawing.Color.GhostWhite
        Me.W3.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W3.ForeColor = System.Drawing.Color.Black
        Me.W3.Location = New System.Drawing.Point(360, 468)
        Me.W3.Name = "W3"
        Me.W3.Size = New System.Drawing.Size(250, 90)
        Me.W3.TabStop = False
        Me.W3.Text = "Wedstrijd 3"
        Me.W3.UseVisualStyleBackColor = False
        '
        'W4
        '
        Me.W4.BackColor = System.Drawing.Color.GhostWhite
        Me.W4.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.W4.ForeColor = System.Drawing.Color.Black
        Me.W4.Location = New System.Drawing.Point(360, 576)
        Me.W4.Name = "W4"
        Me.W4.Size = New System.Drawing.Size(250, 90)
        Me.W4.TabStop = False
        Me.W4.Text = "Wedstrijd 4"
        Me.W4.UseVisualStyleBackColor = False
        '
        'Wedstrijdblad
        '
        Me.Wedstrijdblad.BackColor = System.Drawing.Color.DarkGreen
        Me.Wedstrijdblad.Enabled = False
        Me.Wedstrijdblad.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wedstrijdblad.ForeColor = System.Drawing.Color.Black
        Me.Wedstrijdblad.Location = New System.Drawing.Point(360, 747)
        Me.Wedstrijdblad.Name = "Wedstrijdblad"
        Me.Wedstrijdblad.Size = New System.Drawing.Size(250, 95)
        Me.Wedstrijdblad.TabStop = False
        Me.Wedstrijdblad.Text = "Wedstrijdblad"
        Me.Wedstrijdblad.UseVisualStyleBackColor = False
        '
        'Backup
        '
        Me.Backup.BackColor = System.Drawing.Color.Red
        Me.Backup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Backup.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Backup.ForeColor = System.Drawing.Color.White
        Me.Backup.Location = New System.Drawing.Point(345, 190)
        Me.Backup.Name = "Backup"
        Me.Backup.Size = New System.Drawing.Size(280, 44)
        Me.Backup.Text = "Geen backup apparaat"
        Me.Backup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Backup.Visible = False
        '
        'Achter1
        '
        Me.Achter1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Achter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Achter1.Location = New System.Drawing.Point(712, 190)
        Me.Achter1.Name = "Achter1"
        Me.Achter1.Size = New System.Drawing.Size(880, 327)
        Me.Achter1.Text = ""
        Me.Achter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Achter2
        '
        Me.Achter2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Achter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Achter2.Location = New System.Drawing.Point(712, 530)
        Me.Achter2.Name = "Achter2"
        Me.Achter2.Size = New System.Drawing.Size(880, 327)
        Me.Achter2.Text = ""
        Me.Achter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Location = New System.Drawing.Point(345, 234)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(280, 623)
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 100
        '
        'Timer4
        '
        Me.Timer4.Interval = 3000
        '
        'Timer5
        '
        Me.Timer5.Interval = 3000
        '
        'MouseOffTimer
        '
        Me.MouseOffTimer.Interval = 1500
        '
        'DiskBackUpTimer
        '
        Me.DiskBackUpTimer.Interval = 1000
        '
        'TopmostTimer
        '
        Me.TopmostTimer.Interval = 2000
        '
        'PageLoadISReady
        '
        Me.PageLoadISReady.Interval = 500
        '
        'EnterTimer
        '
        Me.EnterTimer.Interval = 100
        '
        'NoClick
        '
        Me.NoClick.Interval = 1000
        '
        'Form2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DarkBlue
        Me.ClientSize = New System.Drawing.Size(1600, 900)
        Me.ControlBox = False
        Me.Controls.Add(Me.USBDetected)
        Me.Controls.Add(Me.BackupLabel)
        Me.Controls.Add(Me.CloseLabel)
        Me.Controls.Add(Me.Afsluiten)
        Me.Controls.Add(Me.Nieuw)
        Me.Controls.Add(Me.EmailButton)
        Me.Controls.Add(Me.HelpKnop)
        Me.Controls.Add(Me.LLokaal)
        Me.Controls.Add(Me.Lokaal)
        Me.Controls.Add(Me.LWeek)
        Me.Controls.Add(Me.Week)
        Me.Controls.Add(Me.LAfdeling)
        Me.Controls.Add(Me.Afdeling)
        Me.Controls.Add(Me.LDatum)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Thuisploeg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Bezoekers)
        Me.Controls.Add(Me.SPT1)
        Me.Controls.Add(Me.TSPST1)
        Me.Controls.Add(Me.SPT2)
        Me.Controls.Add(Me.TSPST2)
        Me.Controls.Add(Me.SPT3)
        Me.Controls.Add(Me.TSPST3)
        Me.Controls.Add(Me.SPT4)
        Me.Controls.Add(Me.TSPST4)
        Me.Controls.Add(Me.SPB1)
        Me.Controls.Add(Me.TSPSB1)
        Me.Controls.Add(Me.SPB2)
        Me.Controls.Add(Me.TSPSB2)
        Me.Controls.Add(Me.SPB3)
        Me.Controls.Add(Me.TSPSB3)
        Me.Controls.Add(Me.SPB4)
        Me.Controls.Add(Me.TSPSB4)
        Me.Controls.Add(Me.T1)
        Me.Controls.Add(Me.T2)
        Me.Controls.Add(Me.T3)
        Me.Controls.Add(Me.T4)
        Me.Controls.Add(Me.B1)
        Me.Controls.Add(Me.B2)
        Me.Controls.Add(Me.B3)
        Me.Controls.Add(Me.B4)
        Me.Controls.Add(Me.LThuisploeg)
        Me.Controls.Add(Me.LBezoekers)
        Me.Controls.Add(Me.W1)
        Me.Controls.Add(Me.W2)
        Me.Controls.Add(Me.W3)
        Me.Controls.Add(Me.W4)
        Me.Controls.Add(Me.Wedstrijdblad)
        Me.Controls.Add(Me.Backup)
        Me.Controls.Add(Me.Achter1)
        Me.Controls.Add(Me.Achter2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Scorebord ZALDEREN"
        CType(Me.T1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.B4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Timer1 As Timer
    Friend WithEvents Afdeling As TextBox
    Friend WithEvents LAfdeling As Label
    Friend WithEvents USBDetected As Label
    Friend WithEvents B1 As PictureBox
    Friend WithEvents B2 As PictureBox
    Friend WithEvents B3 As PictureBox
    Friend WithEvents B4 As PictureBox
    Friend WithEvents T2 As PictureBox
    Friend WithEvents T3 As PictureBox
    Friend WithEvents T4 As PictureBox
    Friend WithEvents T1 As PictureBox
    Friend WithEvents BackupLabel As Label
    Friend WithEvents CloseLabel As Label
    Friend WithEvents Afsluiten As Label
    Friend WithEvents LBezoekers As Label
    Friend WithEvents LThuisploeg As Label
    Friend WithEvents SPT4 As TextBox
    Friend WithEvents TSPST1 As TextBox
    Friend WithEvents SPT1 As TextBox
    Friend WithEvents Timer4 As Timer
    Friend WithEvents Timer5 As Timer
    Friend WithEvents SPB4 As TextBox
    Friend WithEvents SPB3 As TextBox
    Friend WithEvents SPB2 As TextBox
    Friend WithEvents SPB1 As TextBox
    Friend WithEvents SPT3 As TextBox
    Friend WithEvents SPT2 As TextBox
    Friend WithEvents Timer2 As Timer
    Friend WithEvents MouseOffTimer As Timer
    Friend WithEvents TSPSB4 As TextBox
    Friend WithEvents TSPST4 As TextBox
    Friend WithEvents Week As TextBox
    Friend WithEvents LWeek As Label
End Class
