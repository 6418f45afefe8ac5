<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnagrafica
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstAnagrafica = New System.Windows.Forms.ListView()
        Me.colCognomeNome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCodiceFiscale = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colInizioAssistenza = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colFineAssistenza = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOperazione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.btnListaMEF = New System.Windows.Forms.Button()
        Me.lblAttendere = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.RadioButton()
        Me.btnAggiornamento = New System.Windows.Forms.RadioButton()
        Me.btnTutti = New System.Windows.Forms.RadioButton()
        Me.btnEsegui = New System.Windows.Forms.Button()
        Me.lblNPK = New System.Windows.Forms.Label()
        Me.lblNPMEF = New System.Windows.Forms.Label()
        Me.btnMEFnoDORDALIX = New System.Windows.Forms.Button()
        Me.btnDORDALIXnoMEF = New System.Windows.Forms.Button()
        Me.lblNPA = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lstAnagrafica
        '
        Me.lstAnagrafica.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstAnagrafica.CheckBoxes = True
        Me.lstAnagrafica.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCognomeNome, Me.colCodiceFiscale, Me.colInizioAssistenza, Me.colFineAssistenza, Me.colOperazione})
        Me.lstAnagrafica.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lstAnagrafica.FullRowSelect = True
        Me.lstAnagrafica.GridLines = True
        Me.lstAnagrafica.Location = New System.Drawing.Point(12, 82)
        Me.lstAnagrafica.MultiSelect = False
        Me.lstAnagrafica.Name = "lstAnagrafica"
        Me.lstAnagrafica.ShowGroups = False
        Me.lstAnagrafica.Size = New System.Drawing.Size(1009, 457)
        Me.lstAnagrafica.TabIndex = 6
        Me.lstAnagrafica.UseCompatibleStateImageBehavior = False
        Me.lstAnagrafica.View = System.Windows.Forms.View.Details
        '
        'colCognomeNome
        '
        Me.colCognomeNome.Text = "Cognome Nome"
        Me.colCognomeNome.Width = 208
        '
        'colCodiceFiscale
        '
        Me.colCodiceFiscale.Text = "Codice Fiscale"
        Me.colCodiceFiscale.Width = 137
        '
        'colInizioAssistenza
        '
        Me.colInizioAssistenza.Text = "Inizio Assistenza"
        Me.colInizioAssistenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colInizioAssistenza.Width = 115
        '
        'colFineAssistenza
        '
        Me.colFineAssistenza.Text = "Fine Assistenza"
        Me.colFineAssistenza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colFineAssistenza.Width = 115
        '
        'colOperazione
        '
        Me.colOperazione.Text = "Operazione da effettuare"
        Me.colOperazione.Width = 410
        '
        'btnEsci
        '
        Me.btnEsci.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Location = New System.Drawing.Point(12, 28)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(49, 48)
        Me.btnEsci.TabIndex = 8
        Me.btnEsci.Text = "E&sci"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'btnListaMEF
        '
        Me.btnListaMEF.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListaMEF.Location = New System.Drawing.Point(916, 28)
        Me.btnListaMEF.Name = "btnListaMEF"
        Me.btnListaMEF.Size = New System.Drawing.Size(105, 48)
        Me.btnListaMEF.TabIndex = 12
        Me.btnListaMEF.Text = "Visualizza Lista del &MEF"
        Me.btnListaMEF.UseVisualStyleBackColor = True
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
        Me.lblAttendere.TabIndex = 18
        '
        'btnDelete
        '
        Me.btnDelete.AutoSize = True
        Me.btnDelete.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(756, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(133, 22)
        Me.btnDelete.TabIndex = 21
        Me.btnDelete.Text = "da Eliminare"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAggiornamento
        '
        Me.btnAggiornamento.AutoSize = True
        Me.btnAggiornamento.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiornamento.Location = New System.Drawing.Point(416, 3)
        Me.btnAggiornamento.Name = "btnAggiornamento"
        Me.btnAggiornamento.Size = New System.Drawing.Size(161, 22)
        Me.btnAggiornamento.TabIndex = 20
        Me.btnAggiornamento.Text = "Aggiornamento"
        Me.btnAggiornamento.UseVisualStyleBackColor = True
        '
        'btnTutti
        '
        Me.btnTutti.AutoSize = True
        Me.btnTutti.Checked = True
        Me.btnTutti.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTutti.Location = New System.Drawing.Point(143, 3)
        Me.btnTutti.Name = "btnTutti"
        Me.btnTutti.Size = New System.Drawing.Size(67, 22)
        Me.btnTutti.TabIndex = 19
        Me.btnTutti.TabStop = True
        Me.btnTutti.Text = "Tutti"
        Me.btnTutti.UseVisualStyleBackColor = True
        '
        'btnEsegui
        '
        Me.btnEsegui.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsegui.Location = New System.Drawing.Point(63, 28)
        Me.btnEsegui.Name = "btnEsegui"
        Me.btnEsegui.Size = New System.Drawing.Size(93, 48)
        Me.btnEsegui.TabIndex = 22
        Me.btnEsegui.Text = "&Esegui le operazioni"
        Me.btnEsegui.UseVisualStyleBackColor = True
        '
        'lblNPK
        '
        Me.lblNPK.AutoSize = True
        Me.lblNPK.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPK.Location = New System.Drawing.Point(162, 29)
        Me.lblNPK.Name = "lblNPK"
        Me.lblNPK.Size = New System.Drawing.Size(32, 13)
        Me.lblNPK.TabIndex = 23
        Me.lblNPK.Text = "NPK"
        Me.lblNPK.Visible = False
        '
        'lblNPMEF
        '
        Me.lblNPMEF.AutoSize = True
        Me.lblNPMEF.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPMEF.Location = New System.Drawing.Point(162, 45)
        Me.lblNPMEF.Name = "lblNPMEF"
        Me.lblNPMEF.Size = New System.Drawing.Size(50, 13)
        Me.lblNPMEF.TabIndex = 24
        Me.lblNPMEF.Text = "NPMEF"
        Me.lblNPMEF.Visible = False
        '
        'btnMEFnoDORDALIX
        '
        Me.btnMEFnoDORDALIX.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMEFnoDORDALIX.Location = New System.Drawing.Point(621, 28)
        Me.btnMEFnoDORDALIX.Name = "btnMEFnoDORDALIX"
        Me.btnMEFnoDORDALIX.Size = New System.Drawing.Size(145, 48)
        Me.btnMEFnoDORDALIX.TabIndex = 26
        Me.btnMEFnoDORDALIX.Text = "Visualizza Assistiti presenti al MEF e non presenti in DORDALIX"
        Me.btnMEFnoDORDALIX.UseVisualStyleBackColor = True
        Me.btnMEFnoDORDALIX.Visible = False
        '
        'btnDORDALIXnoMEF
        '
        Me.btnDORDALIXnoMEF.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.btnDORDALIXnoMEF.Location = New System.Drawing.Point(768, 28)
        Me.btnDORDALIXnoMEF.Name = "btnDORDALIXnoMEF"
        Me.btnDORDALIXnoMEF.Size = New System.Drawing.Size(145, 48)
        Me.btnDORDALIXnoMEF.TabIndex = 27
        Me.btnDORDALIXnoMEF.Text = "Visualizza Assistiti presenti in DORDALIX e non presenti al MEF"
        Me.btnDORDALIXnoMEF.UseVisualStyleBackColor = True
        Me.btnDORDALIXnoMEF.Visible = False
        '
        'lblNPA
        '
        Me.lblNPA.AutoSize = True
        Me.lblNPA.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPA.ForeColor = System.Drawing.Color.Red
        Me.lblNPA.Location = New System.Drawing.Point(162, 62)
        Me.lblNPA.Name = "lblNPA"
        Me.lblNPA.Size = New System.Drawing.Size(11, 13)
        Me.lblNPA.TabIndex = 28
        Me.lblNPA.Text = "."
        Me.lblNPA.Visible = False
        '
        'frmAnagrafica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1028, 546)
        Me.Controls.Add(Me.lblNPA)
        Me.Controls.Add(Me.btnDORDALIXnoMEF)
        Me.Controls.Add(Me.btnMEFnoDORDALIX)
        Me.Controls.Add(Me.lblNPMEF)
        Me.Controls.Add(Me.lblNPK)
        Me.Controls.Add(Me.btnEsegui)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAggiornamento)
        Me.Controls.Add(Me.btnTutti)
        Me.Controls.Add(Me.lblAttendere)
        Me.Controls.Add(Me.btnListaMEF)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.lstAnagrafica)
        Me.Name = "frmAnagrafica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Anagrafica"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstAnagrafica As System.Windows.Forms.ListView
    Friend WithEvents colCognomeNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCodiceFiscale As System.Windows.Forms.ColumnHeader
    Friend WithEvents colInizioAssistenza As System.Windows.Forms.ColumnHeader
    Friend WithEvents colFineAssistenza As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOperazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents btnListaMEF As System.Windows.Forms.Button
    Friend WithEvents lblAttendere As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.RadioButton
    Friend WithEvents btnAggiornamento As System.Windows.Forms.RadioButton
    Friend WithEvents btnTutti As System.Windows.Forms.RadioButton
    Friend WithEvents btnEsegui As System.Windows.Forms.Button
    Friend WithEvents lblNPK As System.Windows.Forms.Label
    Friend WithEvents lblNPMEF As System.Windows.Forms.Label
    Friend WithEvents btnMEFnoDORDALIX As System.Windows.Forms.Button
    Friend WithEvents btnDORDALIXnoMEF As System.Windows.Forms.Button
    Friend WithEvents lblNPA As System.Windows.Forms.Label
End Class
