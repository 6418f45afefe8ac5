' Shows a patient's data and growth-curve chart, and prints them. The constructor builds the form,
' loads the patient identified by indir.MyID into the labels, then applies default values and
' shows the Standard series. The print button creates a landscape PrintDocument whose page handler
' draws a text header and then the chart. Any exception shows its message and then ends the whole
' application through the End statement.
Imports System.IO
Imports System.Drawing.Printing
Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    Dim printPreviewDialog1 As New PrintPreviewDialog()
    Private WithEvents printDocument1 As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Carico la Pagina
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()

        ' Chiamata richiesta da Progettazione 
        Try
            InitializeComponent()
            RidimensionaForm(Me, 100, True)
            ' The order of calls matters: createData runs first, then the patient is loaded, and
            ' only after defaults are set is VediValori called with Standard.
            Me.createData()
            Call caricaDatiPaziente() 'carico i dati paziente caricati per la ricerca            
            Call SettaValoriDefault()
            Call VediValori(Standard)
            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Carico i dati del Paziente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub caricaDatiPaziente()
        Dim DataNascita As DateTime
        Dim etaPaziente As Integer
        Dim indirizzoPaziente As String
        Dim pazCognome As String
        Dim pazSesso As String
        Dim aa, mm, gg As Integer
        Dim sqlpaz As SqlClient.SqlCommand
        Dim sqlMyRead As SqlClient.SqlDataReader
        Try
            'cerco se il paziente è già presente in anagrafica dei pazienti
            pazCognome = ""
            indirizzoPaziente = ""
            pazSesso = ""
            sqlpaz = New SqlClient.SqlCommand("SELECT * FROM [Anagrafica Pazienti] WHERE Codice=@Codice", sqlconnDB)
            ' Apostrophes are stripped from the ID before it is passed as a parameter; the same
            ' stripped value is printed in the header.
            sqlpaz.Parameters.AddWithValue("@Codice", Replace(indir.MyID, "'", ""))
            sqlMyRead = sqlpaz.ExecuteReader()
            ' If several rows match, the last row's values win. If none match, the labels get
            ' empty text, the age stays 0 and the birth date keeps its default DateTime value.
            Do While sqlMyRead.Read
                pazCognome = sqlMyRead("Cognome") & " " & sqlMyRead("Nome")
                indirizzoPaziente = sqlMyRead("Indirizzo")
                DataNascita = sqlMyRead("Datanascita")
                etaPaziente = sqlMyRead("Età")
                pazSesso = sqlMyRead("Sesso")
            Loop
            sqlMyRead.Close()
            sqlMyRead = Nothing
            lblPaziente.Text = UCase(pazCognome)
            lblIndirizzo.Text = UCase(indirizzoPaziente)
            lblDataNascita.Text = UCase(DataNascita)
            ' An age of 0 to 16 takes the pediatric path. For example, aa=3, mm=2, gg=5 gives
            ' "3a,2m,5g". An age of 17 just shows "17".
            If etaPaziente <= 16 Then
                Call GestioneEtaPediatri(DataNascita, Date.Today, aa, mm, gg)
                lblEta.Text = CStr(aa) & "a," & CStr(mm) & "m," & CStr(gg) & "g"
            Else
                lblEta.Text = etaPaziente
            End If

            lblSesso.Text = UCase(pazSesso)

        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try


    End Sub
    Private Sub ReadDocument()
        Try

            ' Reads all of c:\hotfix.txt into documentContents. FileMode.Open throws if the file
            ' is absent, which leads to the message and End.
            Dim nomeFile As String = "hotfix.txt"
            Dim dirLocaHotFixl As String = "c:\"
            printDocument1.DocumentName = nomeFile
            ' Read the contents of the document into a string.
            Using fsInput As New FileStream(dirLocaHotFixl & nomeFile,
                                            FileMode.Open)
                Using srInput As New StreamReader(fsInput)
                    Me.documentContents = srInput.ReadToEnd()
                End Using
            End Using

            Me.stringToPrint = Me.documentContents
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub



    Private Sub pd_PrintPage(sender As Object, ev As Printing.PrintPageEventArgs)
        Try
            Dim b As Rectangle

            Dim font12 As Font = New Font("Arial", 10)
            ' The chart is drawn into a 1150×700 area starting at y=100, below the header lines
            ' drawn at y=10, 30 and 80.
            b = New Rectangle(10, 100, 1150, 700)
            ev.Graphics.DrawString("Stampato da DORDALIX - Dottor:" & gMedico.nome & " - Cod. Reg. " & gMedico.CodRegStampa & " " & gMedico.ASLTxt & " DS" & gMedico.Distretto, font12,
          System.Drawing.Brushes.Black, 10, 10)

            ' The patient header is read from MDIMenuold's labels, not from this form's labels.
            ev.Graphics.DrawString("Valori Misure: " & MDIMenuold.lblPaziente.Text & " - Codice Fiscale: " & Replace(indir.MyID, "'", "") & vbCrLf &
                                   "Data di nascita:" & MDIMenuold.lblDataNascita.Text & " - Età: " & MDIMenuold.lblEta.Text & " - Sesso: " & MDIMenuold.lblSesso.Text & vbCrLf &
                                   "Indirizzo: " & MDIMenuold.lblIndirizzo.Text, font12,
                                   System.Drawing.Brushes.Black, 10, 30)

            ' The Standard line is printed only when a curve is selected in the combo box.
            If cmbCurve.SelectedIndex > -1 Then
                ev.Graphics.DrawString("Standard: " & cmbCurve.SelectedItem.ToString, font12,
                                       System.Drawing.Brushes.Black, 450, 80)
            End If


            ChartSerie.Printing.PrintPaint(ev.Graphics, b)
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub

    Private Sub cmdStampaCurva_Click(sender As Object, e As EventArgs) Handles cmdStampaCurva.Click
        Try
            ' A new document is created on each click, so the PrintPage handler is attached only
            ' once per print. Print sends the page straight to the document's printer without a
            ' preview.
            Dim pd As New Printing.PrintDocument
            pd.DefaultPageSettings.Landscape = True
            AddHandler pd.PrintPage, AddressOf pd_PrintPage

            pd.Print()
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub


End Class
