<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSfondo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSfondo))
        Me.tmrClickMouse = New System.Windows.Forms.Timer(Me.components)
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.tmrMessaggio = New System.Windows.Forms.Timer(Me.components)
        Me.lblOrario = New System.Windows.Forms.Label()
        Me.tmrOrario = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSlideShow = New System.Windows.Forms.Timer(Me.components)
        Me.tmrShowCursor = New System.Windows.Forms.Timer(Me.components)
        Me.pctGaiaDay = New System.Windows.Forms.PictureBox()
        Me.pctTandava = New System.Windows.Forms.PictureBox()
        Me.pctMovimentoSadvipra = New System.Windows.Forms.PictureBox()
        Me.pctShantiMantra = New System.Windows.Forms.PictureBox()
        Me.pctAssociazioneMivaDorDellAtman = New System.Windows.Forms.PictureBox()
        Me.pctSfondo = New System.Windows.Forms.PictureBox()
        CType(Me.pctGaiaDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctTandava, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctMovimentoSadvipra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctShantiMantra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctAssociazioneMivaDorDellAtman, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctSfondo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tmrClickMouse
        '
        Me.tmrClickMouse.Interval = 1000
        '
        'lblMessaggio
        '
        Me.lblMessaggio.BackColor = System.Drawing.Color.Black
        Me.lblMessaggio.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessaggio.ForeColor = System.Drawing.Color.White
        Me.lblMessaggio.Location = New System.Drawing.Point(10, 46)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(483, 37)
        Me.lblMessaggio.TabIndex = 3
        Me.lblMessaggio.Text = "premi Esc per uscire da schermo intero"
        '
        'tmrMessaggio
        '
        Me.tmrMessaggio.Enabled = True
        Me.tmrMessaggio.Interval = 8000
        '
        'lblOrario
        '
        Me.lblOrario.AutoSize = True
        Me.lblOrario.BackColor = System.Drawing.Color.Transparent
        Me.lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrario.Location = New System.Drawing.Point(437, 9)
        Me.lblOrario.Name = "lblOrario"
        Me.lblOrario.Size = New System.Drawing.Size(56, 16)
        Me.lblOrario.TabIndex = 4
        Me.lblOrario.Text = "00:00:00"
        Me.lblOrario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tmrOrario
        '
        Me.tmrOrario.Enabled = True
        Me.tmrOrario.Interval = 500
        '
        'tmrSlideShow
        '
        Me.tmrSlideShow.Interval = 10000
        '
        'tmrShowCursor
        '
        Me.tmrShowCursor.Interval = 1000
        '
        'pctGaiaDay
        '
        Me.pctGaiaDay.Image = CType(resources.GetObject("pctGaiaDay.Image"), System.Drawing.Image)
        Me.pctGaiaDay.Location = New System.Drawing.Point(119, 72)
        Me.pctGaiaDay.Name = "pctGaiaDay"
        Me.pctGaiaDay.Size = New System.Drawing.Size(100, 50)
        Me.pctGaiaDay.TabIndex = 13
        Me.pctGaiaDay.TabStop = False
        Me.pctGaiaDay.Visible = False
        '
        'pctTandava
        '
        Me.pctTandava.Image = CType(resources.GetObject("pctTandava.Image"), System.Drawing.Image)
        Me.pctTandava.Location = New System.Drawing.Point(225, 72)
        Me.pctTandava.Name = "pctTandava"
        Me.pctTandava.Size = New System.Drawing.Size(100, 50)
        Me.pctTandava.TabIndex = 12
        Me.pctTandava.TabStop = False
        Me.pctTandava.Visible = False
        '
        'pctMovimentoSadvipra
        '
        Me.pctMovimentoSadvipra.Image = CType(resources.GetObject("pctMovimentoSadvipra.Image"), System.Drawing.Image)
        Me.pctMovimentoSadvipra.Location = New System.Drawing.Point(437, 72)
        Me.pctMovimentoSadvipra.Name = "pctMovimentoSadvipra"
        Me.pctMovimentoSadvipra.Size = New System.Drawing.Size(100, 50)
        Me.pctMovimentoSadvipra.TabIndex = 11
        Me.pctMovimentoSadvipra.TabStop = False
        Me.pctMovimentoSadvipra.Visible = False
        '
        'pctShantiMantra
        '
        Me.pctShantiMantra.Image = CType(resources.GetObject("pctShantiMantra.Image"), System.Drawing.Image)
        Me.pctShantiMantra.Location = New System.Drawing.Point(331, 128)
        Me.pctShantiMantra.Name = "pctShantiMantra"
        Me.pctShantiMantra.Size = New System.Drawing.Size(100, 50)
        Me.pctShantiMantra.TabIndex = 9
        Me.pctShantiMantra.TabStop = False
        Me.pctShantiMantra.Visible = False
        '
        'pctAssociazioneMivaDorDellAtman
        '
        Me.pctAssociazioneMivaDorDellAtman.Image = CType(resources.GetObject("pctAssociazioneMivaDorDellAtman.Image"), System.Drawing.Image)
        Me.pctAssociazioneMivaDorDellAtman.Location = New System.Drawing.Point(13, 72)
        Me.pctAssociazioneMivaDorDellAtman.Name = "pctAssociazioneMivaDorDellAtman"
        Me.pctAssociazioneMivaDorDellAtman.Size = New System.Drawing.Size(100, 50)
        Me.pctAssociazioneMivaDorDellAtman.TabIndex = 2
        Me.pctAssociazioneMivaDorDellAtman.TabStop = False
        Me.pctAssociazioneMivaDorDellAtman.Visible = False
        '
        'pctSfondo
        '
        Me.pctSfondo.Location = New System.Drawing.Point(225, 9)
        Me.pctSfondo.Name = "pctSfondo"
        Me.pctSfondo.Size = New System.Drawing.Size(100, 50)
        Me.pctSfondo.TabIndex = 0
        Me.pctSfondo.TabStop = False
        '
        'frmSfondo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(545, 192)
        Me.Controls.Add(Me.lblMessaggio)
        Me.Controls.Add(Me.pctGaiaDay)
        Me.Controls.Add(Me.pctTandava)
        Me.Controls.Add(Me.pctMovimentoSadvipra)
        Me.Controls.Add(Me.pctShantiMantra)
        Me.Controls.Add(Me.lblOrario)
        Me.Controls.Add(Me.pctAssociazioneMivaDorDellAtman)
        Me.Controls.Add(Me.pctSfondo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSfondo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.pctGaiaDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctTandava, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctMovimentoSadvipra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctShantiMantra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctAssociazioneMivaDorDellAtman, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctSfondo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctSfondo As System.Windows.Forms.PictureBox
    Friend WithEvents pctAssociazioneMivaDorDellAtman As System.Windows.Forms.PictureBox
    Friend WithEvents tmrClickMouse As System.Windows.Forms.Timer
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents tmrMessaggio As System.Windows.Forms.Timer
    Friend WithEvents lblOrario As System.Windows.Forms.Label
    Friend WithEvents tmrOrario As System.Windows.Forms.Timer
    Friend WithEvents tmrSlideShow As System.Windows.Forms.Timer
    Friend WithEvents pctShantiMantra As System.Windows.Forms.PictureBox
    Friend WithEvents tmrShowCursor As System.Windows.Forms.Timer
    Friend WithEvents pctMovimentoSadvipra As System.Windows.Forms.PictureBox
    Friend WithEvents pctTandava As System.Windows.Forms.PictureBox
    Friend WithEvents pctGaiaDay As System.Windows.Forms.PictureBox
End Class
