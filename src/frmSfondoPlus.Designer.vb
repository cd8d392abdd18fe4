<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSfondoPlus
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
        Me.tmrShowCursor = New System.Windows.Forms.Timer(Me.components)
        Me.lblOrario = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tmrShowCursor
        '
        Me.tmrShowCursor.Interval = 1000
        '
        'lblOrario
        '
        Me.lblOrario.AutoSize = True
        Me.lblOrario.BackColor = System.Drawing.Color.Transparent
        Me.lblOrario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrario.Location = New System.Drawing.Point(239, 39)
        Me.lblOrario.Name = "lblOrario"
        Me.lblOrario.Size = New System.Drawing.Size(56, 16)
        Me.lblOrario.TabIndex = 5
        Me.lblOrario.Text = "00:00:00"
        Me.lblOrario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSfondoPlus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 95)
        Me.Controls.Add(Me.lblOrario)
        Me.Name = "frmSfondoPlus"
        Me.Text = "frmSfondoPlus"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tmrShowCursor As System.Windows.Forms.Timer
    Friend WithEvents lblOrario As System.Windows.Forms.Label

End Class
