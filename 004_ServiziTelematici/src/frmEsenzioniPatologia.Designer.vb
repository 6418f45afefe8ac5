<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEsenzioniPatologia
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
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.lstEsenzioniPatologia = New System.Windows.Forms.ListView()
        Me.colCognomeNome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colCodiceFiscale = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colEsenzione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colDescrizione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colInizio = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.colOperazione = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblAttendere = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.RadioButton()
        Me.btnAggiornamento = New System.Windows.Forms.RadioButton()
        Me.btnEsegui = New System.Windows.Forms.Button()
        Me.lblAvviso = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnEsci
        '
        Me.btnEsci.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Location = New System.Drawing.Point(12, 90)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(57, 31)
        Me.btnEsci.TabIndex = 8
        Me.btnEsci.Text = "E&sci"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'lstEsenzioniPatologia
        '
        Me.lstEsenzioniPatologia.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstEsenzioniPatologia.CheckBoxes = True
        Me.lstEsenzioniPatologia.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCognomeNome, Me.colCodiceFiscale, Me.colEsenzione, Me.colDescrizione, Me.colInizio, Me.colOperazione})
        Me.lstEsenzioniPatologia.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lstEsenzioniPatologia.FullRowSelect = True
        Me.lstEsenzioniPatologia.GridLines = True
        Me.lstEsenzioniPatologia.Location = New System.Drawing.Point(10, 129)
        Me.lstEsenzioniPatologia.MultiSelect = False
        Me.lstEsenzioniPatologia.Name = "lstEsenzioniPatologia"
        Me.lstEsenzioniPatologia.ShowGroups = False
        Me.lstEsenzioniPatologia.ShowItemToolTips = True
        Me.lstEsenzioniPatologia.Size = New System.Drawing.Size(967, 505)
        Me.lstEsenzioniPatologia.TabIndex = 9
        Me.lstEsenzioniPatologia.UseCompatibleStateImageBehavior = False
        Me.lstEsenzioniPatologia.View = System.Windows.Forms.View.Details
        '
        'colCognomeNome
        '
        Me.colCognomeNome.Text = "Cognome Nome"
        Me.colCognomeNome.Width = 192
        '
        'colCodiceFiscale
        '
        Me.colCodiceFiscale.Text = "Codice Fiscale"
        Me.colCodiceFiscale.Width = 154
        '
        'colEsenzione
        '
        Me.colEsenzione.Text = "Esenz."
        Me.colEsenzione.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colEsenzione.Width = 100
        '
        'colDescrizione
        '
        Me.colDescrizione.Text = "Descrizione"
        Me.colDescrizione.Width = 184
        '
        'colInizio
        '
        Me.colInizio.Text = "Inizio"
        Me.colInizio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.colInizio.Width = 91
        '
        'colOperazione
        '
        Me.colOperazione.Text = "Operazione da effettuare"
        Me.colOperazione.Width = 217
        '
        'lblAttendere
        '
        Me.lblAttendere.AutoSize = True
        Me.lblAttendere.BackColor = System.Drawing.Color.White
        Me.lblAttendere.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAttendere.ForeColor = System.Drawing.Color.Red
        Me.lblAttendere.Location = New System.Drawing.Point(191, 223)
        Me.lblAttendere.Name = "lblAttendere"
        Me.lblAttendere.Size = New System.Drawing.Size(0, 18)
        Me.lblAttendere.TabIndex = 20
        '
        'btnDelete
        '
        Me.btnDelete.AutoSize = True
        Me.btnDelete.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Location = New System.Drawing.Point(10, 58)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(126, 22)
        Me.btnDelete.TabIndex = 22
        Me.btnDelete.Text = "da Eliminare"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAggiornamento
        '
        Me.btnAggiornamento.AutoSize = True
        Me.btnAggiornamento.Checked = True
        Me.btnAggiornamento.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiornamento.Location = New System.Drawing.Point(10, 20)
        Me.btnAggiornamento.Name = "btnAggiornamento"
        Me.btnAggiornamento.Size = New System.Drawing.Size(152, 22)
        Me.btnAggiornamento.TabIndex = 21
        Me.btnAggiornamento.TabStop = True
        Me.btnAggiornamento.Text = "Aggiornamento"
        Me.btnAggiornamento.UseVisualStyleBackColor = True
        '
        'btnEsegui
        '
        Me.btnEsegui.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsegui.Location = New System.Drawing.Point(169, 90)
        Me.btnEsegui.Name = "btnEsegui"
        Me.btnEsegui.Size = New System.Drawing.Size(151, 31)
        Me.btnEsegui.TabIndex = 23
        Me.btnEsegui.Text = "&Esegui le operazioni"
        Me.btnEsegui.UseVisualStyleBackColor = True
        '
        'lblAvviso
        '
        Me.lblAvviso.AutoSize = True
        Me.lblAvviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvviso.ForeColor = System.Drawing.Color.Red
        Me.lblAvviso.Location = New System.Drawing.Point(162, 5)
        Me.lblAvviso.Name = "lblAvviso"
        Me.lblAvviso.Size = New System.Drawing.Size(11, 15)
        Me.lblAvviso.TabIndex = 25
        Me.lblAvviso.Text = "."
        '
        'frmEsenzioniPatologia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAvviso)
        Me.Controls.Add(Me.btnEsegui)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAggiornamento)
        Me.Controls.Add(Me.lblAttendere)
        Me.Controls.Add(Me.lstEsenzioniPatologia)
        Me.Controls.Add(Me.btnEsci)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmEsenzioniPatologia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione Esenzioni per Patologia"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents lstEsenzioniPatologia As System.Windows.Forms.ListView
    Friend WithEvents colCognomeNome As System.Windows.Forms.ColumnHeader
    Friend WithEvents colCodiceFiscale As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEsenzione As System.Windows.Forms.ColumnHeader
    Friend WithEvents colInizio As System.Windows.Forms.ColumnHeader
    Friend WithEvents colOperazione As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescrizione As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblAttendere As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.RadioButton
    Friend WithEvents btnAggiornamento As System.Windows.Forms.RadioButton
    Friend WithEvents btnEsegui As System.Windows.Forms.Button
    Friend WithEvents lblAvviso As System.Windows.Forms.Label
End Class
