<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBhAvaDevatAti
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBhAvaDevatAti))
        Me.chkShantiMantra = New System.Windows.Forms.CheckBox()
        Me.chkMeditazione = New System.Windows.Forms.CheckBox()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.chkOmLokahSamastahSukhinobhavantu = New System.Windows.Forms.CheckBox()
        Me.chkKiirtan = New System.Windows.Forms.CheckBox()
        Me.rdbShanti = New System.Windows.Forms.RadioButton()
        Me.rdbBhavantu = New System.Windows.Forms.RadioButton()
        Me.chkOffLine = New System.Windows.Forms.CheckBox()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnDirectory = New System.Windows.Forms.Button()
        Me.ofdCartellaMp3 = New System.Windows.Forms.OpenFileDialog()
        Me.fbdCartellaMp3 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'chkShantiMantra
        '
        Me.chkShantiMantra.AutoSize = True
        Me.chkShantiMantra.Checked = True
        Me.chkShantiMantra.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShantiMantra.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkShantiMantra.Location = New System.Drawing.Point(12, 50)
        Me.chkShantiMantra.Name = "chkShantiMantra"
        Me.chkShantiMantra.Size = New System.Drawing.Size(141, 24)
        Me.chkShantiMantra.TabIndex = 5
        Me.chkShantiMantra.Text = "Shanti mantra"
        Me.chkShantiMantra.UseVisualStyleBackColor = True
        '
        'chkMeditazione
        '
        Me.chkMeditazione.AutoSize = True
        Me.chkMeditazione.Checked = True
        Me.chkMeditazione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMeditazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkMeditazione.Location = New System.Drawing.Point(12, 84)
        Me.chkMeditazione.Name = "chkMeditazione"
        Me.chkMeditazione.Size = New System.Drawing.Size(125, 24)
        Me.chkMeditazione.TabIndex = 6
        Me.chkMeditazione.Text = "Meditazione"
        Me.chkMeditazione.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnnulla.Image = CType(resources.GetObject("btnAnnulla.Image"), System.Drawing.Image)
        Me.btnAnnulla.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAnnulla.Location = New System.Drawing.Point(364, 154)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(82, 26)
        Me.btnAnnulla.TabIndex = 12
        Me.btnAnnulla.Text = "&Annulla"
        Me.btnAnnulla.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Enabled = False
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Image = CType(resources.GetObject("btnSalva.Image"), System.Drawing.Image)
        Me.btnSalva.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalva.Location = New System.Drawing.Point(286, 154)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(72, 26)
        Me.btnSalva.TabIndex = 11
        Me.btnSalva.Text = "       &Salva"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'chkOmLokahSamastahSukhinobhavantu
        '
        Me.chkOmLokahSamastahSukhinobhavantu.AutoSize = True
        Me.chkOmLokahSamastahSukhinobhavantu.Checked = True
        Me.chkOmLokahSamastahSukhinobhavantu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOmLokahSamastahSukhinobhavantu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkOmLokahSamastahSukhinobhavantu.Location = New System.Drawing.Point(12, 120)
        Me.chkOmLokahSamastahSukhinobhavantu.Name = "chkOmLokahSamastahSukhinobhavantu"
        Me.chkOmLokahSamastahSukhinobhavantu.Size = New System.Drawing.Size(339, 24)
        Me.chkOmLokahSamastahSukhinobhavantu.TabIndex = 7
        Me.chkOmLokahSamastahSukhinobhavantu.Text = "Om Lokah Samastah Sukhinobhavantu"
        Me.chkOmLokahSamastahSukhinobhavantu.UseVisualStyleBackColor = True
        '
        'chkKiirtan
        '
        Me.chkKiirtan.AutoSize = True
        Me.chkKiirtan.Checked = True
        Me.chkKiirtan.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkKiirtan.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.chkKiirtan.Location = New System.Drawing.Point(12, 16)
        Me.chkKiirtan.Name = "chkKiirtan"
        Me.chkKiirtan.Size = New System.Drawing.Size(79, 24)
        Me.chkKiirtan.TabIndex = 4
        Me.chkKiirtan.Text = "Kiirtan"
        Me.chkKiirtan.UseVisualStyleBackColor = True
        '
        'rdbShanti
        '
        Me.rdbShanti.AutoSize = True
        Me.rdbShanti.Checked = True
        Me.rdbShanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbShanti.Location = New System.Drawing.Point(97, 16)
        Me.rdbShanti.Name = "rdbShanti"
        Me.rdbShanti.Size = New System.Drawing.Size(79, 24)
        Me.rdbShanti.TabIndex = 11
        Me.rdbShanti.TabStop = True
        Me.rdbShanti.Text = "Shanti"
        Me.rdbShanti.UseVisualStyleBackColor = True
        '
        'rdbBhavantu
        '
        Me.rdbBhavantu.AutoSize = True
        Me.rdbBhavantu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.rdbBhavantu.Location = New System.Drawing.Point(182, 16)
        Me.rdbBhavantu.Name = "rdbBhavantu"
        Me.rdbBhavantu.Size = New System.Drawing.Size(103, 24)
        Me.rdbBhavantu.TabIndex = 12
        Me.rdbBhavantu.Text = "Bhavantu"
        Me.rdbBhavantu.UseVisualStyleBackColor = True
        '
        'chkOffLine
        '
        Me.chkOffLine.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkOffLine.AutoSize = True
        Me.chkOffLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.chkOffLine.Location = New System.Drawing.Point(12, 154)
        Me.chkOffLine.Name = "chkOffLine"
        Me.chkOffLine.Size = New System.Drawing.Size(63, 26)
        Me.chkOffLine.TabIndex = 8
        Me.chkOffLine.Text = "Off-Line"
        Me.chkOffLine.UseVisualStyleBackColor = True
        Me.chkOffLine.Visible = False
        '
        'txtFile
        '
        Me.txtFile.Enabled = False
        Me.txtFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtFile.Location = New System.Drawing.Point(81, 154)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(166, 26)
        Me.txtFile.TabIndex = 9
        Me.txtFile.Visible = False
        '
        'btnDirectory
        '
        Me.btnDirectory.Enabled = False
        Me.btnDirectory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDirectory.Location = New System.Drawing.Point(253, 154)
        Me.btnDirectory.Name = "btnDirectory"
        Me.btnDirectory.Size = New System.Drawing.Size(27, 26)
        Me.btnDirectory.TabIndex = 10
        Me.btnDirectory.Text = "..."
        Me.btnDirectory.UseVisualStyleBackColor = True
        Me.btnDirectory.Visible = False
        '
        'frmBhAvaDevatAti
        '
        Me.AcceptButton = Me.btnSalva
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(459, 200)
        Me.Controls.Add(Me.btnDirectory)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.chkOffLine)
        Me.Controls.Add(Me.rdbBhavantu)
        Me.Controls.Add(Me.rdbShanti)
        Me.Controls.Add(Me.chkKiirtan)
        Me.Controls.Add(Me.chkOmLokahSamastahSukhinobhavantu)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.chkMeditazione)
        Me.Controls.Add(Me.chkShantiMantra)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBhAvaDevatAti"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BhAva DevatAti - MivaDor.org Time"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkShantiMantra As System.Windows.Forms.CheckBox
    Friend WithEvents chkMeditazione As System.Windows.Forms.CheckBox
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents chkOmLokahSamastahSukhinobhavantu As System.Windows.Forms.CheckBox
    Friend WithEvents chkKiirtan As System.Windows.Forms.CheckBox
    Friend WithEvents rdbShanti As System.Windows.Forms.RadioButton
    Friend WithEvents rdbBhavantu As System.Windows.Forms.RadioButton
    Friend WithEvents chkOffLine As System.Windows.Forms.CheckBox
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnDirectory As System.Windows.Forms.Button
    Friend WithEvents ofdCartellaMp3 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents fbdCartellaMp3 As System.Windows.Forms.FolderBrowserDialog
End Class
