<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFatture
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFatture))
        Me.cmdFattura = New System.Windows.Forms.Button
        Me.cmdContratto = New System.Windows.Forms.Button
        Me.cmdPagPre = New System.Windows.Forms.Button
        Me.PicBox = New System.Windows.Forms.PictureBox
        Me.VSB = New System.Windows.Forms.VScrollBar
        Me.cmdPagSucc = New System.Windows.Forms.Button
        Me.lblpagina = New System.Windows.Forms.Label
        Me.cmdEsci = New System.Windows.Forms.Button
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdFattura
        '
        Me.cmdFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFattura.Location = New System.Drawing.Point(12, 47)
        Me.cmdFattura.Name = "cmdFattura"
        Me.cmdFattura.Size = New System.Drawing.Size(134, 43)
        Me.cmdFattura.TabIndex = 9
        Me.cmdFattura.Text = "STAMPA &FATTURA"
        Me.cmdFattura.UseVisualStyleBackColor = True
        '
        'cmdContratto
        '
        Me.cmdContratto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContratto.Location = New System.Drawing.Point(12, 107)
        Me.cmdContratto.Name = "cmdContratto"
        Me.cmdContratto.Size = New System.Drawing.Size(134, 43)
        Me.cmdContratto.TabIndex = 10
        Me.cmdContratto.Text = "STAMPA &CONTRATTO"
        Me.cmdContratto.UseVisualStyleBackColor = True
        Me.cmdContratto.Visible = False
        '
        'cmdPagPre
        '
        Me.cmdPagPre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPagPre.Location = New System.Drawing.Point(12, 424)
        Me.cmdPagPre.Name = "cmdPagPre"
        Me.cmdPagPre.Size = New System.Drawing.Size(134, 45)
        Me.cmdPagPre.TabIndex = 11
        Me.cmdPagPre.Text = "<< Pagina  &Precedente"
        Me.cmdPagPre.UseVisualStyleBackColor = True
        '
        'PicBox
        '
        Me.PicBox.Location = New System.Drawing.Point(155, 4)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(760, 1200)
        Me.PicBox.TabIndex = 13
        Me.PicBox.TabStop = False
        '
        'VSB
        '
        Me.VSB.Location = New System.Drawing.Point(923, 4)
        Me.VSB.Name = "VSB"
        Me.VSB.Size = New System.Drawing.Size(17, 603)
        Me.VSB.TabIndex = 14
        '
        'cmdPagSucc
        '
        Me.cmdPagSucc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPagSucc.Location = New System.Drawing.Point(12, 475)
        Me.cmdPagSucc.Name = "cmdPagSucc"
        Me.cmdPagSucc.Size = New System.Drawing.Size(134, 45)
        Me.cmdPagSucc.TabIndex = 15
        Me.cmdPagSucc.Text = "Pagina  &Successiva >>"
        Me.cmdPagSucc.UseVisualStyleBackColor = True
        '
        'lblpagina
        '
        Me.lblpagina.AutoSize = True
        Me.lblpagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpagina.Location = New System.Drawing.Point(12, 387)
        Me.lblpagina.Name = "lblpagina"
        Me.lblpagina.Size = New System.Drawing.Size(0, 20)
        Me.lblpagina.TabIndex = 16
        Me.lblpagina.Visible = False
        '
        'cmdEsci
        '
        Me.cmdEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsci.Location = New System.Drawing.Point(12, 555)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(134, 45)
        Me.cmdEsci.TabIndex = 17
        Me.cmdEsci.Text = "&Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'frmFatture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 612)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.lblpagina)
        Me.Controls.Add(Me.cmdPagSucc)
        Me.Controls.Add(Me.VSB)
        Me.Controls.Add(Me.PicBox)
        Me.Controls.Add(Me.cmdPagPre)
        Me.Controls.Add(Me.cmdContratto)
        Me.Controls.Add(Me.cmdFattura)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFatture"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Fatture"
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdFattura As System.Windows.Forms.Button
    Friend WithEvents cmdContratto As System.Windows.Forms.Button
    Friend WithEvents cmdPagPre As System.Windows.Forms.Button
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents VSB As System.Windows.Forms.VScrollBar
    Friend WithEvents cmdPagSucc As System.Windows.Forms.Button
    Friend WithEvents lblpagina As System.Windows.Forms.Label
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
End Class
