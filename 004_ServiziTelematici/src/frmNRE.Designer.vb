<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNRE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNRE))
        Me.grbPeriodo = New System.Windows.Forms.GroupBox()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.btnCerca = New System.Windows.Forms.Button()
        Me.grbTipoPresc = New System.Windows.Forms.GroupBox()
        Me.rbtPrestazioni = New System.Windows.Forms.RadioButton()
        Me.rbtFarmaci = New System.Windows.Forms.RadioButton()
        Me.txtCF = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NreAl = New System.Windows.Forms.DateTimePicker()
        Me.NreDal = New System.Windows.Forms.DateTimePicker()
        Me.lstNRE = New System.Windows.Forms.ListView()
        Me.NRE = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SAC = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Data = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CFAss = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Tipo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CFMedico = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblAttendere = New System.Windows.Forms.Label()
        Me.grbPeriodo.SuspendLayout()
        Me.grbTipoPresc.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbPeriodo
        '
        Me.grbPeriodo.Controls.Add(Me.btnEsci)
        Me.grbPeriodo.Controls.Add(Me.btnCerca)
        Me.grbPeriodo.Controls.Add(Me.grbTipoPresc)
        Me.grbPeriodo.Controls.Add(Me.txtCF)
        Me.grbPeriodo.Controls.Add(Me.Label3)
        Me.grbPeriodo.Controls.Add(Me.Label2)
        Me.grbPeriodo.Controls.Add(Me.Label1)
        Me.grbPeriodo.Controls.Add(Me.NreAl)
        Me.grbPeriodo.Controls.Add(Me.NreDal)
        Me.grbPeriodo.ForeColor = System.Drawing.Color.Blue
        Me.grbPeriodo.Location = New System.Drawing.Point(3, 4)
        Me.grbPeriodo.Name = "grbPeriodo"
        Me.grbPeriodo.Size = New System.Drawing.Size(955, 59)
        Me.grbPeriodo.TabIndex = 2
        Me.grbPeriodo.TabStop = False
        Me.grbPeriodo.Text = "Filtri di Ricerca"
        '
        'btnEsci
        '
        Me.btnEsci.BackColor = System.Drawing.SystemColors.Control
        Me.btnEsci.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.ForeColor = System.Drawing.Color.Blue
        Me.btnEsci.Location = New System.Drawing.Point(890, 16)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(58, 37)
        Me.btnEsci.TabIndex = 13
        Me.btnEsci.Text = "Esci"
        Me.btnEsci.UseVisualStyleBackColor = False
        '
        'btnCerca
        '
        Me.btnCerca.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerca.BackgroundImage = Global.ServiziTelematici.My.Resources.Resources.nre
        Me.btnCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerca.ForeColor = System.Drawing.Color.Blue
        Me.btnCerca.Location = New System.Drawing.Point(743, 16)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCerca.Size = New System.Drawing.Size(141, 39)
        Me.btnCerca.TabIndex = 12
        Me.btnCerca.Text = "Cerca"
        Me.btnCerca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCerca.UseVisualStyleBackColor = False
        '
        'grbTipoPresc
        '
        Me.grbTipoPresc.Controls.Add(Me.rbtPrestazioni)
        Me.grbTipoPresc.Controls.Add(Me.rbtFarmaci)
        Me.grbTipoPresc.ForeColor = System.Drawing.Color.Blue
        Me.grbTipoPresc.Location = New System.Drawing.Point(431, 11)
        Me.grbTipoPresc.Name = "grbTipoPresc"
        Me.grbTipoPresc.Size = New System.Drawing.Size(155, 42)
        Me.grbTipoPresc.TabIndex = 8
        Me.grbTipoPresc.TabStop = False
        Me.grbTipoPresc.Text = "Tipo Prescrizione"
        '
        'rbtPrestazioni
        '
        Me.rbtPrestazioni.AutoSize = True
        Me.rbtPrestazioni.Location = New System.Drawing.Point(74, 19)
        Me.rbtPrestazioni.Name = "rbtPrestazioni"
        Me.rbtPrestazioni.Size = New System.Drawing.Size(76, 17)
        Me.rbtPrestazioni.TabIndex = 1
        Me.rbtPrestazioni.Text = "Prestazioni"
        Me.rbtPrestazioni.UseVisualStyleBackColor = True
        '
        'rbtFarmaci
        '
        Me.rbtFarmaci.AutoSize = True
        Me.rbtFarmaci.Checked = True
        Me.rbtFarmaci.Location = New System.Drawing.Point(6, 20)
        Me.rbtFarmaci.Name = "rbtFarmaci"
        Me.rbtFarmaci.Size = New System.Drawing.Size(62, 17)
        Me.rbtFarmaci.TabIndex = 0
        Me.rbtFarmaci.TabStop = True
        Me.rbtFarmaci.Text = "Farmaci"
        Me.rbtFarmaci.UseVisualStyleBackColor = True
        '
        'txtCF
        '
        Me.txtCF.Location = New System.Drawing.Point(226, 33)
        Me.txtCF.MaxLength = 16
        Me.txtCF.Name = "txtCF"
        Me.txtCF.Size = New System.Drawing.Size(195, 20)
        Me.txtCF.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(229, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Codice Fiscale Assistito"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(120, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Dal"
        '
        'NreAl
        '
        Me.NreAl.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.NreAl.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.NreAl.Location = New System.Drawing.Point(117, 33)
        Me.NreAl.Name = "NreAl"
        Me.NreAl.Size = New System.Drawing.Size(97, 20)
        Me.NreAl.TabIndex = 3
        '
        'NreDal
        '
        Me.NreDal.CalendarForeColor = System.Drawing.Color.Black
        Me.NreDal.CalendarTitleForeColor = System.Drawing.Color.Black
        Me.NreDal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NreDal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.NreDal.Location = New System.Drawing.Point(6, 33)
        Me.NreDal.Name = "NreDal"
        Me.NreDal.Size = New System.Drawing.Size(97, 20)
        Me.NreDal.TabIndex = 2
        '
        'lstNRE
        '
        Me.lstNRE.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NRE, Me.SAC, Me.Data, Me.CFAss, Me.Tipo, Me.CFMedico})
        Me.lstNRE.FullRowSelect = True
        Me.lstNRE.GridLines = True
        Me.lstNRE.Location = New System.Drawing.Point(2, 69)
        Me.lstNRE.Name = "lstNRE"
        Me.lstNRE.Size = New System.Drawing.Size(955, 489)
        Me.lstNRE.TabIndex = 3
        Me.lstNRE.UseCompatibleStateImageBehavior = False
        Me.lstNRE.View = System.Windows.Forms.View.Details
        '
        'NRE
        '
        Me.NRE.Text = "Ricetta Elettronica"
        Me.NRE.Width = 147
        '
        'SAC
        '
        Me.SAC.Text = "Protocollo SAC"
        Me.SAC.Width = 213
        '
        'Data
        '
        Me.Data.Text = "Data"
        Me.Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Data.Width = 118
        '
        'CFAss
        '
        Me.CFAss.Text = "CF Assistito"
        Me.CFAss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CFAss.Width = 147
        '
        'Tipo
        '
        Me.Tipo.Text = "Tipo Presc."
        Me.Tipo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Tipo.Width = 72
        '
        'CFMedico
        '
        Me.CFMedico.Text = "CF Medico"
        Me.CFMedico.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CFMedico.Width = 218
        '
        'lblAttendere
        '
        Me.lblAttendere.AutoSize = True
        Me.lblAttendere.BackColor = System.Drawing.Color.White
        Me.lblAttendere.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttendere.ForeColor = System.Drawing.Color.Red
        Me.lblAttendere.Location = New System.Drawing.Point(123, 227)
        Me.lblAttendere.Name = "lblAttendere"
        Me.lblAttendere.Size = New System.Drawing.Size(0, 17)
        Me.lblAttendere.TabIndex = 15
        '
        'frmNRE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAttendere)
        Me.Controls.Add(Me.lstNRE)
        Me.Controls.Add(Me.grbPeriodo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNRE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LISTA NRE (NUMERO RICETTA ELETTRONICA)"
        Me.grbPeriodo.ResumeLayout(False)
        Me.grbPeriodo.PerformLayout()
        Me.grbTipoPresc.ResumeLayout(False)
        Me.grbTipoPresc.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grbPeriodo As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NreAl As System.Windows.Forms.DateTimePicker
    Friend WithEvents NreDal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtCF As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grbTipoPresc As System.Windows.Forms.GroupBox
    Friend WithEvents rbtPrestazioni As System.Windows.Forms.RadioButton
    Friend WithEvents rbtFarmaci As System.Windows.Forms.RadioButton
    Friend WithEvents btnCerca As System.Windows.Forms.Button
    Friend WithEvents lstNRE As System.Windows.Forms.ListView
    Friend WithEvents NRE As System.Windows.Forms.ColumnHeader
    Friend WithEvents Data As System.Windows.Forms.ColumnHeader
    Friend WithEvents CFAss As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tipo As System.Windows.Forms.ColumnHeader
    Friend WithEvents CFMedico As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents SAC As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAttendere As System.Windows.Forms.Label
End Class
