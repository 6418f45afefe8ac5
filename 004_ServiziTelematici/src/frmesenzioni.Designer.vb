<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmesenzioni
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
        Me.lstEsenzioni = New System.Windows.Forms.ListView
        Me.colNominativo = New System.Windows.Forms.ColumnHeader
        Me.colCodiceFiscale = New System.Windows.Forms.ColumnHeader
        Me.colEsenzione = New System.Windows.Forms.ColumnHeader
        Me.colInizio = New System.Windows.Forms.ColumnHeader
        Me.colScadenza = New System.Windows.Forms.ColumnHeader
        Me.colOperazione = New System.Windows.Forms.ColumnHeader
        Me.btnEsegui = New System.Windows.Forms.Button
        Me.btnEsci = New System.Windows.Forms.Button
        Me.btnTutti = New System.Windows.Forms.RadioButton
        Me.btnAggiornamento = New System.Windows.Forms.RadioButton
        Me.btnDelete = New System.Windows.Forms.RadioButton
        Me.btnListaMEF = New System.Windows.Forms.Button
        Me.btnRinnovo = New System.Windows.Forms.Button
        Me.btnExcel = New System.Windows.Forms.Button
        Me.btnAssenti = New System.Windows.Forms.Button
        Me.chkNazionali = New System.Windows.Forms.CheckBox
        Me.chkRegionali = New System.Windows.Forms.CheckBox
        Me.lblAttendere = New System.Windows.Forms.Label
        Me.lblAvviso = New System.Windows.Forms.Label
        Me.btnAltre = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'lstEsenzioni
        '
        Me.lstEsenzioni.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstEsenzioni.CheckBoxes = True
        Me.lstEsenzioni.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNominativo, Me.colCodiceFiscale, Me.colEsenzione, Me.colInizio, Me.colScadenza, Me.colOperazione})
        Me.lstEsenzioni.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lstEsenzioni.FullRowSelect = True
        Me.lstEsenzioni.GridLines = True
        Me.lstEsenzioni.Location = New System.Drawing.Point(8, 159)
        Me.lstEsenzioni.MultiSelect = False
        Me.lstEsenzioni.Name = "lstEsenzioni"
        Me.lstEsenzioni.ShowGroups = False
        Me.lstEsenzioni.Size = New System.Drawing.Size(969, 471)
        Me.lstEsenzioni.TabIndex = 5
        Me.lstEsenzioni.UseCompatibleStateImageBehavior = False
        Me.lstEsenzioni.View = System.Windows.Forms.View.Details
        '
        'colNominativo
        '
        Me.colNominativo.Text = "Cognome Nome"
        Me.colNominativo.Width = 175
        '
        'colCodiceFiscale
        '
        Me.colCodiceFiscale.Text = "Codice Fiscale"
        Me.colCodiceFiscale.Width = 163
        '
        'colEsenzione
        '
        Me.colEsenzione.Text = "Esenz."
        Me.colEsenzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colEsenzione.Width = 63
        '
        'colInizio
        '
        Me.colInizio.Text = "Inizio"
        Me.colInizio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colInizio.Width = 90
        '
        'colScadenza
        '
        Me.colScadenza.Text = "Scadenza"
        Me.colScadenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colScadenza.Width = 90
        '
        'colOperazione
        '
        Me.colOperazione.Text = "Operazione da effettuare"
        Me.colOperazione.Width = 357
        '
        'btnEsegui
        '
        Me.btnEsegui.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsegui.Location = New System.Drawing.Point(71, 118)
        Me.btnEsegui.Name = "btnEsegui"
        Me.btnEsegui.Size = New System.Drawing.Size(151, 33)
        Me.btnEsegui.TabIndex = 6
        Me.btnEsegui.Text = "&Esegui le operazioni"
        Me.btnEsegui.UseVisualStyleBackColor = True
        '
        'btnEsci
        '
        Me.btnEsci.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Location = New System.Drawing.Point(8, 118)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(57, 33)
        Me.btnEsci.TabIndex = 7
        Me.btnEsci.Text = "E&sci"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnTutti
        '
        Me.btnTutti.AutoSize = True
        Me.btnTutti.Checked = True
        Me.btnTutti.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTutti.Location = New System.Drawing.Point(12, 3)
        Me.btnTutti.Name = "btnTutti"
        Me.btnTutti.Size = New System.Drawing.Size(64, 22)
        Me.btnTutti.TabIndex = 8
        Me.btnTutti.TabStop = True
        Me.btnTutti.Text = "Tutti"
        Me.btnTutti.UseVisualStyleBackColor = True
        '
        'btnAggiornamento
        '
        Me.btnAggiornamento.AutoSize = True
        Me.btnAggiornamento.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiornamento.Location = New System.Drawing.Point(12, 32)
        Me.btnAggiornamento.Name = "btnAggiornamento"
        Me.btnAggiornamento.Size = New System.Drawing.Size(220, 22)
        Me.btnAggiornamento.TabIndex = 9
        Me.btnAggiornamento.Text = "Aggiornamento Reddito"
        Me.btnAggiornamento.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.AutoSize = True
        Me.btnDelete.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(12, 90)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(126, 22)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "da Eliminare"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnListaMEF
        '
        Me.btnListaMEF.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListaMEF.Location = New System.Drawing.Point(228, 118)
        Me.btnListaMEF.Name = "btnListaMEF"
        Me.btnListaMEF.Size = New System.Drawing.Size(135, 33)
        Me.btnListaMEF.TabIndex = 11
        Me.btnListaMEF.Text = "Visualizza Lista del &MEF"
        Me.btnListaMEF.UseVisualStyleBackColor = True
        '
        'btnRinnovo
        '
        Me.btnRinnovo.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRinnovo.Location = New System.Drawing.Point(365, 118)
        Me.btnRinnovo.Name = "btnRinnovo"
        Me.btnRinnovo.Size = New System.Drawing.Size(234, 33)
        Me.btnRinnovo.TabIndex = 12
        Me.btnRinnovo.Text = "Stampa pazienti che devono recarsi in ASL per il &rinnovo dell'esenzione"
        Me.btnRinnovo.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExcel.Location = New System.Drawing.Point(601, 118)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(242, 33)
        Me.btnExcel.TabIndex = 13
        Me.btnExcel.Text = "Apri lista pazienti che devono recarsi in ASL per il rinnovo dell'esenzione in for" & _
            "mato e&xcel"
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'btnAssenti
        '
        Me.btnAssenti.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssenti.Location = New System.Drawing.Point(845, 118)
        Me.btnAssenti.Name = "btnAssenti"
        Me.btnAssenti.Size = New System.Drawing.Size(130, 33)
        Me.btnAssenti.TabIndex = 14
        Me.btnAssenti.Text = "Stampa pazienti &assenti dal DordaLix"
        Me.btnAssenti.UseVisualStyleBackColor = True
        '
        'chkNazionali
        '
        Me.chkNazionali.AutoSize = True
        Me.chkNazionali.Checked = True
        Me.chkNazionali.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNazionali.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNazionali.Location = New System.Drawing.Point(147, 95)
        Me.chkNazionali.Name = "chkNazionali"
        Me.chkNazionali.Size = New System.Drawing.Size(152, 17)
        Me.chkNazionali.TabIndex = 15
        Me.chkNazionali.Text = "Esenzioni Nazionali"
        Me.chkNazionali.UseVisualStyleBackColor = True
        Me.chkNazionali.Visible = False
        '
        'chkRegionali
        '
        Me.chkRegionali.AutoSize = True
        Me.chkRegionali.Checked = True
        Me.chkRegionali.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRegionali.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRegionali.Location = New System.Drawing.Point(305, 95)
        Me.chkRegionali.Name = "chkRegionali"
        Me.chkRegionali.Size = New System.Drawing.Size(152, 17)
        Me.chkRegionali.TabIndex = 16
        Me.chkRegionali.Text = "Esenzioni Regionali"
        Me.chkRegionali.UseVisualStyleBackColor = True
        Me.chkRegionali.Visible = False
        '
        'lblAttendere
        '
        Me.lblAttendere.AutoSize = True
        Me.lblAttendere.BackColor = System.Drawing.Color.White
        Me.lblAttendere.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttendere.ForeColor = System.Drawing.Color.Red
        Me.lblAttendere.Location = New System.Drawing.Point(184, 243)
        Me.lblAttendere.Name = "lblAttendere"
        Me.lblAttendere.Size = New System.Drawing.Size(0, 18)
        Me.lblAttendere.TabIndex = 19
        '
        'lblAvviso
        '
        Me.lblAvviso.AutoSize = True
        Me.lblAvviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvviso.ForeColor = System.Drawing.Color.Red
        Me.lblAvviso.Location = New System.Drawing.Point(417, 7)
        Me.lblAvviso.Name = "lblAvviso"
        Me.lblAvviso.Size = New System.Drawing.Size(11, 15)
        Me.lblAvviso.TabIndex = 26
        Me.lblAvviso.Text = "."
        '
        'btnAltre
        '
        Me.btnAltre.AutoSize = True
        Me.btnAltre.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAltre.Location = New System.Drawing.Point(12, 61)
        Me.btnAltre.Name = "btnAltre"
        Me.btnAltre.Size = New System.Drawing.Size(405, 22)
        Me.btnAltre.TabIndex = 27
        Me.btnAltre.Text = "Aggiornamento Altre (CXX;DXX;LXX;RXX; etc)"
        Me.btnAltre.UseVisualStyleBackColor = True
        '
        'frmesenzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnAltre)
        Me.Controls.Add(Me.lblAvviso)
        Me.Controls.Add(Me.lblAttendere)
        Me.Controls.Add(Me.chkRegionali)
        Me.Controls.Add(Me.chkNazionali)
        Me.Controls.Add(Me.btnAssenti)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.btnRinnovo)
        Me.Controls.Add(Me.btnListaMEF)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAggiornamento)
        Me.Controls.Add(Me.btnTutti)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnEsegui)
        Me.Controls.Add(Me.lstEsenzioni)
        Me.Name = "frmesenzioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Esenzioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstEsenzioni As System.Windows.Forms.ListView
    Friend WithEvents colNominativo As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCodiceFiscale As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEsenzione As System.Windows.Forms.ColumnHeader
    Friend WithEvents colInizio As System.Windows.Forms.ColumnHeader
    Friend WithEvents colScadenza As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOperazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEsegui As System.Windows.Forms.Button
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnTutti As System.Windows.Forms.RadioButton
    Friend WithEvents btnAggiornamento As System.Windows.Forms.RadioButton
    Friend WithEvents btnDelete As System.Windows.Forms.RadioButton
    Friend WithEvents btnListaMEF As System.Windows.Forms.Button
    Friend WithEvents btnRinnovo As System.Windows.Forms.Button
    Friend WithEvents btnExcel As System.Windows.Forms.Button
    Friend WithEvents btnAssenti As System.Windows.Forms.Button
    Friend WithEvents chkNazionali As System.Windows.Forms.CheckBox
    Friend WithEvents chkRegionali As System.Windows.Forms.CheckBox
    Friend WithEvents lblAttendere As System.Windows.Forms.Label
    Friend WithEvents lblAvviso As System.Windows.Forms.Label
    Friend WithEvents btnAltre As System.Windows.Forms.RadioButton
End Class
