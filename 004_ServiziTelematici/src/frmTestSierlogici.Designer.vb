<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestSierlogici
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
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.lstViewTestSierologici = New System.Windows.Forms.ListView()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.btnEsci = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.pnlInsert = New System.Windows.Forms.Panel()
        Me.pnlPositivo = New System.Windows.Forms.Panel()
        Me.rbtIGGIGM = New System.Windows.Forms.RadioButton()
        Me.rbtIGM = New System.Windows.Forms.RadioButton()
        Me.rbtIGG = New System.Windows.Forms.RadioButton()
        Me.btnCancellaTest = New System.Windows.Forms.Button()
        Me.btnModificaEsito = New System.Windows.Forms.Button()
        Me.rbtRifiuta = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rbtPositivo = New System.Windows.Forms.RadioButton()
        Me.rbtNegativo = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAnnulla = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.dtaInsert = New System.Windows.Forms.DateTimePicker()
        Me.lblNominativo = New System.Windows.Forms.Label()
        Me.pnlBottoni = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtaDataA = New System.Windows.Forms.DateTimePicker()
        Me.dtaDataDA = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnListaPersonaleIstruzione = New System.Windows.Forms.Button()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.pnlFuoriElenco = New System.Windows.Forms.Panel()
        Me.rtbStampaCertificato = New System.Windows.Forms.RichTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCerca = New System.Windows.Forms.TextBox()
        Me.lstPazientiFuoriElenco = New System.Windows.Forms.ListView()
        Me.Cognome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Nome = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CodiceFiscale = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Eta = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DataNascita = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Sesso = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Telefono = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Indirizzo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblCerca = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.pnlInsert.SuspendLayout()
        Me.pnlPositivo.SuspendLayout()
        Me.pnlBottoni.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlFuoriElenco.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstViewTestSierologici
        '
        Me.lstViewTestSierologici.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstViewTestSierologici.FullRowSelect = True
        Me.lstViewTestSierologici.GridLines = True
        Me.lstViewTestSierologici.Location = New System.Drawing.Point(6, 103)
        Me.lstViewTestSierologici.MultiSelect = False
        Me.lstViewTestSierologici.Name = "lstViewTestSierologici"
        Me.lstViewTestSierologici.ShowGroups = False
        Me.lstViewTestSierologici.Size = New System.Drawing.Size(971, 505)
        Me.lstViewTestSierologici.TabIndex = 11
        Me.lstViewTestSierologici.UseCompatibleStateImageBehavior = False
        Me.lstViewTestSierologici.View = System.Windows.Forms.View.Details
        '
        'lblNumero
        '
        Me.lblNumero.AutoSize = True
        Me.lblNumero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumero.ForeColor = System.Drawing.Color.Blue
        Me.lblNumero.Location = New System.Drawing.Point(9, 615)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(112, 16)
        Me.lblNumero.TabIndex = 12
        Me.lblNumero.Text = ".........................."
        '
        'btnEsci
        '
        Me.btnEsci.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsci.Location = New System.Drawing.Point(891, 611)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(88, 26)
        Me.btnEsci.TabIndex = 13
        Me.btnEsci.Text = "ESCI"
        Me.btnEsci.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Red
        Me.lblInfo.Location = New System.Drawing.Point(10, 77)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(112, 16)
        Me.lblInfo.TabIndex = 14
        Me.lblInfo.Text = ".........................."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlInsert
        '
        Me.pnlInsert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInsert.Controls.Add(Me.pnlPositivo)
        Me.pnlInsert.Controls.Add(Me.btnCancellaTest)
        Me.pnlInsert.Controls.Add(Me.btnModificaEsito)
        Me.pnlInsert.Controls.Add(Me.rbtRifiuta)
        Me.pnlInsert.Controls.Add(Me.Label5)
        Me.pnlInsert.Controls.Add(Me.rbtPositivo)
        Me.pnlInsert.Controls.Add(Me.rbtNegativo)
        Me.pnlInsert.Controls.Add(Me.Label4)
        Me.pnlInsert.Controls.Add(Me.Label1)
        Me.pnlInsert.Controls.Add(Me.btnAnnulla)
        Me.pnlInsert.Controls.Add(Me.btnInsert)
        Me.pnlInsert.Controls.Add(Me.dtaInsert)
        Me.pnlInsert.Controls.Add(Me.lblNominativo)
        Me.pnlInsert.Location = New System.Drawing.Point(235, 208)
        Me.pnlInsert.Name = "pnlInsert"
        Me.pnlInsert.Size = New System.Drawing.Size(487, 235)
        Me.pnlInsert.TabIndex = 16
        Me.pnlInsert.Visible = False
        '
        'pnlPositivo
        '
        Me.pnlPositivo.Controls.Add(Me.rbtIGGIGM)
        Me.pnlPositivo.Controls.Add(Me.rbtIGM)
        Me.pnlPositivo.Controls.Add(Me.rbtIGG)
        Me.pnlPositivo.Location = New System.Drawing.Point(168, 117)
        Me.pnlPositivo.Name = "pnlPositivo"
        Me.pnlPositivo.Size = New System.Drawing.Size(222, 31)
        Me.pnlPositivo.TabIndex = 12
        Me.pnlPositivo.Visible = False
        '
        'rbtIGGIGM
        '
        Me.rbtIGGIGM.AutoSize = True
        Me.rbtIGGIGM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtIGGIGM.Location = New System.Drawing.Point(123, 6)
        Me.rbtIGGIGM.Name = "rbtIGGIGM"
        Me.rbtIGGIGM.Size = New System.Drawing.Size(95, 20)
        Me.rbtIGGIGM.TabIndex = 10
        Me.rbtIGGIGM.Text = "IGG + IGM"
        Me.rbtIGGIGM.UseVisualStyleBackColor = True
        '
        'rbtIGM
        '
        Me.rbtIGM.AutoSize = True
        Me.rbtIGM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtIGM.Location = New System.Drawing.Point(64, 6)
        Me.rbtIGM.Name = "rbtIGM"
        Me.rbtIGM.Size = New System.Drawing.Size(53, 20)
        Me.rbtIGM.TabIndex = 9
        Me.rbtIGM.Text = "IGM"
        Me.rbtIGM.UseVisualStyleBackColor = True
        '
        'rbtIGG
        '
        Me.rbtIGG.AutoSize = True
        Me.rbtIGG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtIGG.Location = New System.Drawing.Point(6, 5)
        Me.rbtIGG.Name = "rbtIGG"
        Me.rbtIGG.Size = New System.Drawing.Size(52, 20)
        Me.rbtIGG.TabIndex = 8
        Me.rbtIGG.Text = "IGG"
        Me.rbtIGG.UseVisualStyleBackColor = True
        '
        'btnCancellaTest
        '
        Me.btnCancellaTest.Location = New System.Drawing.Point(165, 191)
        Me.btnCancellaTest.Name = "btnCancellaTest"
        Me.btnCancellaTest.Size = New System.Drawing.Size(147, 35)
        Me.btnCancellaTest.TabIndex = 11
        Me.btnCancellaTest.Text = "CANCELLA TEST"
        Me.btnCancellaTest.UseVisualStyleBackColor = True
        Me.btnCancellaTest.Visible = False
        '
        'btnModificaEsito
        '
        Me.btnModificaEsito.Location = New System.Drawing.Point(7, 191)
        Me.btnModificaEsito.Name = "btnModificaEsito"
        Me.btnModificaEsito.Size = New System.Drawing.Size(147, 35)
        Me.btnModificaEsito.TabIndex = 10
        Me.btnModificaEsito.Text = "MODIFICA ESITO"
        Me.btnModificaEsito.UseVisualStyleBackColor = True
        Me.btnModificaEsito.Visible = False
        '
        'rbtRifiuta
        '
        Me.rbtRifiuta.AutoSize = True
        Me.rbtRifiuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtRifiuta.Location = New System.Drawing.Point(358, 93)
        Me.rbtRifiuta.Name = "rbtRifiuta"
        Me.rbtRifiuta.Size = New System.Drawing.Size(85, 20)
        Me.rbtRifiuta.TabIndex = 9
        Me.rbtRifiuta.Text = "RIFIUTA"
        Me.rbtRifiuta.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(8, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(473, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "il referto del test inserito sarà registrato nella funzione vaccinazioni."
        '
        'rbtPositivo
        '
        Me.rbtPositivo.AutoSize = True
        Me.rbtPositivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtPositivo.Location = New System.Drawing.Point(233, 93)
        Me.rbtPositivo.Name = "rbtPositivo"
        Me.rbtPositivo.Size = New System.Drawing.Size(96, 20)
        Me.rbtPositivo.TabIndex = 7
        Me.rbtPositivo.Text = "POSITIVO"
        Me.rbtPositivo.UseVisualStyleBackColor = True
        '
        'rbtNegativo
        '
        Me.rbtNegativo.AutoSize = True
        Me.rbtNegativo.Checked = True
        Me.rbtNegativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtNegativo.Location = New System.Drawing.Point(101, 93)
        Me.rbtNegativo.Name = "rbtNegativo"
        Me.rbtNegativo.Size = New System.Drawing.Size(103, 20)
        Me.rbtNegativo.TabIndex = 6
        Me.rbtNegativo.TabStop = True
        Me.rbtNegativo.Text = "NEGATIVO"
        Me.rbtNegativo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Esito test:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(240, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Data inserimento test sierologico:"
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Location = New System.Drawing.Point(324, 191)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(147, 35)
        Me.btnAnnulla.TabIndex = 3
        Me.btnAnnulla.Text = "ANNULLA"
        Me.btnAnnulla.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(63, 191)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(147, 35)
        Me.btnInsert.TabIndex = 2
        Me.btnInsert.Text = "CONFERMA"
        Me.btnInsert.UseVisualStyleBackColor = True
        '
        'dtaInsert
        '
        Me.dtaInsert.Location = New System.Drawing.Point(254, 56)
        Me.dtaInsert.Name = "dtaInsert"
        Me.dtaInsert.Size = New System.Drawing.Size(189, 20)
        Me.dtaInsert.TabIndex = 1
        '
        'lblNominativo
        '
        Me.lblNominativo.AutoSize = True
        Me.lblNominativo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNominativo.ForeColor = System.Drawing.Color.Blue
        Me.lblNominativo.Location = New System.Drawing.Point(10, 14)
        Me.lblNominativo.Name = "lblNominativo"
        Me.lblNominativo.Size = New System.Drawing.Size(0, 20)
        Me.lblNominativo.TabIndex = 0
        '
        'pnlBottoni
        '
        Me.pnlBottoni.Controls.Add(Me.Button2)
        Me.pnlBottoni.Controls.Add(Me.Panel1)
        Me.pnlBottoni.Controls.Add(Me.btnListaPersonaleIstruzione)
        Me.pnlBottoni.Location = New System.Drawing.Point(6, 7)
        Me.pnlBottoni.Name = "pnlBottoni"
        Me.pnlBottoni.Size = New System.Drawing.Size(966, 61)
        Me.pnlBottoni.TabIndex = 17
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(200, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(187, 49)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "PAZIENTE FUORI ELENCO"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.dtaDataA)
        Me.Panel1.Controls.Add(Me.dtaDataDA)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(393, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(571, 61)
        Me.Panel1.TabIndex = 22
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(146, 49)
        Me.Button3.TabIndex = 28
        Me.Button3.Text = "ELENCO RIFIUTATI"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(285, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Data DA:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(296, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 16)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Data A:"
        '
        'dtaDataA
        '
        Me.dtaDataA.Location = New System.Drawing.Point(361, 35)
        Me.dtaDataA.Name = "dtaDataA"
        Me.dtaDataA.Size = New System.Drawing.Size(200, 20)
        Me.dtaDataA.TabIndex = 24
        '
        'dtaDataDA
        '
        Me.dtaDataDA.Location = New System.Drawing.Point(361, 6)
        Me.dtaDataDA.Name = "dtaDataDA"
        Me.dtaDataDA.Size = New System.Drawing.Size(200, 20)
        Me.dtaDataDA.TabIndex = 23
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(155, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(129, 49)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "ELENCO TEST SIEROLOGICI"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnListaPersonaleIstruzione
        '
        Me.btnListaPersonaleIstruzione.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnListaPersonaleIstruzione.Location = New System.Drawing.Point(7, 5)
        Me.btnListaPersonaleIstruzione.Name = "btnListaPersonaleIstruzione"
        Me.btnListaPersonaleIstruzione.Size = New System.Drawing.Size(187, 49)
        Me.btnListaPersonaleIstruzione.TabIndex = 16
        Me.btnListaPersonaleIstruzione.Text = "ELENCO PERSONALE ISTRUZIONE"
        Me.btnListaPersonaleIstruzione.UseVisualStyleBackColor = True
        '
        'btnSalva
        '
        Me.btnSalva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Location = New System.Drawing.Point(707, 611)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(174, 26)
        Me.btnSalva.TabIndex = 18
        Me.btnSalva.Text = "SALVA LISTA IN XLS"
        Me.btnSalva.UseVisualStyleBackColor = True
        '
        'pnlFuoriElenco
        '
        Me.pnlFuoriElenco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlFuoriElenco.Controls.Add(Me.rtbStampaCertificato)
        Me.pnlFuoriElenco.Controls.Add(Me.Label6)
        Me.pnlFuoriElenco.Controls.Add(Me.txtCerca)
        Me.pnlFuoriElenco.Controls.Add(Me.lstPazientiFuoriElenco)
        Me.pnlFuoriElenco.Controls.Add(Me.lblCerca)
        Me.pnlFuoriElenco.Controls.Add(Me.Button4)
        Me.pnlFuoriElenco.Location = New System.Drawing.Point(6, 103)
        Me.pnlFuoriElenco.Name = "pnlFuoriElenco"
        Me.pnlFuoriElenco.Size = New System.Drawing.Size(969, 534)
        Me.pnlFuoriElenco.TabIndex = 19
        Me.pnlFuoriElenco.Visible = False
        '
        'rtbStampaCertificato
        '
        Me.rtbStampaCertificato.Location = New System.Drawing.Point(750, 485)
        Me.rtbStampaCertificato.Name = "rtbStampaCertificato"
        Me.rtbStampaCertificato.Size = New System.Drawing.Size(44, 35)
        Me.rtbStampaCertificato.TabIndex = 20
        Me.rtbStampaCertificato.Text = ""
        Me.rtbStampaCertificato.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(32, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(716, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "PER AGGIUNGERE IL TEST SIEROLOGICO CLICCARE DUE VOLTE SUL NOMINATIVO DEL PAZIENTE"
        '
        'txtCerca
        '
        Me.txtCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCerca.Location = New System.Drawing.Point(275, 10)
        Me.txtCerca.Name = "txtCerca"
        Me.txtCerca.Size = New System.Drawing.Size(669, 22)
        Me.txtCerca.TabIndex = 13
        '
        'lstPazientiFuoriElenco
        '
        Me.lstPazientiFuoriElenco.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lstPazientiFuoriElenco.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Cognome, Me.Nome, Me.CodiceFiscale, Me.Eta, Me.DataNascita, Me.Sesso, Me.Telefono, Me.Indirizzo})
        Me.lstPazientiFuoriElenco.FullRowSelect = True
        Me.lstPazientiFuoriElenco.GridLines = True
        Me.lstPazientiFuoriElenco.Location = New System.Drawing.Point(11, 73)
        Me.lstPazientiFuoriElenco.MultiSelect = False
        Me.lstPazientiFuoriElenco.Name = "lstPazientiFuoriElenco"
        Me.lstPazientiFuoriElenco.ShowGroups = False
        Me.lstPazientiFuoriElenco.Size = New System.Drawing.Size(935, 402)
        Me.lstPazientiFuoriElenco.TabIndex = 12
        Me.lstPazientiFuoriElenco.UseCompatibleStateImageBehavior = False
        Me.lstPazientiFuoriElenco.View = System.Windows.Forms.View.Details
        '
        'Cognome
        '
        Me.Cognome.Text = "Cognome"
        Me.Cognome.Width = 150
        '
        'Nome
        '
        Me.Nome.Text = "Nome"
        Me.Nome.Width = 150
        '
        'CodiceFiscale
        '
        Me.CodiceFiscale.Text = "Codice Fiscale"
        Me.CodiceFiscale.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CodiceFiscale.Width = 120
        '
        'Eta
        '
        Me.Eta.Text = "Età"
        Me.Eta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Eta.Width = 80
        '
        'DataNascita
        '
        Me.DataNascita.Text = "Data Nascita"
        Me.DataNascita.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.DataNascita.Width = 80
        '
        'Sesso
        '
        Me.Sesso.Text = "Sesso"
        Me.Sesso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Sesso.Width = 45
        '
        'Telefono
        '
        Me.Telefono.Text = "Telefono"
        Me.Telefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Telefono.Width = 80
        '
        'Indirizzo
        '
        Me.Indirizzo.Text = "Indirizzo"
        Me.Indirizzo.Width = 195
        '
        'lblCerca
        '
        Me.lblCerca.AutoSize = True
        Me.lblCerca.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCerca.Location = New System.Drawing.Point(8, 10)
        Me.lblCerca.Name = "lblCerca"
        Me.lblCerca.Size = New System.Drawing.Size(261, 16)
        Me.lblCerca.TabIndex = 4
        Me.lblCerca.Text = "Cerca Paziente (Cognome,Nome,CF)"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(800, 485)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(147, 35)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "ANNULLA"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'frmTestSierlogici
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlInsert)
        Me.Controls.Add(Me.pnlFuoriElenco)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.pnlBottoni)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.lblNumero)
        Me.Controls.Add(Me.lstViewTestSierologici)
        Me.Name = "frmTestSierlogici"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Sierlogici"
        Me.pnlInsert.ResumeLayout(False)
        Me.pnlInsert.PerformLayout()
        Me.pnlPositivo.ResumeLayout(False)
        Me.pnlPositivo.PerformLayout()
        Me.pnlBottoni.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlFuoriElenco.ResumeLayout(False)
        Me.pnlFuoriElenco.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstViewTestSierologici As System.Windows.Forms.ListView
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents btnEsci As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents pnlInsert As System.Windows.Forms.Panel
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents dtaInsert As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNominativo As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlBottoni As System.Windows.Forms.Panel
    Friend WithEvents btnListaPersonaleIstruzione As System.Windows.Forms.Button
    Friend WithEvents btnSalva As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtaDataA As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtaDataDA As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtPositivo As System.Windows.Forms.RadioButton
    Friend WithEvents rbtNegativo As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rbtRifiuta As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents pnlFuoriElenco As System.Windows.Forms.Panel
    Friend WithEvents lblCerca As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents lstPazientiFuoriElenco As System.Windows.Forms.ListView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCerca As System.Windows.Forms.TextBox
    Friend WithEvents Cognome As System.Windows.Forms.ColumnHeader
    Friend WithEvents Nome As System.Windows.Forms.ColumnHeader
    Friend WithEvents CodiceFiscale As System.Windows.Forms.ColumnHeader
    Friend WithEvents Eta As System.Windows.Forms.ColumnHeader
    Friend WithEvents DataNascita As System.Windows.Forms.ColumnHeader
    Friend WithEvents Sesso As System.Windows.Forms.ColumnHeader
    Friend WithEvents Telefono As System.Windows.Forms.ColumnHeader
    Friend WithEvents Indirizzo As System.Windows.Forms.ColumnHeader
    Friend WithEvents rtbStampaCertificato As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCancellaTest As System.Windows.Forms.Button
    Friend WithEvents btnModificaEsito As System.Windows.Forms.Button
    Friend WithEvents pnlPositivo As System.Windows.Forms.Panel
    Friend WithEvents rbtIGGIGM As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIGM As System.Windows.Forms.RadioButton
    Friend WithEvents rbtIGG As System.Windows.Forms.RadioButton
End Class
