<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpostazioni
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpostazioni))
        Me.cmbSintesiVocali = New System.Windows.Forms.ComboBox()
        Me.lblSintesiVocali = New System.Windows.Forms.Label()
        Me.clrTesto = New System.Windows.Forms.ColorDialog()
        Me.lblSfondo = New System.Windows.Forms.Label()
        Me.btnSfondo = New System.Windows.Forms.Button()
        Me.chkNascondiNomeSaggio = New System.Windows.Forms.CheckBox()
        Me.lblNomeWebRadio = New System.Windows.Forms.Label()
        Me.btnWebRadio = New System.Windows.Forms.Button()
        Me.chkNascondiImmagineFaseLunare = New System.Windows.Forms.CheckBox()
        Me.btnPreferite = New System.Windows.Forms.Button()
        Me.ttpPreferite = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbWebRadio = New System.Windows.Forms.ComboBox()
        Me.chkSaluto = New System.Windows.Forms.CheckBox()
        Me.rdbNamaskar = New System.Windows.Forms.RadioButton()
        Me.rdbFormale = New System.Windows.Forms.RadioButton()
        Me.lblIlTuoNome = New System.Windows.Forms.Label()
        Me.txtIlTuoNome = New System.Windows.Forms.TextBox()
        Me.rdbGiapponese = New System.Windows.Forms.RadioButton()
        Me.chkEkadashi = New System.Windows.Forms.CheckBox()
        Me.chkPurnimaAmavasia = New System.Windows.Forms.CheckBox()
        Me.lblGiorniDiDigiuno = New System.Windows.Forms.Label()
        Me.txtWebRadio = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnSveglia = New System.Windows.Forms.Button()
        Me.pctPreferitiRem = New System.Windows.Forms.PictureBox()
        Me.pctPreferitiAdd = New System.Windows.Forms.PictureBox()
        Me.btnTestoTimer = New System.Windows.Forms.Button()
        Me.lblTestoTimer = New System.Windows.Forms.Label()
        Me.chkRipetiSoloOrario = New System.Windows.Forms.CheckBox()
        CType(Me.pctPreferitiRem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPreferitiAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbSintesiVocali
        '
        Me.cmbSintesiVocali.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSintesiVocali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSintesiVocali.FormattingEnabled = True
        Me.cmbSintesiVocali.Location = New System.Drawing.Point(143, 12)
        Me.cmbSintesiVocali.Name = "cmbSintesiVocali"
        Me.cmbSintesiVocali.Size = New System.Drawing.Size(376, 28)
        Me.cmbSintesiVocali.TabIndex = 1
        '
        'lblSintesiVocali
        '
        Me.lblSintesiVocali.AutoSize = True
        Me.lblSintesiVocali.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSintesiVocali.Location = New System.Drawing.Point(12, 15)
        Me.lblSintesiVocali.Name = "lblSintesiVocali"
        Me.lblSintesiVocali.Size = New System.Drawing.Size(125, 20)
        Me.lblSintesiVocali.TabIndex = 0
        Me.lblSintesiVocali.Text = "Sintesi vocale:"
        '
        'lblSfondo
        '
        Me.lblSfondo.AutoSize = True
        Me.lblSfondo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSfondo.Location = New System.Drawing.Point(12, 50)
        Me.lblSfondo.Name = "lblSfondo"
        Me.lblSfondo.Size = New System.Drawing.Size(234, 20)
        Me.lblSfondo.TabIndex = 2
        Me.lblSfondo.Text = "Sfondo timer / nome saggio:"
        '
        'btnSfondo
        '
        Me.btnSfondo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.btnSfondo.Location = New System.Drawing.Point(252, 50)
        Me.btnSfondo.Name = "btnSfondo"
        Me.btnSfondo.Size = New System.Drawing.Size(75, 23)
        Me.btnSfondo.TabIndex = 3
        Me.btnSfondo.UseVisualStyleBackColor = False
        '
        'chkNascondiNomeSaggio
        '
        Me.chkNascondiNomeSaggio.AutoSize = True
        Me.chkNascondiNomeSaggio.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNascondiNomeSaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkNascondiNomeSaggio.Location = New System.Drawing.Point(12, 113)
        Me.chkNascondiNomeSaggio.Name = "chkNascondiNomeSaggio"
        Me.chkNascondiNomeSaggio.Size = New System.Drawing.Size(214, 24)
        Me.chkNascondiNomeSaggio.TabIndex = 9
        Me.chkNascondiNomeSaggio.Text = "Nascondi nome saggio:"
        Me.chkNascondiNomeSaggio.UseVisualStyleBackColor = True
        '
        'lblNomeWebRadio
        '
        Me.lblNomeWebRadio.AutoSize = True
        Me.lblNomeWebRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeWebRadio.Location = New System.Drawing.Point(12, 289)
        Me.lblNomeWebRadio.Name = "lblNomeWebRadio"
        Me.lblNomeWebRadio.Size = New System.Drawing.Size(95, 20)
        Me.lblNomeWebRadio.TabIndex = 18
        Me.lblNomeWebRadio.Text = "Web radio:"
        '
        'btnWebRadio
        '
        Me.btnWebRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWebRadio.Location = New System.Drawing.Point(493, 287)
        Me.btnWebRadio.Name = "btnWebRadio"
        Me.btnWebRadio.Size = New System.Drawing.Size(27, 26)
        Me.btnWebRadio.TabIndex = 22
        Me.btnWebRadio.Text = "..."
        Me.btnWebRadio.UseVisualStyleBackColor = True
        '
        'chkNascondiImmagineFaseLunare
        '
        Me.chkNascondiImmagineFaseLunare.AutoSize = True
        Me.chkNascondiImmagineFaseLunare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNascondiImmagineFaseLunare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkNascondiImmagineFaseLunare.Location = New System.Drawing.Point(12, 147)
        Me.chkNascondiImmagineFaseLunare.Name = "chkNascondiImmagineFaseLunare"
        Me.chkNascondiImmagineFaseLunare.Size = New System.Drawing.Size(283, 24)
        Me.chkNascondiImmagineFaseLunare.TabIndex = 10
        Me.chkNascondiImmagineFaseLunare.Text = "Nascondi immagine fase lunare:"
        Me.chkNascondiImmagineFaseLunare.UseVisualStyleBackColor = True
        '
        'btnPreferite
        '
        Me.btnPreferite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreferite.Location = New System.Drawing.Point(460, 287)
        Me.btnPreferite.Name = "btnPreferite"
        Me.btnPreferite.Size = New System.Drawing.Size(27, 26)
        Me.btnPreferite.TabIndex = 21
        Me.btnPreferite.UseVisualStyleBackColor = True
        '
        'cmbWebRadio
        '
        Me.cmbWebRadio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWebRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbWebRadio.FormattingEnabled = True
        Me.cmbWebRadio.Location = New System.Drawing.Point(113, 286)
        Me.cmbWebRadio.Name = "cmbWebRadio"
        Me.cmbWebRadio.Size = New System.Drawing.Size(341, 28)
        Me.cmbWebRadio.TabIndex = 20
        '
        'chkSaluto
        '
        Me.chkSaluto.AutoSize = True
        Me.chkSaluto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaluto.Checked = True
        Me.chkSaluto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaluto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkSaluto.Location = New System.Drawing.Point(12, 183)
        Me.chkSaluto.Name = "chkSaluto"
        Me.chkSaluto.Size = New System.Drawing.Size(85, 24)
        Me.chkSaluto.TabIndex = 11
        Me.chkSaluto.Text = "Saluto:"
        Me.chkSaluto.UseVisualStyleBackColor = True
        '
        'rdbNamaskar
        '
        Me.rdbNamaskar.AutoSize = True
        Me.rdbNamaskar.Checked = True
        Me.rdbNamaskar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbNamaskar.Location = New System.Drawing.Point(111, 182)
        Me.rdbNamaskar.Name = "rdbNamaskar"
        Me.rdbNamaskar.Size = New System.Drawing.Size(107, 24)
        Me.rdbNamaskar.TabIndex = 12
        Me.rdbNamaskar.TabStop = True
        Me.rdbNamaskar.Text = "Namaskar"
        Me.rdbNamaskar.UseVisualStyleBackColor = True
        '
        'rdbFormale
        '
        Me.rdbFormale.AutoSize = True
        Me.rdbFormale.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbFormale.Location = New System.Drawing.Point(350, 183)
        Me.rdbFormale.Name = "rdbFormale"
        Me.rdbFormale.Size = New System.Drawing.Size(92, 24)
        Me.rdbFormale.TabIndex = 14
        Me.rdbFormale.Text = "Formale"
        Me.rdbFormale.UseVisualStyleBackColor = True
        '
        'lblIlTuoNome
        '
        Me.lblIlTuoNome.AutoSize = True
        Me.lblIlTuoNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIlTuoNome.Location = New System.Drawing.Point(12, 253)
        Me.lblIlTuoNome.Name = "lblIlTuoNome"
        Me.lblIlTuoNome.Size = New System.Drawing.Size(104, 20)
        Me.lblIlTuoNome.TabIndex = 16
        Me.lblIlTuoNome.Text = "Il tuo nome:"
        '
        'txtIlTuoNome
        '
        Me.txtIlTuoNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtIlTuoNome.Location = New System.Drawing.Point(122, 250)
        Me.txtIlTuoNome.Name = "txtIlTuoNome"
        Me.txtIlTuoNome.Size = New System.Drawing.Size(222, 26)
        Me.txtIlTuoNome.TabIndex = 17
        '
        'rdbGiapponese
        '
        Me.rdbGiapponese.AutoSize = True
        Me.rdbGiapponese.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbGiapponese.Location = New System.Drawing.Point(220, 182)
        Me.rdbGiapponese.Name = "rdbGiapponese"
        Me.rdbGiapponese.Size = New System.Drawing.Size(124, 24)
        Me.rdbGiapponese.TabIndex = 13
        Me.rdbGiapponese.Text = "Giapponese"
        Me.rdbGiapponese.UseVisualStyleBackColor = True
        '
        'chkEkadashi
        '
        Me.chkEkadashi.AutoSize = True
        Me.chkEkadashi.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkEkadashi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkEkadashi.Location = New System.Drawing.Point(162, 83)
        Me.chkEkadashi.Name = "chkEkadashi"
        Me.chkEkadashi.Size = New System.Drawing.Size(102, 24)
        Me.chkEkadashi.TabIndex = 7
        Me.chkEkadashi.Text = "Ekadashi"
        Me.chkEkadashi.UseVisualStyleBackColor = True
        '
        'chkPurnimaAmavasia
        '
        Me.chkPurnimaAmavasia.AutoSize = True
        Me.chkPurnimaAmavasia.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPurnimaAmavasia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkPurnimaAmavasia.Location = New System.Drawing.Point(270, 83)
        Me.chkPurnimaAmavasia.Name = "chkPurnimaAmavasia"
        Me.chkPurnimaAmavasia.Size = New System.Drawing.Size(179, 24)
        Me.chkPurnimaAmavasia.TabIndex = 8
        Me.chkPurnimaAmavasia.Text = "Purnima/Amavasya"
        Me.chkPurnimaAmavasia.UseVisualStyleBackColor = True
        '
        'lblGiorniDiDigiuno
        '
        Me.lblGiorniDiDigiuno.AutoSize = True
        Me.lblGiorniDiDigiuno.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGiorniDiDigiuno.Location = New System.Drawing.Point(12, 84)
        Me.lblGiorniDiDigiuno.Name = "lblGiorniDiDigiuno"
        Me.lblGiorniDiDigiuno.Size = New System.Drawing.Size(144, 20)
        Me.lblGiorniDiDigiuno.TabIndex = 6
        Me.lblGiorniDiDigiuno.Text = "Giorni di digiuno:"
        '
        'txtWebRadio
        '
        Me.txtWebRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtWebRadio.Location = New System.Drawing.Point(114, 287)
        Me.txtWebRadio.Name = "txtWebRadio"
        Me.txtWebRadio.ReadOnly = True
        Me.txtWebRadio.Size = New System.Drawing.Size(324, 26)
        Me.txtWebRadio.TabIndex = 19
        Me.txtWebRadio.Text = "WebRadio MivaDor.org"
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtUsername.Location = New System.Drawing.Point(122, 287)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(222, 26)
        Me.txtUsername.TabIndex = 28
        Me.txtUsername.Visible = False
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsername.Location = New System.Drawing.Point(12, 290)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(96, 20)
        Me.lblUsername.TabIndex = 27
        Me.lblUsername.Text = "Username:"
        Me.lblUsername.Visible = False
        '
        'btnSalva
        '
        Me.btnSalva.Enabled = False
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = CType(resources.GetObject("btnSalva.Image"), System.Drawing.Image)
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(360, 323)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(72, 26)
        Me.btnSalva.TabIndex = 24
        Me.btnSalva.Text = "       &Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Image = CType(resources.GetObject("btnAnnulla.Image"), System.Drawing.Image)
        Me.btnAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnnulla.Location = New System.Drawing.Point(438, 323)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(82, 26)
        Me.btnAnnulla.TabIndex = 25
        Me.btnAnnulla.Text = "&Annulla"
        Me.btnAnnulla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnSveglia
        '
        Me.btnSveglia.Image = CType(resources.GetObject("btnSveglia.Image"), System.Drawing.Image)
        Me.btnSveglia.Location = New System.Drawing.Point(16, 325)
        Me.btnSveglia.Name = "btnSveglia"
        Me.btnSveglia.Size = New System.Drawing.Size(24, 24)
        Me.btnSveglia.TabIndex = 23
        Me.btnSveglia.UseVisualStyleBackColor = True
        '
        'pctPreferitiRem
        '
        Me.pctPreferitiRem.Image = CType(resources.GetObject("pctPreferitiRem.Image"), System.Drawing.Image)
        Me.pctPreferitiRem.Location = New System.Drawing.Point(473, 292)
        Me.pctPreferitiRem.Name = "pctPreferitiRem"
        Me.pctPreferitiRem.Size = New System.Drawing.Size(16, 16)
        Me.pctPreferitiRem.TabIndex = 25
        Me.pctPreferitiRem.TabStop = False
        Me.pctPreferitiRem.Visible = False
        '
        'pctPreferitiAdd
        '
        Me.pctPreferitiAdd.Image = CType(resources.GetObject("pctPreferitiAdd.Image"), System.Drawing.Image)
        Me.pctPreferitiAdd.Location = New System.Drawing.Point(458, 292)
        Me.pctPreferitiAdd.Name = "pctPreferitiAdd"
        Me.pctPreferitiAdd.Size = New System.Drawing.Size(16, 16)
        Me.pctPreferitiAdd.TabIndex = 24
        Me.pctPreferitiAdd.TabStop = False
        Me.pctPreferitiAdd.Visible = False
        '
        'btnTestoTimer
        '
        Me.btnTestoTimer.BackColor = System.Drawing.Color.White
        Me.btnTestoTimer.Location = New System.Drawing.Point(444, 50)
        Me.btnTestoTimer.Name = "btnTestoTimer"
        Me.btnTestoTimer.Size = New System.Drawing.Size(75, 23)
        Me.btnTestoTimer.TabIndex = 5
        Me.btnTestoTimer.UseVisualStyleBackColor = False
        '
        'lblTestoTimer
        '
        Me.lblTestoTimer.AutoSize = True
        Me.lblTestoTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestoTimer.Location = New System.Drawing.Point(338, 50)
        Me.lblTestoTimer.Name = "lblTestoTimer"
        Me.lblTestoTimer.Size = New System.Drawing.Size(104, 20)
        Me.lblTestoTimer.TabIndex = 4
        Me.lblTestoTimer.Text = "Testo timer:"
        '
        'chkRipetiSoloOrario
        '
        Me.chkRipetiSoloOrario.AutoSize = True
        Me.chkRipetiSoloOrario.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRipetiSoloOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkRipetiSoloOrario.Location = New System.Drawing.Point(12, 217)
        Me.chkRipetiSoloOrario.Name = "chkRipetiSoloOrario"
        Me.chkRipetiSoloOrario.Size = New System.Drawing.Size(312, 24)
        Me.chkRipetiSoloOrario.TabIndex = 15
        Me.chkRipetiSoloOrario.Text = "Ripeti solo l'orario senza l'aforisma:"
        Me.chkRipetiSoloOrario.UseVisualStyleBackColor = True
        '
        'frmImpostazioni
        '
        Me.AcceptButton = Me.btnSalva
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(532, 358)
        Me.Controls.Add(Me.chkRipetiSoloOrario)
        Me.Controls.Add(Me.lblTestoTimer)
        Me.Controls.Add(Me.btnTestoTimer)
        Me.Controls.Add(Me.btnSveglia)
        Me.Controls.Add(Me.txtWebRadio)
        Me.Controls.Add(Me.lblGiorniDiDigiuno)
        Me.Controls.Add(Me.chkPurnimaAmavasia)
        Me.Controls.Add(Me.chkEkadashi)
        Me.Controls.Add(Me.rdbGiapponese)
        Me.Controls.Add(Me.txtIlTuoNome)
        Me.Controls.Add(Me.lblIlTuoNome)
        Me.Controls.Add(Me.rdbFormale)
        Me.Controls.Add(Me.rdbNamaskar)
        Me.Controls.Add(Me.chkSaluto)
        Me.Controls.Add(Me.pctPreferitiRem)
        Me.Controls.Add(Me.pctPreferitiAdd)
        Me.Controls.Add(Me.btnPreferite)
        Me.Controls.Add(Me.chkNascondiImmagineFaseLunare)
        Me.Controls.Add(Me.btnWebRadio)
        Me.Controls.Add(Me.lblNomeWebRadio)
        Me.Controls.Add(Me.chkNascondiNomeSaggio)
        Me.Controls.Add(Me.btnSfondo)
        Me.Controls.Add(Me.lblSfondo)
        Me.Controls.Add(Me.lblSintesiVocali)
        Me.Controls.Add(Me.cmbSintesiVocali)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.cmbWebRadio)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblUsername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpostazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impostazioni - MivaDor.org Time"
        CType(Me.pctPreferitiRem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPreferitiAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents cmbSintesiVocali As System.Windows.Forms.ComboBox
    Friend WithEvents lblSintesiVocali As System.Windows.Forms.Label
    Friend WithEvents clrTesto As System.Windows.Forms.ColorDialog
    Friend WithEvents lblSfondo As System.Windows.Forms.Label
    Friend WithEvents btnSfondo As System.Windows.Forms.Button
    Friend WithEvents chkNascondiNomeSaggio As System.Windows.Forms.CheckBox
    Friend WithEvents lblNomeWebRadio As System.Windows.Forms.Label
    Friend WithEvents btnWebRadio As System.Windows.Forms.Button
    Friend WithEvents chkNascondiImmagineFaseLunare As System.Windows.Forms.CheckBox
    Friend WithEvents btnPreferite As System.Windows.Forms.Button
    Friend WithEvents pctPreferitiAdd As System.Windows.Forms.PictureBox
    Friend WithEvents pctPreferitiRem As System.Windows.Forms.PictureBox
    Friend WithEvents ttpPreferite As System.Windows.Forms.ToolTip
    Friend WithEvents cmbWebRadio As System.Windows.Forms.ComboBox
    Friend WithEvents chkSaluto As System.Windows.Forms.CheckBox
    Friend WithEvents rdbNamaskar As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFormale As System.Windows.Forms.RadioButton
    Friend WithEvents lblIlTuoNome As System.Windows.Forms.Label
    Friend WithEvents txtIlTuoNome As System.Windows.Forms.TextBox
    Friend WithEvents rdbGiapponese As System.Windows.Forms.RadioButton
    Friend WithEvents chkEkadashi As System.Windows.Forms.CheckBox
    Friend WithEvents chkPurnimaAmavasia As System.Windows.Forms.CheckBox
    Friend WithEvents lblGiorniDiDigiuno As System.Windows.Forms.Label
    Friend WithEvents txtWebRadio As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents btnSveglia As System.Windows.Forms.Button
    Friend WithEvents btnTestoTimer As System.Windows.Forms.Button
    Friend WithEvents lblTestoTimer As System.Windows.Forms.Label
    Friend WithEvents chkRipetiSoloOrario As System.Windows.Forms.CheckBox
End Class
