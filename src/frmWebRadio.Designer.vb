<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWebRadio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWebRadio))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnBhAvaDevatAti = New System.Windows.Forms.Button()
        Me.pctEnabledGrid = New System.Windows.Forms.PictureBox()
        Me.chkBhAvaDevatAti = New System.Windows.Forms.CheckBox()
        Me.ofdFileAudio = New System.Windows.Forms.OpenFileDialog()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.lblTipologia = New System.Windows.Forms.Label()
        Me.cmbTipologia = New System.Windows.Forms.ComboBox()
        Me.btnFile = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.rdbKiirtan = New System.Windows.Forms.RadioButton()
        Me.Genere = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nome = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdbFiles = New System.Windows.Forms.RadioButton()
        Me.rdbWebRadio = New System.Windows.Forms.RadioButton()
        Me.chkPreferite = New System.Windows.Forms.CheckBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblNazione = New System.Windows.Forms.Label()
        Me.lblGenere = New System.Windows.Forms.Label()
        Me.cmbNazione = New System.Windows.Forms.ComboBox()
        Me.Nazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbGenere = New System.Windows.Forms.ComboBox()
        Me.grdWebRadio = New System.Windows.Forms.DataGridView()
        CType(Me.pctEnabledGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdWebRadio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBhAvaDevatAti
        '
        Me.btnBhAvaDevatAti.Enabled = False
        Me.btnBhAvaDevatAti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBhAvaDevatAti.Location = New System.Drawing.Point(495, 13)
        Me.btnBhAvaDevatAti.Name = "btnBhAvaDevatAti"
        Me.btnBhAvaDevatAti.Size = New System.Drawing.Size(27, 26)
        Me.btnBhAvaDevatAti.TabIndex = 54
        Me.btnBhAvaDevatAti.Text = "..."
        Me.btnBhAvaDevatAti.UseVisualStyleBackColor = True
        Me.btnBhAvaDevatAti.Visible = False
        '
        'pctEnabledGrid
        '
        Me.pctEnabledGrid.Location = New System.Drawing.Point(13, 103)
        Me.pctEnabledGrid.Name = "pctEnabledGrid"
        Me.pctEnabledGrid.Size = New System.Drawing.Size(508, 174)
        Me.pctEnabledGrid.TabIndex = 53
        Me.pctEnabledGrid.TabStop = False
        Me.pctEnabledGrid.Visible = False
        '
        'chkBhAvaDevatAti
        '
        Me.chkBhAvaDevatAti.AutoSize = True
        Me.chkBhAvaDevatAti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkBhAvaDevatAti.Location = New System.Drawing.Point(342, 15)
        Me.chkBhAvaDevatAti.Name = "chkBhAvaDevatAti"
        Me.chkBhAvaDevatAti.Size = New System.Drawing.Size(154, 24)
        Me.chkBhAvaDevatAti.TabIndex = 52
        Me.chkBhAvaDevatAti.Text = "BhAva DevatAti"
        Me.chkBhAvaDevatAti.UseVisualStyleBackColor = True
        Me.chkBhAvaDevatAti.Visible = False
        '
        'ofdFileAudio
        '
        Me.ofdFileAudio.FileName = "v"
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn5.Location = New System.Drawing.Point(306, 289)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(22, 26)
        Me.btn5.TabIndex = 51
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn4.Location = New System.Drawing.Point(285, 289)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(22, 26)
        Me.btn4.TabIndex = 50
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn3.Location = New System.Drawing.Point(264, 289)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(22, 26)
        Me.btn3.TabIndex = 49
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn2.Location = New System.Drawing.Point(243, 289)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(22, 26)
        Me.btn2.TabIndex = 48
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn1.Location = New System.Drawing.Point(222, 289)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(22, 26)
        Me.btn1.TabIndex = 47
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'lblTipologia
        '
        Me.lblTipologia.AccessibleDescription = ""
        Me.lblTipologia.AutoSize = True
        Me.lblTipologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipologia.Location = New System.Drawing.Point(12, 16)
        Me.lblTipologia.Name = "lblTipologia"
        Me.lblTipologia.Size = New System.Drawing.Size(86, 20)
        Me.lblTipologia.TabIndex = 46
        Me.lblTipologia.Text = "Tipologia:"
        Me.lblTipologia.Visible = False
        '
        'cmbTipologia
        '
        Me.cmbTipologia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTipologia.FormattingEnabled = True
        Me.cmbTipologia.Location = New System.Drawing.Point(105, 12)
        Me.cmbTipologia.Name = "cmbTipologia"
        Me.cmbTipologia.Size = New System.Drawing.Size(226, 28)
        Me.cmbTipologia.TabIndex = 45
        Me.cmbTipologia.Visible = False
        '
        'btnFile
        '
        Me.btnFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFile.Location = New System.Drawing.Point(497, 13)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.Size = New System.Drawing.Size(27, 26)
        Me.btnFile.TabIndex = 44
        Me.btnFile.Text = "..."
        Me.btnFile.UseVisualStyleBackColor = True
        Me.btnFile.Visible = False
        '
        'txtFile
        '
        Me.txtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtFile.Location = New System.Drawing.Point(66, 13)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(425, 26)
        Me.txtFile.TabIndex = 43
        Me.txtFile.Visible = False
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.Location = New System.Drawing.Point(17, 15)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(43, 20)
        Me.lblFile.TabIndex = 42
        Me.lblFile.Text = "File:"
        Me.lblFile.Visible = False
        '
        'rdbKiirtan
        '
        Me.rdbKiirtan.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbKiirtan.AutoSize = True
        Me.rdbKiirtan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.rdbKiirtan.Location = New System.Drawing.Point(105, 289)
        Me.rdbKiirtan.Name = "rdbKiirtan"
        Me.rdbKiirtan.Size = New System.Drawing.Size(54, 26)
        Me.rdbKiirtan.TabIndex = 41
        Me.rdbKiirtan.Text = "Kiirtan"
        Me.rdbKiirtan.UseVisualStyleBackColor = True
        '
        'Genere
        '
        Me.Genere.HeaderText = "Genere"
        Me.Genere.Name = "Genere"
        Me.Genere.ReadOnly = True
        Me.Genere.Width = 150
        '
        'Nome
        '
        Me.Nome.HeaderText = "Web radio"
        Me.Nome.Name = "Nome"
        Me.Nome.ReadOnly = True
        Me.Nome.Width = 220
        '
        'rdbFiles
        '
        Me.rdbFiles.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbFiles.AutoSize = True
        Me.rdbFiles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.rdbFiles.Location = New System.Drawing.Point(165, 289)
        Me.rdbFiles.Name = "rdbFiles"
        Me.rdbFiles.Size = New System.Drawing.Size(47, 26)
        Me.rdbFiles.TabIndex = 40
        Me.rdbFiles.Text = "Files"
        Me.rdbFiles.UseVisualStyleBackColor = True
        '
        'rdbWebRadio
        '
        Me.rdbWebRadio.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdbWebRadio.AutoSize = True
        Me.rdbWebRadio.Checked = True
        Me.rdbWebRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.rdbWebRadio.Location = New System.Drawing.Point(12, 289)
        Me.rdbWebRadio.Name = "rdbWebRadio"
        Me.rdbWebRadio.Size = New System.Drawing.Size(87, 26)
        Me.rdbWebRadio.TabIndex = 39
        Me.rdbWebRadio.TabStop = True
        Me.rdbWebRadio.Text = "Web Radio"
        Me.rdbWebRadio.UseVisualStyleBackColor = True
        '
        'chkPreferite
        '
        Me.chkPreferite.AutoSize = True
        Me.chkPreferite.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkPreferite.Location = New System.Drawing.Point(365, 60)
        Me.chkPreferite.Name = "chkPreferite"
        Me.chkPreferite.Size = New System.Drawing.Size(97, 24)
        Me.chkPreferite.TabIndex = 35
        Me.chkPreferite.Text = "Preferite"
        Me.chkPreferite.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Image = CType(resources.GetObject("btnAnnulla.Image"), System.Drawing.Image)
        Me.btnAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnnulla.Location = New System.Drawing.Point(441, 289)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(82, 26)
        Me.btnAnnulla.TabIndex = 38
        Me.btnAnnulla.Text = "&Annulla"
        Me.btnAnnulla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(338, 289)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(97, 26)
        Me.btnOk.TabIndex = 37
        Me.btnOk.Text = "       &Seleziona"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblNazione
        '
        Me.lblNazione.AutoSize = True
        Me.lblNazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNazione.Location = New System.Drawing.Point(12, 61)
        Me.lblNazione.Name = "lblNazione"
        Me.lblNazione.Size = New System.Drawing.Size(79, 20)
        Me.lblNazione.TabIndex = 33
        Me.lblNazione.Text = "Nazione:"
        '
        'lblGenere
        '
        Me.lblGenere.AutoSize = True
        Me.lblGenere.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGenere.Location = New System.Drawing.Point(12, 15)
        Me.lblGenere.Name = "lblGenere"
        Me.lblGenere.Size = New System.Drawing.Size(74, 20)
        Me.lblGenere.TabIndex = 31
        Me.lblGenere.Text = "Genere:"
        '
        'cmbNazione
        '
        Me.cmbNazione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNazione.FormattingEnabled = True
        Me.cmbNazione.Location = New System.Drawing.Point(97, 58)
        Me.cmbNazione.Name = "cmbNazione"
        Me.cmbNazione.Size = New System.Drawing.Size(252, 28)
        Me.cmbNazione.TabIndex = 34
        '
        'Nazione
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Nazione.DefaultCellStyle = DataGridViewCellStyle1
        Me.Nazione.HeaderText = "Nazione"
        Me.Nazione.Name = "Nazione"
        Me.Nazione.ReadOnly = True
        Me.Nazione.Width = 97
        '
        'cmbGenere
        '
        Me.cmbGenere.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGenere.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbGenere.FormattingEnabled = True
        Me.cmbGenere.Location = New System.Drawing.Point(97, 12)
        Me.cmbGenere.Name = "cmbGenere"
        Me.cmbGenere.Size = New System.Drawing.Size(425, 28)
        Me.cmbGenere.TabIndex = 32
        '
        'grdWebRadio
        '
        Me.grdWebRadio.AllowUserToAddRows = False
        Me.grdWebRadio.AllowUserToDeleteRows = False
        Me.grdWebRadio.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdWebRadio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdWebRadio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nome, Me.Genere, Me.Nazione})
        Me.grdWebRadio.Location = New System.Drawing.Point(12, 102)
        Me.grdWebRadio.MultiSelect = False
        Me.grdWebRadio.Name = "grdWebRadio"
        Me.grdWebRadio.ReadOnly = True
        Me.grdWebRadio.RowHeadersWidth = 24
        Me.grdWebRadio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdWebRadio.Size = New System.Drawing.Size(510, 176)
        Me.grdWebRadio.TabIndex = 36
        '
        'frmWebRadio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(535, 325)
        Me.Controls.Add(Me.btnBhAvaDevatAti)
        Me.Controls.Add(Me.pctEnabledGrid)
        Me.Controls.Add(Me.chkBhAvaDevatAti)
        Me.Controls.Add(Me.btn5)
        Me.Controls.Add(Me.btn4)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.lblTipologia)
        Me.Controls.Add(Me.cmbTipologia)
        Me.Controls.Add(Me.btnFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.rdbKiirtan)
        Me.Controls.Add(Me.rdbFiles)
        Me.Controls.Add(Me.rdbWebRadio)
        Me.Controls.Add(Me.chkPreferite)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblNazione)
        Me.Controls.Add(Me.lblGenere)
        Me.Controls.Add(Me.cmbNazione)
        Me.Controls.Add(Me.cmbGenere)
        Me.Controls.Add(Me.grdWebRadio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWebRadio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web radio - MivaDor.org Time"
        CType(Me.pctEnabledGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdWebRadio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnBhAvaDevatAti As System.Windows.Forms.Button
    Friend WithEvents pctEnabledGrid As System.Windows.Forms.PictureBox
    Friend WithEvents chkBhAvaDevatAti As System.Windows.Forms.CheckBox
    Friend WithEvents ofdFileAudio As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents lblTipologia As System.Windows.Forms.Label
    Friend WithEvents cmbTipologia As System.Windows.Forms.ComboBox
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents rdbKiirtan As System.Windows.Forms.RadioButton
    Friend WithEvents Genere As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nome As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rdbFiles As System.Windows.Forms.RadioButton
    Friend WithEvents rdbWebRadio As System.Windows.Forms.RadioButton
    Friend WithEvents chkPreferite As System.Windows.Forms.CheckBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblNazione As System.Windows.Forms.Label
    Friend WithEvents lblGenere As System.Windows.Forms.Label
    Friend WithEvents cmbNazione As System.Windows.Forms.ComboBox
    Friend WithEvents Nazione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmbGenere As System.Windows.Forms.ComboBox
    Friend WithEvents grdWebRadio As System.Windows.Forms.DataGridView
End Class
