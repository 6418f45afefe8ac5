' Searches the electronic prescription numbers a doctor used in one calendar month through the
' interrogaNreUtilizzati web service and lists them in lstNRE. btnCerca_Click validates the date
' range and the optional patient tax code, picks the prescription type from the radio buttons, and
' passes everything to ListaNRE. ListaNRE fills the request with the PIN, doctor code and region
' code from Globali, sends it with HTTP Basic credentials, adds one row per returned record and
' shows each prescription error in a message box. The wait label and wait cursor are set before
' the call and cleared on both the success path and the error path.
Imports System.Runtime.InteropServices.Marshal
Imports PdfMetamorphosis
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports System.ServiceModel
Imports System.Text

Public Class frmNRE

    Private Sub btnCerca_Click(sender As Object, e As EventArgs) Handles btnCerca.Click

        Dim cAssAss As String = ""
        Dim dDataDal, dDataAl As Date
        Dim cTipo As String = ""
        Dim cEsito As String = ""

        dDataDal = NreDal.Value
        dDataAl = NreDal.Value

        ' Controllo delle date
        dDataDal = NreDal.Value
        dDataAl = NreAl.Value

        ' Only the day parts are compared, so any time carried by the pickers is ignored; a start
        ' after the end stops before any service call.
        If dDataDal.Date > dDataAl.Date Then
            MsgBox("La Data Dal non può essere maggiore della Data Al", vbCritical)
            Exit Sub
        End If

        ' Controllo che sia passato un solo mese
        If Month(dDataDal) <> Month(dDataAl) Or Year(dDataDal) <> Year(dDataAl) Then
            MsgBox("Le date di inizio e fine compilazione non possono superare un mese solare e non possono comprendere giorni di mesi diversi", vbCritical)
            Exit Sub
        End If

        ' Controlli sulla validita' della CF
        If txtCF.TextLength <> "16" And txtCF.Text <> "" Then
            MsgBox("La lunghezza del Codice Fiscale Assistito deve essere di 16 caratteri", vbCritical)
            txtCF.SelectionStart = 0
            txtCF.SelectionLength = txtCF.Text.Length
            txtCF.Focus()
            Exit Sub
        End If

        ' Only a 16-character code reaches cAssAss; otherwise it stays empty and ListaNRE leaves
        ' cfAssistito unset.
        If txtCF.TextLength = "16" And txtCF.Text <> "" Then
            cAssAss = txtCF.Text
        End If

        ' Controllo quale tipo prescrizione
        If rbtFarmaci.Checked Then
            cTipo = "F"
        End If

        If rbtPrestazioni.Checked Then
            cTipo = "P"
        End If

        cEsito = ""

        ' Chiamata alla funzione di Lista NRE
        ListaNRE(cAssAss, dDataDal, dDataAl, cTipo, cEsito)

    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        ' Closing this form hands the user back to the default instance of Form1.
        Me.Close()
        Form1.Show()
    End Sub

    ''' <summary>
    ''' Runs the whole round trip synchronously on the UI thread, which is why the wait label is
    ''' refreshed explicitly before the blocking call.
    ''' </summary>
    Private Sub ListaNRE(CFAss As String, DataDal As Date, DataAl As Date, Tipo As String, Esito As String)

        ' Declared outside the Try so that the Catch can abort a client created before the
        ' failure.
        Dim wsc As ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiPTClient = Nothing
        Try

            lblAttendere.Text = "Attendere caricamento della Lista Numeri Ricetta Elettronica in corso, l'operazione potrebbe " & vbCr & vbLf & "richiedere alcuni minuti, non interrompere......"
            lblAttendere.Refresh()
            Application.UseWaitCursor = True
            Dim i As Integer
            Dim itm As System.Windows.Forms.ListViewItem

            ' Reset della listview
            lstNRE.Items.Clear()


            ' Richiamo la funzione di interrogaNreUtilizzati richiamo la WS proxy 
            wsc = New ServiziTelematici.wsdemInterrogaNRE.interrogaNreUtilizzatiPTClient()
            Dim request As New ServiziTelematici.wsdemInterrogaNRE.InterrogaNreUtilRichiesta()


            ' Alimento i campi obbligatori della proxy WS
            request.pinCode = Convert.ToBase64String(EncryptData(Globali.PIN))
            request.cfMedico = Globali.gCodIdentificativo
            request.codRegione = Globali.gCodReg

            If CFAss <> "" Then
                request.cfAssistito = CFAss
            End If

            ' Both bounds get a fixed midnight time, so the filter works by day only.
            request.dataCompilazioneRicettaDal = Format(DataDal, "yyyy-MM-dd 00:00:00")
            request.dataCompilazioneRicettaAl = Format(DataAl, "yyyy-MM-dd 00:00:00")

            If Tipo <> "" Then request.tipoPrescr = Tipo

            ' Invio proxy  con credential per la richiesta di elenco prescrizioni
            wsc.ClientCredentials.UserName.UserName = USER_NAME
            wsc.ClientCredentials.UserName.Password = PASSWORD

            ' Headers added to OperationContext.Current apply only to calls made inside this
            ' scope, so the service call has to stay within the Using block.
            Using (New OperationContextScope(wsc.InnerChannel))

                Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty
                OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
                Dim encoding As New ASCIIEncoding
                ' The Authorization header is built by hand as "Basic " plus the Base64 of
                ' user:password in ASCII; for user a and password b it would read "Basic YTpi". It
                ' is sent in addition to ClientCredentials.
                requestMessage.Headers.Add(Net.HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(encoding.GetBytes(USER_NAME + ":" + PASSWORD)))


                ' Codice di Ritorno Ws
                Dim response As wsdemInterrogaNRE.InterrogaNreUtilRicevuta = wsc.interrogaNreUtilizzati(request)
                Dim textResutl As String = response.codEsitoInterrogaNreUtilizzati
                Dim myTester As wsdemInterrogaNRE.InterrogaNreUtilRicevuta

                ' Array lista NRE
                myTester = New wsdemInterrogaNRE.InterrogaNreUtilRicevuta
                myTester.ElencoNreUtilRecord = response.ElencoNreUtilRecord
                ' Upper bound count - 1 gives exactly count slots, and an empty or missing list
                ' (a refused request) gives empty arrays.
                Dim count = If(myTester.ElencoNreUtilRecord Is Nothing, 0, myTester.ElencoNreUtilRecord.Length)
                Dim z2() As Object = New [Object](count - 1) {}  ' nre
                Dim z3() As Object = New [Object](count - 1) {}  ' Data compilazione ricetta
                Dim z7() As Object = New [Object](count - 1) {}  ' ricetta UTILIZZATA DA COD AUTENTICAZIONE
                Dim z6() As Object = New [Object](count - 1) {}  ' ricetta UTILIZZATA DA CF ASSISTITO
                Dim z8() As Object = New [Object](count - 1) {}  ' ricetta UTILIZZATA DA TIPO PRESCRIZIONE
                Dim z9() As Object = New [Object](count - 1) {}  ' ricetta UTILIZZATA DA CF MEDICO CHE HA FATTO LA PRESCRIZIONE

                ' Each record becomes one ListView row with the NRE as its main text and, in this
                ' order, authentication code, compilation date, patient code, prescription type
                ' and prescribing doctor as subitems.
                For i = 0 To count - 1
                    z2(i) = myTester.ElencoNreUtilRecord(i).nre
                    z7(i) = myTester.ElencoNreUtilRecord(i).codAutenticazione
                    z3(i) = myTester.ElencoNreUtilRecord(i).dataCompilazioneRicetta
                    z6(i) = myTester.ElencoNreUtilRecord(i).cfAssistito
                    z8(i) = myTester.ElencoNreUtilRecord(i).tipoPrescrizione
                    z9(i) = myTester.ElencoNreUtilRecord(i).cfMedico

                    ' carico la lista con i dati letti --------------------------------------
                    itm = lstNRE.Items.Add(z2(i))
                    itm.SubItems.Add(z7(i))
                    ' The date text is parsed by CDate under the current culture and shown as
                    ' day/month/year; a value it cannot parse throws into the Catch, leaving the
                    ' rows already added in the list.
                    itm.SubItems.Add(Format(CDate(z3(i)), "dd/MM/yyyy"))
                    itm.SubItems.Add(z6(i))
                    itm.SubItems.Add(z8(i))
                    itm.SubItems.Add(z9(i))
                Next

                ' Array lista Comunicazioni
                myTester = New wsdemInterrogaNRE.InterrogaNreUtilRicevuta
                myTester.ElencoComunicazioni = response.ElencoComunicazioni
                Dim count2 = If(myTester.ElencoComunicazioni Is Nothing, 0, myTester.ElencoComunicazioni.Length)
                Dim z4() As Object = New [Object](count2 - 1) {}  ' codice errore
                Dim z5() As Object = New [Object](count2 - 1) {}  ' messaggio errore
                For i = 0 To count2 - 1
                    z4(i) = myTester.ElencoComunicazioni(i).codice
                    z5(i) = myTester.ElencoComunicazioni(i).messaggio
                Next

                ' Array degli ErroriRicetta
                myTester = New wsdemInterrogaNRE.InterrogaNreUtilRicevuta
                myTester.ElencoErroriRicette = response.ElencoErroriRicette
                Dim count3 = If(myTester.ElencoErroriRicette Is Nothing, 0, myTester.ElencoErroriRicette.Length)
                Dim z10() As Object = New [Object](count3 - 1) {}  ' codEsito
                Dim z11() As Object = New [Object](count3 - 1) {}  ' esito
                Dim z12() As Object = New [Object](count3 - 1) {}  ' progPresc
                Dim z13() As Object = New [Object](count3 - 1) {}  ' tipoErrore
                For i = 0 To count3 - 1
                    z10(i) = myTester.ElencoErroriRicette(i).codEsito
                    z11(i) = myTester.ElencoErroriRicette(i).esito
                    z12(i) = myTester.ElencoErroriRicette(i).progPresc
                    z13(i) = myTester.ElencoErroriRicette(i).tipoErrore
                    ' Each error record opens its own blocking message box with its esito text, so
                    ' several errors appear one after another before the wait state is cleared.
                    MsgBox(z11(i), MsgBoxStyle.Critical, messaggioSistemaTS)
                Next

            End Using
            ' Close is reached only after a successful call; on any exception the Catch uses Abort
            ' instead, since Close on a faulted channel can itself throw.
            wsc.Close()

            lblAttendere.Text = ""
            lblAttendere.Refresh()

            Application.UseWaitCursor = False

        Catch ex As Exception
            If wsc IsNot Nothing Then wsc.Abort()
            lblAttendere.Text = ""
            ' The wait cursor is reset here too, so a failure does not leave the application
            ' showing the busy state.
            Application.UseWaitCursor = False
            MsgBox("Errore Consultazione:" & ex.ToString)
        End Try

    End Sub

End Class
