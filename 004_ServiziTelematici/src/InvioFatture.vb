' Sends stored invoices one at a time to a SOAP expense-document service and records the protocol
' number the service returns. InviaFatture reads each requested invoice from the FATTURE table
' over one shared connection. It then builds an insertion request with encrypted identifiers,
' calls the service with Basic authentication, shows any error messages, and writes a returned
' protocol back to the invoice row. AccettaTutto is a certificate-validation callback, and
' NumFatture only opens and closes a database connection.
Imports System.ServiceModel
Imports System.Text
Imports System.Net
Imports System.ServiceModel.Channels

Module InvioFatture
    ''' <summary>
    ''' ListaFatture is pipe-separated, and each entry from index 2 onward has the form
    ''' Progressivo/Anno, so "x|y|12/7|15/7" sends invoice 12 and invoice 15 of year 7.
    ''' </summary>
    Public Sub InviaFatture(ListaFatture As String)
        Dim conn As New SqlClient.SqlConnection
        Try
            conn.ConnectionString = gConnessioneDB
            conn.Open()
            Dim vListaFatture = Split(ListaFatture, "|")
            Dim lf
            Dim Progressivo As Integer
            Dim Anno As Integer
            Dim CodiceFiscale As String
            Dim PIVAFat As String
            Dim Data As Date
            Dim DataAccoglimento As Date
            Dim Importo As Double
            ' With two or fewer pipe-separated parts there is nothing to send, but the completion
            ' message below is still shown.
            If UBound(vListaFatture) > 1 Then
                Dim i As Integer
                For i = 2 To UBound(vListaFatture)
                    lf = Split(vListaFatture(i), "/")
                    ' Values are reset for each entry so a missing column or missing row does not
                    ' carry over data from the previous invoice; an unmatched invoice is sent with
                    ' empty codes, zero amount and the default date.
                    Progressivo = 0
                    Anno = 0
                    CodiceFiscale = ""
                    PIVAFat = ""
                    Importo = 0
                    Data = Nothing
                    DataAccoglimento = Nothing
                    ' Implicit conversion to Integer throws on a non-numeric part or a missing
                    ' "/", and the outer Catch then aborts all remaining entries.
                    Progressivo = lf(0)
                    Anno = lf(1)
                    ' Entries with a zero or negative number or year are skipped without
                    ' contacting the service.
                    If Progressivo > 0 And Anno > 0 Then
                        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM FATTURE WHERE ANNO=@Anno AND PROGRESSIVO=@Progressivo", conn)
                        cmd.Parameters.AddWithValue("@Anno", Anno)
                        cmd.Parameters.AddWithValue("@Progressivo", Progressivo)
                        Dim rs As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        ' If several rows match, each field keeps the value from the last row
                        ' read.
                        While rs.Read
                            If Not IsDBNull(rs("Codice")) Then
                                CodiceFiscale = rs("Codice")
                            End If
                            If Not IsDBNull(rs("Data")) Then
                                Data = rs("Data")
                            End If
                            If Not IsDBNull(rs("PIVAFatturazione")) Then
                                PIVAFat = rs("PIVAFatturazione")
                            End If
                            ' The issue date is taken from the same Data column as the payment
                            ' date, so both fields sent are equal.
                            If Not IsDBNull(rs("Data")) Then
                                DataAccoglimento = rs("Data")
                            End If
                            If Not IsDBNull(rs("TotaleFattura")) Then
                                Importo = rs("TotaleFattura")
                            End If
                        End While
                        rs.Close()

                        ' A new client is created for every invoice and closed after its call.
                        Dim servizio730p As New wsDocumentoFatture.DocumentoSpesa730pPortClient

                        Dim inserimento730p As New wsDocumentoFatture.inserimentoDocumentoSpesaRequest
                        inserimento730p = New wsDocumentoFatture.inserimentoDocumentoSpesaRequest
                        Dim propr As New wsDocumentoFatture.proprietario
                        propr = New wsDocumentoFatture.proprietario
                        ' Owner code, PIN and citizen code are each encrypted by EncryptData and
                        ' then Base64-encoded, as the service fields are strings.
                        propr.cfProprietario = Convert.ToBase64String(EncryptData(gCodIdentificativo))

                        inserimento730p.pincode = Convert.ToBase64String(EncryptData(gPincode))
                        inserimento730p.Proprietario = propr

                        Dim spesa As New wsDocumentoFatture.documentoSpesa
                        spesa = New wsDocumentoFatture.documentoSpesa
                        spesa.cfCittadino = Convert.ToBase64String(EncryptData(CodiceFiscale))
                        spesa.dataPagamento = Data
                        Dim iddoc As New wsDocumentoFatture.idDocumentoFiscale
                        iddoc = New wsDocumentoFatture.idDocumentoFiscale
                        iddoc.pIva = PIVAFat
                        iddoc.dataEmissione = DataAccoglimento
                        Dim num As New wsDocumentoFatture.idDocumentoFiscaleNumDocumentoFiscale
                        num = New wsDocumentoFatture.idDocumentoFiscaleNumDocumentoFiscale
                        ' The invoice progressive number is sent as the document number, with a
                        ' fixed device number of 1.
                        num.numDocumento = Progressivo
                        num.dispositivo = 1
                        iddoc.numDocumentoFiscale = num
                        spesa.idSpesa = iddoc
                        ' The whole invoice total goes in a single expense item; the item array
                        ' always has exactly one element.
                        Dim vocespesa(0) As wsDocumentoFatture.documentoSpesaVoceSpesa
                        vocespesa(0) = New wsDocumentoFatture.documentoSpesaVoceSpesa
                        vocespesa(0).tipoSpesa = wsDocumentoFatture.documentoSpesaVoceSpesaTipoSpesa.SR
                        vocespesa(0).flagTipoSpesa = wsDocumentoFatture.documentoSpesaVoceSpesaFlagTipoSpesa.Item2
                        vocespesa(0).importo = Importo
                        spesa.voceSpesa = vocespesa
                        inserimento730p.idInserimentoDocumentoFiscale = spesa


                        Dim req As New wsDocumentoFatture.InserimentoRequest
                        req = New wsDocumentoFatture.InserimentoRequest
                        req.inserimentoDocumentoSpesaRequest = inserimento730p
                        servizio730p.ClientCredentials.UserName.UserName = USER_NAME
                        servizio730p.ClientCredentials.UserName.Password = PASSWORD
                        Form1.btnStampa.Visible = True
                        'Utilizzo autenticazione con username e password
                        Using scope As New OperationContextScope(servizio730p.InnerChannel)
                            ' The HTTP header property must be added inside the
                            ' OperationContextScope, before the call, so it is attached to this
                            ' outgoing message.
                            Dim requestMessage As New HttpRequestMessageProperty()
                            OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, requestMessage)
                            Dim myEncode As Encoding
                            myEncode = New ASCIIEncoding()

                            ' The Basic header is the Base64 of the ASCII bytes of
                            ' "user:password", sent in addition to the ClientCredentials values
                            ' set above.
                            requestMessage.Headers.Add(HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(myEncode.GetBytes(USER_NAME & ":" & PASSWORD)))


                            Dim res As wsDocumentoFatture.InserimentoResponse = servizio730p.wsDocumentoFatture_DocumentoSpesa730pPort_Inserimento(req)


                            Dim j As Integer
                            Dim i_codice() As Object
                            Dim i_descrizione() As Object
                            Dim i_tipo() As Object
                            Dim ErrMess As Boolean
                            Dim SRritornaErrore As String
                            ' If the response has no message list, Length throws and the outer
                            ' Catch ends the whole run.
                            Dim count As Integer = res.inserimentoDocumentoSpesaResponse.listaMessaggi.Length()
                            ReDim i_codice(res.inserimentoDocumentoSpesaResponse.listaMessaggi.Length - 1)
                            ReDim i_descrizione(res.inserimentoDocumentoSpesaResponse.listaMessaggi.Length - 1)
                            ReDim i_tipo(res.inserimentoDocumentoSpesaResponse.listaMessaggi.Length - 1)
                            For j = 0 To count - 1
                                i_codice(j) = res.inserimentoDocumentoSpesaResponse.listaMessaggi(j).codice
                                i_descrizione(j) = res.inserimentoDocumentoSpesaResponse.listaMessaggi(j).descrizione
                                i_tipo(j) = res.inserimentoDocumentoSpesaResponse.listaMessaggi(j).tipo
                                ' Only messages of type "E" are collected; other message types are
                                ' read but not shown.
                                If i_tipo(j) = "E" Then
                                    ErrMess = True
                                    SRritornaErrore = SRritornaErrore & vbCrLf & i_codice(j) & " - " & i_descrizione(j)
                                End If
                            Next

                            ' Errors are shown per invoice, and the protocol below is still
                            ' checked, so an invoice can report errors and also get a protocol
                            ' saved.
                            If ErrMess = True Then
                                MsgBox(SRritornaErrore, MsgBoxStyle.Critical)
                                ErrMess = False
                                SRritornaErrore = ""
                            End If

                            Dim protocollo As String = res.inserimentoDocumentoSpesaResponse.protocollo

                            ' Only a non-empty protocol updates the row, stamping the acceptance
                            ' and update times with the database server clock.
                            If protocollo <> "" Then
                                Dim conn1 As New SqlClient.SqlConnection
                                conn1.ConnectionString = gConnessioneDB
                                conn1.Open()
                                Dim cmd1 As New SqlClient.SqlCommand("UPDATE FATTURE SET ProtocolloSAC=@Protocollo, DataAccoglienza = GETDATE(), Time_Update = GETDATE() WHERE ANNO=@Anno AND PROGRESSIVO=@Progressivo", conn)
                                cmd1.Parameters.AddWithValue("@Protocollo", protocollo)
                                cmd1.Parameters.AddWithValue("@Anno", Anno)
                                cmd1.Parameters.AddWithValue("@Progressivo", Progressivo)
                                cmd1.ExecuteNonQuery()
                                conn1.Close()
                            End If


                        End Using
                        servizio730p.Close()
                    End If
                Next
                ' Setting conn to Nothing after closing makes the Finally block skip a second
                ' close on the success path.
                conn.Close()
                conn = Nothing
            End If
            ' Reached after every entry has been processed, including when none were sent, but not
            ' after an exception.
            MsgBox("Invio Fatture/a Completato!", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' On an exception conn is still set, so the shared connection is closed here.
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Parameters match a remote-certificate validation callback; it returns True only when there
    ''' are no SSL policy errors at all.
    ''' </summary>
    Function AccettaTutto(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Object
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' Opens and closes a connection with gConnessioneDB, showing any connection error in a message
    ''' box.
    ''' </summary>
    Private Function NumFatture() As Integer
        Try
            Dim conn As New SqlClient.SqlConnection
            conn.ConnectionString = gConnessioneDB
            conn.Open()

            conn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
End Module
