Imports System.IO.Directory
Imports System.Net
Imports System.Security.Cryptography
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Diagnostics


Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Downloads a compressed DataSet from the update service and lists its first table as invoices
    ''' in lstFatture. It then reads the other tables by position. Some carry a value in their
    ''' TableName, and others are used only when their TableName matches an expected word. Along the
    ''' way it writes BLOCCO, Gruppi and IMPOSTAZIONI rows for this doctor.
    ''' </summary>
    Public Sub VisualizzaFatture()
        Dim Fattura As String
        Dim Anno As String
        Dim DataScad As String
        Dim scad As String
        Dim ftpdown As Object = New ProgressClient
        Dim dtsFatture As DataSet
        Dim dtrFatture As DataRow
        Dim StatoFattura As String
        Dim Pagamento As String
        Dim Notifica As Boolean = False
        Dim listaFatture As String = ""
        Dim Importo As String
        Dim lvi As ListViewItem

        ' Any runtime error moves on to the next statement. A failed query, a missing table or a
        ' bad date therefore leaves variables at their earlier values, and the method carries on.
        On Error Resume Next
        Dim Codice As String
        Dim Risposta As Byte()
        Dim ping As SqlCommand
        Dim pingrolesql As SqlCommand

        ' When ConnAttiva is False, nothing is downloaded: the labels show "N/D" and the Kloud
        ' button is made visible.
        If ConnAttiva() Then
            Dim IDFattura As String
            Dim StrUID As String

            ' The local version is read from the doctor's own database, DB followed by the doctor
            ' code. It is compared with the server's version further down to decide whether Kloud
            ' is shown.
            Dim app As New SqlConnection("Data Source=" & Indir.PathDB & ";Initial Catalog=DB" & Indir.CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=DB_PASSWORD_PLACEHOLDER;Connection Timeout=600")
            app.Open()
            Indir.VersioneDBLocal = Indir.PrendiCampo("VERSION", "NUMERO", "1=1", app)
            app.Close()
            lblStat.Visible = False
            ' ftpdown is late-bound as Object, so Progress, ProgressDelegate, Timeout and
            ' Aggiornamento are resolved at run time. myUpdateDelegate moves PBScarico during the
            ' download.
            ftpdown.Progress = PBScarico
            ftpdown.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)
            ftpdown.Timeout = -1
            ' The plain text is "*", then the doctor code, then "_DigitSite_", then today's date
            ' as ddMMyyyy. The token therefore changes every day, like the ones News and History
            ' build.
            Codice = Indir.Crypt("*" & Indir.CodiceMedico & "_DigitSite_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")
            Risposta = ftpdown.Aggiornamento(1, 1, Indir.CodiceMedico, "FATTURE", Codice, "FATTURE")
            ' The byte reply is rebuilt into a DataSet. A Nothing result leads to the "server not
            ' available" branch below.
            dtsFatture = dsDeCompress(Risposta)

            Dim NomeStudio As String
            'IN QUESTO TRATTO IL MEDICO CHE NON HA FIRMATO IL CONTRATTO
            'E PER CUI è NECESSARIO ATTIVARE IL MESSAGGIO ANTECEDENTE IL LOGIN
            'IN CUI INVITO IL MEDICO STESSO A STAMPARSI IL MODULO E RIPORTARLO FIRMATO
            Dim ConnAPP As New SqlConnection("Data Source=" & Indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=DB_PASSWORD_PLACEHOLDER;Connection Timeout=600")
            ConnAPP.Open()
            ' Single quotes in the doctor code are doubled before the code is placed inside the
            ' filter text, so a quote cannot end the literal early.
            NomeStudio = Indir.PrendiCampo("[Anagrafica Studio]", "Nominativo", "CodiceM='" & Replace(Indir.CodiceMedico, "'", "''") & "'", ConnAPP)
            ConnAPP.Close()
            ' The message is only prepared here. It is shown further down when the contract flag
            ' from the server is "0".
            Indir.MessaggioContratto = "Gentile Dott. " & NomeStudio & " non è possibile fare il Kloud,in quanto non siamo in possesso del suo Contratto Firmato." & vbCrLf & "La preghiamo di Stamparlo, firmarlo ed inviarlo quanto prima al numero 0100000001 Grazie per la collaborazione."

            ' Close does not leave the method, so the reset of PBScarico and lblStat after this If
            ' still runs.
            If dtsFatture Is Nothing Then
                MsgBox("ATTENZIONE: il server al momento non è disponibile, riprovare più tardi!", vbCritical)
                Me.Close()
            Else


                ' Columns are read by position: 0 ID, 1 UID, 2 number, 3 year, 4 due date, 6
                ' amount, 7 state and 8 payment. Column 5 is not read.
                For Each dtrFatture In dtsFatture.Tables(0).Rows
                    IDFattura = dtrFatture.Item(0).ToString
                    StrUID = dtrFatture.Item(1).ToString
                    Fattura = dtrFatture.Item(2).ToString
                    Anno = dtrFatture.Item(3).ToString
                    ' Keeps the first ten characters of the due-date text, which is the date part
                    ' when it is printed as dd/MM/yyyy followed by a time.
                    DataScad = Mid(dtrFatture.Item(4).ToString, 1, 10)
                    StatoFattura = dtrFatture.Item(7).ToString
                    Importo = dtrFatture.Item(6).ToString
                    Pagamento = dtrFatture.Item(8).ToString
                    ' An invoice counts only when its state is not "PAGATA" (in any case) and its
                    ' payment field is empty. Its age is today minus the due date in days. For
                    ' example, 31 days adds it to the warning, while exactly 30 does not.
                    If UCase(StatoFattura) <> "PAGATA" And Pagamento = "" Then
                        Dim data2 As System.DateTime
                        Dim data1 As System.DateTime
                        Dim difference As Integer
                        data2 = Mid(dtrFatture.Item(4).ToString, 1, 10)
                        data1 = System.DateTime.Today()
                        difference = DateDiff(DateInterval.Day, data2, data1)
                        If difference > 30 Then
                            Notifica = True
                            listaFatture = listaFatture & "Fattura n°.: " & Fattura & "/" & Anno & " del " & data2 & " - Importo: " & Importo & " €" & vbCrLf & vbCrLf
                        End If
                    End If
                    ' The item text is "number/year", and the subitems fill columns 1 to 3.
                    lvi = lstFatture.Items.Add(Fattura & "/" & Anno)

                    ' When both number and year are empty the text is just "/". Such a row is
                    ' shown as a notice: the first cell of the first row goes in a 420-pixel
                    ' column, the other columns shrink to 1 pixel, and four buttons are disabled.
                    If lvi.Text = "/" Then
                        lvi.Text = ""
                        lvi.SubItems.Add(dtsFatture.Tables(0).Rows(0).Item(0).ToString)
                        lstFatture.Columns(0).Width = 1
                        lstFatture.Columns(1).Width = 420
                        lstFatture.Columns(2).Width = 1
                        lstFatture.Columns(3).Width = 1
                        btnTabelle.Enabled = False
                        cmdFarmComp.Enabled = False
                        cmdContratto.Enabled = False
                        cmdInfo.Enabled = False
                    Else
                        lvi.SubItems.Add(DataScad)
                        lvi.SubItems.Add(FormatNumber(Importo))
                        lvi.SubItems.Add(UCase(StatoFattura))
                    End If

                    ' Any state other than "PAGATA", including an empty one, is drawn in red.
                    If UCase(StatoFattura) = "PAGATA" Then
                        lvi.ForeColor = Color.DarkGreen
                    Else
                        lvi.ForeColor = Color.Red
                    End If
                    If UCase(StatoFattura) = "NUOVA" Then lvi.Font = New Font(lvi.Font, FontStyle.Bold)
                    ' The tag keeps the relative invoice page with its ID and UID, ready to be
                    ' opened from the list.
                    lvi.Tag = "vedifattura.aspx" & "?ID=" & IDFattura & "&UID=" & StrUID
                Next
                ' All overdue invoices gathered in the loop are shown in one message, with the
                ' fixed text wrapped around the list.
                If Notifica = True Then
                    Notifica = False
                    listaFatture = "Gentile Cliente," & vbCrLf & "" & vbCrLf & "Da controlli amministrativi risultano impagate fatture emesse a suo favore, da oltre 30 giorni." & vbCrLf & "Dettaglio fatture:" & vbCrLf & vbCrLf & listaFatture & "I documenti su indicati possono essere scaricati dalla lista delle fatture emesse, attraverso il programma di Aggiornamento Dordalix." & vbCrLf & vbCrLf & "Vi invitiamo a  provvedere al pagamento in tempi brevi."

                    MsgBox(listaFatture)
                End If
                ' Tables 1 and 2 hold their value in their name: the contract flag and the block
                ' date.
                Indir.ContrattoFirmato = dtsFatture.Tables(1).TableName
                scad = dtsFatture.Tables(2).TableName
                ' When "Aggiornamento" has several rows, the last row's values stay in the labels
                ' and in DataServer.
                For Each dtrAgg As DataRow In dtsFatture.Tables("Aggiornamento").Rows
                    lblProgDisp.Text = dtrAgg(0).ToString
                    lblFarmDisp.Text = dtrAgg(1).ToString
                    lblProgDisp.Tag = dtrAgg(2).ToString
                    DataServer = dtrAgg(3).ToString
                Next

                Indir.sqlconn = New SqlClient.SqlConnection(Indir.ConnStrDatiBase)
                ping = New SqlClient.SqlCommand

                Indir.sqlconn.Open()



                ping.Connection = Indir.sqlconn
                ping.CommandTimeout = 0

                ' Deleting first and then inserting leaves one BLOCCO row for this doctor,
                ' carrying the date from the server.
                ping.CommandText = "DELETE FROM BLOCCO WHERE CODMED = @CodMed"
                ping.Parameters.AddWithValue("@CodMed", Indir.CodiceMedico)
                ping.ExecuteNonQuery()

                Indir.sqlconn.Close()

                pingrolesql = New SqlClient.SqlCommand

                Indir.sqlconn.Open()

                pingrolesql.Connection = Indir.sqlconn

                pingrolesql.CommandTimeout = 0

                pingrolesql.CommandText = "INSERT INTO DATIBASE.DBO.BLOCCO VALUES (@CodMed,null,@Data)"
                pingrolesql.Parameters.AddWithValue("@CodMed", Indir.CodiceMedico)
                ' CDate followed by CStr rewrites the server's date text in the current culture's
                ' format before it is stored.
                pingrolesql.Parameters.AddWithValue("@Data", CStr(CDate(scad)))
                pingrolesql.ExecuteNonQuery()
                ' The stored date is read back, so the label shows what BLOCCO now holds.
                scad = Indir.PrendiCampo("Blocco", "Data", "CodMed='" & Replace(Indir.CodiceMedico, "'", "''") & "'", Indir.sqlconn)
                If IsDate(scad) Then
                    ' The label always shows day 01, then the month name and year of the block
                    ' date.
                    lblScad.Text = "01/" & MonthName(Month(CDate(scad))) & "/" & Year(CDate(scad))
                    lblScad.Text = UCase(Mid(lblScad.Text, 1, 1)) & Mid(lblScad.Text, 2, Len(lblScad.Text) - 1)
                    ' The text turns red when the block date is less than 15 days away, which
                    ' includes dates already past.
                    If DateDiff("d", Today.Date, scad) < 15 Then
                        lblScad.ForeColor = Color.Red
                    Else
                        lblScad.ForeColor = Color.Black
                    End If
                Else
                    lblScad.Text = ""

                End If

                ' Tables 4 and 9 also carry values only in their names: the server database
                ' version and the count of deleted prescriptions.
                VersioneDBServer = dtsFatture.Tables(4).TableName
                NumPrescCancellate = dtsFatture.Tables(9).TableName
                ' In "Manutenzione", each row's position picks a feature. Row 0 closes the whole
                ' form, row 1 disables Kloud, row 2 disables programs, and row 3 disables tables
                ' and pharmaceuticals. Column 1 is the on/off flag and column 2 is the message to
                ' show.
                If dtsFatture.Tables(7).TableName = "Manutenzione" Then
                    Dim nRowManut As Integer = 0
                    For Each dtrManut As DataRow In dtsFatture.Tables("Manutenzione").Rows
                        If nRowManut = 0 Then
                            ' The text of column 1 is converted to Boolean for the test, so it
                            ' must read as True/False or as a number.
                            If dtsFatture.Tables(7).Rows(nRowManut).Item(1).ToString Then
                                MsgBox(dtsFatture.Tables(7).Rows(nRowManut).Item(2).ToString, vbInformation)
                                Me.Close()
                            End If
                        Else
                            If dtsFatture.Tables(7).Rows(nRowManut).Item(1).ToString Then
                                Select Case nRowManut
                                    Case 1
                                        Me.btnKloud.Enabled = False
                                    Case 2
                                        Me.cmdProg.Enabled = False
                                    Case 3
                                        Me.btnTabelle.Enabled = False
                                        Me.cmdFarmComp.Enabled = False
                                End Select
                                MsgBox(dtsFatture.Tables(7).Rows(nRowManut).Item(2).ToString, vbInformation)
                                Select Case nRowManut
                                    Case 1
                                        ' With command-line arguments (an unattended run), a Kloud
                                        ' block also closes the form after its message.
                                        If My.Application.CommandLineArgs.Count > 0 Then
                                            Me.Close()
                                        End If
                                End Select

                            End If
                        End If
                        nRowManut = nRowManut + 1
                    Next
                End If

                ' In each "CFGruppo" row, column 0 is the CF and column 1 the member doctor code.
                ' The Gruppi row owned by this doctor gets that CF. nRowCFG follows the loop's row
                ' index.
                If dtsFatture.Tables(6).TableName = "CFGruppo" Then
                    Dim nRowCFG As Integer = 0
                    Indir.sqlconn.Open()
                    For Each dtrCFG As DataRow In dtsFatture.Tables("CFGruppo").Rows
                        Dim cfgsql As New SqlCommand("UPDATE Gruppi SET CF = @CF WHERE CodMedOwn = @CodMedOwn AND CodMed = @CodMed", Indir.sqlconn)
                        cfgsql.Parameters.AddWithValue("@CF", dtsFatture.Tables(6).Rows(nRowCFG).Item(0).ToString)
                        cfgsql.Parameters.AddWithValue("@CodMedOwn", Indir.CodiceMedico)
                        cfgsql.Parameters.AddWithValue("@CodMed", dtsFatture.Tables(6).Rows(nRowCFG).Item(1).ToString)
                        cfgsql.ExecuteScalar()
                        nRowCFG = nRowCFG + 1
                    Next
                    Indir.sqlconn.Close()
                End If


                ' Kloud is shown only when the local version text equals the server's version text
                ' exactly.
                If Indir.VersioneDBLocal.ToString = VersioneDBServer Then
                    btnKloud.Visible = True
                Else
                    btnKloud.Visible = False
                End If


                ' Everything below runs only in interactive use, with no command-line arguments.
                If My.Application.CommandLineArgs.Count = 0 Then

                    ' Any flag other than "0" counts as a signed contract. In that case up to four
                    ' contract images in the docs folder are deleted and two group boxes are
                    ' enabled.
                    If Indir.ContrattoFirmato <> "0" Then
                        cmdContratto.Visible = False

                        If Dir(My.Application.Info.DirectoryPath & "\docs\contratto-1.jpg") <> "" Then Kill((My.Application.Info.DirectoryPath & "\docs\contratto-1.jpg"))
                        If Dir(My.Application.Info.DirectoryPath & "\docs\contratto-2.jpg") <> "" Then Kill((My.Application.Info.DirectoryPath & "\docs\contratto-2.jpg"))
                        If Dir(My.Application.Info.DirectoryPath & "\docs\contratto-3.jpg") <> "" Then Kill((My.Application.Info.DirectoryPath & "\docs\contratto-3.jpg"))
                        If Dir(My.Application.Info.DirectoryPath & "\docs\contratto-4.jpg") <> "" Then Kill((My.Application.Info.DirectoryPath & "\docs\contratto-4.jpg"))
                        Me.GroupBox4.Enabled = True
                        Me.GroupBox11.Enabled = True
                    Else
                        cmdContratto.Visible = True
                        btnKloud.Enabled = False
                        MsgBox(Indir.MessaggioContratto, MsgBoxStyle.Exclamation)
                        ' An unsigned contract disables Kloud, downloads contratto.zip and opens
                        ' frmFatture.
                        Ricevi("contratto.zip")
                        frmFatture.Show()
                        PBScarico.Value = 0
                        Application.DoEvents()
                    End If
                    If dtsFatture.Tables(8).TableName = "Comunicazioni" Then
                        Dim messcomunicaz As String = ""
                        ' Each "Comunicazioni" row gets its own message: the first ten characters
                        ' of column 1, then columns 6 and 7, separated by blank lines.
                        For Each dtrComun As DataRow In dtsFatture.Tables("Comunicazioni").Rows
                            messcomunicaz = vbCrLf
                            messcomunicaz += dtrComun(1).ToString.Substring(0, 10)
                            messcomunicaz += vbCrLf & vbCrLf
                            messcomunicaz += dtrComun(6).ToString
                            messcomunicaz += vbCrLf & vbCrLf
                            messcomunicaz += dtrComun(7).ToString
                            MsgBox(messcomunicaz, vbInformation, "Comunicazione")
                        Next
                    End If
                    If dtsFatture.Tables(5).TableName = "Fatturazione" Then
                        ' Only row 0 of "Fatturazione" is read. Columns 0 to 12 fill the billing
                        ' fields in Indir, and column 11 is checked below.
                        Indir.NominativoFattura = dtsFatture.Tables(5).Rows(0).Item(0).ToString
                        Indir.CF = dtsFatture.Tables(5).Rows(0).Item(1).ToString
                        Indir.PIVA = dtsFatture.Tables(5).Rows(0).Item(2).ToString
                        Indir.sqlconn.Open()
                        ' An empty lookup result means no PIVA setting exists yet, so one is
                        ' inserted. Otherwise the existing value is updated.
                        If Indir.PrendiCampo("impostazioni", "valore", "CodMed='" & Replace(Indir.CodiceMedico, "'", "''") & "' and chiave ='PIVA'", Indir.sqlconn) = "" Then
                            Dim pivasql As New SqlCommand("INSERT INTO IMPOSTAZIONI VALUES ('PIVA',@Valore,@CodMed)", Indir.sqlconn)
                            pivasql.Parameters.AddWithValue("@Valore", Indir.PIVA)
                            pivasql.Parameters.AddWithValue("@CodMed", Indir.CodiceMedico)
                            pivasql.ExecuteScalar()
                        Else
                            Dim pivasql As New SqlCommand("UPDATE IMPOSTAZIONI SET VALORE = @Valore WHERE CHIAVE ='PIVA' AND CodMed = @CodMed", Indir.sqlconn)
                            pivasql.Parameters.AddWithValue("@Valore", Indir.PIVA)
                            pivasql.Parameters.AddWithValue("@CodMed", Indir.CodiceMedico)
                            pivasql.ExecuteScalar()
                        End If
                        Indir.sqlconn.Close()
                        Indir.NoPIVA = CBool(dtsFatture.Tables(5).Rows(0).Item(3))
                        Indir.IndirizzoFattura = dtsFatture.Tables(5).Rows(0).Item(4).ToString
                        Indir.CapFattura = dtsFatture.Tables(5).Rows(0).Item(5).ToString
                        Indir.CittaFattura = dtsFatture.Tables(5).Rows(0).Item(6).ToString
                        Indir.Telefono = dtsFatture.Tables(5).Rows(0).Item(7).ToString
                        Indir.Cellulare = dtsFatture.Tables(5).Rows(0).Item(8).ToString
                        Indir.AltroRecapito = dtsFatture.Tables(5).Rows(0).Item(9).ToString
                        Indir.Email = dtsFatture.Tables(5).Rows(0).Item(10).ToString
                        Indir.MedicoGiovane = CBool(dtsFatture.Tables(5).Rows(0).Item(12).ToString)
                        Indir.sqlconn.Close()
                        If Indir.MedicoGiovane Then
                            app.Open()
                            ' Counts patients in the doctor's own database: private ones, plus
                            ' assisted or temporary ones that pass the end-date test, excluding
                            ' the dead and the transferred.
                            Indir.NumeroPazienti = Indir.PrendiCampo("[ANAGRAFICA PAZIENTI]", "count(*)", "(TIPOLOGIA = 'PRV' OR ((tipologia='ASS' and cessato = 0) or (tipologia='TMP' and cessato = 1) AND (DataFine='' or DataFine is null or Right(Datafine, 4) + substring(Datafine, 3, 2) + Left(Datafine, 2)>GETDATE())) AND deceduto=0 AND trasferito=0)", app)
                            app.Close()
                            ' Above 150 patients, the block date is reset to today, two addresses
                            ' are e-mailed, and the expiry label is redrawn.
                            If Indir.NumeroPazienti > 150 Then
                                MsgBox("Attenzione: sono stati superati i 150 assistiti previsti per la versione gratuita del programma per i nuovi medici." & vbCrLf &
                                       "La funzione di stampa non è più disponibile fino all'acquisto della versione completa del programma." & vbCrLf &
                                       "Per informazioni contattare il Centro servizi Dordalix allo 010.0000002", vbInformation)
                                Indir.sqlconn.Open()

                                Dim pingsql As New SqlCommand
                                pingsql.Connection = Indir.sqlconn
                                pingsql.CommandTimeout = 0
                                pingsql.CommandText = "DELETE FROM BLOCCO WHERE CODMED = @CodMed"
                                pingsql.Parameters.AddWithValue("@CodMed", Indir.CodiceMedico)
                                pingsql.ExecuteNonQuery()
                                Dim pingrole2sql2 As New SqlCommand
                                pingrole2sql2.Connection = Indir.sqlconn
                                pingrole2sql2.CommandTimeout = 0
                                pingrole2sql2.CommandText = "INSERT INTO DATIBASE.DBO.BLOCCO VALUES (@CodMed,null,@Data)"
                                pingrole2sql2.Parameters.AddWithValue("@CodMed", Indir.CodiceMedico)
                                ' The first ten characters of the current date-time text are
                                ' today's date when the culture prints dates as dd/MM/yyyy.
                                pingrole2sql2.Parameters.AddWithValue("@Data", Now.ToString.Substring(0, 10))
                                pingrole2sql2.ExecuteNonQuery()
                                scad = Indir.PrendiCampo("Blocco", "Data", "CodMed='" & Replace(Indir.CodiceMedico, "'", "''") & "'", Indir.sqlconn)
                                Indir.sqlconn.Close()

                                Dim server As String = "smtp.dordalix.example"
                                Dim message As New System.Net.Mail.MailMessage
                                Dim smtp As New System.Net.Mail.SmtpClient()

                                message.To.Add(New System.Net.Mail.MailAddress("operatore@dordalix.example", "Gestionale Dordalix"))
                                message.To.Add(New System.Net.Mail.MailAddress("amministrazione@dordalix.example", "Gestionale Dordalix"))
                                Dim from As New System.Net.Mail.MailAddress("info@dordalix.example", "Gestionale Dordalix")
                                message.From = from
                                message.IsBodyHtml = False
                                message.Priority = System.Net.Mail.MailPriority.Normal
                                message.Subject = "IL MEDICO " & Indir.CodiceMedico & " HA SUPERATO I 150 PAZIENTI"
                                message.Body = "Attenzione il medico in questione ha superato il 150 pazienti bisogna bloccare la licenza mettendo data fine licenza ad oggi"
                                smtp.Host = server
                                smtp.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.Network
                                smtp.Credentials = New System.Net.NetworkCredential("info@dordalix.example", "SMTP_PASSWORD_PLACEHOLDER")
                                smtp.Send(message)

                                If IsDate(scad) Then
                                    ' Here the label starts with the month name, so the next line
                                    ' capitalises it, turning "marzo" into "Marzo".
                                    lblScad.Text = "" & MonthName(Month(scad)) & "/" & Year(scad)
                                    lblScad.Text = UCase(Mid(lblScad.Text, 1, 1)) & Mid(lblScad.Text, 2, Len(lblScad.Text) - 1)
                                    If DateDiff("d", Today.Date, scad) < 15 Then
                                        lblScad.ForeColor = Color.Red
                                    Else
                                        lblScad.ForeColor = Color.Black
                                    End If
                                Else
                                    lblScad.Text = ""

                                End If
                                Application.DoEvents()

                            End If
                        End If
                        ' If column 11 is later than the fixed cutoff, the billing form opens only
                        ' when data is missing. If it is not later, the form always opens.
                        If Convert.ToDateTime(dtsFatture.Tables(5).Rows(0).Item(11).ToString.Substring(0, 10).ToString) > Convert.ToDateTime("10/05/2013") Then
                            ' And binds tighter than Or, so the contacts count as missing only
                            ' when telephone, mobile and other contact are all empty. Any of the
                            ' other fields being empty also opens the form.
                            If Indir.NominativoFattura = "" Or Indir.CF = "" Or Indir.IndirizzoFattura = "" Or Indir.CapFattura = "" Or Indir.CittaFattura = "" Or Indir.Email = "" Or Indir.Telefono = "" And Indir.Cellulare = "" And Indir.AltroRecapito = "" Then
                                frmDatiFatturazione.Show()
                            Else
                                ' An empty PIVA opens the form unless NoPIVA says the doctor has
                                ' none.
                                If Indir.PIVA = "" Then
                                    If Not Indir.NoPIVA Then
                                        frmDatiFatturazione.Show()
                                    End If
                                End If
                            End If
                        Else
                            frmDatiFatturazione.Show()
                        End If
                    End If
                End If
            End If
            ' This reset runs after any download, successful or not.
            dtsFatture = Nothing
            PBScarico.Value = 0
            lblStat.Text = ""
            lblStat.Visible = True
            Application.DoEvents()
        Else

            lblProgDisp.Text = "N/D"
            lblFarmDisp.Text = "N/D"
            lblProgDisp.Tag = "N/D"
            btnKloud.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Builds the same daily token as VisualizzaFatture and sends its checksum as ckcode. It then
    ''' encrypts the token again using that checksum as the key and sends the result as code. The
    ''' banner page loads in WebBNews.
    ''' </summary>
    Private Sub News(ByVal url As String)

        Dim parametri As String
        Dim str As String
        Dim st As String
        st = Indir.Crypt("*" & Indir.CodiceMedico & "_DigitSite_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")
        parametri = "ckcode=" & Indir.Checksum(st)
        st = Indir.Crypt(st, Indir.Checksum(st))
        parametri = "code=" & st & "&" & parametri
        str = "http://" & url & "/bannernews.asp?" & parametri

        WebBNews.Navigate(str)
    End Sub
    ''' <summary>
    ''' Builds the same code and ckcode parameters as News, but opens history.asp through
    ''' ShellExecute, which hands the address to the system's default handler.
    ''' </summary>
    Private Sub History(ByVal url As String)
        Dim parametri As String
        Dim str As String
        Dim st As String
        st = Indir.Crypt("*" & Indir.CodiceMedico & "_DigitSite_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")
        parametri = "ckcode=" & Indir.Checksum(st)
        st = Indir.Crypt(st, Indir.Checksum(st))
        parametri = "code=" & st & "&" & parametri
        str = "http://" & url & "/history.asp?" & parametri
        ShellExecute(0, "open", str, "", "", 1)
    End Sub
End Class
