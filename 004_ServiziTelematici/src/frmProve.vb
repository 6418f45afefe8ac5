' Drives four SOAP operations through WCF client proxies: elencoPersonaleIstruzione,
' inserimentoTestSierologico, elencoTestSierologici and cancellazioneTestSierologico. Each call
' follows the same sequence. It resets certificate validation, loads the identifier and password
' into Globali and sets the client credentials. It then opens an OperationContextScope to attach a
' Basic Authorization header, fills a request whose PIN and fiscal codes pass through EncryptData
' and Base64, calls the service and closes the client. The two listing handlers rebuild
' lstViewProve and store ListaPersonale or ListaTest in its Tag. Double-click, Button11 and the
' SYLK export read that Tag and the selected row's subitems to decide what to do.
Imports System.ServiceModel
Imports System.Text


Public Class frmProve

    ''' <summary>
    ''' Holds the row just added, so the listing loops can append its subitems; after a listing it
    ''' refers to the last row added.
    ''' </summary>
    Public itm As ListViewItem

    ''' <summary>
    ''' Calls elencoPersonaleIstruzione and, when the reply has at least one entry, rebuilds
    ''' lstViewProve with three columns (name, fiscal code, last-update date) and tags it
    ''' ListaPersonale. With an empty reply the list view, its Tag and Label2 keep whatever the
    ''' previous listing left.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' ServicePointManager is process-wide, so setting the callback to Nothing also drops any
        ' custom callback installed elsewhere, for every later HTTPS connection in the process.
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing 'VALIDAZIONE STANDARD DEL CERTIFICATO DEL SERVER, PRIMA DELLA CHIAMATA AL WEB-SERVICE

        ' The shared Globali fields are overwritten on every call, so both the binding credentials
        ' and the hand-built header below use these values.
        Globali.gCodIdentificativo = "PROVAX00X00X000Y"
        Globali.gPassword = "<PASSWORD>"


        ' A new proxy is created per click and closed at the end of the handler.
        Dim Client As New wsElencoPersonaleIstruzione.elencoPersonaleIstruzionePTClient
        Dim blkReqType As wsElencoPersonaleIstruzione.ElencoPersonaleIstruzioneRichiesta
        Dim blkResType As wsElencoPersonaleIstruzione.ElencoPersonaleIstruzioneRicevuta

        Client.ClientCredentials.UserName.UserName = gCodIdentificativo
        Client.ClientCredentials.UserName.Password = gPassword

        ' The scope makes the proxy's channel the current OperationContext, so the HTTP property
        ' added to OutgoingMessageProperties travels with the call made inside this block; a call
        ' made after End Using would go out without the header.
        Using ocs As New OperationContextScope(Client.InnerChannel)
            Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
            ' Basic authentication value: the ASCII bytes of identifier:password in Base64; for
            ' example user:pw becomes dXNlcjpwdw==, sent as Basic dXNlcjpwdw==.
            Dim ec As Encoding = New System.Text.ASCIIEncoding()
            Dim toEncode As String = Globali.gCodIdentificativo & ":" & Globali.gPassword
            Dim bytesToEncode() As Byte = ec.GetBytes(toEncode)
            Dim encodedText As String = Convert.ToBase64String(bytesToEncode)

            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & encodedText)

            blkReqType = New wsElencoPersonaleIstruzione.ElencoPersonaleIstruzioneRichiesta()

            ' The requesting user and the titular doctor are both set to the same identifier.
            blkReqType.idUtenteRichiedente = gCodIdentificativo
            blkReqType.cfMedicoTitolare = gCodIdentificativo
            'PINCODEUTENTE DA PASSARE INCRIPTATO
            blkReqType.pinCodeUtente = Convert.ToBase64String(EncryptData("1234567890"))

            ' The call is synchronous on the UI thread, so the form does not respond until the
            ' service replies.
            blkResType = Client.elencoPersonaleIstruzione(blkReqType)

            Dim protocollo As String = blkResType.protocolloTransazione
            Dim timestamp As String = blkResType.timestamp
            Dim Esito As String = blkResType.esito
            Dim DescrizioneEsito As String = blkResType.descrizioneEsito
            ' Length is read straight from listaAssistiti, so the reply must carry the array; the
            ' count then decides between rebuilding the view and leaving it alone.
            Dim NumAssistiti As Integer = blkResType.listaAssistiti.Length
            Dim CodiceFiscale, CognomeAssistito, NomeAssistito, dataUltimoAggiornamentoAssistito As String
            Dim colonna1, colonna2, colonna3 As ColumnHeader

            If NumAssistiti > 0 Then
                ' Clear removes columns as well as items, which is why the headers are recreated
                ' on every listing.
                lstViewProve.Clear()
                colonna1 = New ColumnHeader
                colonna2 = New ColumnHeader
                colonna3 = New ColumnHeader

                colonna1.Text = "Nominativo"
                colonna1.TextAlign = HorizontalAlignment.Left
                colonna1.Width = 250

                colonna2.TextAlign = HorizontalAlignment.Center
                colonna2.Text = "Codice Fiscale"
                colonna2.Width = 250

                colonna3.TextAlign = HorizontalAlignment.Center
                colonna3.Text = "Data Ultimo Aggiornamento"
                colonna3.Width = 250

                lstViewProve.Columns.Add(colonna1)
                lstViewProve.Columns.Add(colonna2)
                lstViewProve.Columns.Add(colonna3)
                lstViewProve.View = View.Details

                ' Each entry becomes one row: surname and first name joined by a space as item
                ' text, the trimmed fiscal code as SubItems(1) and the reformatted date as
                ' SubItems(2); DoubleClick, Button11 and the export rely on SubItems(1) holding
                ' the fiscal code.
                For Each Ass In blkResType.listaAssistiti
                    CodiceFiscale = Ass.cfAssistito
                    CognomeAssistito = Ass.cognomeAssistito
                    NomeAssistito = Ass.nomeAssistito
                    dataUltimoAggiornamentoAssistito = Ass.dataUltimoAggiornamentoAssistito

                    itm = lstViewProve.Items.Add(Trim(CognomeAssistito) & " " & Trim(NomeAssistito))
                    itm.SubItems.Add(Trim(CodiceFiscale))
                    ' FormattaDataView turns the service's year-first text (yyyy?MM?dd) into
                    ' dd/MM/yyyy for display.
                    itm.SubItems.Add(FormattaDataView(dataUltimoAggiornamentoAssistito.ToString))
                Next

                ' Columns(0).ListView is lstViewProve itself; ascending Sorting orders rows by
                ' item text, that is by the name column.
                lstViewProve.Columns(0).ListView.Sorting = System.Windows.Forms.SortOrder.Ascending
                ' The Tag records which listing is shown; DoubleClick, StampaLista and CreaFileCSV
                ' branch on this exact string.
                lstViewProve.Tag = "ListaPersonale"
                ' Count is converted implicitly to text for the label.
                Label2.Text = lstViewProve.Items.Count
            End If

        End Using
        Client.Close()

    End Sub

    ''' <summary>
    ''' Inserts one test for a fixed fiscal code and a literal date already in the year/month/day
    ''' shape that FormattaDataWebServices produces; the reply fields are read into locals and not
    ''' displayed.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing 'VALIDAZIONE STANDARD DEL CERTIFICATO DEL SERVER, PRIMA DELLA CHIAMATA AL WEB-SERVICE

        Globali.gCodIdentificativo = "PROVAX00X00X000Y"
        Globali.gPassword = "<PASSWORD>"


        Dim Client As New wsInserimentoTestSierologico.inserimentoTestSierologicoPTClient
        Dim blkReqType As wsInserimentoTestSierologico.InserimentoTestSierologicoRichiesta
        Dim blkResType As wsInserimentoTestSierologico.InserimentoTestSierologicoRicevuta

        Client.ClientCredentials.UserName.UserName = gCodIdentificativo
        Client.ClientCredentials.UserName.Password = gPassword

        Using ocs As New OperationContextScope(Client.InnerChannel)
            Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
            Dim ec As Encoding = New System.Text.ASCIIEncoding()
            Dim toEncode As String = Globali.gCodIdentificativo & ":" & Globali.gPassword
            Dim bytesToEncode() As Byte = ec.GetBytes(toEncode)
            Dim encodedText As String = Convert.ToBase64String(bytesToEncode)

            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & encodedText)

            blkReqType = New wsInserimentoTestSierologico.InserimentoTestSierologicoRichiesta()

            blkReqType.idUtenteRichiedente = gCodIdentificativo
            blkReqType.cfMedicoTitolare = gCodIdentificativo
            blkReqType.pinCodeUtente = Convert.ToBase64String(EncryptData("1234567890"))
            ' The fiscal code is sent as the Base64 of the bytes EncryptData returns, the same
            ' treatment as the PIN.
            blkReqType.cfAssistito = Convert.ToBase64String(EncryptData("TSTPRV70A01H501X"))
            blkReqType.dataEsecuzioneTestSierologico = "2020/08/19"

            blkResType = Client.inserimentoTestSierologico(blkReqType)

            Dim protocollo As String = blkResType.protocolloTransazione
            Dim timestamp As String = blkResType.timestamp
            Dim Esito As String = blkResType.esito
            Dim DescrizioneEsito As String = blkResType.descrizioneEsito

        End Using
        Client.Close()

    End Sub

    ''' <summary>
    ''' Deletes the test on the first selected row. It needs a selected row with at least four
    ''' cells, a row from the ListaTest layout, where SubItems(1) is the fiscal code and SubItems(3)
    ''' the protocol; with no selection, SelectedItems(0) throws.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing 'VALIDAZIONE STANDARD DEL CERTIFICATO DEL SERVER, PRIMA DELLA CHIAMATA AL WEB-SERVICE

        Globali.gCodIdentificativo = "PROVAX00X00X000Y"
        Globali.gPassword = "<PASSWORD>"

        Dim Client As New wsCancellazioneTestSierologico.cancellazioneTestSierologicoPTClient
        Dim blkReqType As wsCancellazioneTestSierologico.CancellazioneTestSierologicoRichiesta
        Dim blkResType As wsCancellazioneTestSierologico.CancellazioneTestSierologicoRicevuta

        Client.ClientCredentials.UserName.UserName = gCodIdentificativo
        Client.ClientCredentials.UserName.Password = gPassword

        Using ocs As New OperationContextScope(Client.InnerChannel)
            Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
            Dim ec As Encoding = New System.Text.ASCIIEncoding()
            Dim toEncode As String = Globali.gCodIdentificativo & ":" & Globali.gPassword
            Dim bytesToEncode() As Byte = ec.GetBytes(toEncode)
            Dim encodedText As String = Convert.ToBase64String(bytesToEncode)

            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & encodedText)

            blkReqType = New wsCancellazioneTestSierologico.CancellazioneTestSierologicoRichiesta()

            blkReqType.idUtenteRichiedente = gCodIdentificativo
            blkReqType.cfMedicoTitolare = gCodIdentificativo
            blkReqType.pinCodeUtente = Convert.ToBase64String(EncryptData("1234567890"))
            blkReqType.cfAssistito = Convert.ToBase64String(EncryptData(lstViewProve.SelectedItems(0).SubItems(1).Text))
            ' The protocol is sent exactly as shown in the list, without EncryptData, unlike the
            ' fiscal code.
            blkReqType.protocolloTransazione = lstViewProve.SelectedItems(0).SubItems(3).Text

            blkResType = Client.cancellazioneTestSierologico(blkReqType)

            Dim protocollo As String = blkResType.protocolloTransazione
            Dim timestamp As String = blkResType.timestamp
            Dim Esito As String = blkResType.esito
            Dim DescrizioneEsito As String = blkResType.descrizioneEsito

        End Using
        Client.Close()

    End Sub

    ''' <summary>
    ''' Lists tests between the dates in DateTimePicker2 and DateTimePicker3, shows them in four
    ''' columns and tags the view ListaTest; unlike Button1 it also empties the view when the reply
    ''' has no entries.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing 'VALIDAZIONE STANDARD DEL CERTIFICATO DEL SERVER, PRIMA DELLA CHIAMATA AL WEB-SERVICE

        Globali.gCodIdentificativo = "PROVAX00X00X000Y"
        Globali.gPassword = "<PASSWORD>"


        Dim Client As New wsElencoTestSierologici.elencoTestSierologiciPTClient
        Dim blkReqType As wsElencoTestSierologici.ElencoTestSierologiciRichiesta
        Dim blkResType As wsElencoTestSierologici.ElencoTestSierologiciRicevuta

        Client.ClientCredentials.UserName.UserName = gCodIdentificativo
        Client.ClientCredentials.UserName.Password = gPassword


        Using ocs As New OperationContextScope(Client.InnerChannel)
            Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
            Dim ec As Encoding = New System.Text.ASCIIEncoding()
            Dim toEncode As String = Globali.gCodIdentificativo & ":" & Globali.gPassword
            Dim bytesToEncode() As Byte = ec.GetBytes(toEncode)
            Dim encodedText As String = Convert.ToBase64String(bytesToEncode)

            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & encodedText)

            blkReqType = New wsElencoTestSierologici.ElencoTestSierologiciRichiesta()

            blkReqType.idUtenteRichiedente = gCodIdentificativo
            blkReqType.cfMedicoTitolare = gCodIdentificativo
            blkReqType.pinCodeUtente = Convert.ToBase64String(EncryptData("1234567890"))
            ' DateTimePicker.Value is a Date passed to a String parameter, so it is converted with
            ' the current culture before FormattaDataWebServices slices it by position.
            blkReqType.dataDa = FormattaDataWebServices(DateTimePicker2.Value)
            blkReqType.dataA = FormattaDataWebServices(DateTimePicker3.Value)

            blkResType = Client.elencoTestSierologici(blkReqType)

            Dim protocollo As String = blkResType.protocolloTransazione
            Dim timestamp As String = blkResType.timestamp
            Dim Esito As String = blkResType.esito
            Dim DescrizioneEsito As String = blkResType.descrizioneEsito
            Dim NumAssistiti As Integer = blkResType.listaTestSierologici.Length
            Dim CodiceFiscale, CognomeAssistito, NomeAssistito, dataTest, ProtocolloTest, TimestampTest As String
            Dim colonna1, colonna2, colonna3, colonna4 As ColumnHeader

            If NumAssistiti > 0 Then
                lstViewProve.Clear()
                colonna1 = New ColumnHeader
                colonna2 = New ColumnHeader
                colonna3 = New ColumnHeader
                colonna4 = New ColumnHeader

                colonna1.Text = "Nominativo"
                colonna1.TextAlign = HorizontalAlignment.Left
                colonna1.Width = 250

                colonna2.TextAlign = HorizontalAlignment.Center
                colonna2.Text = "Codice Fiscale"
                colonna2.Width = 250

                colonna3.TextAlign = HorizontalAlignment.Center
                colonna3.Text = "Data Test"
                colonna3.Width = 150

                colonna4.TextAlign = HorizontalAlignment.Center
                colonna4.Text = "Protocollo"
                colonna4.Width = 150

                lstViewProve.Columns.Add(colonna1)
                lstViewProve.Columns.Add(colonna2)
                lstViewProve.Columns.Add(colonna3)
                lstViewProve.Columns.Add(colonna4)

                lstViewProve.View = View.Details

                ' Same row layout as the staff listing, plus the protocol in SubItems(3), which
                ' DoubleClick and Button3 later pass back to the deletion service.
                For Each Ts In blkResType.listaTestSierologici
                    CodiceFiscale = Ts.cfAssistito
                    CognomeAssistito = Ts.cognomeAssistito
                    NomeAssistito = Ts.nomeAssistito
                    dataTest = Ts.dataTest
                    ProtocolloTest = Ts.protocolloTransazione
                    TimestampTest = Ts.timestampInvioTestSierologico

                    itm = lstViewProve.Items.Add(Trim(CognomeAssistito) & " " & Trim(NomeAssistito))
                    itm.SubItems.Add(Trim(CodiceFiscale))
                    itm.SubItems.Add(FormattaDataView(dataTest.ToString))
                    itm.SubItems.Add(Trim(ProtocolloTest))

                Next

                lstViewProve.Columns(0).ListView.Sorting = System.Windows.Forms.SortOrder.Ascending
                lstViewProve.Tag = "ListaTest"
                Label2.Text = lstViewProve.Items.Count
            Else
                ' Tag keeps its previous value, but with no items DoubleClick and StampaLista do
                ' nothing because both check Items.Count first.
                lstViewProve.Clear()
                Label2.Text = lstViewProve.Items.Count
            End If

        End Using
        Client.Close()

    End Sub

    ''' <summary>
    ''' Closes this form, then shows the default instance of Form1.
    ''' </summary>
    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Me.Close()
        Form1.Show()

    End Sub


    ''' <summary>
    ''' Acts on the first selected row according to the listing in the view: for ListaTest it offers
    ''' deletion, for ListaPersonale it opens Panel1 to enter a test date.
    ''' </summary>
    Private Sub lstViewProve_DoubleClick(sender As Object, e As EventArgs) Handles lstViewProve.DoubleClick
        If lstViewProve.Items.Count > 0 Then

            If lstViewProve.Tag = "ListaTest" Then
                ' Only a Yes answer deletes; the row stays in the view until the test listing is
                ' requested again.
                If MsgBox("Desidera Cancellare....", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    'chiamare funzione per cancellare
                    CancellazioneTestSierologico(lstViewProve.SelectedItems(0).SubItems(1).Text, lstViewProve.SelectedItems(0).SubItems(3).Text)
                End If

            End If

            If lstViewProve.Tag = "ListaPersonale" Then
                ' Panel1 collects the test date. Button11 uses the fiscal code kept in Panel1.Tag.
                Panel1.Tag = lstViewProve.SelectedItems(0).SubItems(1).Text
                Panel1.Visible = True
                ' Label1 shows name and fiscal code so the user sees which person Panel1 refers
                ' to.
                Label1.Text = lstViewProve.SelectedItems(0).Text & " - " & lstViewProve.SelectedItems(0).SubItems(1).Text
            End If

        End If

    End Sub


    Private Sub lstViewProve_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstViewProve.SelectedIndexChanged


    End Sub

    ''' <summary>
    ''' Sends an insertion for the fiscal code stored in Panel1.Tag, with the date from
    ''' DateTimePicker1, then hides Panel1. It depends on DoubleClick having filled Panel1.Tag from
    ''' a ListaPersonale row.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing 'VALIDAZIONE STANDARD DEL CERTIFICATO DEL SERVER, PRIMA DELLA CHIAMATA AL WEB-SERVICE

        Globali.gCodIdentificativo = "PROVAX00X00X000Y"
        Globali.gPassword = "<PASSWORD>"


        Dim Client As New wsInserimentoTestSierologico.inserimentoTestSierologicoPTClient
        Dim blkReqType As wsInserimentoTestSierologico.InserimentoTestSierologicoRichiesta
        Dim blkResType As wsInserimentoTestSierologico.InserimentoTestSierologicoRicevuta

        Client.ClientCredentials.UserName.UserName = gCodIdentificativo
        Client.ClientCredentials.UserName.Password = gPassword

        Using ocs As New OperationContextScope(Client.InnerChannel)
            Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
            Dim ec As Encoding = New System.Text.ASCIIEncoding()
            Dim toEncode As String = Globali.gCodIdentificativo & ":" & Globali.gPassword
            Dim bytesToEncode() As Byte = ec.GetBytes(toEncode)
            Dim encodedText As String = Convert.ToBase64String(bytesToEncode)

            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & encodedText)

            blkReqType = New wsInserimentoTestSierologico.InserimentoTestSierologicoRichiesta()

            blkReqType.idUtenteRichiedente = gCodIdentificativo
            blkReqType.cfMedicoTitolare = gCodIdentificativo
            blkReqType.pinCodeUtente = Convert.ToBase64String(EncryptData("1234567890"))
            ' CStr turns the Object Tag back into the fiscal code text saved by DoubleClick.
            blkReqType.cfAssistito = Convert.ToBase64String(EncryptData(CStr(Panel1.Tag)))
            blkReqType.dataEsecuzioneTestSierologico = FormattaDataWebServices(DateTimePicker1.Value)

            blkResType = Client.inserimentoTestSierologico(blkReqType)

            Dim protocollo As String = blkResType.protocolloTransazione
            Dim timestamp As String = blkResType.timestamp
            Dim Esito As String = blkResType.esito
            Dim DescrizioneEsito As String = blkResType.descrizioneEsito

        End Using
        Client.Close()

        ' This line runs only after the call returns; if the service call throws, the panel stays
        ' open.
        Panel1.Visible = False

    End Sub

    ''' <summary>
    ''' Reorders day-first text into year/month/day by fixed positions: characters 6-9 give the
    ''' year, 3-4 the month and 0-1 the day, and anything after position 9, such as a time part, is
    ''' dropped. So dd/MM/yyyy hh:mm:ss becomes yyyy/MM/dd. Input shorter than ten characters makes
    ''' Substring throw.
    ''' </summary>
    Private Function FormattaDataWebServices(Data As String) As String
        Return Trim(Data.Substring(6, 4) & "/" & Data.Substring(3, 2) & "/" & Data.Substring(0, 2))

    End Function

    ''' <summary>
    ''' Opposite direction: from text whose first ten characters are year, month and day with any
    ''' separator at positions 4 and 7, it takes the day from 8-9, the month from 5-6 and the year
    ''' from 0-3, giving dd/MM/yyyy. Shorter input makes Substring throw.
    ''' </summary>
    Private Function FormattaDataView(Data As String) As String
        Return Trim(Data.Substring(8, 2) & "/" & Data.Substring(5, 2) & "/" & Data.Substring(0, 4))

    End Function

    ''' <summary>
    ''' Builds the same deletion request as Button3, but with the fiscal code and protocol passed in
    ''' by the caller, which is how DoubleClick deletes.
    ''' </summary>
    Private Sub CancellazioneTestSierologico(CodiceFiscale As String, ProtocolloTransizione As String)
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Nothing 'VALIDAZIONE STANDARD DEL CERTIFICATO DEL SERVER, PRIMA DELLA CHIAMATA AL WEB-SERVICE

        Globali.gCodIdentificativo = "PROVAX00X00X000Y"
        Globali.gPassword = "<PASSWORD>"

        Dim Client As New wsCancellazioneTestSierologico.cancellazioneTestSierologicoPTClient
        Dim blkReqType As wsCancellazioneTestSierologico.CancellazioneTestSierologicoRichiesta
        Dim blkResType As wsCancellazioneTestSierologico.CancellazioneTestSierologicoRicevuta

        Client.ClientCredentials.UserName.UserName = gCodIdentificativo
        Client.ClientCredentials.UserName.Password = gPassword

        Using ocs As New OperationContextScope(Client.InnerChannel)
            Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()

            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
            Dim ec As Encoding = New System.Text.ASCIIEncoding()
            Dim toEncode As String = Globali.gCodIdentificativo & ":" & Globali.gPassword
            Dim bytesToEncode() As Byte = ec.GetBytes(toEncode)
            Dim encodedText As String = Convert.ToBase64String(bytesToEncode)

            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & encodedText)

            blkReqType = New wsCancellazioneTestSierologico.CancellazioneTestSierologicoRichiesta()

            blkReqType.idUtenteRichiedente = gCodIdentificativo
            blkReqType.cfMedicoTitolare = gCodIdentificativo
            blkReqType.pinCodeUtente = Convert.ToBase64String(EncryptData("1234567890"))
            blkReqType.cfAssistito = Convert.ToBase64String(EncryptData(CodiceFiscale))
            blkReqType.protocolloTransazione = ProtocolloTransizione

            blkResType = Client.cancellazioneTestSierologico(blkReqType)

            Dim protocollo As String = blkResType.protocolloTransazione
            Dim timestamp As String = blkResType.timestamp
            Dim Esito As String = blkResType.esito
            Dim DescrizioneEsito As String = blkResType.descrizioneEsito

        End Using
        Client.Close()

    End Sub

    ''' <summary>
    ''' Exports the current listing.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        StampaLista()

    End Sub

    ''' <summary>
    ''' Writes a file only when the view has rows and its Tag names one of the two listings;
    ''' otherwise it writes nothing.
    ''' </summary>
    Private Sub StampaLista()


        If lstViewProve.Items.Count > 0 Then
            If lstViewProve.Tag = "ListaTest" Then
                CreaFileCSV("ListaTest")
            End If

            If lstViewProve.Tag = "ListaPersonale" Then
                CreaFileCSV("ListaPersonale")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the current rows as the SYLK file Lista.slk in the application directory, passes it
    ''' and the Lista.xls path to PassaggioSLKtoXLS, then deletes the .slk. Whether a title row is
    ''' written depends on lstViewProve.Tag.
    ''' </summary>
    Private Sub CreaFileCSV(Lista As String)
        Dim Sw As IO.StreamWriter
        Dim X, Y As Integer
        Y = 0
        X = 0

        ' Leftover Lista.slk and Lista.xls are removed first; Dir returns a name only when the
        ' file exists.
        If Dir(My.Application.Info.DirectoryPath & "\Lista.slk", FileAttribute.Normal) <> "" Then
            IO.File.Delete(My.Application.Info.DirectoryPath & "\Lista.slk")
        End If

        If Dir(My.Application.Info.DirectoryPath & "\Lista.xls", FileAttribute.Normal) <> "" Then
            IO.File.Delete(My.Application.Info.DirectoryPath & "\Lista.xls")
        End If

        ' The writer opens in append mode, but since the file was just deleted it starts a new
        ' file.
        Sw = New IO.StreamWriter(My.Application.Info.DirectoryPath & "\Lista.slk", True)

        ' "ID" must be the first SYLK record.
        Sw.WriteLine("ID;PWXL;N;E")
        If lstViewProve.Tag = "ListaPersonale" Then
            ' The titles in row 1 are written only for the staff listing.
            Sw.WriteLine("C;Y1;X1;K" & Chr(34) & "Nominativo" & Chr(34))
            Sw.WriteLine("C;Y1;X2;K" & Chr(34) & "Codice Fiscale" & Chr(34))
            Sw.WriteLine("C;Y1;X3;K" & Chr(34) & "Data ultimo aggiornamento" & Chr(34))

        End If

        ' X counts list items written and the sheet row is X+1, so list item Y lands on sheet row
        ' Y+2 and row 1 stays free for titles: item 0 goes to Y2 and item 4 to Y6. Only the first
        ' three cells are written, so for ListaTest the protocol in SubItems(3) is not exported.
        For Y = 0 To lstViewProve.Items.Count - 1
            X = X + 1
            Sw.WriteLine("C;Y" & X + 1 & ";X1;K" & Chr(34) & Trim(lstViewProve.Items(Y).Text) & Chr(34))
            Sw.WriteLine("C;Y" & X + 1 & ";X2;K" & Chr(34) & Trim(lstViewProve.Items(Y).SubItems(1).Text) & Chr(34))
            Sw.WriteLine("C;Y" & X + 1 & ";X3;K" & Chr(34) & Trim(lstViewProve.Items(Y).SubItems(2).Text) & Chr(34))
        Next Y
        ' E is the SYLK end record; Close flushes the writer before the file is checked and handed
        ' on.
        Sw.WriteLine("E")
        Sw.Close()

        ' Deleting the .slk after the hand-off leaves only what PassaggioSLKtoXLS wrote at the
        ' .xls path.
        If Dir(My.Application.Info.DirectoryPath & "\Lista.slk", FileAttribute.Normal) <> "" Then
            PassaggioSLKtoXLS(My.Application.Info.DirectoryPath & "\Lista.slk", My.Application.Info.DirectoryPath & "\Lista.xls")
            System.IO.File.Delete(My.Application.Info.DirectoryPath & "\Lista.slk")
        End If

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first because it creates DateTimePicker2.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' The string is converted to a Date with the current culture; day and month are both 01,
        ' so it means January 1 of the current year in either day-first or month-first order,
        ' giving Button4 a start-of-year default.
        DateTimePicker2.Value = "01/01/" & Now.Year

    End Sub
End Class
