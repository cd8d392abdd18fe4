<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTester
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTester))
        Me.txtAforisma = New System.Windows.Forms.TextBox()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnLeggi = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.txtIndice = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtAforisma
        '
        Me.txtAforisma.Location = New System.Drawing.Point(12, 12)
        Me.txtAforisma.Name = "txtAforisma"
        Me.txtAforisma.Size = New System.Drawing.Size(343, 20)
        Me.txtAforisma.TabIndex = 0
        '
        'btnIndietro
        '
        Me.btnIndietro.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnIndietro.Location = New System.Drawing.Point(85, 47)
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.Size = New System.Drawing.Size(75, 23)
        Me.btnIndietro.TabIndex = 2
        Me.btnIndietro.Text = "×"
        Me.btnIndietro.UseVisualStyleBackColor = True
        '
        'btnLeggi
        '
        Me.btnLeggi.Location = New System.Drawing.Point(166, 47)
        Me.btnLeggi.Name = "btnLeggi"
        Me.btnLeggi.Size = New System.Drawing.Size(75, 23)
        Me.btnLeggi.TabIndex = 3
        Me.btnLeggi.Text = "Leggi"
        Me.btnLeggi.UseVisualStyleBackColor = True
        '
        'btnAvanti
        '
        Me.btnAvanti.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnAvanti.Location = New System.Drawing.Point(247, 47)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(75, 23)
        Me.btnAvanti.TabIndex = 4
        Me.btnAvanti.Text = "Ø"
        Me.btnAvanti.UseVisualStyleBackColor = True
        '
        'txtIndice
        '
        Me.txtIndice.Location = New System.Drawing.Point(361, 12)
        Me.txtIndice.Name = "txtIndice"
        Me.txtIndice.Size = New System.Drawing.Size(34, 20)
        Me.txtIndice.TabIndex = 1
        Me.txtIndice.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmTester
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 82)
        Me.Controls.Add(Me.txtIndice)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.btnLeggi)
        Me.Controls.Add(Me.btnIndietro)
        Me.Controls.Add(Me.txtAforisma)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTester"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tester - MivaDor.org Time"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtAforisma As System.Windows.Forms.TextBox
    Friend WithEvents btnIndietro As System.Windows.Forms.Button
    Friend WithEvents btnLeggi As System.Windows.Forms.Button
    Friend WithEvents btnAvanti As System.Windows.Forms.Button
    Friend WithEvents txtIndice As System.Windows.Forms.TextBox
End Class
