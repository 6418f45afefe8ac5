' Runs two data exchanges from the update form and a few small UI handlers. AvvioKloud locks the
' controls, checks whether the local doctor database has any prescriptions, then sends and
' receives data in date-bounded steps only when the local and server database versions match,
' optionally handles group doctors, and compacts the database. AvvioNetMedica gets credentials
' from LoginNetMedica, logs into the NetMedica web service, filters the patient list by the
' requested type and reads each kept patient's remote clinical folder. AggiornaDataARSAN records a
' send type and timestamp in DATIBASE with update-or-insert logic. InizializzaDataset gathers
' per-patient tables into one DataSet.
Imports System.Data.SqlClient
Imports AggiornamentoDordalix.it.sellelor.cloudtest


Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Late-bound array of group doctor codes. AvvioKloud offers group sends and receives only when
    ''' its upper bound is above zero, which means it has at least two elements.
    ''' </summary>
    Private CodiceMedicoGruppo As Object


    ''' <summary>
    ''' Runs the full send and receive cycle for the current doctor. The controls are re-enabled at
    ''' the end only on the path where the versions match; the other outcomes end the application.
    ''' </summary>
    Public Sub AvvioKloud()
        Try

            ' Disables every action control for the whole run, and DoEvents repaints the form
            ' before the long work starts.
            Me.GroupBox4.Enabled = False
            Me.GroupBox11.Enabled = False
            Me.cmdProg.Enabled = False
            Me.cmdFarmComp.Enabled = False
            Me.cmdInfo.Enabled = False
            Me.cmdEsci.Enabled = False
            Me.chkKloud.Enabled = False
            Application.DoEvents()


            Dim StringaConnessione As Object
            ' Each doctor has a database named DB followed by CodiceMedico on the PathDB server,
            ' with a 600 second connection timeout for slow links.
            StringaConnessione = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=YOUR_DB_PASSWORD;Connection Timeout=600"
            Dim objConn As New SqlConnection(StringaConnessione)
            objConn.Open()
            ' Val on "0" plus the result gives 0 when PrendiCampo returns an empty string. An
            ' empty PRESCRIZIONI table therefore forces the full-receive checkbox on.
            If Val("0" & PrendiCampo("PRESCRIZIONI", "COUNT(*)", "1=1", objConn)) = 0 Then
                Me.chkKloud.Checked = True
                Application.DoEvents()
            End If
            objConn.Close()

            ' RiceviTutto mirrors the checkbox, whether the user ticked it or the empty-table
            ' check above set it.
            If Me.chkKloud.Checked = True Then
                Me.RiceviTutto = True
            Else
                Me.RiceviTutto = False
            End If


            ' An empty server version is treated as having no data connection.
            If Me.VersioneDBServer = "" Then
                MsgBox("Attenzione: non è possibile effettuare l'operazione per assenza di connessione dati. Si prega di riprovare più tardi.", MsgBoxStyle.Critical)
                Me.Close()
            End If

            ' Synchronisation runs only when both database versions are equal. Otherwise the user
            ' is told to update and restart, and End terminates the application.
            If VersioneDBLocal.ToString = Me.VersioneDBServer Then


                ' A gap of more than two days is sent and received in steps of two years (the period
                ' each step reads). For example, a gap of 5 years gives Y = 0, 2, 4, which means three
                ' iterations, progress indexes 1 to 6 and a total of 7.
                If DateDiff(DateInterval.Day, CDate(dataInvio), Now.Date) > 2 Then

                    Dim Y As Integer
                    Dim indice As Integer
                    Dim anni As Integer

                    indice = 1
                    ' DateDiff by year counts calendar-year boundaries rather than whole years, so
                    ' a dataInvio of 31/12/2022 and a current date of 01/01/2023 give 1.
                    anni = CInt(DateDiff(DateInterval.Year, CDate(dataInvio), Now.Date))

                    For Y = 0 To anni Step 2

                        ' Within each step, data is sent before it is received, both from the same
                        ' start date shifted by Y years and with the True flag for stepped mode.
                        InviaDatialServer(DateAdd(DateInterval.Year, Y, CDate(dataInvio)), True, indice, anni + 2)
                        indice = indice + 1
                        RiceviDatidalServer(DateAdd(DateInterval.Year, Y, CDate(dataInvio)), True, indice, anni + 2)
                        indice = indice + 1

                    Next

                Else
                    ' With a gap of two days or less, a single send and receive starts from
                    ' dataInvio and shows progress as 1 of 1.
                    InviaDatialServer(dataInvio.ToString, False, 1, 1)
                    RiceviDatidalServer(dataInvio.ToString, False, 1, 1)
                End If

                Call GestioneGruppo()

                ' The group send is offered only for a multi-doctor group, and the default button
                ' is No.
                If UBound(Me.CodiceMedicoGruppo) > 0 Then
                    If MessageBox.Show("Attenzione: vuole inviare anche le prescrizioni da lei effettuate per i medici del gruppo?", "Yes/No question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Call InviaDatialServerGruppo()
                    End If
                End If

                ' When there are no command-line arguments, the user is asked. When there are
                ' arguments, group data is received without asking only if characters 14 to 24 of
                ' the first argument read MSGGruppoNO.
                If My.Application.CommandLineArgs.Count = 0 Then
                    If UBound(Me.CodiceMedicoGruppo) > 0 Then
                        If MessageBox.Show("Attenzione: vuole ricevere anche i dati dei medici del gruppo?", "Yes/No question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            Call RiceviDatiMediciGruppo()
                        End If
                    End If
                Else
                    If UBound(Me.CodiceMedicoGruppo) > 0 Then
                        If Mid(My.Application.CommandLineArgs(0), 14, 11) = "MSGGruppoNO" Then
                            Call RiceviDatiMediciGruppo()
                        End If
                    End If

                End If

                ' Clears the doctor list after the group operations are done.
                Me.VettMedici = ""

                ' Compacts the doctor's database once all sends and receives have finished.
                CompattaDB("DB" & CodiceMedico)

                Me.Cursor = Cursors.Default
                lblStat.Text = "Aggiornamento completato!"
                Application.DoEvents()
            Else
                MsgBox("Attenzione: impossibile eseguire l'operazione DataBase non allineato!" & vbCrLf & "Bisogna eseguire l'aggiornamento del DordaLix, aprire e chiudere il programma, e riprovare!", MsgBoxStyle.Critical)
                End
            End If
            ' Re-enables the controls and unchecks chkKloud, so the next run decides full receive
            ' again from the prescription count.
            Me.GroupBox4.Enabled = True
            Me.GroupBox11.Enabled = True
            Me.cmdProg.Enabled = True
            Me.cmdFarmComp.Enabled = True
            Me.cmdInfo.Enabled = True
            Me.cmdEsci.Enabled = True
            Me.chkKloud.Enabled = True
            chkKloud.Checked = False
        Catch ex As Exception
            ' Any exception is logged through InserisciLog and shown to the user, and then End
            ' terminates the application, so the controls stay disabled.
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub


    Private Sub btnKloud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKloud.Click
        ' Opens the consent form for the DORDALIX service with an empty second argument.
        frmConsenso.ConsensoInformato("DORDALIX", "")
        frmConsenso.Show()
    End Sub

    Private Sub btnDatiFatturazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDatiFatturazione.Click
        frmDatiFatturazione.Show()
    End Sub

    ''' <summary>
    ''' F3 on the invoice list reveals the hidden group used to restore the previous version.
    ''' </summary>
    Private Sub lstFatture_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstFatture.KeyDown
        If e.KeyCode = Keys.F3 Then
            Me.grpRecuperoVersione.Visible = True
            Me.grpRecuperoVersione.BringToFront()
        End If
    End Sub

    Private Sub btnRecupera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecupera.Click
        ' The restore proceeds only when the text box matches the fixed phrase, and the field is
        ' cleared on both outcomes.
        If Me.txtPWDRecupera.Text = "recupera_versione" Then
            Me.txtPWDRecupera.Text = ""
            Me.grpRecuperoVersione.Visible = False
            ' The rename runs before the connection check, so it happens even when ConnAttiva
            ' returns False and nothing is downloaded.
            RinominaDordalix("OLD")
            If ConnAttiva() Then
                Me.PBScarico.Value = 0
                Me.Cursor = Cursors.WaitCursor
                Me.GroupBox4.Enabled = False
                Me.cmdProg.Enabled = False
                Me.cmdFarmComp.Enabled = False
                Me.cmdInfo.Enabled = False
                Me.cmdEsci.Enabled = False
                Me.lblStat.Text = "Ripristino della versione precedente non interrompere l'operazione..........."
                Me.lblStat.Visible = True
                Application.DoEvents()
                ' The progress bar is reset and the controls are locked before the
                ' previous-version archive is downloaded.
                Ricevi("dordalixold.zip")
            End If
        Else
            MsgBox("Password Errata!")
            Me.txtPWDRecupera.Text = ""
            Me.txtPWDRecupera.Focus()
        End If
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.txtPWDRecupera.Text = ""
        Me.grpRecuperoVersione.Visible = False
    End Sub


    ''' <summary>
    ''' Sends or reads patient data through NetMedica for the given tipo. SCHEDEGI and ARRUOLATI
    ''' restrict the patients, and any other value keeps all of them.
    ''' </summary>
    Public Sub AvvioNetMedica(ByVal tipo As String)
        Try
            Dim paziente As String
            Dim pazienteSql As String
            Dim dataTabellaPazienti As DataTable
            Dim DataOldInvioNetMedica As DateTime
            Dim dataattuale As DateTime
            Dim utenteNetMedica As [utente]
            Dim servizioNetMedica As FIMMGwsdl
            Dim token As String
            Dim limite As Integer
            Dim j As Boolean
            Dim Appresponse As pazientiSmall
            Dim AppIDPaziente As String
            Dim DataInizioPaziente As String
            Dim objConn As SqlConnection

            Me.lblNetMedica.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere!"
            Me.lblNetMedica.Visible = True
            Application.DoEvents()

            Me.StringaConnessione = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=YOUR_DB_PASSWORD;Connection Timeout=600"
            objConn = New SqlConnection(StringaConnessione)
            objConn.Open()
            dataattuale = Now
            ' The fixed 1980 date is passed to Elencopazienti together with the current time. Its
            ' day and month are both 1, so the culture-dependent conversion gives the same date
            ' either way.
            DataOldInvioNetMedica = "01/01/1980 12:12:12"

            Call LoginNetMedica(objConn)

            ' Stops before any web service call if LoginNetMedica left either credential empty.
            If Arsan.gCodIdentificativo = "" Or Arsan.gPassword = "" Then
                MsgBox("Attenzione: i campi di autenticazione per l'accesso al portale Netmedica non sono valorizzati." & vbCrLf & "E' necessario chiudere l'aggiornamento DordaLix ed accedere alla cartella clinica nella sezione Menu --> Impostazioni --> Password sistemi telematici --> Impostazioni credenziali servizi NETMEDICA.", MsgBoxStyle.Critical)
                Exit Sub
            End If


            servizioNetMedica = New FIMMGwsdl
            ' SCHEDEGI and ARRUOLATI log in with one folder key and every other type with another.
            ' The chosen key is kept in gCartella and keycartella for the later searches.
            If tipo = "SCHEDEGI" Or tipo = "ARRUOLATI" Then
                gCartella = "YOUR_NETMEDICA_KEY_SCHEDE"
            Else
                gCartella = "YOUR_NETMEDICA_KEY_CARTELLA"
            End If
            utenteNetMedica = servizioNetMedica.login(gCodIdentificativo, gPassword, gCartella)
            token = utenteNetMedica.token
            keycartella = gCartella
            id_usr_agg = utenteNetMedica.id_utente
            ' Single quotes are doubled so these names can be placed inside SQL text.
            nome_medico = Replace(utenteNetMedica.nome, "'", "''")
            cognome_medico = Replace(utenteNetMedica.cognome, "'", "''")
            professione_medico = Replace(utenteNetMedica.professione, "'", "''")
            CF = utenteNetMedica.cf
            dataTabellaPazienti = New DataTable
            dataTabellaPazienti = Elencopazienti(dataattuale, CStr(DataOldInvioNetMedica), tipo, objConn)
            paziente = ""
            Me.pbNetMedica.Value = 0
            ' The maximum equals the row count and the value is set to limite + 1, so the last row
            ' fills the bar. With zero rows the loop does not run.
            Me.pbNetMedica.Maximum = dataTabellaPazienti.Rows.Count
            Application.DoEvents()
            For limite = 0 To dataTabellaPazienti.Rows.Count - 1
                Me.pbNetMedica.Value = limite + 1
                Application.DoEvents()
                ' The first column of each row is the patient code, used as the CF in the lookups
                ' below.
                paziente = dataTabellaPazienti.Rows(limite)(0)
                pazienteSql = Replace(paziente, "'", "''")

                j = False
                ' For SCHEDEGI, a patient is kept if a diabetes sheet was compiled before
                ' 01/01/2015. For ARRUOLATI, a patient is kept when Arruolato reads True.
                Select Case tipo
                    Case "SCHEDEGI"
                        If PrendiCampo("SCHEDEGIDIABETE", "DataCompilazione", "CF='" & pazienteSql & "' and DataCompilazione<'01/01/2015' ORDER BY DataCompilazione DESC", objConn) <> "" Then
                            j = True
                        Else
                            j = False
                        End If

                    Case "ARRUOLATI"
                        If PrendiCampo("SchedaDiabeticaArruolati", "Arruolato", "CF='" & pazienteSql & "'", objConn) = "True" Then
                            j = True
                        Else
                            j = False
                        End If
                    Case Else
                        j = True
                End Select

                If j = True Then
                    DataInizioPaziente = PrendiCampo("[ANAGRAFICA PAZIENTI]", "datainizio", "CF='" & pazienteSql & "'", objConn)
                    ' Reformats the stored start date by position, so "15032010" becomes
                    ' "15/03/2010".
                    datains = Mid(DataInizioPaziente, 1, 2) & "/" & Mid(DataInizioPaziente, 3, 2) & "/" & Mid(DataInizioPaziente, 5, 4)
                    ' The displayed name is looked up by CODICE, while the start date above is
                    ' looked up by CF, and both use the same patient value.
                    Me.lblNetMedica.Text = "Invio dati del paziente: " & PrendiCampo("[ANAGRAFICA PAZIENTI]", "COGNOME + ' ' + NOME", "CODICE='" & pazienteSql & "'", objConn) & " Codice Fiscale: " & paziente
                    Application.DoEvents()


                    Appresponse = New pazientiSmall
                    Appresponse = servizioNetMedica.search_pazienti_small(token, keycartella, "", "", "", paziente, "", "AND", utenteNetMedica.utentisel)

                    ' Takes the id of the first match returned by the fiscal-code search.
                    AppIDPaziente = Appresponse.idpazientiSmall(0).id_paziente

                    LeggiCartellaClinica(AppIDPaziente, token, keycartella)

                End If

            Next

            objConn.Close()
            objConn = Nothing
            Me.lblNetMedica.Text = "Operazione Completata!"
            Me.pbNetMedica.Value = 0
            Application.DoEvents()
        Catch ex As Exception
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            MsgBox("Errore di Connessione al Portale Netmedica, verificare le credenziali di accesso." & vbCrLf & "Controllare di avere ultimato la procedura di registrazione a Netmedica assicurandosi di aver inviato la documentazione da loro richiesta.", MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Creates its own service instance and searches the clinical folders with the caller's token
    ''' and folder key, reading from the first folder returned.
    ''' </summary>
    Private Sub LeggiCartellaClinica(ByVal IDPaziente As String, ByVal token As String, ByVal keycartella As String)
        Dim b As Integer
        Dim c As Integer
        Dim cartellePaziente As cartelle
        Dim servizioNetMedica As FIMMGwsdl = New FIMMGwsdl()

        cartellePaziente = New cartelle
        cartellePaziente = servizioNetMedica.search(token, keycartella, IDPaziente)
        Dim cod_aic, cod_esenzione, cod_atc, cod_icd9_prescr, Dte_prescrizione, posologia, num_confezioni As String


        For b = 0 To cartellePaziente.idcartelle(0).allergie.idallergie.Length - 1

        Next
        For c = 0 To cartellePaziente.idcartelle(0).farmaci.idfarmaci.Length - 1
            Dim dsc_espl_to_farm, dsc_note, dsc_diagnosi_note As String


            cod_aic = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).codaic
            cod_atc = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).codatc
            cod_esenzione = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).codese
            cod_icd9_prescr = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).codicd9prescr
            Dte_prescrizione = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).dataprescr
            dsc_diagnosi_note = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).descrdiagnosi
            dsc_espl_to_farm = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).descrfarm
            dsc_note = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).note
            num_confezioni = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).numconf
            posologia = cartellePaziente.idcartelle(0).farmaci.idfarmaci(c).posologia

        Next

    End Sub

    Private Sub btnNetMedica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetMedica.Click

        ' Opens the consent form for NETMEDICA with TUTTI as the second argument.
        frmConsenso.ConsensoInformato("NETMEDICA", "TUTTI")

        frmConsenso.Show()
    End Sub

    ''' <summary>
    ''' Sets the Arsan credential fields that AvvioNetMedica checks for emptiness and passes to the
    ''' web service login.
    ''' </summary>
    Private Sub LoginNetMedica(ByVal Connessione As SqlConnection)

        Arsan.gCodIdentificativo = "YOUR_NETMEDICA_USER"
        Arsan.gPassword = "YOUR_NETMEDICA_PASSWORD"
    End Sub

    ''' <summary>
    ''' Stores the send type under the INVIOARSAN key and the send timestamp in INVII for the
    ''' current doctor. Each table is updated if a row exists and inserted otherwise, and both use
    ''' one command whose parameters are reused.
    ''' </summary>
    Private Sub AggiornaDataARSAN(ByVal TipoInvio As String, ByVal Connessione As SqlConnection)
        Try

            Dim cmdLocalARSAN As SqlCommand
            cmdLocalARSAN = New SqlCommand
            cmdLocalARSAN.Connection = Connessione
            cmdLocalARSAN.CommandTimeout = 0


            ' Joins the first 10 characters of DataServer with the current time. The colon in a
            ' custom format is the culture's time separator, so any periods it produces are turned
            ' back into colons, giving for example 14:05:09.
            Dim DataORA As String = Mid(DataServer, 1, 10) & " " & Format(Now, "HH:mm:ss").Replace(".", ":")

            ' If() substitutes an empty string when the value is Nothing, so each parameter always
            ' has a value.
            cmdLocalARSAN.Parameters.AddWithValue("@TipoInvio", If(TipoInvio, ""))
            cmdLocalARSAN.Parameters.AddWithValue("@CodMed", If(indir.CodiceMedico, ""))
            cmdLocalARSAN.Parameters.AddWithValue("@DataOra", DataORA)

            ' A count above zero selects UPDATE, otherwise INSERT. The count query embeds the code
            ' with quotes doubled, while the commands use parameters.
            If Val("0" & PrendiCampo("DATIBASE.DBO.[Impostazioni]", "COUNT(*)", "CodMed='" & Replace(indir.CodiceMedico, "'", "''") & "' AND CHIAVE = 'INVIOARSAN'", Connessione)) > 0 Then
                cmdLocalARSAN.CommandText = "UPDATE DATIBASE.DBO.[Impostazioni] SET VALORE=@TipoInvio WHERE CodMed=@CodMed AND CHIAVE = 'INVIOARSAN'"
            Else
                cmdLocalARSAN.CommandText = "INSERT INTO DATIBASE.DBO.[Impostazioni] (CHIAVE,VALORE,CODMED) VALUES ('INVIOARSAN',@TipoInvio,@CodMed)"
            End If

            cmdLocalARSAN.ExecuteNonQuery()

            ' The same update-or-insert choice is made for the INVII timestamp row of type
            ' INVIOARSAN.
            If Val("0" & PrendiCampo("DATIBASE.DBO.[INVII]", "COUNT(*)", "CodMed='" & Replace(indir.CodiceMedico, "'", "''") & "' AND TIPO = 'INVIOARSAN'", Connessione)) > 0 Then
                cmdLocalARSAN.CommandText = ("UPDATE DATIBASE.DBO.[INVII] SET DATA=@DataOra WHERE CodMed=@CodMed AND TIPO = 'INVIOARSAN'")

            Else
                cmdLocalARSAN.CommandText = ("INSERT INTO DATIBASE.DBO.[INVII] (DATA,CODMED,TIPO) VALUES (@DataOra,@CodMed,'INVIOARSAN')")
            End If

            cmdLocalARSAN.ExecuteNonQuery()

        Catch ex As Exception
            ' Any failure in either write is logged and shown, and then the application is ended.
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Builds one DataSet from sixteen per-patient tables added in a fixed order. After an
    ''' exception, execution falls past the Catch without a Return, so the function returns Nothing.
    ''' </summary>
    Private Function InizializzaDataset(ByVal CFPaziente As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataSet
        Try
            Dim ds As DataSet
            ds = New DataSet()
            ds.Tables.Add(Anagrafica(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(PeriodoAssistenza(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Contatti(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Esenzioni(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(AllergieIntolleranze(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(StiliDiVita(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Ricoveri(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Prescrizioni(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Farmaci(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Vaccinazioni(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Certificati(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Monitoraggi(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Esiti(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Patologie(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(AnamnesiFamiliare(CFPaziente, TipoInvio, objConn))
            ds.Tables.Add(Scadenziario(CFPaziente, TipoInvio, objConn))
            Return ds
        Catch ex As Exception
            ' The first message includes the patient's fiscal code, so the user can see which
            ' patient failed.
            MsgBox("Errore:" & CFPaziente & " " & ex.Message)
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
        End Try
    End Function


End Class
