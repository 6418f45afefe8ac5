' Sends checked sick-leave certificates from the list view to the certificate web service, and
' handles the other buttons that delete, print or switch forms. InviaCertificato goes through the
' checked rows and builds one request per row from fixed sub-item columns. It sends the request
' inside a scope that carries a Basic authorization header. On an OK receipt it writes the
' returned id back to that row's own database, and for region "160" it also registers the
' certificate through the remote service. The delete handler copies each checked row into
' CertINPSCancellati before removing it from CertINPS, and both batch handlers finish by
' refreshing the counters and calling Button7_Click. The print handler lays out list view text at
' fixed offsets.
Imports PridaLix

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A delegate type nested in Form1 with the same signature as the .NET certificate validation
    ''' callback; being nested, it is a separate type from
    ''' System.Net.Security.RemoteCertificateValidationCallback.
    ''' </summary>
    Public Delegate Function RemoteCertificateValidationCallback(sender As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean

    ''' <summary>
    ''' Processes every checked row in lstView one at a time, each with a new client, request and
    ''' database connection. Any exception ends the whole batch at the outer Catch, so rows after
    ''' the failing one are not sent. Button5, Button6 and Button7 are disabled here and are not
    ''' re-enabled by this method.
    ''' </summary>
    Private Sub InviaCertificato(TipoInvio As String, Codice As String, Medico As String, sorgenteDB As String)
        Button5.Enabled = False
        Button6.Enabled = False
        Button7.Enabled = False
        Cursor = Cursors.WaitCursor
        Try
            Dim lItem As ListViewItem
            Dim vDiagnosi, vDataRilascio, vCF, vCodiceFisale, vNominativo As String
            Dim vIndirizzo, vCAP, vNumeroCivico, vCodiceCatastale As String
            Dim vCognomeRep, vIndirizzoRep, vCapRep, vNumeroCivicoRep, vCodiceCatastaleRep As String
            Dim vSorgente, vConnDB, vProgr As String
            Dim Rif, DataDa, DataA, RagioneCert, Descr_Malattia As String

            For Each lItem In lstView.Items
                ' Rows painted ForestGreen are skipped even when checked, so only checked rows in
                ' any other colour are sent.
                If lItem.Checked = True And lItem.ForeColor <> Color.ForestGreen Then
                    Rif = lItem.SubItems(19).Text
                    vDataRilascio = lItem.SubItems(1).Text
                    DataDa = lItem.SubItems(11).Text
                    DataA = lItem.SubItems(12).Text
                    RagioneCert = lItem.SubItems(13).Text
                    Descr_Malattia = lItem.SubItems(14).Text
                    vDiagnosi = lItem.SubItems(15).Text
                    Dim NOTE As String
                    Dim RadioNo As String
                    Dim RadioT As String
                    Dim RadioI As String
                    NOTE = lItem.SubItems(4).Text
                    RadioNo = lItem.SubItems(20).Text
                    RadioT = lItem.SubItems(21).Text
                    RadioI = lItem.SubItems(22).Text

                    ' The fiscal code from column 6 is encrypted and then Base64-encoded for the
                    ' service, while vCF keeps the plain text of that column for the database
                    ' WHERE clause.
                    vCodiceFisale = System.Convert.ToBase64String(EncryptData(lItem.SubItems(6).Text))
                    vIndirizzo = lItem.SubItems(7).Text
                    vCAP = lItem.SubItems(8).Text
                    ' The house number is extracted by NumeroCivico from the same column 7 text
                    ' that is also sent whole as the street.
                    vNumeroCivico = NumeroCivico(lItem.SubItems(7).Text)
                    vCodiceCatastale = lItem.SubItems(9).Text

                    vCognomeRep = lItem.SubItems(26).Text
                    vIndirizzoRep = lItem.SubItems(23).Text
                    vCapRep = lItem.SubItems(24).Text
                    vNumeroCivicoRep = NumeroCivico(lItem.SubItems(23).Text)
                    vCodiceCatastaleRep = lItem.SubItems(25).Text

                    vSorgente = lItem.SubItems(17).Text
                    vConnDB = lItem.SubItems(18).Text
                    vProgr = lItem.SubItems(16).Text
                    vCF = lItem.SubItems(6).Text
                    vNominativo = lItem.SubItems(0).Text

                    Dim client As New wsCertificatiINPS.CertificatiMediciClient
                    Dim newRequest As New wsCertificatiINPS.invioMalattiaRequest

                    Dim redattore As New wsCertificatiINPS.redattore
                    ' The global pincode is encrypted and Base64-encoded the same way as the
                    ' fiscal code.
                    redattore.pincode = System.Convert.ToBase64String(EncryptData(gPincode))
                    redattore.codiceRegione = gCodReg
                    redattore.codiceAsl = gAslNum
                    newRequest.medico = redattore

                    Dim lavoratore As New wsCertificatiINPS.lavoratore
                    lavoratore.codiceFiscale = vCodiceFisale
                    newRequest.lavoratore = lavoratore

                    Dim indirizzo As New wsCertificatiINPS.indirizzo
                    indirizzo.via = vIndirizzo
                    indirizzo.cap = vCAP
                    indirizzo.civico = vNumeroCivico
                    indirizzo.codiceCatastale = vCodiceCatastale
                    newRequest.residenza = indirizzo

                    ' The reperibilita block is attached only when all five values are non-empty;
                    ' if any one is empty the request carries no reperibilita at all, even if the
                    ' others are filled.
                    If vCognomeRep <> "" And vIndirizzoRep <> "" And vNumeroCivicoRep <> "" And vCapRep <> "" And vCodiceCatastaleRep <> "" Then
                        Dim reperib As New wsCertificatiINPS.reperibilita
                        reperib.cognome = vCognomeRep
                        Dim indirizzoRep As New wsCertificatiINPS.indirizzo
                        indirizzoRep.via = vIndirizzoRep
                        indirizzoRep.civico = vNumeroCivicoRep
                        indirizzoRep.cap = vCapRep
                        indirizzoRep.codiceCatastale = vCodiceCatastaleRep
                        reperib.indirizzo = indirizzoRep
                        newRequest.reperibilita = reperib
                    End If

                    Dim malattia As New wsCertificatiINPS.malattia
                    malattia.ruoloMedico = Rif
                    malattia.dataRilascio = vDataRilascio
                    malattia.dataInizio = DataDa
                    malattia.dataFine = DataA
                    malattia.visita = RagioneCert
                    malattia.tipoCertificato = Descr_Malattia
                    Dim contatore As Integer
                    contatore = 2


                    Dim tmp As String

                    ' Keeps the longest prefix whose characters from position 2 onward are digits
                    ' or dots, and the first character is never checked. For example, "4011ABC"
                    ' gives "40", then "401", then "4011", and exits at "A" with tmp = "4011". If
                    ' the text is shorter than two characters or its second character is neither,
                    ' tmp is never assigned.
                    For contatore = 2 To Len(vDiagnosi)
                        If IsNumeric(Mid(vDiagnosi, contatore, 1)) Or Mid(vDiagnosi, contatore, 1) = "." Then
                            tmp = Mid(vDiagnosi, 1, contatore)
                        Else
                            Exit For
                        End If
                    Next

                    Dim diagn As New wsCertificatiINPS.diagnosi
                    diagn.codiceDiagnosi = tmp
                    ' An empty note leaves noteDiagnosi unset rather than sending an empty string.
                    If NOTE <> "" Then
                        diagn.noteDiagnosi = NOTE
                    End If
                    malattia.diagnosi = diagn

                    ' These flags are sent as the string "true" only when the column holds exactly
                    ' "1"; any other value leaves the field unset.
                    If RadioNo = "1" Then
                        malattia.giornataLavorata = "true"
                    End If
                    If RadioT = "1" Then
                        malattia.trauma = "true"
                    End If
                    If RadioI <> "" Then
                        malattia.agevolazioni = RadioI
                    End If
                    newRequest.malattia = malattia

                    ' The credentials are set on the client and are also sent explicitly as a
                    ' Basic header below. For example, a user "u" with password "p" gives "Basic "
                    ' plus the Base64 of the ASCII bytes of "u:p".
                    client.ClientCredentials.UserName.UserName = USER_NAME
                    client.ClientCredentials.UserName.Password = PASSWORD

                    ' The header is added to OperationContext.Current of this scope, so it applies
                    ' only to calls made inside the Using block; InviaMalattia must stay within
                    ' it.
                    Using scope As New System.ServiceModel.OperationContextScope(client.InnerChannel)
                        Dim httpRequestProperty As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                        System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, httpRequestProperty)
                        Dim enc As System.Text.Encoding = New System.Text.ASCIIEncoding()
                        httpRequestProperty.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " & System.Convert.ToBase64String(enc.GetBytes(USER_NAME & ":" & PASSWORD)))

                        Dim v_Out As wsCertificatiINPS.invioMalattiaResponse
                        ' When CollaudoTelbelia is True, no call is made. A fixed receipt is built,
                        ' and the doctor globals plus the Medico and sorgenteDB arguments are
                        ' overwritten. The database update and the FSE registration below then run
                        ' with those values.
                        If CollaudoTelbelia = False Then
                            ' The real service call; a receipt with ricevutaOkInvioMalattia set
                            ' counts as success, and anything else is read as a list of errors.
                            v_Out = client.InviaMalattia(newRequest)
                        Else
                            v_Out = New wsCertificatiINPS.invioMalattiaResponse
                            v_Out.ricevutaOkInvioMalattia = New wsCertificatiINPS.ricevutaOkInvioMalattia
                            v_Out.ricevutaOkInvioMalattia.idCertificato = "197459597"
                            v_Out.ricevutaOkInvioMalattia.dataRicezione = Date.Today()
                            gCodMed = "100001"
                            gCodIdentificativo = "RSSMRA80A01H501U"
                            gNomeMedico = "MARIO"
                            gCognomeMedico = "ROSSI"
                            gAslNum = "114"
                            Medico = "100001"
                            sorgenteDB = "(local)\sqldordalix"
                        End If

                        ' Se ho trovato l'identificativo SAC....
                        If v_Out.ricevutaOkInvioMalattia IsNot Nothing Then
                            ' The connection goes to the database named on the row itself. Column
                            ' 17 is the server and column 18 is appended to "DB", so a column 18
                            ' value of "05" gives Initial Catalog=DB05.
                            Dim connection As SqlClient.SqlConnection = New SqlClient.SqlConnection()
                            Dim Comm1 As SqlClient.SqlCommand
                            gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=DB_PASSWORD; Data Source= " & vSorgente &
                                "; Initial Catalog=DB" & vConnDB & ";Connection Timeout=300"

                            connection.ConnectionString = gConnessioneDB
                            connection.Open()

                            ' Salva l'id restituito dal SAC
                            Comm1 = New SqlClient.SqlCommand("UPDATE CertINPS SET protocolloSAC = @protocolloSAC, dataAccoglienza = @dataAccoglienza, Time_Update = GETDATE()" &
                                " WHERE CODICE = @Codice AND Progr = @Progr", connection)
                            ' A missing id is stored as an empty string instead of a database
                            ' null.
                            Comm1.Parameters.AddWithValue("@protocolloSAC", If(v_Out.ricevutaOkInvioMalattia.idCertificato, ""))
                            ' The receipt date is stored as text in day/month/year form, with two
                            ' digits each for day and month.
                            Comm1.Parameters.AddWithValue("@dataAccoglienza", Format(v_Out.ricevutaOkInvioMalattia.dataRicezione, "dd/MM/yyyy"))
                            ' The row is matched on the plain fiscal code and the row's Progr from
                            ' column 16.
                            Comm1.Parameters.AddWithValue("@Codice", vCF)
                            Comm1.Parameters.AddWithValue("@Progr", vProgr)
                            Comm1.ExecuteNonQuery()
                            connection.Close()

                            Dim pOscuraDati As Boolean
                            Dim pMaggiorTutelaPrivacy As Boolean

                            ' FSE registration runs only for gCodReg "160", and only after the
                            ' CertINPS update has succeeded.
                            If gCodReg = "160" Then
                                ' The remote service object is created lazily on first need and
                                ' reused by later rows.
                                If remote Is Nothing Then
                                    getRemoteService()
                                End If

                                ' Any value other than exactly "NO", including an empty one, turns
                                ' the flag on.
                                If gParamatriRicetta(5).ToString() = "NO" Then
                                    pOscuraDati = False
                                Else
                                    pOscuraDati = True
                                End If

                                If gParamatriRicetta(6).ToString() = "NO" Then
                                    pMaggiorTutelaPrivacy = False
                                Else
                                    pMaggiorTutelaPrivacy = True
                                End If

                                ' Region and ASL codes are joined as text, so "160" and "114"
                                ' become "160114". In test mode, Medico and sorgenteDB here are
                                ' the overwritten values, not the arguments received.
                                remote.callRegistraCertificatoNelFSE(vCF, vProgr, gCodMed, gCodIdentificativo, gNomeMedico, gCognomeMedico, gCodReg & gAslNum, Medico,
                                                                    sorgenteDB, pOscuraDati, pMaggiorTutelaPrivacy,
                                                                    True,
                                                                    False)
                            End If
                        Else
                            ' Errore
                            Dim vErrore As String = ""

                            ' Only entries with a description are added, each preceded by two line
                            ' breaks. If ricevutaNonOk is Nothing, the For Each throws and the
                            ' outer Catch ends the batch.
                            For Each e In v_Out.ricevutaNonOk
                                If e.descrizione IsNot Nothing Then
                                    vErrore += vbCrLf + vbCrLf + "Tipo Errore: " + e.tipoErrore.ToString.ToUpper() +
                                        vbCrLf + "Sezione Errore: " + e.sezioneErrata.ToString.ToUpper() +
                                        vbCrLf + "Descrizione Errore: " + e.descrizione.ToString.ToUpper()
                                End If
                            Next

                            ' The cursor is reset for the message; the certificate stays unsent and
                            ' the loop goes on to the next checked row.
                            Cursor = Cursors.Default

                            ' The message box blocks until dismissed, and it shows an empty text
                            ' when no entry had a description.
                            MsgBox(vErrore)
                        End If
                    End Using

                End If
            Next

        Catch ex As Exception
            ' The certificate service's own message text is shown with messaggioSistemaTS as the
            ' title.
            MsgBox(ex.Message, MsgBoxStyle.Critical, messaggioSistemaTS)
        End Try
    End Sub

    ''' <summary>
    ''' Sends all pending checked rows, then runs the rectification pass over the same list, then
    ''' refreshes the three counters. The cursor is reset here because InviaCertificato only resets
    ''' it on an error receipt.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        btnStampa.Visible = False
        InviaCertificato("InvioIndiretto", -1, "", "")
        RettificaCertificato("InvioIndiretto", -1, "", "")

        Cursor = Cursors.Default
        lblNumCert.Text = "Ci sono " & NumCertINPS() & " Certificati INPS da inviare"
        lblNumCertRett.Text = "Ci sono " & NumCertINPSRettifica("InvioIndiretto", -1) & " Certificati INPS rettificare"
        lblNumCanc.Text = "Ci sono " & NumCertINPSCancellati("InvioIndiretto", -1) & " Certificati INPS da cancellare"
        MsgBox("Operazione completata", MsgBoxStyle.Information)
        ' Runs Button7's handler directly, with Nothing for both arguments, after the counters are
        ' updated.
        Button7_Click(Nothing, Nothing)
        Button5.Enabled = True
        btnDeleteCert.Enabled = True


    End Sub

    ''' <summary>
    ''' For each checked row, archives the CertINPS record into CertINPSCancellati and then deletes
    ''' it, each row on its own connection built from columns 17 and 18. The key is taken from
    ''' columns 5 and 16.
    ''' </summary>
    Private Sub btnDeleteCert_Click(sender As Object, e As EventArgs) Handles btnDeleteCert.Click

        btnStampa.Visible = False
        Button5.Enabled = False
        Button6.Enabled = False
        Button7.Enabled = False
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False

        Dim connection As SqlClient.SqlConnection
        Dim command As SqlClient.SqlCommand
        Dim newCommand As SqlClient.SqlCommand
        Dim lItem As ListViewItem

        Cursor = Cursors.WaitCursor
        For Each lItem In lstView.Items
            ' The wait cursor is set again on each pass because the message boxes shown on SQL
            ' errors can leave a different cursor in place.
            Cursor = Cursors.WaitCursor
            If lItem.Checked = True Then
                connection = New SqlClient.SqlConnection
                gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=DB_PASSWORD; Data Source= " & lItem.SubItems(17).Text &
                    "; Initial Catalog=DB" & lItem.SubItems(18).Text & ";Connection Timeout=300"
                connection.ConnectionString = gConnessioneDB
                connection.Open()

                ' SELECT *,Null,Null only works while CertINPSCancellati has the CertINPS columns
                ' in the same order plus exactly two trailing columns; otherwise the INSERT fails
                ' and the row is skipped.
                newCommand = New SqlClient.SqlCommand("INSERT INTO CertINPSCancellati SELECT *,Null,Null FROM CertINPS " &
                        "WHERE CODICE = @Codice AND Progr = @Progr", connection)
                newCommand.Parameters.AddWithValue("@Codice", lItem.SubItems(5).Text)
                newCommand.Parameters.AddWithValue("@Progr", lItem.SubItems(16).Text)
                ' Each statement has its own Catch and there is no transaction. A failed INSERT
                ' skips the DELETE, so the row stays in CertINPS.
                Try
                    newCommand.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show(ex.Message)
                    ' The connection is closed before Continue For because the close further down
                    ' is never reached on this path.
                    connection.Close()
                    Continue For
                End Try

                command = New SqlClient.SqlCommand("DELETE FROM CertINPS " &
                         "WHERE CODICE = @Codice AND Progr = @Progr", connection)
                command.Parameters.AddWithValue("@Codice", lItem.SubItems(5).Text)
                command.Parameters.AddWithValue("@Progr", lItem.SubItems(16).Text)
                Try
                    command.ExecuteNonQuery()
                Catch ex As SqlClient.SqlException
                    MessageBox.Show(ex.Message)
                End Try
                ' This close runs whether or not the DELETE succeeded.
                connection.Close()

            End If
        Next
        Cursor = Cursors.Default

        Cursor = Cursors.Default
        lblNumCert.Text = "Ci sono " & NumCertINPS() & " Certificati INPS da inviare"
        lblNumCanc.Text = "Ci sono " & NumCertINPSCancellati("InvioIndiretto", -1) & " Certificati INPS da cancellare"
        MsgBox("Operazione completata", MsgBoxStyle.Information)
        Button7_Click(Nothing, Nothing)
        Button5.Enabled = True
        ' The delete button is turned off after a run, while Button5 is turned back on.
        btnDeleteCert.Enabled = False
    End Sub


    ''' <summary>
    ''' Refresh paints the wait text at once, because the next form loads on the UI thread before
    ''' this handler returns.
    ''' </summary>
    Public Sub btnEsenzioni_Click(sender As Object, e As EventArgs) Handles btnEsenzioni.Click
        lblAttendere.Text = "Attendere caricamento Esenzioni in corso, l'operazione potrebbe " & vbCrLf &
                            "richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        frmesenzioni.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same pattern as the exemptions button: paint the wait label, open the patient list form,
    ''' then close this form.
    ''' </summary>
    Public Sub btnAnagrafica_Click(sender As Object, e As EventArgs) Handles btnAnagrafica.Click
        lblAttendere.Text = "Attendere caricamento lista Assistiti in corso, l'operazione potrebbe " & vbCrLf &
                            "richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()

        frmAnagrafica.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hides the print button and hands off to InvioTelematico, passing an empty string in place of
    ''' the sender.
    ''' </summary>
    Public Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        btnStampa.Visible = False
        InvioTelematico("", e)
    End Sub


    Private Sub btnStampa_Click(sender As Object, e As EventArgs) Handles btnStampa.Click
        ' Passes fixed literal arguments, two of them already wrapped in single quotes.
        Dematerializzata.InvioRicettaDematerializzataFarmaci("'242769'", "'BNCGLI60B41F839X'", "NO", "073831", "NO")
    End Sub

    ''' <summary>
    ''' Draws the first two column titles at x 50 and 400, y 50. Then each row goes on its own line
    ''' at y = 100 + vriga * 15, so the first row is at 115 and the second at 130. Within a row,
    ''' each sub-item without "Elaborato" is placed 350 units right of the previous one: 50, 400,
    ''' 750.
    ''' </summary>
    Private Sub PrintPageHandler(sender As Object, args As System.Drawing.Printing.PrintPageEventArgs)


        Dim OffsetX As Integer = 0
        Dim offsetY As Integer = 0
        Dim vriga As Integer = 1
        Dim lItem As ListViewItem
        Dim lItemSon As ListViewItem.ListViewSubItem


        OffsetX = 50
        offsetY = 50

        args.Graphics.DrawString(lstView.Columns(0).Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, OffsetX, offsetY)
        OffsetX = 400
        args.Graphics.DrawString(lstView.Columns(1).Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, OffsetX, offsetY)

        OffsetX = 50

        For Each lItem In lstView.Items
            For Each lItemSon In lItem.SubItems
                ' InStrRev returns 0 when "Elaborato" is absent, so only sub-items without that
                ' text are drawn and advance the x offset.
                If InStrRev(lItemSon.Text, "Elaborato") = 0 Then
                    offsetY = 100 + vriga * 15

                    args.Graphics.DrawString(lItemSon.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, OffsetX, offsetY)
                    OffsetX = OffsetX + 350
                End If

            Next
            ' The x offset goes back to 50 after each row, so every row starts at the left margin.
            vriga = vriga + 1
            OffsetX = 50
        Next


    End Sub

    ''' <summary>
    ''' Unlike the other navigation handlers, this one closes the form before showing frmNRE.
    ''' </summary>
    Private Sub btnListaNRE_Click(sender As Object, e As EventArgs) Handles btnListaNRE.Click
        Me.Close()
        frmNRE.Show()
    End Sub


    Public Sub btnEsenzioniPatologia_Click(sender As Object, e As EventArgs) Handles btnEsenzioniPatologia.Click
        lblAttendere.Text = "Attendere caricamento Esenzioni in corso, l'operazione potrebbe " & vbCrLf &
                            "richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        frmEsenzioniPatologia.Show()
        Me.Close()
    End Sub

    Private Sub btnCovid19_Click(sender As Object, e As EventArgs) Handles btnCovid19.Click
        frmTestSierlogici.Show()
        Me.Close()
    End Sub
End Class
