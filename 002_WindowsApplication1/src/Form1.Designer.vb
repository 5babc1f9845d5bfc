Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.LabelNote = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TimerVolo1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelRadar = New System.Windows.Forms.Label()
        Me.LabelFS = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSysTray = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuDati = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuAutosave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSincronia = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuScollegaLL = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuVociHostess = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuVociHostessENG = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuBeaconParkBreak = New System.Windows.Forms.ToolStripMenuItem()
        Me.OperazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostaDataCorrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostaOrarioCorrenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostaDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ATTIVATouchAndGoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriLogErroriSystemaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriLogErroriFSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AzzeraLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelErr = New System.Windows.Forms.Label()
        Me.TimerVolo0 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVolo2 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerVolo3 = New System.Windows.Forms.Timer(Me.components)
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.TimerVolo4 = New System.Windows.Forms.Timer(Me.components)
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.WebBrowser3 = New System.Windows.Forms.WebBrowser()
        Me.TabRouteFinder = New System.Windows.Forms.TabPage()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.LabelTmp = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.LabelReport = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtReport = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LabelTemp = New System.Windows.Forms.Label()
        Me.LabelGG1 = New System.Windows.Forms.Label()
        Me.LabelGG = New System.Windows.Forms.Label()
        Me.LabelAssN02 = New System.Windows.Forms.Label()
        Me.LabelAssN2 = New System.Windows.Forms.Label()
        Me.LabelAssN01 = New System.Windows.Forms.Label()
        Me.LabelAssN1 = New System.Windows.Forms.Label()
        Me.LabelGrado = New System.Windows.Forms.Label()
        Me.LabelTouchAndGo = New System.Windows.Forms.Label()
        Me.LabelQNH = New System.Windows.Forms.Label()
        Me.txtTmp = New System.Windows.Forms.Label()
        Me.LabelBlock = New System.Windows.Forms.Label()
        Me.Block = New System.Windows.Forms.NumericUpDown()
        Me.LabelConsumo = New System.Windows.Forms.Label()
        Me.LabelPaxWarning = New System.Windows.Forms.Label()
        Me.LabelPax = New System.Windows.Forms.Label()
        Me.LabelCodGeneric = New System.Windows.Forms.Label()
        Me.Labelpat2 = New System.Windows.Forms.Label()
        Me.Labelpat1 = New System.Windows.Forms.Label()
        Me.txtAirType = New System.Windows.Forms.Label()
        Me.LabelAssN0 = New System.Windows.Forms.Label()
        Me.LabelAssN = New System.Windows.Forms.Label()
        Me.LabelAss2 = New System.Windows.Forms.Label()
        Me.LabelAss1 = New System.Windows.Forms.Label()
        Me.LabelAss0 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelVER = New System.Windows.Forms.Label()
        Me.LinkCodVolo = New System.Windows.Forms.LinkLabel()
        Me.chkCargo = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboTipo = New System.Windows.Forms.ComboBox()
        Me.txtNomeAereo = New System.Windows.Forms.TextBox()
        Me.txtAereo = New System.Windows.Forms.TextBox()
        Me.txtRotta = New System.Windows.Forms.TextBox()
        Me.txtFL = New System.Windows.Forms.TextBox()
        Me.txtMatr = New System.Windows.Forms.TextBox()
        Me.txtCodVolo = New System.Windows.Forms.TextBox()
        Me.txtNomeAlt = New System.Windows.Forms.TextBox()
        Me.txtIcaoAlt = New System.Windows.Forms.TextBox()
        Me.txtNomeArr = New System.Windows.Forms.TextBox()
        Me.txtIcaoArr = New System.Windows.Forms.TextBox()
        Me.txtNomeDep = New System.Windows.Forms.TextBox()
        Me.txtIcaoDep = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.comboOnLine = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TabFlightPlan = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.WebBrowser4 = New System.Windows.Forms.WebBrowser()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.WebBrowser5 = New System.Windows.Forms.WebBrowser()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.WebBrowser6 = New System.Windows.Forms.WebBrowser()
        Me.TimerAutosave = New System.Windows.Forms.Timer(Me.components)
        Me.LabelPanel = New System.Windows.Forms.Label()
        Me.ButtonForzaStopLog = New System.Windows.Forms.Button()
        Me.TimerAss = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCHK = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCHKrepeat = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCHKtasto = New System.Windows.Forms.Timer(Me.components)
        Me.Button12 = New System.Windows.Forms.Button()
        Me.LabelMail = New System.Windows.Forms.Label()
        Me.LabelNews = New System.Windows.Forms.Label()
        Me.LabelInter = New System.Windows.Forms.Label()
        Me.LabelInter1 = New System.Windows.Forms.LinkLabel()
        Me.LabelInter2 = New System.Windows.Forms.LinkLabel()
        Dim TimerLinea As System.Windows.Forms.Timer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabRouteFinder.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Block, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabFlightPlan.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerLinea
        '
        TimerLinea.Enabled = True
        TimerLinea.Interval = 2000
        AddHandler TimerLinea.Tick, AddressOf Me.TimerLinea_Tick
        '
        'LabelNote
        '
        Me.LabelNote.AutoSize = True
        Me.LabelNote.BackColor = System.Drawing.Color.Transparent
        Me.LabelNote.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNote.ForeColor = System.Drawing.Color.DimGray
        Me.LabelNote.Location = New System.Drawing.Point(34, 525)
        Me.LabelNote.Name = "LabelNote"
        Me.LabelNote.Size = New System.Drawing.Size(16, 16)
        Me.LabelNote.TabIndex = 39
        Me.LabelNote.Text = "."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(21, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(617, 76)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(76, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "On-Line"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"No", "IVAO", "VATSIM"})
        Me.ComboBox1.Location = New System.Drawing.Point(146, 200)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(83, 21)
        Me.ComboBox1.TabIndex = 35
        Me.ComboBox1.Text = "NO"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(49, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Livello di volo"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox1.Location = New System.Drawing.Point(146, 170)
        Me.TextBox1.MaxLength = 3
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(50, 20)
        Me.TextBox1.TabIndex = 6
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label12.Location = New System.Drawing.Point(244, 117)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(332, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Il codice ICAO aggiornerà il nome aeroporto direttamente da Veldedor"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label13.Location = New System.Drawing.Point(244, 143)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(184, 13)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "(necessario il collegamento a internet)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(70, 147)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Matricola"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Silver
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Location = New System.Drawing.Point(146, 140)
        Me.TextBox2.MaxLength = 7
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(81, 20)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label15.Location = New System.Drawing.Point(244, 130)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(325, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Il codice volo aggiornerà automaticamente partenza e destinazione;"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.Silver
        Me.TextBox3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox3.Location = New System.Drawing.Point(146, 110)
        Me.TextBox3.MaxLength = 9
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(81, 20)
        Me.TextBox3.TabIndex = 4
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(56, 117)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Codice Volo"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.Gray
        Me.TextBox4.Location = New System.Drawing.Point(202, 80)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(287, 20)
        Me.TextBox4.TabIndex = 26
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.Silver
        Me.TextBox5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox5.Location = New System.Drawing.Point(146, 80)
        Me.TextBox5.MaxLength = 4
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(50, 20)
        Me.TextBox5.TabIndex = 3
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(71, 87)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 24
        Me.Label17.Text = "Alternato"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.Gray
        Me.TextBox6.Location = New System.Drawing.Point(202, 50)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(287, 20)
        Me.TextBox6.TabIndex = 23
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.Silver
        Me.TextBox7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox7.Location = New System.Drawing.Point(146, 50)
        Me.TextBox7.MaxLength = 4
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(50, 20)
        Me.TextBox7.TabIndex = 2
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(56, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Destinazione"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.Gray
        Me.TextBox8.Location = New System.Drawing.Point(202, 20)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        Me.TextBox8.Size = New System.Drawing.Size(287, 20)
        Me.TextBox8.TabIndex = 20
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.Silver
        Me.TextBox9.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox9.Location = New System.Drawing.Point(146, 20)
        Me.TextBox9.MaxLength = 4
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(50, 20)
        Me.TextBox9.TabIndex = 1
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(71, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Partenza"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NorteNor"
        Me.NotifyIcon1.Visible = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.Location = New System.Drawing.Point(657, 137)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 39
        Me.Button1.Text = "Start Log"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TimerVolo1
        '
        Me.TimerVolo1.Interval = 1500
        '
        'LabelRadar
        '
        Me.LabelRadar.AutoSize = True
        Me.LabelRadar.BackColor = System.Drawing.Color.Transparent
        Me.LabelRadar.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRadar.ForeColor = System.Drawing.Color.DimGray
        Me.LabelRadar.Location = New System.Drawing.Point(34, 564)
        Me.LabelRadar.Name = "LabelRadar"
        Me.LabelRadar.Size = New System.Drawing.Size(16, 16)
        Me.LabelRadar.TabIndex = 40
        Me.LabelRadar.Text = "."
        '
        'LabelFS
        '
        Me.LabelFS.AutoSize = True
        Me.LabelFS.BackColor = System.Drawing.Color.Transparent
        Me.LabelFS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFS.ForeColor = System.Drawing.Color.DimGray
        Me.LabelFS.Location = New System.Drawing.Point(34, 545)
        Me.LabelFS.Name = "LabelFS"
        Me.LabelFS.Size = New System.Drawing.Size(16, 16)
        Me.LabelFS.TabIndex = 41
        Me.LabelFS.Text = "."
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(657, 175)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 42
        Me.Button2.Text = "Stop Log"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.DimGray
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpzioniToolStripMenuItem, Me.OperazioniToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(740, 24)
        Me.MenuStrip1.TabIndex = 44
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpzioniToolStripMenuItem
        '
        Me.OpzioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSysTray, Me.menuDati, Me.menuAutosave, Me.menuSincronia, Me.MenuScollegaLL, Me.MenuVociHostess, Me.MenuVociHostessENG, Me.MenuBeaconParkBreak})
        Me.OpzioniToolStripMenuItem.Name = "OpzioniToolStripMenuItem"
        Me.OpzioniToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.OpzioniToolStripMenuItem.Text = "Opzioni"
        '
        'menuSysTray
        '
        Me.menuSysTray.CheckOnClick = True
        Me.menuSysTray.Name = "menuSysTray"
        Me.menuSysTray.Size = New System.Drawing.Size(223, 22)
        Me.menuSysTray.Text = "Usa SysTray"
        '
        'menuDati
        '
        Me.menuDati.CheckOnClick = True
        Me.menuDati.Name = "menuDati"
        Me.menuDati.Size = New System.Drawing.Size(223, 22)
        Me.menuDati.Text = "Mantieni dati piano"
        '
        'menuAutosave
        '
        Me.menuAutosave.CheckOnClick = True
        Me.menuAutosave.Name = "menuAutosave"
        Me.menuAutosave.Size = New System.Drawing.Size(223, 22)
        Me.menuAutosave.Text = "Usa Autosave JALRIVIA"
        '
        'menuSincronia
        '
        Me.menuSincronia.CheckOnClick = True
        Me.menuSincronia.Name = "menuSincronia"
        Me.menuSincronia.Size = New System.Drawing.Size(223, 22)
        Me.menuSincronia.Text = "Mantieni Sincronia Orologio"
        '
        'MenuScollegaLL
        '
        Me.MenuScollegaLL.CheckOnClick = True
        Me.MenuScollegaLL.Name = "MenuScollegaLL"
        Me.MenuScollegaLL.Size = New System.Drawing.Size(223, 22)
        Me.MenuScollegaLL.Text = "Scollega Luci da JALRIVIA"
        '
        'MenuVociHostess
        '
        Me.MenuVociHostess.CheckOnClick = True
        Me.MenuVociHostess.Name = "MenuVociHostess"
        Me.MenuVociHostess.Size = New System.Drawing.Size(223, 22)
        Me.MenuVociHostess.Text = "Voci Hostess (ITA)"
        '
        'MenuVociHostessENG
        '
        Me.MenuVociHostessENG.CheckOnClick = True
        Me.MenuVociHostessENG.Name = "MenuVociHostessENG"
        Me.MenuVociHostessENG.Size = New System.Drawing.Size(223, 22)
        Me.MenuVociHostessENG.Text = "Voci Hostess (ENG)"
        '
        'MenuBeaconParkBreak
        '
        Me.MenuBeaconParkBreak.CheckOnClick = True
        Me.MenuBeaconParkBreak.Name = "MenuBeaconParkBreak"
        Me.MenuBeaconParkBreak.Size = New System.Drawing.Size(223, 22)
        Me.MenuBeaconParkBreak.Text = "Usa Beacon-no ParkBreak"
        '
        'OperazioniToolStripMenuItem
        '
        Me.OperazioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpostaDataCorrenteToolStripMenuItem, Me.ImpostaOrarioCorrenteToolStripMenuItem, Me.ImpostaDataToolStripMenuItem, Me.ATTIVATouchAndGoToolStripMenuItem})
        Me.OperazioniToolStripMenuItem.Name = "OperazioniToolStripMenuItem"
        Me.OperazioniToolStripMenuItem.Size = New System.Drawing.Size(91, 20)
        Me.OperazioniToolStripMenuItem.Text = "Operazioni FS"
        '
        'ImpostaDataCorrenteToolStripMenuItem
        '
        Me.ImpostaDataCorrenteToolStripMenuItem.Name = "ImpostaDataCorrenteToolStripMenuItem"
        Me.ImpostaDataCorrenteToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ImpostaDataCorrenteToolStripMenuItem.Text = "Imposta data corrente"
        '
        'ImpostaOrarioCorrenteToolStripMenuItem
        '
        Me.ImpostaOrarioCorrenteToolStripMenuItem.Name = "ImpostaOrarioCorrenteToolStripMenuItem"
        Me.ImpostaOrarioCorrenteToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ImpostaOrarioCorrenteToolStripMenuItem.Text = "Imposta orario corrente"
        '
        'ImpostaDataToolStripMenuItem
        '
        Me.ImpostaDataToolStripMenuItem.Name = "ImpostaDataToolStripMenuItem"
        Me.ImpostaDataToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ImpostaDataToolStripMenuItem.Text = "Imposta data e ora corrente"
        '
        'ATTIVATouchAndGoToolStripMenuItem
        '
        Me.ATTIVATouchAndGoToolStripMenuItem.Name = "ATTIVATouchAndGoToolStripMenuItem"
        Me.ATTIVATouchAndGoToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ATTIVATouchAndGoToolStripMenuItem.Text = "ATTIVA/DISATTIVA Touch and go "
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.CreditsToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ApriLogErroriSystemaToolStripMenuItem, Me.ApriLogErroriFSToolStripMenuItem, Me.AzzeraLogToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.HelpToolStripMenuItem1.Text = "Help Principale"
        '
        'CreditsToolStripMenuItem
        '
        Me.CreditsToolStripMenuItem.Name = "CreditsToolStripMenuItem"
        Me.CreditsToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.CreditsToolStripMenuItem.Text = "Credits"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem1.Text = "Help Volo IFR"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(224, 22)
        Me.ToolStripMenuItem2.Text = "Help Volo VFR"
        '
        'ApriLogErroriSystemaToolStripMenuItem
        '
        Me.ApriLogErroriSystemaToolStripMenuItem.Name = "ApriLogErroriSystemaToolStripMenuItem"
        Me.ApriLogErroriSystemaToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ApriLogErroriSystemaToolStripMenuItem.Text = "Apri Log Errori Sistema"
        '
        'ApriLogErroriFSToolStripMenuItem
        '
        Me.ApriLogErroriFSToolStripMenuItem.Name = "ApriLogErroriFSToolStripMenuItem"
        Me.ApriLogErroriFSToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.ApriLogErroriFSToolStripMenuItem.Text = "Apri Log Errori FS"
        '
        'AzzeraLogToolStripMenuItem
        '
        Me.AzzeraLogToolStripMenuItem.Name = "AzzeraLogToolStripMenuItem"
        Me.AzzeraLogToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AzzeraLogToolStripMenuItem.Text = "Azzera Tutti i Log degli errori"
        '
        'LabelErr
        '
        Me.LabelErr.AutoSize = True
        Me.LabelErr.BackColor = System.Drawing.Color.Transparent
        Me.LabelErr.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelErr.ForeColor = System.Drawing.Color.DimGray
        Me.LabelErr.Location = New System.Drawing.Point(34, 581)
        Me.LabelErr.Name = "LabelErr"
        Me.LabelErr.Size = New System.Drawing.Size(16, 16)
        Me.LabelErr.TabIndex = 45
        Me.LabelErr.Text = "."
        '
        'TimerVolo0
        '
        Me.TimerVolo0.Enabled = True
        Me.TimerVolo0.Interval = 1500
        '
        'TimerVolo2
        '
        Me.TimerVolo2.Interval = 300000
        '
        'TimerVolo3
        '
        Me.TimerVolo3.Interval = 900000
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.Location = New System.Drawing.Point(658, 334)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 47
        Me.Button4.Text = "Radar"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gray
        Me.Button5.Location = New System.Drawing.Point(657, 375)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 48
        Me.Button5.Text = "Annulla volo"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'LabelStatus
        '
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.BackColor = System.Drawing.Color.Gray
        Me.LabelStatus.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.ForeColor = System.Drawing.Color.Black
        Me.LabelStatus.Location = New System.Drawing.Point(524, 522)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(80, 16)
        Me.LabelStatus.TabIndex = 43
        Me.LabelStatus.Text = "Fase Volo"
        '
        'TimerVolo4
        '
        Me.TimerVolo4.Enabled = True
        Me.TimerVolo4.Interval = 60000
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Tan
        Me.Button9.Location = New System.Drawing.Point(658, 215)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 49
        Me.Button9.Text = "Fuel Planner"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.Location = New System.Drawing.Point(657, 294)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 50
        Me.Button10.Text = "Panel"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.LinkLabel2)
        Me.TabPage4.Controls.Add(Me.WebBrowser3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(620, 388)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "Tracce su Maps"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(493, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "<--------"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(43, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Per poter gestire le mappe --------->"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.Location = New System.Drawing.Point(297, 3)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(188, 16)
        Me.LinkLabel2.TabIndex = 3
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Vedi le tracce sul Browser"
        '
        'WebBrowser3
        '
        Me.WebBrowser3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser3.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser3.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser3.Name = "WebBrowser3"
        Me.WebBrowser3.Size = New System.Drawing.Size(614, 382)
        Me.WebBrowser3.TabIndex = 2
        Me.WebBrowser3.Url = New System.Uri("https://www.va-portal.example/veldedor3/NorteNor/NorteNor_track_list_JALRIVIA.asp", System.UriKind.Absolute)
        '
        'TabRouteFinder
        '
        Me.TabRouteFinder.Controls.Add(Me.WebBrowser1)
        Me.TabRouteFinder.Location = New System.Drawing.Point(4, 22)
        Me.TabRouteFinder.Name = "TabRouteFinder"
        Me.TabRouteFinder.Padding = New System.Windows.Forms.Padding(3)
        Me.TabRouteFinder.Size = New System.Drawing.Size(620, 388)
        Me.TabRouteFinder.TabIndex = 2
        Me.TabRouteFinder.Text = "Route Finder"
        Me.TabRouteFinder.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(614, 382)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("https://rfinder.asalink.net/free/", System.UriKind.Absolute)
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.TabPage2.BackgroundImage = CType(resources.GetObject("TabPage2.BackgroundImage"), System.Drawing.Image)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.Button8)
        Me.TabPage2.Controls.Add(Me.LabelTmp)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Button7)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.LabelReport)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.txtReport)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(620, 388)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Report Real Time"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(483, 26)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(80, 23)
        Me.Button11.TabIndex = 53
        Me.Button11.Text = "Invio Pirep"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(363, 26)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(109, 23)
        Me.Button8.TabIndex = 52
        Me.Button8.Text = "Traccia Volo"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'LabelTmp
        '
        Me.LabelTmp.AutoSize = True
        Me.LabelTmp.BackColor = System.Drawing.Color.DarkGray
        Me.LabelTmp.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTmp.ForeColor = System.Drawing.Color.Black
        Me.LabelTmp.Location = New System.Drawing.Point(21, 7)
        Me.LabelTmp.Name = "LabelTmp"
        Me.LabelTmp.Size = New System.Drawing.Size(0, 16)
        Me.LabelTmp.TabIndex = 51
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.DarkGray
        Me.Label26.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(27, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(536, 16)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "La trasmissione report salverà una copia del file report.dat      "
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(238, 26)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(109, 23)
        Me.Button7.TabIndex = 49
        Me.Button7.Text = "Salva Report txt"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(118, 26)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(109, 23)
        Me.Button6.TabIndex = 48
        Me.Button6.Text = "Interfaccia Veldedor"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'LabelReport
        '
        Me.LabelReport.AutoSize = True
        Me.LabelReport.BackColor = System.Drawing.Color.Red
        Me.LabelReport.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelReport.Location = New System.Drawing.Point(29, 329)
        Me.LabelReport.Name = "LabelReport"
        Me.LabelReport.Size = New System.Drawing.Size(0, 16)
        Me.LabelReport.TabIndex = 47
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(26, 26)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 23)
        Me.Button3.TabIndex = 46
        Me.Button3.Text = "Send Log"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtReport
        '
        Me.txtReport.BackColor = System.Drawing.Color.Silver
        Me.txtReport.Location = New System.Drawing.Point(24, 70)
        Me.txtReport.Multiline = True
        Me.txtReport.Name = "txtReport"
        Me.txtReport.ReadOnly = True
        Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtReport.Size = New System.Drawing.Size(564, 247)
        Me.txtReport.TabIndex = 42
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.Controls.Add(Me.LabelTemp)
        Me.TabPage1.Controls.Add(Me.LabelGG1)
        Me.TabPage1.Controls.Add(Me.LabelGG)
        Me.TabPage1.Controls.Add(Me.LabelAssN02)
        Me.TabPage1.Controls.Add(Me.LabelAssN2)
        Me.TabPage1.Controls.Add(Me.LabelAssN01)
        Me.TabPage1.Controls.Add(Me.LabelAssN1)
        Me.TabPage1.Controls.Add(Me.LabelGrado)
        Me.TabPage1.Controls.Add(Me.LabelTouchAndGo)
        Me.TabPage1.Controls.Add(Me.LabelQNH)
        Me.TabPage1.Controls.Add(Me.txtTmp)
        Me.TabPage1.Controls.Add(Me.LabelBlock)
        Me.TabPage1.Controls.Add(Me.Block)
        Me.TabPage1.Controls.Add(Me.LabelConsumo)
        Me.TabPage1.Controls.Add(Me.LabelPaxWarning)
        Me.TabPage1.Controls.Add(Me.LabelPax)
        Me.TabPage1.Controls.Add(Me.LabelCodGeneric)
        Me.TabPage1.Controls.Add(Me.Labelpat2)
        Me.TabPage1.Controls.Add(Me.Labelpat1)
        Me.TabPage1.Controls.Add(Me.txtAirType)
        Me.TabPage1.Controls.Add(Me.LabelAssN0)
        Me.TabPage1.Controls.Add(Me.LabelAssN)
        Me.TabPage1.Controls.Add(Me.LabelAss2)
        Me.TabPage1.Controls.Add(Me.LabelAss1)
        Me.TabPage1.Controls.Add(Me.LabelAss0)
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.LabelVER)
        Me.TabPage1.Controls.Add(Me.LinkCodVolo)
        Me.TabPage1.Controls.Add(Me.chkCargo)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.ComboTipo)
        Me.TabPage1.Controls.Add(Me.txtNomeAereo)
        Me.TabPage1.Controls.Add(Me.txtAereo)
        Me.TabPage1.Controls.Add(Me.txtRotta)
        Me.TabPage1.Controls.Add(Me.txtFL)
        Me.TabPage1.Controls.Add(Me.txtMatr)
        Me.TabPage1.Controls.Add(Me.txtCodVolo)
        Me.TabPage1.Controls.Add(Me.txtNomeAlt)
        Me.TabPage1.Controls.Add(Me.txtIcaoAlt)
        Me.TabPage1.Controls.Add(Me.txtNomeArr)
        Me.TabPage1.Controls.Add(Me.txtIcaoArr)
        Me.TabPage1.Controls.Add(Me.txtNomeDep)
        Me.TabPage1.Controls.Add(Me.txtIcaoDep)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.comboOnLine)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(620, 388)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Piano di Volo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LabelTemp
        '
        Me.LabelTemp.AutoSize = True
        Me.LabelTemp.BackColor = System.Drawing.Color.Transparent
        Me.LabelTemp.ForeColor = System.Drawing.Color.Tomato
        Me.LabelTemp.Location = New System.Drawing.Point(484, 333)
        Me.LabelTemp.Name = "LabelTemp"
        Me.LabelTemp.Size = New System.Drawing.Size(37, 13)
        Me.LabelTemp.TabIndex = 162
        Me.LabelTemp.Text = "Temp:"
        Me.LabelTemp.Visible = False
        '
        'LabelGG1
        '
        Me.LabelGG1.AutoSize = True
        Me.LabelGG1.BackColor = System.Drawing.Color.Transparent
        Me.LabelGG1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGG1.Location = New System.Drawing.Point(564, 348)
        Me.LabelGG1.Name = "LabelGG1"
        Me.LabelGG1.Size = New System.Drawing.Size(2, 15)
        Me.LabelGG1.TabIndex = 161
        '
        'LabelGG
        '
        Me.LabelGG.AutoSize = True
        Me.LabelGG.BackColor = System.Drawing.Color.Transparent
        Me.LabelGG.Location = New System.Drawing.Point(466, 350)
        Me.LabelGG.Name = "LabelGG"
        Me.LabelGG.Size = New System.Drawing.Size(91, 13)
        Me.LabelGG.TabIndex = 160
        Me.LabelGG.Text = "Giorni a fine mese"
        '
        'LabelAssN02
        '
        Me.LabelAssN02.AutoSize = True
        Me.LabelAssN02.BackColor = System.Drawing.Color.Transparent
        Me.LabelAssN02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAssN02.Location = New System.Drawing.Point(440, 349)
        Me.LabelAssN02.Name = "LabelAssN02"
        Me.LabelAssN02.Size = New System.Drawing.Size(2, 15)
        Me.LabelAssN02.TabIndex = 159
        '
        'LabelAssN2
        '
        Me.LabelAssN2.AutoSize = True
        Me.LabelAssN2.BackColor = System.Drawing.Color.Transparent
        Me.LabelAssN2.Location = New System.Drawing.Point(324, 351)
        Me.LabelAssN2.Name = "LabelAssN2"
        Me.LabelAssN2.Size = New System.Drawing.Size(93, 13)
        Me.LabelAssN2.TabIndex = 158
        Me.LabelAssN2.Text = "Tot. voli disponibili"
        '
        'LabelAssN01
        '
        Me.LabelAssN01.AutoSize = True
        Me.LabelAssN01.BackColor = System.Drawing.Color.Transparent
        Me.LabelAssN01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAssN01.Location = New System.Drawing.Point(440, 331)
        Me.LabelAssN01.Name = "LabelAssN01"
        Me.LabelAssN01.Size = New System.Drawing.Size(2, 15)
        Me.LabelAssN01.TabIndex = 157
        '
        'LabelAssN1
        '
        Me.LabelAssN1.AutoSize = True
        Me.LabelAssN1.BackColor = System.Drawing.Color.Transparent
        Me.LabelAssN1.Location = New System.Drawing.Point(324, 333)
        Me.LabelAssN1.Name = "LabelAssN1"
        Me.LabelAssN1.Size = New System.Drawing.Size(106, 13)
        Me.LabelAssN1.TabIndex = 156
        Me.LabelAssN1.Text = "Voli in attesa di valid."
        '
        'LabelGrado
        '
        Me.LabelGrado.AutoSize = True
        Me.LabelGrado.BackColor = System.Drawing.Color.CadetBlue
        Me.LabelGrado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelGrado.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LabelGrado.ForeColor = System.Drawing.Color.Black
        Me.LabelGrado.Location = New System.Drawing.Point(229, 165)
        Me.LabelGrado.Name = "LabelGrado"
        Me.LabelGrado.Size = New System.Drawing.Size(88, 15)
        Me.LabelGrado.TabIndex = 155
        Me.LabelGrado.Text = "Master Instructor"
        '
        'LabelTouchAndGo
        '
        Me.LabelTouchAndGo.AutoSize = True
        Me.LabelTouchAndGo.BackColor = System.Drawing.Color.Red
        Me.LabelTouchAndGo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTouchAndGo.Location = New System.Drawing.Point(325, 176)
        Me.LabelTouchAndGo.Name = "LabelTouchAndGo"
        Me.LabelTouchAndGo.Size = New System.Drawing.Size(274, 16)
        Me.LabelTouchAndGo.TabIndex = 154
        Me.LabelTouchAndGo.Text = "ATTENZIONE: Touch and go  ATTIVO!"
        '
        'LabelQNH
        '
        Me.LabelQNH.AutoSize = True
        Me.LabelQNH.BackColor = System.Drawing.Color.Transparent
        Me.LabelQNH.ForeColor = System.Drawing.Color.Tomato
        Me.LabelQNH.Location = New System.Drawing.Point(484, 316)
        Me.LabelQNH.Name = "LabelQNH"
        Me.LabelQNH.Size = New System.Drawing.Size(34, 13)
        Me.LabelQNH.TabIndex = 153
        Me.LabelQNH.Text = "QNH:"
        '
        'txtTmp
        '
        Me.txtTmp.AutoSize = True
        Me.txtTmp.BackColor = System.Drawing.Color.Transparent
        Me.txtTmp.ForeColor = System.Drawing.Color.Magenta
        Me.txtTmp.Location = New System.Drawing.Point(244, 0)
        Me.txtTmp.Name = "txtTmp"
        Me.txtTmp.Size = New System.Drawing.Size(16, 13)
        Me.txtTmp.TabIndex = 152
        Me.txtTmp.Text = "..."
        '
        'LabelBlock
        '
        Me.LabelBlock.AutoSize = True
        Me.LabelBlock.BackColor = System.Drawing.Color.Transparent
        Me.LabelBlock.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelBlock.Location = New System.Drawing.Point(545, 230)
        Me.LabelBlock.Name = "LabelBlock"
        Me.LabelBlock.Size = New System.Drawing.Size(53, 13)
        Me.LabelBlock.TabIndex = 151
        Me.LabelBlock.Text = "Block Kg."
        Me.LabelBlock.Visible = False
        '
        'Block
        '
        Me.Block.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Block.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Block.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Block.Location = New System.Drawing.Point(449, 221)
        Me.Block.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Block.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.Block.Name = "Block"
        Me.Block.Size = New System.Drawing.Size(90, 22)
        Me.Block.TabIndex = 150
        Me.Block.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Block.ThousandsSeparator = True
        '
        'LabelConsumo
        '
        Me.LabelConsumo.AutoSize = True
        Me.LabelConsumo.BackColor = System.Drawing.Color.Transparent
        Me.LabelConsumo.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelConsumo.Location = New System.Drawing.Point(51, 370)
        Me.LabelConsumo.Name = "LabelConsumo"
        Me.LabelConsumo.Size = New System.Drawing.Size(118, 13)
        Me.LabelConsumo.TabIndex = 63
        Me.LabelConsumo.Text = "Consumo medio aereo: "
        Me.LabelConsumo.Visible = False
        '
        'LabelPaxWarning
        '
        Me.LabelPaxWarning.AutoSize = True
        Me.LabelPaxWarning.BackColor = System.Drawing.Color.Transparent
        Me.LabelPaxWarning.ForeColor = System.Drawing.Color.Red
        Me.LabelPaxWarning.Location = New System.Drawing.Point(328, 194)
        Me.LabelPaxWarning.Name = "LabelPaxWarning"
        Me.LabelPaxWarning.Size = New System.Drawing.Size(272, 13)
        Me.LabelPaxWarning.TabIndex = 62
        Me.LabelPaxWarning.Text = "(ATTENZIONE! pax imbarcati inf. al 40% della capienza)"
        Me.LabelPaxWarning.Visible = False
        '
        'LabelPax
        '
        Me.LabelPax.AutoSize = True
        Me.LabelPax.BackColor = System.Drawing.Color.Transparent
        Me.LabelPax.ForeColor = System.Drawing.Color.Yellow
        Me.LabelPax.Location = New System.Drawing.Point(520, 20)
        Me.LabelPax.Name = "LabelPax"
        Me.LabelPax.Size = New System.Drawing.Size(48, 13)
        Me.LabelPax.TabIndex = 61
        Me.LabelPax.Text = "pax: 100"
        Me.LabelPax.Visible = False
        '
        'LabelCodGeneric
        '
        Me.LabelCodGeneric.AutoSize = True
        Me.LabelCodGeneric.BackColor = System.Drawing.Color.Transparent
        Me.LabelCodGeneric.ForeColor = System.Drawing.Color.Red
        Me.LabelCodGeneric.Location = New System.Drawing.Point(328, 161)
        Me.LabelCodGeneric.Name = "LabelCodGeneric"
        Me.LabelCodGeneric.Size = New System.Drawing.Size(162, 13)
        Me.LabelCodGeneric.TabIndex = 60
        Me.LabelCodGeneric.Text = "(codice generico - NON USARE)"
        Me.LabelCodGeneric.Visible = False
        '
        'Labelpat2
        '
        Me.Labelpat2.AutoSize = True
        Me.Labelpat2.BackColor = System.Drawing.Color.Transparent
        Me.Labelpat2.ForeColor = System.Drawing.Color.ForestGreen
        Me.Labelpat2.Location = New System.Drawing.Point(495, 79)
        Me.Labelpat2.Name = "Labelpat2"
        Me.Labelpat2.Size = New System.Drawing.Size(88, 13)
        Me.Labelpat2.TabIndex = 59
        Me.Labelpat2.Text = "(patch usc. pista)"
        Me.Labelpat2.Visible = False
        '
        'Labelpat1
        '
        Me.Labelpat1.AutoSize = True
        Me.Labelpat1.BackColor = System.Drawing.Color.Transparent
        Me.Labelpat1.ForeColor = System.Drawing.Color.ForestGreen
        Me.Labelpat1.Location = New System.Drawing.Point(495, 49)
        Me.Labelpat1.Name = "Labelpat1"
        Me.Labelpat1.Size = New System.Drawing.Size(88, 13)
        Me.Labelpat1.TabIndex = 58
        Me.Labelpat1.Text = "(patch usc. pista)"
        Me.Labelpat1.Visible = False
        '
        'txtAirType
        '
        Me.txtAirType.AutoSize = True
        Me.txtAirType.BackColor = System.Drawing.Color.Transparent
        Me.txtAirType.ForeColor = System.Drawing.Color.LightGray
        Me.txtAirType.Location = New System.Drawing.Point(392, 19)
        Me.txtAirType.Name = "txtAirType"
        Me.txtAirType.Size = New System.Drawing.Size(66, 13)
        Me.txtAirType.TabIndex = 57
        Me.txtAirType.Text = "Aircraft type:"
        '
        'LabelAssN0
        '
        Me.LabelAssN0.AutoSize = True
        Me.LabelAssN0.BackColor = System.Drawing.Color.Transparent
        Me.LabelAssN0.Location = New System.Drawing.Point(324, 314)
        Me.LabelAssN0.Name = "LabelAssN0"
        Me.LabelAssN0.Size = New System.Drawing.Size(96, 13)
        Me.LabelAssN0.TabIndex = 56
        Me.LabelAssN0.Text = "Voli liberi disponibili"
        '
        'LabelAssN
        '
        Me.LabelAssN.AutoSize = True
        Me.LabelAssN.BackColor = System.Drawing.Color.Transparent
        Me.LabelAssN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAssN.Location = New System.Drawing.Point(440, 314)
        Me.LabelAssN.Name = "LabelAssN"
        Me.LabelAssN.Size = New System.Drawing.Size(2, 15)
        Me.LabelAssN.TabIndex = 55
        '
        'LabelAss2
        '
        Me.LabelAss2.AutoSize = True
        Me.LabelAss2.BackColor = System.Drawing.Color.Transparent
        Me.LabelAss2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAss2.Location = New System.Drawing.Point(228, 314)
        Me.LabelAss2.Name = "LabelAss2"
        Me.LabelAss2.Size = New System.Drawing.Size(2, 15)
        Me.LabelAss2.TabIndex = 54
        '
        'LabelAss1
        '
        Me.LabelAss1.AutoSize = True
        Me.LabelAss1.BackColor = System.Drawing.Color.Transparent
        Me.LabelAss1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelAss1.Location = New System.Drawing.Point(149, 314)
        Me.LabelAss1.Name = "LabelAss1"
        Me.LabelAss1.Size = New System.Drawing.Size(2, 15)
        Me.LabelAss1.TabIndex = 53
        '
        'LabelAss0
        '
        Me.LabelAss0.AutoSize = True
        Me.LabelAss0.BackColor = System.Drawing.Color.Transparent
        Me.LabelAss0.Location = New System.Drawing.Point(54, 314)
        Me.LabelAss0.Name = "LabelAss0"
        Me.LabelAss0.Size = New System.Drawing.Size(69, 13)
        Me.LabelAss0.TabIndex = 52
        Me.LabelAss0.Text = "Assegnazioni"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(71, 109)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(49, 13)
        Me.LinkLabel1.TabIndex = 46
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Alternato"
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        'LabelVER
        '
        Me.LabelVER.AutoSize = True
        Me.LabelVER.BackColor = System.Drawing.Color.Transparent
        Me.LabelVER.ForeColor = System.Drawing.Color.LightGray
        Me.LabelVER.Location = New System.Drawing.Point(244, 20)
        Me.LabelVER.Name = "LabelVER"
        Me.LabelVER.Size = New System.Drawing.Size(94, 13)
        Me.LabelVER.TabIndex = 45
        Me.LabelVER.Text = "Il tuo simulatore e':"
        '
        'LinkCodVolo
        '
        Me.LinkCodVolo.AutoSize = True
        Me.LinkCodVolo.BackColor = System.Drawing.Color.Transparent
        Me.LinkCodVolo.LinkColor = System.Drawing.Color.Navy
        Me.LinkCodVolo.Location = New System.Drawing.Point(56, 21)
        Me.LinkCodVolo.Name = "LinkCodVolo"
        Me.LinkCodVolo.Size = New System.Drawing.Size(64, 13)
        Me.LinkCodVolo.TabIndex = 44
        Me.LinkCodVolo.TabStop = True
        Me.LinkCodVolo.Text = "Codice Volo"
        Me.LinkCodVolo.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        '
        'chkCargo
        '
        Me.chkCargo.AutoSize = True
        Me.chkCargo.BackColor = System.Drawing.Color.Transparent
        Me.chkCargo.Location = New System.Drawing.Point(345, 225)
        Me.chkCargo.Name = "chkCargo"
        Me.chkCargo.Size = New System.Drawing.Size(54, 17)
        Me.chkCargo.TabIndex = 11
        Me.chkCargo.Text = "Cargo"
        Me.chkCargo.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(299, 229)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(28, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Tipo"
        '
        'ComboTipo
        '
        Me.ComboTipo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ComboTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipo.FormattingEnabled = True
        Me.ComboTipo.Items.AddRange(New Object() {"IFR", "VFR", "ZULU", "YANKEE"})
        Me.ComboTipo.Location = New System.Drawing.Point(226, 221)
        Me.ComboTipo.Name = "ComboTipo"
        Me.ComboTipo.Size = New System.Drawing.Size(67, 21)
        Me.ComboTipo.TabIndex = 9
        '
        'txtNomeAereo
        '
        Me.txtNomeAereo.BackColor = System.Drawing.Color.Gray
        Me.txtNomeAereo.Location = New System.Drawing.Point(203, 131)
        Me.txtNomeAereo.Name = "txtNomeAereo"
        Me.txtNomeAereo.ReadOnly = True
        Me.txtNomeAereo.Size = New System.Drawing.Size(287, 20)
        Me.txtNomeAereo.TabIndex = 41
        '
        'txtAereo
        '
        Me.txtAereo.BackColor = System.Drawing.Color.Silver
        Me.txtAereo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAereo.Location = New System.Drawing.Point(146, 131)
        Me.txtAereo.MaxLength = 3
        Me.txtAereo.Name = "txtAereo"
        Me.txtAereo.Size = New System.Drawing.Size(50, 20)
        Me.txtAereo.TabIndex = 5
        Me.txtAereo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRotta
        '
        Me.txtRotta.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtRotta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRotta.Location = New System.Drawing.Point(146, 251)
        Me.txtRotta.Multiline = True
        Me.txtRotta.Name = "txtRotta"
        Me.txtRotta.Size = New System.Drawing.Size(393, 57)
        Me.txtRotta.TabIndex = 10
        '
        'txtFL
        '
        Me.txtFL.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.txtFL.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFL.Location = New System.Drawing.Point(146, 191)
        Me.txtFL.MaxLength = 3
        Me.txtFL.Name = "txtFL"
        Me.txtFL.Size = New System.Drawing.Size(50, 20)
        Me.txtFL.TabIndex = 7
        Me.txtFL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMatr
        '
        Me.txtMatr.BackColor = System.Drawing.Color.Silver
        Me.txtMatr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMatr.Location = New System.Drawing.Point(146, 161)
        Me.txtMatr.MaxLength = 7
        Me.txtMatr.Name = "txtMatr"
        Me.txtMatr.Size = New System.Drawing.Size(81, 20)
        Me.txtMatr.TabIndex = 6
        Me.txtMatr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCodVolo
        '
        Me.txtCodVolo.BackColor = System.Drawing.Color.Silver
        Me.txtCodVolo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodVolo.Location = New System.Drawing.Point(146, 14)
        Me.txtCodVolo.MaxLength = 9
        Me.txtCodVolo.Name = "txtCodVolo"
        Me.txtCodVolo.Size = New System.Drawing.Size(81, 20)
        Me.txtCodVolo.TabIndex = 1
        Me.txtCodVolo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNomeAlt
        '
        Me.txtNomeAlt.BackColor = System.Drawing.Color.Gray
        Me.txtNomeAlt.Location = New System.Drawing.Point(202, 102)
        Me.txtNomeAlt.Name = "txtNomeAlt"
        Me.txtNomeAlt.ReadOnly = True
        Me.txtNomeAlt.Size = New System.Drawing.Size(287, 20)
        Me.txtNomeAlt.TabIndex = 26
        '
        'txtIcaoAlt
        '
        Me.txtIcaoAlt.BackColor = System.Drawing.Color.Silver
        Me.txtIcaoAlt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIcaoAlt.Location = New System.Drawing.Point(146, 102)
        Me.txtIcaoAlt.MaxLength = 4
        Me.txtIcaoAlt.Name = "txtIcaoAlt"
        Me.txtIcaoAlt.Size = New System.Drawing.Size(50, 20)
        Me.txtIcaoAlt.TabIndex = 4
        Me.txtIcaoAlt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNomeArr
        '
        Me.txtNomeArr.BackColor = System.Drawing.Color.Gray
        Me.txtNomeArr.Location = New System.Drawing.Point(202, 72)
        Me.txtNomeArr.Name = "txtNomeArr"
        Me.txtNomeArr.ReadOnly = True
        Me.txtNomeArr.Size = New System.Drawing.Size(287, 20)
        Me.txtNomeArr.TabIndex = 23
        '
        'txtIcaoArr
        '
        Me.txtIcaoArr.BackColor = System.Drawing.Color.Silver
        Me.txtIcaoArr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIcaoArr.Location = New System.Drawing.Point(146, 72)
        Me.txtIcaoArr.MaxLength = 4
        Me.txtIcaoArr.Name = "txtIcaoArr"
        Me.txtIcaoArr.Size = New System.Drawing.Size(50, 20)
        Me.txtIcaoArr.TabIndex = 3
        Me.txtIcaoArr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNomeDep
        '
        Me.txtNomeDep.BackColor = System.Drawing.Color.Gray
        Me.txtNomeDep.Location = New System.Drawing.Point(202, 42)
        Me.txtNomeDep.Name = "txtNomeDep"
        Me.txtNomeDep.ReadOnly = True
        Me.txtNomeDep.Size = New System.Drawing.Size(287, 20)
        Me.txtNomeDep.TabIndex = 20
        '
        'txtIcaoDep
        '
        Me.txtIcaoDep.BackColor = System.Drawing.Color.Silver
        Me.txtIcaoDep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIcaoDep.Location = New System.Drawing.Point(146, 42)
        Me.txtIcaoDep.MaxLength = 4
        Me.txtIcaoDep.Name = "txtIcaoDep"
        Me.txtIcaoDep.Size = New System.Drawing.Size(50, 20)
        Me.txtIcaoDep.TabIndex = 2
        Me.txtIcaoDep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(39, 138)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(81, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Cod. Iata Aereo"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label21.Location = New System.Drawing.Point(199, 195)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "(tre cifre)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(87, 276)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(33, 13)
        Me.Label20.TabIndex = 38
        Me.Label20.Text = "Rotta"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(76, 229)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "On-Line"
        '
        'comboOnLine
        '
        Me.comboOnLine.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.comboOnLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboOnLine.FormattingEnabled = True
        Me.comboOnLine.Items.AddRange(New Object() {"No", "IVAO", "VATSIM"})
        Me.comboOnLine.Location = New System.Drawing.Point(146, 221)
        Me.comboOnLine.Name = "comboOnLine"
        Me.comboOnLine.Size = New System.Drawing.Size(74, 21)
        Me.comboOnLine.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(28, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 13)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Livello max di volo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(70, 168)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Matricola"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(52, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Destinazione"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Location = New System.Drawing.Point(71, 49)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(49, 13)
        Me.Label46.TabIndex = 12
        Me.Label46.Text = "Partenza"
        '
        'TabFlightPlan
        '
        Me.TabFlightPlan.Controls.Add(Me.TabPage1)
        Me.TabFlightPlan.Controls.Add(Me.TabPage2)
        Me.TabFlightPlan.Controls.Add(Me.TabPage3)
        Me.TabFlightPlan.Controls.Add(Me.TabPage4)
        Me.TabFlightPlan.Controls.Add(Me.TabPage5)
        Me.TabFlightPlan.Controls.Add(Me.TabPage6)
        Me.TabFlightPlan.Controls.Add(Me.TabPage7)
        Me.TabFlightPlan.Location = New System.Drawing.Point(21, 104)
        Me.TabFlightPlan.Name = "TabFlightPlan"
        Me.TabFlightPlan.SelectedIndex = 0
        Me.TabFlightPlan.Size = New System.Drawing.Size(628, 414)
        Me.TabFlightPlan.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.WebBrowser2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(620, 388)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "Timetable"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser2.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(614, 382)
        Me.WebBrowser2.TabIndex = 3
        Me.WebBrowser2.Url = New System.Uri("https://www.va-portal.example/Veldedor3/NorteNor/TT.asp", System.UriKind.Absolute)
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.WebBrowser4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(620, 388)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "Classifica JALRIVIA"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'WebBrowser4
        '
        Me.WebBrowser4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser4.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser4.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser4.Name = "WebBrowser4"
        Me.WebBrowser4.Size = New System.Drawing.Size(614, 382)
        Me.WebBrowser4.TabIndex = 0
        Me.WebBrowser4.Url = New System.Uri("https://www.va-portal.example/veldedor3/NorteNor/NorteNor_classifica_JALRIVIA.asp", System.UriKind.Absolute)
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Button14)
        Me.TabPage6.Controls.Add(Me.Button13)
        Me.TabPage6.Controls.Add(Me.WebBrowser5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(620, 388)
        Me.TabPage6.TabIndex = 7
        Me.TabPage6.Text = "MAIL"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Button14.Location = New System.Drawing.Point(445, 0)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(119, 23)
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "Torna alla lista"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.YellowGreen
        Me.Button13.Location = New System.Drawing.Point(320, 0)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(119, 23)
        Me.Button13.TabIndex = 1
        Me.Button13.Text = "Segna come Lette"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'WebBrowser5
        '
        Me.WebBrowser5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser5.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser5.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser5.Name = "WebBrowser5"
        Me.WebBrowser5.Size = New System.Drawing.Size(614, 382)
        Me.WebBrowser5.TabIndex = 0
        Me.WebBrowser5.Url = New System.Uri("https://www.va-portal.example/veldedor3/NorteNor/NorteNor_mail_local.asp", System.UriKind.Absolute)
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Button15)
        Me.TabPage7.Controls.Add(Me.WebBrowser6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(620, 388)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "NEWS"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Button15.Location = New System.Drawing.Point(445, 0)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(119, 23)
        Me.Button15.TabIndex = 3
        Me.Button15.Text = "Torna alla lista"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'WebBrowser6
        '
        Me.WebBrowser6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser6.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser6.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser6.Name = "WebBrowser6"
        Me.WebBrowser6.Size = New System.Drawing.Size(614, 382)
        Me.WebBrowser6.TabIndex = 0
        Me.WebBrowser6.Url = New System.Uri("https://www.va-portal.example/veldedor3/NorteNor/NorteNor_news.asp", System.UriKind.Absolute)
        '
        'TimerAutosave
        '
        Me.TimerAutosave.Interval = 180000
        '
        'LabelPanel
        '
        Me.LabelPanel.AutoSize = True
        Me.LabelPanel.BackColor = System.Drawing.Color.Silver
        Me.LabelPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelPanel.Location = New System.Drawing.Point(655, 421)
        Me.LabelPanel.Name = "LabelPanel"
        Me.LabelPanel.Size = New System.Drawing.Size(78, 15)
        Me.LabelPanel.TabIndex = 51
        Me.LabelPanel.Text = "Panel Standby"
        '
        'ButtonForzaStopLog
        '
        Me.ButtonForzaStopLog.BackColor = System.Drawing.Color.BlueViolet
        Me.ButtonForzaStopLog.Enabled = False
        Me.ButtonForzaStopLog.Location = New System.Drawing.Point(524, 539)
        Me.ButtonForzaStopLog.Name = "ButtonForzaStopLog"
        Me.ButtonForzaStopLog.Size = New System.Drawing.Size(114, 23)
        Me.ButtonForzaStopLog.TabIndex = 52
        Me.ButtonForzaStopLog.Text = "Forza chiusura volo"
        Me.ButtonForzaStopLog.UseVisualStyleBackColor = False
        Me.ButtonForzaStopLog.Visible = False
        '
        'TimerAss
        '
        Me.TimerAss.Enabled = True
        Me.TimerAss.Interval = 5000
        '
        'TimerCHK
        '
        Me.TimerCHK.Interval = 1000
        '
        'TimerCHKrepeat
        '
        Me.TimerCHKrepeat.Interval = 15000
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.Location = New System.Drawing.Point(658, 254)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 53
        Me.Button12.Text = "Gauge"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'LabelMail
        '
        Me.LabelMail.AutoSize = True
        Me.LabelMail.BackColor = System.Drawing.Color.Red
        Me.LabelMail.Location = New System.Drawing.Point(382, 86)
        Me.LabelMail.Name = "LabelMail"
        Me.LabelMail.Size = New System.Drawing.Size(10, 13)
        Me.LabelMail.TabIndex = 54
        Me.LabelMail.Text = "-"
        '
        'LabelNews
        '
        Me.LabelNews.AutoSize = True
        Me.LabelNews.BackColor = System.Drawing.Color.Fuchsia
        Me.LabelNews.Location = New System.Drawing.Point(468, 86)
        Me.LabelNews.Name = "LabelNews"
        Me.LabelNews.Size = New System.Drawing.Size(10, 13)
        Me.LabelNews.TabIndex = 55
        Me.LabelNews.Text = "-"
        '
        'LabelInter
        '
        Me.LabelInter.AutoSize = True
        Me.LabelInter.BackColor = System.Drawing.Color.OrangeRed
        Me.LabelInter.Location = New System.Drawing.Point(26, 86)
        Me.LabelInter.Name = "LabelInter"
        Me.LabelInter.Size = New System.Drawing.Size(180, 13)
        Me.LabelInter.TabIndex = 56
        Me.LabelInter.Text = "Hai dei voli non spediti sullinterfaccia"
        '
        'LabelInter1
        '
        Me.LabelInter1.AutoSize = True
        Me.LabelInter1.Location = New System.Drawing.Point(212, 86)
        Me.LabelInter1.Name = "LabelInter1"
        Me.LabelInter1.Size = New System.Drawing.Size(87, 13)
        Me.LabelInter1.TabIndex = 57
        Me.LabelInter1.TabStop = True
        Me.LabelInter1.Text = "Vai all'Interfaccia"
        '
        'LabelInter2
        '
        Me.LabelInter2.AutoSize = True
        Me.LabelInter2.Location = New System.Drawing.Point(308, 86)
        Me.LabelInter2.Name = "LabelInter2"
        Me.LabelInter2.Size = New System.Drawing.Size(52, 13)
        Me.LabelInter2.TabIndex = 58
        Me.LabelInter2.TabStop = True
        Me.LabelInter2.Text = "Cancellali"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(740, 604)
        Me.Controls.Add(Me.LabelInter2)
        Me.Controls.Add(Me.LabelInter1)
        Me.Controls.Add(Me.LabelInter)
        Me.Controls.Add(Me.LabelNews)
        Me.Controls.Add(Me.LabelMail)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.ButtonForzaStopLog)
        Me.Controls.Add(Me.LabelPanel)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.LabelErr)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LabelFS)
        Me.Controls.Add(Me.LabelRadar)
        Me.Controls.Add(Me.LabelNote)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TabFlightPlan)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "NorteNor"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabRouteFinder.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Block, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabFlightPlan.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
