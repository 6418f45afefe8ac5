<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsenso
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.rbtConsenso = New System.Windows.Forms.RadioButton()
        Me.rbtNegoConsenso = New System.Windows.Forms.RadioButton()
        Me.lblConsenso = New System.Windows.Forms.Label()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.txtConsenso = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        'rbtConsenso
        Me.rbtConsenso.AutoSize = True
        Me.rbtConsenso.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtConsenso.Location = New System.Drawing.Point(17, 421)
        Me.rbtConsenso.Name = "rbtConsenso"
        Me.rbtConsenso.Size = New System.Drawing.Size(344, 29)
        Me.rbtConsenso.TabIndex = 33
        Me.rbtConsenso.Text = "Presto il consenso al trattamento"
        Me.rbtConsenso.UseVisualStyleBackColor = True
        'rbtNegoConsenso
        Me.rbtNegoConsenso.AutoSize = True
        Me.rbtNegoConsenso.Checked = True
        Me.rbtNegoConsenso.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtNegoConsenso.Location = New System.Drawing.Point(17, 456)
        Me.rbtNegoConsenso.Name = "rbtNegoConsenso"
        Me.rbtNegoConsenso.Size = New System.Drawing.Size(333, 29)
        Me.rbtNegoConsenso.TabIndex = 34
        Me.rbtNegoConsenso.TabStop = True
        Me.rbtNegoConsenso.Text = "Nego il consenso al trattamento"
        Me.rbtNegoConsenso.UseVisualStyleBackColor = True
        'lblConsenso
        Me.lblConsenso.AutoSize = True
        Me.lblConsenso.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConsenso.Location = New System.Drawing.Point(17, 393)
        Me.lblConsenso.Name = "lblConsenso"
        Me.lblConsenso.Size = New System.Drawing.Size(100, 25)
        Me.lblConsenso.TabIndex = 35
        Me.lblConsenso.Text = "A tali fini:"
        'btnAvanti
        Me.btnAvanti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAvanti.Enabled = False
        Me.btnAvanti.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAvanti.Location = New System.Drawing.Point(170, 497)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(153, 52)
        Me.btnAvanti.TabIndex = 36
        Me.btnAvanti.Text = "&Avanti >>"
        Me.btnAvanti.UseVisualStyleBackColor = True
        'btnEsci
        Me.btnEsci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Location = New System.Drawing.Point(358, 497)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(153, 52)
        Me.btnEsci.TabIndex = 37
        Me.btnEsci.Text = "&Esci"
        Me.btnEsci.UseVisualStyleBackColor = True
        'txtConsenso
        Me.txtConsenso.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtConsenso.ForeColor = System.Drawing.Color.Blue
        Me.txtConsenso.Location = New System.Drawing.Point(12, 9)
        Me.txtConsenso.Multiline = True
        Me.txtConsenso.Name = "txtConsenso"
        Me.txtConsenso.ReadOnly = True
        Me.txtConsenso.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtConsenso.Size = New System.Drawing.Size(690, 374)
        Me.txtConsenso.TabIndex = 38
        Me.txtConsenso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'frmConsenso
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(714, 561)
        Me.Controls.Add(Me.txtConsenso)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnAvanti)
        Me.Controls.Add(Me.lblConsenso)
        Me.Controls.Add(Me.rbtNegoConsenso)
        Me.Controls.Add(Me.rbtConsenso)
        Me.Name = "frmConsenso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rbtConsenso As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNegoConsenso As System.Windows.Forms.RadioButton
    Friend WithEvents lblConsenso As System.Windows.Forms.Label
    Friend WithEvents btnAvanti As System.Windows.Forms.Button
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents txtConsenso As System.Windows.Forms.TextBox
End Class
