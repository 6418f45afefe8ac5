Partial Class frmUpgrade
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUpgrade))
        Me.btnTabelle = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdEsci = New System.Windows.Forms.Button
        Me.cmdConn = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.rdbParziale = New System.Windows.Forms.RadioButton
        Me.cmdFarmComp = New System.Windows.Forms.Button
        Me.gbProntuarioParziale = New System.Windows.Forms.GroupBox
        Me.rbPrestazioni = New System.Windows.Forms.RadioButton
        Me.rbParafarmaci = New System.Windows.Forms.RadioButton
        Me.rbFarmaci = New System.Windows.Forms.RadioButton
        Me.rbAltre = New System.Windows.Forms.RadioButton
        Me.rdbTutto = New System.Windows.Forms.RadioButton
        Me.btnKloud = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdInfo = New System.Windows.Forms.Button
        Me.cmdProg = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblFarmDisp = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblProgDisp = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblFarm = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblPrVer = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblStat = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cmdContrattoPrivacy = New System.Windows.Forms.Button
        Me.cmdPrivacy = New System.Windows.Forms.Button
        Me.cmdContratto = New System.Windows.Forms.Button
        Me.btnDatiFatturazione = New System.Windows.Forms.Button
        Me.lblScad = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lblBackup = New System.Windows.Forms.Label
        Me.WebBNews = New System.Windows.Forms.WebBrowser
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.lstFatture = New System.Windows.Forms.ListView
        Me.NumAnno = New System.Windows.Forms.ColumnHeader
        Me.Data = New System.Windows.Forms.ColumnHeader
        Me.Prezzo = New System.Windows.Forms.ColumnHeader
        Me.Stato = New System.Windows.Forms.ColumnHeader
        Me.PBScarico = New System.Windows.Forms.ProgressBar
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.chkKloud = New System.Windows.Forms.CheckBox
        Me.txtKloud = New System.Windows.Forms.TextBox
        Me.lblAttesa = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.lblDataUltimoInvioArsan = New System.Windows.Forms.Label
        Me.pbNetMedica = New System.Windows.Forms.ProgressBar
        Me.lblNetMedica = New System.Windows.Forms.Label
        Me.rbtNetMedicaSchedeGI = New System.Windows.Forms.RadioButton
        Me.rbtNetMedicaArruolati = New System.Windows.Forms.RadioButton
        Me.rbtNetMedicaTutto = New System.Windows.Forms.RadioButton
        Me.btnNetMedica = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblDataUltimoInvioKloud = New System.Windows.Forms.Label
        Me.grpRecuperoVersione = New System.Windows.Forms.GroupBox
        Me.btnRecupera = New System.Windows.Forms.Button
        Me.btnAnnulla = New System.Windows.Forms.Button
        Me.txtPWDRecupera = New System.Windows.Forms.TextBox
        Me.lblAvviso = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gbProntuarioParziale.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpRecuperoVersione.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTabelle
        '
        Me.btnTabelle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTabelle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTabelle.Location = New System.Drawing.Point(6, 42)
        Me.btnTabelle.Name = "btnTabelle"
        Me.btnTabelle.Size = New System.Drawing.Size(175, 22)
        Me.btnTabelle.TabIndex = 0
        Me.btnTabelle.Text = "&Tabelle"
        Me.btnTabelle.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdEsci)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 629)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(999, 37)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'cmdEsci
        '
        Me.cmdEsci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsci.Location = New System.Drawing.Point(419, 7)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(128, 23)
        Me.cmdEsci.TabIndex = 6
        Me.cmdEsci.Text = "&Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'cmdConn
        '
        Me.cmdConn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConn.Location = New System.Drawing.Point(815, 636)
        Me.cmdConn.Name = "cmdConn"
        Me.cmdConn.Size = New System.Drawing.Size(181, 23)
        Me.cmdConn.TabIndex = 4
        Me.cmdConn.Text = "&Attiva la connessione"
        Me.cmdConn.UseVisualStyleBackColor = True
        Me.cmdConn.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox11)
        Me.GroupBox2.Controls.Add(Me.btnKloud)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 420)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1001, 110)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gestione Aggiornamenti"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rdbParziale)
        Me.GroupBox11.Controls.Add(Me.cmdFarmComp)
        Me.GroupBox11.Controls.Add(Me.gbProntuarioParziale)
        Me.GroupBox11.Controls.Add(Me.rdbTutto)
        Me.GroupBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(570, 14)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(327, 88)
        Me.GroupBox11.TabIndex = 22
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Prontuario Completo"
        '
        'rdbParziale
        '
        Me.rdbParziale.AutoSize = True
        Me.rdbParziale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbParziale.Location = New System.Drawing.Point(131, 20)
        Me.rdbParziale.Margin = New System.Windows.Forms.Padding(31)
        Me.rdbParziale.Name = "rdbParziale"
        Me.rdbParziale.Size = New System.Drawing.Size(129, 19)
        Me.rdbParziale.TabIndex = 24
        Me.rdbParziale.Text = "Prontuario parziale"
        Me.rdbParziale.UseVisualStyleBackColor = True
        '
        'cmdFarmComp
        '
        Me.cmdFarmComp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdFarmComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFarmComp.Location = New System.Drawing.Point(263, 16)
        Me.cmdFarmComp.Name = "cmdFarmComp"
        Me.cmdFarmComp.Size = New System.Drawing.Size(62, 22)
        Me.cmdFarmComp.TabIndex = 23
        Me.cmdFarmComp.Text = "&Scarica"
        Me.cmdFarmComp.UseVisualStyleBackColor = True
        '
        'gbProntuarioParziale
        '
        Me.gbProntuarioParziale.Controls.Add(Me.rbPrestazioni)
        Me.gbProntuarioParziale.Controls.Add(Me.rbParafarmaci)
        Me.gbProntuarioParziale.Controls.Add(Me.rbFarmaci)
        Me.gbProntuarioParziale.Controls.Add(Me.rbAltre)
        Me.gbProntuarioParziale.Enabled = False
        Me.gbProntuarioParziale.Location = New System.Drawing.Point(4, 38)
        Me.gbProntuarioParziale.Margin = New System.Windows.Forms.Padding(1)
        Me.gbProntuarioParziale.Name = "gbProntuarioParziale"
        Me.gbProntuarioParziale.Padding = New System.Windows.Forms.Padding(1)
        Me.gbProntuarioParziale.Size = New System.Drawing.Size(313, 39)
        Me.gbProntuarioParziale.TabIndex = 22
        Me.gbProntuarioParziale.TabStop = False
        '
        'rbPrestazioni
        '
        Me.rbPrestazioni.AutoSize = True
        Me.rbPrestazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPrestazioni.Location = New System.Drawing.Point(72, 17)
        Me.rbPrestazioni.Name = "rbPrestazioni"
        Me.rbPrestazioni.Size = New System.Drawing.Size(86, 19)
        Me.rbPrestazioni.TabIndex = 21
        Me.rbPrestazioni.Text = "Prestazioni"
        Me.rbPrestazioni.UseVisualStyleBackColor = True
        '
        'rbParafarmaci
        '
        Me.rbParafarmaci.AutoSize = True
        Me.rbParafarmaci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbParafarmaci.Location = New System.Drawing.Point(164, 17)
        Me.rbParafarmaci.Name = "rbParafarmaci"
        Me.rbParafarmaci.Size = New System.Drawing.Size(92, 19)
        Me.rbParafarmaci.TabIndex = 20
        Me.rbParafarmaci.Text = "Parafarmaci"
        Me.rbParafarmaci.UseVisualStyleBackColor = True
        '
        'rbFarmaci
        '
        Me.rbFarmaci.AutoSize = True
        Me.rbFarmaci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFarmaci.Location = New System.Drawing.Point(4, 16)
        Me.rbFarmaci.Name = "rbFarmaci"
        Me.rbFarmaci.Size = New System.Drawing.Size(70, 19)
        Me.rbFarmaci.TabIndex = 19
        Me.rbFarmaci.Text = "Farmaci"
        Me.rbFarmaci.UseVisualStyleBackColor = True
        '
        'rbAltre
        '
        Me.rbAltre.AutoSize = True
        Me.rbAltre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAltre.Location = New System.Drawing.Point(262, 17)
        Me.rbAltre.Name = "rbAltre"
        Me.rbAltre.Size = New System.Drawing.Size(49, 19)
        Me.rbAltre.TabIndex = 22
        Me.rbAltre.Text = "Altre"
        Me.rbAltre.UseVisualStyleBackColor = True
        '
        'rdbTutto
        '
        Me.rdbTutto.AutoSize = True
        Me.rdbTutto.Checked = True
        Me.rdbTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbTutto.Location = New System.Drawing.Point(8, 18)
        Me.rdbTutto.Margin = New System.Windows.Forms.Padding(1)
        Me.rdbTutto.Name = "rdbTutto"
        Me.rdbTutto.Size = New System.Drawing.Size(120, 19)
        Me.rdbTutto.TabIndex = 21
        Me.rdbTutto.TabStop = True
        Me.rdbTutto.Text = "Tutto il prontuario"
        Me.rdbTutto.UseVisualStyleBackColor = True
        '
        'btnKloud
        '
        Me.btnKloud.BackColor = System.Drawing.Color.DodgerBlue
        Me.btnKloud.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKloud.FlatAppearance.BorderColor = System.Drawing.Color.Brown
        Me.btnKloud.FlatAppearance.BorderSize = 2
        Me.btnKloud.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DodgerBlue
        Me.btnKloud.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btnKloud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnKloud.Image = My.Resources.Resources.kloud
        Me.btnKloud.Location = New System.Drawing.Point(900, 21)
        Me.btnKloud.Name = "btnKloud"
        Me.btnKloud.Size = New System.Drawing.Size(95, 80)
        Me.btnKloud.TabIndex = 21
        Me.btnKloud.UseVisualStyleBackColor = False
        Me.btnKloud.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnTabelle)
        Me.GroupBox4.Controls.Add(Me.cmdInfo)
        Me.GroupBox4.Controls.Add(Me.cmdProg)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(378, 14)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(188, 88)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Aggiornamento"
        '
        'cmdInfo
        '
        Me.cmdInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInfo.Location = New System.Drawing.Point(6, 65)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(175, 22)
        Me.cmdInfo.TabIndex = 10
        Me.cmdInfo.Text = "I&nformazioni sulla versione"
        Me.cmdInfo.UseVisualStyleBackColor = True
        '
        'cmdProg
        '
        Me.cmdProg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdProg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProg.Location = New System.Drawing.Point(6, 18)
        Me.cmdProg.Name = "cmdProg"
        Me.cmdProg.Size = New System.Drawing.Size(175, 22)
        Me.cmdProg.TabIndex = 8
        Me.cmdProg.Text = "&Programma"
        Me.cmdProg.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(9, 15)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(364, 87)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Stato aggiornamenti"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.lblFarmDisp)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.lblProgDisp)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Location = New System.Drawing.Point(185, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(173, 61)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Versioni disponibili"
        '
        'lblFarmDisp
        '
        Me.lblFarmDisp.AutoSize = True
        Me.lblFarmDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFarmDisp.Location = New System.Drawing.Point(116, 31)
        Me.lblFarmDisp.Name = "lblFarmDisp"
        Me.lblFarmDisp.Size = New System.Drawing.Size(28, 15)
        Me.lblFarmDisp.TabIndex = 8
        Me.lblFarmDisp.Text = "N/D"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 15)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Tabelle:"
        '
        'lblProgDisp
        '
        Me.lblProgDisp.AutoSize = True
        Me.lblProgDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgDisp.Location = New System.Drawing.Point(116, 16)
        Me.lblProgDisp.Name = "lblProgDisp"
        Me.lblProgDisp.Size = New System.Drawing.Size(28, 15)
        Me.lblProgDisp.TabIndex = 6
        Me.lblProgDisp.Text = "N/D"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Programma:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblFarm)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.lblPrVer)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(173, 62)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Versioni installate"
        '
        'lblFarm
        '
        Me.lblFarm.AutoSize = True
        Me.lblFarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFarm.Location = New System.Drawing.Point(111, 29)
        Me.lblFarm.Name = "lblFarm"
        Me.lblFarm.Size = New System.Drawing.Size(28, 15)
        Me.lblFarm.TabIndex = 4
        Me.lblFarm.Text = "N/D"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tabelle:"
        '
        'lblPrVer
        '
        Me.lblPrVer.AutoSize = True
        Me.lblPrVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrVer.Location = New System.Drawing.Point(111, 14)
        Me.lblPrVer.Name = "lblPrVer"
        Me.lblPrVer.Size = New System.Drawing.Size(28, 15)
        Me.lblPrVer.TabIndex = 2
        Me.lblPrVer.Text = "N/D"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Programma:"
        '
        'lblStat
        '
        Me.lblStat.AutoSize = True
        Me.lblStat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStat.ForeColor = System.Drawing.Color.Red
        Me.lblStat.Location = New System.Drawing.Point(8, 568)
        Me.lblStat.Name = "lblStat"
        Me.lblStat.Size = New System.Drawing.Size(27, 13)
        Me.lblStat.TabIndex = 6
        Me.lblStat.Text = "....."
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdContrattoPrivacy)
        Me.GroupBox7.Controls.Add(Me.cmdPrivacy)
        Me.GroupBox7.Controls.Add(Me.cmdContratto)
        Me.GroupBox7.Controls.Add(Me.btnDatiFatturazione)
        Me.GroupBox7.Controls.Add(Me.lblScad)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Location = New System.Drawing.Point(4, 114)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(517, 121)
        Me.GroupBox7.TabIndex = 7
        Me.GroupBox7.TabStop = False
        '
        'cmdContrattoPrivacy
        '
        Me.cmdContrattoPrivacy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdContrattoPrivacy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContrattoPrivacy.Location = New System.Drawing.Point(15, 89)
        Me.cmdContrattoPrivacy.Name = "cmdContrattoPrivacy"
        Me.cmdContrattoPrivacy.Size = New System.Drawing.Size(495, 25)
        Me.cmdContrattoPrivacy.TabIndex = 15
        Me.cmdContrattoPrivacy.Text = "Scarica il contratto di acquisto Dordalix Privacy"
        Me.cmdContrattoPrivacy.UseVisualStyleBackColor = True
        '
        'cmdPrivacy
        '
        Me.cmdPrivacy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdPrivacy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrivacy.Location = New System.Drawing.Point(15, 58)
        Me.cmdPrivacy.Name = "cmdPrivacy"
        Me.cmdPrivacy.Size = New System.Drawing.Size(495, 25)
        Me.cmdPrivacy.TabIndex = 13
        Me.cmdPrivacy.Text = "Scarica la &lettera di incarico privacy da compilare, firmare ed inviare via fax o" & _
            " posta"
        Me.cmdPrivacy.UseVisualStyleBackColor = True
        '
        'cmdContratto
        '
        Me.cmdContratto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdContratto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContratto.Location = New System.Drawing.Point(15, 33)
        Me.cmdContratto.Name = "cmdContratto"
        Me.cmdContratto.Size = New System.Drawing.Size(495, 24)
        Me.cmdContratto.TabIndex = 12
        Me.cmdContratto.Text = "Scarica il &contratto Dordalix da compilare, firmare ed inviare via fax o posta"
        Me.cmdContratto.UseVisualStyleBackColor = True
        Me.cmdContratto.Visible = False
        '
        'btnDatiFatturazione
        '
        Me.btnDatiFatturazione.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDatiFatturazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatiFatturazione.Location = New System.Drawing.Point(398, 11)
        Me.btnDatiFatturazione.Name = "btnDatiFatturazione"
        Me.btnDatiFatturazione.Size = New System.Drawing.Size(112, 22)
        Me.btnDatiFatturazione.TabIndex = 11
        Me.btnDatiFatturazione.Text = "Dati &Fatturazione"
        Me.btnDatiFatturazione.UseVisualStyleBackColor = True
        '
        'lblScad
        '
        Me.lblScad.AutoSize = True
        Me.lblScad.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScad.Location = New System.Drawing.Point(148, 15)
        Me.lblScad.Name = "lblScad"
        Me.lblScad.Size = New System.Drawing.Size(35, 17)
        Me.lblScad.TabIndex = 10
        Me.lblScad.Text = "N/D"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Scadenza licenza:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblBackup)
        Me.GroupBox8.Controls.Add(Me.WebBNews)
        Me.GroupBox8.Location = New System.Drawing.Point(527, 114)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(478, 300)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        '
        'lblBackup
        '
        Me.lblBackup.AutoSize = True
        Me.lblBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBackup.ForeColor = System.Drawing.Color.Blue
        Me.lblBackup.Location = New System.Drawing.Point(5, 11)
        Me.lblBackup.Name = "lblBackup"
        Me.lblBackup.Size = New System.Drawing.Size(0, 13)
        Me.lblBackup.TabIndex = 2
        '
        'WebBNews
        '
        Me.WebBNews.Location = New System.Drawing.Point(5, 79)
        Me.WebBNews.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBNews.Name = "WebBNews"
        Me.WebBNews.Size = New System.Drawing.Size(464, 211)
        Me.WebBNews.TabIndex = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lstFatture)
        Me.GroupBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(5, 240)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(516, 152)
        Me.GroupBox9.TabIndex = 9
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Gestione Fatture"
        '
        'lstFatture
        '
        Me.lstFatture.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NumAnno, Me.Data, Me.Prezzo, Me.Stato})
        Me.lstFatture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lstFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFatture.FullRowSelect = True
        Me.lstFatture.GridLines = True
        Me.lstFatture.HideSelection = False
        Me.lstFatture.Location = New System.Drawing.Point(6, 19)
        Me.lstFatture.MultiSelect = False
        Me.lstFatture.Name = "lstFatture"
        Me.lstFatture.Size = New System.Drawing.Size(504, 127)
        Me.lstFatture.TabIndex = 0
        Me.lstFatture.UseCompatibleStateImageBehavior = False
        Me.lstFatture.View = System.Windows.Forms.View.Details
        '
        'NumAnno
        '
        Me.NumAnno.Text = "Num/Anno"
        Me.NumAnno.Width = 106
        '
        'Data
        '
        Me.Data.Text = "Data"
        Me.Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Data.Width = 109
        '
        'Prezzo
        '
        Me.Prezzo.Text = "Prezzo"
        Me.Prezzo.Width = 99
        '
        'Stato
        '
        Me.Stato.Text = "Stato"
        Me.Stato.Width = 153
        '
        'PBScarico
        '
        Me.PBScarico.Location = New System.Drawing.Point(4, 609)
        Me.PBScarico.Name = "PBScarico"
        Me.PBScarico.Size = New System.Drawing.Size(1001, 18)
        Me.PBScarico.TabIndex = 10
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'chkKloud
        '
        Me.chkKloud.BackColor = System.Drawing.Color.DodgerBlue
        Me.chkKloud.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkKloud.Enabled = False
        Me.chkKloud.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKloud.ForeColor = System.Drawing.Color.White
        Me.chkKloud.Location = New System.Drawing.Point(767, 547)
        Me.chkKloud.Name = "chkKloud"
        Me.chkKloud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkKloud.Size = New System.Drawing.Size(236, 19)
        Me.chkKloud.TabIndex = 25
        Me.chkKloud.Text = "Ricevi tutti i dati del Archivio"
        Me.chkKloud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkKloud.UseVisualStyleBackColor = False
        Me.chkKloud.Visible = False
        '
        'txtKloud
        '
        Me.txtKloud.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txtKloud.BackColor = System.Drawing.Color.DodgerBlue
        Me.txtKloud.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtKloud.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtKloud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKloud.ForeColor = System.Drawing.Color.White
        Me.txtKloud.Location = New System.Drawing.Point(775, 642)
        Me.txtKloud.Multiline = True
        Me.txtKloud.Name = "txtKloud"
        Me.txtKloud.Size = New System.Drawing.Size(115, 6)
        Me.txtKloud.TabIndex = 26
        Me.txtKloud.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKloud.Visible = False
        '
        'lblAttesa
        '
        Me.lblAttesa.AutoSize = True
        Me.lblAttesa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttesa.ForeColor = System.Drawing.Color.Red
        Me.lblAttesa.Location = New System.Drawing.Point(8, 589)
        Me.lblAttesa.Name = "lblAttesa"
        Me.lblAttesa.Size = New System.Drawing.Size(27, 13)
        Me.lblAttesa.TabIndex = 27
        Me.lblAttesa.Text = "....."
        Me.lblAttesa.Visible = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblDataUltimoInvioArsan)
        Me.GroupBox10.Controls.Add(Me.pbNetMedica)
        Me.GroupBox10.Controls.Add(Me.lblNetMedica)
        Me.GroupBox10.Controls.Add(Me.rbtNetMedicaSchedeGI)
        Me.GroupBox10.Controls.Add(Me.rbtNetMedicaArruolati)
        Me.GroupBox10.Controls.Add(Me.rbtNetMedicaTutto)
        Me.GroupBox10.Controls.Add(Me.btnNetMedica)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(5, 636)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(777, 13)
        Me.GroupBox10.TabIndex = 29
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "ARSAN - Gestione Integrata Diabete Mellito Tipo II (selezionare una sola delle opz" & _
            "ioni disponibili e cliccare sull'icona 'NETMEDICA')"
        Me.GroupBox10.Visible = False
        '
        'lblDataUltimoInvioArsan
        '
        Me.lblDataUltimoInvioArsan.AutoSize = True
        Me.lblDataUltimoInvioArsan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataUltimoInvioArsan.ForeColor = System.Drawing.Color.Red
        Me.lblDataUltimoInvioArsan.Location = New System.Drawing.Point(635, 11)
        Me.lblDataUltimoInvioArsan.Name = "lblDataUltimoInvioArsan"
        Me.lblDataUltimoInvioArsan.Size = New System.Drawing.Size(27, 13)
        Me.lblDataUltimoInvioArsan.TabIndex = 37
        Me.lblDataUltimoInvioArsan.Text = "....."
        Me.lblDataUltimoInvioArsan.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbNetMedica
        '
        Me.pbNetMedica.Location = New System.Drawing.Point(14, 103)
        Me.pbNetMedica.Name = "pbNetMedica"
        Me.pbNetMedica.Size = New System.Drawing.Size(755, 12)
        Me.pbNetMedica.TabIndex = 36
        '
        'lblNetMedica
        '
        Me.lblNetMedica.AutoSize = True
        Me.lblNetMedica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNetMedica.ForeColor = System.Drawing.Color.Red
        Me.lblNetMedica.Location = New System.Drawing.Point(12, 85)
        Me.lblNetMedica.Name = "lblNetMedica"
        Me.lblNetMedica.Size = New System.Drawing.Size(27, 13)
        Me.lblNetMedica.TabIndex = 35
        Me.lblNetMedica.Text = "....."
        Me.lblNetMedica.Visible = False
        '
        'rbtNetMedicaSchedeGI
        '
        Me.rbtNetMedicaSchedeGI.AutoSize = True
        Me.rbtNetMedicaSchedeGI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtNetMedicaSchedeGI.Location = New System.Drawing.Point(14, 65)
        Me.rbtNetMedicaSchedeGI.Name = "rbtNetMedicaSchedeGI"
        Me.rbtNetMedicaSchedeGI.Size = New System.Drawing.Size(369, 17)
        Me.rbtNetMedicaSchedeGI.TabIndex = 34
        Me.rbtNetMedicaSchedeGI.TabStop = True
        Me.rbtNetMedicaSchedeGI.Text = "Invia le sole Schede Gestione Integrata Diabete Mellito Tipo II Compilate "
        Me.rbtNetMedicaSchedeGI.UseVisualStyleBackColor = True
        '
        'rbtNetMedicaArruolati
        '
        Me.rbtNetMedicaArruolati.AutoSize = True
        Me.rbtNetMedicaArruolati.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtNetMedicaArruolati.Location = New System.Drawing.Point(14, 42)
        Me.rbtNetMedicaArruolati.Name = "rbtNetMedicaArruolati"
        Me.rbtNetMedicaArruolati.Size = New System.Drawing.Size(604, 17)
        Me.rbtNetMedicaArruolati.TabIndex = 33
        Me.rbtNetMedicaArruolati.TabStop = True
        Me.rbtNetMedicaArruolati.Text = "Invia Cartella Clinica solo degli arruolati (non permette di avere le performance" & _
            " su tutti i pazienti, ma solo per i pazienti inviati)"
        Me.rbtNetMedicaArruolati.UseVisualStyleBackColor = True
        '
        'rbtNetMedicaTutto
        '
        Me.rbtNetMedicaTutto.AutoSize = True
        Me.rbtNetMedicaTutto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtNetMedicaTutto.Location = New System.Drawing.Point(14, 19)
        Me.rbtNetMedicaTutto.Name = "rbtNetMedicaTutto"
        Me.rbtNetMedicaTutto.Size = New System.Drawing.Size(600, 17)
        Me.rbtNetMedicaTutto.TabIndex = 32
        Me.rbtNetMedicaTutto.TabStop = True
        Me.rbtNetMedicaTutto.Text = "Invia intera Cartella Clinica (la procedura potrebbe durare diversi minuti a seco" & _
            "nda della velocità di connessione a internet) "
        Me.rbtNetMedicaTutto.UseVisualStyleBackColor = True
        '
        'btnNetMedica
        '
        Me.btnNetMedica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNetMedica.FlatAppearance.BorderColor = System.Drawing.Color.Brown
        Me.btnNetMedica.FlatAppearance.BorderSize = 2
        Me.btnNetMedica.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnNetMedica.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.btnNetMedica.Image = My.Resources.Resources.netmedica
        Me.btnNetMedica.Location = New System.Drawing.Point(639, 38)
        Me.btnNetMedica.Name = "btnNetMedica"
        Me.btnNetMedica.Size = New System.Drawing.Size(129, 63)
        Me.btnNetMedica.TabIndex = 31
        Me.btnNetMedica.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1000, 115)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lblDataUltimoInvioKloud
        '
        Me.lblDataUltimoInvioKloud.AutoSize = True
        Me.lblDataUltimoInvioKloud.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataUltimoInvioKloud.ForeColor = System.Drawing.Color.Red
        Me.lblDataUltimoInvioKloud.Location = New System.Drawing.Point(13, 400)
        Me.lblDataUltimoInvioKloud.Name = "lblDataUltimoInvioKloud"
        Me.lblDataUltimoInvioKloud.Size = New System.Drawing.Size(27, 15)
        Me.lblDataUltimoInvioKloud.TabIndex = 38
        Me.lblDataUltimoInvioKloud.Text = "....."
        Me.lblDataUltimoInvioKloud.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'grpRecuperoVersione
        '
        Me.grpRecuperoVersione.Controls.Add(Me.btnRecupera)
        Me.grpRecuperoVersione.Controls.Add(Me.btnAnnulla)
        Me.grpRecuperoVersione.Controls.Add(Me.txtPWDRecupera)
        Me.grpRecuperoVersione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRecuperoVersione.Location = New System.Drawing.Point(7, 239)
        Me.grpRecuperoVersione.Name = "grpRecuperoVersione"
        Me.grpRecuperoVersione.Size = New System.Drawing.Size(508, 158)
        Me.grpRecuperoVersione.TabIndex = 39
        Me.grpRecuperoVersione.TabStop = False
        Me.grpRecuperoVersione.Text = "Recupero Versione"
        Me.grpRecuperoVersione.Visible = False
        '
        'btnRecupera
        '
        Me.btnRecupera.Location = New System.Drawing.Point(14, 81)
        Me.btnRecupera.Name = "btnRecupera"
        Me.btnRecupera.Size = New System.Drawing.Size(406, 24)
        Me.btnRecupera.TabIndex = 5
        Me.btnRecupera.Text = "BACK VERSION"
        Me.btnRecupera.UseVisualStyleBackColor = True
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(15, 103)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(406, 24)
        Me.btnAnnulla.TabIndex = 6
        Me.btnAnnulla.Text = "ANNULLA"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'txtPWDRecupera
        '
        Me.txtPWDRecupera.BackColor = System.Drawing.Color.Blue
        Me.txtPWDRecupera.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPWDRecupera.ForeColor = System.Drawing.Color.White
        Me.txtPWDRecupera.Location = New System.Drawing.Point(14, 21)
        Me.txtPWDRecupera.Name = "txtPWDRecupera"
        Me.txtPWDRecupera.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPWDRecupera.Size = New System.Drawing.Size(409, 29)
        Me.txtPWDRecupera.TabIndex = 4
        '
        'lblAvviso
        '
        Me.lblAvviso.AutoSize = True
        Me.lblAvviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvviso.ForeColor = System.Drawing.Color.Blue
        Me.lblAvviso.Location = New System.Drawing.Point(8, 547)
        Me.lblAvviso.Name = "lblAvviso"
        Me.lblAvviso.Size = New System.Drawing.Size(949, 13)
        Me.lblAvviso.TabIndex = 40
        Me.lblAvviso.Text = "ATTENZIONE: si ricorda che con il Kloud non vengono ne inviate e ne ricevute le i" & _
            "mmagini scannerizzate; lo stesso vale per le password memorizzate nel programma."
        '
        'frmUpgrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 672)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAvviso)
        Me.Controls.Add(Me.cmdConn)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblDataUltimoInvioKloud)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.lblAttesa)
        Me.Controls.Add(Me.txtKloud)
        Me.Controls.Add(Me.lblStat)
        Me.Controls.Add(Me.PBScarico)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.chkKloud)
        Me.Controls.Add(Me.grpRecuperoVersione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpgrade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aggiornamento DordaLix"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.gbProntuarioParziale.ResumeLayout(False)
        Me.gbProntuarioParziale.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpRecuperoVersione.ResumeLayout(False)
        Me.grpRecuperoVersione.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
