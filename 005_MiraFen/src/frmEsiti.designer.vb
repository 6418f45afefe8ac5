<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEsiti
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEsiti))
        Me.pnlScelta = New System.Windows.Forms.Panel()
        Me.rbRicoveri = New System.Windows.Forms.RadioButton()
        Me.rbRiabilitazione = New System.Windows.Forms.RadioButton()
        Me.rbLaboratorio = New System.Windows.Forms.RadioButton()
        Me.rbStrumentali = New System.Windows.Forms.RadioButton()
        Me.rbVisite = New System.Windows.Forms.RadioButton()
        Me.rbAltre = New System.Windows.Forms.RadioButton()
        Me.rbLBP = New System.Windows.Forms.RadioButton()
        Me.rbFarmaci = New System.Windows.Forms.RadioButton()
        Me.dgEsiti = New System.Windows.Forms.DataGridView()
        Me.Referti = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lstEsiti = New System.Windows.Forms.ListView()
        Me.data = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.dataReg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.descrizione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.esito = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.uid = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.codris = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CodicePrestazione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CodicePrestazioneOLD = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.PR = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnModifica = New System.Windows.Forms.Button()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.lblEsame = New System.Windows.Forms.Label()
        Me.btnConferma = New System.Windows.Forms.Button()
        Me.lblDataEff = New System.Windows.Forms.Label()
        Me.lblDataReg = New System.Windows.Forms.Label()
        Me.rtbReferto = New System.Windows.Forms.RichTextBox()
        Me.lblReferto = New System.Windows.Forms.Label()
        Me.btnEsciRef = New System.Windows.Forms.Button()
        Me.pnlEsito = New System.Windows.Forms.Panel()
        Me.lstDataGruppo = New System.Windows.Forms.ListView()
        Me.DataGruppo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlScelta.SuspendLayout()
        CType(Me.dgEsiti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlEsito.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlScelta
        '
        Me.pnlScelta.AutoSize = True
        Me.pnlScelta.Controls.Add(Me.rbRicoveri)
        Me.pnlScelta.Controls.Add(Me.rbRiabilitazione)
        Me.pnlScelta.Controls.Add(Me.rbLaboratorio)
        Me.pnlScelta.Controls.Add(Me.rbStrumentali)
        Me.pnlScelta.Controls.Add(Me.rbVisite)
        Me.pnlScelta.Controls.Add(Me.rbAltre)
        Me.pnlScelta.Controls.Add(Me.rbLBP)
        Me.pnlScelta.Controls.Add(Me.rbFarmaci)
        Me.pnlScelta.Location = New System.Drawing.Point(5, 8)
        Me.pnlScelta.Name = "pnlScelta"
        Me.pnlScelta.Size = New System.Drawing.Size(1318, 30)
        Me.pnlScelta.TabIndex = 0
        '
        'rbRicoveri
        '
        Me.rbRicoveri.AutoSize = True
        Me.rbRicoveri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRicoveri.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbRicoveri.Location = New System.Drawing.Point(872, 4)
        Me.rbRicoveri.Name = "rbRicoveri"
        Me.rbRicoveri.Size = New System.Drawing.Size(98, 21)
        Me.rbRicoveri.TabIndex = 7
        Me.rbRicoveri.Text = "RICOVERI"
        Me.rbRicoveri.UseVisualStyleBackColor = True
        '
        'rbRiabilitazione
        '
        Me.rbRiabilitazione.AutoSize = True
        Me.rbRiabilitazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRiabilitazione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbRiabilitazione.Location = New System.Drawing.Point(711, 4)
        Me.rbRiabilitazione.Name = "rbRiabilitazione"
        Me.rbRiabilitazione.Size = New System.Drawing.Size(139, 21)
        Me.rbRiabilitazione.TabIndex = 6
        Me.rbRiabilitazione.Text = "RIABILITAZIONI"
        Me.rbRiabilitazione.UseVisualStyleBackColor = True
        '
        'rbLaboratorio
        '
        Me.rbLaboratorio.AutoSize = True
        Me.rbLaboratorio.Checked = True
        Me.rbLaboratorio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLaboratorio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbLaboratorio.Location = New System.Drawing.Point(8, 4)
        Me.rbLaboratorio.Name = "rbLaboratorio"
        Me.rbLaboratorio.Size = New System.Drawing.Size(188, 21)
        Me.rbLaboratorio.TabIndex = 5
        Me.rbLaboratorio.TabStop = True
        Me.rbLaboratorio.Text = "ESAMI LABORATORIO"
        Me.rbLaboratorio.UseVisualStyleBackColor = True
        '
        'rbStrumentali
        '
        Me.rbStrumentali.AutoSize = True
        Me.rbStrumentali.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStrumentali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbStrumentali.Location = New System.Drawing.Point(555, 4)
        Me.rbStrumentali.Name = "rbStrumentali"
        Me.rbStrumentali.Size = New System.Drawing.Size(134, 21)
        Me.rbStrumentali.TabIndex = 4
        Me.rbStrumentali.Text = "STRUMENTALI"
        Me.rbStrumentali.UseVisualStyleBackColor = True
        '
        'rbVisite
        '
        Me.rbVisite.AutoSize = True
        Me.rbVisite.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVisite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbVisite.Location = New System.Drawing.Point(332, 4)
        Me.rbVisite.Name = "rbVisite"
        Me.rbVisite.Size = New System.Drawing.Size(201, 21)
        Me.rbVisite.TabIndex = 3
        Me.rbVisite.Text = "VISITE SPECIALISTICHE"
        Me.rbVisite.UseVisualStyleBackColor = True
        '
        'rbAltre
        '
        Me.rbAltre.AutoSize = True
        Me.rbAltre.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAltre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbAltre.Location = New System.Drawing.Point(992, 4)
        Me.rbAltre.Name = "rbAltre"
        Me.rbAltre.Size = New System.Drawing.Size(76, 21)
        Me.rbAltre.TabIndex = 2
        Me.rbAltre.Text = "ALTRE"
        Me.rbAltre.UseVisualStyleBackColor = True
        '
        'rbLBP
        '
        Me.rbLBP.AutoSize = True
        Me.rbLBP.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLBP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbLBP.Location = New System.Drawing.Point(1090, 4)
        Me.rbLBP.Name = "rbLBP"
        Me.rbLBP.Size = New System.Drawing.Size(221, 21)
        Me.rbLBP.TabIndex = 1
        Me.rbLBP.Text = "LIBERE,BIANCHE,PRIVATE"
        Me.rbLBP.UseVisualStyleBackColor = True
        '
        'rbFarmaci
        '
        Me.rbFarmaci.AutoSize = True
        Me.rbFarmaci.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFarmaci.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rbFarmaci.Location = New System.Drawing.Point(218, 4)
        Me.rbFarmaci.Name = "rbFarmaci"
        Me.rbFarmaci.Size = New System.Drawing.Size(92, 21)
        Me.rbFarmaci.TabIndex = 0
        Me.rbFarmaci.Text = "FARMACI"
        Me.rbFarmaci.UseVisualStyleBackColor = True
        '
        'dgEsiti
        '
        Me.dgEsiti.AllowUserToAddRows = False
        Me.dgEsiti.AllowUserToDeleteRows = False
        Me.dgEsiti.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgEsiti.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgEsiti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEsiti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Referti})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEsiti.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgEsiti.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.dgEsiti.Location = New System.Drawing.Point(648, 72)
        Me.dgEsiti.Name = "dgEsiti"
        Me.dgEsiti.Size = New System.Drawing.Size(675, 583)
        Me.dgEsiti.TabIndex = 2
        '
        'Referti
        '
        Me.Referti.HeaderText = "Referti"
        Me.Referti.Name = "Referti"
        Me.Referti.Text = "..."
        Me.Referti.UseColumnTextForButtonValue = True
        '
        'lstEsiti
        '
        Me.lstEsiti.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstEsiti.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.data, Me.dataReg, Me.descrizione, Me.esito, Me.uid, Me.codris, Me.CodicePrestazione, Me.CodicePrestazioneOLD, Me.PR})
        Me.lstEsiti.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lstEsiti.FullRowSelect = True
        Me.lstEsiti.GridLines = True
        Me.lstEsiti.Location = New System.Drawing.Point(159, 44)
        Me.lstEsiti.MultiSelect = False
        Me.lstEsiti.Name = "lstEsiti"
        Me.lstEsiti.ShowGroups = False
        Me.lstEsiti.Size = New System.Drawing.Size(483, 654)
        Me.lstEsiti.TabIndex = 6
        Me.lstEsiti.UseCompatibleStateImageBehavior = False
        Me.lstEsiti.View = System.Windows.Forms.View.Details
        '
        'data
        '
        Me.data.Text = "Data Prescrizione"
        Me.data.Width = 0
        '
        'dataReg
        '
        Me.dataReg.Text = "Data Registrazione"
        Me.dataReg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.dataReg.Width = 130
        '
        'descrizione
        '
        Me.descrizione.Text = "Descrizione"
        Me.descrizione.Width = 250
        '
        'esito
        '
        Me.esito.DisplayIndex = 4
        Me.esito.Text = "Esito"
        Me.esito.Width = 70
        '
        'uid
        '
        Me.uid.DisplayIndex = 3
        Me.uid.Width = 0
        '
        'codris
        '
        Me.codris.Text = "codris"
        Me.codris.Width = 0
        '
        'CodicePrestazione
        '
        Me.CodicePrestazione.Text = "CodicePrestazione"
        Me.CodicePrestazione.Width = 0
        '
        'CodicePrestazioneOLD
        '
        Me.CodicePrestazioneOLD.Text = "CodicePrestazioneOLD"
        Me.CodicePrestazioneOLD.Width = 0
        '
        'PR
        '
        Me.PR.Text = "pr"
        Me.PR.Width = 0
        '
        'btnModifica
        '
        Me.btnModifica.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnModifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModifica.ForeColor = System.Drawing.Color.White
        Me.btnModifica.Location = New System.Drawing.Point(738, 661)
        Me.btnModifica.Name = "btnModifica"
        Me.btnModifica.Size = New System.Drawing.Size(197, 37)
        Me.btnModifica.TabIndex = 7
        Me.btnModifica.Text = "&SALVA MODIFICHE"
        Me.btnModifica.UseVisualStyleBackColor = False
        '
        'btnEsci
        '
        Me.btnEsci.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.ForeColor = System.Drawing.Color.White
        Me.btnEsci.Location = New System.Drawing.Point(977, 661)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(197, 37)
        Me.btnEsci.TabIndex = 8
        Me.btnEsci.Text = "&ESCI"
        Me.btnEsci.UseVisualStyleBackColor = False
        '
        'lblEsame
        '
        Me.lblEsame.AutoSize = True
        Me.lblEsame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEsame.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lblEsame.Location = New System.Drawing.Point(20, 14)
        Me.lblEsame.Name = "lblEsame"
        Me.lblEsame.Size = New System.Drawing.Size(23, 15)
        Me.lblEsame.TabIndex = 0
        Me.lblEsame.Text = "...."
        '
        'btnConferma
        '
        Me.btnConferma.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnConferma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConferma.ForeColor = System.Drawing.Color.White
        Me.btnConferma.Location = New System.Drawing.Point(145, 603)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(197, 37)
        Me.btnConferma.TabIndex = 8
        Me.btnConferma.Text = "&CONFERMA"
        Me.btnConferma.UseVisualStyleBackColor = False
        '
        'lblDataEff
        '
        Me.lblDataEff.AutoSize = True
        Me.lblDataEff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataEff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lblDataEff.Location = New System.Drawing.Point(20, 43)
        Me.lblDataEff.Name = "lblDataEff"
        Me.lblDataEff.Size = New System.Drawing.Size(23, 15)
        Me.lblDataEff.TabIndex = 9
        Me.lblDataEff.Text = "...."
        '
        'lblDataReg
        '
        Me.lblDataReg.AutoSize = True
        Me.lblDataReg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataReg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lblDataReg.Location = New System.Drawing.Point(20, 72)
        Me.lblDataReg.Name = "lblDataReg"
        Me.lblDataReg.Size = New System.Drawing.Size(23, 15)
        Me.lblDataReg.TabIndex = 10
        Me.lblDataReg.Text = "...."
        '
        'rtbReferto
        '
        Me.rtbReferto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.rtbReferto.Location = New System.Drawing.Point(23, 138)
        Me.rtbReferto.Name = "rtbReferto"
        Me.rtbReferto.Size = New System.Drawing.Size(643, 458)
        Me.rtbReferto.TabIndex = 11
        Me.rtbReferto.Text = ""
        '
        'lblReferto
        '
        Me.lblReferto.AutoSize = True
        Me.lblReferto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReferto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblReferto.Location = New System.Drawing.Point(28, 115)
        Me.lblReferto.Name = "lblReferto"
        Me.lblReferto.Size = New System.Drawing.Size(93, 20)
        Me.lblReferto.TabIndex = 12
        Me.lblReferto.Text = "REFERTO"
        '
        'btnEsciRef
        '
        Me.btnEsciRef.BackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnEsciRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsciRef.ForeColor = System.Drawing.Color.White
        Me.btnEsciRef.Location = New System.Drawing.Point(384, 603)
        Me.btnEsciRef.Name = "btnEsciRef"
        Me.btnEsciRef.Size = New System.Drawing.Size(197, 37)
        Me.btnEsciRef.TabIndex = 13
        Me.btnEsciRef.Text = "ESC&I"
        Me.btnEsciRef.UseVisualStyleBackColor = False
        '
        'pnlEsito
        '
        Me.pnlEsito.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlEsito.Controls.Add(Me.btnEsciRef)
        Me.pnlEsito.Controls.Add(Me.lblReferto)
        Me.pnlEsito.Controls.Add(Me.rtbReferto)
        Me.pnlEsito.Controls.Add(Me.lblDataReg)
        Me.pnlEsito.Controls.Add(Me.lblDataEff)
        Me.pnlEsito.Controls.Add(Me.btnConferma)
        Me.pnlEsito.Controls.Add(Me.lblEsame)
        Me.pnlEsito.Location = New System.Drawing.Point(648, 44)
        Me.pnlEsito.Name = "pnlEsito"
        Me.pnlEsito.Size = New System.Drawing.Size(675, 653)
        Me.pnlEsito.TabIndex = 9
        Me.pnlEsito.Visible = False
        '
        'lstDataGruppo
        '
        Me.lstDataGruppo.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstDataGruppo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DataGruppo})
        Me.lstDataGruppo.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lstDataGruppo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(118, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.lstDataGruppo.FullRowSelect = True
        Me.lstDataGruppo.GridLines = True
        Me.lstDataGruppo.Location = New System.Drawing.Point(5, 44)
        Me.lstDataGruppo.MultiSelect = False
        Me.lstDataGruppo.Name = "lstDataGruppo"
        Me.lstDataGruppo.ShowGroups = False
        Me.lstDataGruppo.Size = New System.Drawing.Size(148, 654)
        Me.lstDataGruppo.TabIndex = 10
        Me.lstDataGruppo.UseCompatibleStateImageBehavior = False
        Me.lstDataGruppo.View = System.Windows.Forms.View.Details
        '
        'DataGruppo
        '
        Me.DataGruppo.Text = "Data"
        Me.DataGruppo.Width = 115
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(244, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(650, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(402, 18)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "clicca sulla schermata sottostante per inserire esito!"
        '
        'frmEsiti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1334, 705)
        Me.Controls.Add(Me.lstDataGruppo)
        Me.Controls.Add(Me.pnlEsito)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnModifica)
        Me.Controls.Add(Me.lstEsiti)
        Me.Controls.Add(Me.dgEsiti)
        Me.Controls.Add(Me.pnlScelta)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmEsiti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GESTIONE ESITI"
        Me.pnlScelta.ResumeLayout(False)
        Me.pnlScelta.PerformLayout()
        CType(Me.dgEsiti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlEsito.ResumeLayout(False)
        Me.pnlEsito.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlScelta As System.Windows.Forms.Panel
    Friend WithEvents rbRiabilitazione As System.Windows.Forms.RadioButton
    Friend WithEvents rbLaboratorio As System.Windows.Forms.RadioButton
    Friend WithEvents rbStrumentali As System.Windows.Forms.RadioButton
    Friend WithEvents rbVisite As System.Windows.Forms.RadioButton
    Friend WithEvents rbAltre As System.Windows.Forms.RadioButton
    Friend WithEvents rbLBP As System.Windows.Forms.RadioButton
    Friend WithEvents rbFarmaci As System.Windows.Forms.RadioButton
    Friend WithEvents dgEsiti As System.Windows.Forms.DataGridView
    Friend WithEvents lstEsiti As System.Windows.Forms.ListView
    Friend WithEvents data As System.Windows.Forms.ColumnHeader
    Friend WithEvents dataReg As System.Windows.Forms.ColumnHeader
    Friend WithEvents descrizione As System.Windows.Forms.ColumnHeader
    Friend WithEvents uid As System.Windows.Forms.ColumnHeader
    Friend WithEvents esito As System.Windows.Forms.ColumnHeader
    Friend WithEvents codris As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodicePrestazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodicePrestazioneOLD As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnModifica As System.Windows.Forms.Button
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents rbRicoveri As System.Windows.Forms.RadioButton
    Friend WithEvents PR As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblEsame As System.Windows.Forms.Label
    Friend WithEvents btnConferma As System.Windows.Forms.Button
    Friend WithEvents lblDataEff As System.Windows.Forms.Label
    Friend WithEvents lblDataReg As System.Windows.Forms.Label
    Friend WithEvents rtbReferto As System.Windows.Forms.RichTextBox
    Friend WithEvents lblReferto As System.Windows.Forms.Label
    Friend WithEvents btnEsciRef As System.Windows.Forms.Button
    Friend WithEvents pnlEsito As System.Windows.Forms.Panel
    Friend WithEvents lstDataGruppo As System.Windows.Forms.ListView
    Friend WithEvents DataGruppo As System.Windows.Forms.ColumnHeader
    Friend WithEvents Referti As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
