' Sends queued annulment and correction requests for medical certificates to the wsCertificatiINPS
' web service and writes each receipt back to the database, alongside a few form button handlers
' and an address helper. CancellaCertificato and RettificaCertificato follow the same path: an
' outer loop repeats while a counting function reports pending rows, and each pass opens one
' connection for a reader over those rows, using separate connections for patient lookups and
' updates. For each row the code builds a request with an encrypted Base64 fiscal code and calls
' the service inside an OperationContextScope that carries a Basic Authorization header. When a
' receipt comes back, an UPDATE takes the row out of the pending selection. Both methods read
' session globals such as gPincode, gCodReg, gAslNum and the doctor fields, and in region 160 they
' forward the result to a remote FSE service.
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading.Thread

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the print button and starts the send in "InvioIndiretto" mode, the same value
    ''' CancellaCertificato and RettificaCertificato test to select every pending row instead of one
    ''' patient's rows.
    ''' </summary>
    Public Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        btnStampa.Visible = False
        Certificati("InvioIndiretto")
    End Sub

    ''' <summary>
    ''' Returns the form to its starting layout: the input group boxes are reopened, Button5 is
    ''' enabled, Button6 and Button7 are disabled, and the result list is emptied.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        btnStampa.Visible = False

        GroupBox3.Enabled = True
        GroupBox4.Enabled = True
        Button4.Visible = True
        GroupBox1.Visible = True
        lblNumRicette.Visible = True
        Button5.Enabled = True
        Button6.Enabled = False
        Button7.Enabled = False

        lstView.Items.Clear()

        ' Only the first four columns stay visible (150 + 200 + 254 + 100 = 704 pixels wide);
        ' columns 5 to 27 still exist but get an empty title and zero width, so any subitems
        ' placed in them are hidden rather than removed.
        ColumnHeader1.Text = "Data"
        ColumnHeader1.Width = 150
        ColumnHeader2.Text = "Protocollo SAC"
        ColumnHeader2.Width = 200
        ColumnHeader3.Text = "Esito"
        ColumnHeader3.Width = 254
        ColumnHeader4.Text = "Ricetta"
        ColumnHeader4.Width = 100
        ColumnHeader5.Text = ""
        ColumnHeader5.Width = 0
        ColumnHeader6.Text = ""
        ColumnHeader6.Width = 0
        ColumnHeader7.Text = ""
        ColumnHeader7.Width = 0
        ColumnHeader8.Text = ""
        ColumnHeader8.Width = 0
        ColumnHeader9.Text = ""
        ColumnHeader9.Width = 0
        ColumnHeader10.Text = ""
        ColumnHeader10.Width = 0
        ColumnHeader11.Text = ""
        ColumnHeader11.Width = 0
        ColumnHeader12.Text = ""
        ColumnHeader12.Width = 0
        ColumnHeader13.Text = ""
        ColumnHeader13.Width = 0
        ColumnHeader14.Text = ""
        ColumnHeader14.Width = 0
        ColumnHeader15.Text = ""
        ColumnHeader15.Width = 0
        ColumnHeader16.Text = ""
        ColumnHeader16.Width = 0
        ColumnHeader17.Text = ""
        ColumnHeader17.Width = 0
        ColumnHeader18.Text = ""
        ColumnHeader18.Width = 0
        ColumnHeader19.Text = ""
        ColumnHeader19.Width = 0
        ColumnHeader20.Text = ""
        ColumnHeader20.Width = 0
        ColumnHeader21.Text = ""
        ColumnHeader21.Width = 0
        ColumnHeader22.Text = ""
        ColumnHeader22.Width = 0
        ColumnHeader23.Text = ""
        ColumnHeader23.Width = 0
        ColumnHeader24.Text = ""
        ColumnHeader24.Width = 0
        ColumnHeader25.Text = ""
        ColumnHeader25.Width = 0
        ColumnHeader26.Text = ""
        ColumnHeader26.Width = 0
        ColumnHeader27.Text = ""
        ColumnHeader27.Width = 0

        ' Turns off per-row checkboxes for this result layout.
        lstView.CheckBoxes = False

    End Sub

    Private Function NumeroCivico(ByVal Indirizzo As String) As String
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        ' In questa funzione estrae il numero civico dall'indirizzo di residenza
        '-----------------------------------------------------------------------------------------------------------------------------------------------
        Dim Numeri As String = ""
        Dim i As Integer
        Dim indb As String
        indb = Trim(Indirizzo)
        ' An address whose last character is not a digit yields "SNC", and so does an empty one,
        ' so "VIA ROMA" and "VIA ROMA 12/A" both give "SNC".
        If Not IsNumeric(Strings.Right(Trim(indb), 1)) Then
            indb = "SNC"
        Else
            ' With a comma, everything after the last comma is returned trimmed: in "VIA ROMA, 12"
            ' the comma is at position 9 of 12 characters, so Right takes 3 characters, " 12",
            ' which trims to "12"; "VIA ROMA, 12/3" gives "12/3".
            If InStrRev(indb, ",") > 0 Then
                indb = Trim(Strings.Right(Trim(indb), Len(Trim(indb)) - InStrRev(indb, ",")))
            Else
                ' Without a comma, digits are prepended while walking back from the end until the
                ' first non-digit, so "VIA ROMA 12" gives "12"; an address made only of digits is
                ' returned whole.
                For i = Len(indb) To 1 Step -1
                    If Not IsNumeric(Mid(indb, i, 1)) Then Exit For
                    Numeri = Mid(indb, i, 1) & Numeri
                Next
                indb = Trim(Numeri)
            End If
        End If
        NumeroCivico = indb
    End Function
    ''' <summary>
    ''' End stops the application at once, and the closing events of open forms, such as
    ''' FormClosing, are not raised.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button8.Click
        End
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, so a'b becomes
    ''' a''b; Convert.ToString turns Nothing and DBNull into an empty string, which gives an empty
    ''' literal.
    ''' </summary>
    Private Shared Function LetteraleSql(ByVal valore As Object) As String
        Return Convert.ToString(valore).Replace("'", "''")
    End Function


    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------             ANNULLO CERTIFICATO             -----------------------------
    '------------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub CancellaCertificato(TipoInvio As String, Codice As String, Medico As String, sorgenteDB As String)

        ' Repeats whole passes while NumCertINPSCancellati reports pending rows for this mode and
        ' code. A pass ends early through Exit Sub on the first rejected row. Otherwise each row
        ' read gets a value in idAnnullamentoSAC, which keeps the SELECT below from returning it
        ' again.
        Do While NumCertINPSCancellati(TipoInvio, Codice) > 0

            Dim oConIN As SqlClient.SqlConnection
            Dim oConAge As SqlClient.SqlConnection
            Dim oReaderII As SqlClient.SqlDataReader
            Dim oRedattore As wsCertificatiINPS.redattore

            ' One client and one request object serve every row of the pass; only lavoratore and
            ' idCertificato are replaced per row, while the medico block set below stays the same.
            Dim wmsIM As New wsCertificatiINPS.CertificatiMediciClient

            Dim wmsRM As New wsCertificatiINPS.annullamentoMalattiaRequest
            oRedattore = New wsCertificatiINPS.redattore

            ' The pincode goes through EncryptData and is sent as Base64 text; the ASL number is
            ' sent as its plain decimal string, so 114 becomes "114".
            oRedattore.pincode = Convert.ToBase64String(EncryptData(gPincode))
            oRedattore.codiceRegione = gCodReg
            oRedattore.codiceAsl = CStr(gAslNum)

            wmsRM.medico = oRedattore

            Dim InvioMRequest As New wsCertificatiINPS.invioMalattiaRequest


            ' oConIN holds the open data reader for the whole pass. A SqlConnection with an open
            ' reader cannot run another command unless Multiple Active Result Sets is enabled,
            ' which is why lookups use oConAge and updates use their own connections.
            oConIN = New SqlClient.SqlConnection
            oConIN.ConnectionString = gConnessioneDB
            oConIN.Open()

            oConAge = New SqlClient.SqlConnection
            oConAge.ConnectionString = gConnessioneDB

            ' InvioIndiretto takes every accepted row (DATAACCOGLIENZA filled) that has a SAC
            ' protocol and no annulment yet. Any other mode adds the patient Codice filter, and a
            ' Nothing code is sent as an empty string, which matches only rows whose CODICE is
            ' empty.
            If TipoInvio = "InvioIndiretto" Then
                Dim oCmdINage As New SqlClient.SqlCommand("SELECT * FROM CERTINPSCANCELLATI WHERE DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' AND idAnnullamentoSAC is null AND dataAnnullamento is null", oConIN)
                oReaderII = oCmdINage.ExecuteReader()
            Else
                Dim oCmdINage As New SqlClient.SqlCommand("SELECT * FROM CERTINPSCANCELLATI WHERE DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' " &
                                                           "AND idAnnullamentoSAC is null AND dataAnnullamento is null AND CODICE = @Codice", oConIN)
                oCmdINage.Parameters.AddWithValue("@Codice", If(Codice, ""))
                oReaderII = oCmdINage.ExecuteReader()
            End If

            While oReaderII.Read()

                ' oConAge is opened and closed around each lookup, so it is closed again before
                ' the next row opens it.
                oConAge.Open()

                Dim oLavoratore As wsCertificatiINPS.lavoratore
                oLavoratore = New wsCertificatiINPS.lavoratore

                ' The fiscal code comes from the patient registry and skips records whose
                ' tipologia is 'CAN'; the code is passed through LetteraleSql because PrendiCampo
                ' receives the WHERE condition as literal text.
                oLavoratore.codiceFiscale = Convert.ToBase64String(EncryptData(PrendiCampo("[Anagrafica Pazienti]", "CF", "codice='" & LetteraleSql(oReaderII.Item("codice")) & "' and tipologia <> 'CAN'", oConAge)))

                wmsRM.lavoratore = oLavoratore
                oConAge.Close()

                ' The stored ProtocolloSAC is the certificate id that the annulment request refers
                ' to.
                wmsRM.idCertificato = CStr(oReaderII.Item("ProtocolloSAC"))

                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                ' INVIO DEL CERTIFICATO        INVIO DEL CERTIFICATO        INVIO DEL CERTIFICATO       INVIO DEL CERTIFICATO       INVIO DEL CERTIFICATO       INVIO DEL CERTIFICATO
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------

                On Error Resume Next
                ' ServicePointManager is process-wide, so this callback governs server certificate
                ' checks for every later HTTPS request in the application, not just this call.
                ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate)

                ' Credentials are set on the WCF client and are also sent as an explicit header
                ' below, both from the same USER_NAME and PASSWORD.
                wmsIM.ClientCredentials.UserName.UserName = USER_NAME
                wmsIM.ClientCredentials.UserName.Password = PASSWORD

                ' Inside this scope OperationContext.Current belongs to the client's channel, so
                ' the HTTP header added here goes with the service call made in the same block; a
                ' call made outside the Using would go without it.
                Using nuovoScopeIM As New System.ServiceModel.OperationContextScope(wmsIM.InnerChannel)

                    Dim httpRequestProperty As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                    System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)

                    Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding()
                    ' The Basic value is the Base64 of user:password in ASCII: user "u" and
                    ' password "p" give "u:p" and the header "Basic dTpw". Characters outside
                    ' ASCII become '?' before encoding.
                    httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(USER_NAME & ":" & PASSWORD)))

                    Dim wmsRMResponse As wsCertificatiINPS.annullamentoMalattiaResponse

                    Dim ok As Boolean = False
                    ' In CollaudoTelbelia mode no web call is made. A fixed receipt is built, and
                    ' the session's doctor and ASL globals are overwritten; these stay for the
                    ' rest of the session, including the FSE call. Medico and sorgenteDB are
                    ' ByVal, so their new values last only inside this call.
                    If Not CollaudoTelbelia Then
                        ' The response carries either ricevutaOkAnnullamentoMalattia or the
                        ' ricevutaNonOk error list, and the branch below tells them apart.
                        wmsRMResponse = wmsIM.AnnullaMalattia(wmsRM)
                    Else
                        wmsRMResponse = New wsCertificatiINPS.annullamentoMalattiaResponse
                        wmsRMResponse.ricevutaOkAnnullamentoMalattia = New wsCertificatiINPS.ricevutaOkAnnullamento
                        wmsRMResponse.ricevutaOkAnnullamentoMalattia.idAnnullamento = "197459588"
                        wmsRMResponse.ricevutaOkAnnullamentoMalattia.dataRicezione = CDate("08/07/2020")
                        gCodMed = "139269"
                        gCodIdentificativo = "TSTMDC80A01H501X"
                        gNomeMedico = "MARIO"
                        gCognomeMedico = "ROSSI"
                        gAslNum = CInt("114")

                        Medico = "139269"
                        sorgenteDB = "(local)\sqldordalix"

                    End If

                    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    ' AGGIORNA CAMPI IN TABELLE DEL DB         AGGIORNA CAMPI IN TABELLE DEL DB
                    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------


                    If Not wmsRMResponse.ricevutaOkAnnullamentoMalattia Is Nothing Then
                        ok = True
                    Else
                        ' se non va bene segna il certificato come non annullato
                        Dim strMess As String = ""
                        ' Every non-empty error description is added on its own line, and all of
                        ' them are shown together in a single message box.
                        For Each errore As wsCertificatiINPS.errore In wmsRMResponse.ricevutaNonOk
                            If Not errore.descrizione Is Nothing Then strMess = strMess & vbCrLf & errore.descrizione
                        Next
                        Me.Cursor = Cursors.Default
                        MsgBox(strMess)

                        Dim con As New SqlClient.SqlConnection
                        con.ConnectionString = gConnessioneDB
                        con.Open()

                        ' The rejected row is stamped with idAnnullamentoSAC '-1' and the current
                        ' server date, which takes it out of the pending SELECT so it is not sent
                        ' again. This match includes ProtocolloSAC as well as Codice and Progr.
                        Dim cmd = New SqlClient.SqlCommand("UPDATE CertINPSCancellati SET idAnnullamentoSAC = '-1' ,dataAnnullamento = GETDATE() WHERE CODICE = @Codice AND ProtocolloSAC = @ProtocolloSAC AND Progr = @Progr", con)
                        cmd.Parameters.AddWithValue("@Codice", oReaderII.Item("codice"))
                        cmd.Parameters.AddWithValue("@ProtocolloSAC", oReaderII.Item("ProtocolloSAC"))
                        cmd.Parameters.AddWithValue("@Progr", oReaderII.Item("Progr"))
                        cmd.ExecuteNonQuery()

                        con.Close()


                        ok = False
                        ' Ends the whole run at the first rejection, and any rows not yet read
                        ' stay pending for a later call.
                        Exit Sub

                    End If

                    If ok Then
                        Dim con As New SqlClient.SqlConnection
                        con.ConnectionString = gConnessioneDB
                        con.Open()
                        ' On a receipt the row stores the returned annulment id and the reception
                        ' date as dd/MM/yyyy text, and Time_Update gets the server time. A Nothing
                        ' id is stored as empty text, which is still not NULL, so the row leaves
                        ' the pending SELECT.
                        Dim cmd = New SqlClient.SqlCommand("UPDATE CERTINPSCANCELLATI SET idAnnullamentoSAC = @idAnnullamento, dataAnnullamento = @dataAnnullamento, Time_Update =GETDATE() WHERE CODICE = @Codice AND Progr = @Progr", con)
                        cmd.Parameters.AddWithValue("@idAnnullamento", If(wmsRMResponse.ricevutaOkAnnullamentoMalattia.idAnnullamento, ""))
                        cmd.Parameters.AddWithValue("@dataAnnullamento", Format(wmsRMResponse.ricevutaOkAnnullamentoMalattia.dataRicezione, "dd/MM/yyyy"))
                        cmd.Parameters.AddWithValue("@Codice", oReaderII.Item("codice"))
                        cmd.Parameters.AddWithValue("@Progr", oReaderII.Item("Progr"))
                        cmd.ExecuteNonQuery()
                        con.Close()
                        ' The annulment goes on to the FSE service only for region code "160";
                        ' getRemoteService is called only while remote is Nothing.
                        If gCodReg = "160" Then
                            If remote Is Nothing Then
                                getRemoteService()
                            End If

                            ' The ASL argument is the region code followed by the ASL number as
                            ' plain text, so "160" and 114 give "160114". Medico and sorgenteDB
                            ' are the values this call received, or the ones set in the
                            ' CollaudoTelbelia branch.
                            remote.callAnnullaCertificatoFSE(CStr(oReaderII.Item("Codice")), CInt(oReaderII.Item("Progr")), gCodMed, gCodIdentificativo, gNomeMedico, gCognomeMedico, gCodReg & CStr(gAslNum), Medico, sorgenteDB, False)
                        End If

                    End If

                End Using
                ' Shows the wait cursor while the next rows are processed.
                Me.Cursor = Cursors.WaitCursor
            End While

            ' Reader and connection are closed before the count is checked again, so each pass
            ' starts with a fresh connection and a fresh query.
            oReaderII.Close()

            oConIN.Close()

        Loop


    End Sub
    Public Sub RettificaCertificato(TipoInvio As String, Codice As String, Medico As String, sorgenteDB As String)


        ' Uses the same pass structure as CancellaCertificato, driven by NumCertINPSRettifica. A
        ' row leaves the SELECT once dataAccoglienza is written. The first error not handled as a
        ' receipt ends the run and leaves that row unchanged, so a later call picks it up again.
        Do While NumCertINPSRettifica(TipoInvio, Codice) > 0

            Dim oConIN As SqlClient.SqlConnection
            Dim oConAge As SqlClient.SqlConnection
            Dim oReaderII As SqlClient.SqlDataReader
            Dim oRedattore As wsCertificatiINPS.redattore

            Dim wmsIM As New wsCertificatiINPS.CertificatiMediciClient

            ' The request is built once per pass: medico stays fixed, while lavoratore,
            ' idCertificato and dataFine are replaced for each row.
            Dim wmsRM As New wsCertificatiINPS.rettificaMalattiaRequest
            oRedattore = New wsCertificatiINPS.redattore

            oRedattore.pincode = Convert.ToBase64String(EncryptData(gPincode))
            oRedattore.codiceRegione = gCodReg
            oRedattore.codiceAsl = CStr(gAslNum)

            wmsRM.medico = oRedattore


            oConIN = New SqlClient.SqlConnection
            oConIN.ConnectionString = gConnessioneDB
            oConIN.Open()

            oConAge = New SqlClient.SqlConnection
            oConAge.ConnectionString = gConnessioneDB

            ' Pending corrections are rows that have a SAC protocol but no dataAccoglienza, either
            ' blank or NULL; outside InvioIndiretto only rows with the given patient Codice are
            ' taken.
            If TipoInvio = "InvioIndiretto" Then
                Dim oCmdINage As New SqlClient.SqlCommand("SELECT * FROM CERTINPS WHERE PROTOCOLLOSAC <> '' AND (dataAccoglienza = '' OR dataAccoglienza IS NULL)", oConIN)
                oReaderII = oCmdINage.ExecuteReader()
            Else
                Dim oCmdINage As New SqlClient.SqlCommand("SELECT * FROM CERTINPS WHERE PROTOCOLLOSAC <> '' " &
                                                           "AND (dataAccoglienza = '' OR dataAccoglienza IS NULL) AND CODICE = @Codice", oConIN)
                oCmdINage.Parameters.AddWithValue("@Codice", If(Codice, ""))
                oReaderII = oCmdINage.ExecuteReader()
            End If

            While oReaderII.Read()

                oConAge.Open()

                Dim oLavoratore As wsCertificatiINPS.lavoratore
                oLavoratore = New wsCertificatiINPS.lavoratore

                oLavoratore.codiceFiscale = Convert.ToBase64String(EncryptData(PrendiCampo("[Anagrafica Pazienti]", "CF", "codice='" & LetteraleSql(oReaderII.Item("codice")) & "' and tipologia <> 'CAN'", oConAge)))

                wmsRM.lavoratore = oLavoratore
                oConAge.Close()

                wmsRM.idCertificato = CStr(oReaderII.Item("ProtocolloSAC"))
                ' dataFine is the prognosis date as yyyy-MM-dd text, with the four-digit year
                ' first.
                wmsRM.dataFine = Format(oReaderII.Item("DataPrognosi"), "yyyy-MM-dd")

                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                ' INVIO DEL CERTIFICATO        INVIO DEL CERTIFICATO        INVIO DEL CERTIFICATO       INVIO DEL CERTIFICATO       INVIO DEL CERTIFICATO       INVIO DEL CERTIFICATO
                '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------

                On Error Resume Next
                ' Installs a different validation callback; like the one in CancellaCertificato,
                ' it replaces the process-wide setting.
                ServicePointManager.ServerCertificateValidationCallback = New System.Net.Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertRettificaMalattia)

                wmsIM.ClientCredentials.UserName.UserName = USER_NAME
                wmsIM.ClientCredentials.UserName.Password = PASSWORD

                Using nuovoScopeIM As New System.ServiceModel.OperationContextScope(wmsIM.InnerChannel)

                    Dim httpRequestProperty As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                    System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)

                    Dim encoding As System.Text.Encoding = New System.Text.ASCIIEncoding()
                    httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(USER_NAME & ":" & PASSWORD)))

                    Dim wmsRMResponse As wsCertificatiINPS.rettificaMalattiaResponse

                    If Not CollaudoTelbelia Then
                        ' The response carries either ricevutaOkRettificaMalattia or the
                        ' ricevutaNonOk list, and the checks below tell them apart.
                        wmsRMResponse = wmsIM.RettificaMalattia(wmsRM)
                    Else
                        wmsRMResponse = New wsCertificatiINPS.rettificaMalattiaResponse
                        wmsRMResponse.ricevutaOkRettificaMalattia = New wsCertificatiINPS.ricevutaOkRettificaMalattia
                        wmsRMResponse.ricevutaOkRettificaMalattia.idCertificato = "197459597"
                        wmsRMResponse.ricevutaOkRettificaMalattia.dataRicezione = CDate("08/07/2020")
                        gCodMed = "139269"
                        gCodIdentificativo = "TSTMDC80A01H501X"
                        gNomeMedico = "MARIO"
                        gCognomeMedico = "ROSSI"
                        gAslNum = CInt("114")

                        Medico = "139269"
                        sorgenteDB = "(local)\sqldordalix"
                    End If

                    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    ' AGGIORNA CAMPI IN TABELLE DEL DB         AGGIORNA CAMPI IN TABELLE DEL DB
                    '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------
                    Dim ok As Boolean = False

                    If Not wmsRMResponse.ricevutaOkRettificaMalattia Is Nothing Then
                        ok = True
                    Else
                        ' se non va bene presenta un messaggio
                        Dim strMess As String = ""
                        Dim errore As wsCertificatiINPS.errore
                        For Each errore In wmsRMResponse.ricevutaNonOk
                            If Not errore.descrizione Is Nothing Then strMess = strMess & vbCrLf & errore.descrizione
                        Next

                        ' After the loop, errore still holds the last element of ricevutaNonOk, so
                        ' only the last reported error is compared. Either of these two texts is
                        ' handled like a receipt instead of stopping the run: no receipt comes with
                        ' them, so the row keeps its protocol and is marked received today.
                        If errore.descrizione = "Certificato gia' annullato" Or errore.descrizione = "Certificato non annullabile" Then
                            wmsRMResponse.ricevutaOkRettificaMalattia = New wsCertificatiINPS.ricevutaOkRettificaMalattia
                            wmsRMResponse.ricevutaOkRettificaMalattia.idCertificato = CStr(oReaderII.Item("ProtocolloSAC"))
                            wmsRMResponse.ricevutaOkRettificaMalattia.dataRicezione = Today
                            ok = True
                        Else
                            ' For any other error, the patient's surname and name are looked up,
                            ' this time without the tipologia filter, and shown with DataRilascio
                            ' and the joined reasons. Nothing is written to the database, so the
                            ' row stays pending.
                            oConAge.Open()
                            MsgBox("Si sono verficati i seguenti errori sul certificato:" & vbCrLf &
                                   "Nominativo " & PrendiCampo("[Anagrafica Pazienti]", "Cognome", "codice='" & LetteraleSql(oReaderII.Item("codice")) & "'", oConAge) & " " &
                                   PrendiCampo("[Anagrafica Pazienti]", "Nome", "codice='" & LetteraleSql(oReaderII.Item("codice")) & "'", oConAge) & " " & "del" & " " & oReaderII.Item("DataRilascio") & vbCrLf &
                                   vbCrLf & "Motivo/i:" & strMess)
                            oConAge.Close()

                            ' Stops the whole run at this row.
                            Exit Sub

                        End If


                    End If

                    If ok Then
                        Dim con As New SqlClient.SqlConnection
                        con.ConnectionString = gConnessioneDB
                        con.Open()
                        ' Writes the returned idCertificato into protocolloSAC (in the
                        ' handled-error case this is the stored protocol itself) and the reception
                        ' date as dd/MM/yyyy text into dataAccoglienza, which takes the row out of
                        ' the pending SELECT.
                        Dim cmd = New SqlClient.SqlCommand("UPDATE CertINPS SET protocolloSAC = @protocolloSAC, dataAccoglienza = @dataAccoglienza, Time_Update =GETDATE() WHERE CODICE = @Codice AND Progr = @Progr", con)
                        cmd.Parameters.AddWithValue("@protocolloSAC", If(wmsRMResponse.ricevutaOkRettificaMalattia.idCertificato, ""))
                        cmd.Parameters.AddWithValue("@dataAccoglienza", Format(wmsRMResponse.ricevutaOkRettificaMalattia.dataRicezione, "dd/MM/yyyy"))
                        cmd.Parameters.AddWithValue("@Codice", oReaderII.Item("codice"))
                        cmd.Parameters.AddWithValue("@Progr", oReaderII.Item("Progr"))
                        cmd.ExecuteNonQuery()
                        con.Close()
                        If gCodReg = "160" Then
                            If remote Is Nothing Then
                                getRemoteService()
                            End If
                            Dim oscuraDati, maggiorTutelaPrivacy As Boolean
                            ' Each privacy flag is off only when its parameter text is "NO"; any
                            ' other text, an empty one included, turns it on.
                            If gParamatriRicetta(5).ToString = "NO" Then oscuraDati = False Else oscuraDati = True
                            If gParamatriRicetta(6).ToString = "NO" Then maggiorTutelaPrivacy = False Else maggiorTutelaPrivacy = True
                            ' Registers the corrected certificate with the FSE service, passing
                            ' the two privacy flags computed above and the same region-plus-ASL
                            ' text used for annulments.
                            remote.callRegistraCertificatoNelFSE(CStr(oReaderII.Item("Codice")), CInt(oReaderII.Item("Progr")), gCodMed, gCodIdentificativo, gNomeMedico, gCognomeMedico, gCodReg & CStr(gAslNum), Medico, sorgenteDB, oscuraDati, maggiorTutelaPrivacy, True, False)
                        End If
                    End If

                End Using

                Me.Cursor = Cursors.WaitCursor
            End While

            ' Closes the reader and its connection before NumCertINPSRettifica is asked again, so
            ' the next pass reruns the query on a new connection.
            oReaderII.Close()

            oConIN.Close()

        Loop


    End Sub

End Class
