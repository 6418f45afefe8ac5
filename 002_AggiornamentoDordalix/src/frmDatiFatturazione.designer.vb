<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatiFatturazione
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatiFatturazione))
        Me.cmdEsciFatt = New System.Windows.Forms.Button
        Me.cmdConfermaFatt = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtCF = New System.Windows.Forms.TextBox
        Me.lblcf = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtIVA = New System.Windows.Forms.TextBox
        Me.txtStudio = New System.Windows.Forms.TextBox
        Me.txtCellulare = New System.Windows.Forms.TextBox
        Me.txtAltro = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.chkNoIVA = New System.Windows.Forms.CheckBox
        Me.chkDichiara = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNominativoFatt = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtIndirizzoFatt = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtCapFattura = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCittaFattura = New System.Windows.Forms.TextBox
        Me.lblAspe = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdEsciFatt
        '
        Me.cmdEsciFatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEsciFatt.Location = New System.Drawing.Point(336, 555)
        Me.cmdEsciFatt.Name = "cmdEsciFatt"
        Me.cmdEsciFatt.Size = New System.Drawing.Size(134, 45)
        Me.cmdEsciFatt.TabIndex = 12
        Me.cmdEsciFatt.Text = "&Esci"
        Me.cmdEsciFatt.UseVisualStyleBackColor = True
        '
        'cmdConfermaFatt
        '
        Me.cmdConfermaFatt.Enabled = False
        Me.cmdConfermaFatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdConfermaFatt.Location = New System.Drawing.Point(164, 555)
        Me.cmdConfermaFatt.Name = "cmdConfermaFatt"
        Me.cmdConfermaFatt.Size = New System.Drawing.Size(134, 45)
        Me.cmdConfermaFatt.TabIndex = 13
        Me.cmdConfermaFatt.Text = "&Conferma"
        Me.cmdConfermaFatt.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Blue
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(577, 49)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Text = "Gentile Dottore, è necessario che ci confermiate alcuni dati anagrafici utili ai f" & _
            "ini amministrativi:"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCF
        '
        Me.txtCF.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCF.Location = New System.Drawing.Point(340, 205)
        Me.txtCF.MaxLength = 16
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Size = New System.Drawing.Size(280, 26)
        Me.txtCF.TabIndex = 16
        '
        'lblcf
        '
        Me.lblcf.AutoSize = True
        Me.lblcf.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcf.Location = New System.Drawing.Point(16, 205)
        Me.lblcf.Name = "lblcf"
        Me.lblcf.Size = New System.Drawing.Size(321, 18)
        Me.lblcf.TabIndex = 17
        Me.lblcf.Text = "Codice Fiscale (obbligatorio 16 caratteri):"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(268, 374)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 18)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Cellulare:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(144, 309)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(470, 18)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Numeri di Telefono/Reperibilità (indicare almeno un recapito):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(144, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(193, 18)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Partita IVA (11 caratteri):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(283, 332)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 18)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Studio:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(295, 415)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 18)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Altro:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 458)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(373, 18)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Indirizzo E-Mail (alternativo a quello DordaLix):"
        '
        'txtIVA
        '
        Me.txtIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIVA.Location = New System.Drawing.Point(339, 246)
        Me.txtIVA.MaxLength = 11
        Me.txtIVA.Name = "txtIVA"
        Me.txtIVA.Size = New System.Drawing.Size(280, 26)
        Me.txtIVA.TabIndex = 24
        '
        'txtStudio
        '
        Me.txtStudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStudio.Location = New System.Drawing.Point(339, 332)
        Me.txtStudio.MaxLength = 30
        Me.txtStudio.Name = "txtStudio"
        Me.txtStudio.Size = New System.Drawing.Size(280, 26)
        Me.txtStudio.TabIndex = 25
        '
        'txtCellulare
        '
        Me.txtCellulare.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCellulare.Location = New System.Drawing.Point(339, 374)
        Me.txtCellulare.MaxLength = 30
        Me.txtCellulare.Name = "txtCellulare"
        Me.txtCellulare.Size = New System.Drawing.Size(280, 26)
        Me.txtCellulare.TabIndex = 26
        '
        'txtAltro
        '
        Me.txtAltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAltro.Location = New System.Drawing.Point(340, 415)
        Me.txtAltro.MaxLength = 30
        Me.txtAltro.Name = "txtAltro"
        Me.txtAltro.Size = New System.Drawing.Size(280, 26)
        Me.txtAltro.TabIndex = 27
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(15, 479)
        Me.txtEmail.MaxLength = 255
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(604, 26)
        Me.txtEmail.TabIndex = 28
        '
        'chkNoIVA
        '
        Me.chkNoIVA.AutoSize = True
        Me.chkNoIVA.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoIVA.ForeColor = System.Drawing.Color.Red
        Me.chkNoIVA.Location = New System.Drawing.Point(401, 275)
        Me.chkNoIVA.Name = "chkNoIVA"
        Me.chkNoIVA.Size = New System.Drawing.Size(218, 22)
        Me.chkNoIVA.TabIndex = 29
        Me.chkNoIVA.Text = "Non in possesso di P.IVA"
        Me.chkNoIVA.UseVisualStyleBackColor = True
        '
        'chkDichiara
        '
        Me.chkDichiara.AutoSize = True
        Me.chkDichiara.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDichiara.ForeColor = System.Drawing.Color.Red
        Me.chkDichiara.Location = New System.Drawing.Point(15, 527)
        Me.chkDichiara.Name = "chkDichiara"
        Me.chkDichiara.Size = New System.Drawing.Size(426, 22)
        Me.chkDichiara.TabIndex = 30
        Me.chkDichiara.Text = "Il sottoscritto dichiara che i dati inseriti sono corretti."
        Me.chkDichiara.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(238, 18)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "Nominativo (Ragione Sociale):"
        '
        'txtNominativoFatt
        '
        Me.txtNominativoFatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNominativoFatt.Location = New System.Drawing.Point(253, 64)
        Me.txtNominativoFatt.MaxLength = 255
        Me.txtNominativoFatt.Name = "txtNominativoFatt"
        Me.txtNominativoFatt.Size = New System.Drawing.Size(367, 26)
        Me.txtNominativoFatt.TabIndex = 31
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(56, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(194, 18)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Indirizzo di Fatturazione:"
        '
        'txtIndirizzoFatt
        '
        Me.txtIndirizzoFatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndirizzoFatt.Location = New System.Drawing.Point(253, 104)
        Me.txtIndirizzoFatt.MaxLength = 255
        Me.txtIndirizzoFatt.Name = "txtIndirizzoFatt"
        Me.txtIndirizzoFatt.Size = New System.Drawing.Size(367, 26)
        Me.txtIndirizzoFatt.TabIndex = 33
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 149)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(142, 18)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Cap Fatturazione:"
        '
        'txtCapFattura
        '
        Me.txtCapFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCapFattura.Location = New System.Drawing.Point(157, 145)
        Me.txtCapFattura.MaxLength = 6
        Me.txtCapFattura.Name = "txtCapFattura"
        Me.txtCapFattura.Size = New System.Drawing.Size(93, 26)
        Me.txtCapFattura.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(261, 149)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(147, 18)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Città Fatturazione:"
        '
        'txtCittaFattura
        '
        Me.txtCittaFattura.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCittaFattura.Location = New System.Drawing.Point(411, 145)
        Me.txtCittaFattura.MaxLength = 255
        Me.txtCittaFattura.Name = "txtCittaFattura"
        Me.txtCittaFattura.Size = New System.Drawing.Size(209, 26)
        Me.txtCittaFattura.TabIndex = 37
        '
        'lblAspe
        '
        Me.lblAspe.AutoSize = True
        Me.lblAspe.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAspe.ForeColor = System.Drawing.Color.Red
        Me.lblAspe.Location = New System.Drawing.Point(12, 518)
        Me.lblAspe.Name = "lblAspe"
        Me.lblAspe.Size = New System.Drawing.Size(573, 31)
        Me.lblAspe.TabIndex = 39
        Me.lblAspe.Text = "ATTENDERE OPERAZIONE IN CORSO...."
        Me.lblAspe.Visible = False
        '
        'frmDatiFatturazione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 612)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAspe)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtCittaFattura)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCapFattura)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtIndirizzoFatt)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNominativoFatt)
        Me.Controls.Add(Me.chkDichiara)
        Me.Controls.Add(Me.chkNoIVA)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.txtAltro)
        Me.Controls.Add(Me.txtCellulare)
        Me.Controls.Add(Me.txtStudio)
        Me.Controls.Add(Me.txtIVA)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblcf)
        Me.Controls.Add(Me.txtCF)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cmdConfermaFatt)
        Me.Controls.Add(Me.cmdEsciFatt)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDatiFatturazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDatiFatturazione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdEsciFatt As System.Windows.Forms.Button
    Friend WithEvents cmdConfermaFatt As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCF As System.Windows.Forms.TextBox
    Friend WithEvents lblcf As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIVA As System.Windows.Forms.TextBox
    Friend WithEvents txtStudio As System.Windows.Forms.TextBox
    Friend WithEvents txtCellulare As System.Windows.Forms.TextBox
    Friend WithEvents txtAltro As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents chkNoIVA As System.Windows.Forms.CheckBox
    Friend WithEvents chkDichiara As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNominativoFatt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIndirizzoFatt As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCapFattura As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCittaFattura As System.Windows.Forms.TextBox
    Friend WithEvents lblAspe As System.Windows.Forms.Label
End Class
