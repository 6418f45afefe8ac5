<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGruppo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGruppo))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lstGruppo = New System.Windows.Forms.ListView
        Me.Nominativo = New System.Windows.Forms.ColumnHeader
        Me.DiffDate = New System.Windows.Forms.ColumnHeader
        Me.StatoAgg = New System.Windows.Forms.ColumnHeader
        Me.cmdAggiorna = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstGruppo)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(767, 315)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gestione Gruppo"
        '
        'lstGruppo
        '
        Me.lstGruppo.CheckBoxes = True
        Me.lstGruppo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Nominativo, Me.DiffDate, Me.StatoAgg})
        Me.lstGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGruppo.FullRowSelect = True
        Me.lstGruppo.GridLines = True
        Me.lstGruppo.HideSelection = False
        Me.lstGruppo.Location = New System.Drawing.Point(7, 19)
        Me.lstGruppo.MultiSelect = False
        Me.lstGruppo.Name = "lstGruppo"
        Me.lstGruppo.Size = New System.Drawing.Size(753, 290)
        Me.lstGruppo.TabIndex = 0
        Me.lstGruppo.UseCompatibleStateImageBehavior = False
        Me.lstGruppo.View = System.Windows.Forms.View.Details
        '
        'Nominativo
        '
        Me.Nominativo.Text = "Nominativo"
        Me.Nominativo.Width = 218
        '
        'DiffDate
        '
        Me.DiffDate.Text = "Data Server - Data PC"
        Me.DiffDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DiffDate.Width = 168
        '
        'StatoAgg
        '
        Me.StatoAgg.Text = "Stato Aggiornamento"
        Me.StatoAgg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.StatoAgg.Width = 346
        '
        'cmdAggiorna
        '
        Me.cmdAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAggiorna.Location = New System.Drawing.Point(100, 323)
        Me.cmdAggiorna.Name = "cmdAggiorna"
        Me.cmdAggiorna.Size = New System.Drawing.Size(350, 30)
        Me.cmdAggiorna.TabIndex = 1
        Me.cmdAggiorna.Text = "Ricevi Dati dei Medici selezionati"
        Me.cmdAggiorna.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAnnulla.Location = New System.Drawing.Point(572, 323)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(96, 30)
        Me.cmdAnnulla.TabIndex = 2
        Me.cmdAnnulla.Text = "&Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'frmGruppo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 359)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdAggiorna)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGruppo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstGruppo As System.Windows.Forms.ListView
    Friend WithEvents Nominativo As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatoAgg As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmdAggiorna As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents DiffDate As System.Windows.Forms.ColumnHeader
End Class
