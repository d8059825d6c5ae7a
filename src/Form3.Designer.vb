Partial Class Form3
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Gordijn = New System.Windows.Forms.Label()
        Me.TSPSpelerW4B2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW3B2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW2B2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW1B2 = New System.Windows.Forms.Label()
        Me.SpelerW4B2 = New System.Windows.Forms.Label()
        Me.SpelerW3B2 = New System.Windows.Forms.Label()
        Me.Namen32 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SpelerW1B2 = New System.Windows.Forms.Label()
        Me.SpelerW2B2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW4A2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW3A2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW2A2 = New System.Windows.Forms.Label()
        Me.TSPSpelerW1A2 = New System.Windows.Forms.Label()
        Me.Pnt42 = New System.Windows.Forms.Label()
        Me.Namen42 = New System.Windows.Forms.Label()
        Me.Pnt32 = New System.Windows.Forms.Label()
        Me.Pnt22 = New System.Windows.Forms.Label()
        Me.Namen22 = New System.Windows.Forms.Label()
        Me.Fax2 = New System.Windows.Forms.Label()
        Me.WEDSTRIJDBLAD2 = New System.Windows.Forms.Label()
        Me.EMailZALDEREN2 = New System.Windows.Forms.Label()
        Me.SpelerW4A2 = New System.Windows.Forms.Label()
        Me.SpelerW3A2 = New System.Windows.Forms.Label()
        Me.SpelerW1A2 = New System.Windows.Forms.Label()
        Me.SpelerW2A2 = New System.Windows.Forms.Label()
        Me.Pnt12 = New System.Windows.Forms.Label()
        Me.Namen12 = New System.Windows.Forms.Label()
        Me.Bezoekploeg2 = New System.Windows.Forms.Label()
        Me.Thuisploeg2 = New System.Windows.Forms.Label()
        Me.Afdeling2 = New System.Windows.Forms.Label()
        Me.Week2 = New System.Windows.Forms.Label()
        Me.Datum2 = New System.Windows.Forms.Label()
        Me.Lokaal2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TSPSpelerW4B = New System.Windows.Forms.Label()
        Me.TSPSpelerW3B = New System.Windows.Forms.Label()
        Me.TSPSpelerW2B = New System.Windows.Forms.Label()
        Me.TSPSpelerW1B = New System.Windows.Forms.Label()
        Me.SpelerW4B = New System.Windows.Forms.Label()
        Me.SpelerW3B = New System.Windows.Forms.Label()
        Me.SpelerW1B = New System.Windows.Forms.Label()
        Me.SpelerW2B = New System.Windows.Forms.Label()
        Me.TSPSpelerW4A = New System.Windows.Forms.Label()
        Me.TSPSpelerW3A = New System.Windows.Forms.Label()
        Me.TSPSpelerW2A = New System.Windows.Forms.Label()
        Me.TSPSpelerW1A = New System.Windows.Forms.Label()
        Me.Pnt4 = New System.Windows.Forms.Label()
        Me.Namen4 = New System.Windows.Forms.Label()
        Me.Pnt3 = New System.Windows.Forms.Label()
        Me.Namen3 = New System.Windows.Forms.Label()
        Me.Pnt2 = New System.Windows.Forms.Label()
        Me.Namen2 = New System.Windows.Forms.Label()
        Me.Fax = New System.Windows.Forms.Label()
        Me.WEDSTRIJDBLAD = New System.Windows.Forms.Label()
        Me.EMailZALDEREN = New System.Windows.Forms.Label()
        Me.SpelerW4A = New System.Windows.Forms.Label()
        Me.SpelerW3A = New System.Windows.Forms.Label()
        Me.SpelerW1A = New System.Windows.Forms.Label()
        Me.SpelerW2A = New System.Windows.Forms.Label()
        Me.Pnt1 = New System.Windows.Forms.Label()
        Me.Namen1 = New System.Windows.Forms.Label()
        Me.Bezoekploeg = New System.Windows.Forms.Label()
        Me.Thuisploeg = New System.Windows.Forms.Label()
        Me.Afdeling = New System.Windows.Forms.Label()
        Me.Week = New System.Windows.Forms.Label()
        Me.Datum = New System.Windows.Forms.Label()
        Me.Lokaal = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Zwart = New System.Windows.Forms.Label()
        Me.Zwart2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Lime
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1388, 73)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(226, 114)
        Me.Button4.TabIndex = 2064
        Me.Button4.Text = "Naar samenvatting"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Gordijn
        '
        Me.Gordijn.Location = New System.Drawing.Point(558, 631)
        Me.Gordijn.Name = "Gordijn"
        Me.Gordijn.Size = New System.Drawing.Size(100, 23)
        Me.Gordijn.TabIndex = 2063
        '
        'TSPSpelerW4B2
        '
        Me.TSPSpelerW4B2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW4B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW4B2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW4B2.Location = New System.Drawing.Point(1346, 88)
        Me.TSPSpelerW4B2.Name = "TSPSpelerW4B2"
        Me.TSPSpelerW4B2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW4B2.TabIndex = 2060
        Me.TSPSpelerW4B2.Text = "Pnt"
        Me.TSPSpelerW4B2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW3B2
        '
        Me.TSPSpelerW3B2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW3B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW3B2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW3B2.Location = New System.Drawing.Point(1187, 88)
        Me.TSPSpelerW3B2.Name = "TSPSpelerW3B2"
        Me.TSPSpelerW3B2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW3B2.TabIndex = 2059
        Me.TSPSpelerW3B2.Text = "Pnt"
        Me.TSPSpelerW3B2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW2B2
        '
        Me.TSPSpelerW2B2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW2B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW2B2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW2B2.Location = New System.Drawing.Point(1028, 88)
        Me.TSPSpelerW2B2.Name = "TSPSpelerW2B2"
        Me.TSPSpelerW2B2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW2B2.TabIndex = 2058
        Me.TSPSpelerW2B2.Text = "Pnt"
        Me.TSPSpelerW2B2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW1B2
        '
        Me.TSPSpelerW1B2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW1B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW1B2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW1B2.Location = New System.Drawing.Point(870, 88)
        Me.TSPSpelerW1B2.Name = "TSPSpelerW1B2"
        Me.TSPSpelerW1B2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW1B2.TabIndex = 2057
        Me.TSPSpelerW1B2.Text = "Pnt"
        Me.TSPSpelerW1B2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpelerW4B2
        '
        Me.SpelerW4B2.BackColor = System.Drawing.Color.White
        Me.SpelerW4B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW4B2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW4B2.Location = New System.Drawing.Point(1221, 88)
        Me.SpelerW4B2.Name = "SpelerW4B2"
        Me.SpelerW4B2.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW4B2.TabIndex = 2056
        Me.SpelerW4B2.Text = "SpelerW4B"
        Me.SpelerW4B2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW3B2
        '
        Me.SpelerW3B2.BackColor = System.Drawing.Color.White
        Me.SpelerW3B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW3B2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW3B2.Location = New System.Drawing.Point(1062, 88)
        Me.SpelerW3B2.Name = "SpelerW3B2"
        Me.SpelerW3B2.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW3B2.TabIndex = 2055
        Me.SpelerW3B2.Text = "SpelerW3B"
        Me.SpelerW3B2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Namen32
        '
        Me.Namen32.BackColor = System.Drawing.Color.White
        Me.Namen32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen32.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen32.Location = New System.Drawing.Point(1062, 58)
        Me.Namen32.Name = "Namen32"
        Me.Namen32.Size = New System.Drawing.Size(125, 16)
        Me.Namen32.TabIndex = 2045
        Me.Namen32.Text = "Namen Spelers"
        Me.Namen32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpelerW1B2
        '
        Me.SpelerW1B2.BackColor = System.Drawing.Color.White
        Me.SpelerW1B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW1B2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW1B2.Location = New System.Drawing.Point(745, 88)
        Me.SpelerW1B2.Name = "SpelerW1B2"
        Me.SpelerW1B2.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW1B2.TabIndex = 2054
        Me.SpelerW1B2.Text = "SpelerW1B"
        Me.SpelerW1B2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW2B2
        '
        Me.SpelerW2B2.BackColor = System.Drawing.Color.White
        Me.SpelerW2B2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW2B2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW2B2.Location = New System.Drawing.Point(904, 88)
        Me.SpelerW2B2.Name = "SpelerW2B2"
        Me.SpelerW2B2.Size = New System.Drawing.Size(124, 16)
        Me.SpelerW2B2.TabIndex = 2053
        Me.SpelerW2B2.Text = "SpelerW2B"
        Me.SpelerW2B2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSPSpelerW4A2
        '
        Me.TSPSpelerW4A2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW4A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW4A2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW4A2.Location = New System.Drawing.Point(1346, 73)
        Me.TSPSpelerW4A2.Name = "TSPSpelerW4A2"
        Me.TSPSpelerW4A2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW4A2.TabIndex = 2052
        Me.TSPSpelerW4A2.Text = "Pnt"
        Me.TSPSpelerW4A2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW3A2
        '
        Me.TSPSpelerW3A2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW3A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW3A2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW3A2.Location = New System.Drawing.Point(1187, 73)
        Me.TSPSpelerW3A2.Name = "TSPSpelerW3A2"
        Me.TSPSpelerW3A2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW3A2.TabIndex = 2051
        Me.TSPSpelerW3A2.Text = "Pnt"
        Me.TSPSpelerW3A2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW2A2
        '
        Me.TSPSpelerW2A2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW2A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW2A2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW2A2.Location = New System.Drawing.Point(1028, 73)
        Me.TSPSpelerW2A2.Name = "TSPSpelerW2A2"
        Me.TSPSpelerW2A2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW2A2.TabIndex = 2050
        Me.TSPSpelerW2A2.Text = "Pnt"
        Me.TSPSpelerW2A2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW1A2
        '
        Me.TSPSpelerW1A2.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW1A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW1A2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW1A2.Location = New System.Drawing.Point(870, 73)
        Me.TSPSpelerW1A2.Name = "TSPSpelerW1A2"
        Me.TSPSpelerW1A2.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW1A2.TabIndex = 2049
        Me.TSPSpelerW1A2.Text = "Pnt"
        Me.TSPSpelerW1A2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt42
        '
        Me.Pnt42.BackColor = System.Drawing.Color.White
        Me.Pnt42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt42.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt42.Location = New System.Drawing.Point(1346, 58)
        Me.Pnt42.Name = "Pnt42"
        Me.Pnt42.Size = New System.Drawing.Size(33, 16)
        Me.Pnt42.TabIndex = 2048
        Me.Pnt42.Text = "Pnt"
        Me.Pnt42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen42
        '
        Me.Namen42.BackColor = System.Drawing.Color.White
        Me.Namen42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen42.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen42.Location = New System.Drawing.Point(1221, 58)
        Me.Namen42.Name = "Namen42"
        Me.Namen42.Size = New System.Drawing.Size(125, 16)
        Me.Namen42.TabIndex = 2047
        Me.Namen42.Text = "Namen Spelers"
        Me.Namen42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt32
        '
        Me.Pnt32.BackColor = System.Drawing.Color.White
        Me.Pnt32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt32.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt32.Location = New System.Drawing.Point(1187, 58)
        Me.Pnt32.Name = "Pnt32"
        Me.Pnt32.Size = New System.Drawing.Size(33, 16)
        Me.Pnt32.TabIndex = 2046
        Me.Pnt32.Text = "Pnt"
        Me.Pnt32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt22
        '
        Me.Pnt22.BackColor = System.Drawing.Color.White
        Me.Pnt22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt22.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt22.Location = New System.Drawing.Point(1028, 58)
        Me.Pnt22.Name = "Pnt22"
        Me.Pnt22.Size = New System.Drawing.Size(33, 16)
        Me.Pnt22.TabIndex = 2044
        Me.Pnt22.Text = "Pnt"
        Me.Pnt22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen22
        '
        Me.Namen22.BackColor = System.Drawing.Color.White
        Me.Namen22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen22.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen22.Location = New System.Drawing.Point(904, 58)
        Me.Namen22.Name = "Namen22"
        Me.Namen22.Size = New System.Drawing.Size(124, 16)
        Me.Namen22.TabIndex = 2043
        Me.Namen22.Text = "Namen Spelers"
        Me.Namen22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fax2
        '
        Me.Fax2.BackColor = System.Drawing.Color.White
        Me.Fax2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fax2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fax2.Location = New System.Drawing.Point(1175, 10)
        Me.Fax2.Name = "Fax2"
        Me.Fax2.Size = New System.Drawing.Size(204, 16)
        Me.Fax2.TabIndex = 2042
        Me.Fax2.Text = "Fax"
        Me.Fax2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WEDSTRIJDBLAD2
        '
        Me.WEDSTRIJDBLAD2.BackColor = System.Drawing.Color.White
        Me.WEDSTRIJDBLAD2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WEDSTRIJDBLAD2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WEDSTRIJDBLAD2.Location = New System.Drawing.Point(977, 10)
        Me.WEDSTRIJDBLAD2.Name = "WEDSTRIJDBLAD2"
        Me.WEDSTRIJDBLAD2.Size = New System.Drawing.Size(198, 16)
        Me.WEDSTRIJDBLAD2.TabIndex = 2041
        Me.WEDSTRIJDBLAD2.Text = "WEDSTRIJDBLAD-ZALDEREN2000 vzw"
        Me.WEDSTRIJDBLAD2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EMailZALDEREN2
        '
        Me.EMailZALDEREN2.BackColor = System.Drawing.Color.White
        Me.EMailZALDEREN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EMailZALDEREN2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMailZALDEREN2.Location = New System.Drawing.Point(745, 10)
        Me.EMailZALDEREN2.Name = "EMailZALDEREN2"
        Me.EMailZALDEREN2.Size = New System.Drawing.Size(232, 16)
        Me.EMailZALDEREN2.TabIndex = 2040
        Me.EMailZALDEREN2.Text = "E-Mail"
        Me.EMailZALDEREN2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW4A2
        '
        Me.SpelerW4A2.BackColor = System.Drawing.Color.White
        Me.SpelerW4A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW4A2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW4A2.Location = New System.Drawing.Point(1221, 73)
        Me.SpelerW4A2.Name = "SpelerW4A2"
        Me.SpelerW4A2.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW4A2.TabIndex = 2039
        Me.SpelerW4A2.Text = "SpelerW4A"
        Me.SpelerW4A2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW3A2
        '
        Me.SpelerW3A2.BackColor = System.Drawing.Color.White
        Me.SpelerW3A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW3A2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW3A2.Location = New System.Drawing.Point(1062, 73)
        Me.SpelerW3A2.Name = "SpelerW3A2"
        Me.SpelerW3A2.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW3A2.TabIndex = 2038
        Me.SpelerW3A2.Text = "SpelerW3A"
        Me.SpelerW3A2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW1A2
        '
        Me.SpelerW1A2.BackColor = System.Drawing.Color.White
        Me.SpelerW1A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW1A2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW1A2.Location = New System.Drawing.Point(745, 73)
        Me.SpelerW1A2.Name = "SpelerW1A2"
        Me.SpelerW1A2.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW1A2.TabIndex = 2037
        Me.SpelerW1A2.Text = "SpelerW1A"
        Me.SpelerW1A2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW2A2
        '
        Me.SpelerW2A2.BackColor = System.Drawing.Color.White
        Me.SpelerW2A2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW2A2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW2A2.Location = New System.Drawing.Point(904, 73)
        Me.SpelerW2A2.Name = "SpelerW2A2"
        Me.SpelerW2A2.Size = New System.Drawing.Size(124, 16)
        Me.SpelerW2A2.TabIndex = 2036
        Me.SpelerW2A2.Text = "SpelerW2A"
        Me.SpelerW2A2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnt12
        '
        Me.Pnt12.BackColor = System.Drawing.Color.White
        Me.Pnt12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt12.Location = New System.Drawing.Point(870, 58)
        Me.Pnt12.Name = "Pnt12"
        Me.Pnt12.Size = New System.Drawing.Size(33, 16)
        Me.Pnt12.TabIndex = 2035
        Me.Pnt12.Text = "Pnt"
        Me.Pnt12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen12
        '
        Me.Namen12.BackColor = System.Drawing.Color.White
        Me.Namen12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen12.Location = New System.Drawing.Point(745, 58)
        Me.Namen12.Name = "Namen12"
        Me.Namen12.Size = New System.Drawing.Size(125, 16)
        Me.Namen12.TabIndex = 2034
        Me.Namen12.Text = "Namen Spelers"
        Me.Namen12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bezoekploeg2
        '
        Me.Bezoekploeg2.BackColor = System.Drawing.Color.White
        Me.Bezoekploeg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bezoekploeg2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezoekploeg2.Location = New System.Drawing.Point(1062, 42)
        Me.Bezoekploeg2.Name = "Bezoekploeg2"
        Me.Bezoekploeg2.Size = New System.Drawing.Size(317, 16)
        Me.Bezoekploeg2.TabIndex = 2033
        Me.Bezoekploeg2.Text = "Bezoekploeg"
        Me.Bezoekploeg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bezoekploeg2.UseMnemonic = False
        '
        'Thuisploeg2
        '
        Me.Thuisploeg2.BackColor = System.Drawing.Color.White
        Me.Thuisploeg2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Thuisploeg2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuisploeg2.Location = New System.Drawing.Point(745, 42)
        Me.Thuisploeg2.Name = "Thuisploeg2"
        Me.Thuisploeg2.Size = New System.Drawing.Size(316, 16)
        Me.Thuisploeg2.TabIndex = 2032
        Me.Thuisploeg2.Text = "Thuisploeg"
        Me.Thuisploeg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Thuisploeg2.UseMnemonic = False
        '
        'Afdeling2
        '
        Me.Afdeling2.BackColor = System.Drawing.Color.White
        Me.Afdeling2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afdeling2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdeling2.Location = New System.Drawing.Point(1275, 26)
        Me.Afdeling2.Name = "Afdeling2"
        Me.Afdeling2.Size = New System.Drawing.Size(104, 16)
        Me.Afdeling2.TabIndex = 2031
        Me.Afdeling2.Text = "Afd:"
        Me.Afdeling2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Week2
        '
        Me.Week2.BackColor = System.Drawing.Color.White
        Me.Week2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Week2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Week2.Location = New System.Drawing.Point(1190, 26)
        Me.Week2.Name = "Week2"
        Me.Week2.Size = New System.Drawing.Size(85, 16)
        Me.Week2.TabIndex = 2030
        Me.Week2.Text = "Week"
        Me.Week2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Datum2
        '
        Me.Datum2.BackColor = System.Drawing.Color.White
        Me.Datum2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Datum2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum2.Location = New System.Drawing.Point(1062, 26)
        Me.Datum2.Name = "Datum2"
        Me.Datum2.Size = New System.Drawing.Size(128, 16)
        Me.Datum2.TabIndex = 2029
        Me.Datum2.Text = "Datum"
        Me.Datum2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lokaal2
        '
        Me.Lokaal2.AllowDrop = True
        Me.Lokaal2.BackColor = System.Drawing.Color.White
        Me.Lokaal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lokaal2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lokaal2.Location = New System.Drawing.Point(745, 26)
        Me.Lokaal2.Name = "Lokaal2"
        Me.Lokaal2.Size = New System.Drawing.Size(316, 16)
        Me.Lokaal2.TabIndex = 2028
        Me.Lokaal2.Text = "Lokaal"
        Me.Lokaal2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lokaal2.UseMnemonic = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Location = New System.Drawing.Point(724, 631)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(132, 53)
        Me.Panel2.TabIndex = 1993
        '
        'TSPSpelerW4B
        '
        Me.TSPSpelerW4B.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW4B.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW4B.Location = New System.Drawing.Point(645, 89)
        Me.TSPSpelerW4B.Name = "TSPSpelerW4B"
        Me.TSPSpelerW4B.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW4B.TabIndex = 2026
        Me.TSPSpelerW4B.Text = "Pnt"
        Me.TSPSpelerW4B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW3B
        '
        Me.TSPSpelerW3B.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW3B.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW3B.Location = New System.Drawing.Point(486, 89)
        Me.TSPSpelerW3B.Name = "TSPSpelerW3B"
        Me.TSPSpelerW3B.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW3B.TabIndex = 2025
        Me.TSPSpelerW3B.Text = "W3A"
        Me.TSPSpelerW3B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW2B
        '
        Me.TSPSpelerW2B.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW2B.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW2B.Location = New System.Drawing.Point(327, 89)
        Me.TSPSpelerW2B.Name = "TSPSpelerW2B"
        Me.TSPSpelerW2B.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW2B.TabIndex = 2024
        Me.TSPSpelerW2B.Text = "Pnt"
        Me.TSPSpelerW2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW1B
        '
        Me.TSPSpelerW1B.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW1B.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW1B.Location = New System.Drawing.Point(169, 89)
        Me.TSPSpelerW1B.Name = "TSPSpelerW1B"
        Me.TSPSpelerW1B.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW1B.TabIndex = 2023
        Me.TSPSpelerW1B.Text = "Pnt"
        Me.TSPSpelerW1B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpelerW4B
        '
        Me.SpelerW4B.BackColor = System.Drawing.Color.White
        Me.SpelerW4B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW4B.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW4B.Location = New System.Drawing.Point(520, 89)
        Me.SpelerW4B.Name = "SpelerW4B"
        Me.SpelerW4B.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW4B.TabIndex = 2022
        Me.SpelerW4B.Text = "SpelerW4B"
        Me.SpelerW4B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW3B
        '
        Me.SpelerW3B.BackColor = System.Drawing.Color.White
        Me.SpelerW3B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW3B.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW3B.Location = New System.Drawing.Point(361, 89)
        Me.SpelerW3B.Name = "SpelerW3B"
        Me.SpelerW3B.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW3B.TabIndex = 2021
        Me.SpelerW3B.Text = "SpelerW3B"
        Me.SpelerW3B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW1B
        '
        Me.SpelerW1B.BackColor = System.Drawing.Color.White
        Me.SpelerW1B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW1B.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW1B.Location = New System.Drawing.Point(44, 89)
        Me.SpelerW1B.Name = "SpelerW1B"
        Me.SpelerW1B.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW1B.TabIndex = 2020
        Me.SpelerW1B.Text = "SpelerW1B"
        Me.SpelerW1B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW2B
        '
        Me.SpelerW2B.BackColor = System.Drawing.Color.White
        Me.SpelerW2B.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW2B.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW2B.Location = New System.Drawing.Point(203, 89)
        Me.SpelerW2B.Name = "SpelerW2B"
        Me.SpelerW2B.Size = New System.Drawing.Size(124, 16)
        Me.SpelerW2B.TabIndex = 2019
        Me.SpelerW2B.Text = "SpelerW2B"
        Me.SpelerW2B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSPSpelerW4A
        '
        Me.TSPSpelerW4A.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW4A.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW4A.Location = New System.Drawing.Point(645, 74)
        Me.TSPSpelerW4A.Name = "TSPSpelerW4A"
        Me.TSPSpelerW4A.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW4A.TabIndex = 2018
        Me.TSPSpelerW4A.Text = "W4a"
        Me.TSPSpelerW4A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW3A
        '
        Me.TSPSpelerW3A.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW3A.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW3A.Location = New System.Drawing.Point(486, 74)
        Me.TSPSpelerW3A.Name = "TSPSpelerW3A"
        Me.TSPSpelerW3A.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW3A.TabIndex = 2017
        Me.TSPSpelerW3A.Text = "Pnt"
        Me.TSPSpelerW3A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW2A
        '
        Me.TSPSpelerW2A.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW2A.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW2A.Location = New System.Drawing.Point(327, 74)
        Me.TSPSpelerW2A.Name = "TSPSpelerW2A"
        Me.TSPSpelerW2A.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW2A.TabIndex = 2016
        Me.TSPSpelerW2A.Text = "Pnt"
        Me.TSPSpelerW2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TSPSpelerW1A
        '
        Me.TSPSpelerW1A.BackColor = System.Drawing.Color.White
        Me.TSPSpelerW1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TSPSpelerW1A.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSPSpelerW1A.Location = New System.Drawing.Point(169, 74)
        Me.TSPSpelerW1A.Name = "TSPSpelerW1A"
        Me.TSPSpelerW1A.Size = New System.Drawing.Size(33, 16)
        Me.TSPSpelerW1A.TabIndex = 2015
        Me.TSPSpelerW1A.Text = "Pnt"
        Me.TSPSpelerW1A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt4
        '
        Me.Pnt4.BackColor = System.Drawing.Color.White
        Me.Pnt4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt4.Location = New System.Drawing.Point(645, 59)
        Me.Pnt4.Name = "Pnt4"
        Me.Pnt4.Size = New System.Drawing.Size(33, 16)
        Me.Pnt4.TabIndex = 2014
        Me.Pnt4.Text = "Pnt"
        Me.Pnt4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen4
        '
        Me.Namen4.BackColor = System.Drawing.Color.White
        Me.Namen4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen4.Location = New System.Drawing.Point(520, 59)
        Me.Namen4.Name = "Namen4"
        Me.Namen4.Size = New System.Drawing.Size(125, 16)
        Me.Namen4.TabIndex = 2013
        Me.Namen4.Text = "Namen Spelers"
        Me.Namen4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt3
        '
        Me.Pnt3.BackColor = System.Drawing.Color.White
        Me.Pnt3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt3.Location = New System.Drawing.Point(486, 59)
        Me.Pnt3.Name = "Pnt3"
        Me.Pnt3.Size = New System.Drawing.Size(33, 16)
        Me.Pnt3.TabIndex = 2012
        Me.Pnt3.Text = "Pnt"
        Me.Pnt3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen3
        '
        Me.Namen3.BackColor = System.Drawing.Color.White
        Me.Namen3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen3.Location = New System.Drawing.Point(361, 59)
        Me.Namen3.Name = "Namen3"
        Me.Namen3.Size = New System.Drawing.Size(125, 16)
        Me.Namen3.TabIndex = 2011
        Me.Namen3.Text = "Namen Spelers"
        Me.Namen3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pnt2
        '
        Me.Pnt2.BackColor = System.Drawing.Color.White
        Me.Pnt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt2.Location = New System.Drawing.Point(327, 59)
        Me.Pnt2.Name = "Pnt2"
        Me.Pnt2.Size = New System.Drawing.Size(33, 16)
        Me.Pnt2.TabIndex = 2010
        Me.Pnt2.Text = "Pnt"
        Me.Pnt2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen2
        '
        Me.Namen2.BackColor = System.Drawing.Color.White
        Me.Namen2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen2.Location = New System.Drawing.Point(203, 59)
        Me.Namen2.Name = "Namen2"
        Me.Namen2.Size = New System.Drawing.Size(124, 16)
        Me.Namen2.TabIndex = 2009
        Me.Namen2.Text = "Namen Spelers"
        Me.Namen2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fax
        '
        Me.Fax.BackColor = System.Drawing.Color.White
        Me.Fax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fax.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fax.Location = New System.Drawing.Point(474, 10)
        Me.Fax.Name = "Fax"
        Me.Fax.Size = New System.Drawing.Size(204, 16)
        Me.Fax.TabIndex = 2008
        Me.Fax.Text = "Fax"
        Me.Fax.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'WEDSTRIJDBLAD
        '
        Me.WEDSTRIJDBLAD.BackColor = System.Drawing.Color.White
        Me.WEDSTRIJDBLAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WEDSTRIJDBLAD.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WEDSTRIJDBLAD.Location = New System.Drawing.Point(276, 10)
        Me.WEDSTRIJDBLAD.Name = "WEDSTRIJDBLAD"
        Me.WEDSTRIJDBLAD.Size = New System.Drawing.Size(198, 16)
        Me.WEDSTRIJDBLAD.TabIndex = 2007
        Me.WEDSTRIJDBLAD.Text = "WEDSTRIJDBLAD-ZALDEREN2000 vzw"
        Me.WEDSTRIJDBLAD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EMailZALDEREN
        '
        Me.EMailZALDEREN.BackColor = System.Drawing.Color.White
        Me.EMailZALDEREN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EMailZALDEREN.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EMailZALDEREN.Location = New System.Drawing.Point(44, 10)
        Me.EMailZALDEREN.Name = "EMailZALDEREN"
        Me.EMailZALDEREN.Size = New System.Drawing.Size(232, 16)
        Me.EMailZALDEREN.TabIndex = 2006
        Me.EMailZALDEREN.Text = "E-Mail"
        Me.EMailZALDEREN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW4A
        '
        Me.SpelerW4A.BackColor = System.Drawing.Color.White
        Me.SpelerW4A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW4A.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW4A.Location = New System.Drawing.Point(520, 74)
        Me.SpelerW4A.Name = "SpelerW4A"
        Me.SpelerW4A.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW4A.TabIndex = 2005
        Me.SpelerW4A.Text = "SpelerW4A"
        Me.SpelerW4A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW3A
        '
        Me.SpelerW3A.BackColor = System.Drawing.Color.White
        Me.SpelerW3A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW3A.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW3A.Location = New System.Drawing.Point(361, 74)
        Me.SpelerW3A.Name = "SpelerW3A"
        Me.SpelerW3A.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW3A.TabIndex = 2004
        Me.SpelerW3A.Text = "SpelerW3A"
        Me.SpelerW3A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW1A
        '
        Me.SpelerW1A.BackColor = System.Drawing.Color.White
        Me.SpelerW1A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW1A.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW1A.Location = New System.Drawing.Point(44, 74)
        Me.SpelerW1A.Name = "SpelerW1A"
        Me.SpelerW1A.Size = New System.Drawing.Size(125, 16)
        Me.SpelerW1A.TabIndex = 2003
        Me.SpelerW1A.Text = "SpelerW1A"
        Me.SpelerW1A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpelerW2A
        '
        Me.SpelerW2A.BackColor = System.Drawing.Color.White
        Me.SpelerW2A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SpelerW2A.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpelerW2A.Location = New System.Drawing.Point(203, 74)
        Me.SpelerW2A.Name = "SpelerW2A"
        Me.SpelerW2A.Size = New System.Drawing.Size(124, 16)
        Me.SpelerW2A.TabIndex = 2002
        Me.SpelerW2A.Text = "SpelerW2A"
        Me.SpelerW2A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pnt1
        '
        Me.Pnt1.BackColor = System.Drawing.Color.White
        Me.Pnt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnt1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pnt1.Location = New System.Drawing.Point(169, 59)
        Me.Pnt1.Name = "Pnt1"
        Me.Pnt1.Size = New System.Drawing.Size(33, 16)
        Me.Pnt1.TabIndex = 2001
        Me.Pnt1.Text = "Pnt"
        Me.Pnt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Namen1
        '
        Me.Namen1.BackColor = System.Drawing.Color.White
        Me.Namen1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Namen1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Namen1.Location = New System.Drawing.Point(44, 59)
        Me.Namen1.Name = "Namen1"
        Me.Namen1.Size = New System.Drawing.Size(125, 16)
        Me.Namen1.TabIndex = 2000
        Me.Namen1.Text = "Namen Spelers"
        Me.Namen1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Bezoekploeg
        '
        Me.Bezoekploeg.BackColor = System.Drawing.Color.White
        Me.Bezoekploeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Bezoekploeg.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bezoekploeg.Location = New System.Drawing.Point(361, 43)
        Me.Bezoekploeg.Name = "Bezoekploeg"
        Me.Bezoekploeg.Size = New System.Drawing.Size(317, 16)
        Me.Bezoekploeg.TabIndex = 1999
        Me.Bezoekploeg.Text = "Bezoekploeg"
        Me.Bezoekploeg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Bezoekploeg.UseMnemonic = False
        '
        'Thuisploeg
        '
        Me.Thuisploeg.BackColor = System.Drawing.Color.White
        Me.Thuisploeg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Thuisploeg.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Thuisploeg.Location = New System.Drawing.Point(44, 43)
        Me.Thuisploeg.Name = "Thuisploeg"
        Me.Thuisploeg.Size = New System.Drawing.Size(316, 16)
        Me.Thuisploeg.TabIndex = 1998
        Me.Thuisploeg.Text = "Thuisploeg"
        Me.Thuisploeg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Thuisploeg.UseMnemonic = False
        '
        'Afdeling
        '
        Me.Afdeling.BackColor = System.Drawing.Color.White
        Me.Afdeling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Afdeling.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Afdeling.Location = New System.Drawing.Point(574, 27)
        Me.Afdeling.Name = "Afdeling"
        Me.Afdeling.Size = New System.Drawing.Size(104, 16)
        Me.Afdeling.TabIndex = 1997
        Me.Afdeling.Text = "Afd:"
        Me.Afdeling.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Week
        '
        Me.Week.BackColor = System.Drawing.Color.White
        Me.Week.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Week.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Week.Location = New System.Drawing.Point(489, 27)
        Me.Week.Name = "Week"
        Me.Week.Size = New System.Drawing.Size(85, 16)
        Me.Week.TabIndex = 1996
        Me.Week.Text = "Week"
        Me.Week.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Datum
        '
        Me.Datum.BackColor = System.Drawing.Color.White
        Me.Datum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Datum.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum.Location = New System.Drawing.Point(361, 27)
        Me.Datum.Name = "Datum"
        Me.Datum.Size = New System.Drawing.Size(128, 16)
        Me.Datum.TabIndex = 1995
        Me.Datum.Text = "Datum"
        Me.Datum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lokaal
        '
        Me.Lokaal.AllowDrop = True
        Me.Lokaal.BackColor = System.Drawing.Color.White
        Me.Lokaal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lokaal.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lokaal.Location = New System.Drawing.Point(44, 27)
        Me.Lokaal.Name = "Lokaal"
        Me.Lokaal.Size = New System.Drawing.Size(316, 16)
        Me.Lokaal.TabIndex = 1994
        Me.Lokaal.Text = "Lokaal"
        Me.Lokaal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lokaal.UseMnemonic = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Location = New System.Drawing.Point(104, 631)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(132, 53)
        Me.Panel1.TabIndex = 1992
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Cyan
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1388, 240)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(226, 113)
        Me.Button2.TabIndex = 1990
        Me.Button2.Text = "Terug naar beginpagina"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Zwart
        '
        Me.Zwart.BackColor = System.Drawing.Color.Black
        Me.Zwart.Location = New System.Drawing.Point(41, 7)
        Me.Zwart.Name = "Zwart"
        Me.Zwart.Size = New System.Drawing.Size(640, 599)
        Me.Zwart.TabIndex = 2027
        '
        'Zwart2
        '
        Me.Zwart2.BackColor = System.Drawing.Color.Black
        Me.Zwart2.Location = New System.Drawing.Point(742, 7)
        Me.Zwart2.Name = "Zwart2"
        Me.Zwart2.Size = New System.Drawing.Size(640, 599)
        Me.Zwart2.TabIndex = 2061
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.ClientSize = New System.Drawing.Size(1612, 780)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Gordijn)
        Me.Controls.Add(Me.TSPSpelerW4B2)
        Me.Controls.Add(Me.TSPSpelerW3B2)
        Me.Controls.Add(Me.TSPSpelerW2B2)
        Me.Controls.Add(Me.TSPSpelerW1B2)
        Me.Controls.Add(Me.SpelerW4B2)
        Me.Controls.Add(Me.SpelerW3B2)
        Me.Controls.Add(Me.Namen32)
        Me.Controls.Add(Me.SpelerW1B2)
        Me.Controls.Add(Me.SpelerW2B2)
        Me.Controls.Add(Me.TSPSpelerW4A2)
        Me.Controls.Add(Me.TSPSpelerW3A2)
        Me.Controls.Add(Me.TSPSpelerW2A2)
        Me.Controls.Add(Me.TSPSpelerW1A2)
        Me.Controls.Add(Me.Pnt42)
        Me.Controls.Add(Me.Namen42)
        Me.Controls.Add(Me.Pnt32)
        Me.Controls.Add(Me.Pnt22)
        Me.Controls.Add(Me.Namen22)
        Me.Controls.Add(Me.Fax2)
        Me.Controls.Add(Me.WEDSTRIJDBLAD2)
        Me.Controls.Add(Me.EMailZALDEREN2)
        Me.Controls.Add(Me.SpelerW4A2)
        Me.Controls.Add(Me.SpelerW3A2)
        Me.Controls.Add(Me.SpelerW1A2)
        Me.Controls.Add(Me.SpelerW2A2)
        Me.Controls.Add(Me.Pnt12)
        Me.Controls.Add(Me.Namen12)
        Me.Controls.Add(Me.Bezoekploeg2)
        Me.Controls.Add(Me.Thuisploeg2)
        Me.Controls.Add(Me.Afdeling2)
        Me.Controls.Add(Me.Week2)
        Me.Controls.Add(Me.Datum2)
        Me.Controls.Add(Me.Lokaal2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TSPSpelerW4B)
        Me.Controls.Add(Me.TSPSpelerW3B)
        Me.Controls.Add(Me.TSPSpelerW2B)
        Me.Controls.Add(Me.TSPSpelerW1B)
        Me.Controls.Add(Me.SpelerW4B)
        Me.Controls.Add(Me.SpelerW3B)
        Me.Controls.Add(Me.SpelerW1B)
        Me.Controls.Add(Me.SpelerW2B)
        Me.Controls.Add(Me.TSPSpelerW4A)
        Me.Controls.Add(Me.TSPSpelerW3A)
        Me.Controls.Add(Me.TSPSpelerW2A)
        Me.Controls.Add(Me.TSPSpelerW1A)
        Me.Controls.Add(Me.Pnt4)
        Me.Controls.Add(Me.Namen4)
        Me.Controls.Add(Me.Pnt3)
        Me.Controls.Add(Me.Namen3)
        Me.Controls.Add(Me.Pnt2)
        Me.Controls.Add(Me.Namen2)
        Me.Controls.Add(Me.Fax)
        Me.Controls.Add(Me.WEDSTRIJDBLAD)
        Me.Controls.Add(Me.EMailZALDEREN)
        Me.Controls.Add(Me.SpelerW4A)
        Me.Controls.Add(Me.SpelerW3A)
        Me.Controls.Add(Me.SpelerW1A)
        Me.Controls.Add(Me.SpelerW2A)
        Me.Controls.Add(Me.Pnt1)
        Me.Controls.Add(Me.Namen1)
        Me.Controls.Add(Me.Bezoekploeg)
        Me.Controls.Add(Me.Thuisploeg)
        Me.Controls.Add(Me.Afdeling)
        Me.Controls.Add(Me.Week)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Lokaal)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Zwart2)
        Me.Controls.Add(Me.Zwart)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Uitslagen"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
