Partial Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPedCurveCrescita))
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmbCurve = New System.Windows.Forms.ComboBox()
        Me.DTData = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdPesoForma = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbA = New System.Windows.Forms.ComboBox()
        Me.cmbDA = New System.Windows.Forms.ComboBox()
        Me.cmbPeriodo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optPeriodo5 = New System.Windows.Forms.RadioButton()
        Me.optPeriodo4 = New System.Windows.Forms.RadioButton()
        Me.optPeriodo3 = New System.Windows.Forms.RadioButton()
        Me.optPeriodo2 = New System.Windows.Forms.RadioButton()
        Me.optPeriodo1 = New System.Windows.Forms.RadioButton()
        Me.optPeriodo = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPelvi = New System.Windows.Forms.TextBox()
        Me.txtGamba = New System.Windows.Forms.TextBox()
        Me.txtTronco = New System.Windows.Forms.TextBox()
        Me.txtTorace = New System.Windows.Forms.TextBox()
        Me.txtAddome = New System.Windows.Forms.TextBox()
        Me.txtCranica = New System.Windows.Forms.TextBox()
        Me.txtLung = New System.Windows.Forms.TextBox()
        Me.txtPeso = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblPrAltezza = New System.Windows.Forms.Label()
        Me.cmdCalcola = New System.Windows.Forms.Button()
        Me.cmdMemorizza = New System.Windows.Forms.Button()
        Me.cmdEsciCalcolo = New System.Windows.Forms.Button()
        Me.txtAltezzaMadre = New System.Windows.Forms.TextBox()
        Me.txtAltezzaPadre = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmdTunner = New System.Windows.Forms.Button()
        Me.lblPresuntaAltezza = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtMetabolismo = New System.Windows.Forms.TextBox()
        Me.txtFCMax = New System.Windows.Forms.TextBox()
        Me.txtFCMin = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtABW = New System.Windows.Forms.TextBox()
        Me.txtPercIBW = New System.Windows.Forms.TextBox()
        Me.txtIBW = New System.Windows.Forms.TextBox()
        Me.txtBMI = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPrematuri = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtTravia = New System.Windows.Forms.TextBox()
        Me.txtKeys = New System.Windows.Forms.TextBox()
        Me.txtBroca = New System.Windows.Forms.TextBox()
        Me.txtPerrault = New System.Windows.Forms.TextBox()
        Me.txtBerthean = New System.Windows.Forms.TextBox()
        Me.txtVael = New System.Windows.Forms.TextBox()
        Me.txtLorenz = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtUltimoPeso = New System.Windows.Forms.TextBox()
        Me.txtUltimaAltezza = New System.Windows.Forms.TextBox()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.cmdEsciPeso = New System.Windows.Forms.Button()
        Me.lstDatiCurve = New System.Windows.Forms.ListView()
        Me.ChartSerie = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cmdStampaCurva = New System.Windows.Forms.Button()
        Me.mdiDatiPaziente = New System.Windows.Forms.PictureBox()
        Me.lblSesso = New System.Windows.Forms.Label()
        Me.lblDN = New System.Windows.Forms.Label()
        Me.lblEta = New System.Windows.Forms.Label()
        Me.lblDataNascita = New System.Windows.Forms.Label()
        Me.lblIndirizzo = New System.Windows.Forms.Label()
        Me.lblPaziente = New System.Windows.Forms.Label()
        Me.lblS = New System.Windows.Forms.Label()
        Me.lblEt = New System.Windows.Forms.Label()
        Me.lblInd = New System.Windows.Forms.Label()
        Me.lblPaz = New System.Windows.Forms.Label()
        Me.songsDataGridView = New System.Windows.Forms.DataGridView()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ChartSerie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mdiDatiPaziente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.songsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdEsci
        '
        Me.cmdEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsci.Location = New System.Drawing.Point(389, 7)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(95, 30)
        Me.cmdEsci.TabIndex = 0
        Me.cmdEsci.Text = "&Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAggiungi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAggiungi.Location = New System.Drawing.Point(5, 7)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(95, 30)
        Me.cmdAggiungi.TabIndex = 1
        Me.cmdAggiungi.Text = "&Aggiungi"
        Me.cmdAggiungi.UseVisualStyleBackColor = True
        '
        'cmdStampa
        '
        Me.cmdStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStampa.Location = New System.Drawing.Point(105, 7)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(139, 30)
        Me.cmdStampa.TabIndex = 2
        Me.cmdStampa.Text = "&Stampa Valori"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'cmbCurve
        '
        Me.cmbCurve.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCurve.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbCurve.Location = New System.Drawing.Point(5, 43)
        Me.cmbCurve.Name = "cmbCurve"
        Me.cmbCurve.Size = New System.Drawing.Size(480, 24)
        Me.cmbCurve.TabIndex = 3
        '
        'DTData
        '
        Me.DTData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTData.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTData.Location = New System.Drawing.Point(5, 192)
        Me.DTData.Name = "DTData"
        Me.DTData.Size = New System.Drawing.Size(114, 23)
        Me.DTData.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdPesoForma)
        Me.GroupBox1.Controls.Add(Me.cmbA)
        Me.GroupBox1.Controls.Add(Me.cmbDA)
        Me.GroupBox1.Controls.Add(Me.cmbPeriodo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.optPeriodo5)
        Me.GroupBox1.Controls.Add(Me.optPeriodo4)
        Me.GroupBox1.Controls.Add(Me.optPeriodo3)
        Me.GroupBox1.Controls.Add(Me.optPeriodo2)
        Me.GroupBox1.Controls.Add(Me.optPeriodo1)
        Me.GroupBox1.Controls.Add(Me.optPeriodo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 285)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1120, 44)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Periodo di osservazione"
        '
        'cmdPesoForma
        '
        Me.cmdPesoForma.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPesoForma.Location = New System.Drawing.Point(955, 17)
        Me.cmdPesoForma.Name = "cmdPesoForma"
        Me.cmdPesoForma.Size = New System.Drawing.Size(159, 20)
        Me.cmdPesoForma.TabIndex = 23
        Me.cmdPesoForma.Text = "&Peso Forma e Freq. Card."
        Me.cmdPesoForma.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPesoForma.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(867, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "A:"
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(769, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "DA:"
        Me.Label2.Visible = False
        '
        'cmbA
        '
        Me.cmbA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbA.FormattingEnabled = True
        Me.cmbA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbA.Location = New System.Drawing.Point(885, 18)
        Me.cmbA.Name = "cmbA"
        Me.cmbA.Size = New System.Drawing.Size(64, 20)
        Me.cmbA.TabIndex = 20
        Me.cmbA.Visible = False
        '
        'cmbDA
        '
        Me.cmbDA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDA.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDA.FormattingEnabled = True
        Me.cmbDA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbDA.Location = New System.Drawing.Point(796, 19)
        Me.cmbDA.Name = "cmbDA"
        Me.cmbDA.Size = New System.Drawing.Size(65, 20)
        Me.cmbDA.TabIndex = 19
        Me.cmbDA.Visible = False
        '
        'cmbPeriodo
        '
        Me.cmbPeriodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPeriodo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPeriodo.FormattingEnabled = True
        Me.cmbPeriodo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmbPeriodo.Location = New System.Drawing.Point(696, 19)
        Me.cmbPeriodo.Name = "cmbPeriodo"
        Me.cmbPeriodo.Size = New System.Drawing.Size(65, 20)
        Me.cmbPeriodo.TabIndex = 18
        Me.cmbPeriodo.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(632, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Intervallo:"
        Me.Label1.Visible = False
        '
        'optPeriodo5
        '
        Me.optPeriodo5.AutoSize = True
        Me.optPeriodo5.Location = New System.Drawing.Point(509, 19)
        Me.optPeriodo5.Name = "optPeriodo5"
        Me.optPeriodo5.Size = New System.Drawing.Size(93, 17)
        Me.optPeriodo5.TabIndex = 4
        Me.optPeriodo5.Tag = "5"
        Me.optPeriodo5.Text = "Personalizzato"
        Me.optPeriodo5.UseVisualStyleBackColor = True
        '
        'optPeriodo4
        '
        Me.optPeriodo4.AutoSize = True
        Me.optPeriodo4.Checked = True
        Me.optPeriodo4.Location = New System.Drawing.Point(404, 19)
        Me.optPeriodo4.Name = "optPeriodo4"
        Me.optPeriodo4.Size = New System.Drawing.Size(76, 17)
        Me.optPeriodo4.TabIndex = 3
        Me.optPeriodo4.TabStop = True
        Me.optPeriodo4.Tag = "4"
        Me.optPeriodo4.Text = "0 - 18 Anni"
        Me.optPeriodo4.UseVisualStyleBackColor = True
        '
        'optPeriodo3
        '
        Me.optPeriodo3.AutoSize = True
        Me.optPeriodo3.Location = New System.Drawing.Point(307, 18)
        Me.optPeriodo3.Name = "optPeriodo3"
        Me.optPeriodo3.Size = New System.Drawing.Size(76, 17)
        Me.optPeriodo3.TabIndex = 2
        Me.optPeriodo3.Tag = "3"
        Me.optPeriodo3.Text = "5 - 18 Anni"
        Me.optPeriodo3.UseVisualStyleBackColor = True
        '
        'optPeriodo2
        '
        Me.optPeriodo2.AutoSize = True
        Me.optPeriodo2.Location = New System.Drawing.Point(203, 18)
        Me.optPeriodo2.Name = "optPeriodo2"
        Me.optPeriodo2.Size = New System.Drawing.Size(83, 17)
        Me.optPeriodo2.TabIndex = 2
        Me.optPeriodo2.Tag = "2"
        Me.optPeriodo2.Text = "25 - 60 Mesi"
        Me.optPeriodo2.UseVisualStyleBackColor = True
        '
        'optPeriodo1
        '
        Me.optPeriodo1.AutoSize = True
        Me.optPeriodo1.Location = New System.Drawing.Point(105, 18)
        Me.optPeriodo1.Name = "optPeriodo1"
        Me.optPeriodo1.Size = New System.Drawing.Size(77, 17)
        Me.optPeriodo1.TabIndex = 1
        Me.optPeriodo1.Tag = "1"
        Me.optPeriodo1.Text = "0 - 36 Mesi"
        Me.optPeriodo1.UseVisualStyleBackColor = True
        '
        'optPeriodo
        '
        Me.optPeriodo.AutoSize = True
        Me.optPeriodo.Location = New System.Drawing.Point(7, 18)
        Me.optPeriodo.Name = "optPeriodo"
        Me.optPeriodo.Size = New System.Drawing.Size(77, 17)
        Me.optPeriodo.TabIndex = 0
        Me.optPeriodo.Tag = "0"
        Me.optPeriodo.Text = "0 - 24 Mesi"
        Me.optPeriodo.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPelvi)
        Me.GroupBox2.Controls.Add(Me.txtGamba)
        Me.GroupBox2.Controls.Add(Me.txtTronco)
        Me.GroupBox2.Controls.Add(Me.txtTorace)
        Me.GroupBox2.Controls.Add(Me.txtAddome)
        Me.GroupBox2.Controls.Add(Me.txtCranica)
        Me.GroupBox2.Controls.Add(Me.txtLung)
        Me.GroupBox2.Controls.Add(Me.txtPeso)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lstDatiCurve)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 221)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1114, 58)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        '
        'txtPelvi
        '
        Me.txtPelvi.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelvi.Location = New System.Drawing.Point(1034, 33)
        Me.txtPelvi.MaxLength = 6
        Me.txtPelvi.Name = "txtPelvi"
        Me.txtPelvi.Size = New System.Drawing.Size(79, 23)
        Me.txtPelvi.TabIndex = 33
        '
        'txtGamba
        '
        Me.txtGamba.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGamba.Location = New System.Drawing.Point(719, 33)
        Me.txtGamba.MaxLength = 6
        Me.txtGamba.Name = "txtGamba"
        Me.txtGamba.Size = New System.Drawing.Size(79, 23)
        Me.txtGamba.TabIndex = 32
        '
        'txtTronco
        '
        Me.txtTronco.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTronco.Location = New System.Drawing.Point(404, 33)
        Me.txtTronco.MaxLength = 6
        Me.txtTronco.Name = "txtTronco"
        Me.txtTronco.Size = New System.Drawing.Size(79, 23)
        Me.txtTronco.TabIndex = 31
        '
        'txtTorace
        '
        Me.txtTorace.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTorace.Location = New System.Drawing.Point(89, 35)
        Me.txtTorace.MaxLength = 6
        Me.txtTorace.Name = "txtTorace"
        Me.txtTorace.Size = New System.Drawing.Size(79, 23)
        Me.txtTorace.TabIndex = 30
        '
        'txtAddome
        '
        Me.txtAddome.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddome.Location = New System.Drawing.Point(1034, 7)
        Me.txtAddome.MaxLength = 6
        Me.txtAddome.Name = "txtAddome"
        Me.txtAddome.Size = New System.Drawing.Size(79, 23)
        Me.txtAddome.TabIndex = 29
        '
        'txtCranica
        '
        Me.txtCranica.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCranica.Location = New System.Drawing.Point(719, 7)
        Me.txtCranica.MaxLength = 6
        Me.txtCranica.Name = "txtCranica"
        Me.txtCranica.Size = New System.Drawing.Size(79, 23)
        Me.txtCranica.TabIndex = 28
        '
        'txtLung
        '
        Me.txtLung.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLung.Location = New System.Drawing.Point(404, 7)
        Me.txtLung.MaxLength = 6
        Me.txtLung.Name = "txtLung"
        Me.txtLung.Size = New System.Drawing.Size(79, 23)
        Me.txtLung.TabIndex = 27
        '
        'txtPeso
        '
        Me.txtPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeso.Location = New System.Drawing.Point(89, 7)
        Me.txtPeso.MaxLength = 6
        Me.txtPeso.Name = "txtPeso"
        Me.txtPeso.Size = New System.Drawing.Size(79, 23)
        Me.txtPeso.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(318, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Altezza [cm]:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(4, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Torace [cm]:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(961, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Pelvi [cm]:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(319, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Tronco [cm]:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(635, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Gamba [cm]:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(944, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Addome [cm]:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(601, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Circ. Cranica [cm]:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(17, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Peso [Kg]:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblPrAltezza)
        Me.GroupBox3.Controls.Add(Me.cmdCalcola)
        Me.GroupBox3.Controls.Add(Me.cmdMemorizza)
        Me.GroupBox3.Controls.Add(Me.cmdEsciCalcolo)
        Me.GroupBox3.Controls.Add(Me.txtAltezzaMadre)
        Me.GroupBox3.Controls.Add(Me.txtAltezzaPadre)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 189)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1123, 140)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Calcolo Presunta Altezza Bambino"
        Me.GroupBox3.Visible = False
        '
        'lblPrAltezza
        '
        Me.lblPrAltezza.AutoSize = True
        Me.lblPrAltezza.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrAltezza.ForeColor = System.Drawing.Color.DarkRed
        Me.lblPrAltezza.Location = New System.Drawing.Point(173, 98)
        Me.lblPrAltezza.Name = "lblPrAltezza"
        Me.lblPrAltezza.Size = New System.Drawing.Size(0, 20)
        Me.lblPrAltezza.TabIndex = 35
        '
        'cmdCalcola
        '
        Me.cmdCalcola.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCalcola.Location = New System.Drawing.Point(370, 22)
        Me.cmdCalcola.Name = "cmdCalcola"
        Me.cmdCalcola.Size = New System.Drawing.Size(116, 30)
        Me.cmdCalcola.TabIndex = 34
        Me.cmdCalcola.Text = "Ca&lcola"
        Me.cmdCalcola.UseVisualStyleBackColor = True
        '
        'cmdMemorizza
        '
        Me.cmdMemorizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMemorizza.Location = New System.Drawing.Point(370, 62)
        Me.cmdMemorizza.Name = "cmdMemorizza"
        Me.cmdMemorizza.Size = New System.Drawing.Size(248, 30)
        Me.cmdMemorizza.TabIndex = 33
        Me.cmdMemorizza.Text = "&Memorizza Dato"
        Me.cmdMemorizza.UseVisualStyleBackColor = True
        Me.cmdMemorizza.Visible = False
        '
        'cmdEsciCalcolo
        '
        Me.cmdEsciCalcolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsciCalcolo.Location = New System.Drawing.Point(502, 22)
        Me.cmdEsciCalcolo.Name = "cmdEsciCalcolo"
        Me.cmdEsciCalcolo.Size = New System.Drawing.Size(116, 30)
        Me.cmdEsciCalcolo.TabIndex = 32
        Me.cmdEsciCalcolo.Text = "Esc&i"
        Me.cmdEsciCalcolo.UseVisualStyleBackColor = True
        '
        'txtAltezzaMadre
        '
        Me.txtAltezzaMadre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltezzaMadre.Location = New System.Drawing.Point(207, 67)
        Me.txtAltezzaMadre.MaxLength = 6
        Me.txtAltezzaMadre.Name = "txtAltezzaMadre"
        Me.txtAltezzaMadre.Size = New System.Drawing.Size(79, 26)
        Me.txtAltezzaMadre.TabIndex = 30
        '
        'txtAltezzaPadre
        '
        Me.txtAltezzaPadre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltezzaPadre.Location = New System.Drawing.Point(207, 23)
        Me.txtAltezzaPadre.MaxLength = 6
        Me.txtAltezzaPadre.Name = "txtAltezzaPadre"
        Me.txtAltezzaPadre.Size = New System.Drawing.Size(79, 26)
        Me.txtAltezzaPadre.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(58, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(129, 20)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Altezza Madre:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(61, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 20)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Altezza Padre:"
        '
        'cmdTunner
        '
        Me.cmdTunner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTunner.Location = New System.Drawing.Point(301, 193)
        Me.cmdTunner.Name = "cmdTunner"
        Me.cmdTunner.Size = New System.Drawing.Size(78, 23)
        Me.cmdTunner.TabIndex = 23
        Me.cmdTunner.Text = "&Calcola"
        Me.cmdTunner.UseVisualStyleBackColor = True
        '
        'lblPresuntaAltezza
        '
        Me.lblPresuntaAltezza.AutoSize = True
        Me.lblPresuntaAltezza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPresuntaAltezza.ForeColor = System.Drawing.Color.Blue
        Me.lblPresuntaAltezza.Location = New System.Drawing.Point(138, 199)
        Me.lblPresuntaAltezza.Name = "lblPresuntaAltezza"
        Me.lblPresuntaAltezza.Size = New System.Drawing.Size(157, 13)
        Me.lblPresuntaAltezza.TabIndex = 22
        Me.lblPresuntaAltezza.Text = "Presunta altezza Bambino:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.songsDataGridView)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.txtMetabolismo)
        Me.GroupBox4.Controls.Add(Me.txtFCMax)
        Me.GroupBox4.Controls.Add(Me.txtFCMin)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.txtABW)
        Me.GroupBox4.Controls.Add(Me.txtPercIBW)
        Me.GroupBox4.Controls.Add(Me.txtIBW)
        Me.GroupBox4.Controls.Add(Me.txtBMI)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.txtPrematuri)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.txtTravia)
        Me.GroupBox4.Controls.Add(Me.txtKeys)
        Me.GroupBox4.Controls.Add(Me.txtBroca)
        Me.GroupBox4.Controls.Add(Me.txtPerrault)
        Me.GroupBox4.Controls.Add(Me.txtBerthean)
        Me.GroupBox4.Controls.Add(Me.txtVael)
        Me.GroupBox4.Controls.Add(Me.txtLorenz)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.txtUltimoPeso)
        Me.GroupBox4.Controls.Add(Me.txtUltimaAltezza)
        Me.GroupBox4.Controls.Add(Me.txtData)
        Me.GroupBox4.Controls.Add(Me.cmdEsciPeso)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(1, 77)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1127, 252)
        Me.GroupBox4.TabIndex = 34
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Lista Peso Forma"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(524, 149)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(256, 13)
        Me.Label31.TabIndex = 106
        Me.Label31.Text = "Metabolismo(calorie da assimilare/giornata):"
        '
        'txtMetabolismo
        '
        Me.txtMetabolismo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMetabolismo.ForeColor = System.Drawing.Color.Black
        Me.txtMetabolismo.Location = New System.Drawing.Point(786, 144)
        Me.txtMetabolismo.MaxLength = 6
        Me.txtMetabolismo.Name = "txtMetabolismo"
        Me.txtMetabolismo.ReadOnly = True
        Me.txtMetabolismo.Size = New System.Drawing.Size(130, 23)
        Me.txtMetabolismo.TabIndex = 105
        Me.txtMetabolismo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFCMax
        '
        Me.txtFCMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCMax.ForeColor = System.Drawing.Color.Black
        Me.txtFCMax.Location = New System.Drawing.Point(1009, 89)
        Me.txtFCMax.MaxLength = 6
        Me.txtFCMax.Name = "txtFCMax"
        Me.txtFCMax.ReadOnly = True
        Me.txtFCMax.Size = New System.Drawing.Size(79, 23)
        Me.txtFCMax.TabIndex = 104
        Me.txtFCMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFCMin
        '
        Me.txtFCMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFCMin.ForeColor = System.Drawing.Color.Black
        Me.txtFCMin.Location = New System.Drawing.Point(1009, 61)
        Me.txtFCMin.MaxLength = 6
        Me.txtFCMin.Name = "txtFCMin"
        Me.txtFCMin.ReadOnly = True
        Me.txtFCMin.Size = New System.Drawing.Size(79, 23)
        Me.txtFCMin.TabIndex = 103
        Me.txtFCMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(953, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(50, 13)
        Me.Label30.TabIndex = 102
        Me.Label30.Text = "FC Max:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(953, 66)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 101
        Me.Label29.Text = "FC Min:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(938, 41)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(159, 13)
        Me.Label28.TabIndex = 100
        Me.Label28.Text = "Frequenza Cardiaca Ideale"
        '
        'txtABW
        '
        Me.txtABW.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtABW.ForeColor = System.Drawing.Color.Black
        Me.txtABW.Location = New System.Drawing.Point(786, 106)
        Me.txtABW.MaxLength = 6
        Me.txtABW.Name = "txtABW"
        Me.txtABW.ReadOnly = True
        Me.txtABW.Size = New System.Drawing.Size(79, 23)
        Me.txtABW.TabIndex = 99
        Me.txtABW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPercIBW
        '
        Me.txtPercIBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercIBW.ForeColor = System.Drawing.Color.Black
        Me.txtPercIBW.Location = New System.Drawing.Point(786, 74)
        Me.txtPercIBW.MaxLength = 6
        Me.txtPercIBW.Name = "txtPercIBW"
        Me.txtPercIBW.ReadOnly = True
        Me.txtPercIBW.Size = New System.Drawing.Size(79, 23)
        Me.txtPercIBW.TabIndex = 98
        Me.txtPercIBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIBW
        '
        Me.txtIBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIBW.ForeColor = System.Drawing.Color.Black
        Me.txtIBW.Location = New System.Drawing.Point(786, 45)
        Me.txtIBW.MaxLength = 6
        Me.txtIBW.Name = "txtIBW"
        Me.txtIBW.ReadOnly = True
        Me.txtIBW.Size = New System.Drawing.Size(79, 23)
        Me.txtIBW.TabIndex = 97
        Me.txtIBW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBMI
        '
        Me.txtBMI.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBMI.ForeColor = System.Drawing.Color.Black
        Me.txtBMI.Location = New System.Drawing.Point(786, 15)
        Me.txtBMI.MaxLength = 6
        Me.txtBMI.Name = "txtBMI"
        Me.txtBMI.ReadOnly = True
        Me.txtBMI.Size = New System.Drawing.Size(79, 23)
        Me.txtBMI.TabIndex = 96
        Me.txtBMI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(548, 110)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(232, 13)
        Me.Label27.TabIndex = 95
        Me.Label27.Text = "ABW(stima del peso corporeo regolato):"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(581, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(199, 13)
        Me.Label26.TabIndex = 94
        Me.Label26.Text = "%IBW(perc. stima peso corporeo):"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(623, 50)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(157, 13)
        Me.Label25.TabIndex = 93
        Me.Label25.Text = "IBW(stima peso corporeo):"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(598, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(182, 13)
        Me.Label24.TabIndex = 92
        Me.Label24.Text = "BMI(indice di massa corporea):"
        '
        'txtPrematuri
        '
        Me.txtPrematuri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrematuri.ForeColor = System.Drawing.Color.Black
        Me.txtPrematuri.Location = New System.Drawing.Point(106, 151)
        Me.txtPrematuri.MaxLength = 6
        Me.txtPrematuri.Name = "txtPrematuri"
        Me.txtPrematuri.ReadOnly = True
        Me.txtPrematuri.Size = New System.Drawing.Size(79, 23)
        Me.txtPrematuri.TabIndex = 91
        Me.txtPrematuri.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(23, 132)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(247, 13)
        Me.Label32.TabIndex = 90
        Me.Label32.Text = "Prematuri: Età gestazionale corretta [mesi]"
        '
        'txtTravia
        '
        Me.txtTravia.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTravia.ForeColor = System.Drawing.Color.Black
        Me.txtTravia.Location = New System.Drawing.Point(386, 156)
        Me.txtTravia.MaxLength = 6
        Me.txtTravia.Name = "txtTravia"
        Me.txtTravia.ReadOnly = True
        Me.txtTravia.Size = New System.Drawing.Size(79, 23)
        Me.txtTravia.TabIndex = 89
        Me.txtTravia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtKeys
        '
        Me.txtKeys.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKeys.ForeColor = System.Drawing.Color.Black
        Me.txtKeys.Location = New System.Drawing.Point(386, 132)
        Me.txtKeys.MaxLength = 6
        Me.txtKeys.Name = "txtKeys"
        Me.txtKeys.ReadOnly = True
        Me.txtKeys.Size = New System.Drawing.Size(79, 23)
        Me.txtKeys.TabIndex = 88
        Me.txtKeys.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBroca
        '
        Me.txtBroca.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBroca.ForeColor = System.Drawing.Color.Black
        Me.txtBroca.Location = New System.Drawing.Point(386, 113)
        Me.txtBroca.MaxLength = 6
        Me.txtBroca.Name = "txtBroca"
        Me.txtBroca.ReadOnly = True
        Me.txtBroca.Size = New System.Drawing.Size(79, 23)
        Me.txtBroca.TabIndex = 87
        Me.txtBroca.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPerrault
        '
        Me.txtPerrault.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPerrault.ForeColor = System.Drawing.Color.Black
        Me.txtPerrault.Location = New System.Drawing.Point(386, 84)
        Me.txtPerrault.MaxLength = 6
        Me.txtPerrault.Name = "txtPerrault"
        Me.txtPerrault.ReadOnly = True
        Me.txtPerrault.Size = New System.Drawing.Size(79, 23)
        Me.txtPerrault.TabIndex = 86
        Me.txtPerrault.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBerthean
        '
        Me.txtBerthean.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBerthean.ForeColor = System.Drawing.Color.Black
        Me.txtBerthean.Location = New System.Drawing.Point(386, 60)
        Me.txtBerthean.MaxLength = 6
        Me.txtBerthean.Name = "txtBerthean"
        Me.txtBerthean.ReadOnly = True
        Me.txtBerthean.Size = New System.Drawing.Size(79, 23)
        Me.txtBerthean.TabIndex = 85
        Me.txtBerthean.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVael
        '
        Me.txtVael.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVael.ForeColor = System.Drawing.Color.Black
        Me.txtVael.Location = New System.Drawing.Point(386, 36)
        Me.txtVael.MaxLength = 6
        Me.txtVael.Name = "txtVael"
        Me.txtVael.ReadOnly = True
        Me.txtVael.Size = New System.Drawing.Size(79, 23)
        Me.txtVael.TabIndex = 84
        Me.txtVael.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLorenz
        '
        Me.txtLorenz.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLorenz.ForeColor = System.Drawing.Color.Black
        Me.txtLorenz.Location = New System.Drawing.Point(386, 12)
        Me.txtLorenz.MaxLength = 6
        Me.txtLorenz.Name = "txtLorenz"
        Me.txtLorenz.ReadOnly = True
        Me.txtLorenz.Size = New System.Drawing.Size(79, 23)
        Me.txtLorenz.TabIndex = 83
        Me.txtLorenz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(294, 65)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(89, 13)
        Me.Label23.TabIndex = 82
        Me.Label23.Text = "Berthean [Kg]:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(301, 89)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 13)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "Perrault [Kg]:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(312, 113)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 13)
        Me.Label21.TabIndex = 80
        Me.Label21.Text = "Broca [Kg]:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(318, 137)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 79
        Me.Label20.Text = "Keys [Kg]:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(309, 161)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(74, 13)
        Me.Label19.TabIndex = 78
        Me.Label19.Text = "Travia [Kg]:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(307, 17)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(76, 13)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "Lorenz [Kg]:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(269, 41)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(115, 13)
        Me.Label17.TabIndex = 76
        Me.Label17.Text = "Wan der Vael [Kg]:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(20, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(151, 13)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Ultimo Peso rilevato [Kg]:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(6, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(165, 13)
        Me.Label15.TabIndex = 74
        Me.Label15.Text = "Ultima Altezza rilevata [cm]:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(59, 83)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 13)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "Data Rilevamento:"
        '
        'txtUltimoPeso
        '
        Me.txtUltimoPeso.BackColor = System.Drawing.SystemColors.Control
        Me.txtUltimoPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltimoPeso.ForeColor = System.Drawing.Color.Black
        Me.txtUltimoPeso.Location = New System.Drawing.Point(172, 20)
        Me.txtUltimoPeso.MaxLength = 6
        Me.txtUltimoPeso.Name = "txtUltimoPeso"
        Me.txtUltimoPeso.ReadOnly = True
        Me.txtUltimoPeso.Size = New System.Drawing.Size(89, 23)
        Me.txtUltimoPeso.TabIndex = 72
        Me.txtUltimoPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUltimaAltezza
        '
        Me.txtUltimaAltezza.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltimaAltezza.ForeColor = System.Drawing.Color.Black
        Me.txtUltimaAltezza.Location = New System.Drawing.Point(172, 49)
        Me.txtUltimaAltezza.MaxLength = 6
        Me.txtUltimaAltezza.Name = "txtUltimaAltezza"
        Me.txtUltimaAltezza.ReadOnly = True
        Me.txtUltimaAltezza.Size = New System.Drawing.Size(89, 23)
        Me.txtUltimaAltezza.TabIndex = 71
        Me.txtUltimaAltezza.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtData
        '
        Me.txtData.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.ForeColor = System.Drawing.Color.Black
        Me.txtData.Location = New System.Drawing.Point(172, 78)
        Me.txtData.MaxLength = 6
        Me.txtData.Name = "txtData"
        Me.txtData.ReadOnly = True
        Me.txtData.Size = New System.Drawing.Size(89, 23)
        Me.txtData.TabIndex = 70
        Me.txtData.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdEsciPeso
        '
        Me.cmdEsciPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsciPeso.Location = New System.Drawing.Point(1037, 144)
        Me.cmdEsciPeso.Name = "cmdEsciPeso"
        Me.cmdEsciPeso.Size = New System.Drawing.Size(78, 23)
        Me.cmdEsciPeso.TabIndex = 66
        Me.cmdEsciPeso.Text = "Es&ci"
        Me.cmdEsciPeso.UseVisualStyleBackColor = True
        '
        'lstDatiCurve
        '
        Me.lstDatiCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDatiCurve.FullRowSelect = True
        Me.lstDatiCurve.GridLines = True
        Me.lstDatiCurve.HideSelection = False
        Me.lstDatiCurve.Location = New System.Drawing.Point(741, -13)
        Me.lstDatiCurve.MultiSelect = False
        Me.lstDatiCurve.Name = "lstDatiCurve"
        Me.lstDatiCurve.Size = New System.Drawing.Size(284, 111)
        Me.lstDatiCurve.TabIndex = 36
        Me.lstDatiCurve.UseCompatibleStateImageBehavior = False
        Me.lstDatiCurve.View = System.Windows.Forms.View.Details
        '
        'ChartSerie
        '
        Me.ChartSerie.Location = New System.Drawing.Point(3, 335)
        Me.ChartSerie.Name = "ChartSerie"
        Me.ChartSerie.Size = New System.Drawing.Size(1125, 414)
        Me.ChartSerie.TabIndex = 37
        Me.ChartSerie.Text = "op"
        '
        'cmdStampaCurva
        '
        Me.cmdStampaCurva.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStampaCurva.Location = New System.Drawing.Point(250, 7)
        Me.cmdStampaCurva.Name = "cmdStampaCurva"
        Me.cmdStampaCurva.Size = New System.Drawing.Size(135, 30)
        Me.cmdStampaCurva.TabIndex = 110
        Me.cmdStampaCurva.Text = "Stampa &Curva"
        Me.cmdStampaCurva.UseVisualStyleBackColor = True
        '
        'mdiDatiPaziente
        '
        Me.mdiDatiPaziente.BackColor = System.Drawing.Color.RoyalBlue
        Me.mdiDatiPaziente.Location = New System.Drawing.Point(493, 7)
        Me.mdiDatiPaziente.Name = "mdiDatiPaziente"
        Me.mdiDatiPaziente.Size = New System.Drawing.Size(635, 61)
        Me.mdiDatiPaziente.TabIndex = 111
        Me.mdiDatiPaziente.TabStop = False
        '
        'lblSesso
        '
        Me.lblSesso.AutoSize = True
        Me.lblSesso.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblSesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSesso.ForeColor = System.Drawing.Color.White
        Me.lblSesso.Location = New System.Drawing.Point(1055, 46)
        Me.lblSesso.Name = "lblSesso"
        Me.lblSesso.Size = New System.Drawing.Size(28, 16)
        Me.lblSesso.TabIndex = 131
        Me.lblSesso.Text = "....."
        '
        'lblDN
        '
        Me.lblDN.AutoSize = True
        Me.lblDN.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblDN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDN.ForeColor = System.Drawing.Color.White
        Me.lblDN.Location = New System.Drawing.Point(501, 44)
        Me.lblDN.Name = "lblDN"
        Me.lblDN.Size = New System.Drawing.Size(100, 16)
        Me.lblDN.TabIndex = 130
        Me.lblDN.Text = "Data di nascita:"
        '
        'lblEta
        '
        Me.lblEta.AutoSize = True
        Me.lblEta.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblEta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEta.ForeColor = System.Drawing.Color.White
        Me.lblEta.Location = New System.Drawing.Point(813, 46)
        Me.lblEta.Name = "lblEta"
        Me.lblEta.Size = New System.Drawing.Size(28, 16)
        Me.lblEta.TabIndex = 129
        Me.lblEta.Text = "....."
        '
        'lblDataNascita
        '
        Me.lblDataNascita.AutoSize = True
        Me.lblDataNascita.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblDataNascita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataNascita.ForeColor = System.Drawing.Color.White
        Me.lblDataNascita.Location = New System.Drawing.Point(598, 45)
        Me.lblDataNascita.Name = "lblDataNascita"
        Me.lblDataNascita.Size = New System.Drawing.Size(28, 16)
        Me.lblDataNascita.TabIndex = 128
        Me.lblDataNascita.Text = "....."
        '
        'lblIndirizzo
        '
        Me.lblIndirizzo.AutoSize = True
        Me.lblIndirizzo.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblIndirizzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndirizzo.ForeColor = System.Drawing.Color.White
        Me.lblIndirizzo.Location = New System.Drawing.Point(561, 29)
        Me.lblIndirizzo.Name = "lblIndirizzo"
        Me.lblIndirizzo.Size = New System.Drawing.Size(28, 16)
        Me.lblIndirizzo.TabIndex = 127
        Me.lblIndirizzo.Text = "....."
        '
        'lblPaziente
        '
        Me.lblPaziente.AutoSize = True
        Me.lblPaziente.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblPaziente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaziente.ForeColor = System.Drawing.Color.White
        Me.lblPaziente.Location = New System.Drawing.Point(561, 13)
        Me.lblPaziente.Name = "lblPaziente"
        Me.lblPaziente.Size = New System.Drawing.Size(28, 16)
        Me.lblPaziente.TabIndex = 126
        Me.lblPaziente.Text = "....."
        '
        'lblS
        '
        Me.lblS.AutoSize = True
        Me.lblS.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblS.ForeColor = System.Drawing.Color.White
        Me.lblS.Location = New System.Drawing.Point(1007, 46)
        Me.lblS.Name = "lblS"
        Me.lblS.Size = New System.Drawing.Size(50, 16)
        Me.lblS.TabIndex = 125
        Me.lblS.Text = "Sesso:"
        '
        'lblEt
        '
        Me.lblEt.AutoSize = True
        Me.lblEt.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblEt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEt.ForeColor = System.Drawing.Color.White
        Me.lblEt.Location = New System.Drawing.Point(784, 46)
        Me.lblEt.Name = "lblEt"
        Me.lblEt.Size = New System.Drawing.Size(31, 16)
        Me.lblEt.TabIndex = 124
        Me.lblEt.Text = "Età:"
        '
        'lblInd
        '
        Me.lblInd.AutoSize = True
        Me.lblInd.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInd.ForeColor = System.Drawing.Color.White
        Me.lblInd.Location = New System.Drawing.Point(501, 27)
        Me.lblInd.Name = "lblInd"
        Me.lblInd.Size = New System.Drawing.Size(59, 16)
        Me.lblInd.TabIndex = 123
        Me.lblInd.Text = "Indirizzo:"
        '
        'lblPaz
        '
        Me.lblPaz.AutoSize = True
        Me.lblPaz.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblPaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPaz.ForeColor = System.Drawing.Color.White
        Me.lblPaz.Location = New System.Drawing.Point(501, 11)
        Me.lblPaz.Name = "lblPaz"
        Me.lblPaz.Size = New System.Drawing.Size(63, 16)
        Me.lblPaz.TabIndex = 122
        Me.lblPaz.Text = "Paziente:"
        '
        'songsDataGridView
        '
        Me.songsDataGridView.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.songsDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.songsDataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.songsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.songsDataGridView.Location = New System.Drawing.Point(0, -9)
        Me.songsDataGridView.Name = "songsDataGridView"
        Me.songsDataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.songsDataGridView.Size = New System.Drawing.Size(1127, 116)
        Me.songsDataGridView.TabIndex = 108
        '
        'frmPedCurveCrescita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1136, 750)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSesso)
        Me.Controls.Add(Me.lblDN)
        Me.Controls.Add(Me.lblEta)
        Me.Controls.Add(Me.lblDataNascita)
        Me.Controls.Add(Me.lblIndirizzo)
        Me.Controls.Add(Me.lblPaziente)
        Me.Controls.Add(Me.lblS)
        Me.Controls.Add(Me.lblEt)
        Me.Controls.Add(Me.lblInd)
        Me.Controls.Add(Me.lblPaz)
        Me.Controls.Add(Me.ChartSerie)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdTunner)
        Me.Controls.Add(Me.lblPresuntaAltezza)
        Me.Controls.Add(Me.DTData)
        Me.Controls.Add(Me.cmbCurve)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.cmdAggiungi)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.cmdStampaCurva)
        Me.Controls.Add(Me.mdiDatiPaziente)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPedCurveCrescita"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Curve di Crescita"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ChartSerie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mdiDatiPaziente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.songsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
