Partial Class Form4
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form4))
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Smalwit = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.LText2 = New System.Windows.Forms.Label()
        Me.LText1 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.HandtekeningB = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.HandtekeningT = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Opmerking = New System.Windows.Forms.Label()
        Me.TotPntPlusExtrB = New System.Windows.Forms.Label()
        Me.LTotaal = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.TotPntPlusExtrA = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LTotaalA = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.ExPntB = New System.Windows.Forms.Label()
        Me.TotPntB = New System.Windows.Forms.Label()
        Me.TotTSPB = New System.Windows.Forms.Label()
        Me.LTotalenB = New System.Windows.Forms.Label()
        Me.ExPntA = New System.Windows.Forms.Label()
        Me.TotPntA = New System.Windows.Forms.Label()
        Me.TotTSPT = New System.Windows.Forms.Label()
        Me.LTotalenT = New System.Windows.Forms.Label()
        Me.LCijfer4B = New System.Windows.Forms.Label()
        Me.ExPnt4B = New System.Windows.Forms.Label()
        Me.Pnt4B = New System.Windows.Forms.Label()
        Me.HR4B = New System.Windows.Forms.Label()
        Me.Brt4B = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Bils4B = New System.Windows.Forms.Label()
        Me.TSP4B = New System.Windows.Forms.Label()
        Me.NaamSp4B = New System.Windows.Forms.Label()
        Me.LCijfer4T = New System.Windows.Forms.Label()
        Me.ExPnt4A = New System.Windows.Forms.Label()
        Me.Pnt4A = New System.Windows.Forms.Label()
        Me.HR4A = New System.Windows.Forms.Label()
        Me.Brt4A = New System.Windows.Forms.Label()
        Me.Bils4A = New System.Windows.Forms.Label()
        Me.TSP4T = New System.Windows.Forms.Label()
        Me.NaamSp4T = New System.Windows.Forms.Label()
        Me.LCijfer3B = New System.Windows.Forms.Label()
        Me.ExPnt3B = New System.Windows.Forms.Label()
        Me.Pnt3B = New System.Windows.Forms.Label()
        Me.HR3B = New System.Windows.Forms.Label()
        Me.Brt3B = New System.Windows.Forms.Label()
        Me.Bils3B = New System.Windows.Forms.Label()
        Me.TSP3B = New System.Windows.Forms.Label()
        Me.NaamSp3B = New System.Windows.Forms.Label()
        Me.LCijfer3T = New System.Windows.Forms.Label()
        Me.ExPnt3A = New System.Windows.Forms.Label()
        Me.Pnt3A = New System.Windows.Forms.Label()
        Me.HR3A = New System.Windows.Forms.Label()
        Me.Brt3A = New System.Windows.Forms.Label()
        Me.Bils3A = New System.Windows.Forms.Label()
        Me.TSP3T = New System.Windows.Forms.Label()
        Me.NaamSp3T = New System.Windows.Forms.Label()
        Me.LCijfer2B = New System.Windows.Forms.Label()
        Me.ExPnt2B = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Pnt2B = New System.Windows.Forms.Label()
        Me.HR2B = New System.Windows.Forms.Label()
        Me.Brt2B = New System.Windows.Forms.Label()
        Me.Bils2B = New System.Windows.Forms.Label()
        Me.TSP2B = New System.Windows.Forms.Label()
        Me.NaamSp2B = New System.Windows.Forms.Label()
        Me.LCijfer2T = New System.Windows.Forms.Label()
        Me.ExPnt2A = New System.Windows.Forms.Label()
        Me.Pnt2A = New System.Windows.Forms.Label()
        Me.HR2A = New System.Windows.Forms.Label()
        Me.Brt2A = New System.Windows.Forms.Label()
        Me.Bils2A = New System.Windows.Forms.Label()
        Me.TSP2T = New System.Windows.Forms.Label()
        Me.NaamSp2T = New System.Windows.Forms.Label()
        Me.LCijfer1B = New System.Windows.Forms.Label()
        Me.ExPnt1B = New System.Windows.Forms.Label()
        Me.Pnt1B = New System.Windows.Forms.Label()
        Me.HR1B = New System.Windows.Forms.Label()
        Me.Brt1B = New System.Windows.Forms.Label()
        Me.Bils1B = New System.Windows.Forms.Label()
        Me.TSP1B = New System.Windows.Forms.Label()
        Me.NaamSp1B = New System.Windows.Forms.Label()
        Me.LCijfer1T = New System.Windows.Forms.Label()
        Me.ExPnt1A = New System.Windows.Forms.Label()
        Me.Pnt1A = New System.Windows.Forms.Label()
        Me.HR1A = New System.Windows.Forms.Label()
        Me.Brt1A = New System.Windows.Forms.Label()
        Me.Bils1A = New System.Windows.Forms.Label()
        Me.TSP1T = New System.Windows.Forms.Label()
        Me.NaamSp1T = New System.Windows.Forms.Label()
        Me.LBilsB = New System.Windows.Forms.Label()
        Me.LExPuntenB = New System.Windows.Forms.Label()
        Me.LPuntenB = New System.Windows.Forms.Label()
        Me.LHRB = New System.Windows.Forms.Label()
        Me.LBRTB = New System.Windows.Forms.Label()
        Me.LTSPB = New System.Windows.Forms.Label()
        Me.LNaamB = New System.Windows.Forms.Label()
        Me.LBilsT = New System.Windows.Forms.Label()
        Me.LExPuntenT = New System.Windows.Forms.Label()
        Me.LPuntenT = New System.Windows.Forms.Label()
        Me.LHRT = New System.Windows.Forms.Label()
        Me.LBRTT = New System.Windows.Forms.Label()
        Me.LTSPT = New System.Windows.Forms.Label()
        Me.LNaamT = New System.Windows.Forms.Label()
        Me.Bezoekploeg = New System.Windows.Forms.Label()
        Me.Thuisploeg = New System.Windows.Forms.Label()
        Me.Afdeling = New System.Windows.Forms.Label()
        Me.Week = New System.Windows.Forms.Label()
        Me.Datum = New System.Windows.Forms.Label()
        Me.Lokaal = New System.Windows.Forms.Label()
        Me.Samenvating = New System.Windows.Forms.Label()
        Me.WitOnder = New System.Windows.Forms.Label()
        Me.Zwart2 = New System.Windows.Forms.Label()
        Me.Zwart3 = New System.Windows.Forms.Label()
        Me.Wit = New System.Windows.Forms.Label()
        Me.Zwart = New System.Windows.Forms.Label()
        Me.PrintTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.EmailConfigButton = New System.Windows.Forms.Button()
        Me.Ontvangers = New System.Windows.Forms.Label()
        Me.EmailAdressen = New System.Windows.Forms.RichTextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PrintColor = New System.Windows.Forms.Label()
        Me.Knippertimer = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDubbel = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1225, 543)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(347, 97)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "Uitslag opslaan"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label113
        '
        Me.Label113.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label113.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label113.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label113.Location = New System.Drawing.Point(591, 511)
        Me.Label113.Margin = New System.Windows.Forms.Padding(2)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(7, 48)
        Me.Label113.TabIndex = 123
        Me.Label113.Text = "l"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Smalwit
        '
        Me.Smalwit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Smalwit.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Smalwit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Smalwit.Location = New System.Drawing.Point(592, 72)
        Me.Smalwit.Margin = New System.Windows.Forms.Padding(2)
        Me.Smalwit.Name = "Smalwit"
        Me.Smalwit.Padding = New System.Windows.Forms.Padding(3)
        Me.Smalwit.Size = New System.Drawing.Size(5, 261)
        Me.Smalwit.TabIndex = 121
        Me.Smalwit.Text = "l"
        Me.Smalwit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(460, 642)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(270, 170)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 119
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(893, 643)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(270, 170)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 118
        Me.PictureBox3.TabStop = False
        '
        'LText2
        '
        Me.LText2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LText2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LText2.Location = New System.Drawing.Point(3, 587)
        Me.LText2.Margin = New System.Windows.Forms.Padding(0)
        Me.LText2.Name = "LText2"
        Me.LText2.Size = New System.Drawing.Size(1182, 26)
        Me.LText2.TabIndex = 114
        Me.LText2.Text = "Text2"
        Me.LText2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LText1
        '
        Me.LText1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LText1.Font = New System.Drawing.Font("Times New Roman", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LText1.Location = New System.Drawing.Point(3, 561)
        Me.LText1.Margin = New System.Windows.Forms.Padding(0)
        Me.LText1.Name = "LText1"
        Me.LText1.Size = New System.Drawing.Size(1182, 26)
        Me.LText1.TabIndex = 113
        Me.LText1.Text = "Text1"
        Me.LText1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label105.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.Location = New System.Drawing.Point(604, 533)
        Me.Label105.Margin = New System.Windows.Forms.Padding(0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(199, 22)
        Me.Label105.TabIndex = 112
        Me.Label105.Text = "Handtekening Ploegkapitein"
        '
        'HandtekeningB
        '
        Me.HandtekeningB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HandtekeningB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HandtekeningB.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HandtekeningB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HandtekeningB.Location = New System.Drawing.Point(599, 511)
        Me.HandtekeningB.Margin = New System.Windows.Forms.Padding(2)
        Me.HandtekeningB.Name = "HandtekeningB"
        Me.HandtekeningB.Padding = New System.Windows.Forms.Padding(55, 3, 0, 0)
        Me.HandtekeningB.Size = New System.Drawing.Size(587, 48)
        Me.HandtekeningB.TabIndex = 111
        Me.HandtekeningB.Text = "Voor Akkoord"
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label104.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(8, 533)
        Me.Label104.Margin = New System.Windows.Forms.Padding(0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(199, 22)
        Me.Label104.TabIndex = 110
        Me.Label104.Text = "Handtekening Ploegkapitein"
        '
        'HandtekeningT
        '
        Me.HandtekeningT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HandtekeningT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HandtekeningT.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HandtekeningT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HandtekeningT.Location = New System.Drawing.Point(2, 511)
        Me.HandtekeningT.Margin = New System.Windows.Forms.Padding(2)
        Me.HandtekeningT.Name = "HandtekeningT"
        Me.HandtekeningT.Padding = New System.Windows.Forms.Padding(55, 3, 0, 0)
        Me.HandtekeningT.Size = New System.Drawing.Size(588, 48)
        Me.HandtekeningT.TabIndex = 109
        Me.HandtekeningT.Text = "Voor Akkoord"
        '
        'Label102
        '
        Me.Label102.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label102.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(473, 355)
        Me.Label102.Margin = New System.Windows.Forms.Padding(2)
        Me.Label102.Name = "Label102"
        Me.Label102.Padding = New System.Windows.Forms.Padding(2)
        Me.Label102.Size = New System.Drawing.Size(242, 28)
        Me.Label102.TabIndex = 108
        Me.Label102.Text = "OPMERKINGEN"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Opmerking
        '
        Me.Opmerking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Opmerking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Opmerking.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Opmerking.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Opmerking.Location = New System.Drawing.Point(2, 389)
        Me.Opmerking.Margin = New System.Windows.Forms.Padding(2)
        Me.Opmerking.Name = "Opmerking"
        Me.Opmerking.Padding = New System.Windows.Forms.Padding(2)
        Me.Opmerking.Size = New System.Drawing.Size(1184, 121)
        Me.Opmerking.TabIndex = 107
        Me.Opmerking.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TotPntPlusExtrB
        '
        Me.TotPntPlusExtrB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotPntPlusExtrB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TotPntPlusExtrB.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotPntPlusExtrB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TotPntPlusExtrB.Location = New System.Drawing.Point(1056, 317)
        Me.TotPntPlusExtrB.Margin = New System.Windows.Forms.Padding(2)
        Me.TotPntPlusExtrB.Name = "TotPntPlusExtrB"
        Me.TotPntPlusExtrB.Padding = New System.Windows.Forms.Padding(2)
        Me.TotPntPlusExtrB.Size = New System.Drawing.Size(130, 32)
        Me.TotPntPlusExtrB.TabIndex = 106
        Me.TotPntPlusExtrB.Text = "88,88"
        Me.TotPntPlusExtrB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LTotaal
        '
        Me.LTotaal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTotaal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTotaal.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTotaal.Location = New System.Drawing.Point(959, 317)
        Me.LTotaal.Margin = New System.Windows.Forms.Padding(2)
        Me.LTotaal.Name = "LTotaal"
        Me.LTotaal.Padding = New System.Windows.Forms.Padding(2)
        Me.LTotaal.Size = New System.Drawing.Size(96, 32)
        Me.LTotaal.TabIndex = 105
        Me.LTotaal.Text = "TOTAAL"
        Me.LTotaal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PrintDocument1
        '
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label100.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label100.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label100.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.Location = New System.Drawing.Point(911, 284)
        Me.Label100.Margin = New System.Windows.Forms.Padding(2)
        Me.Label100.Name = "Label100"
        Me.Label100.Padding = New System.Windows.Forms.Padding(2)
        Me.Label100.Size = New System.Drawing.Size(144, 32)
        Me.Label100.TabIndex = 104
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotPntPlusExtrA
        '
        Me.TotPntPlusExtrA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotPntPlusExtrA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TotPntPlusExtrA.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotPntPlusExtrA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TotPntPlusExtrA.Location = New System.Drawing.Point(460, 317)
        Me.TotPntPlusExtrA.Margin = New System.Windows.Forms.Padding(2)
        Me.TotPntPlusExtrA.Name = "TotPntPlusExtrA"
        Me.TotPntPlusExtrA.Padding = New System.Windows.Forms.Padding(2)
        Me.TotPntPlusExtrA.Size = New System.Drawing.Size(130, 32)
        Me.TotPntPlusExtrA.TabIndex = 103
        Me.TotPntPlusExtrA.Text = "88,88"
        Me.TotPntPlusExtrA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Lime
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1225, 10)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(347, 103)
        Me.Button4.TabIndex = 9
        Me.Button4.Text = "Uitslag afdrukken"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1225, 755)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(347, 95)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Terug naar beginpagina"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LTotaalA
        '
        Me.LTotaalA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTotaalA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTotaalA.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTotaalA.Location = New System.Drawing.Point(363, 317)
        Me.LTotaalA.Margin = New System.Windows.Forms.Padding(2)
        Me.LTotaalA.Name = "LTotaalA"
        Me.LTotaalA.Padding = New System.Windows.Forms.Padding(2)
        Me.LTotaalA.Size = New System.Drawing.Size(96, 32)
        Me.LTotaalA.TabIndex = 102
        Me.LTotaalA.Text = "TOTAAL"
        Me.LTotaalA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Label95.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label95.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label95.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.Location = New System.Drawing.Point(314, 284)
        Me.Label95.Margin = New System.Windows.Forms.Padding(2)
        Me.Label95.Name = "Label95"
        Me.Label95.Padding = New System.Windows.Forms.Padding(2)
        Me.Label95.Size = New System.Drawing.Size(145, 32)
        Me.Label95.TabIndex = 101
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPntB
        '
        Me.ExPntB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPntB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPntB.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPntB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPntB.Location = New System.Drawing.Point(1121, 284)
        Me.ExPntB.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPntB.Name = "ExPntB"
        Me.ExPntB.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPntB.Size = New System.Drawing.Size(65, 32)
        Me.ExPntB.TabIndex = 99
        Me.ExPntB.Text = "88,88"
        Me.ExPntB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotPntB
        '
        Me.TotPntB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotPntB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TotPntB.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotPntB.Location = New System.Drawing.Point(1056, 284)
        Me.TotPntB.Margin = New System.Windows.Forms.Padding(2)
        Me.TotPntB.Name = "TotPntB"
        Me.TotPntB.Padding = New System.Windows.Forms.Padding(2)
        Me.TotPntB.Size = New System.Drawing.Size(65, 32)
        Me.TotPntB.TabIndex = 98
        Me.TotPntB.Text = "800"
        Me.TotPntB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotTSPB
        '
        Me.TotTSPB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotTSPB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TotTSPB.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotTSPB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TotTSPB.Location = New System.Drawing.Point(861, 284)
        Me.TotTSPB.Margin = New System.Windows.Forms.Padding(2)
        Me.TotTSPB.Name = "TotTSPB"
        Me.TotTSPB.Padding = New System.Windows.Forms.Padding(2)
        Me.TotTSPB.Size = New System.Drawing.Size(49, 32)
        Me.TotTSPB.TabIndex = 94
        Me.TotTSPB.Text = "800"
        Me.TotTSPB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LTotalenB
        '
        Me.LTotalenB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTotalenB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTotalenB.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTotalenB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LTotalenB.Location = New System.Drawing.Point(599, 284)
        Me.LTotalenB.Margin = New System.Windows.Forms.Padding(2)
        Me.LTotalenB.Name = "LTotalenB"
        Me.LTotalenB.Padding = New System.Windows.Forms.Padding(2)
        Me.LTotalenB.Size = New System.Drawing.Size(261, 32)
        Me.LTotalenB.TabIndex = 93
        Me.LTotalenB.Text = "TOTALEN"
        Me.LTotalenB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ExPntA
        '
        Me.ExPntA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPntA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPntA.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPntA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPntA.Location = New System.Drawing.Point(525, 284)
        Me.ExPntA.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPntA.Name = "ExPntA"
        Me.ExPntA.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPntA.Size = New System.Drawing.Size(65, 32)
        Me.ExPntA.TabIndex = 91
        Me.ExPntA.Text = "88,88"
        Me.ExPntA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotPntA
        '
        Me.TotPntA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotPntA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TotPntA.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotPntA.Location = New System.Drawing.Point(460, 284)
        Me.TotPntA.Margin = New System.Windows.Forms.Padding(2)
        Me.TotPntA.Name = "TotPntA"
        Me.TotPntA.Padding = New System.Windows.Forms.Padding(2)
        Me.TotPntA.Size = New System.Drawing.Size(65, 32)
        Me.TotPntA.TabIndex = 90
        Me.TotPntA.Text = "800"
        Me.TotPntA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TotTSPT
        '
        Me.TotTSPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TotTSPT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TotTSPT.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TotTSPT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TotTSPT.Location = New System.Drawing.Point(265, 284)
        Me.TotTSPT.Margin = New System.Windows.Forms.Padding(2)
        Me.TotTSPT.Name = "TotTSPT"
        Me.TotTSPT.Padding = New System.Windows.Forms.Padding(2)
        Me.TotTSPT.Size = New System.Drawing.Size(48, 32)
        Me.TotTSPT.TabIndex = 86
        Me.TotTSPT.Text = "800"
        Me.TotTSPT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LTotalenT
        '
        Me.LTotalenT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTotalenT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTotalenT.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTotalenT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LTotalenT.Location = New System.Drawing.Point(2, 284)
        Me.LTotalenT.Margin = New System.Windows.Forms.Padding(2)
        Me.LTotalenT.Name = "LTotalenT"
        Me.LTotalenT.Padding = New System.Windows.Forms.Padding(2)
        Me.LTotalenT.Size = New System.Drawing.Size(262, 32)
        Me.LTotalenT.TabIndex = 85
        Me.LTotalenT.Text = "TOTALEN"
        Me.LTotalenT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LCijfer4B
        '
        Me.LCijfer4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer4B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer4B.Location = New System.Drawing.Point(599, 251)
        Me.LCijfer4B.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer4B.Name = "LCijfer4B"
        Me.LCijfer4B.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer4B.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer4B.TabIndex = 84
        Me.LCijfer4B.Text = "4"
        Me.LCijfer4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt4B
        '
        Me.ExPnt4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt4B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt4B.Location = New System.Drawing.Point(1121, 251)
        Me.ExPnt4B.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt4B.Name = "ExPnt4B"
        Me.ExPnt4B.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt4B.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt4B.TabIndex = 83
        Me.ExPnt4B.Text = "88,88"
        Me.ExPnt4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt4B
        '
        Me.Pnt4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt4B.Location = New System.Drawing.Point(1056, 251)
        Me.Pnt4B.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnt4B.Name = "Pnt4B"
        Me.Pnt4B.Size = New System.Drawing.Size(65, 32)
        Me.Pnt4B.TabIndex = 82
        Me.Pnt4B.Text = "800"
        Me.Pnt4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR4B
        '
        Me.HR4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR4B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR4B.Location = New System.Drawing.Point(1008, 251)
        Me.HR4B.Margin = New System.Windows.Forms.Padding(2)
        Me.HR4B.Name = "HR4B"
        Me.HR4B.Padding = New System.Windows.Forms.Padding(2)
        Me.HR4B.Size = New System.Drawing.Size(48, 32)
        Me.HR4B.TabIndex = 81
        Me.HR4B.Text = "800"
        Me.HR4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt4B
        '
        Me.Brt4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt4B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt4B.Location = New System.Drawing.Point(959, 251)
        Me.Brt4B.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt4B.Name = "Brt4B"
        Me.Brt4B.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt4B.Size = New System.Drawing.Size(49, 32)
        Me.Brt4B.TabIndex = 80
        Me.Brt4B.Text = "800"
        Me.Brt4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1225, 651)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(347, 95)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Terug naar uitslagen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Bils4B
        '
        Me.Bils4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils4B.Location = New System.Drawing.Point(910, 251)
        Me.Bils4B.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils4B.Name = "Bils4B"
        Me.Bils4B.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils4B.Size = New System.Drawing.Size(49, 32)
        Me.Bils4B.TabIndex = 79
        Me.Bils4B.Text = "800"
        Me.Bils4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP4B
        '
        Me.TSP4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP4B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP4B.Location = New System.Drawing.Point(861, 251)
        Me.TSP4B.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP4B.Name = "TSP4B"
        Me.TSP4B.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP4B.Size = New System.Drawing.Size(49, 32)
        Me.TSP4B.TabIndex = 78
        Me.TSP4B.Text = "800"
        Me.TSP4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp4B
        '
        Me.NaamSp4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp4B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp4B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp4B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp4B.Location = New System.Drawing.Point(621, 251)
        Me.NaamSp4B.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp4B.Name = "NaamSp4B"
        Me.NaamSp4B.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp4B.Size = New System.Drawing.Size(240, 32)
        Me.NaamSp4B.TabIndex = 77
        Me.NaamSp4B.Text = "Speler"
        Me.NaamSp4B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer4T
        '
        Me.LCijfer4T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer4T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer4T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer4T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer4T.Location = New System.Drawing.Point(2, 251)
        Me.LCijfer4T.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer4T.Name = "LCijfer4T"
        Me.LCijfer4T.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer4T.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer4T.TabIndex = 76
        Me.LCijfer4T.Text = "4"
        Me.LCijfer4T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt4A
        '
        Me.ExPnt4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt4A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt4A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt4A.Location = New System.Drawing.Point(525, 251)
        Me.ExPnt4A.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt4A.Name = "ExPnt4A"
        Me.ExPnt4A.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt4A.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt4A.TabIndex = 75
        Me.ExPnt4A.Text = "88,88"
        Me.ExPnt4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt4A
        '
        Me.Pnt4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt4A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt4A.Location = New System.Drawing.Point(460, 251)
        Me.Pnt4A.Margin = New System.Windows.Forms.Padding(2)
        Me.Pnt4A.Name = "Pnt4A"
        Me.Pnt4A.Padding = New System.Windows.Forms.Padding(2)
        Me.Pnt4A.Size = New System.Drawing.Size(65, 32)
        Me.Pnt4A.TabIndex = 74
        Me.Pnt4A.Text = "800"
        Me.Pnt4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR4A
        '
        Me.HR4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR4A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR4A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR4A.Location = New System.Drawing.Point(412, 251)
        Me.HR4A.Margin = New System.Windows.Forms.Padding(2)
        Me.HR4A.Name = "HR4A"
        Me.HR4A.Padding = New System.Windows.Forms.Padding(2)
        Me.HR4A.Size = New System.Drawing.Size(48, 32)
        Me.HR4A.TabIndex = 73
        Me.HR4A.Text = "800"
        Me.HR4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt4A
        '
        Me.Brt4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt4A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt4A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt4A.Location = New System.Drawing.Point(363, 251)
        Me.Brt4A.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt4A.Name = "Brt4A"
        Me.Brt4A.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt4A.Size = New System.Drawing.Size(49, 32)
        Me.Brt4A.TabIndex = 72
        Me.Brt4A.Text = "800"
        Me.Brt4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils4A
        '
        Me.Bils4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils4A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils4A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils4A.Location = New System.Drawing.Point(314, 251)
        Me.Bils4A.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils4A.Name = "Bils4A"
        Me.Bils4A.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils4A.Size = New System.Drawing.Size(49, 32)
        Me.Bils4A.TabIndex = 71
        Me.Bils4A.Text = "800"
        Me.Bils4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP4T
        '
        Me.TSP4T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP4T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP4T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP4T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP4T.Location = New System.Drawing.Point(265, 251)
        Me.TSP4T.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP4T.Name = "TSP4T"
        Me.TSP4T.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP4T.Size = New System.Drawing.Size(49, 32)
        Me.TSP4T.TabIndex = 70
        Me.TSP4T.Text = "800"
        Me.TSP4T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp4T
        '
        Me.NaamSp4T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp4T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp4T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp4T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp4T.Location = New System.Drawing.Point(24, 251)
        Me.NaamSp4T.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp4T.Name = "NaamSp4T"
        Me.NaamSp4T.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp4T.Size = New System.Drawing.Size(241, 32)
        Me.NaamSp4T.TabIndex = 69
        Me.NaamSp4T.Text = "Speler"
        Me.NaamSp4T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer3B
        '
        Me.LCijfer3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer3B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer3B.Location = New System.Drawing.Point(599, 219)
        Me.LCijfer3B.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer3B.Name = "LCijfer3B"
        Me.LCijfer3B.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer3B.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer3B.TabIndex = 68
        Me.LCijfer3B.Text = "3"
        Me.LCijfer3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt3B
        '
        Me.ExPnt3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt3B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt3B.Location = New System.Drawing.Point(1121, 219)
        Me.ExPnt3B.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt3B.Name = "ExPnt3B"
        Me.ExPnt3B.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt3B.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt3B.TabIndex = 67
        Me.ExPnt3B.Text = "88,88"
        Me.ExPnt3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt3B
        '
        Me.Pnt3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt3B.Location = New System.Drawing.Point(1056, 219)
        Me.Pnt3B.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnt3B.Name = "Pnt3B"
        Me.Pnt3B.Size = New System.Drawing.Size(65, 32)
        Me.Pnt3B.TabIndex = 66
        Me.Pnt3B.Text = "800"
        Me.Pnt3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR3B
        '
        Me.HR3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR3B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR3B.Location = New System.Drawing.Point(1008, 219)
        Me.HR3B.Margin = New System.Windows.Forms.Padding(2)
        Me.HR3B.Name = "HR3B"
        Me.HR3B.Padding = New System.Windows.Forms.Padding(2)
        Me.HR3B.Size = New System.Drawing.Size(48, 32)
        Me.HR3B.TabIndex = 65
        Me.HR3B.Text = "800"
        Me.HR3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt3B
        '
        Me.Brt3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt3B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt3B.Location = New System.Drawing.Point(959, 219)
        Me.Brt3B.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt3B.Name = "Brt3B"
        Me.Brt3B.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt3B.Size = New System.Drawing.Size(49, 32)
        Me.Brt3B.TabIndex = 64
        Me.Brt3B.Text = "800"
        Me.Brt3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils3B
        '
        Me.Bils3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils3B.Location = New System.Drawing.Point(910, 219)
        Me.Bils3B.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils3B.Name = "Bils3B"
        Me.Bils3B.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils3B.Size = New System.Drawing.Size(49, 32)
        Me.Bils3B.TabIndex = 63
        Me.Bils3B.Text = "800"
        Me.Bils3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP3B
        '
        Me.TSP3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP3B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP3B.Location = New System.Drawing.Point(861, 219)
        Me.TSP3B.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP3B.Name = "TSP3B"
        Me.TSP3B.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP3B.Size = New System.Drawing.Size(49, 32)
        Me.TSP3B.TabIndex = 62
        Me.TSP3B.Text = "800"
        Me.TSP3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp3B
        '
        Me.NaamSp3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp3B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp3B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp3B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp3B.Location = New System.Drawing.Point(621, 219)
        Me.NaamSp3B.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp3B.Name = "NaamSp3B"
        Me.NaamSp3B.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp3B.Size = New System.Drawing.Size(240, 32)
        Me.NaamSp3B.TabIndex = 61
        Me.NaamSp3B.Text = "Speler"
        Me.NaamSp3B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer3T
        '
        Me.LCijfer3T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer3T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer3T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer3T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer3T.Location = New System.Drawing.Point(2, 219)
        Me.LCijfer3T.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer3T.Name = "LCijfer3T"
        Me.LCijfer3T.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer3T.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer3T.TabIndex = 60
        Me.LCijfer3T.Text = "3"
        Me.LCijfer3T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt3A
        '
        Me.ExPnt3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt3A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt3A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt3A.Location = New System.Drawing.Point(525, 219)
        Me.ExPnt3A.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt3A.Name = "ExPnt3A"
        Me.ExPnt3A.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt3A.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt3A.TabIndex = 59
        Me.ExPnt3A.Text = "88,88"
        Me.ExPnt3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt3A
        '
        Me.Pnt3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt3A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt3A.Location = New System.Drawing.Point(460, 219)
        Me.Pnt3A.Margin = New System.Windows.Forms.Padding(2)
        Me.Pnt3A.Name = "Pnt3A"
        Me.Pnt3A.Padding = New System.Windows.Forms.Padding(2)
        Me.Pnt3A.Size = New System.Drawing.Size(65, 32)
        Me.Pnt3A.TabIndex = 58
        Me.Pnt3A.Text = "800"
        Me.Pnt3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR3A
        '
        Me.HR3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR3A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR3A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR3A.Location = New System.Drawing.Point(412, 219)
        Me.HR3A.Margin = New System.Windows.Forms.Padding(2)
        Me.HR3A.Name = "HR3A"
        Me.HR3A.Padding = New System.Windows.Forms.Padding(2)
        Me.HR3A.Size = New System.Drawing.Size(48, 32)
        Me.HR3A.TabIndex = 57
        Me.HR3A.Text = "800"
        Me.HR3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt3A
        '
        Me.Brt3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt3A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt3A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt3A.Location = New System.Drawing.Point(363, 219)
        Me.Brt3A.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt3A.Name = "Brt3A"
        Me.Brt3A.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt3A.Size = New System.Drawing.Size(49, 32)
        Me.Brt3A.TabIndex = 56
        Me.Brt3A.Text = "800"
        Me.Brt3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils3A
        '
        Me.Bils3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils3A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils3A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils3A.Location = New System.Drawing.Point(314, 219)
        Me.Bils3A.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils3A.Name = "Bils3A"
        Me.Bils3A.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils3A.Size = New System.Drawing.Size(49, 32)
        Me.Bils3A.TabIndex = 55
        Me.Bils3A.Text = "800"
        Me.Bils3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP3T
        '
        Me.TSP3T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP3T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP3T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP3T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP3T.Location = New System.Drawing.Point(265, 219)
        Me.TSP3T.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP3T.Name = "TSP3T"
        Me.TSP3T.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP3T.Size = New System.Drawing.Size(49, 32)
        Me.TSP3T.TabIndex = 54
        Me.TSP3T.Text = "800"
        Me.TSP3T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp3T
        '
        Me.NaamSp3T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp3T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp3T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp3T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp3T.Location = New System.Drawing.Point(24, 219)
        Me.NaamSp3T.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp3T.Name = "NaamSp3T"
        Me.NaamSp3T.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp3T.Size = New System.Drawing.Size(241, 32)
        Me.NaamSp3T.TabIndex = 53
        Me.NaamSp3T.Text = "Speler"
        Me.NaamSp3T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer2B
        '
        Me.LCijfer2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer2B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer2B.Location = New System.Drawing.Point(599, 187)
        Me.LCijfer2B.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer2B.Name = "LCijfer2B"
        Me.LCijfer2B.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer2B.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer2B.TabIndex = 52
        Me.LCijfer2B.Text = "2"
        Me.LCijfer2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt2B
        '
        Me.ExPnt2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt2B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt2B.Location = New System.Drawing.Point(1121, 187)
        Me.ExPnt2B.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt2B.Name = "ExPnt2B"
        Me.ExPnt2B.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt2B.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt2B.TabIndex = 51
        Me.ExPnt2B.Text = "88,88"
        Me.ExPnt2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label113)
        Me.Panel1.Controls.Add(Me.Smalwit)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.LText2)
        Me.Panel1.Controls.Add(Me.LText1)
        Me.Panel1.Controls.Add(Me.Label105)
        Me.Panel1.Controls.Add(Me.HandtekeningB)
        Me.Panel1.Controls.Add(Me.Label104)
        Me.Panel1.Controls.Add(Me.HandtekeningT)
        Me.Panel1.Controls.Add(Me.Label102)
        Me.Panel1.Controls.Add(Me.Opmerking)
        Me.Panel1.Controls.Add(Me.TotPntPlusExtrB)
        Me.Panel1.Controls.Add(Me.LTotaal)
        Me.Panel1.Controls.Add(Me.Label100)
        Me.Panel1.Controls.Add(Me.TotPntPlusExtrA)
        Me.Panel1.Controls.Add(Me.LTotaalA)
        Me.Panel1.Controls.Add(Me.Label95)
        Me.Panel1.Controls.Add(Me.ExPntB)
        Me.Panel1.Controls.Add(Me.TotPntB)
        Me.Panel1.Controls.Add(Me.TotTSPB)
        Me.Panel1.Controls.Add(Me.LTotalenB)
        Me.Panel1.Controls.Add(Me.ExPntA)
        Me.Panel1.Controls.Add(Me.TotPntA)
        Me.Panel1.Controls.Add(Me.TotTSPT)
        Me.Panel1.Controls.Add(Me.LTotalenT)
        Me.Panel1.Controls.Add(Me.LCijfer4B)
        Me.Panel1.Controls.Add(Me.ExPnt4B)
        Me.Panel1.Controls.Add(Me.Pnt4B)
        Me.Panel1.Controls.Add(Me.HR4B)
        Me.Panel1.Controls.Add(Me.Brt4B)
        Me.Panel1.Controls.Add(Me.Bils4B)
        Me.Panel1.Controls.Add(Me.TSP4B)
        Me.Panel1.Controls.Add(Me.NaamSp4B)
        Me.Panel1.Controls.Add(Me.LCijfer4T)
        Me.Panel1.Controls.Add(Me.ExPnt4A)
        Me.Panel1.Controls.Add(Me.Pnt4A)
        Me.Panel1.Controls.Add(Me.HR4A)
        Me.Panel1.Controls.Add(Me.Brt4A)
        Me.Panel1.Controls.Add(Me.Bils4A)
        Me.Panel1.Controls.Add(Me.TSP4T)
        Me.Panel1.Controls.Add(Me.NaamSp4T)
        Me.Panel1.Controls.Add(Me.LCijfer3B)
        Me.Panel1.Controls.Add(Me.ExPnt3B)
        Me.Panel1.Controls.Add(Me.Pnt3B)
        Me.Panel1.Controls.Add(Me.HR3B)
        Me.Panel1.Controls.Add(Me.Brt3B)
        Me.Panel1.Controls.Add(Me.Bils3B)
        Me.Panel1.Controls.Add(Me.TSP3B)
        Me.Panel1.Controls.Add(Me.NaamSp3B)
        Me.Panel1.Controls.Add(Me.LCijfer3T)
        Me.Panel1.Controls.Add(Me.ExPnt3A)
        Me.Panel1.Controls.Add(Me.Pnt3A)
        Me.Panel1.Controls.Add(Me.HR3A)
        Me.Panel1.Controls.Add(Me.Brt3A)
        Me.Panel1.Controls.Add(Me.Bils3A)
        Me.Panel1.Controls.Add(Me.TSP3T)
        Me.Panel1.Controls.Add(Me.NaamSp3T)
        Me.Panel1.Controls.Add(Me.LCijfer2B)
        Me.Panel1.Controls.Add(Me.ExPnt2B)
        Me.Panel1.Controls.Add(Me.Pnt2B)
        Me.Panel1.Controls.Add(Me.HR2B)
        Me.Panel1.Controls.Add(Me.Brt2B)
        Me.Panel1.Controls.Add(Me.Bils2B)
        Me.Panel1.Controls.Add(Me.TSP2B)
        Me.Panel1.Controls.Add(Me.NaamSp2B)
        Me.Panel1.Controls.Add(Me.LCijfer2T)
        Me.Panel1.Controls.Add(Me.ExPnt2A)
        Me.Panel1.Controls.Add(Me.Pnt2A)
        Me.Panel1.Controls.Add(Me.HR2A)
        Me.Panel1.Controls.Add(Me.Brt2A)
        Me.Panel1.Controls.Add(Me.Bils2A)
        Me.Panel1.Controls.Add(Me.TSP2T)
        Me.Panel1.Controls.Add(Me.NaamSp2T)
        Me.Panel1.Controls.Add(Me.LCijfer1B)
        Me.Panel1.Controls.Add(Me.ExPnt1B)
        Me.Panel1.Controls.Add(Me.Pnt1B)
        Me.Panel1.Controls.Add(Me.HR1B)
        Me.Panel1.Controls.Add(Me.Brt1B)
        Me.Panel1.Controls.Add(Me.Bils1B)
        Me.Panel1.Controls.Add(Me.TSP1B)
        Me.Panel1.Controls.Add(Me.NaamSp1B)
        Me.Panel1.Controls.Add(Me.LCijfer1T)
        Me.Panel1.Controls.Add(Me.ExPnt1A)
        Me.Panel1.Controls.Add(Me.Pnt1A)
        Me.Panel1.Controls.Add(Me.HR1A)
        Me.Panel1.Controls.Add(Me.Brt1A)
        Me.Panel1.Controls.Add(Me.Bils1A)
        Me.Panel1.Controls.Add(Me.TSP1T)
        Me.Panel1.Controls.Add(Me.NaamSp1T)
        Me.Panel1.Controls.Add(Me.LBilsB)
        Me.Panel1.Controls.Add(Me.LExPuntenB)
        Me.Panel1.Controls.Add(Me.LPuntenB)
        Me.Panel1.Controls.Add(Me.LHRB)
        Me.Panel1.Controls.Add(Me.LBRTB)
        Me.Panel1.Controls.Add(Me.LTSPB)
        Me.Panel1.Controls.Add(Me.LNaamB)
        Me.Panel1.Controls.Add(Me.LBilsT)
        Me.Panel1.Controls.Add(Me.LExPuntenT)
        Me.Panel1.Controls.Add(Me.LPuntenT)
        Me.Panel1.Controls.Add(Me.LHRT)
        Me.Panel1.Controls.Add(Me.LBRTT)
        Me.Panel1.Controls.Add(Me.LTSPT)
        Me.Panel1.Controls.Add(Me.LNaamT)
        Me.Panel1.Controls.Add(Me.Bezoekploeg)
        Me.Panel1.Controls.Add(Me.Thuisploeg)
        Me.Panel1.Controls.Add(Me.Afdeling)
        Me.Panel1.Controls.Add(Me.Week)
        Me.Panel1.Controls.Add(Me.Datum)
        Me.Panel1.Controls.Add(Me.Lokaal)
        Me.Panel1.Controls.Add(Me.Samenvating)
        Me.Panel1.Controls.Add(Me.WitOnder)
        Me.Panel1.Controls.Add(Me.Zwart2)
        Me.Panel1.Controls.Add(Me.Zwart3)
        Me.Panel1.Controls.Add(Me.Wit)
        Me.Panel1.Controls.Add(Me.Zwart)
        Me.Panel1.Location = New System.Drawing.Point(19, 10)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1188, 842)
        Me.Panel1.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(21, 643)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(270, 170)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 115
        Me.PictureBox1.TabStop = False
        '
        'Pnt2B
        '
        Me.Pnt2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt2B.Location = New System.Drawing.Point(1056, 187)
        Me.Pnt2B.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnt2B.Name = "Pnt2B"
        Me.Pnt2B.Size = New System.Drawing.Size(65, 32)
        Me.Pnt2B.TabIndex = 50
        Me.Pnt2B.Text = "800"
        Me.Pnt2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR2B
        '
        Me.HR2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR2B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR2B.Location = New System.Drawing.Point(1008, 187)
        Me.HR2B.Margin = New System.Windows.Forms.Padding(2)
        Me.HR2B.Name = "HR2B"
        Me.HR2B.Padding = New System.Windows.Forms.Padding(2)
        Me.HR2B.Size = New System.Drawing.Size(48, 32)
        Me.HR2B.TabIndex = 49
        Me.HR2B.Text = "800"
        Me.HR2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt2B
        '
        Me.Brt2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt2B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt2B.Location = New System.Drawing.Point(959, 187)
        Me.Brt2B.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt2B.Name = "Brt2B"
        Me.Brt2B.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt2B.Size = New System.Drawing.Size(49, 32)
        Me.Brt2B.TabIndex = 48
        Me.Brt2B.Text = "800"
        Me.Brt2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils2B
        '
        Me.Bils2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils2B.Location = New System.Drawing.Point(910, 187)
        Me.Bils2B.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils2B.Name = "Bils2B"
        Me.Bils2B.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils2B.Size = New System.Drawing.Size(49, 32)
        Me.Bils2B.TabIndex = 47
        Me.Bils2B.Text = "800"
        Me.Bils2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP2B
        '
        Me.TSP2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP2B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP2B.Location = New System.Drawing.Point(861, 187)
        Me.TSP2B.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP2B.Name = "TSP2B"
        Me.TSP2B.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP2B.Size = New System.Drawing.Size(49, 32)
        Me.TSP2B.TabIndex = 46
        Me.TSP2B.Text = "800"
        Me.TSP2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp2B
        '
        Me.NaamSp2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp2B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp2B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp2B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp2B.Location = New System.Drawing.Point(621, 187)
        Me.NaamSp2B.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp2B.Name = "NaamSp2B"
        Me.NaamSp2B.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp2B.Size = New System.Drawing.Size(240, 32)
        Me.NaamSp2B.TabIndex = 45
        Me.NaamSp2B.Text = "Speler"
        Me.NaamSp2B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer2T
        '
        Me.LCijfer2T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer2T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer2T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer2T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer2T.Location = New System.Drawing.Point(2, 187)
        Me.LCijfer2T.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer2T.Name = "LCijfer2T"
        Me.LCijfer2T.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer2T.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer2T.TabIndex = 44
        Me.LCijfer2T.Text = "2"
        Me.LCijfer2T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt2A
        '
        Me.ExPnt2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt2A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt2A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt2A.Location = New System.Drawing.Point(525, 187)
        Me.ExPnt2A.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt2A.Name = "ExPnt2A"
        Me.ExPnt2A.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt2A.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt2A.TabIndex = 43
        Me.ExPnt2A.Text = "88,88"
        Me.ExPnt2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt2A
        '
        Me.Pnt2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt2A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt2A.Location = New System.Drawing.Point(460, 187)
        Me.Pnt2A.Margin = New System.Windows.Forms.Padding(2)
        Me.Pnt2A.Name = "Pnt2A"
        Me.Pnt2A.Padding = New System.Windows.Forms.Padding(2)
        Me.Pnt2A.Size = New System.Drawing.Size(65, 32)
        Me.Pnt2A.TabIndex = 42
        Me.Pnt2A.Text = "800"
        Me.Pnt2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR2A
        '
        Me.HR2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR2A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR2A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR2A.Location = New System.Drawing.Point(412, 187)
        Me.HR2A.Margin = New System.Windows.Forms.Padding(2)
        Me.HR2A.Name = "HR2A"
        Me.HR2A.Padding = New System.Windows.Forms.Padding(2)
        Me.HR2A.Size = New System.Drawing.Size(48, 32)
        Me.HR2A.TabIndex = 41
        Me.HR2A.Text = "800"
        Me.HR2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt2A
        '
        Me.Brt2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt2A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt2A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt2A.Location = New System.Drawing.Point(363, 187)
        Me.Brt2A.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt2A.Name = "Brt2A"
        Me.Brt2A.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt2A.Size = New System.Drawing.Size(49, 32)
        Me.Brt2A.TabIndex = 40
        Me.Brt2A.Text = "800"
        Me.Brt2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils2A
        '
        Me.Bils2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils2A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils2A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils2A.Location = New System.Drawing.Point(314, 187)
        Me.Bils2A.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils2A.Name = "Bils2A"
        Me.Bils2A.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils2A.Size = New System.Drawing.Size(49, 32)
        Me.Bils2A.TabIndex = 39
        Me.Bils2A.Text = "800"
        Me.Bils2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP2T
        '
        Me.TSP2T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP2T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP2T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP2T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP2T.Location = New System.Drawing.Point(265, 187)
        Me.TSP2T.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP2T.Name = "TSP2T"
        Me.TSP2T.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP2T.Size = New System.Drawing.Size(49, 32)
        Me.TSP2T.TabIndex = 38
        Me.TSP2T.Text = "800"
        Me.TSP2T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp2T
        '
        Me.NaamSp2T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp2T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp2T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp2T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp2T.Location = New System.Drawing.Point(24, 187)
        Me.NaamSp2T.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp2T.Name = "NaamSp2T"
        Me.NaamSp2T.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp2T.Size = New System.Drawing.Size(241, 32)
        Me.NaamSp2T.TabIndex = 37
        Me.NaamSp2T.Text = "Speler"
        Me.NaamSp2T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer1B
        '
        Me.LCijfer1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer1B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer1B.Location = New System.Drawing.Point(599, 155)
        Me.LCijfer1B.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer1B.Name = "LCijfer1B"
        Me.LCijfer1B.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer1B.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer1B.TabIndex = 36
        Me.LCijfer1B.Text = "1"
        Me.LCijfer1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt1B
        '
        Me.ExPnt1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt1B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt1B.Location = New System.Drawing.Point(1121, 155)
        Me.ExPnt1B.Margin = New System.Windows.Forms.Padding(2)
        Me.ExPnt1B.Name = "ExPnt1B"
        Me.ExPnt1B.Padding = New System.Windows.Forms.Padding(2)
        Me.ExPnt1B.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt1B.TabIndex = 35
        Me.ExPnt1B.Text = "88,88"
        Me.ExPnt1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt1B
        '
        Me.Pnt1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt1B.Location = New System.Drawing.Point(1056, 155)
        Me.Pnt1B.Margin = New System.Windows.Forms.Padding(2)
        Me.Pnt1B.Name = "Pnt1B"
        Me.Pnt1B.Padding = New System.Windows.Forms.Padding(2)
        Me.Pnt1B.Size = New System.Drawing.Size(65, 32)
        Me.Pnt1B.TabIndex = 34
        Me.Pnt1B.Text = "800"
        Me.Pnt1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR1B
        '
        Me.HR1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR1B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR1B.Location = New System.Drawing.Point(1008, 155)
        Me.HR1B.Margin = New System.Windows.Forms.Padding(2)
        Me.HR1B.Name = "HR1B"
        Me.HR1B.Padding = New System.Windows.Forms.Padding(2)
        Me.HR1B.Size = New System.Drawing.Size(48, 32)
        Me.HR1B.TabIndex = 33
        Me.HR1B.Text = "800"
        Me.HR1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt1B
        '
        Me.Brt1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt1B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt1B.Location = New System.Drawing.Point(959, 155)
        Me.Brt1B.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt1B.Name = "Brt1B"
        Me.Brt1B.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt1B.Size = New System.Drawing.Size(49, 32)
        Me.Brt1B.TabIndex = 32
        Me.Brt1B.Text = "800"
        Me.Brt1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils1B
        '
        Me.Bils1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils1B.Location = New System.Drawing.Point(910, 155)
        Me.Bils1B.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils1B.Name = "Bils1B"
        Me.Bils1B.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils1B.Size = New System.Drawing.Size(49, 32)
        Me.Bils1B.TabIndex = 31
        Me.Bils1B.Text = "800"
        Me.Bils1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP1B
        '
        Me.TSP1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP1B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP1B.Location = New System.Drawing.Point(861, 155)
        Me.TSP1B.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP1B.Name = "TSP1B"
        Me.TSP1B.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP1B.Size = New System.Drawing.Size(49, 32)
        Me.TSP1B.TabIndex = 30
        Me.TSP1B.Text = "800"
        Me.TSP1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp1B
        '
        Me.NaamSp1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp1B.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp1B.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp1B.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp1B.Location = New System.Drawing.Point(621, 155)
        Me.NaamSp1B.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp1B.Name = "NaamSp1B"
        Me.NaamSp1B.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp1B.Size = New System.Drawing.Size(240, 32)
        Me.NaamSp1B.TabIndex = 29
        Me.NaamSp1B.Text = "Speler"
        Me.NaamSp1B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LCijfer1T
        '
        Me.LCijfer1T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LCijfer1T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LCijfer1T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCijfer1T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LCijfer1T.Location = New System.Drawing.Point(2, 155)
        Me.LCijfer1T.Margin = New System.Windows.Forms.Padding(2)
        Me.LCijfer1T.Name = "LCijfer1T"
        Me.LCijfer1T.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LCijfer1T.Size = New System.Drawing.Size(22, 32)
        Me.LCijfer1T.TabIndex = 28
        Me.LCijfer1T.Text = "1"
        Me.LCijfer1T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExPnt1A
        '
        Me.ExPnt1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExPnt1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExPnt1A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExPnt1A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ExPnt1A.Location = New System.Drawing.Point(525, 155)
        Me.ExPnt1A.Margin = New System.Windows.Forms.Padding(0)
        Me.ExPnt1A.Name = "ExPnt1A"
        Me.ExPnt1A.Size = New System.Drawing.Size(65, 32)
        Me.ExPnt1A.TabIndex = 27
        Me.ExPnt1A.Text = "88,88"
        Me.ExPnt1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt1A
        '
        Me.Pnt1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pnt1A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt1A.Location = New System.Drawing.Point(460, 155)
        Me.Pnt1A.Margin = New System.Windows.Forms.Padding(0)
        Me.Pnt1A.Name = "Pnt1A"
        Me.Pnt1A.Size = New System.Drawing.Size(65, 32)
        Me.Pnt1A.TabIndex = 26
        Me.Pnt1A.Text = "88,88"
        Me.Pnt1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HR1A
        '
        Me.HR1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HR1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HR1A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HR1A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.HR1A.Location = New System.Drawing.Point(412, 155)
        Me.HR1A.Margin = New System.Windows.Forms.Padding(2)
        Me.HR1A.Name = "HR1A"
        Me.HR1A.Padding = New System.Windows.Forms.Padding(2)
        Me.HR1A.Size = New System.Drawing.Size(48, 32)
        Me.HR1A.TabIndex = 25
        Me.HR1A.Text = "800"
        Me.HR1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Brt1A
        '
        Me.Brt1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Brt1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Brt1A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Brt1A.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Brt1A.Location = New System.Drawing.Point(363, 155)
        Me.Brt1A.Margin = New System.Windows.Forms.Padding(0)
        Me.Brt1A.Name = "Brt1A"
        Me.Brt1A.Padding = New System.Windows.Forms.Padding(2)
        Me.Brt1A.Size = New System.Drawing.Size(49, 32)
        Me.Brt1A.TabIndex = 24
        Me.Brt1A.Text = "800"
        Me.Brt1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bils1A
        '
        Me.Bils1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bils1A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bils1A.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bils1A.Location = New System.Drawing.Point(314, 155)
        Me.Bils1A.Margin = New System.Windows.Forms.Padding(2)
        Me.Bils1A.Name = "Bils1A"
        Me.Bils1A.Padding = New System.Windows.Forms.Padding(2)
        Me.Bils1A.Size = New System.Drawing.Size(49, 32)
        Me.Bils1A.TabIndex = 23
        Me.Bils1A.Text = "800"
        Me.Bils1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSP1T
        '
        Me.TSP1T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSP1T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TSP1T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSP1T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TSP1T.Location = New System.Drawing.Point(265, 155)
        Me.TSP1T.Margin = New System.Windows.Forms.Padding(2)
        Me.TSP1T.Name = "TSP1T"
        Me.TSP1T.Padding = New System.Windows.Forms.Padding(2)
        Me.TSP1T.Size = New System.Drawing.Size(49, 32)
        Me.TSP1T.TabIndex = 22
        Me.TSP1T.Text = "800"
        Me.TSP1T.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NaamSp1T
        '
        Me.NaamSp1T.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NaamSp1T.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NaamSp1T.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NaamSp1T.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NaamSp1T.Location = New System.Drawing.Point(24, 155)
        Me.NaamSp1T.Margin = New System.Windows.Forms.Padding(2)
        Me.NaamSp1T.Name = "NaamSp1T"
        Me.NaamSp1T.Padding = New System.Windows.Forms.Padding(2)
        Me.NaamSp1T.Size = New System.Drawing.Size(241, 32)
        Me.NaamSp1T.TabIndex = 21
        Me.NaamSp1T.Text = "Speler"
        Me.NaamSp1T.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBilsB
        '
        Me.LBilsB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBilsB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LBilsB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBilsB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBilsB.Location = New System.Drawing.Point(910, 104)
        Me.LBilsB.Margin = New System.Windows.Forms.Padding(2)
        Me.LBilsB.Name = "LBilsB"
        Me.LBilsB.Padding = New System.Windows.Forms.Padding(2, 11, 2, 2)
        Me.LBilsB.Size = New System.Drawing.Size(49, 50)
        Me.LBilsB.TabIndex = 20
        Me.LBilsB.Text = "BEH BILS"
        Me.LBilsB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LExPuntenB
        '
        Me.LExPuntenB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LExPuntenB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LExPuntenB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LExPuntenB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LExPuntenB.Location = New System.Drawing.Point(1121, 104)
        Me.LExPuntenB.Margin = New System.Windows.Forms.Padding(0)
        Me.LExPuntenB.Name = "LExPuntenB"
        Me.LExPuntenB.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LExPuntenB.Size = New System.Drawing.Size(65, 50)
        Me.LExPuntenB.TabIndex = 19
        Me.LExPuntenB.Text = "EXTRA PUNT"
        Me.LExPuntenB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LPuntenB
        '
        Me.LPuntenB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LPuntenB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LPuntenB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPuntenB.Location = New System.Drawing.Point(1056, 104)
        Me.LPuntenB.Margin = New System.Windows.Forms.Padding(0)
        Me.LPuntenB.Name = "LPuntenB"
        Me.LPuntenB.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LPuntenB.Size = New System.Drawing.Size(65, 50)
        Me.LPuntenB.TabIndex = 18
        Me.LPuntenB.Text = "BEH. PUNT."
        Me.LPuntenB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LHRB
        '
        Me.LHRB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LHRB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LHRB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LHRB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LHRB.Location = New System.Drawing.Point(1008, 104)
        Me.LHRB.Margin = New System.Windows.Forms.Padding(2)
        Me.LHRB.Name = "LHRB"
        Me.LHRB.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LHRB.Size = New System.Drawing.Size(48, 50)
        Me.LHRB.TabIndex = 17
        Me.LHRB.Text = "HR."
        Me.LHRB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LBRTB
        '
        Me.LBRTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBRTB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LBRTB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBRTB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBRTB.Location = New System.Drawing.Point(959, 104)
        Me.LBRTB.Margin = New System.Windows.Forms.Padding(0)
        Me.LBRTB.Name = "LBRTB"
        Me.LBRTB.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LBRTB.Size = New System.Drawing.Size(49, 50)
        Me.LBRTB.TabIndex = 16
        Me.LBRTB.Text = "BEH.BRT."
        Me.LBRTB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LTSPB
        '
        Me.LTSPB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTSPB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTSPB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTSPB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LTSPB.Location = New System.Drawing.Point(861, 104)
        Me.LTSPB.Margin = New System.Windows.Forms.Padding(2)
        Me.LTSPB.Name = "LTSPB"
        Me.LTSPB.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LTSPB.Size = New System.Drawing.Size(49, 50)
        Me.LTSPB.TabIndex = 15
        Me.LTSPB.Text = "TSP."
        Me.LTSPB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LNaamB
        '
        Me.LNaamB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LNaamB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LNaamB.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNaamB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LNaamB.Location = New System.Drawing.Point(599, 104)
        Me.LNaamB.Margin = New System.Windows.Forms.Padding(2)
        Me.LNaamB.Name = "LNaamB"
        Me.LNaamB.Padding = New System.Windows.Forms.Padding(3)
        Me.LNaamB.Size = New System.Drawing.Size(262, 50)
        Me.LNaamB.TabIndex = 14
        Me.LNaamB.Text = "NAAM"
        Me.LNaamB.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LBilsT
        '
        Me.LBilsT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBilsT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LBilsT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBilsT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBilsT.Location = New System.Drawing.Point(314, 104)
        Me.LBilsT.Margin = New System.Windows.Forms.Padding(2)
        Me.LBilsT.Name = "LBilsT"
        Me.LBilsT.Padding = New System.Windows.Forms.Padding(2, 11, 2, 2)
        Me.LBilsT.Size = New System.Drawing.Size(49, 50)
        Me.LBilsT.TabIndex = 13
        Me.LBilsT.Text = "BEH BILS"
        Me.LBilsT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LExPuntenT
        '
        Me.LExPuntenT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LExPuntenT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LExPuntenT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LExPuntenT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LExPuntenT.Location = New System.Drawing.Point(525, 104)
        Me.LExPuntenT.Margin = New System.Windows.Forms.Padding(0)
        Me.LExPuntenT.Name = "LExPuntenT"
        Me.LExPuntenT.Size = New System.Drawing.Size(65, 50)
        Me.LExPuntenT.TabIndex = 12
        Me.LExPuntenT.Text = "EXTRA PUNT"
        Me.LExPuntenT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LPuntenT
        '
        Me.LPuntenT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LPuntenT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LPuntenT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPuntenT.Location = New System.Drawing.Point(460, 104)
        Me.LPuntenT.Margin = New System.Windows.Forms.Padding(0)
        Me.LPuntenT.Name = "LPuntenT"
        Me.LPuntenT.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LPuntenT.Size = New System.Drawing.Size(65, 50)
        Me.LPuntenT.TabIndex = 11
        Me.LPuntenT.Text = "BEH. PUNT."
        Me.LPuntenT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LHRT
        '
        Me.LHRT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LHRT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LHRT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LHRT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LHRT.Location = New System.Drawing.Point(412, 104)
        Me.LHRT.Margin = New System.Windows.Forms.Padding(2)
        Me.LHRT.Name = "LHRT"
        Me.LHRT.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LHRT.Size = New System.Drawing.Size(48, 50)
        Me.LHRT.TabIndex = 10
        Me.LHRT.Text = "HR."
        Me.LHRT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LBRTT
        '
        Me.LBRTT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBRTT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LBRTT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBRTT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LBRTT.Location = New System.Drawing.Point(363, 104)
        Me.LBRTT.Margin = New System.Windows.Forms.Padding(0)
        Me.LBRTT.Name = "LBRTT"
        Me.LBRTT.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LBRTT.Size = New System.Drawing.Size(49, 50)
        Me.LBRTT.TabIndex = 9
        Me.LBRTT.Text = "BEH.BRT."
        Me.LBRTT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LTSPT
        '
        Me.LTSPT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LTSPT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTSPT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTSPT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LTSPT.Location = New System.Drawing.Point(265, 104)
        Me.LTSPT.Margin = New System.Windows.Forms.Padding(2)
        Me.LTSPT.Name = "LTSPT"
        Me.LTSPT.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.LTSPT.Size = New System.Drawing.Size(49, 50)
        Me.LTSPT.TabIndex = 8
        Me.LTSPT.Text = "TSP."
        Me.LTSPT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LNaamT
        '
        Me.LNaamT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LNaamT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LNaamT.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNaamT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LNaamT.Location = New System.Drawing.Point(2, 104)
        Me.LNaamT.Margin = New System.Windows.Forms.Padding(2)
        Me.LNaamT.Name = "LNaamT"
        Me.LNaamT.Padding = New System.Windows.Forms.Padding(3)
        Me.LNaamT.Size = New System.Drawing.Size(263, 50)
        Me.LNaamT.TabIndex = 7
        Me.LNaamT.Text = "NAAM"
        Me.LNaamT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Bezoekploeg
        '
        Me.Bezoekploeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bezoekploeg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bezoekploeg.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezoekploeg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bezoekploeg.Location = New System.Drawing.Point(599, 71)
        Me.Bezoekploeg.Margin = New System.Windows.Forms.Padding(2)
        Me.Bezoekploeg.Name = "Bezoekploeg"
        Me.Bezoekploeg.Padding = New System.Windows.Forms.Padding(3)
        Me.Bezoekploeg.Size = New System.Drawing.Size(587, 32)
        Me.Bezoekploeg.TabIndex = 6
        Me.Bezoekploeg.Text = "Bezoek ploeg:"
        Me.Bezoekploeg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bezoekploeg.UseMnemonic = False
        '
        'Thuisploeg
        '
        Me.Thuisploeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Thuisploeg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Thuisploeg.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuisploeg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Thuisploeg.Location = New System.Drawing.Point(2, 71)
        Me.Thuisploeg.Margin = New System.Windows.Forms.Padding(2)
        Me.Thuisploeg.Name = "Thuisploeg"
        Me.Thuisploeg.Padding = New System.Windows.Forms.Padding(3)
        Me.Thuisploeg.Size = New System.Drawing.Size(588, 32)
        Me.Thuisploeg.TabIndex = 5
        Me.Thuisploeg.Text = "Thuisploeg:"
        Me.Thuisploeg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Thuisploeg.UseMnemonic = False
        '
        'Afdeling
        '
        Me.Afdeling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afdeling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Afdeling.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdeling.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Afdeling.Location = New System.Drawing.Point(976, 38)
        Me.Afdeling.Margin = New System.Windows.Forms.Padding(2)
        Me.Afdeling.Name = "Afdeling"
        Me.Afdeling.Padding = New System.Windows.Forms.Padding(3)
        Me.Afdeling.Size = New System.Drawing.Size(210, 32)
        Me.Afdeling.TabIndex = 4
        Me.Afdeling.Text = "Afdeling:"
        Me.Afdeling.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Week
        '
        Me.Week.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Week.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Week.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Week.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Week.Location = New System.Drawing.Point(842, 38)
        Me.Week.Margin = New System.Windows.Forms.Padding(2)
        Me.Week.Name = "Week"
        Me.Week.Padding = New System.Windows.Forms.Padding(3)
        Me.Week.Size = New System.Drawing.Size(133, 32)
        Me.Week.TabIndex = 3
        Me.Week.Text = "Week:"
        Me.Week.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Datum
        '
        Me.Datum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Datum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Datum.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Datum.Location = New System.Drawing.Point(595, 38)
        Me.Datum.Margin = New System.Windows.Forms.Padding(2)
        Me.Datum.Name = "Datum"
        Me.Datum.Padding = New System.Windows.Forms.Padding(3)
        Me.Datum.Size = New System.Drawing.Size(246, 32)
        Me.Datum.TabIndex = 2
        Me.Datum.Text = "Datum:"
        Me.Datum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lokaal
        '
        Me.Lokaal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lokaal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lokaal.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lokaal.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lokaal.Location = New System.Drawing.Point(2, 38)
        Me.Lokaal.Margin = New System.Windows.Forms.Padding(2)
        Me.Lokaal.Name = "Lokaal"
        Me.Lokaal.Padding = New System.Windows.Forms.Padding(3)
        Me.Lokaal.Size = New System.Drawing.Size(592, 32)
        Me.Lokaal.TabIndex = 1
        Me.Lokaal.Text = "Lokaal:"
        Me.Lokaal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lokaal.UseMnemonic = False
        '
        'Samenvating
        '
        Me.Samenvating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Samenvating.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Samenvating.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Samenvating.Location = New System.Drawing.Point(2, 3)
        Me.Samenvating.Margin = New System.Windows.Forms.Padding(2)
        Me.Samenvating.Name = "Samenvating"
        Me.Samenvating.Padding = New System.Windows.Forms.Padding(3)
        Me.Samenvating.Size = New System.Drawing.Size(1184, 34)
        Me.Samenvating.TabIndex = 0
        Me.Samenvating.Text = "SAMENVATTINGSBLAD - CALSAVEL vzw"
        Me.Samenvating.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WitOnder
        '
        Me.WitOnder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WitOnder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.WitOnder.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WitOnder.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.WitOnder.Location = New System.Drawing.Point(2, 615)
        Me.WitOnder.Margin = New System.Windows.Forms.Padding(2)
        Me.WitOnder.Name = "WitOnder"
        Me.WitOnder.Size = New System.Drawing.Size(1184, 224)
        Me.WitOnder.TabIndex = 125
        '
        'Zwart2
        '
        Me.Zwart2.BackColor = System.Drawing.Color.Black
        Me.Zwart2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Zwart2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zwart2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Zwart2.Location = New System.Drawing.Point(361, 318)
        Me.Zwart2.Margin = New System.Windows.Forms.Padding(2)
        Me.Zwart2.Name = "Zwart2"
        Me.Zwart2.Padding = New System.Windows.Forms.Padding(2)
        Me.Zwart2.Size = New System.Drawing.Size(231, 33)
        Me.Zwart2.TabIndex = 126
        Me.Zwart2.Text = "Thuisploeg:"
        Me.Zwart2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Zwart3
        '
        Me.Zwart3.BackColor = System.Drawing.Color.Black
        Me.Zwart3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Zwart3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zwart3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Zwart3.Location = New System.Drawing.Point(957, 318)
        Me.Zwart3.Margin = New System.Windows.Forms.Padding(2)
        Me.Zwart3.Name = "Zwart3"
        Me.Zwart3.Padding = New System.Windows.Forms.Padding(2)
        Me.Zwart3.Size = New System.Drawing.Size(229, 33)
        Me.Zwart3.TabIndex = 127
        Me.Zwart3.Text = "Thuisploeg:"
        Me.Zwart3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Wit
        '
        Me.Wit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Wit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Wit.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Wit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Wit.Location = New System.Drawing.Point(2, 317)
        Me.Wit.Margin = New System.Windows.Forms.Padding(2)
        Me.Wit.Name = "Wit"
        Me.Wit.Size = New System.Drawing.Size(1184, 71)
        Me.Wit.TabIndex = 124
        '
        'Zwart
        '
        Me.Zwart.BackColor = System.Drawing.Color.Black
        Me.Zwart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Zwart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Zwart.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zwart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Zwart.Location = New System.Drawing.Point(0, 0)
        Me.Zwart.Margin = New System.Windows.Forms.Padding(2)
        Me.Zwart.Name = "Zwart"
        Me.Zwart.Padding = New System.Windows.Forms.Padding(3)
        Me.Zwart.Size = New System.Drawing.Size(1189, 841)
        Me.Zwart.TabIndex = 122
        Me.Zwart.Text = "Zwart"
        Me.Zwart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintTimer
        '
        Me.PrintTimer.Interval = 1000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'EmailConfigButton
        '
        Me.EmailConfigButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.EmailConfigButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.EmailConfigButton.FlatAppearance.BorderSize = 0
        Me.EmailConfigButton.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.EmailConfigButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailConfigButton.Location = New System.Drawing.Point(1225, 485)
        Me.EmailConfigButton.Name = "EmailConfigButton"
        Me.EmailConfigButton.Size = New System.Drawing.Size(347, 36)
        Me.EmailConfigButton.TabIndex = 1858
        Me.EmailConfigButton.TabStop = False
        Me.EmailConfigButton.Text = "Email configuratie aanpassen"
        Me.EmailConfigButton.UseVisualStyleBackColor = False
        '
        'Ontvangers
        '
        Me.Ontvangers.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ontvangers.Location = New System.Drawing.Point(1225, 258)
        Me.Ontvangers.Name = "Ontvangers"
        Me.Ontvangers.Size = New System.Drawing.Size(347, 25)
        Me.Ontvangers.TabIndex = 1861
        Me.Ontvangers.Text = "Uitslag versturen naar"
        Me.Ontvangers.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'EmailAdressen
        '
        Me.EmailAdressen.BackColor = System.Drawing.Color.LightYellow
        Me.EmailAdressen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EmailAdressen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmailAdressen.Location = New System.Drawing.Point(1225, 287)
        Me.EmailAdressen.Name = "EmailAdressen"
        Me.EmailAdressen.ReadOnly = True
        Me.EmailAdressen.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.EmailAdressen.Size = New System.Drawing.Size(347, 198)
        Me.EmailAdressen.TabIndex = 1860
        Me.EmailAdressen.Text = ""
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Lime
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(1225, 159)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(347, 92)
        Me.Button5.TabIndex = 1859
        Me.Button5.Text = "Uitslag versturen"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'PrintColor
        '
        Me.PrintColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrintColor.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PrintColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintColor.Location = New System.Drawing.Point(1225, 114)
        Me.PrintColor.Margin = New System.Windows.Forms.Padding(0)
        Me.PrintColor.Name = "PrintColor"
        Me.PrintColor.Size = New System.Drawing.Size(226, 28)
        Me.PrintColor.TabIndex = 1862
        Me.PrintColor.Text = "Afdrukken in zwart-wit"
        Me.PrintColor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Knippertimer
        '
        Me.Knippertimer.Interval = 1000
        '
        'PrintDubbel
        '
        Me.PrintDubbel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrintDubbel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.PrintDubbel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintDubbel.Location = New System.Drawing.Point(1451, 114)
        Me.PrintDubbel.Margin = New System.Windows.Forms.Padding(0)
        Me.PrintDubbel.Name = "PrintDubbel"
        Me.PrintDubbel.Size = New System.Drawing.Size(121, 28)
        Me.PrintDubbel.TabIndex = 1863
        Me.PrintDubbel.Text = "Dubbel"
        Me.PrintDubbel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ClientSize = New System.Drawing.Size(1422, 788)
        Me.ControlBox = False
        Me.Controls.Add(Me.PrintDubbel)
        Me.Controls.Add(Me.PrintColor)
        Me.Controls.Add(Me.EmailConfigButton)
        Me.Controls.Add(Me.Ontvangers)
        Me.Controls.Add(Me.EmailAdressen)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Samenvattingsblad"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
