Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ntfTrayIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuTrayIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRipetiUltimoAforsima = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlayWebRadio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebRadio1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPreferita1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSegnalaWebRadio1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStopWebRadio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebRadio2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPreferita2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSegnalaWebRadio2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUltimoAvviso = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProssimoDigiuno = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAvvia = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFerma = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSchermoIntero = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAssociazioneMivaDorDellAtman = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGaiaDay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTandava = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMovimentoSadvipra = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShantiMantra = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSlideShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinea1SchermoIntero = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOrario = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinea1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuImpostazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInformazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinea2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTester = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLinea3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrAllarme = New System.Windows.Forms.Timer(Me.components)
        Me.lblSaggio = New System.Windows.Forms.Label()
        Me.tmrPlayWebRadio = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSaluto = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSveglia = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPrabhatSamgiita = New System.Windows.Forms.Timer(Me.components)
        Me.pct16x16Ekadashi2 = New System.Windows.Forms.PictureBox()
        Me.pct16x16Ekadashi1 = New System.Windows.Forms.PictureBox()
        Me.pct16x16Amavasya = New System.Windows.Forms.PictureBox()
        Me.pct16x16Purnima = New System.Windows.Forms.PictureBox()
        Me.pctEkadashi2 = New System.Windows.Forms.PictureBox()
        Me.pctEkadashi1 = New System.Windows.Forms.PictureBox()
        Me.pctLunaPiena = New System.Windows.Forms.PictureBox()
        Me.pctLunaNuova = New System.Windows.Forms.PictureBox()
        Me.pctFaseLunare = New System.Windows.Forms.PictureBox()
        Me.mnuTrayIcon.SuspendLayout()
        CType(Me.pct16x16Ekadashi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct16x16Ekadashi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct16x16Amavasya, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct16x16Purnima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctEkadashi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctEkadashi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLunaPiena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLunaNuova, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctFaseLunare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ntfTrayIcon
        '
        Me.ntfTrayIcon.ContextMenuStrip = Me.mnuTrayIcon
        Me.ntfTrayIcon.Icon = CType(resources.GetObject("ntfTrayIcon.Icon"), System.Drawing.Icon)
        Me.ntfTrayIcon.Text = "MivaDor.org Time"
        '
        'mnuTrayIcon
        '
        Me.mnuTrayIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRipetiUltimoAforsima, Me.mnuPlayWebRadio, Me.mnuStopWebRadio, Me.mnuUltimoAvviso, Me.mnuProssimoDigiuno, Me.mnuAvvia, Me.mnuFerma, Me.mnuSchermoIntero, Me.mnuLinea1, Me.mnuImpostazioni, Me.mnuInformazioni, Me.mnuLinea2, Me.mnuTester, Me.mnuLinea3, Me.mnuEsci})
        Me.mnuTrayIcon.Name = "mnuImpostazioni"
        Me.mnuTrayIcon.Size = New System.Drawing.Size(198, 308)
        '
        'mnuRipetiUltimoAforsima
        '
        Me.mnuRipetiUltimoAforsima.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRipetiUltimoAforsima.Name = "mnuRipetiUltimoAforsima"
        Me.mnuRipetiUltimoAforsima.Size = New System.Drawing.Size(197, 22)
        Me.mnuRipetiUltimoAforsima.Text = "Ripeti ultimo aforsima"
        '
        'mnuPlayWebRadio
        '
        Me.mnuPlayWebRadio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWebRadio1, Me.ToolStripMenuItem1, Me.mnuPreferita1, Me.mnuSegnalaWebRadio1, Me.mnuPlay})
        Me.mnuPlayWebRadio.Image = CType(resources.GetObject("mnuPlayWebRadio.Image"), System.Drawing.Image)
        Me.mnuPlayWebRadio.Name = "mnuPlayWebRadio"
        Me.mnuPlayWebRadio.Size = New System.Drawing.Size(197, 22)
        Me.mnuPlayWebRadio.Text = "Play web radio"
        '
        'mnuWebRadio1
        '
        Me.mnuWebRadio1.Enabled = False
        Me.mnuWebRadio1.Name = "mnuWebRadio1"
        Me.mnuWebRadio1.Size = New System.Drawing.Size(261, 22)
        Me.mnuWebRadio1.Text = "WebRadio"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(258, 6)
        '
        'mnuPreferita1
        '
        Me.mnuPreferita1.Name = "mnuPreferita1"
        Me.mnuPreferita1.Size = New System.Drawing.Size(261, 22)
        Me.mnuPreferita1.Text = "Preferita"
        '
        'mnuSegnalaWebRadio1
        '
        Me.mnuSegnalaWebRadio1.Name = "mnuSegnalaWebRadio1"
        Me.mnuSegnalaWebRadio1.Size = New System.Drawing.Size(261, 22)
        Me.mnuSegnalaWebRadio1.Text = "Segnala streaming non funzionante"
        '
        'mnuPlay
        '
        Me.mnuPlay.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuPlay.Name = "mnuPlay"
        Me.mnuPlay.Size = New System.Drawing.Size(261, 22)
        Me.mnuPlay.Text = "Play"
        '
        'mnuStopWebRadio
        '
        Me.mnuStopWebRadio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWebRadio2, Me.ToolStripMenuItem2, Me.mnuPreferita2, Me.mnuSegnalaWebRadio2, Me.mnuStop})
        Me.mnuStopWebRadio.Image = CType(resources.GetObject("mnuStopWebRadio.Image"), System.Drawing.Image)
        Me.mnuStopWebRadio.Name = "mnuStopWebRadio"
        Me.mnuStopWebRadio.Size = New System.Drawing.Size(197, 22)
        Me.mnuStopWebRadio.Text = "Stop web radio"
        Me.mnuStopWebRadio.Visible = False
        '
        'mnuWebRadio2
        '
        Me.mnuWebRadio2.Enabled = False
        Me.mnuWebRadio2.Name = "mnuWebRadio2"
        Me.mnuWebRadio2.Size = New System.Drawing.Size(261, 22)
        Me.mnuWebRadio2.Text = "WebRadio"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(258, 6)
        '
        'mnuPreferita2
        '
        Me.mnuPreferita2.Name = "mnuPreferita2"
        Me.mnuPreferita2.Size = New System.Drawing.Size(261, 22)
        Me.mnuPreferita2.Text = "Preferita"
        '
        'mnuSegnalaWebRadio2
        '
        Me.mnuSegnalaWebRadio2.Name = "mnuSegnalaWebRadio2"
        Me.mnuSegnalaWebRadio2.Size = New System.Drawing.Size(261, 22)
        Me.mnuSegnalaWebRadio2.Text = "Segnala streaming non funzionante"
        '
        'mnuStop
        '
        Me.mnuStop.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuStop.Name = "mnuStop"
        Me.mnuStop.Size = New System.Drawing.Size(261, 22)
        Me.mnuStop.Text = "Stop"
        '
        'mnuUltimoAvviso
        '
        Me.mnuUltimoAvviso.Name = "mnuUltimoAvviso"
        Me.mnuUltimoAvviso.Size = New System.Drawing.Size(197, 22)
        Me.mnuUltimoAvviso.Text = "Mostra ultimo avviso"
        '
        'mnuProssimoDigiuno
        '
        Me.mnuProssimoDigiuno.Name = "mnuProssimoDigiuno"
        Me.mnuProssimoDigiuno.Size = New System.Drawing.Size(197, 22)
        Me.mnuProssimoDigiuno.Text = "Prossimo digiuno"
        '
        'mnuAvvia
        '
        Me.mnuAvvia.Image = CType(resources.GetObject("mnuAvvia.Image"), System.Drawing.Image)
        Me.mnuAvvia.Name = "mnuAvvia"
        Me.mnuAvvia.Size = New System.Drawing.Size(197, 22)
        Me.mnuAvvia.Text = "Avvia"
        Me.mnuAvvia.Visible = False
        '
        'mnuFerma
        '
        Me.mnuFerma.Image = CType(resources.GetObject("mnuFerma.Image"), System.Drawing.Image)
        Me.mnuFerma.Name = "mnuFerma"
        Me.mnuFerma.Size = New System.Drawing.Size(197, 22)
        Me.mnuFerma.Text = "Pausa"
        Me.mnuFerma.Visible = False
        '
        'mnuSchermoIntero
        '
        Me.mnuSchermoIntero.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAssociazioneMivaDorDellAtman, Me.mnuGaiaDay, Me.mnuTandava, Me.mnuMovimentoSadvipra, Me.mnuShantiMantra, Me.mnuSlideShow, Me.mnuLinea1SchermoIntero, Me.mnuOrario, Me.mnuTimer})
        Me.mnuSchermoIntero.Name = "mnuSchermoIntero"
        Me.mnuSchermoIntero.Size = New System.Drawing.Size(197, 22)
        Me.mnuSchermoIntero.Text = "Schermo intero"
        '
        'mnuAssociazioneMivaDorDellAtman
        '
        Me.mnuAssociazioneMivaDorDellAtman.Name = "mnuAssociazioneMivaDorDellAtman"
        Me.mnuAssociazioneMivaDorDellAtman.Size = New System.Drawing.Size(272, 22)
        Me.mnuAssociazioneMivaDorDellAtman.Text = "Associazione ""MivaDor dell'Atman"""
        '
        'mnuGaiaDay
        '
        Me.mnuGaiaDay.Name = "mnuGaiaDay"
        Me.mnuGaiaDay.Size = New System.Drawing.Size(272, 22)
        Me.mnuGaiaDay.Text = "Gaia Day"
        '
        'mnuTandava
        '
        Me.mnuTandava.Name = "mnuTandava"
        Me.mnuTandava.Size = New System.Drawing.Size(272, 22)
        Me.mnuTandava.Text = "Tandava"
        '
        'mnuMovimentoSadvipra
        '
        Me.mnuMovimentoSadvipra.Name = "mnuMovimentoSadvipra"
        Me.mnuMovimentoSadvipra.Size = New System.Drawing.Size(272, 22)
        Me.mnuMovimentoSadvipra.Text = "Movimento Sadvipra"
        Me.mnuMovimentoSadvipra.Visible = False
        '
        'mnuShantiMantra
        '
        Me.mnuShantiMantra.Name = "mnuShantiMantra"
        Me.mnuShantiMantra.Size = New System.Drawing.Size(272, 22)
        Me.mnuShantiMantra.Text = "Shanti mantra"
        Me.mnuShantiMantra.Visible = False
        '
        'mnuSlideShow
        '
        Me.mnuSlideShow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSlideShow.Name = "mnuSlideShow"
        Me.mnuSlideShow.Size = New System.Drawing.Size(272, 22)
        Me.mnuSlideShow.Text = "Slide show"
        '
        'mnuLinea1SchermoIntero
        '
        Me.mnuLinea1SchermoIntero.Name = "mnuLinea1SchermoIntero"
        Me.mnuLinea1SchermoIntero.Size = New System.Drawing.Size(269, 6)
        '
        'mnuOrario
        '
        Me.mnuOrario.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOrario.Name = "mnuOrario"
        Me.mnuOrario.Size = New System.Drawing.Size(272, 22)
        Me.mnuOrario.Text = "Orario"
        '
        'mnuTimer
        '
        Me.mnuTimer.Name = "mnuTimer"
        Me.mnuTimer.Size = New System.Drawing.Size(272, 22)
        Me.mnuTimer.Text = "Timer"
        '
        'mnuLinea1
        '
        Me.mnuLinea1.Name = "mnuLinea1"
        Me.mnuLinea1.Size = New System.Drawing.Size(194, 6)
        '
        'mnuImpostazioni
        '
        Me.mnuImpostazioni.Image = CType(resources.GetObject("mnuImpostazioni.Image"), System.Drawing.Image)
        Me.mnuImpostazioni.Name = "mnuImpostazioni"
        Me.mnuImpostazioni.Size = New System.Drawing.Size(197, 22)
        Me.mnuImpostazioni.Text = "Impostazioni"
        '
        'mnuInformazioni
        '
        Me.mnuInformazioni.Image = CType(resources.GetObject("mnuInformazioni.Image"), System.Drawing.Image)
        Me.mnuInformazioni.Name = "mnuInformazioni"
        Me.mnuInformazioni.Size = New System.Drawing.Size(197, 22)
        Me.mnuInformazioni.Text = "Informazioni su"
        '
        'mnuLinea2
        '
        Me.mnuLinea2.Name = "mnuLinea2"
        Me.mnuLinea2.Size = New System.Drawing.Size(194, 6)
        Me.mnuLinea2.Visible = False
        '
        'mnuTester
        '
        Me.mnuTester.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuTester.Name = "mnuTester"
        Me.mnuTester.Size = New System.Drawing.Size(197, 22)
        Me.mnuTester.Text = "Tester"
        Me.mnuTester.Visible = False
        '
        'mnuLinea3
        '
        Me.mnuLinea3.Name = "mnuLinea3"
        Me.mnuLinea3.Size = New System.Drawing.Size(194, 6)
        Me.mnuLinea3.Visible = False
        '
        'mnuEsci
        '
        Me.mnuEsci.Image = CType(resources.GetObject("mnuEsci.Image"), System.Drawing.Image)
        Me.mnuEsci.Name = "mnuEsci"
        Me.mnuEsci.Size = New System.Drawing.Size(197, 22)
        Me.mnuEsci.Text = "Esci"
        Me.mnuEsci.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        '
        'tmrAllarme
        '
        Me.tmrAllarme.Enabled = True
        Me.tmrAllarme.Interval = 1
        '
        'lblSaggio
        '
        Me.lblSaggio.AutoSize = True
        Me.lblSaggio.BackColor = System.Drawing.Color.Transparent
        Me.lblSaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaggio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.lblSaggio.Location = New System.Drawing.Point(14, 158)
        Me.lblSaggio.Name = "lblSaggio"
        Me.lblSaggio.Size = New System.Drawing.Size(460, 42)
        Me.lblSaggio.TabIndex = 1
        Me.lblSaggio.Text = "MIVADOR.ORG TIME"
        Me.lblSaggio.Visible = False
        '
        'tmrPlayWebRadio
        '
        Me.tmrPlayWebRadio.Interval = 1000
        '
        'tmrSaluto
        '
        Me.tmrSaluto.Interval = 1000
        '
        'tmrSveglia
        '
        Me.tmrSveglia.Enabled = True
        Me.tmrSveglia.Interval = 1
        '
        'tmrPrabhatSamgiita
        '
        Me.tmrPrabhatSamgiita.Interval = 1
        '
        'pct16x16Ekadashi2
        '
        Me.pct16x16Ekadashi2.Image = CType(resources.GetObject("pct16x16Ekadashi2.Image"), System.Drawing.Image)
        Me.pct16x16Ekadashi2.Location = New System.Drawing.Point(447, 108)
        Me.pct16x16Ekadashi2.Name = "pct16x16Ekadashi2"
        Me.pct16x16Ekadashi2.Size = New System.Drawing.Size(16, 16)
        Me.pct16x16Ekadashi2.TabIndex = 10
        Me.pct16x16Ekadashi2.TabStop = False
        '
        'pct16x16Ekadashi1
        '
        Me.pct16x16Ekadashi1.Image = CType(resources.GetObject("pct16x16Ekadashi1.Image"), System.Drawing.Image)
        Me.pct16x16Ekadashi1.Location = New System.Drawing.Point(333, 108)
        Me.pct16x16Ekadashi1.Name = "pct16x16Ekadashi1"
        Me.pct16x16Ekadashi1.Size = New System.Drawing.Size(16, 16)
        Me.pct16x16Ekadashi1.TabIndex = 9
        Me.pct16x16Ekadashi1.TabStop = False
        '
        'pct16x16Amavasya
        '
        Me.pct16x16Amavasya.Image = CType(resources.GetObject("pct16x16Amavasya.Image"), System.Drawing.Image)
        Me.pct16x16Amavasya.Location = New System.Drawing.Point(105, 108)
        Me.pct16x16Amavasya.Name = "pct16x16Amavasya"
        Me.pct16x16Amavasya.Size = New System.Drawing.Size(16, 16)
        Me.pct16x16Amavasya.TabIndex = 8
        Me.pct16x16Amavasya.TabStop = False
        '
        'pct16x16Purnima
        '
        Me.pct16x16Purnima.Image = CType(resources.GetObject("pct16x16Purnima.Image"), System.Drawing.Image)
        Me.pct16x16Purnima.Location = New System.Drawing.Point(220, 108)
        Me.pct16x16Purnima.Name = "pct16x16Purnima"
        Me.pct16x16Purnima.Size = New System.Drawing.Size(16, 16)
        Me.pct16x16Purnima.TabIndex = 7
        Me.pct16x16Purnima.TabStop = False
        '
        'pctEkadashi2
        '
        Me.pctEkadashi2.Image = CType(resources.GetObject("pctEkadashi2.Image"), System.Drawing.Image)
        Me.pctEkadashi2.Location = New System.Drawing.Point(363, 24)
        Me.pctEkadashi2.Name = "pctEkadashi2"
        Me.pctEkadashi2.Size = New System.Drawing.Size(100, 100)
        Me.pctEkadashi2.TabIndex = 6
        Me.pctEkadashi2.TabStop = False
        Me.pctEkadashi2.Visible = False
        '
        'pctEkadashi1
        '
        Me.pctEkadashi1.Image = CType(resources.GetObject("pctEkadashi1.Image"), System.Drawing.Image)
        Me.pctEkadashi1.Location = New System.Drawing.Point(249, 24)
        Me.pctEkadashi1.Name = "pctEkadashi1"
        Me.pctEkadashi1.Size = New System.Drawing.Size(100, 100)
        Me.pctEkadashi1.TabIndex = 5
        Me.pctEkadashi1.TabStop = False
        Me.pctEkadashi1.Visible = False
        '
        'pctLunaPiena
        '
        Me.pctLunaPiena.Image = CType(resources.GetObject("pctLunaPiena.Image"), System.Drawing.Image)
        Me.pctLunaPiena.Location = New System.Drawing.Point(136, 24)
        Me.pctLunaPiena.Name = "pctLunaPiena"
        Me.pctLunaPiena.Size = New System.Drawing.Size(100, 100)
        Me.pctLunaPiena.TabIndex = 3
        Me.pctLunaPiena.TabStop = False
        Me.pctLunaPiena.Visible = False
        '
        'pctLunaNuova
        '
        Me.pctLunaNuova.Image = CType(resources.GetObject("pctLunaNuova.Image"), System.Drawing.Image)
        Me.pctLunaNuova.Location = New System.Drawing.Point(21, 24)
        Me.pctLunaNuova.Name = "pctLunaNuova"
        Me.pctLunaNuova.Size = New System.Drawing.Size(100, 100)
        Me.pctLunaNuova.TabIndex = 2
        Me.pctLunaNuova.TabStop = False
        Me.pctLunaNuova.Visible = False
        '
        'pctFaseLunare
        '
        Me.pctFaseLunare.Location = New System.Drawing.Point(192, 65)
        Me.pctFaseLunare.Name = "pctFaseLunare"
        Me.pctFaseLunare.Size = New System.Drawing.Size(100, 100)
        Me.pctFaseLunare.TabIndex = 4
        Me.pctFaseLunare.TabStop = False
        Me.pctFaseLunare.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(482, 224)
        Me.Controls.Add(Me.pct16x16Ekadashi2)
        Me.Controls.Add(Me.pct16x16Ekadashi1)
        Me.Controls.Add(Me.pct16x16Amavasya)
        Me.Controls.Add(Me.pct16x16Purnima)
        Me.Controls.Add(Me.pctEkadashi2)
        Me.Controls.Add(Me.pctEkadashi1)
        Me.Controls.Add(Me.pctLunaPiena)
        Me.Controls.Add(Me.pctLunaNuova)
        Me.Controls.Add(Me.lblSaggio)
        Me.Controls.Add(Me.pctFaseLunare)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "MivaDor.org Time"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.mnuTrayIcon.ResumeLayout(False)
        CType(Me.pct16x16Ekadashi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct16x16Ekadashi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct16x16Amavasya, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct16x16Purnima, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctEkadashi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctEkadashi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLunaPiena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLunaNuova, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctFaseLunare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ntfTrayIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnuTrayIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuImpostazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAvvia As System.Windows.Forms.ToolStripMenuItem
End Class
