<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAvviso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAvviso))
        Me.lnkSitoWeb = New System.Windows.Forms.LinkLabel()
        Me.chkNoShow = New System.Windows.Forms.CheckBox()
        Me.lnkDa = New System.Windows.Forms.LinkLabel()
        Me.lnkTitolo = New System.Windows.Forms.LinkLabel()
        Me.lnkDescrizione = New System.Windows.Forms.LinkLabel()
        Me.pctChiudiUp = New System.Windows.Forms.PictureBox()
        Me.pctChiudi = New System.Windows.Forms.PictureBox()
        Me.pctEsci = New System.Windows.Forms.PictureBox()
        Me.pctInfDx = New System.Windows.Forms.PictureBox()
        Me.pctInfSx = New System.Windows.Forms.PictureBox()
        Me.pctSupSx = New System.Windows.Forms.PictureBox()
        Me.pctLogo = New System.Windows.Forms.PictureBox()
        Me.btnEsci = New System.Windows.Forms.Button()
        CType(Me.pctChiudiUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctChiudi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctEsci, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctInfDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctInfSx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctSupSx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lnkSitoWeb
        '
        Me.lnkSitoWeb.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lnkSitoWeb.AutoSize = True
        Me.lnkSitoWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lnkSitoWeb.ForeColor = System.Drawing.Color.White
        Me.lnkSitoWeb.LinkArea = New System.Windows.Forms.LinkArea(0, 19)
        Me.lnkSitoWeb.Location = New System.Drawing.Point(160, 5)
        Me.lnkSitoWeb.Name = "lnkSitoWeb"
        Me.lnkSitoWeb.Size = New System.Drawing.Size(167, 24)
        Me.lnkSitoWeb.TabIndex = 9
        Me.lnkSitoWeb.TabStop = True
        Me.lnkSitoWeb.Text = "www.mivador.example"
        '
        'chkNoShow
        '
        Me.chkNoShow.AutoSize = True
        Me.chkNoShow.Location = New System.Drawing.Point(384, 4)
        Me.chkNoShow.Name = "chkNoShow"
        Me.chkNoShow.Size = New System.Drawing.Size(186, 17)
        Me.chkNoShow.TabIndex = 10
        Me.chkNoShow.Text = "non mostrare più questo annuncio"
        Me.chkNoShow.UseVisualStyleBackColor = True
        '
        'lnkDa
        '
        Me.lnkDa.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkDa.AutoSize = True
        Me.lnkDa.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lnkDa.ForeColor = System.Drawing.Color.White
        Me.lnkDa.LinkArea = New System.Windows.Forms.LinkArea(0, 3)
        Me.lnkDa.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkDa.LinkColor = System.Drawing.Color.White
        Me.lnkDa.Location = New System.Drawing.Point(136, 5)
        Me.lnkDa.Name = "lnkDa"
        Me.lnkDa.Size = New System.Drawing.Size(36, 24)
        Me.lnkDa.TabIndex = 11
        Me.lnkDa.TabStop = True
        Me.lnkDa.Text = "da "
        '
        'lnkTitolo
        '
        Me.lnkTitolo.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkTitolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!)
        Me.lnkTitolo.ForeColor = System.Drawing.Color.White
        Me.lnkTitolo.LinkArea = New System.Windows.Forms.LinkArea(0, 3)
        Me.lnkTitolo.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkTitolo.LinkColor = System.Drawing.Color.White
        Me.lnkTitolo.Location = New System.Drawing.Point(136, 32)
        Me.lnkTitolo.Name = "lnkTitolo"
        Me.lnkTitolo.Size = New System.Drawing.Size(447, 51)
        Me.lnkTitolo.TabIndex = 12
        Me.lnkTitolo.TabStop = True
        Me.lnkTitolo.Text = "News de ""La Via Serena"" e dell'Associazione ""La Luce Interiore"""
        Me.lnkTitolo.UseCompatibleTextRendering = True
        '
        'lnkDescrizione
        '
        Me.lnkDescrizione.ActiveLinkColor = System.Drawing.Color.White
        Me.lnkDescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkDescrizione.ForeColor = System.Drawing.Color.White
        Me.lnkDescrizione.LinkArea = New System.Windows.Forms.LinkArea(0, 3)
        Me.lnkDescrizione.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkDescrizione.LinkColor = System.Drawing.Color.White
        Me.lnkDescrizione.Location = New System.Drawing.Point(136, 86)
        Me.lnkDescrizione.Name = "lnkDescrizione"
        Me.lnkDescrizione.Size = New System.Drawing.Size(447, 37)
        Me.lnkDescrizione.TabIndex = 13
        Me.lnkDescrizione.TabStop = True
        Me.lnkDescrizione.Text = "Percorsi di Crescita Spirituale e Associazione di promozione sociale"
        Me.lnkDescrizione.UseCompatibleTextRendering = True
        '
        'pctChiudiUp
        '
        Me.pctChiudiUp.Image = CType(resources.GetObject("pctChiudiUp.Image"), System.Drawing.Image)
        Me.pctChiudiUp.Location = New System.Drawing.Point(566, 54)
        Me.pctChiudiUp.Name = "pctChiudiUp"
        Me.pctChiudiUp.Size = New System.Drawing.Size(20, 20)
        Me.pctChiudiUp.TabIndex = 7
        Me.pctChiudiUp.TabStop = False
        Me.pctChiudiUp.Visible = False
        '
        'pctChiudi
        '
        Me.pctChiudi.Image = CType(resources.GetObject("pctChiudi.Image"), System.Drawing.Image)
        Me.pctChiudi.Location = New System.Drawing.Point(566, 28)
        Me.pctChiudi.Name = "pctChiudi"
        Me.pctChiudi.Size = New System.Drawing.Size(20, 20)
        Me.pctChiudi.TabIndex = 6
        Me.pctChiudi.TabStop = False
        Me.pctChiudi.Visible = False
        '
        'pctEsci
        '
        Me.pctEsci.Location = New System.Drawing.Point(566, 2)
        Me.pctEsci.Name = "pctEsci"
        Me.pctEsci.Size = New System.Drawing.Size(20, 20)
        Me.pctEsci.TabIndex = 5
        Me.pctEsci.TabStop = False
        '
        'pctInfDx
        '
        Me.pctInfDx.Image = CType(resources.GetObject("pctInfDx.Image"), System.Drawing.Image)
        Me.pctInfDx.Location = New System.Drawing.Point(582, 124)
        Me.pctInfDx.Name = "pctInfDx"
        Me.pctInfDx.Size = New System.Drawing.Size(6, 6)
        Me.pctInfDx.TabIndex = 4
        Me.pctInfDx.TabStop = False
        '
        'pctInfSx
        '
        Me.pctInfSx.Image = CType(resources.GetObject("pctInfSx.Image"), System.Drawing.Image)
        Me.pctInfSx.Location = New System.Drawing.Point(0, 124)
        Me.pctInfSx.Name = "pctInfSx"
        Me.pctInfSx.Size = New System.Drawing.Size(6, 6)
        Me.pctInfSx.TabIndex = 3
        Me.pctInfSx.TabStop = False
        '
        'pctSupSx
        '
        Me.pctSupSx.Image = CType(resources.GetObject("pctSupSx.Image"), System.Drawing.Image)
        Me.pctSupSx.Location = New System.Drawing.Point(0, 0)
        Me.pctSupSx.Name = "pctSupSx"
        Me.pctSupSx.Size = New System.Drawing.Size(6, 6)
        Me.pctSupSx.TabIndex = 2
        Me.pctSupSx.TabStop = False
        '
        'pctLogo
        '
        Me.pctLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctLogo.Image = CType(resources.GetObject("pctLogo.Image"), System.Drawing.Image)
        Me.pctLogo.Location = New System.Drawing.Point(0, 5)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(127, 120)
        Me.pctLogo.TabIndex = 0
        Me.pctLogo.TabStop = False
        '
        'btnEsci
        '
        Me.btnEsci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnEsci.Location = New System.Drawing.Point(596, 103)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(75, 23)
        Me.btnEsci.TabIndex = 14
        Me.btnEsci.TabStop = False
        Me.btnEsci.Text = "Esci"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'frmAvviso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.btnEsci
        Me.ClientSize = New System.Drawing.Size(588, 130)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.pctChiudiUp)
        Me.Controls.Add(Me.pctChiudi)
        Me.Controls.Add(Me.lnkDescrizione)
        Me.Controls.Add(Me.lnkTitolo)
        Me.Controls.Add(Me.lnkSitoWeb)
        Me.Controls.Add(Me.lnkDa)
        Me.Controls.Add(Me.pctEsci)
        Me.Controls.Add(Me.pctInfDx)
        Me.Controls.Add(Me.pctInfSx)
        Me.Controls.Add(Me.pctSupSx)
        Me.Controls.Add(Me.pctLogo)
        Me.Controls.Add(Me.chkNoShow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAvviso"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "MivaDor.org Time"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(217, Byte), Integer))
        CType(Me.pctChiudiUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctChiudi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctEsci, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctInfDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctInfSx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctSupSx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pctSupSx As System.Windows.Forms.PictureBox
    Friend WithEvents pctInfSx As System.Windows.Forms.PictureBox
    Friend WithEvents pctInfDx As System.Windows.Forms.PictureBox
    Friend WithEvents pctEsci As System.Windows.Forms.PictureBox
    Friend WithEvents pctChiudi As System.Windows.Forms.PictureBox
    Friend WithEvents pctChiudiUp As System.Windows.Forms.PictureBox
    Friend WithEvents lnkSitoWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNoShow As System.Windows.Forms.CheckBox
    Friend WithEvents lnkDa As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkTitolo As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkDescrizione As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEsci As System.Windows.Forms.Button

End Class
