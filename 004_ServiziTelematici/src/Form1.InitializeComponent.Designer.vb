Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstView = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader15 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader16 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader17 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader18 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader19 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader20 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader21 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader22 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader23 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader24 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader25 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader26 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader27 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblNumRicette = New System.Windows.Forms.Label()
        Me.btnListaNRE = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.dtaStato = New System.Windows.Forms.DateTimePicker()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblNumCertRett = New System.Windows.Forms.Label()
        Me.btnDeleteCert = New System.Windows.Forms.Button()
        Me.lblNumCanc = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.lblNumCert = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnEsenzioniPatologia = New System.Windows.Forms.Button()
        Me.btnEsenzioni = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnAnagrafica = New System.Windows.Forms.Button()
        Me.lblAttendere = New System.Windows.Forms.Label()
        Me.btnStampa = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnCovid19 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 48)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lstView
        '
        Me.lstView.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13, Me.ColumnHeader14, Me.ColumnHeader15, Me.ColumnHeader16, Me.ColumnHeader17, Me.ColumnHeader18, Me.ColumnHeader19, Me.ColumnHeader20, Me.ColumnHeader21, Me.ColumnHeader22, Me.ColumnHeader23, Me.ColumnHeader24, Me.ColumnHeader25, Me.ColumnHeader26, Me.ColumnHeader27})
        Me.lstView.FullRowSelect = True
        Me.lstView.GridLines = True
        Me.lstView.Location = New System.Drawing.Point(10, 230)
        Me.lstView.MultiSelect = False
        Me.lstView.Name = "lstView"
        Me.lstView.ShowGroups = False
        Me.lstView.Size = New System.Drawing.Size(851, 353)
        Me.lstView.TabIndex = 4
        Me.lstView.UseCompatibleStateImageBehavior = False
        Me.lstView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Data"
        Me.ColumnHeader1.Width = 152
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Protocollo SAC"
        Me.ColumnHeader2.Width = 250
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Esito"
        Me.ColumnHeader3.Width = 254
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Ricetta"
        Me.ColumnHeader4.Width = 100
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = ""
        Me.ColumnHeader5.Width = 0
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = ""
        Me.ColumnHeader6.Width = 0
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = ""
        Me.ColumnHeader7.Width = 0
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = ""
        Me.ColumnHeader8.Width = 0
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = ""
        Me.ColumnHeader9.Width = 0
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = ""
        Me.ColumnHeader10.Width = 0
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = ""
        Me.ColumnHeader11.Width = 0
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = ""
        Me.ColumnHeader12.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = ""
        Me.ColumnHeader13.Width = 0
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = ""
        Me.ColumnHeader14.Width = 0
        '
        'ColumnHeader15
        '
        Me.ColumnHeader15.Text = ""
        Me.ColumnHeader15.Width = 0
        '
        'ColumnHeader16
        '
        Me.ColumnHeader16.Text = ""
        Me.ColumnHeader16.Width = 0
        '
        'ColumnHeader17
        '
        Me.ColumnHeader17.Text = ""
        Me.ColumnHeader17.Width = 0
        '
        'ColumnHeader18
        '
        Me.ColumnHeader18.Width = 0
        '
        'ColumnHeader19
        '
        Me.ColumnHeader19.Width = 0
        '
        'ColumnHeader20
        '
        Me.ColumnHeader20.Width = 0
        '
        'ColumnHeader21
        '
        Me.ColumnHeader21.Width = 0
        '
        'ColumnHeader22
        '
        Me.ColumnHeader22.Width = 0
        '
        'ColumnHeader23
        '
        Me.ColumnHeader23.Width = 0
        '
        'ColumnHeader24
        '
        Me.ColumnHeader24.Width = 0
        '
        'ColumnHeader25
        '
        Me.ColumnHeader25.Width = 0
        '
        'ColumnHeader26
        '
        Me.ColumnHeader26.Width = 0
        '
        'ColumnHeader27
        '
        Me.ColumnHeader27.Width = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblNumRicette)
        Me.GroupBox1.Controls.Add(Me.btnListaNRE)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.dtaStato)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 219)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stato invii"
        '
        'lblNumRicette
        '
        Me.lblNumRicette.AutoSize = True
        Me.lblNumRicette.Location = New System.Drawing.Point(7, 70)
        Me.lblNumRicette.Name = "lblNumRicette"
        Me.lblNumRicette.Size = New System.Drawing.Size(110, 13)
        Me.lblNumRicette.TabIndex = 14
        Me.lblNumRicette.Text = "NUMERO RICETTE"
        '
        'btnListaNRE
        '
        Me.btnListaNRE.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListaNRE.Location = New System.Drawing.Point(2, 160)
        Me.btnListaNRE.Name = "btnListaNRE"
        Me.btnListaNRE.Size = New System.Drawing.Size(249, 23)
        Me.btnListaNRE.TabIndex = 13
        Me.btnListaNRE.Text = "LISTA NRE"
        Me.btnListaNRE.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(2, 187)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(249, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Invia Ricette"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(2, 133)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(249, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Elenco errori"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'dtaStato
        '
        Me.dtaStato.CustomFormat = "MMMM yyyy"
        Me.dtaStato.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtaStato.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtaStato.Location = New System.Drawing.Point(6, 30)
        Me.dtaStato.Name = "dtaStato"
        Me.dtaStato.Size = New System.Drawing.Size(139, 22)
        Me.dtaStato.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(2, 106)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(249, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Stato invii"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblNumCertRett)
        Me.GroupBox2.Controls.Add(Me.btnDeleteCert)
        Me.GroupBox2.Controls.Add(Me.lblNumCanc)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.lblNumCert)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(528, 34)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(333, 188)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Invia Certificati INPS"
        '
        'lblNumCertRett
        '
        Me.lblNumCertRett.AutoSize = True
        Me.lblNumCertRett.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblNumCertRett.Location = New System.Drawing.Point(6, 37)
        Me.lblNumCertRett.Name = "lblNumCertRett"
        Me.lblNumCertRett.Size = New System.Drawing.Size(69, 13)
        Me.lblNumCertRett.TabIndex = 15
        Me.lblNumCertRett.Text = "RETTIFICA"
        '
        'btnDeleteCert
        '
        Me.btnDeleteCert.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteCert.Location = New System.Drawing.Point(9, 159)
        Me.btnDeleteCert.Name = "btnDeleteCert"
        Me.btnDeleteCert.Size = New System.Drawing.Size(316, 22)
        Me.btnDeleteCert.TabIndex = 14
        Me.btnDeleteCert.Text = "Cancella Certificati INPS selezionati"
        Me.btnDeleteCert.UseVisualStyleBackColor = True
        '
        'lblNumCanc
        '
        Me.lblNumCanc.AutoSize = True
        Me.lblNumCanc.ForeColor = System.Drawing.Color.Red
        Me.lblNumCanc.Location = New System.Drawing.Point(6, 58)
        Me.lblNumCanc.Name = "lblNumCanc"
        Me.lblNumCanc.Size = New System.Drawing.Size(79, 13)
        Me.lblNumCanc.TabIndex = 13
        Me.lblNumCanc.Text = "CANCELLATI"
        Me.lblNumCanc.Visible = False
        '
        'Button7
        '
        Me.Button7.Enabled = False
        Me.Button7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(9, 109)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(316, 22)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "Annulla"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'lblNumCert
        '
        Me.lblNumCert.AutoSize = True
        Me.lblNumCert.ForeColor = System.Drawing.Color.Blue
        Me.lblNumCert.Location = New System.Drawing.Point(6, 17)
        Me.lblNumCert.Name = "lblNumCert"
        Me.lblNumCert.Size = New System.Drawing.Size(82, 13)
        Me.lblNumCert.TabIndex = 10
        Me.lblNumCert.Text = "CERTIFICATI"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(9, 134)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(316, 22)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "Invia Certificati INPS"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button6.Location = New System.Drawing.Point(9, 76)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(316, 30)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "Invia"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.Control
        Me.Button8.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Location = New System.Drawing.Point(690, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(170, 26)
        Me.Button8.TabIndex = 10
        Me.Button8.Text = "Esci"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnEsenzioniPatologia)
        Me.GroupBox3.Controls.Add(Me.btnEsenzioni)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(274, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(247, 94)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Gestione Esenzioni"
        '
        'btnEsenzioniPatologia
        '
        Me.btnEsenzioniPatologia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsenzioniPatologia.Location = New System.Drawing.Point(6, 58)
        Me.btnEsenzioniPatologia.Name = "btnEsenzioniPatologia"
        Me.btnEsenzioniPatologia.Size = New System.Drawing.Size(234, 34)
        Me.btnEsenzioniPatologia.TabIndex = 13
        Me.btnEsenzioniPatologia.Text = "Esenzioni per Patologia"
        Me.btnEsenzioniPatologia.UseVisualStyleBackColor = True
        '
        'btnEsenzioni
        '
        Me.btnEsenzioni.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsenzioni.Location = New System.Drawing.Point(6, 18)
        Me.btnEsenzioni.Name = "btnEsenzioni"
        Me.btnEsenzioni.Size = New System.Drawing.Size(234, 34)
        Me.btnEsenzioni.TabIndex = 12
        Me.btnEsenzioni.Text = "Esenzioni Reddito e Assolute"
        Me.btnEsenzioni.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnAnagrafica)
        Me.GroupBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(274, 102)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(247, 57)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gestione Anagrafica"
        '
        'btnAnagrafica
        '
        Me.btnAnagrafica.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnagrafica.Location = New System.Drawing.Point(7, 17)
        Me.btnAnagrafica.Name = "btnAnagrafica"
        Me.btnAnagrafica.Size = New System.Drawing.Size(233, 37)
        Me.btnAnagrafica.TabIndex = 14
        Me.btnAnagrafica.Text = "Visualizza Anagrafica"
        Me.btnAnagrafica.UseVisualStyleBackColor = True
        '
        'lblAttendere
        '
        Me.lblAttendere.AutoSize = True
        Me.lblAttendere.BackColor = System.Drawing.Color.White
        Me.lblAttendere.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttendere.ForeColor = System.Drawing.Color.Red
        Me.lblAttendere.Location = New System.Drawing.Point(62, 236)
        Me.lblAttendere.Name = "lblAttendere"
        Me.lblAttendere.Size = New System.Drawing.Size(0, 17)
        Me.lblAttendere.TabIndex = 14
        '
        'btnStampa
        '
        Me.btnStampa.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStampa.Location = New System.Drawing.Point(527, 4)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(98, 23)
        Me.btnStampa.TabIndex = 6
        Me.btnStampa.Text = "PROVE"
        Me.btnStampa.UseVisualStyleBackColor = True
        Me.btnStampa.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnCovid19)
        Me.GroupBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(274, 165)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(247, 57)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Gestione Test Sierologici Covid-19"
        '
        'btnCovid19
        '
        Me.btnCovid19.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCovid19.Location = New System.Drawing.Point(7, 17)
        Me.btnCovid19.Name = "btnCovid19"
        Me.btnCovid19.Size = New System.Drawing.Size(233, 37)
        Me.btnCovid19.TabIndex = 14
        Me.btnCovid19.Text = "Visualizza Dati"
        Me.btnCovid19.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(873, 588)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAttendere)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnStampa)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lstView)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Servizi telematici DordaLix"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
