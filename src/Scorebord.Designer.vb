' Designer part of Scorebord: creates the board's controls and timers for a 1600 x 900 screen;
' Openform (Scorebord.BoardLayout.vb) rescales and repositions them to the real screen on Load.
Partial Class Scorebord

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.USBDetected = New System.Windows.Forms.Label()
        Me.Afsluiten = New System.Windows.Forms.Label()
        Me.Afsluitdetect = New System.Windows.Forms.Label()
        Me.Shield1 = New System.Windows.Forms.Label()
        Me.Shield2 = New System.Windows.Forms.Label()
        Me.Shield3 = New System.Windows.Forms.Label()
        Me.Shield4 = New System.Windows.Forms.Label()
        Me.NTMA = New System.Windows.Forms.Label()
        Me.NTMB = New System.Windows.Forms.Label()
        Me.NPA = New System.Windows.Forms.Label()
        Me.NPB = New System.Windows.Forms.Label()
        Me.BeginKnop = New System.Windows.Forms.Button()
        Me.ScBackup = New System.Windows.Forms.Label()
        Me.PTS1 = New BordLabel()
        Me.PTS2 = New BordLabel()
        Me.PTS3 = New BordLabel()
        Me.PTS4 = New BordLabel()
        Me.PTS5 = New BordLabel()
        Me.PBS1 = New BordLabel()
        Me.PBS2 = New BordLabel()
        Me.PBS3 = New BordLabel()
        Me.PBS4 = New BordLabel()
        Me.PBS5 = New BordLabel()
        Me.BPA = New BordLabel()
        Me.BRT = New BordLabel()
        Me.BPB = New BordLabel()
        Me.LEindpuntenA = New System.Windows.Forms.Label()
        Me.EindpuntenA = New System.Windows.Forms.Label()
        Me.LEindpuntenB = New System.Windows.Forms.Label()
        Me.EindpuntenB = New System.Windows.Forms.Label()
        Me.GemLA = New System.Windows.Forms.Label()
        Me.GemA = New System.Windows.Forms.Label()
        Me.GemLB = New System.Windows.Forms.Label()
        Me.GemB = New System.Windows.Forms.Label()
        Me.HSLA = New System.Windows.Forms.Label()
        Me.HSA = New System.Windows.Forms.Label()
        Me.HSLB = New System.Windows.Forms.Label()
        Me.HSB = New System.Windows.Forms.Label()
        Me.PNTLA = New System.Windows.Forms.Label()
        Me.BRTL = New System.Windows.Forms.Label()
        Me.PNTLB = New System.Windows.Forms.Label()
        Me.TSPLA = New System.Windows.Forms.Label()
        Me.TSPA = New BordLabel()
        Me.TSPLB = New System.Windows.Forms.Label()
        Me.TSPB = New BordLabel()
        Me.SPA = New System.Windows.Forms.Label()
        Me.SPB = New System.Windows.Forms.Label()
        Me.BlockTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TextViewTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MouseHideTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PlayTimer = New System.Windows.Forms.Timer(Me.components)
        Me.InputTimer = New System.Windows.Forms.Timer(Me.components)
        Me.KeyInTimer = New System.Windows.Forms.Timer(Me.components)
        Me.EnterTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'USBDetected
        '
        Me.USBDetected.BackColor = System.Drawing.Color.Yellow
        Me.USBDetected.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.USBDetected.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.USBDetected.ForeColor = System.Drawing.Color.Black
        Me.USBDetected.Location = New System.Drawing.Point(550, 300)
        Me.USBDetected.Name = "USBDetected"
        Me.USBDetected.Size = New System.Drawing.Size(500, 200)
        Me.USBDetected.Text = "Bezig USB-Apparaat te installeren"
        Me.USBDetected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.USBDetected.Visible = False
        '
        'Afsluiten
        '
        Me.Afsluiten.AutoSize = True
        Me.Afsluiten.BackColor = System.Drawing.Color.Aqua
        Me.Afsluiten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Afsluiten.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afsluiten.ForeColor = System.Drawing.Color.Black
        Me.Afsluiten.Location = New System.Drawing.Point(0, 874)
        Me.Afsluiten.Name = "Afsluiten"
        Me.Afsluiten.Text = "Afsluiten"
        Me.Afsluiten.Visible = False
        '
        'Afsluitdetect
        '
        Me.Afsluitdetect.BackColor = System.Drawing.Color.Black
        Me.Afsluitdetect.Location = New System.Drawing.Point(0, 890)
        Me.Afsluitdetect.Name = "Afsluitdetect"
        Me.Afsluitdetect.Size = New System.Drawing.Size(10, 10)
        '
        'Shield1
        '
        Me.Shield1.BackColor = System.Drawing.Color.Black
        Me.Shield1.Location = New System.Drawing.Point(348, 487)
        Me.Shield1.Name = "Shield1"
        Me.Shield1.Size = New System.Drawing.Size(120, 20)
        '
        'Shield2
        '
        Me.Shield2.BackColor = System.Drawing.Color.Black
        Me.Shield2.Location = New System.Drawing.Point(348, 687)
        Me.Shield2.Name = "Shield2"
        Me.Shield2.Size = New System.Drawing.Size(120, 20)
        '
        'Shield3
        '
        Me.Shield3.BackColor = System.Drawing.Color.Black
        Me.Shield3.Location = New System.Drawing.Point(1148, 487)
        Me.Shield3.Name = "Shield3"
        Me.Shield3.Size = New System.Drawing.Size(120, 20)
        '
        'Shield4
        '
        Me.Shield4.BackColor = System.Drawing.Color.Black
        Me.Shield4.Location = New System.Drawing.Point(1148, 687)
        Me.Shield4.Name = "Shield4"
        Me.Shield4.Size = New System.Drawing.Size(120, 20)
        '
        'NTMA
        '
        Me.NTMA.BackColor = System.Drawing.Color.Transparent
        Me.NTMA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTMA.ForeColor = System.Drawing.Color.Lime
        Me.NTMA.Location = New System.Drawing.Point(468, 487)
        Me.NTMA.Name = "NTMA"
        Me.NTMA.Size = New System.Drawing.Size(100, 147)
        Me.NTMA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NTMA.Visible = False
        '
        'NTMB
        '
        Me.NTMB.BackColor = System.Drawing.Color.Transparent
        Me.NTMB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTMB.ForeColor = System.Drawing.Color.Lime
        Me.NTMB.Location = New System.Drawing.Point(1268, 487)
        Me.NTMB.Name = "NTMB"
        Me.NTMB.Size = New System.Drawing.Size(100, 147)
        Me.NTMB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.NTMB.Visible = False
        '
        'NPA
        '
        Me.NPA.AutoSize = True
        Me.NPA.BackColor = System.Drawing.Color.White
        Me.NPA.Font = New System.Drawing.Font("Arial", 140.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NPA.ForeColor = System.Drawing.Color.Red
        Me.NPA.Location = New System.Drawing.Point(348, 487)
        Me.NPA.Name = "NPA"
        Me.NPA.Text = "0"
        '
        'NPB
        '
        Me.NPB.AutoSize = True
        Me.NPB.BackColor = System.Drawing.Color.Yellow
        Me.NPB.Font = New System.Drawing.Font("Arial", 140.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NPB.ForeColor = System.Drawing.Color.Red
        Me.NPB.Location = New System.Drawing.Point(1148, 487)
        Me.NPB.Name = "NPB"
        Me.NPB.Text = "0"
        '
        'BeginKnop
        '
        Me.BeginKnop.BackColor = System.Drawing.Color.Blue
        Me.BeginKnop.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BeginKnop.ForeColor = System.Drawing.Color.White
        Me.BeginKnop.Location = New System.Drawing.Point(20, 808)
        Me.BeginKnop.Name = "BeginKnop"
        Me.BeginKnop.Size = New System.Drawing.Size(260, 45)
        Me.BeginKnop.TabStop = False
        Me.BeginKnop.Text = "Naar beginpagina"
        Me.BeginKnop.UseVisualStyleBackColor = False
        Me.BeginKnop.Visible = False
        '
        'ScBackup
        '
        Me.ScBackup.BackColor = System.Drawing.Color.Red
        Me.ScBackup.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ScBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScBackup.ForeColor = System.Drawing.Color.White
        Me.ScBackup.Location = New System.Drawing.Point(20, 763)
        Me.ScBackup.Name = "ScBackup"
        Me.ScBackup.Size = New System.Drawing.Size(260, 45)
        Me.ScBackup.Text = "Geen backup apparaat"
        Me.ScBackup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PTS1
        '
        Me.PTS1.BackColor = System.Drawing.Color.Transparent
        Me.PTS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTS1.ForeColor = System.Drawing.Color.White
        Me.PTS1.Location = New System.Drawing.Point(0, 607)
        Me.PTS1.Name = "PTS1"
        Me.PTS1.Size = New System.Drawing.Size(150, 90)
        Me.PTS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PTS2
        '
        Me.PTS2.BackColor = System.Drawing.Color.Transparent
        Me.PTS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTS2.ForeColor = System.Drawing.Color.White
        Me.PTS2.Location = New System.Drawing.Point(0, 517)
        Me.PTS2.Name = "PTS2"
        Me.PTS2.Size = New System.Drawing.Size(150, 90)
        Me.PTS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PTS3
        '
        Me.PTS3.BackColor = System.Drawing.Color.Transparent
        Me.PTS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTS3.ForeColor = System.Drawing.Color.White
        Me.PTS3.Location = New System.Drawing.Point(0, 427)
        Me.PTS3.Name = "PTS3"
        Me.PTS3.Size = New System.Drawing.Size(150, 90)
        Me.PTS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PTS4
        '
        Me.PTS4.BackColor = System.Drawing.Color.Transparent
        Me.PTS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTS4.ForeColor = System.Drawing.Color.White
        Me.PTS4.Location = New System.Drawing.Point(0, 337)
        Me.PTS4.Name = "PTS4"
        Me.PTS4.Size = New System.Drawing.Size(150, 90)
        Me.PTS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PTS5
        '
        Me.PTS5.BackColor = System.Drawing.Color.Transparent
        Me.PTS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PTS5.ForeColor = System.Drawing.Color.White
        Me.PTS5.Location = New System.Drawing.Point(0, 247)
        Me.PTS5.Name = "PTS5"
        Me.PTS5.Size = New System.Drawing.Size(150, 90)
        Me.PTS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBS1
        '
        Me.PBS1.BackColor = System.Drawing.Color.Transparent
        Me.PBS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBS1.ForeColor = System.Drawing.Color.Yellow
        Me.PBS1.Location = New System.Drawing.Point(1450, 607)
        Me.PBS1.Name = "PBS1"
        Me.PBS1.Size = New System.Drawing.Size(150, 90)
        Me.PBS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBS2
        '
        Me.PBS2.BackColor = System.Drawing.Color.Transparent
        Me.PBS2.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBS2.ForeColor = System.Drawing.Color.Yellow
        Me.PBS2.Location = New System.Drawing.Point(1450, 517)
        Me.PBS2.Name = "PBS2"
        Me.PBS2.Size = New System.Drawing.Size(150, 90)
        Me.PBS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBS3
        '
        Me.PBS3.BackColor = System.Drawing.Color.Transparent
        Me.PBS3.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBS3.ForeColor = System.Drawing.Color.Yellow
        Me.PBS3.Location = New System.Drawing.Point(1450, 427)
        Me.PBS3.Name = "PBS3"
        Me.PBS3.Size = New System.Drawing.Size(150, 90)
        Me.PBS3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBS4
        '
        Me.PBS4.BackColor = System.Drawing.Color.Transparent
        Me.PBS4.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBS4.ForeColor = System.Drawing.Color.Yellow
        Me.PBS4.Location = New System.Drawing.Point(1450, 337)
        Me.PBS4.Name = "PBS4"
        Me.PBS4.Size = New System.Drawing.Size(150, 90)
        Me.PBS4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PBS5
        '
        Me.PBS5.BackColor = System.Drawing.Color.Transparent
        Me.PBS5.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBS5.ForeColor = System.Drawing.Color.Yellow
        Me.PBS5.Location = New System.Drawing.Point(1450, 247)
        Me.PBS5.Name = "PBS5"
        Me.PBS5.Size = New System.Drawing.Size(150, 90)
        Me.PBS5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BPA
        '
        Me.BPA.BackColor = System.Drawing.Color.Black
        Me.BPA.Font = New System.Drawing.Font("Arial", 140.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPA.ForeColor = System.Drawing.Color.White
        Me.BPA.Location = New System.Drawing.Point(215, 305)
        Me.BPA.Name = "BPA"
        Me.BPA.Size = New System.Drawing.Size(370, 177)
        Me.BPA.Text = "0"
        Me.BPA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BRT
        '
        Me.BRT.BackColor = System.Drawing.Color.Black
        Me.BRT.Font = New System.Drawing.Font("Arial", 140.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRT.ForeColor = System.Drawing.Color.White
        Me.BRT.Location = New System.Drawing.Point(615, 305)
        Me.BRT.Name = "BRT"
        Me.BRT.Size = New System.Drawing.Size(370, 177)
        Me.BRT.Text = "0"
        Me.BRT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BPB
        '
        Me.BPB.BackColor = System.Drawing.Color.Black
        Me.BPB.Font = New System.Drawing.Font("Arial", 140.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BPB.ForeColor = System.Drawing.Color.Yellow
        Me.BPB.Location = New System.Drawing.Point(1015, 305)
        Me.BPB.Name = "BPB"
        Me.BPB.Size = New System.Drawing.Size(370, 177)
        Me.BPB.Text = "0"
        Me.BPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LEindpuntenA
        '
        Me.LEindpuntenA.AutoSize = True
        Me.LEindpuntenA.BackColor = System.Drawing.Color.Transparent
        Me.LEindpuntenA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LEindpuntenA.ForeColor = System.Drawing.Color.White
        Me.LEindpuntenA.Location = New System.Drawing.Point(248, 587)
        Me.LEindpuntenA.Name = "LEindpuntenA"
        Me.LEindpuntenA.Text = "Eind:"
        Me.LEindpuntenA.Visible = False
        '
        'EindpuntenA
        '
        Me.EindpuntenA.AutoSize = True
        Me.EindpuntenA.BackColor = System.Drawing.Color.Transparent
        Me.EindpuntenA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EindpuntenA.ForeColor = System.Drawing.Color.White
        Me.EindpuntenA.Location = New System.Drawing.Point(500, 587)
        Me.EindpuntenA.Name = "EindpuntenA"
        Me.EindpuntenA.Text = "0"
        Me.EindpuntenA.Visible = False
        '
        'LEindpuntenB
        '
        Me.LEindpuntenB.AutoSize = True
        Me.LEindpuntenB.BackColor = System.Drawing.Color.Transparent
        Me.LEindpuntenB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LEindpuntenB.ForeColor = System.Drawing.Color.White
        Me.LEindpuntenB.Location = New System.Drawing.Point(1048, 587)
        Me.LEindpuntenB.Name = "LEindpuntenB"
        Me.LEindpuntenB.Text = "Eind:"
        Me.LEindpuntenB.Visible = False
        '
        'EindpuntenB
        '
        Me.EindpuntenB.AutoSize = True
        Me.EindpuntenB.BackColor = System.Drawing.Color.Transparent
        Me.EindpuntenB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EindpuntenB.ForeColor = System.Drawing.Color.Yellow
        Me.EindpuntenB.Location = New System.Drawing.Point(1300, 587)
        Me.EindpuntenB.Name = "EindpuntenB"
        Me.EindpuntenB.Text = "0"
        Me.EindpuntenB.Visible = False
        '
        'GemLA
        '
        Me.GemLA.AutoSize = True
        Me.GemLA.BackColor = System.Drawing.Color.Black
        Me.GemLA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GemLA.ForeColor = System.Drawing.Color.White
        Me.GemLA.Location = New System.Drawing.Point(265, 792)
        Me.GemLA.Name = "GemLA"
        Me.GemLA.Text = "Gem:"
        '
        'GemA
        '
        Me.GemA.AutoSize = True
        Me.GemA.BackColor = System.Drawing.Color.Black
        Me.GemA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GemA.ForeColor = System.Drawing.Color.White
        Me.GemA.Location = New System.Drawing.Point(500, 792)
        Me.GemA.Name = "GemA"
        Me.GemA.Text = "0"
        '
        'GemLB
        '
        Me.GemLB.AutoSize = True
        Me.GemLB.BackColor = System.Drawing.Color.Black
        Me.GemLB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GemLB.ForeColor = System.Drawing.Color.White
        Me.GemLB.Location = New System.Drawing.Point(1065, 792)
        Me.GemLB.Name = "GemLB"
        Me.GemLB.Text = "Gem:"
        '
        'GemB
        '
        Me.GemB.AutoSize = True
        Me.GemB.BackColor = System.Drawing.Color.Black
        Me.GemB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GemB.ForeColor = System.Drawing.Color.Yellow
        Me.GemB.Location = New System.Drawing.Point(1300, 792)
        Me.GemB.Name = "GemB"
        Me.GemB.Text = "0"
        '
        'HSLA
        '
        Me.HSLA.AutoSize = True
        Me.HSLA.BackColor = System.Drawing.Color.Black
        Me.HSLA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HSLA.ForeColor = System.Drawing.Color.White
        Me.HSLA.Location = New System.Drawing.Point(248, 697)
        Me.HSLA.Name = "HSLA"
        Me.HSLA.Text = "Serie:"
        '
        'HSA
        '
        Me.HSA.AutoSize = True
        Me.HSA.BackColor = System.Drawing.Color.Black
        Me.HSA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HSA.ForeColor = System.Drawing.Color.White
        Me.HSA.Location = New System.Drawing.Point(500, 697)
        Me.HSA.Name = "HSA"
        Me.HSA.Text = "0"
        '
        'HSLB
        '
        Me.HSLB.AutoSize = True
        Me.HSLB.BackColor = System.Drawing.Color.Black
        Me.HSLB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HSLB.ForeColor = System.Drawing.Color.White
        Me.HSLB.Location = New System.Drawing.Point(1048, 697)
        Me.HSLB.Name = "HSLB"
        Me.HSLB.Text = "Serie:"
        '
        'HSB
        '
        Me.HSB.AutoSize = True
        Me.HSB.BackColor = System.Drawing.Color.Black
        Me.HSB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HSB.ForeColor = System.Drawing.Color.Yellow
        Me.HSB.Location = New System.Drawing.Point(1300, 697)
        Me.HSB.Name = "HSB"
        Me.HSB.Text = "0"
        '
        'PNTLA
        '
        Me.PNTLA.AutoSize = True
        Me.PNTLA.BackColor = System.Drawing.Color.Black
        Me.PNTLA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PNTLA.ForeColor = System.Drawing.Color.White
        Me.PNTLA.Location = New System.Drawing.Point(248, 204)
        Me.PNTLA.Name = "PNTLA"
        Me.PNTLA.Text = "Punten"
        '
        'BRTL
        '
        Me.BRTL.AutoSize = True
        Me.BRTL.BackColor = System.Drawing.Color.Black
        Me.BRTL.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRTL.ForeColor = System.Drawing.Color.White
        Me.BRTL.Location = New System.Drawing.Point(685, 204)
        Me.BRTL.Name = "BRTL"
        Me.BRTL.Text = "Beurt"
        '
        'PNTLB
        '
        Me.PNTLB.AutoSize = True
        Me.PNTLB.BackColor = System.Drawing.Color.Black
        Me.PNTLB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PNTLB.ForeColor = System.Drawing.Color.White
        Me.PNTLB.Location = New System.Drawing.Point(1048, 204)
        Me.PNTLB.Name = "PNTLB"
        Me.PNTLB.Text = "Punten"
        '
        'TSPLA
        '
        Me.TSPLA.AutoSize = True
        Me.TSPLA.BackColor = System.Drawing.Color.Black
        Me.TSPLA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPLA.ForeColor = System.Drawing.Color.White
        Me.TSPLA.Location = New System.Drawing.Point(176, 111)
        Me.TSPLA.Name = "TSPLA"
        Me.TSPLA.Text = "Doel:"
        '
        'TSPA
        '
        Me.TSPA.BackColor = System.Drawing.Color.Black
        Me.TSPA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPA.ForeColor = System.Drawing.Color.White
        Me.TSPA.Location = New System.Drawing.Point(400, 111)
        Me.TSPA.Name = "TSPA"
        Me.TSPA.Size = New System.Drawing.Size(300, 120)
        Me.TSPA.Text = "0"
        Me.TSPA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSPLB
        '
        Me.TSPLB.AutoSize = True
        Me.TSPLB.BackColor = System.Drawing.Color.Black
        Me.TSPLB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPLB.ForeColor = System.Drawing.Color.White
        Me.TSPLB.Location = New System.Drawing.Point(976, 111)
        Me.TSPLB.Name = "TSPLB"
        Me.TSPLB.Text = "Doel:"
        '
        'TSPB
        '
        Me.TSPB.BackColor = System.Drawing.Color.Black
        Me.TSPB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPB.ForeColor = System.Drawing.Color.Yellow
        Me.TSPB.Location = New System.Drawing.Point(1200, 111)
        Me.TSPB.Name = "TSPB"
        Me.TSPB.Size = New System.Drawing.Size(300, 120)
        Me.TSPB.Text = "0"
        Me.TSPB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SPA
        '
        Me.SPA.AutoSize = True
        Me.SPA.BackColor = System.Drawing.Color.Black
        Me.SPA.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPA.ForeColor = System.Drawing.Color.White
        Me.SPA.Location = New System.Drawing.Point(212, 0)
        Me.SPA.Name = "SPA"
        Me.SPA.Text = "Speler A"
        '
        'SPB
        '
        Me.SPB.AutoSize = True
        Me.SPB.BackColor = System.Drawing.Color.Black
        Me.SPB.Font = New System.Drawing.Font("Arial", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPB.ForeColor = System.Drawing.Color.White
        Me.SPB.Location = New System.Drawing.Point(1012, 0)
        Me.SPB.Name = "SPB"
        Me.SPB.Text = "Speler B"
        '
        'BlockTimer
        '
        Me.BlockTimer.Interval = 300
        '
        'TextViewTimer
        '
        Me.TextViewTimer.Interval = 2000
        '
        'MouseHideTimer
        '
        Me.MouseHideTimer.Interval = 3000
        '
        'PlayTimer
        '
        Me.PlayTimer.Interval = 1000
        '
        'InputTimer
        '
        Me.InputTimer.Interval = 1000
        '
        'KeyInTimer
        '
        Me.KeyInTimer.Interval = 100
        '
        'EnterTimer
        '
        Me.EnterTimer.Interval = 1000
        '
        'Scorebord
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1600, 900)
        Me.ControlBox = False
        Me.Controls.Add(Me.USBDetected)
        Me.Controls.Add(Me.Afsluiten)
        Me.Controls.Add(Me.Afsluitdetect)
        Me.Controls.Add(Me.Shield1)
        Me.Controls.Add(Me.Shield2)
        Me.Controls.Add(Me.Shield3)
        Me.Controls.Add(Me.Shield4)
        Me.Controls.Add(Me.NTMA)
        Me.Controls.Add(Me.NTMB)
        Me.Controls.Add(Me.NPA)
        Me.Controls.Add(Me.NPB)
        Me.Controls.Add(Me.BeginKnop)
        Me.Controls.Add(Me.ScBackup)
        Me.Controls.Add(Me.PTS1)
        Me.Controls.Add(Me.PTS2)
        Me.Controls.Add(Me.PTS3)
        Me.Controls.Add(Me.PTS4)
        Me.Controls.Add(Me.PTS5)
        Me.Controls.Add(Me.PBS1)
        Me.Controls.Add(Me.PBS2)
        Me.Controls.Add(Me.PBS3)
        Me.Controls.Add(Me.PBS4)
        Me.Controls.Add(Me.PBS5)
        Me.Controls.Add(Me.BPA)
        Me.Controls.Add(Me.BRT)
        Me.Controls.Add(Me.BPB)
        Me.Controls.Add(Me.LEindpuntenA)
        Me.Controls.Add(Me.EindpuntenA)
        Me.Controls.Add(Me.LEindpuntenB)
        Me.Controls.Add(Me.EindpuntenB)
        Me.Controls.Add(Me.GemLA)
        Me.Controls.Add(Me.GemA)
        Me.Controls.Add(Me.GemLB)
        Me.Controls.Add(Me.GemB)
        Me.Controls.Add(Me.HSLA)
        Me.Controls.Add(Me.HSA)
        Me.Controls.Add(Me.HSLB)
        Me.Controls.Add(Me.HSB)
        Me.Controls.Add(Me.PNTLA)
        Me.Controls.Add(Me.BRTL)
        Me.Controls.Add(Me.PNTLB)
        Me.Controls.Add(Me.TSPLA)
        Me.Controls.Add(Me.TSPA)
        Me.Controls.Add(Me.TSPLB)
        Me.Controls.Add(Me.TSPB)
        Me.Controls.Add(Me.SPA)
        Me.Controls.Add(Me.SPB)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Scorebord"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Scorebord"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ' Mono's Label draws nothing when a line of text is taller than the label (StringFormatFlags.LineLimit);
    ' Openform gives the big number labels less height than their font, so under Mono these draw the line clipped,
    ' as Windows does.
    Friend Class BordLabel
        Inherits System.Windows.Forms.Label
        Private Shared ReadOnly OnMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not OnMono Then MyBase.OnPaint(e) : Return
            Dim a As Integer = CInt(TextAlign)
            Using sf As New StringFormat(StringFormatFlags.NoWrap), br As New SolidBrush(ForeColor)
                sf.Alignment = If((a And &H444) <> 0, StringAlignment.Far, If((a And &H222) <> 0, StringAlignment.Center, StringAlignment.Near))
                sf.LineAlignment = If(a >= &H100, StringAlignment.Far, If(a >= &H10, StringAlignment.Center, StringAlignment.Near))
                e.Graphics.DrawString(Text, Font, br, ClientRectangle, sf)
            End Using
        End Sub
    End Class

End Class
