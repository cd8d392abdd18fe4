<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSveglia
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSveglia))
        Me.grdSveglia = New System.Windows.Forms.DataGridView()
        Me.DataOra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Descrizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Giorni = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sveglia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WebRadio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dttSveglia = New System.Windows.Forms.DateTimePicker()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblOra = New System.Windows.Forms.Label()
        Me.txtOra = New System.Windows.Forms.TextBox()
        Me.txtMinuti = New System.Windows.Forms.TextBox()
        Me.lbl2P = New System.Windows.Forms.Label()
        Me.lblDescrizione = New System.Windows.Forms.Label()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.lblGiorni = New System.Windows.Forms.Label()
        Me.chkLun = New System.Windows.Forms.CheckBox()
        Me.chkMar = New System.Windows.Forms.CheckBox()
        Me.chkMer = New System.Windows.Forms.CheckBox()
        Me.chkGio = New System.Windows.Forms.CheckBox()
        Me.chkVen = New System.Windows.Forms.CheckBox()
        Me.chkSab = New System.Windows.Forms.CheckBox()
        Me.chkDom = New System.Windows.Forms.CheckBox()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnChiudi = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnNuovo = New System.Windows.Forms.Button()
        Me.lblModalita = New System.Windows.Forms.Label()
        Me.chkSveglia = New System.Windows.Forms.CheckBox()
        Me.chkWebRadio = New System.Windows.Forms.CheckBox()
        CType(Me.grdSveglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grdSveglia
        '
        Me.grdSveglia.AllowUserToAddRows = False
        Me.grdSveglia.AllowUserToDeleteRows = False
        Me.grdSveglia.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.grdSveglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSveglia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataOra, Me.Descrizione, Me.Giorni, Me.Sveglia, Me.WebRadio})
        Me.grdSveglia.Location = New System.Drawing.Point(12, 154)
        Me.grdSveglia.MultiSelect = False
        Me.grdSveglia.Name = "grdSveglia"
        Me.grdSveglia.ReadOnly = True
        Me.grdSveglia.RowHeadersWidth = 24
        Me.grdSveglia.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdSveglia.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdSveglia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSveglia.Size = New System.Drawing.Size(500, 176)
        Me.grdSveglia.TabIndex = 19
        '
        'DataOra
        '
        DataGridViewCellStyle1.Format = "g"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.DataOra.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataOra.HeaderText = "Data/Ora"
        Me.DataOra.Name = "DataOra"
        Me.DataOra.ReadOnly = True
        Me.DataOra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataOra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Descrizione
        '
        Me.Descrizione.HeaderText = "Descrizione"
        Me.Descrizione.Name = "Descrizione"
        Me.Descrizione.ReadOnly = True
        Me.Descrizione.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Descrizione.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Descrizione.Width = 260
        '
        'Giorni
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Giorni.DefaultCellStyle = DataGridViewCellStyle2
        Me.Giorni.HeaderText = "Giorni"
        Me.Giorni.Name = "Giorni"
        Me.Giorni.ReadOnly = True
        Me.Giorni.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Giorni.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Giorni.Width = 97
        '
        'Sveglia
        '
        Me.Sveglia.HeaderText = "Sveglia"
        Me.Sveglia.Name = "Sveglia"
        Me.Sveglia.ReadOnly = True
        Me.Sveglia.Visible = False
        '
        'WebRadio
        '
        Me.WebRadio.HeaderText = "WebRadio"
        Me.WebRadio.Name = "WebRadio"
        Me.WebRadio.ReadOnly = True
        Me.WebRadio.Visible = False
        '
        'dttSveglia
        '
        Me.dttSveglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.dttSveglia.Location = New System.Drawing.Point(126, 10)
        Me.dttSveglia.MinDate = New Date(1871, 1, 7, 0, 0, 0, 0)
        Me.dttSveglia.Name = "dttSveglia"
        Me.dttSveglia.Size = New System.Drawing.Size(250, 26)
        Me.dttSveglia.TabIndex = 1
        Me.dttSveglia.Value = New Date(2020, 9, 27, 0, 0, 0, 0)
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.Location = New System.Drawing.Point(12, 15)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(53, 20)
        Me.lblData.TabIndex = 0
        Me.lblData.Text = "Data:"
        '
        'lblOra
        '
        Me.lblOra.AutoSize = True
        Me.lblOra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOra.Location = New System.Drawing.Point(382, 15)
        Me.lblOra.Name = "lblOra"
        Me.lblOra.Size = New System.Drawing.Size(43, 20)
        Me.lblOra.TabIndex = 2
        Me.lblOra.Text = "Ora:"
        '
        'txtOra
        '
        Me.txtOra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtOra.Location = New System.Drawing.Point(431, 12)
        Me.txtOra.MaxLength = 2
        Me.txtOra.Name = "txtOra"
        Me.txtOra.Size = New System.Drawing.Size(33, 26)
        Me.txtOra.TabIndex = 3
        Me.txtOra.Text = "00"
        Me.txtOra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMinuti
        '
        Me.txtMinuti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtMinuti.Location = New System.Drawing.Point(479, 12)
        Me.txtMinuti.MaxLength = 2
        Me.txtMinuti.Name = "txtMinuti"
        Me.txtMinuti.Size = New System.Drawing.Size(33, 26)
        Me.txtMinuti.TabIndex = 5
        Me.txtMinuti.Text = "00"
        Me.txtMinuti.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl2P
        '
        Me.lbl2P.AutoSize = True
        Me.lbl2P.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2P.Location = New System.Drawing.Point(465, 15)
        Me.lbl2P.Name = "lbl2P"
        Me.lbl2P.Size = New System.Drawing.Size(14, 20)
        Me.lbl2P.TabIndex = 4
        Me.lbl2P.Text = ":"
        '
        'lblDescrizione
        '
        Me.lblDescrizione.AutoSize = True
        Me.lblDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescrizione.Location = New System.Drawing.Point(12, 50)
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Size = New System.Drawing.Size(108, 20)
        Me.lblDescrizione.TabIndex = 6
        Me.lblDescrizione.Text = "Descrizione:"
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtDescrizione.Location = New System.Drawing.Point(126, 47)
        Me.txtDescrizione.MaxLength = 25
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(386, 26)
        Me.txtDescrizione.TabIndex = 7
        '
        'lblGiorni
        '
        Me.lblGiorni.AutoSize = True
        Me.lblGiorni.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGiorni.Location = New System.Drawing.Point(12, 84)
        Me.lblGiorni.Name = "lblGiorni"
        Me.lblGiorni.Size = New System.Drawing.Size(62, 20)
        Me.lblGiorni.TabIndex = 8
        Me.lblGiorni.Text = "Giorni:"
        '
        'chkLun
        '
        Me.chkLun.AutoSize = True
        Me.chkLun.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkLun.Location = New System.Drawing.Point(80, 84)
        Me.chkLun.Name = "chkLun"
        Me.chkLun.Size = New System.Drawing.Size(63, 24)
        Me.chkLun.TabIndex = 9
        Me.chkLun.Text = "Lun."
        Me.chkLun.UseVisualStyleBackColor = True
        '
        'chkMar
        '
        Me.chkMar.AutoSize = True
        Me.chkMar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkMar.Location = New System.Drawing.Point(141, 84)
        Me.chkMar.Name = "chkMar"
        Me.chkMar.Size = New System.Drawing.Size(63, 24)
        Me.chkMar.TabIndex = 10
        Me.chkMar.Text = "Mar."
        Me.chkMar.UseVisualStyleBackColor = True
        '
        'chkMer
        '
        Me.chkMer.AutoSize = True
        Me.chkMer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkMer.Location = New System.Drawing.Point(202, 84)
        Me.chkMer.Name = "chkMer"
        Me.chkMer.Size = New System.Drawing.Size(63, 24)
        Me.chkMer.TabIndex = 11
        Me.chkMer.Text = "Mer."
        Me.chkMer.UseVisualStyleBackColor = True
        '
        'chkGio
        '
        Me.chkGio.AutoSize = True
        Me.chkGio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkGio.Location = New System.Drawing.Point(263, 84)
        Me.chkGio.Name = "chkGio"
        Me.chkGio.Size = New System.Drawing.Size(61, 24)
        Me.chkGio.TabIndex = 12
        Me.chkGio.Text = "Gio."
        Me.chkGio.UseVisualStyleBackColor = True
        '
        'chkVen
        '
        Me.chkVen.AutoSize = True
        Me.chkVen.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkVen.Location = New System.Drawing.Point(322, 84)
        Me.chkVen.Name = "chkVen"
        Me.chkVen.Size = New System.Drawing.Size(65, 24)
        Me.chkVen.TabIndex = 13
        Me.chkVen.Text = "Ven."
        Me.chkVen.UseVisualStyleBackColor = True
        '
        'chkSab
        '
        Me.chkSab.AutoSize = True
        Me.chkSab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkSab.Location = New System.Drawing.Point(385, 84)
        Me.chkSab.Name = "chkSab"
        Me.chkSab.Size = New System.Drawing.Size(65, 24)
        Me.chkSab.TabIndex = 14
        Me.chkSab.Text = "Sab."
        Me.chkSab.UseVisualStyleBackColor = True
        '
        'chkDom
        '
        Me.chkDom.AutoSize = True
        Me.chkDom.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkDom.Location = New System.Drawing.Point(448, 83)
        Me.chkDom.Name = "chkDom"
        Me.chkDom.Size = New System.Drawing.Size(70, 24)
        Me.chkDom.TabIndex = 15
        Me.chkDom.Text = "Dom."
        Me.chkDom.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = CType(resources.GetObject("btnSalva.Image"), System.Drawing.Image)
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(95, 340)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(72, 26)
        Me.btnSalva.TabIndex = 21
        Me.btnSalva.Text = "       &Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'btnChiudi
        '
        Me.btnChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnChiudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChiudi.Image = CType(resources.GetObject("btnChiudi.Image"), System.Drawing.Image)
        Me.btnChiudi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnChiudi.Location = New System.Drawing.Point(430, 340)
        Me.btnChiudi.Name = "btnChiudi"
        Me.btnChiudi.Size = New System.Drawing.Size(82, 26)
        Me.btnChiudi.TabIndex = 23
        Me.btnChiudi.Text = "&Chiudi "
        Me.btnChiudi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnChiudi.UseVisualStyleBackColor = True
        '
        'btnElimina
        '
        Me.btnElimina.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnElimina.Image = CType(resources.GetObject("btnElimina.Image"), System.Drawing.Image)
        Me.btnElimina.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnElimina.Location = New System.Drawing.Point(173, 340)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(81, 26)
        Me.btnElimina.TabIndex = 22
        Me.btnElimina.Text = "       &Elimina"
        Me.btnElimina.UseVisualStyleBackColor = True
        '
        'btnNuovo
        '
        Me.btnNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuovo.Image = CType(resources.GetObject("btnNuovo.Image"), System.Drawing.Image)
        Me.btnNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNuovo.Location = New System.Drawing.Point(12, 340)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Size = New System.Drawing.Size(77, 26)
        Me.btnNuovo.TabIndex = 20
        Me.btnNuovo.Text = "       &Nuovo"
        Me.btnNuovo.UseVisualStyleBackColor = True
        '
        'lblModalita
        '
        Me.lblModalita.AutoSize = True
        Me.lblModalita.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModalita.Location = New System.Drawing.Point(12, 118)
        Me.lblModalita.Name = "lblModalita"
        Me.lblModalita.Size = New System.Drawing.Size(82, 20)
        Me.lblModalita.TabIndex = 16
        Me.lblModalita.Text = "Modalità:"
        '
        'chkSveglia
        '
        Me.chkSveglia.AutoSize = True
        Me.chkSveglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkSveglia.Location = New System.Drawing.Point(101, 117)
        Me.chkSveglia.Name = "chkSveglia"
        Me.chkSveglia.Size = New System.Drawing.Size(86, 24)
        Me.chkSveglia.TabIndex = 17
        Me.chkSveglia.Text = "Sveglia"
        Me.chkSveglia.UseVisualStyleBackColor = True
        '
        'chkWebRadio
        '
        Me.chkWebRadio.AutoSize = True
        Me.chkWebRadio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkWebRadio.Location = New System.Drawing.Point(187, 117)
        Me.chkWebRadio.Name = "chkWebRadio"
        Me.chkWebRadio.Size = New System.Drawing.Size(111, 24)
        Me.chkWebRadio.TabIndex = 18
        Me.chkWebRadio.Text = "WebRadio"
        Me.chkWebRadio.UseVisualStyleBackColor = True
        '
        'frmSveglia
        '
        Me.AcceptButton = Me.btnSalva
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnChiudi
        Me.ClientSize = New System.Drawing.Size(525, 375)
        Me.Controls.Add(Me.chkWebRadio)
        Me.Controls.Add(Me.chkSveglia)
        Me.Controls.Add(Me.lblModalita)
        Me.Controls.Add(Me.btnElimina)
        Me.Controls.Add(Me.btnChiudi)
        Me.Controls.Add(Me.btnNuovo)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.chkDom)
        Me.Controls.Add(Me.chkSab)
        Me.Controls.Add(Me.chkVen)
        Me.Controls.Add(Me.chkGio)
        Me.Controls.Add(Me.chkMer)
        Me.Controls.Add(Me.chkMar)
        Me.Controls.Add(Me.chkLun)
        Me.Controls.Add(Me.lblGiorni)
        Me.Controls.Add(Me.txtDescrizione)
        Me.Controls.Add(Me.lblDescrizione)
        Me.Controls.Add(Me.lbl2P)
        Me.Controls.Add(Me.txtMinuti)
        Me.Controls.Add(Me.txtOra)
        Me.Controls.Add(Me.lblOra)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.dttSveglia)
        Me.Controls.Add(Me.grdSveglia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSveglia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sveglia - MivaDor.org Time"
        CType(Me.grdSveglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grdSveglia As System.Windows.Forms.DataGridView
    Friend WithEvents dttSveglia As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblOra As System.Windows.Forms.Label
    Friend WithEvents txtOra As System.Windows.Forms.TextBox
    Friend WithEvents txtMinuti As System.Windows.Forms.TextBox
    Friend WithEvents lbl2P As System.Windows.Forms.Label
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents txtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents lblGiorni As System.Windows.Forms.Label
    Friend WithEvents chkLun As System.Windows.Forms.CheckBox
    Friend WithEvents chkMar As System.Windows.Forms.CheckBox
    Friend WithEvents chkMer As System.Windows.Forms.CheckBox
    Friend WithEvents chkGio As System.Windows.Forms.CheckBox
    Friend WithEvents chkVen As System.Windows.Forms.CheckBox
    Friend WithEvents chkSab As System.Windows.Forms.CheckBox
    Friend WithEvents chkDom As System.Windows.Forms.CheckBox
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents btnNuovo As System.Windows.Forms.Button
    Friend WithEvents btnChiudi As System.Windows.Forms.Button
    Friend WithEvents btnElimina As System.Windows.Forms.Button
    Friend WithEvents lblModalita As System.Windows.Forms.Label
    Friend WithEvents chkSveglia As System.Windows.Forms.CheckBox
    Friend WithEvents chkWebRadio As System.Windows.Forms.CheckBox
    Friend WithEvents DataOra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Descrizione As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Giorni As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sveglia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WebRadio As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
