<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInformazioni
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInformazioni))
        Me.pctRenladexServiceSoftware = New System.Windows.Forms.PictureBox()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblDiritti = New System.Windows.Forms.Label()
        Me.lblVersione = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblSitoWeb = New System.Windows.Forms.LinkLabel()
        CType(Me.pctRenladexServiceSoftware, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctRenladexServiceSoftware
        '
        Me.pctRenladexServiceSoftware.BackColor = System.Drawing.Color.White
        Me.pctRenladexServiceSoftware.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctRenladexServiceSoftware.Image = CType(resources.GetObject("pctRenladexServiceSoftware.Image"), System.Drawing.Image)
        Me.pctRenladexServiceSoftware.Location = New System.Drawing.Point(0, 0)
        Me.pctRenladexServiceSoftware.Name = "pctRenladexServiceSoftware"
        Me.pctRenladexServiceSoftware.Size = New System.Drawing.Size(377, 150)
        Me.pctRenladexServiceSoftware.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctRenladexServiceSoftware.TabIndex = 0
        Me.pctRenladexServiceSoftware.TabStop = False
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Location = New System.Drawing.Point(12, 163)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(184, 13)
        Me.lblCopyright.TabIndex = 1
        Me.lblCopyright.Text = "@2018-2019 RENLADEX Service Software"
        '
        'lblDiritti
        '
        Me.lblDiritti.AutoSize = True
        Me.lblDiritti.Location = New System.Drawing.Point(12, 183)
        Me.lblDiritti.Name = "lblDiritti"
        Me.lblDiritti.Size = New System.Drawing.Size(96, 13)
        Me.lblDiritti.TabIndex = 2
        Me.lblDiritti.Text = "Tutti i diritti riservati"
        '
        'lblVersione
        '
        Me.lblVersione.AutoSize = True
        Me.lblVersione.Location = New System.Drawing.Point(12, 204)
        Me.lblVersione.Name = "lblVersione"
        Me.lblVersione.Size = New System.Drawing.Size(170, 13)
        Me.lblVersione.TabIndex = 3
        Me.lblVersione.Text = "Versione MivaDor.org Time: 1.11"
        '
        'btnOk
        '
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(252, 188)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = " OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lblSitoWeb
        '
        Me.lblSitoWeb.AutoSize = True
        Me.lblSitoWeb.Location = New System.Drawing.Point(193, 163)
        Me.lblSitoWeb.Name = "lblSitoWeb"
        Me.lblSitoWeb.Size = New System.Drawing.Size(99, 13)
        Me.lblSitoWeb.TabIndex = 5
        Me.lblSitoWeb.TabStop = True
        Me.lblSitoWeb.Text = "www.softwarehouse.example"
        '
        'frmInformazioni
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(377, 235)
        Me.Controls.Add(Me.lblSitoWeb)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblVersione)
        Me.Controls.Add(Me.lblDiritti)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.pctRenladexServiceSoftware)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInformazioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MivaDor.org Time"
        CType(Me.pctRenladexServiceSoftware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctRenladexServiceSoftware As System.Windows.Forms.PictureBox
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblDiritti As System.Windows.Forms.Label
    Friend WithEvents lblVersione As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblSitoWeb As System.Windows.Forms.LinkLabel
End Class
