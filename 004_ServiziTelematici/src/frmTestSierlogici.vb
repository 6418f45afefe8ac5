Imports System
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.Drawing.Printing

Imports System.Text
Imports System.IO
Imports System.Data.SqlClient

''' <summary>
''' Lets the user list school staff patients and the serological tests already registered with a
''' remote web service, record a new result or a refusal, change or delete a result, print a
''' certificate and export the list on screen as a spreadsheet. Each web call builds a WCF client,
''' sends the same identity both as client credentials and as an explicit Basic Authorization
''' header, and treats only an esito of "00" as success. Results are mirrored in the local
''' Vaccinazioni table, where TIPO holds the outcome code (11 negative, 12 positive, 14 IGG, 15 IGM,
''' 16 IGG+IGM, 13 refusal) and MOTIVO holds the service's transaction protocol. The list view's Tag
''' names the list currently shown, and the double-click, export and reload logic branch on it, so a
''' method that fills the list has to set it.
''' </summary>
Public Class frmTestSierlogici
    ''' <summary>
    ''' Scratch reference to the last row added; every fill method (and the patient search) reuses
    ''' it while adding sub-items.
    ''' </summary>
    Public itm As ListViewItem
    ''' <summary>
    ''' Fiscal code sent as cfMedicoTitolare in every web request; it is resolved once in the
    ''' constructor and never changed afterwards.
    ''' </summary>
    Public CFMedicoTitolare As String
    ''' <summary>
    ''' Fiscal code of the patient chosen by double-click, read later by btnInsert_Click and
    ''' ControlloPresenzaTestSielogico; RiattivaTasti does not clear it.
    ''' </summary>
    Public CodiceAssistitoInsert As String
    Dim stringToPrint As String
    ''' <summary>
    ''' Filled by stampaCertificato only when a substitute is active, then written into the %MEDICO%
    ''' placeholder.
    ''' </summary>
    Dim NominativoSostituto As String
    ''' <summary>
    ''' Reader over the certificate's plain text; stampaCertificato creates it right before printing
    ''' and PrintPage consumes it line by line, so its position carries over from one page to the
    ''' next.
    ''' </summary>
    Private streamToPrint As StringReader

    ''' <summary>
    ''' Resolves the titular's fiscal code and then calls the staff-list service at once, so
    ''' building the form already needs network access; an exception from that call escapes from
    ''' New.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' With a substitute logged in, the titular's fiscal code is read from [Anagrafica Studio]
        ' in datibase by gCodMed; otherwise the logged-in identity is itself the titular.
        If gMedPrescSostituto <> "" Then
            Dim cn As New SqlConnection

            cn.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & ";Initial Catalog=datibase;Connection Timeout=300"
            cn.Open()

            CFMedicoTitolare = PrendiCampo("[Anagrafica Studio]", "CF", "CodiceM = '" & gCodMed & "'", cn)

            cn.Close()
            cn = Nothing
        Else
            CFMedicoTitolare = gCodIdentificativo
        End If

        ' Defaults the start date to the first day of the current month: for month 3 the string is
        ' "01/3/" plus the year, which CDate parses with the current culture's day-first order.
        dtaDataDA.Value = CDate("01/" & Now.Month & "/" & Now.Year)


        ' An empty action only fills the list; the "Report" branch that writes to BloccoAppunti is
        ' skipped.
        ElencoPersonaleIstruzione("")


    End Sub
    ''' <summary>
    ''' Turns a value beginning yyyy-mm-dd into dd/mm/yyyy by fixed positions, e.g.
    ''' "1999-12-31T00:00" gives "31/12/1999"; input shorter than 10 characters makes Substring
    ''' throw.
    ''' </summary>
    Private Function FormattaDataView(ByVal Data As String) As String
        FormattaDataView = Trim(Data.Substring(8, 2) & "/" & Data.Substring(5, 2) & "/" & Data.Substring(0, 4))
    End Function
    ''' <summary>
    ''' Reorders dd/mm/yyyy text into yyyy/mm/dd for the web service, e.g. "31/12/1999" gives
    ''' "1999/12/31". Callers pass a Date, which VB converts to text with the current culture, so
    ''' the fixed positions only work where that text has two-digit day and month.
    ''' </summary>
    Private Function FormattaDataWebServices(ByVal Data As String) As String
        FormattaDataWebServices = Trim(Data.Substring(6, 4) & "/" & Data.Substring(3, 2) & "/" & Data.Substring(0, 2))
    End Function
    ''' <summary>
    ''' Starts the companion executable unless the error marker file exists, then either ends the
    ''' process or returns to Form1 depending on the button's Tag.
    ''' </summary>
    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        ' Dir returns an empty string when the file is absent, so the executable runs only when no
        ' error marker is present.
        If Dir(My.Application.Info.DirectoryPath & "\erroreriparadb.txt") = "" Then
            Shell(My.Application.Info.DirectoryPath & "\dordalixnew.exe", AppWinStyle.NormalFocus)
        End If

        ' With Tag "END" the End statement stops the whole application at once, skipping form
        ' closing events.
        If btnEsci.Tag = "END" Then
            End
        Else
            Me.Close()
            Form1.Show()
        End If
    End Sub
    ''' <summary>
    ''' Formats the service's code and description as two lines for the error boxes shown after
    ''' failed web calls.
    ''' </summary>
    Private Function ErroreMessaggio(esito As String, descrizioneEsito As String) As String
        Dim errore As String

        errore = "Codice Errore: " & esito & vbCrLf
        errore = errore & "Descrizione Errore: " & descrizioneEsito

        ErroreMessaggio = errore
    End Function
    ''' <summary>
    ''' Asks the service for the titular's school staff patients and rebuilds the list with three
    ''' columns. When Azione is "Report" it also saves the listed fiscal codes as one comma-joined
    ''' note in BloccoAppunti.
    ''' </summary>
    Public Sub ElencoPersonaleIstruzione(Azione As String)
        ' The callback is process-wide through ServicePointManager; it is set again before each
        ' web call so the handshake uses ValidaCertificato.
        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidaCertificato

        Dim client As New wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePTClient
        Dim i As Integer

        ' The same identity goes into the WCF credentials here and into the HTTP Authorization
        ' header below.
        client.ClientCredentials.UserName.UserName = gCodIdentificativo
        client.ClientCredentials.UserName.Password = gPassword

        ' The OperationContextScope makes OutgoingMessageProperties apply to the call made on this
        ' client's channel; leaving the Using block ends the scope, even through the Exit Sub
        ' below.
        Using New OperationContextScope(client.InnerChannel)
            Dim httpRequestProperty = New System.ServiceModel.Channels.HttpRequestMessageProperty
            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)

            Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding

            ' Header value is "Basic " plus the Base64 of the ASCII bytes of "id:password"; any
            ' non-ASCII character turns into "?" before encoding.
            httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(gCodIdentificativo & ":" & gPassword)))

            Dim richiesta As New wsElencoPersonaleIstruzione.ElencoPersonaleIstruzioneRichiesta
            Dim ricevuta As wsElencoPersonaleIstruzione.ElencoPersonaleIstruzioneRicevuta
            Dim esito As String
            Dim descrizioneEsito As String
            richiesta.idUtenteRichiedente = gCodIdentificativo
            richiesta.cfMedicoTitolare = CFMedicoTitolare
            ' The PIN goes through EncryptData and the resulting bytes travel as Base64 text.
            richiesta.pinCodeUtente = Convert.ToBase64String(EncryptData(gPincode))

            ' On any failure the channel is aborted and the exception rethrown to the caller;
            ' nothing in this method catches it, so a failure during the constructor stops the
            ' form from being created.
            Try
                ricevuta = client.elencoPersonaleIstruzione(richiesta)
                client.Close()
            Catch
                client.Abort()
                Throw
            End Try

            Dim protocolloTransazione As String
            Dim timestamp As String
            Dim cfAssistito As String
            Dim nomeAssistito As String
            Dim cognomeAssistito As String
            Dim dataUltimoAggiornamentoAssistito As String

            protocolloTransazione = ricevuta.protocolloTransazione
            timestamp = ricevuta.timestamp

            esito = ricevuta.esito
            descrizioneEsito = ricevuta.descrizioneEsito

            ' Any code other than "00" shows the error and leaves before the list is cleared, so
            ' the previous list stays on screen and the Report note is not written.
            If esito = "00" Then

            Else
                MsgBox(ErroreMessaggio(esito, descrizioneEsito), vbCritical)
                Exit Sub
            End If

            ' Clear removes the columns as well as the items, which is why the headers are rebuilt
            ' on every call.
            lstViewTestSierologici.Clear()

            Dim Cognome As New System.Windows.Forms.ColumnHeader()
            Dim Codice As New System.Windows.Forms.ColumnHeader()
            Dim Dataaggiornamento As New System.Windows.Forms.ColumnHeader()

            Cognome.Text = "Nominativo"
            Cognome.TextAlign = HorizontalAlignment.Left
            Cognome.Width = 315
            Codice.TextAlign = HorizontalAlignment.Center
            Codice.Text = "Codice Fiscale"
            Codice.Width = 315
            Dataaggiornamento.TextAlign = HorizontalAlignment.Center
            Dataaggiornamento.Text = "Data Ultimo Aggiornamento"
            Dataaggiornamento.Width = 300
            lstViewTestSierologici.Columns.Add(Cognome)
            lstViewTestSierologici.Columns.Add(Codice)
            lstViewTestSierologici.Columns.Add(Dataaggiornamento)
            lstViewTestSierologici.View = System.Windows.Forms.View.Details

            ' A null or empty listaAssistiti leaves only the headers, while Tag, lblNumero and
            ' lblInfo keep their previous values.
            If ricevuta.listaAssistiti IsNot Nothing Then
                Dim numeroAssistiti = ricevuta.listaAssistiti.Length

                If numeroAssistiti > 0 Then
                    For Each elenco In ricevuta.listaAssistiti
                        cfAssistito = elenco.cfAssistito
                        cognomeAssistito = elenco.cognomeAssistito
                        nomeAssistito = elenco.nomeAssistito
                        dataUltimoAggiornamentoAssistito = elenco.dataUltimoAggiornamentoAssistito

                        ' Layout relied on elsewhere: text is "surname name", SubItems(1) the
                        ' fiscal code, SubItems(2) the last update date; the double-click and
                        ' export code read these positions.
                        itm = lstViewTestSierologici.Items.Add(Trim(cognomeAssistito) & " " & Trim(nomeAssistito))
                        itm.SubItems.Add(Trim(cfAssistito))
                        itm.SubItems.Add(FormattaDataView(dataUltimoAggiornamentoAssistito.ToString()))
                    Next
                    ' Columns(0).ListView is the list itself, so this sorts the whole list
                    ' ascending by its first column.
                    lstViewTestSierologici.Columns(0).ListView.Sorting = Windows.Forms.SortOrder.Ascending
                    ' This Tag selects the insert branch of the double-click handler and the
                    ' three-column export.
                    lstViewTestSierologici.Tag = "ElencoPersonaleIstruzione"

                    lblNumero.Text = "Numero assistiti facenti parte del personale delle scuole statali: " & lstViewTestSierologici.Items.Count

                    lblInfo.Text = "PER AGGIUNGERE IL TEST SIEROLOGICO CLICCARE DUE VOLTE SUL NOMINATIVO DEL PAZIENTE"

                End If
            End If

        End Using
        ' Lista starts with a comma: codes A and B give ",A,B". With no items it stays Nothing,
        ' and AggiungiParametro stores it as an empty string.
        If Azione = "Report" Then
            Dim Lista As String

            If lstViewTestSierologici.Items.Count > 0 Then
                For i = 0 To lstViewTestSierologici.Items.Count - 1 Step 1
                    Lista = Lista & "," & lstViewTestSierologici.Items(i).SubItems(1).Text
                Next
            End If
            ' Uses the global connection string of the patient database, not datibase.
            Dim cn As New SqlConnection

            cn.ConnectionString = gConnessioneDB
            cn.Open()

            ' UID comes from NEWID() and the timestamp from the server clock; CODICE always
            ' receives the same fixed literal.
            Dim cmde3 As New SqlCommand("INSERT INTO BloccoAppunti(UID,CODICE,NOTE,CODMED, TIME_UPDATE, USER_UPDATE) VALUES(NEWID(),'XXXXXXXXXXXXXXXX',@Note,@CodMed,GETDATE(),@User)", cn)
            AggiungiParametro(cmde3, "@Note", Lista)
            AggiungiParametro(cmde3, "@CodMed", gCodMed)
            AggiungiParametro(cmde3, "@User", CodiceMedicoUtilizzatore)
            cmde3.ExecuteNonQuery()

            cn.Close()
            cn = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Behaviour depends on which list is shown (Tag). Every branch reads SelectedItems(0), so it
    ''' relies on a row being selected when the double-click arrives.
    ''' </summary>
    Private Sub lstViewTestSierologici_DoubleClick(sender As Object, e As EventArgs) Handles lstViewTestSierologici.DoubleClick
        Dim esito As String

        If lstViewTestSierologici.Items.Count > 0 Then
            ' Tests list: opens the panel in edit mode, hiding the date and insert controls and
            ' showing delete and change-outcome.
            If lstViewTestSierologici.Tag = "ElencoTestSierologici" Then
                pnlBottoni.Enabled = False
                pnlInsert.Visible = True
                pnlFuoriElenco.Visible = False
                btnEsci.Enabled = False
                lstViewTestSierologici.Enabled = False
                btnSalva.Enabled = False
                rbtNegativo.Checked = True
                rbtIGG.Checked = False
                rbtIGM.Checked = False
                rbtIGGIGM.Checked = False
                lblNominativo.Text = lstViewTestSierologici.SelectedItems(0).Text & " " & lstViewTestSierologici.SelectedItems(0).SubItems(1).Text & " - " & lstViewTestSierologici.SelectedItems(0).SubItems(2).Text
                CodiceAssistitoInsert = lstViewTestSierologici.SelectedItems(0).SubItems(1).Text
                Label1.Visible = False
                dtaInsert.Visible = False
                btnInsert.Visible = False
                btnCancellaTest.Visible = True
                btnModificaEsito.Visible = True
                rbtRifiuta.Visible = False

                ' SubItems(5) holds the outcome text written by ElencoTestSierologici from the
                ' local TIPO; it is mapped back to the radio buttons. Text matching no branch
                ' leaves the negative choice set above.
                esito = lstViewTestSierologici.SelectedItems(0).SubItems(5).Text

                If esito = "Positivo" Then
                    rbtPositivo.Checked = True
                    pnlPositivo.Visible = True
                ElseIf esito = "Positivo - IGG" Then
                    rbtPositivo.Checked = True
                    rbtIGG.Checked = True
                    pnlPositivo.Visible = True
                ElseIf esito = "Positivo - IGM" Then
                    rbtPositivo.Checked = True
                    rbtIGM.Checked = True
                    pnlPositivo.Visible = True
                ElseIf esito = "Positivo - IGG+IGM" Then
                    rbtPositivo.Checked = True
                    rbtIGGIGM.Checked = True
                    pnlPositivo.Visible = True
                ElseIf esito = "Negativo" Then
                    rbtNegativo.Checked = True
                ElseIf esito = "" Then
                    rbtNegativo.Checked = True
                End If
            End If

            ' Refusals list: after confirmation only local TIPO 13 rows are removed (any value
            ' other than "Eseguito" takes DeleteTestDB's refusal branch), no web call is made, and
            ' the refusals list is reloaded for the same dates.
            If lstViewTestSierologici.Tag = "ElencoTestRifiuti" Then
                If MsgBox("DESIDERA CANCELLARE IL RIFIUTO AL TEST SIEROLOGICO DEL " & lstViewTestSierologici.SelectedItems(0).SubItems(2).Text & " PER IL PAZIENTE " & UCase(lstViewTestSierologici.SelectedItems(0).Text) & "?", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
                    Call DeleteTestDB(lstViewTestSierologici.SelectedItems(0).SubItems(1).Text, "", "Rifiuto")

                    MsgBox("Transazione andata a buon fine")

                    ElencoTestSierologiciRifiuti(dtaDataDA.Value, dtaDataA.Value)
                End If
            End If

            ' Staff list: opens the panel in insert mode with the refusal option offered; in this
            ' list SubItems(1) is the fiscal code.
            If lstViewTestSierologici.Tag = "ElencoPersonaleIstruzione" Then
                pnlBottoni.Enabled = False
                pnlInsert.Visible = True
                pnlFuoriElenco.Visible = False
                btnEsci.Enabled = False
                lstViewTestSierologici.Enabled = False
                btnSalva.Enabled = False
                rbtNegativo.Checked = True
                btnCancellaTest.Visible = False
                btnModificaEsito.Visible = False
                rbtRifiuta.Visible = True
                Label1.Visible = True
                dtaInsert.Visible = True
                btnInsert.Visible = True
                rbtRifiuta.Visible = True
                lblNominativo.Text = lstViewTestSierologici.SelectedItems(0).Text & " " & lstViewTestSierologici.SelectedItems(0).SubItems(1).Text & " - " & lstViewTestSierologici.SelectedItems(0).SubItems(2).Text
                CodiceAssistitoInsert = lstViewTestSierologici.SelectedItems(0).SubItems(1).Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Derives the TIPO code from the radio buttons and changes only local data: it updates the row
    ''' whose MOTIVO is the protocol, or, when none exists, makes sure the patient exists and
    ''' inserts a new test row.
    ''' </summary>
    Private Sub ModificaEsitoTestSierologico(CodiceAssistito As String, protocolloTransazione As String, EsitoTest As String)
        Dim cn2 As New SqlConnection()
        Dim esito As Integer = 0

        cn2.ConnectionString = gConnessioneDB
        cn2.Open()

        ' Examples: Positivo with IGM gives 15, Positivo with no subtype gives 12; with neither
        ' main choice checked the code stays 0.
        If rbtNegativo.Checked Then
            esito = 11
        End If

        If rbtPositivo.Checked Then

            If rbtIGG.Checked Then
                esito = 14
            End If
            If rbtIGM.Checked Then
                esito = 15
            End If
            If rbtIGGIGM.Checked Then
                esito = 16
            End If
            ' Plain positive (12) is chosen only when no subtype is checked, so a checked subtype
            ' always overrides it.
            If rbtIGG.Checked = False And rbtIGM.Checked = False And rbtIGGIGM.Checked = False Then
                esito = 12
            End If
        End If

        Dim ControlloPresenza As String = ""
        Dim cn As New SqlConnection

        cn.ConnectionString = gConnessioneDB
        cn.Open()

        ' The presence check matches MOTIVO alone, while the UPDATE below also requires CODICE to
        ' match.
        ControlloPresenza = PrendiCampo("Vaccinazioni", "MOTIVO", "MOTIVO='" & CheckApice(protocolloTransazione) & "'", cn)

        cn.Close()
        cn = Nothing

        If ControlloPresenza <> "" Then

            ' Only TIPO and the audit columns change; the code is an Integer, concatenated
            ' directly into the statement text.
            Dim cmdE As New SqlCommand("UPDATE Vaccinazioni SET TIPO = " & esito & ",TIME_UPDATE= GETDATE(), USER_UPDATE=@User WHERE CODICE=@Codice AND MOTIVO=@Motivo", cn2)
            AggiungiParametro(cmdE, "@User", CodiceMedicoUtilizzatore)
            AggiungiParametro(cmdE, "@Codice", CodiceAssistito)
            AggiungiParametro(cmdE, "@Motivo", protocolloTransazione)
            cmdE.ExecuteNonQuery()


        Else
            ' No local row for this protocol: the patient must exist in [Anagrafica Pazienti]
            ' before a Vaccinazioni row for that code is added.
            Dim ControlloPresenzaPAZPr As Integer = 0
            Dim cn3 As New SqlConnection

            cn3.ConnectionString = gConnessioneDB
            cn3.Open()

            ' count(*) comes back as text and Val turns it into a number, 0 when the patient is
            ' absent.
            ControlloPresenzaPAZPr = Val(PrendiCampo("[Anagrafica Pazienti]", "count(*)", "Codice='" & CheckApice(CodiceAssistito) & "'", cn3))

            cn3.Close()
            cn3 = Nothing

            If ControlloPresenzaPAZPr = 0 Then
                InserisciTestAnagrafica(CodiceAssistito)
            End If

            ' InseriscTestDB takes the test date from dtaInsert, so the picker is set to the date
            ' shown in SubItems(3) for the insert and then restored to the user's value.
            Dim DataPrecedente As Date = dtaInsert.Value
            dtaInsert.Value = CDate(lstViewTestSierologici.SelectedItems(0).SubItems(3).Text)
            InseriscTestDB(esito, CodiceAssistito, protocolloTransazione)
            dtaInsert.Value = DataPrecedente
        End If

        cn2.Close()
        cn2 = Nothing
    End Sub
    ''' <summary>
    ''' Creates a minimal patient record from a fiscal code: birth date, sex, birthplace and age
    ''' come from CalcoloCFInverso, surname and name from the selected row, and Codiceold is the
    ''' current maximum plus one, or 1 when no positive value exists.
    ''' </summary>
    Private Sub InserisciTestAnagrafica(CodiceFiscale As String)
        Dim DataNascita As String = ""
        Dim Sesso As String = ""
        Dim CittaNascita As String = ""
        Dim Eta As Integer = 0
        Dim data As String = ""
        Dim giorno As String = ""
        Dim mese As String = ""

        Call CalcoloCFInverso(CodiceFiscale, DataNascita, Sesso, CittaNascita, Eta)

        Dim PrCodiceXT As Long = 0
        Dim cn1 As New SqlConnection()

        cn1.ConnectionString = gConnessioneDB
        cn1.Open()

        ' The "order by codiceold desc" condition makes PrendiCampo return the highest value,
        ' which is compared with 0 through late-bound conversion.
        If PrendiCampo("[Anagrafica Pazienti]", "Codiceold", "1=1 order by codiceold desc", cn1) > 0 Then
            PrCodiceXT = PrendiCampoNumero("[Anagrafica Pazienti]", "MAX(Codiceold)+1", "1=1", cn1)
        Else
            PrCodiceXT = 1
        End If

        cn1.Close()


        ' Builds today's date as ddmmyyyy with zero padding, e.g. day 5 of month 3 gives "0503"
        ' followed by the year.
        If Today.Day < 10 Then
            giorno = "0" & Today.Day
        Else
            giorno = Today.Day
        End If
        If Today.Month < 10 Then
            mese = "0" & Today.Month
        Else
            mese = Today.Month
        End If
        data = giorno & mese & Today.Year

        Dim cn As New SqlConnection

        cn.ConnectionString = gConnessioneDB
        cn.Open()

        ' Positional INSERT with no column list: the order of values must match the table's column
        ' order exactly, so adding or reordering a column in the table breaks this statement.
        Dim cmde As New SqlCommand("INSERT INTO [Anagrafica Pazienti] VALUES(@Codice,'OCC',@CodReg,'" & gAslNum & "','" & gDsNum & "','-1',@Codice,'" & CheckApice(lstViewTestSierologici.SelectedItems(0).Text) & "','" & CheckApice(lstViewTestSierologici.SelectedItems(0).SubItems(1).Text) & "','" & Eta & "','VIA','" & Sesso & "','','" & gAslNum & "',@CodMed,'" & data & "','','12','10','',@DataNascita,'1','','0','0','0','" & CheckApice(CittaNascita) & "','" & gDsNum & "','','','','','','0',Null,Null,'',0,Null,GETDATE(),@User,'0','0','0','0','0','0','',''," & PrCodiceXT & ",'SSN',Null,Null,Null,Null,Null,Null,Null)", cn)
        AggiungiParametro(cmde, "@Codice", CodiceFiscale)
        AggiungiParametro(cmde, "@CodReg", gCodReg)
        AggiungiParametro(cmde, "@CodMed", gCodMed)
        AggiungiParametro(cmde, "@DataNascita", DataNascita)
        AggiungiParametro(cmde, "@User", CodiceMedicoUtilizzatore)
        cmde.ExecuteNonQuery()

        cn.Close()
        cn = Nothing

    End Sub
    ''' <summary>
    ''' Decodes the fixed layout of an Italian fiscal code with zero-based offsets: year at 6-7,
    ''' month letter at 8, day at 9-10 (plus 40 for women), place code at 11-14. Results come back
    ''' through the ByRef arguments.
    ''' </summary>
    Private Function CalcoloCFInverso(CodiceFiscale As String, ByRef DataNascita As String, ByRef Sesso As String, ByRef CittaNascita As String, ByRef Eta As Integer) As String
        Dim Giorno As Integer = 0
        Dim Anno As String = ""
        Dim MeseLitt As String = ""
        Dim MeseNum As Integer = 0
        Dim RifMese As Integer = 0
        Dim cn As New SqlConnection()

        ' The two digits are converted implicitly to Integer; non-digit characters at these
        ' positions throw.
        Giorno = CodiceFiscale.Substring(9, 2).ToString()
        MeseNum = Mese(CodiceFiscale.Substring(8, 1).ToString())
        Anno = CodiceFiscale.Substring(6, 2).ToString()

        ' The two-digit year is compared as text with the last two digits of the current year:
        ' when the year ends in 24, "85" becomes 1985 and "10" becomes 2010; an equal value falls
        ' into the 1900s.
        If Anno >= Year(Today).ToString.Substring(2, 2) Then
            Anno = "19" & Anno
        Else
            Anno = "20" & Anno
        End If

        If MeseNum < 10 Then
            MeseLitt = "0" & MeseNum
        Else
            MeseLitt = MeseNum
        End If
        RifMese = Giorno

        ' A day above 40 means female: 52 gives day 12 and "F". Exactly 40 gives 0 and so stays
        ' male with day 40.
        If RifMese - 40 > 0 Then
            Giorno = Giorno - 40
            Sesso = "F"
        Else
            Sesso = "M"
        End If

        If Giorno < 10 Then
            DataNascita = "0" & Giorno & "/" & MeseLitt & "/" & Anno
        Else
            DataNascita = Giorno & "/" & MeseLitt & "/" & Anno
        End If

        ' DateDiff with DateInterval.Year counts year boundaries crossed, not birthdays passed:
        ' someone born in December is 1 the following January.
        Eta = DateDiff(DateInterval.Year, CDate(DataNascita), Date.Today())

        cn.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & ";Initial Catalog=datibase;Connection Timeout=300"
        cn.Open()

        ' The birthplace name is looked up in datibase's fiscal code table by the four-character
        ' place code.
        CittaNascita = PrendiCampo("datibase.dbo.[Codice Fiscale]", "Comune", "Codicec ='" & CheckApice(CodiceFiscale.Substring(11, 4).ToString()) & "'", cn)

        cn.Close()
        cn = Nothing
    End Function
    ''' <summary>
    ''' Returns the month number from the letter's position in A,B,C,D,E,H,L,M,P,R,S,T, e.g. "H" at
    ''' index 5 gives 6. Input is upper-cased first; an unknown letter leaves the result 0, which
    ''' the caller turns into month "00" and CDate then rejects.
    ''' </summary>
    Private Function Mese(ByVal CarattereMese As String) As Integer
        Dim CodiceMese()
        Dim NomeMese()
        Dim ConIndice As Integer
        CodiceMese = Split("A,B,C,D,E,H,L,M,P,R,S,T", ",")
        NomeMese = Split("Gennaio,Febbraio,Marzo,Aprile,Maggio,Giugno,Luglio,Agosto,Settembre,Ottobre,Novembre,Dicembre", ",")
        CarattereMese = UCase(CarattereMese)
        For ConIndice = 0 To UBound(CodiceMese)
            If CarattereMese = CodiceMese(ConIndice).ToString Then
                Mese = ConIndice + 1
            End If
        Next
    End Function
    ''' <summary>
    ''' Asks the service to delete a test identified by encrypted fiscal code and protocol; only
    ''' when it succeeds is the matching local row removed and the tests list reloaded from the
    ''' pickers.
    ''' </summary>
    Private Sub CancellazioneTestSierologico(CodiceFiscale As String, ProtocolloTransizione As String, TipoElenco As String)
        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidaCertificato

        Dim client As New wsCancellazioneTestSierologico.cancellazioneTestSierologicoPTClient

        client.ClientCredentials.UserName.UserName = gCodIdentificativo
        client.ClientCredentials.UserName.Password = gPassword


        Using New OperationContextScope(client.InnerChannel)
            Dim httpRequestProperty = New System.ServiceModel.Channels.HttpRequestMessageProperty
            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)

            Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding

            httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(gCodIdentificativo & ":" & gPassword)))


            Dim richiesta As New wsCancellazioneTestSierologico.CancellazioneTestSierologicoRichiesta
            Dim ricevuta As wsCancellazioneTestSierologico.CancellazioneTestSierologicoRicevuta

            richiesta.idUtenteRichiedente = gCodIdentificativo
            richiesta.cfMedicoTitolare = CFMedicoTitolare
            richiesta.pinCodeUtente = Convert.ToBase64String(EncryptData(gPincode))

            ' The patient's fiscal code is encrypted and Base64-encoded the same way as the PIN.
            richiesta.cfAssistito = Convert.ToBase64String(EncryptData(CodiceFiscale))
            richiesta.protocolloTransazione = ProtocolloTransizione

            Try
                ricevuta = client.cancellazioneTestSierologico(richiesta)
                client.Close()
            Catch
                client.Abort()
                Throw
            End Try

            Dim protocolloTransazione As String
            Dim timestamp As String

            Dim esito As String
            Dim descrizioneEsito As String

            protocolloTransazione = ricevuta.protocolloTransazione
            timestamp = ricevuta.timestamp

            esito = ricevuta.esito
            descrizioneEsito = ricevuta.descrizioneEsito

            ' The local delete runs only after the remote one succeeds, so a refused delete leaves
            ' both sides unchanged.
            If esito = "00" Then

                Call DeleteTestDB(CodiceFiscale, ProtocolloTransizione, "Eseguito")

                MsgBox(descrizioneEsito, vbInformation)

                ' The list is reloaded here, and btnCancellaTest_Click reloads it again after this
                ' method returns.
                Call ElencoTestSierologici(FormattaDataWebServices(dtaDataDA.Value), FormattaDataWebServices(dtaDataA.Value))
            Else

                MsgBox(ErroreMessaggio(esito, descrizioneEsito))

            End If

        End Using
    End Sub

    ''' <summary>
    ''' Leaves the insert panel without saving anything.
    ''' </summary>
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        Call RiattivaTasti()
    End Sub

    ''' <summary>
    ''' A refusal is stored only locally; negative and positive results are sent to the service
    ''' first, and the local row and certificate follow only when a protocol comes back.
    ''' </summary>
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        Dim protocolloTransazione As String
        Dim esito As String

        ' ControlloPresenzaTestSielogico inserts the refusal (TIPO 13) unless one already exists
        ' for this patient.
        If rbtRifiuta.Checked Then Call ControlloPresenzaTestSielogico()

        If rbtNegativo.Checked Then
            ' InserisciTestSierologico returns Nothing when the service rejects the test; VB
            ' treats Nothing as equal to "", so nothing is saved and no certificate is offered.
            protocolloTransazione = InserisciTestSierologico(CodiceAssistitoInsert, FormattaDataWebServices(dtaInsert.Value))

            If protocolloTransazione <> "" Then
                ' Runs before the insert to remove any earlier refusal for this patient, since a
                ' performed test replaces it.
                Call ControlloPresenzaTestSielogico()
                esito = "NEGATIVO"
                Call InseriscTestDB(11, CodiceAssistitoInsert, protocolloTransazione)

                Call stampaCertificato(CodiceAssistitoInsert, esito)
            End If
        End If

        If rbtPositivo.Checked Then
            protocolloTransazione = InserisciTestSierologico(CodiceAssistitoInsert, FormattaDataWebServices(dtaInsert.Value))

            If protocolloTransazione <> "" Then
                Call ControlloPresenzaTestSielogico()
                esito = "POSITIVO"

                ' The four checks are independent: plain positive (12) is stored when no subtype
                ' is checked, otherwise one row per checked subtype.
                If rbtIGG.Checked = False And rbtIGM.Checked = False And rbtIGGIGM.Checked = False Then
                    Call InseriscTestDB(12, CodiceAssistitoInsert, protocolloTransazione)
                End If
                If rbtIGG.Checked Then
                    Call InseriscTestDB(14, CodiceAssistitoInsert, protocolloTransazione)
                End If
                If rbtIGM.Checked Then
                    Call InseriscTestDB(15, CodiceAssistitoInsert, protocolloTransazione)
                End If
                If rbtIGGIGM.Checked Then
                    Call InseriscTestDB(16, CodiceAssistitoInsert, protocolloTransazione)
                End If

                Call stampaCertificato(CodiceAssistitoInsert, esito)
            End If
        End If

        ' The screen goes back to its main state whatever the outcome, including when the service
        ' rejected the test.
        Call RiattivaTasti()
    End Sub
    ''' <summary>
    ''' Checks whether a refusal row (TIPO 13) exists for CodiceAssistitoInsert: for a performed
    ''' test it deletes it and logs the delete in MSDelete; for a refusal it inserts one only when
    ''' none exists.
    ''' </summary>
    Private Sub ControlloPresenzaTestSielogico()
        Dim cn As New SqlConnection

        cn.ConnectionString = gConnessioneDB
        cn.Open()

        ' Returns the Tipo of a matching refusal row (13) or a non-positive value when there is
        ' none; only a positive result counts as present.
        Dim ControlloPresenza As Integer = Val(PrendiCampoNumero("Vaccinazioni", "Tipo", "Codice='" & CheckApice(CodiceAssistitoInsert) & "' and Tipo = '13'", cn))

        cn.Close()


        If (rbtNegativo.Checked Or rbtPositivo.Checked) AndAlso ControlloPresenza > 0 Then

            Dim cn2 As New SqlConnection

            cn2.ConnectionString = gConnessioneDB
            cn2.Open()

            Dim cmdE As New SqlCommand("DELETE FROM Vaccinazioni WHERE CODICE=@Codice AND TIPO = 13", cn2)
            AggiungiParametro(cmdE, "@Codice", CodiceAssistitoInsert)
            cmdE.ExecuteNonQuery()


            Dim CodiceXT As String = "'" & CodiceAssistitoInsert & "'"
            ' MSDelete records the table and a text WHERE clause naming the same rows as the
            ' DELETE above, together with user and time.
            Dim cmdMSDelete As New SqlCommand("INSERT INTO MSDelete(Tabella,CHIAVE,TIME_UPDATE, USER_UPDATE) VALUES('Vaccinazioni','CODICE=" & CheckApice(CodiceXT) & " AND TIPO = 13',GETDATE(),@User)", cn2)
            AggiungiParametro(cmdMSDelete, "@User", CodiceMedicoUtilizzatore)
            cmdMSDelete.ExecuteNonQuery()

            cn2.Close()
            cn2 = Nothing
        End If

        ' A refusal is stored with an empty protocol, so its MOTIVO is empty and the
        ' protocol-based lookups never match it.
        If rbtRifiuta.Checked Then
            If ControlloPresenza = 0 Then
                Call InseriscTestDB(13, CodiceAssistitoInsert, "")
                MsgBox("Transazione andata a buon fine")
            Else
                MsgBox("Il Rifiuto al Test Sierologico è stato già inserito per l'assistito indicato!", vbCritical)
            End If
        End If
        cn = Nothing
    End Sub
    ''' <summary>
    ''' Builds and prints a certificate: loads an RTF template from datibase, fills the placeholders
    ''' with doctor data (blanked for a substitute), patient data and optionally the outcome, then
    ''' prints the plain text of the result.
    ''' </summary>
    Private Sub stampaCertificato(CodiceAssistito As String, Esito As String)
        Dim cnTEST As New SqlConnection
        Dim cnPaz As SqlConnection
        Dim RtfCert As String
        Dim IndirizzoResidenza As String
        Dim LuogoNascita As String
        Dim IndirizzoNascita As String
        Dim DataNascita As String
        Dim Sesso As String

        ' Any leftover TestSierologico.txt is removed even when the user declines to print.
        If Dir(My.Application.Info.DirectoryPath & "\TestSierologico.txt") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\TestSierologico.txt")
        End If

        If MsgBox("DESIDERA STAMPARE IL CERTIFICATO DEL TEST SIEROLOGICO EFFETTUATO?", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then

            cnTEST.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & ";Initial Catalog=datibase;Connection Timeout=300"
            cnTEST.Open()

            ' The template is fetched by its fixed name in the certificati table.
            RtfCert = PrendiCampo("certificati", "Testo", "Nome = '.ATTESTAZIONE TESTSIEROLOGICO.rtf'", cnTEST)

            '--------PULIZIA DEL CERTIFICATO ------------
            RtfCert = RtfCert.Replace("data ____________", "DATA ODIERNA") '----pulizia data ------
            '--------REPLACE --------------------------------
            cnTEST.Close()

            ' Substitute branch: the name comes from Sostituti in DB plus gCodMed, and studio
            ' fields are blanked. The longer patterns containing %CODREG% and %DISTMED% are
            ' replaced before the bare placeholders so their labels disappear with them; reversing
            ' the order would leave the labels behind.
            If gMedPrescSostituto <> "" Then

                Dim cn2 As New SqlConnection

                cn2.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed & ";Connection Timeout=300"
                cn2.Open()

                NominativoSostituto = PrendiCampo("Sostituti", "Cognome + ' ' + Nome", "CF = '" & gCodIdentificativo & "'", cn2)

                cn2.Close()
                cn2 = Nothing

                RtfCert = Replace((RtfCert), "%MEDICO%", NominativoSostituto)
                RtfCert = Replace((RtfCert), "codice %CODREG%", "") ' -----pulizia codice regionale
                RtfCert = Replace((RtfCert), "- Distretto %DISTMED%", "")
                RtfCert = Replace((RtfCert), "Cod. Regionale: %CODREG%", "")
                RtfCert = Replace((RtfCert), "%INDSTUDIO%", "") '-------pulizia indirizzo
                RtfCert = Replace((RtfCert), "%CAPSTUDIO%", "") '-------pulizia cap
                RtfCert = Replace((RtfCert), "%CITTASTUDIO%", "")
                RtfCert = Replace((RtfCert), "%CFMEDICO%", "")
                RtfCert = Replace((RtfCert), "%CODREG%", "")
                RtfCert = Replace((RtfCert), "%ASLMED%", "")
                RtfCert = Replace((RtfCert), "%DISTMED%", "")
                RtfCert = Replace((RtfCert), "%TELMEDICO%", "")
                RtfCert = Replace((RtfCert), "%DATA%", Date.Today)
                RtfCert = Replace((RtfCert), "%REGIONE%", "")
            Else
                ' CaricaMedico fills gMedico and must run before its fields are read below.
                RtfCert = Replace((RtfCert), "%MEDICO%", gCognomeMedico + " " + gNomeMedico)

                CaricaMedico()

                RtfCert = Replace((RtfCert), "%INDSTUDIO%", gMedico.Indirizzo)
                RtfCert = Replace((RtfCert), "%CAPSTUDIO%", gMedico.Cap)
                RtfCert = Replace((RtfCert), "%CITTASTUDIO%", gMedico.Città)
                RtfCert = Replace((RtfCert), "%CFMEDICO%", gMedico.CF)
                RtfCert = Replace((RtfCert), "%CODREG%", gMedico.CodRegStampa)
                RtfCert = Replace((RtfCert), "%ASLMED%", gMedico.ASLTxt)
                RtfCert = Replace((RtfCert), "%DISTMED%", gMedico.Distretto)
                RtfCert = Replace((RtfCert), "%TELMEDICO%", gMedico.Tel & " - " & gMedico.Cell)
                RtfCert = Replace((RtfCert), "%DATA%", Date.Today)
                RtfCert = Replace((RtfCert), "%REGIONE%", gMedico.RegioneTXT)
            End If

            ' Overwrites the global gConnessioneDB with DB plus gCodMed, which every later method
            ' using gConnessioneDB then inherits.
            gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed & ""

            cnPaz = New SqlConnection

            cnPaz.ConnectionString = gConnessioneDB
            cnPaz.Open()

            Dim cmdR As New SqlCommand("SELECT * FROM [ANAGRAFICA PAZIENTI] WHERE Codice=@Codice", cnPaz)
            AggiungiParametro(cmdR, "@Codice", CodiceAssistito)
            Dim trovatiR As SqlDataReader = cmdR.ExecuteReader()

            IndirizzoResidenza = ""
            LuogoNascita = ""
            IndirizzoNascita = ""
            DataNascita = ""
            Sesso = ""

            ' With several matching rows the last one wins; with none, the %NOME% and %COGNOME%
            ' placeholders stay in the text and the other fields stay empty.
            While trovatiR.Read()
                RtfCert = Replace((RtfCert), "%NOME%", trovatiR("Nome"))
                RtfCert = Replace((RtfCert), "%COGNOME%", trovatiR("cognome"))
                IndirizzoResidenza = trovatiR("Residenza")
                LuogoNascita = trovatiR("luogonascita")
                IndirizzoNascita = trovatiR("indirizzo")
                DataNascita = trovatiR("datanascita")
                Sesso = trovatiR("Sesso")
            End While
            trovatiR.Close()
            trovatiR = Nothing
            cnPaz.Close()
            cnPaz = Nothing

            cnTEST.Open()
            ' The residence ISTAT code drives three separate lookups, and cnTEST is reopened and
            ' closed around each one.
            Dim CodiceIstatRes As String = PrendiCampo("datibase.dbo.[Codice Fiscale]", "codiceistatasl", "codiceISTAT='" & CheckApice(IndirizzoResidenza) & "'", cnTEST)
            cnTEST.Close()
            cnTEST.Open()
            Dim ProvNasc As String = PrendiCampo("datibase.dbo.[Codice Fiscale]", "descrizioneprovincia", "codiceISTAT='" & CheckApice(IndirizzoResidenza) & "'", cnTEST)
            cnTEST.Close()
            'ricerca comune di residenza
            cnTEST.Open()
            Dim ComuneNasc As String = PrendiCampo("datibase.dbo.[Codice Fiscale]", "comune", "codiceISTAT='" & CheckApice(IndirizzoResidenza) & "'", cnTEST)
            cnTEST.Close()
            'ricerca provincia di nascita
            cnTEST.Open()
            ' Whatever their names say, ProvNasc and ComuneNasc come from the residence code and
            ' ProvRes from the birthplace name; the two replacements below place each value
            ' accordingly.
            Dim ProvRes As String = PrendiCampo("datibase.dbo.[Codice Fiscale]", "descrizioneprovincia", "comune='" & CheckApice(LuogoNascita) & "'", cnTEST)
            cnTEST.Close()

            RtfCert = Replace((RtfCert), "%RESIDENZA%", IndirizzoNascita & " a " & ComuneNasc & " (" & ProvNasc & ")")
            RtfCert = Replace((RtfCert), "%NASCITA%", LuogoNascita & " (" & ProvRes & ") il " & DataNascita)
            '-----Pulizia vocale finale ------------------
            RtfCert = Replace((RtfCert), "%VOCALE%", IIf(Sesso = "M", "o", "a"))
            '-----Campi sesso e codice fiscale -------
            RtfCert = Replace((RtfCert), "%CFPAZIENTE%", CodiceAssistito)
            ' The sex letter read from the patient row also picks the ending placed in %VOCALE%,
            ' "o" for M and "a" otherwise.
            RtfCert = Replace((RtfCert), "%SESSO%", Sesso)

            ' The outcome ("NEGATIVO" or "POSITIVO" from btnInsert_Click) is appended after the
            ' label only if the user agrees.
            If (MsgBox("DESIDERA AGGIUNGERE ALLA STAMPA DEL CERTIFICATO L'ESITO DEL TEST SIEROLOGICO EFFETTUATO?", vbQuestion + vbYesNo)) = vbYes Then
                RtfCert = Replace((RtfCert), "Esito test sierologico:", "Esito test sierologico: " & Esito)
            End If

            cnTEST = Nothing

            ' Setting Rtf and reading Text back removes the RTF formatting, so only plain text
            ' lines are printed.
            rtbStampaCertificato.Rtf = RtfCert

            streamToPrint = New StringReader(rtbStampaCertificato.Text)

            ' Print raises PrintPage repeatedly until a page sets HasMorePages to False.
            PrintDocument1.Print()

        End If
    End Sub

    ''' <summary>
    ''' Lines per page are the margin height divided by the font's line height, e.g. 900 / 15 gives
    ''' 60. Lines are drawn at x = 10 from the top margin down.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim count As Integer = 0
        Dim iTopMargin As Single = 0
        Dim yPos As Single = 0
        Dim iLeftMargin As Single = e.MarginBounds.Left
        Dim iTopMargin2 As Single = e.MarginBounds.Top
        iTopMargin = e.MarginBounds.Height / rtbStampaCertificato.Font.GetHeight(e.Graphics)
        Dim line As String = streamToPrint.ReadLine()
        While (count < iTopMargin) And (line IsNot Nothing)
            yPos = iTopMargin2 + (count * rtbStampaCertificato.Font.GetHeight(e.Graphics))

            e.Graphics.DrawString(line, rtbStampaCertificato.Font, Brushes.Black, 10.0F, yPos, New StringFormat())
            count += 1
            ' The next line is read only while room remains, so once a page is full no line has
            ' been taken from the reader and the following page starts with the first unprinted
            ' line.
            If (count < iTopMargin) Then line = streamToPrint.ReadLine()
        End While
        ' Peek returns -1 at the end of the text, which ends the print job.
        If (streamToPrint.Peek() <> -1) Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

    ''' <summary>
    ''' Draws the whole text in one call at a fixed point; it is not attached to PrintDocument1
    ''' through Handles.
    ''' </summary>
    Private Sub OnPrintPage(sender As Object, e As PrintPageEventArgs)
        ' just print text at given coordinates
        e.Graphics.DrawString(rtbStampaCertificato.Text, Me.Font, Brushes.Black, 40.0F, 10.0F)

    End Sub

    ''' <summary>
    ''' Lists refusals (TIPO 13) dated within the range from the local database only, with empty
    ''' protocol and outcome columns so the layout keeps five columns.
    ''' </summary>
    Private Sub ElencoTestSierologiciRifiuti(DataDA As Date, DataA As Date)
        Dim cn As SqlConnection

        lstViewTestSierologici.Clear()

        Dim Cognome As New System.Windows.Forms.ColumnHeader()
        Dim CF As New System.Windows.Forms.ColumnHeader()
        Dim Data As New System.Windows.Forms.ColumnHeader()
        Dim Protocollo As New System.Windows.Forms.ColumnHeader()
        Dim Esito As New System.Windows.Forms.ColumnHeader()

        Cognome.Text = "Nominativo"
        Cognome.TextAlign = HorizontalAlignment.Left
        Cognome.Width = 200
        CF.TextAlign = HorizontalAlignment.Center
        CF.Text = "Codice Fiscale"
        CF.Width = 200
        Data.TextAlign = HorizontalAlignment.Center
        Data.Text = "Data Test"
        Data.Width = 180
        Protocollo.TextAlign = HorizontalAlignment.Center
        Protocollo.Text = "Protocollo"
        Protocollo.Width = 180
        Esito.TextAlign = HorizontalAlignment.Center
        Esito.Text = "Esito Test"
        Esito.Width = 180

        lstViewTestSierologici.Columns.Add(Cognome)
        lstViewTestSierologici.Columns.Add(CF)
        lstViewTestSierologici.Columns.Add(Data)
        lstViewTestSierologici.Columns.Add(Protocollo)
        lstViewTestSierologici.Columns.Add(Esito)
        lstViewTestSierologici.View = System.Windows.Forms.View.Details

        cn = New SqlConnection

        ' Also resets the global gConnessioneDB to DB plus gCodMed.
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed & ""

        cn.ConnectionString = gConnessioneDB
        cn.Open()

        ' One day is added to the end date so rows timestamped during the last day, e.g. at 15:00,
        ' still satisfy DATAULTIMA <= @DataA.
        DataA = DateAdd(DateInterval.Day, 1, DataA)

        Dim cmdR As New SqlCommand("SELECT * FROM [ANAGRAFICA PAZIENTI] AS A, Vaccinazioni AS V WHERE A.CODICE=V.CODICE AND DATAULTIMA >= @DataDA AND DATAULTIMA<=@DataA AND TIPO=13 ORDER BY A.COGNOME,A.NOME", cn)
        ' Dates are passed as text in the current culture and converted by SQL Server when
        ' compared with DATAULTIMA, so both sides have to agree on date order.
        AggiungiParametro(cmdR, "@DataDA", CStr(DataDA))
        AggiungiParametro(cmdR, "@DataA", CStr(DataA))
        Dim trovatiR As SqlDataReader = cmdR.ExecuteReader()

        While trovatiR.Read()
            itm = lstViewTestSierologici.Items.Add(Trim(trovatiR("Cognome")) & " " & Trim(trovatiR("Nome")))
            itm.SubItems.Add(Trim(trovatiR("Codice")))
            ' Only the first 10 characters of the stored date are shown.
            itm.SubItems.Add(Mid(trovatiR("Dataultima"), 1, 10))
            itm.SubItems.Add("")
            itm.SubItems.Add("")
        End While

        trovatiR.Close()
        trovatiR = Nothing

        cn.Close()
        cn = Nothing

        lstViewTestSierologici.Columns(0).ListView.Sorting = Windows.Forms.SortOrder.Ascending

        lstViewTestSierologici.Tag = "ElencoTestRifiuti"

        lblNumero.Text = "Numero dei test sierologici comunicati correttamente al SistemaTS non presenti nell'elenco: " & lstViewTestSierologici.Items.Count

        lblInfo.Text = "PER ELIMINARE UN TEST SIEROLOGICO CLICCARE DUE VOLTE SUL NOMINATIVO DEL PAZIENTE"

    End Sub
    ''' <summary>
    ''' Gets from the service the tests sent between two yyyy/mm/dd dates and rebuilds a six-column
    ''' list; for each test the local TIPO matching its fiscal code and protocol gives the outcome
    ''' text, and positive rows are shown in red.
    ''' </summary>
    Private Sub ElencoTestSierologici(DataDA As String, DataA As String)

        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidaCertificato

        Dim client As New wsElencoTestSierologici.elencoTestSierologiciPTClient

        client.ClientCredentials.UserName.UserName = gCodIdentificativo
        client.ClientCredentials.UserName.Password = gPassword

        Using New OperationContextScope(client.InnerChannel)
            Dim httpRequestProperty = New System.ServiceModel.Channels.HttpRequestMessageProperty
            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)

            Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding

            httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(gCodIdentificativo & ":" & gPassword)))

            Dim richiesta As New wsElencoTestSierologici.ElencoTestSierologiciRichiesta
            Dim ricevuta As wsElencoTestSierologici.ElencoTestSierologiciRicevuta

            richiesta.idUtenteRichiedente = gCodIdentificativo
            richiesta.cfMedicoTitolare = CFMedicoTitolare
            richiesta.pinCodeUtente = Convert.ToBase64String(EncryptData(gPincode))
            richiesta.dataDa = DataDA
            richiesta.dataA = DataA

            Try
                ricevuta = client.elencoTestSierologici(richiesta)
                client.Close()
            Catch
                client.Abort()
                Throw
            End Try

            Dim protocolloTransazione As String
            Dim timestamp As String
            Dim cfAssistito As String
            Dim cognomeAssistito As String
            Dim nomeAssistito As String
            Dim dataTest As String
            Dim timestampInvioTestSierologico As String
            Dim esito As String
            Dim descrizioneEsito As String

            protocolloTransazione = ricevuta.protocolloTransazione
            timestamp = ricevuta.timestamp

            esito = ricevuta.esito
            descrizioneEsito = ricevuta.descrizioneEsito

            If esito = "00" Then

            Else
                MsgBox(ErroreMessaggio(esito, descrizioneEsito), vbCritical)
                Exit Sub
            End If

            lstViewTestSierologici.Clear()

            Dim Cognome As New System.Windows.Forms.ColumnHeader()
            Dim Nome As New System.Windows.Forms.ColumnHeader()
            Dim CF As New System.Windows.Forms.ColumnHeader()
            Dim ColDataTest As New System.Windows.Forms.ColumnHeader()
            Dim ProtocolloTrans As New System.Windows.Forms.ColumnHeader()
            Dim EsitoTest As New System.Windows.Forms.ColumnHeader()

            Cognome.Text = "Cognome"
            Cognome.TextAlign = HorizontalAlignment.Left
            Cognome.Width = 180
            Nome.TextAlign = HorizontalAlignment.Left
            Nome.Text = "Nome"
            Nome.Width = 180
            CF.TextAlign = HorizontalAlignment.Center
            CF.Text = "Codice Fiscale"
            CF.Width = 150
            ColDataTest.TextAlign = HorizontalAlignment.Center
            ColDataTest.Text = "Data Test"
            ColDataTest.Width = 120
            ProtocolloTrans.TextAlign = HorizontalAlignment.Center
            ProtocolloTrans.Text = "Protocollo"
            ProtocolloTrans.Width = 150
            EsitoTest.TextAlign = HorizontalAlignment.Center
            EsitoTest.Text = "Esito Test"
            EsitoTest.Width = 150


            lstViewTestSierologici.Columns.Add(Cognome)
            lstViewTestSierologici.Columns.Add(Nome)
            lstViewTestSierologici.Columns.Add(CF)
            lstViewTestSierologici.Columns.Add(ColDataTest)
            lstViewTestSierologici.Columns.Add(ProtocolloTrans)
            lstViewTestSierologici.Columns.Add(EsitoTest)
            lstViewTestSierologici.View = System.Windows.Forms.View.Details

            If ricevuta.listaTestSierologici IsNot Nothing Then
                Dim numeroTEST = ricevuta.listaTestSierologici.Length

                If numeroTEST > 0 Then
                    For Each elenco In ricevuta.listaTestSierologici
                        cfAssistito = elenco.cfAssistito
                        cognomeAssistito = elenco.cognomeAssistito
                        nomeAssistito = elenco.nomeAssistito
                        dataTest = elenco.dataTest
                        protocolloTransazione = elenco.protocolloTransazione
                        timestampInvioTestSierologico = elenco.timestampInvioTestSierologico

                        itm = lstViewTestSierologici.Items.Add(Trim(cognomeAssistito))
                        itm.SubItems.Add(Trim(nomeAssistito))
                        itm.SubItems.Add(Trim(cfAssistito))
                        itm.SubItems.Add(FormattaDataView(dataTest.ToString()))
                        itm.SubItems.Add(Trim(protocolloTransazione))

                        Dim controllo As Integer = 0

                        Dim cn2 As New SqlConnection

                        cn2.ConnectionString = gConnessioneDB
                        cn2.Open()
                        ' One connection is opened per returned test to read its local TIPO.
                        controllo = PrendiCampoNumero("Vaccinazioni", "Tipo", "Codice='" & CheckApice(cfAssistito) & "' and Motivo = '" & CheckApice(protocolloTransazione) & "'", cn2)
                        cn2.Close()
                        cn2 = Nothing

                        ' Inverse of the codes written by InseriscTestDB; any other code adds no
                        ' sixth sub-item.
                        If controllo = 12 Then
                            itm.SubItems.Add("Positivo")
                            itm.ForeColor = Color.Red
                        ElseIf controllo = 14 Then
                            itm.SubItems.Add("Positivo - IGG")
                            itm.ForeColor = Color.Red
                        ElseIf controllo = 15 Then
                            itm.SubItems.Add("Positivo - IGM")
                            itm.ForeColor = Color.Red
                        ElseIf controllo = 16 Then
                            itm.SubItems.Add("Positivo - IGG+IGM")
                            itm.ForeColor = Color.Red
                        ElseIf controllo = 11 Then
                            itm.SubItems.Add("Negativo")
                        ElseIf controllo = 0 Then
                            itm.SubItems.Add("")
                        End If

                    Next
                    lstViewTestSierologici.Columns(0).ListView.Sorting = Windows.Forms.SortOrder.Ascending
                    ' This Tag selects the edit branch of the double-click handler and the
                    ' six-column export.
                    lstViewTestSierologici.Tag = "ElencoTestSierologici"

                    lblNumero.Text = "Numero dei test sierologici comunicati correttamente al SistemaTS: " & lstViewTestSierologici.Items.Count

                    lblInfo.Text = "PER MODIFICARE L'ESITO OPPURE ELIMINARE UN TEST SIEROLOGICO CLICCARE DUE VOLTE SUL NOMINATIVO DEL PAZIENTE"

                End If
            End If

        End Using
    End Sub


    ''' <summary>
    ''' Registers a test for an encrypted fiscal code and a yyyy/mm/dd date, returning the service's
    ''' protocol on "00". On rejection it shows the error and returns Nothing; communication errors
    ''' propagate to the caller.
    ''' </summary>
    Private Function InserisciTestSierologico(CodiceAssistito As String, DataTest As String) As String
        Dim ProtocolloTransizione As String

        ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidaCertificato

        Dim client As New wsInserimentoTestSierologico.inserimentoTestSierologicoPTClient

        client.ClientCredentials.UserName.UserName = gCodIdentificativo
        client.ClientCredentials.UserName.Password = gPassword

        Using New OperationContextScope(client.InnerChannel)
            Dim httpRequestProperty = New System.ServiceModel.Channels.HttpRequestMessageProperty
            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)

            Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding

            httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(gCodIdentificativo & ":" & gPassword)))


            Dim richiesta As New wsInserimentoTestSierologico.InserimentoTestSierologicoRichiesta
            Dim ricevuta As wsInserimentoTestSierologico.InserimentoTestSierologicoRicevuta

            richiesta.idUtenteRichiedente = gCodIdentificativo
            richiesta.cfMedicoTitolare = CFMedicoTitolare
            richiesta.pinCodeUtente = Convert.ToBase64String(EncryptData(gPincode))

            richiesta.cfAssistito = Convert.ToBase64String(EncryptData(CodiceAssistito))
            richiesta.dataEsecuzioneTestSierologico = DataTest

            Try
                ricevuta = client.inserimentoTestSierologico(richiesta)
                client.Close()
            Catch
                client.Abort()
                Throw
            End Try

            Dim protocolloTransazione As String
            Dim timestamp As String

            Dim esito As String
            Dim descrizioneEsito As String

            protocolloTransazione = ricevuta.protocolloTransazione
            timestamp = ricevuta.timestamp

            esito = ricevuta.esito
            descrizioneEsito = ricevuta.descrizioneEsito

            If esito = "00" Then
                ' Only a successful call copies the protocol into the variable returned below.
                ProtocolloTransizione = protocolloTransazione
                MsgBox(descrizioneEsito, vbInformation)
            Else
                MsgBox(ErroreMessaggio(esito, descrizioneEsito), vbCritical)
            End If
        End Using

        ' ProtocolloTransizione is assigned only on success, so on failure the caller gets
        ' Nothing.
        Return ProtocolloTransizione
    End Function
    ''' <summary>
    ''' With "Eseguito" it deletes the row matching fiscal code and protocol, and only if that
    ''' protocol exists locally; any other value deletes every refusal row (TIPO 13) for the fiscal
    ''' code. Each delete is also logged in MSDelete.
    ''' </summary>
    Private Sub DeleteTestDB(CodiceAssistito As String, protocolloTransazione As String, EsitoTest As String)
        Dim ControlloPresenza As String = ""
        Dim cn1 As New SqlConnection

        cn1.ConnectionString = gConnessioneDB
        cn1.Open()
        ' The existence check matches MOTIVO alone; the DELETE also requires CODICE to match.
        ControlloPresenza = PrendiCampo("Vaccinazioni", "MOTIVO", "MOTIVO='" & CheckApice(protocolloTransazione) & "'", cn1)
        cn1.Close()
        cn1 = Nothing

        Dim cn2 As New SqlConnection

        cn2.ConnectionString = gConnessioneDB
        cn2.Open()

        Dim CodiceXT As String = "'" & CodiceAssistito & "'"
        If EsitoTest = "Eseguito" Then
            If ControlloPresenza <> "" Then
                Dim MotivoXT As String = "'" & protocolloTransazione & "'"

                Dim cmdE As New SqlCommand("DELETE FROM Vaccinazioni WHERE CODICE=@Codice AND MOTIVO=@Motivo", cn2)
                AggiungiParametro(cmdE, "@Codice", CodiceAssistito)
                AggiungiParametro(cmdE, "@Motivo", protocolloTransazione)
                cmdE.ExecuteNonQuery()

                ' The stored key repeats the DELETE's condition with code and protocol in quotes,
                ' so the logged row set matches the deleted one.
                Dim cmdMSDelete As New SqlCommand("INSERT INTO MSDelete(Tabella,CHIAVE,TIME_UPDATE, USER_UPDATE) VALUES('Vaccinazioni','CODICE=" & CheckApice(CodiceXT) & " AND MOTIVO=" & CheckApice(MotivoXT) & "',GETDATE(),@User)", cn2)
                AggiungiParametro(cmdMSDelete, "@User", CodiceMedicoUtilizzatore)
                cmdMSDelete.ExecuteNonQuery()

            End If
        Else
            Dim cmdE As New SqlCommand("DELETE FROM Vaccinazioni WHERE CODICE=@Codice AND TIPO = 13", cn2)
            AggiungiParametro(cmdE, "@Codice", CodiceAssistito)
            cmdE.ExecuteNonQuery()

            Dim cmdMSDelete As New SqlCommand("INSERT INTO MSDelete(Tabella,CHIAVE,TIME_UPDATE, USER_UPDATE) VALUES('Vaccinazioni','CODICE=" & CheckApice(CodiceXT) & " AND TIPO = 13',GETDATE(),@User)", cn2)
            AggiungiParametro(cmdMSDelete, "@User", CodiceMedicoUtilizzatore)
            cmdMSDelete.ExecuteNonQuery()
        End If
        cn2.Close()
        cn2 = Nothing
    End Sub
    ''' <summary>
    ''' Inserts one test row with the given TIPO code and protocol; PR is the current maximum plus
    ''' one, or 1 when no positive PR exists.
    ''' </summary>
    Private Sub InseriscTestDB(EsitoTest As Integer, CodiceAssistito As String, protocolloTransazione As String)
        Dim PrCodiceXT As Long = 0
        Dim cn As New SqlConnection

        cn.ConnectionString = gConnessioneDB
        cn.Open()

        ' "order by pr desc" makes PrendiCampo return the highest PR, which is then compared with
        ' 0.
        If PrendiCampo("Vaccinazioni", "PR", "1=1 order by pr desc", cn) > 0 Then
            PrCodiceXT = PrendiCampoNumero("Vaccinazioni", "MAX(PR)+1", "1=1", cn)
        Else
            PrCodiceXT = 1
        End If

        cn.Close()

        Dim cn2 As New SqlConnection

        cn2.ConnectionString = gConnessioneDB
        cn2.Open()

        Dim cmde As New SqlCommand("INSERT INTO Vaccinazioni(Codice,pr,vaccinazione,Dataultima, Richiamo, Motivo, TIME_UPDATE, USER_UPDATE, tipo) VALUES(@Codice," & PrCodiceXT & ",'Test Sierologico come da D.L.',@Dataultima,Null,@Motivo,GETDATE(),@User," & EsitoTest & ")", cn2)
        AggiungiParametro(cmde, "@Codice", CodiceAssistito)
        ' The date comes from the dtaInsert picker, not from a parameter, which is why
        ' ModificaEsitoTestSierologico sets the picker first; dots in the text form become colons
        ' so times written as 10.30.00 read as 10:30:00.
        AggiungiParametro(cmde, "@Dataultima", dtaInsert.Value.ToString().Replace(".", ":"))
        AggiungiParametro(cmde, "@Motivo", protocolloTransazione)
        AggiungiParametro(cmde, "@User", CodiceMedicoUtilizzatore)
        cmde.ExecuteNonQuery()

        cn2.Close()
        cn2 = Nothing
    End Sub
    ''' <summary>
    ''' Returns the form to its main state. Radio selections and CodiceAssistitoInsert are left as
    ''' they are.
    ''' </summary>
    Private Sub RiattivaTasti()
        pnlBottoni.Enabled = True
        pnlInsert.Visible = False
        pnlFuoriElenco.Visible = False
        btnEsci.Enabled = True
        lstViewTestSierologici.Enabled = True
        btnSalva.Enabled = True
        pnlPositivo.Visible = False
        lblNominativo.Text = ""
    End Sub
    Private Sub btnListaPersonaleIstruzione_Click(sender As Object, e As EventArgs) Handles btnListaPersonaleIstruzione.Click

        Call ElencoPersonaleIstruzione("")
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Call ElencoTestSierologici(FormattaDataWebServices(dtaDataDA.Value), FormattaDataWebServices(dtaDataA.Value))
    End Sub

    ''' <summary>
    ''' Exports only when the list has rows; the Tag doubles as the file name, e.g.
    ''' ElencoTestSierologici.xls.
    ''' </summary>
    Private Sub btnSalva_Click(sender As Object, e As EventArgs) Handles btnSalva.Click
        If lstViewTestSierologici.Items.Count > 0 Then
            Call CreaFileXLS(lstViewTestSierologici.Tag)

            Call SalvaFileXLS(lstViewTestSierologici.Tag)
        End If
    End Sub
    ''' <summary>
    ''' Moves the generated file from the application folder to the desktop, first deleting any file
    ''' of the same name already there.
    ''' </summary>
    Private Sub SalvaFileXLS(ByVal Elenco As String)
        If Dir(My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & Elenco & ".xls") <> "" Then
            File.Delete(My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & Elenco & ".xls")
        End If
        If Dir(My.Application.Info.DirectoryPath & "\" & Elenco & ".xls") <> "" Then
            My.Computer.FileSystem.MoveFile(My.Application.Info.DirectoryPath & "\" & Elenco & ".xls", My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & Elenco & ".xls")
            File.Delete(My.Application.Info.DirectoryPath & "\" & Elenco & ".xls")
            MsgBox("Il file " & Elenco & ".xls è stato correttamente salvato sul desktop.", vbInformation)
        End If
    End Sub

    ''' <summary>
    ''' Writes the list as SYLK text: "ID;PWXL;N;E" opens it, each cell is
    ''' C;Y&lt;row&gt;;X&lt;col&gt;;K"&lt;value&gt;", and "E" closes it. Headers are row 1, so the
    ''' first item goes on Y2. PassaggioSLKtoXLS then produces the .xls and the .slk is deleted.
    ''' </summary>
    Private Sub CreaFileXLS(ByVal Elenco As String)
        Dim rigaCounter As Integer = 0
        Dim contaRiga As Integer = 0
        Dim sw As StreamWriter

        If Dir(My.Application.Info.DirectoryPath & "\" & Elenco & ".slk") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\" & Elenco & ".slk")
        End If

        If Dir(My.Application.Info.DirectoryPath & "\" & Elenco & ".xls") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\" & Elenco & ".xls")
        End If

        ' Opened in append mode, but the old .slk was deleted above, so the file starts empty.
        sw = New StreamWriter(My.Application.Info.DirectoryPath & "\" & Elenco & ".slk", True)

        ' The refusals list shares the three-column layout; its empty protocol and outcome columns
        ' are not exported.
        If lstViewTestSierologici.Tag = "ElencoPersonaleIstruzione" Or lstViewTestSierologici.Tag = "ElencoTestRifiuti" Then
            sw.WriteLine("ID;PWXL;N;E")
            sw.WriteLine("C;Y1;X1;K" & Chr(34) & "Nominativo" & Chr(34) & "")
            sw.WriteLine("C;Y1;X2;K" & Chr(34) & "Codice Fiscale" & Chr(34) & "")
            sw.WriteLine("C;Y1;X3;K" & Chr(34) & "Data ultimo aggiornamento" & Chr(34) & "")

            For rigaCounter = 0 To lstViewTestSierologici.Items.Count - 1
                contaRiga = contaRiga + 1
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X1;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X2;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(1).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X3;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(2).Text) & Chr(34) & "")
            Next
        End If

        If lstViewTestSierologici.Tag = "ElencoTestSierologici" Then
            sw.WriteLine("ID;PWXL;N;E")
            sw.WriteLine("C;Y1;X1;K" & Chr(34) & "Cognome" & Chr(34) & "")
            sw.WriteLine("C;Y1;X2;K" & Chr(34) & "Nome" & Chr(34) & "")
            sw.WriteLine("C;Y1;X3;K" & Chr(34) & "Codice Fiscale" & Chr(34) & "")
            sw.WriteLine("C;Y1;X4;K" & Chr(34) & "Data Test" & Chr(34) & "")
            sw.WriteLine("C;Y1;X5;K" & Chr(34) & "Protocollo" & Chr(34) & "")
            sw.WriteLine("C;Y1;X6;K" & Chr(34) & "Esito Test" & Chr(34) & "")

            For rigaCounter = 0 To lstViewTestSierologici.Items.Count - 1
                contaRiga = contaRiga + 1

                sw.WriteLine("C;Y" & contaRiga + 1 & ";X1;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X2;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(1).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X3;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(2).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X4;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(3).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X5;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(4).Text) & Chr(34) & "")
                sw.WriteLine("C;Y" & contaRiga + 1 & ";X6;K" & Chr(34) & Trim(lstViewTestSierologici.Items(rigaCounter).SubItems(5).Text) & Chr(34) & "")
            Next

        End If
        ' The closing "E" record is written even when the Tag matches neither layout, leaving a
        ' file with no cells.
        sw.WriteLine("E")
        sw.Close()

        If Dir(My.Application.Info.DirectoryPath & "\" & Elenco & ".slk") <> "" Then
            PassaggioSLKtoXLS(My.Application.Info.DirectoryPath & "\" & Elenco & ".slk", My.Application.Info.DirectoryPath & "\" & Elenco & ".xls")
            File.Delete(My.Application.Info.DirectoryPath & "\" & Elenco & ".slk")
        End If

    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Call ElencoTestSierologiciRifiuti(dtaDataDA.Value, dtaDataA.Value)
    End Sub

    ''' <summary>
    ''' Opens the search panel for patients outside the staff list and locks the rest of the form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        pnlBottoni.Enabled = False
        pnlInsert.Visible = False
        btnEsci.Enabled = False
        lstViewTestSierologici.Enabled = False
        btnSalva.Enabled = False
        pnlFuoriElenco.Visible = True
        lstPazientiFuoriElenco.Visible = True
        lstPazientiFuoriElenco.Items.Clear()
        txtCerca.Text = ""
        txtCerca.Focus()
        ' Lets the panel repaint and take focus before the user starts typing.
        Application.DoEvents()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Call RiattivaTasti()
    End Sub

    ''' <summary>
    ''' The search runs only from the third character on, so short text does not query the whole
    ''' patient table.
    ''' </summary>
    Private Sub txtCerca_TextChanged(sender As Object, e As EventArgs) Handles txtCerca.TextChanged
        If Len(txtCerca.Text) >= 3 And txtCerca.Text <> "" Then
            Call CercaPaziente(txtCerca.Text)
        End If
    End Sub
    ''' <summary>
    ''' Searches active patients: assisted ones (ASS) not ceased, transferred or deceased, plus
    ''' temporary ones (TMP) whose end date is later than now. An empty end date, or one ending in
    ''' 3000 or 9999, counts as 31 December of the current year.
    ''' </summary>
    Private Sub CercaPaziente(StringaRicerca As String)
        Dim cnPaz As SqlConnection
        Dim Stringa As String
        Dim Data As String
        Dim Data2 As String

        ' End-of-year value such as year & "1231", substituted for open-ended temporary end dates.
        Data2 = Now.Year & "1231"
        ' Current date and time in quotes, with dots turned into colons so SMALLDATETIME
        ' conversion reads the time.
        Data = "'" & Date.Today & " " & Format(Now, "HH:mm:ss") & "'"
        Data = Data.ToString().Replace(".", ":")
        ' DataFine is stored as ddmmyyyy and rebuilt as dd/mm/yyyy before SQL Server compares it
        ' with the current moment.
        Stringa = "WHERE (((cessato=0 and trasferito=0 and deceduto=0) AND Tipologia='ASS') OR (Tipologia='TMP' AND CASE WHEN (DataFine IS NULL) OR (DataFine='') OR (Right(DataFine,4)='3000') OR (Right(DataFine,4)='9999') THEN '" & Data2 & "' ELSE SUBSTRING(DataFine,1,2) +  '/' + SUBSTRING(DataFine,3,2) +  '/' + SUBSTRING(DataFine,5,4) END > CONVERT(SMALLDATETIME," & Data & ")))"

        cnPaz = New SqlConnection
        lstPazientiFuoriElenco.Items.Clear()
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed & ""
        cnPaz.ConnectionString = gConnessioneDB
        Dim Parole()
        Dim Anni As Integer, Mesi As Integer, Giorni As Integer
        Parole = Split(CheckApice(Trim(StringaRicerca)), " ")
        ' One word of 3+ characters matches surname, fiscal code or name prefix; two words match
        ' surname then name; more words take all but the last as surname, e.g. "DE LUCA MARIO"
        ' gives surname "DE LUCA%" and name "MARIO%".
        Select Case UBound(Parole)
            Case 0
                If Len(Parole(0)) >= 3 Then
                    Stringa = Stringa & " and ((Cognome like '" & Parole(0) & "%') or (CF like '" & Parole(0) & "%') or (Nome like '" & Parole(0) & "%')"
                Else
                    Stringa = Stringa & " and ((Cognome like '" & Parole(0) & "%')"
                End If
            Case 1
                Stringa = Stringa & " and ((Cognome like '" & Parole(0) & "%' and Nome like '" & Parole(1) & "%')"
            Case Else
                Stringa = Stringa & " and ((Cognome like '" & Strings.Left(CheckApice(Trim(StringaRicerca)), InStrRev(CheckApice(Trim(StringaRicerca)), " ") - 1) & "%' and Nome like '" & Parole(UBound(Parole)) & "%')"
        End Select
        ' Every search also accepts a "surname name" prefix match; this closes the parenthesis
        ' opened by the word branch.
        Stringa = Stringa & " or ( Cognome + ' ' + Nome LIKE '" & CheckApice(Trim(StringaRicerca)) & "%'))"
        cnPaz.Open()

        Dim cmdRR As New SqlCommand("Select * from [Anagrafica Pazienti] " & Stringa & " order by cognome,nome", cnPaz)
        Dim trovatiRR As SqlDataReader = cmdRR.ExecuteReader()

        While trovatiRR.Read()
            itm = lstPazientiFuoriElenco.Items.Add(Trim(trovatiRR("Cognome")))
            itm.SubItems.Add(Trim(trovatiRR("Nome")))
            itm.SubItems.Add(Trim(trovatiRR("Codice")))
            ' The last three characters of Età are compared with 16; at 16 or below the age is
            ' shown as years, months and days from GestioneEtaPediatri, otherwise as the raw
            ' value.
            If Strings.Right(trovatiRR("Età"), 3) <= 16 Then
                Call GestioneEtaPediatri(trovatiRR("Datanascita"), Now, Anni, Mesi, Giorni)
                itm.SubItems.Add(Anni & "a," & Mesi & "m," & Giorni & "g")
            Else
                itm.SubItems.Add(Strings.Right(trovatiRR("Età"), 3))
            End If
            ' Only the first 10 characters of the birth date are kept.
            itm.SubItems.Add(Trim(Strings.Left(trovatiRR("Datanascita").ToString(), 10)))
            If IsDBNull(trovatiRR("Sesso")) = False Then
                itm.SubItems.Add(Trim(trovatiRR("Sesso")))
            Else
                itm.SubItems.Add("")
            End If
            If IsDBNull(trovatiRR("Tel")) = False Then
                itm.SubItems.Add(Trim(trovatiRR("Tel")))
            Else
                itm.SubItems.Add("")
            End If
            If IsDBNull(trovatiRR("Indirizzo")) = False Then
                itm.SubItems.Add(Trim(trovatiRR("Indirizzo")))
            Else
                itm.SubItems.Add("")
            End If
        End While
        trovatiRR.Close()
        trovatiRR = Nothing

        cnPaz.Close()
        cnPaz = Nothing
        If lstPazientiFuoriElenco.Items.Count > 0 Then
            lstPazientiFuoriElenco.Columns(0).ListView.Sorting = Windows.Forms.SortOrder.Ascending
        End If
    End Sub

    ''' <summary>
    ''' Chooses a patient from the search results for insertion; in this list the fiscal code is
    ''' SubItems(2).
    ''' </summary>
    Private Sub lstPazientiFuoriElenco_DoubleClick(sender As Object, e As EventArgs) Handles lstPazientiFuoriElenco.DoubleClick
        If lstPazientiFuoriElenco.Items.Count > 0 Then
            pnlBottoni.Enabled = False
            pnlInsert.Visible = True
            pnlFuoriElenco.Visible = False
            btnEsci.Enabled = False
            lstViewTestSierologici.Enabled = False
            lstPazientiFuoriElenco.Visible = False
            btnSalva.Enabled = False
            rbtNegativo.Checked = True
            lblNominativo.Text = lstPazientiFuoriElenco.SelectedItems(0).Text & " - " & lstPazientiFuoriElenco.SelectedItems(0).SubItems(1).Text & " - " & lstPazientiFuoriElenco.SelectedItems(0).SubItems(2).Text
            CodiceAssistitoInsert = lstPazientiFuoriElenco.SelectedItems(0).SubItems(2).Text
        End If
    End Sub

    ''' <summary>
    ''' In the tests list SubItems(2) is the fiscal code and SubItems(4) the protocol; the list is
    ''' reloaded afterwards to drop the deleted row.
    ''' </summary>
    Private Sub btnCancellaTest_Click(sender As Object, e As EventArgs) Handles btnCancellaTest.Click
        Call CancellazioneTestSierologico(lstViewTestSierologici.SelectedItems(0).SubItems(2).Text, lstViewTestSierologici.SelectedItems(0).SubItems(4).Text, lstViewTestSierologici.Tag)
        Call RiattivaTasti()
        Call ElencoTestSierologici(FormattaDataWebServices(dtaDataDA.Value), FormattaDataWebServices(dtaDataA.Value))
    End Sub

    ''' <summary>
    ''' Uses the same columns as deletion; the reload shows the new outcome read back from the local
    ''' TIPO.
    ''' </summary>
    Private Sub btnModificaEsito_Click(sender As Object, e As EventArgs) Handles btnModificaEsito.Click
        Call ModificaEsitoTestSierologico(lstViewTestSierologici.SelectedItems(0).SubItems(2).Text, lstViewTestSierologici.SelectedItems(0).SubItems(4).Text, "Modifica")
        Call RiattivaTasti()
        Call ElencoTestSierologici(FormattaDataWebServices(dtaDataDA.Value), FormattaDataWebServices(dtaDataA.Value))
    End Sub

    ''' <summary>
    ''' Reacts to Click, not CheckedChanged, so the double-click handler, which checks rbtPositivo
    ''' in code, shows pnlPositivo itself.
    ''' </summary>
    Private Sub rbtPositivo_Click(sender As Object, e As EventArgs) Handles rbtPositivo.Click
        If rbtPositivo.Checked Then
            pnlPositivo.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the subtype choices so a refusal saved afterwards carries no positive subtype.
    ''' </summary>
    Private Sub rbtRifiuta_CheckedChanged(sender As Object, e As EventArgs) Handles rbtRifiuta.CheckedChanged
        If rbtRifiuta.Checked Then
            rbtIGG.Checked = False
            rbtIGM.Checked = False
            rbtIGGIGM.Checked = False
            pnlPositivo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clearing the subtypes here keeps ModificaEsitoTestSierologico and btnInsert_Click from
    ''' combining negative with a subtype code.
    ''' </summary>
    Private Sub rbtNegativo_CheckedChanged(sender As Object, e As EventArgs) Handles rbtNegativo.CheckedChanged
        If rbtNegativo.Checked Then
            rbtIGG.Checked = False
            rbtIGM.Checked = False
            rbtIGGIGM.Checked = False
            pnlPositivo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts the server certificate only when SslPolicyErrors is None, so a name mismatch or
    ''' chain error fails the web call.
    ''' </summary>
    Private Shared Function ValidaCertificato(ByVal sender As Object, ByVal certificato As X509Certificate, ByVal catena As X509Chain, ByVal errori As SslPolicyErrors) As Boolean
        Return errori = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' A Nothing value becomes an empty string, so these parameters never send DBNull; AddWithValue
    ''' sends every value as a string parameter.
    ''' </summary>
    Private Sub AggiungiParametro(ByVal cmd As SqlCommand, ByVal NomeParametro As String, ByVal Valore As String)
        cmd.Parameters.AddWithValue(NomeParametro, If(Valore, ""))
    End Sub
End Class
