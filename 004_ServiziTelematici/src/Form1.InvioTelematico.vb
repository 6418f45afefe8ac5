' Sends electronic prescriptions to a remote SOAP health service, reading them from the per-doctor
' databases listed in GRUPPI for the current doctor and, if the user agrees, the doctor's group.
' For each doctor, InvioTelematico points gConnessioneDB and three connections at the catalogue
' "DB" plus CODMED, then runs two batch loops: first the cancelled prescriptions in
' PRESCCANCELLATE, then the unsent ones in PRESCRIZIONI, at most 50 recipes per call. Each batch
' becomes a RicetteMIR object that is serialized to XML, zipped in the backup folder and attached
' to an inviaFileSanita call. Rows are updated and the files deleted only after a "000" reply,
' using the parameter list from ParametriElencoRicette. The global gConnessioneDB is saved on
' entry and put back at the end.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.Text


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole send on the UI thread, so the form stays blocked until every doctor has been
    ''' processed or an exception ends the run.
    ''' </summary>
    Private Sub InvioTelematico(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' Connessione holds each batch's data reader and Connessione3 the per-recipe line reader;
        ' ConnessioneLeggiFamiglia is opened and closed around counts and updates. They are kept
        ' separate because a SqlConnection serves one open reader at a time unless multiple active
        ' result sets are enabled.
        Dim Connessione As New SqlClient.SqlConnection
        Dim Connessione1 As New SqlClient.SqlConnection
        Dim ConnInsert As New SqlClient.SqlConnection
        Dim Connessione3 As New SqlClient.SqlConnection
        Dim Connessione4 As New SqlClient.SqlConnection
        Dim ConnessioneLeggiFamiglia As New SqlClient.SqlConnection

        ' NumCicli first counts the batch rows to size the array, then serves as the array index
        ' while the rows are filled in.
        Dim NumCicli As Integer = 0
        Dim ind As Integer
        ' Ricette only records whether the batch read any row; the recipe values for the UPDATE
        ' come from ElencoRicette.
        Dim Ricette As String = ""
        Dim ElencoRicette As New System.Collections.Generic.List(Of String)
        ' The caller's connection string is kept here because gConnessioneDB is overwritten once
        ' per doctor and restored after the run.
        Dim ConnStringMemo As String
        Dim CercaMedici As Boolean
        Dim CodBar As Double
        Dim Provincia As String = ""
        ' PrimaVolta decides whether a send must wait 2.5 seconds before the call; only the first
        ' send skips the wait.
        Dim PrimaVolta As Boolean = True

        ' ConnInsert targets the shared Datibase catalogue on server gPercorso, which holds GRUPPI
        ' and stays open for the whole run.
        ConnInsert.ConnectionString = "Persist Security Info=True; User ID=sa;Password=PASSWORD_PLACEHOLDER; Data Source= " & gPercorso & "; Initial Catalog=Datibase;Connection Timeout=300"
        Connessione4.ConnectionString = "Persist Security Info=True; User ID=sa;Password=PASSWORD_PLACEHOLDER; Data Source= " & gPercorso & "; Initial Catalog=Datibase;Connection Timeout=300"
        ConnInsert.Open()
        Button4.Enabled = False
        ConnStringMemo = gConnessioneDB
        'Medico associato
        Dim strq As String = ""
        ' The question is asked only when the owner has more than one GRUPPI row. With a single
        ' row, or a "No" answer, the query keeps only the row where CODMED equals the owner's own
        ' code.
        If PrendiCampo("GRUPPI", "COUNT(CODMED)", "CODMEDOWN = '" & gCodMed & "'", ConnInsert) > 1 Then
            If MsgBox("Vuole inviare ricette telematiche prescritte anche per i medici del gruppo?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), Nothing) = MsgBoxResult.Yes Then
                strq = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = @CodMed"
            Else
                strq = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = @CodMed AND CODMED = @CodMed"
            End If
        Else
            strq = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = @CodMed AND CODMED = @CodMed"
        End If
        ' gCodMed is bound to both uses of @CodMed, and a Nothing value is sent as an empty
        ' string.
        Dim cmd As New SqlClient.SqlCommand(strq, ConnInsert)
        cmd.Parameters.AddWithValue("@CodMed", If(gCodMed, ""))
        Dim rs As SqlClient.SqlDataReader

        Try
            rs = cmd.ExecuteReader
            ' DBN is the server of the doctor's database. It falls back to gPercorso when DBNAME
            ' is null or empty.
            Dim DBN As String = ""
            Do While rs.Read
                If Not IsDBNull(rs.Item("DBNAME")) Then
                    If rs.Item("DBNAME") <> "" Then
                        DBN = CType(rs.Item("DBNAME"), String)
                    Else
                        DBN = gPercorso
                    End If

                Else
                    DBN = gPercorso
                End If

                Try
                    ' Each doctor's data lives in a catalogue named "DB" followed by CODMED. For
                    ' example, CODMED 123 on server DBN opens catalogue DB123.
                    gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=PASSWORD_PLACEHOLDER; Data Source= " & DBN & "; Initial Catalog=DB" & rs.Item("CODMED") & ";Connection Timeout=300"
                    Connessione.ConnectionString = gConnessioneDB
                    Connessione.Open()
                    Connessione3.ConnectionString = gConnessioneDB
                    Connessione3.Open()
                    ConnessioneLeggiFamiglia.ConnectionString = gConnessioneDB
                    ' ConnessioneLeggiFamiglia only gets its string here. Every block that uses it
                    ' opens and closes it.
                    CercaMedici = True
                Catch ex As Exception
                    ' When either connection fails to open, the user is told and this doctor is
                    ' skipped, while the rest of the group is still processed.
                    MsgBox("Attenzione: il Computer del Dottore : " & rs.Item("MEDICO") & " risulta essere spento, per l'invio di eventuali ricette effettuate sugli assistiti di tale medico è neccessario accendere il computer del dott. " & rs.Item("MEDICO") & " e riavviare la procedura d'invio.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    CercaMedici = False
                End Try

                ' The cancellations are drained before new prescriptions, inside the same doctor's
                ' databases.
                If CercaMedici Then
                    ' The loop ends when NumRicetteDelete returns zero. The batch query picks only
                    ' rows with a 23-character ProtocolloSAC. A "000" reply nulls that protocol, so
                    ' those rows drop out of the next pass. Any other reply is shown and ends the
                    ' loop, with the rows left as they are.
                    Do While NumRicetteDelete() > 0
                        'Invio delle ricette cancellate.
                        'in questa sezione invio le ricette cancellate. 
                        PrimaVolta = True

                        ' A new service client and attachment name are built for each batch.
                        ' nomeFileAllegato matches the zip file created further down.
                        Dim pRicette As New wsInvioTelematico.invioTelematicoSanitaClient
                        Dim pars As New wsInvioTelematico.ParametriInvio
                        'File XML
                        pars.nomeFileAllegato = "invio_dordalix.zip"

                        ' The header marks the supply as RPS and carries the PIN, encrypted by
                        ' EncryptData and Base64-encoded.
                        Dim TipoFornitura As RicetteMIR = New RicetteMIR()

                        TipoFornitura.Testata = New Testata()
                        TipoFornitura.Testata.TipoInvio = TipoInvioType.RPS
                        TipoFornitura.Testata.PinCode = Convert.ToBase64String(EncryptData(PIN))

                        ' This reader stays open on Connessione while the rows are copied into the
                        ' array below.
                        Dim cmdcount As New SqlClient.SqlCommand("SELECT TOP 50 RICETTA,CodBarreUno,CodBarreDue,ProtocolloSAC FROM PRESCCANCELLATE WHERE LEN(PROTOCOLLOSAC) = 23  AND DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' AND CodBarreUno <> '' AND CodBarreDue <> '' AND CODICE IN (SELECT CODICE FROM [ANAGRAFICA PAZIENTI] WHERE [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'CAN' AND [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'PRV') GROUP BY RICETTA,CodBarreUno,CodBarreDue,ProtocolloSAC", Connessione)
                        Dim rdcntast As SqlClient.SqlDataReader = cmdcount.ExecuteReader()

                        ConnessioneLeggiFamiglia.Open()
                        ' The same query runs a second time on its own connection only to count
                        ' the rows, because the reader on Connessione cannot be rewound.
                        Dim strqcount As New SqlClient.SqlCommand("SELECT TOP 50 RICETTA,CodBarreUno,CodBarreDue,ProtocolloSAC FROM PRESCCANCELLATE WHERE LEN(PROTOCOLLOSAC) = 23  AND DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' AND CodBarreUno <> '' AND CodBarreDue <> '' AND CODICE IN (SELECT CODICE FROM [ANAGRAFICA PAZIENTI] WHERE [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'CAN' AND [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'PRV') GROUP BY RICETTA,CodBarreUno,CodBarreDue,ProtocolloSAC", ConnessioneLeggiFamiglia)
                        Dim rdntast As SqlClient.SqlDataReader = strqcount.ExecuteReader()

                        ' NumCicli is not reset before this count, so on a later pass it adds to
                        ' the value left by the previous batch.
                        Do While rdntast.Read
                            NumCicli += 1
                        Loop

                        ConnessioneLeggiFamiglia.Close()

                        ' A VB array declared with bound N has N+1 slots. With 3 rows the array
                        ' gets slots 0 to 3, and slot 3 stays Nothing.
                        Dim listaricette(NumCicli) As RicettaC

                        Ricette = ""
                        ElencoRicette.Clear()
                        NumCicli = 0
                        Do While rdcntast.Read
                            ' Each entry carries the sender code gCodIdentificativo, both barcodes
                            ' and the protocol the service gave when the prescription was first
                            ' sent.
                            listaricette(NumCicli) = New RicettaC
                            listaricette(NumCicli).Ricetta2 = gCodIdentificativo
                            Ricette = Ricette & "','" & rdcntast.Item("Ricetta")
                            ElencoRicette.Add(rdcntast.Item("Ricetta").ToString())
                            listaricette(NumCicli).Bar1 = rdcntast.Item("CodBarreUno")
                            CodBar = 0
                            ' Each character of CodBarreDue is added to a Double through
                            ' late-bound string conversion. A non-digit character throws, and the
                            ' outer Catch then ends the whole run.
                            For ind = 1 To Len(rdcntast.Item("CodBarreDue"))
                                CodBar = CodBar + (Mid(rdcntast.Item("CodBarreDue"), ind, 1))
                            Next
                            ' The check digit appended to CodBarreDue is its digit sum modulo 9. For
                            ' digits 1234 the sum is 10 and Bar2 becomes 12341; for 1233 the sum is 9
                            ' and Bar2 becomes 12330.
                            CodBar = CodBar Mod 9
                            ' Bar2 is the original CodBarreDue text followed by the one-digit
                            ' check value, so its length grows by exactly one.
                            listaricette(NumCicli).Bar2 = rdcntast.Item("CodBarreDue") & CInt(CodBar)
                            listaricette(NumCicli).ProtocolloSAC = rdcntast.Item("ProtocolloSAC")

                            NumCicli += 1
                        Loop
                        rdcntast.Close()

                        ' The array is serialized as it stands, including the trailing slot left
                        ' empty by the bound.
                        TipoFornitura.Items = listaricette
                        Dim writer1 As New System.Xml.Serialization.XmlSerializer(GetType(RicetteMIR))
                        ' Creo lo stream del file in cui scrivere
                        Dim file1 As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\backup\invio.xml")

                        ' Scrivo l'oggetto nel file XML
                        writer1.Serialize(file1, TipoFornitura)
                        ' Chiudo lo stream
                        file1.Close()

                        ' invio.xml is zipped into invio_dordalix.zip, overwriting the previous
                        ' batch's files in the backup folder.
                        SydeZa.Zip.ZipFile(My.Application.Info.DirectoryPath & "\backup\invio_dordalix.zip", My.Application.Info.DirectoryPath & "\backup\invio.xml")

                        ' ServicePointManager holds a process-wide setting, so
                        ' ValidateServerCertificate then decides certificate checks for every
                        ' HTTPS request in the process, not just this client.
                        Dim validationCallback As New Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
                        ServicePointManager.ServerCertificateValidationCallback = validationCallback
                        pRicette.ClientCredentials.UserName.UserName = USER_NAME
                        pRicette.ClientCredentials.UserName.Password = PASSWORD
                        ' PrimaVolta was set to True at the top of this pass, so here it is only
                        ' cleared and no wait runs. The pause comes into play in the second loop.
                        If PrimaVolta = False Then
                            Dim startTime As Integer = Environment.TickCount
                            Do While (Environment.TickCount - startTime) < 2500
                            Loop
                        Else
                            PrimaVolta = False
                        End If

                        ' The whole zip is read into memory. An array declared with bound Length-1
                        ' holds exactly Length bytes.
                        Dim fileStream1 As System.IO.FileStream = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\backup\invio_dordalix.zip", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                        Dim barr_file1(CInt(fileStream1.Length - 1)) As Byte
                        Dim nr_byte1 As Integer = fileStream1.Read(barr_file1, 0, barr_file1.Length)
                        fileStream1.Close()

                        Dim resps As wsInvioTelematico.RicevutaSAC
                        Dim siris As Byte() = Nothing

                        ' The scope attaches per-call message properties to the client's channel.
                        ' They apply only to the inviaFileSanita call made inside it.
                        Using newScope1 As New OperationContextScope(pRicette.InnerChannel)
                            Dim requestMessageProperty1 As New HttpRequestMessageProperty()
                            OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, requestMessageProperty1)
                            Dim encoding1 As New ASCIIEncoding()
                            ' The Basic header is the Base64 of "user:password" in ASCII, added
                            ' explicitly on top of the ClientCredentials values set above.
                            requestMessageProperty1.Headers.Add(HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding1.GetBytes(USER_NAME + ":" + PASSWORD)))
                            ' The zip bytes are not an argument of inviaFileSanita. They ride
                            ' along as an outgoing message property under this key.
                            OperationContext.Current.OutgoingMessageProperties.Add("swa_encoder_soap_attachment", barr_file1)
                            ' siris starts as Nothing. The outcome is read only from the returned
                            ' receipt's codiceEsito.
                            resps = pRicette.inviaFileSanita(pars, siris)

                            ' Only a "000" reply clears the protocols and deletes the files. Otherwise
                            ' rows and backup files stay as they are, the reply's description is shown
                            ' and the loop ends.
                            If resps.codiceEsito = "000" Then
                                ConnessioneLeggiFamiglia.Open()

                                Dim cancprot As SqlClient.SqlCommand
                                ' Ricette is non-empty exactly when at least one row was read,
                                ' which keeps an empty "IN ()" list out of the SQL.
                                If Ricette <> "" Then
                                    cancprot = New SqlClient.SqlCommand("", ConnessioneLeggiFamiglia)
                                    ' The UPDATE matches on Ricetta alone, so every
                                    ' PRESCCANCELLATE row with one of these recipe codes is
                                    ' cleared, not only the grouped rows that were sent.
                                    cancprot.CommandText = "UPDATE PRESCCANCELLATE SET protocolloSAC = Null, dataAccoglienza = Null, Time_Update = getdate() WHERE Ricetta IN (" & ParametriElencoRicette(cancprot, ElencoRicette) & ")"
                                    cancprot.ExecuteNonQuery()
                                End If
                                ConnessioneLeggiFamiglia.Close()

                                ' The backup files are removed only after a successful send. After
                                ' a rejection they remain on disk until the next batch overwrites
                                ' them.
                                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\backup\invio.xml")
                                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\backup\invio_dordalix.zip")
                            Else
                                ' Exit Do leaves only this loop. The send of new prescriptions for
                                ' the same doctor still runs.
                                MsgBox(resps.descrizioneEsito, MsgBoxStyle.Critical, messaggioSistemaTS)
                                Exit Do
                            End If
                        End Using

                    Loop
                    ' Rows leave the batch query only when a "000" reply stores a protocol on them.
                    ' Any other reply is shown and ends the loop, with the rows left unsent.
                    Do While NumRicette() > 0
                        Dim pRicette As New wsInvioTelematico.invioTelematicoSanitaClient
                        Dim pars As New wsInvioTelematico.ParametriInvio
                        'File XML
                        pars.nomeFileAllegato = "invio_dordalix.zip"

                        Dim TipoFornitura As RicetteMIR = New RicetteMIR()
                        Dim CR As Integer = 0

                        TipoFornitura.Testata = New Testata()
                        TipoFornitura.Testata.TipoInvio = TipoInvioType.RPS
                        TipoFornitura.Testata.PinCode = Convert.ToBase64String(EncryptData(PIN))

                        Dim cmdt As New SqlClient.SqlCommand
                        ' This selects unsent recipes, with the protocol empty or null, that have
                        ' both barcodes, a patient not tagged CAN or PRV, and type other than L
                        ' and B. TIPOPRESC 'P' is reported as '0', and TOTPEZZI sums the
                        ' quantities with null counted as 1, so lines with 2, null and 1 give 4.
                        cmdt = New SqlClient.SqlCommand("SELECT TOP 50 RICETTA, SUM(ISNULL(QUANTITà,1)) AS TOTPEZZI,CodBarreUno,CodBarreDue,CASE WHEN TIPOPRESC = 'P' THEN '0' ELSE TIPOPRESC END AS TIPOPRESC,Data,ASLA,RESIDENZA,CF,TipoAssistito FROM PRESCRIZIONI AS P, [ANAGRAFICA PAZIENTI] AS A WHERE (P.PROTOCOLLOSAC = '' OR P.PROTOCOLLOSAC IS NULL) AND P.CodBarreUno <> '' AND P.CodBarreDue <> '' AND P.CODICE = A.CODICE AND  A.tipologia <> 'CAN' AND TIPOPRESC <> 'L' AND TIPOPRESC<>'B' AND P.CODICE IN (SELECT CODICE FROM [ANAGRAFICA PAZIENTI] WHERE [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'CAN' AND [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'PRV') GROUP BY RICETTA,CodBarreUno,CodBarreDue,CASE WHEN TIPOPRESC = 'P' THEN '0' ELSE TIPOPRESC END,Data,ASLA,RESIDENZA,CF,TipoAssistito", Connessione)
                        Dim rdt As SqlClient.SqlDataReader = cmdt.ExecuteReader()

                        ConnessioneLeggiFamiglia.Open()
                        Dim strqcount As New SqlClient.SqlCommand()
                        ' As in the cancellation loop, the identical query is run once more on a
                        ' free connection only to size the array.
                        strqcount = New SqlClient.SqlCommand("SELECT TOP 50 RICETTA, SUM(ISNULL(QUANTITà,1)) AS TOTPEZZI,CodBarreUno,CodBarreDue,CASE WHEN TIPOPRESC = 'P' THEN '0' ELSE TIPOPRESC END AS TIPOPRESC,Data,ASLA,RESIDENZA,CF,TipoAssistito FROM PRESCRIZIONI AS P, [ANAGRAFICA PAZIENTI] AS A WHERE (P.PROTOCOLLOSAC = '' OR P.PROTOCOLLOSAC IS NULL) AND P.CodBarreUno <> '' AND P.CodBarreDue <> '' AND P.CODICE = A.CODICE  and A.tipologia <> 'CAN' AND TIPOPRESC <> 'L' AND TIPOPRESC<>'B' AND P.CODICE IN (SELECT CODICE FROM [ANAGRAFICA PAZIENTI] WHERE [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'CAN' AND [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'PRV') GROUP BY RICETTA,CodBarreUno,CodBarreDue,CASE WHEN TIPOPRESC = 'P' THEN '0' ELSE TIPOPRESC END,Data,ASLA,RESIDENZA,CF,TipoAssistito", ConnessioneLeggiFamiglia)
                        Dim rdntast As SqlClient.SqlDataReader = strqcount.ExecuteReader()

                        Do While rdntast.Read
                            NumCicli += 1
                        Loop
                        ConnessioneLeggiFamiglia.Close()

                        ' Same bound rule as above: the array has one slot more than the counted
                        ' rows.
                        Dim listaricette(NumCicli) As RicettaI
                        Ricette = ""
                        ElencoRicette.Clear()
                        NumCicli = 0
                        Dim TipoPresc As String = ""
                        Do While rdt.Read
                            listaricette(NumCicli) = New RicettaI
                            listaricette(NumCicli).Ricetta2 = gCodIdentificativo
                            Ricette = Ricette & "','" & rdt.Item("Ricetta")
                            ElencoRicette.Add(rdt.Item("Ricetta").ToString())
                            listaricette(NumCicli).Bar1 = rdt.Item("CodBarreUno")
                            CodBar = 0
                            For ind = 1 To Len(rdt.Item("CodBarreDue"))
                                CodBar = CodBar + (Mid(rdt.Item("CodBarreDue"), ind, 1))
                            Next
                            ' Same check digit rule as for cancellations: digit sum of CodBarreDue
                            ' modulo 9, so 1234 gets 1 appended.
                            CodBar = CodBar Mod 9
                            listaricette(NumCicli).Bar2 = rdt.Item("CodBarreDue") & CInt(CodBar)
                            ' Only 'F' becomes TipoPrescrizioneType.F. Any other value, including
                            ' the '0' that the query produces for 'P', becomes P.
                            If rdt.Item("TipoPresc") = "F" Then
                                listaricette(NumCicli).TipoPrescrizione = TipoPrescrizioneType.F
                                TipoPresc = "F"
                            Else
                                listaricette(NumCicli).TipoPrescrizione = TipoPrescrizioneType.P
                                TipoPresc = "P"
                            End If

                            ' TOTPEZZI is the summed quantity of the recipe's lines, as computed
                            ' in the query.
                            listaricette(NumCicli).TotPezzi = rdt.Item("TOTPEZZI")

                            'creare la lista delle prescrizioni

                            Dim cmds As New SqlClient.SqlCommand("SELECT * FROM PRESCRIZIONI WHERE RICETTA = @Ricetta", Connessione3)
                            ' This reads every PRESCRIZIONI line of the recipe without the batch
                            ' filters. It runs on Connessione3 because Connessione is still busy
                            ' with the recipe reader.
                            cmds.Parameters.AddWithValue("@Ricetta", rdt.Item("Ricetta").ToString())
                            Dim rds As SqlClient.SqlDataReader = cmds.ExecuteReader()

                            ConnessioneLeggiFamiglia.Open()
                            ' The line array is sized from COUNT(PR) for the recipe. By the bound
                            ' rule it again has one slot more than that count.
                            Dim Prescrizioni(CInt(PrendiCampo("PRESCRIZIONI", "COUNT(PR)", "RICETTA= '" & rdt.Item("Ricetta").ToString().Replace("'", "''") & "'", ConnessioneLeggiFamiglia))) As Prescrizione
                            ConnessioneLeggiFamiglia.Close()

                            ' CR indexes the line array and is reset to zero after each recipe.
                            Do While rds.Read
                                Prescrizioni(CR) = New Prescrizione

                                ' For F recipes, the code and description fields come from
                                ' MotPrescr. When MotPrescr is empty or holds no ';', only
                                ' NotaProd and Quantita are set for the line.
                                If TipoPresc = "F" Then
                                    Dim VedMot As Object
                                    Dim Mot As String
                                    ' Determina se codice prescrizione è un'automedicazione
                                    Dim cas As Integer
                                    cas = 0
                                    If rds("MotPrescr").ToString <> "" Then
                                        VedMot = Split(rds("MotPrescr").ToString, ";")

                                        ' At least two ';'-separated parts are needed. The first
                                        ' character of the first part selects the case.
                                        If UBound(VedMot) > 0 Then
                                            Mot = Strings.Left(VedMot(0), 1)
                                            ' First characters 1 and 3 give case 0, 4 gives case
                                            ' 2, and 2 gives case 1 only when the whole first part
                                            ' is "2-NS". Any other character leaves case 0.
                                            Select Case Mot
                                                Case "1"
                                                    cas = 0
                                                Case "2"
                                                    If VedMot(0) = "2-NS" Then cas = 1 Else cas = 0
                                                Case "3"
                                                    cas = 0
                                                Case "4"
                                                    cas = 2
                                            End Select
                                            Select Case cas
                                                Case 0
                                                    ' Case 0 sends the second part as the description
                                                    ' with no product code. When that part is empty,
                                                    ' CodPresc is sent instead and Prescrizione1 is set
                                                    ' to 4.
                                                    Prescrizioni(CR).CodProdPrest = ""
                                                    Prescrizioni(CR).Prescrizione1 = ""
                                                    If UBound(VedMot) > 0 Then
                                                        If VedMot(1).ToString() <> "" Then
                                                            Prescrizioni(CR).DescrProdPrest = VedMot(1).ToString()
                                                        Else
                                                            Prescrizioni(CR).CodProdPrest = rds("CodPresc")
                                                            Prescrizioni(CR).DescrProdPrest = ""
                                                            Prescrizioni(CR).Prescrizione1 = 4
                                                        End If
                                                    End If
                                                ' Case 1 always sends CodPresc, with the second
                                                ' part, or nothing, as the description.
                                                Case 1
                                                    Prescrizioni(CR).CodProdPrest = rds("CodPresc")
                                                    If UBound(VedMot) > 0 Then
                                                        If VedMot(1).ToString() <> "" Then
                                                            Prescrizioni(CR).DescrProdPrest = VedMot(1).ToString()
                                                        Else
                                                            Prescrizioni(CR).DescrProdPrest = ""
                                                        End If
                                                    End If
                                                Case 2
                                                    Prescrizioni(CR).CodProdPrest = rds("CodPresc")
                                                    ' Case 2 takes the third character of MotPrescr. For
                                                    ' "4-2;ABC" the parts are "4-2" and "ABC", so
                                                    ' Prescrizione1 becomes "2" and the description
                                                    ' "ABC"; for "4-2;" Prescrizione1 is overwritten
                                                    ' with 4 and the description is empty.
                                                    Prescrizioni(CR).Prescrizione1 = rds("MotPrescr").ToString.Substring(2, 1)
                                                    If UBound(VedMot) > 0 Then
                                                        If VedMot(1).ToString() <> "" Then
                                                            Prescrizioni(CR).DescrProdPrest = VedMot(1).ToString()
                                                        Else
                                                            Prescrizioni(CR).DescrProdPrest = ""
                                                            Prescrizioni(CR).Prescrizione1 = 4
                                                        End If
                                                    End If
                                            End Select
                                        End If
                                    End If
                                Else
                                    ' Outside F recipes, five listed codes are sent in dotted
                                    ' form, for example 91484 as 91.48.4. All other codes go
                                    ' through Tronca.
                                    Select Case rds("CodPresc")
                                        Case "91484"
                                            Prescrizioni(CR).CodProdPrest = "91.48.4"
                                        Case "91485"
                                            Prescrizioni(CR).CodProdPrest = "91.48.5"
                                        Case "91491"
                                            Prescrizioni(CR).CodProdPrest = "91.49.1"
                                        Case "91492"
                                            Prescrizioni(CR).CodProdPrest = "91.49.2"
                                        Case "91493"
                                            Prescrizioni(CR).CodProdPrest = "91.49.3"
                                        Case Else
                                            Prescrizioni(CR).CodProdPrest = Tronca(rds("CodPresc"))
                                    End Select
                                    Prescrizioni(CR).DescrProdPrest = rds("Descrizione")
                                End If
                                ' The AIFA note is attached only to F recipes and only when the
                                ' column is not null.
                                If listaricette(NumCicli).TipoPrescrizione = TipoPrescrizioneType.F And rds("NotaAifa") IsNot DBNull.Value Then
                                    Prescrizioni(CR).NotaProd = rds("NotaAifa")
                                End If
                                ' A null quantity is sent as "1", the same default the batch query
                                ' uses for TOTPEZZI.
                                If IsDBNull(rds.Item("Quantità")) = True Then
                                    Prescrizioni(CR).Quantita = "1"
                                Else
                                    Prescrizioni(CR).Quantita = rds.Item("Quantità")
                                End If

                                CR += 1
                            Loop
                            rds.Close()
                            CR = 0

                            ' Connessione1 is a separate Datibase connection because ConnInsert is
                            ' still holding the open GRUPPI reader.
                            Connessione1.ConnectionString = "Persist Security Info=True; User ID=sa;Password=PASSWORD_PLACEHOLDER; Data Source= " & gPercorso & "; Initial Catalog=Datibase;Connection Timeout=300"

                            Connessione1.Open()
                            ' The patient's fiscal code is encrypted with EncryptData and
                            ' Base64-encoded, the same treatment the PIN gets.
                            listaricette(NumCicli).CodiceAss = Convert.ToBase64String(EncryptData(rdt.Item("CF")))
                            Connessione1.Close()

                            listaricette(NumCicli).Prescrizione = Prescrizioni

                            ' The TipoAssistito text is matched exactly against the listed codes.
                            Select Case rdt.Item("TipoAssistito")
                                'Definizione tipo ricetta
                                Case "EE"
                                    listaricette(NumCicli).TipoRic = TipoRicType.EE
                                Case "UE"
                                    listaricette(NumCicli).TipoRic = TipoRicType.UE
                                Case "NA"
                                    listaricette(NumCicli).TipoRic = TipoRicType.NA
                                Case "ND"
                                    listaricette(NumCicli).TipoRic = TipoRicType.ND
                                Case "NE"
                                    listaricette(NumCicli).TipoRic = TipoRicType.NE
                                Case "NX"
                                    listaricette(NumCicli).TipoRic = TipoRicType.NX
                                Case "ST"
                                    listaricette(NumCicli).TipoRic = TipoRicType.ST
                                Case Else
                                    ' Any unlisted or empty TipoAssistito value falls to
                                    ' TipoRicType.Item.
                                    listaricette(NumCicli).TipoRic = TipoRicType.Item
                            End Select

                            listaricette(NumCicli).AslAssistito = rdt.Item("ASLA")

                            listaricette(NumCicli).DataCompilazione = rdt.Item("Data")
                            listaricette(NumCicli).TipoVisita = TipoVisitaType.A

                            Connessione1.Open()
                            ' The province description is looked up in Datibase by the ISTAT code
                            ' stored in RESIDENZA. Quotes are doubled because PrendiCampo receives
                            ' the condition as text.
                            Provincia = PrendiCampo("[CODICE FISCALE]", "DESCRIZIONEPROVINCIA", "CODICEISTAT= '" & rdt.Item("RESIDENZA").ToString().Replace("'", "''") & "'", Connessione1)
                            ' The ASL name is mapped to a province code. All three Napoli ASLs,
                            ' and any name not listed, including an empty lookup result, become
                            ' "NA"; "ASL Salerno" becomes "SA".
                            Select Case Provincia
                                Case "ASL Avellino"
                                    Provincia = "AV"
                                Case "ASL Benevento"
                                    Provincia = "BN"
                                Case "ASL Caserta"
                                    Provincia = "CE"
                                Case "ASL Napoli 1 Centro"
                                    Provincia = "NA"
                                Case "ASL Napoli 2 Nord"
                                    Provincia = "NA"
                                Case "ASL Napoli 3 Sud"
                                    Provincia = "NA"
                                Case "ASL Salerno"
                                    Provincia = "SA"
                                Case Else
                                    Provincia = "NA"
                            End Select

                            listaricette(NumCicli).ProvAssistito = Provincia
                            Connessione1.Close()

                            ' Items refers to the array being filled, so the last assignment
                            ' covers every entry. When the query returns no rows, Items is never
                            ' assigned.
                            TipoFornitura.Items = listaricette

                            NumCicli += 1
                        Loop

                        ' NumCicli is reset here, so the next pass's row count starts from zero.
                        NumCicli = 0
                        rdt.Close()

                        ' The batch is serialized to the same backup paths as the cancellations,
                        ' so the two loops must not overlap.
                        Dim writer As New System.Xml.Serialization.XmlSerializer(GetType(RicetteMIR))
                        ' Creo lo stream del file in cui scrivere
                        Dim file As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\backup\invio.xml")

                        ' Scrivo l'oggetto nel file XML
                        writer.Serialize(file, TipoFornitura)
                        ' Chiudo lo stream
                        file.Close()

                        SydeZa.Zip.ZipFile(My.Application.Info.DirectoryPath & "\backup\invio_dordalix.zip", My.Application.Info.DirectoryPath & "\backup\invio.xml")

                        Dim validationCallback1 As New Security.RemoteCertificateValidationCallback(AddressOf ValidateServerCertificate)
                        ' The same process-wide certificate callback is installed again for this
                        ' client.
                        ServicePointManager.ServerCertificateValidationCallback = validationCallback1
                        pRicette.ClientCredentials.UserName.UserName = USER_NAME
                        pRicette.ClientCredentials.UserName.Password = PASSWORD

                        ' From the second send onward, including the first send after any
                        ' cancellation pass, this spins on Environment.TickCount for 2,500 ms
                        ' before calling the service.
                        If PrimaVolta = False Then
                            Dim startTime As Integer = Environment.TickCount
                            Do While (Environment.TickCount - startTime) < 2500
                            Loop
                        Else
                            PrimaVolta = False
                        End If

                        ' As before, the complete zip is loaded into a byte array of its exact
                        ' length for the message property.
                        Dim fileStream As System.IO.FileStream = New System.IO.FileStream(My.Application.Info.DirectoryPath & "\backup\invio_dordalix.zip", System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read)
                        Dim barr_file(CInt(fileStream.Length - 1)) As Byte
                        Dim nr_byte As Integer = fileStream.Read(barr_file, 0, barr_file.Length)
                        fileStream.Close()

                        Dim resp As wsInvioTelematico.RicevutaSAC
                        Dim siri As Byte() = Nothing

                        Using newScope As New OperationContextScope(pRicette.InnerChannel)
                            Dim requestMessageProperty As New HttpRequestMessageProperty()
                            OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, requestMessageProperty)
                            Dim encoding As New ASCIIEncoding()
                            requestMessageProperty.Headers.Add(HttpRequestHeader.Authorization, "Basic " & Convert.ToBase64String(encoding.GetBytes(USER_NAME + ":" + PASSWORD)))
                            OperationContext.Current.OutgoingMessageProperties.Add("swa_encoder_soap_attachment", barr_file)
                            ' Each call carries a fresh Basic header and the attachment property
                            ' inside its own operation scope.
                            resp = pRicette.inviaFileSanita(pars, siri)

                            ' Only the "000" reply marks the rows as sent. Every other reply
                            ' leaves them eligible for the batch query.
                            If resp.codiceEsito = "000" Then
                                ConnessioneLeggiFamiglia.Open()
                                Dim cmdUpdate1 As SqlClient.SqlCommand
                                If Ricette <> "" Then
                                    cmdUpdate1 = New SqlClient.SqlCommand("", ConnessioneLeggiFamiglia)
                                    ' Each recipe code goes in as its own @RicN parameter. The
                                    ' protocol and reception date from the receipt are written to
                                    ' every line of those recipes.
                                    cmdUpdate1.CommandText = "UPDATE PRESCRIZIONI SET protocolloSAC = @ProtocolloSAC, dataAccoglienza = @DataAccoglienza, Time_Update = GETDATE() WHERE Ricetta IN (" & ParametriElencoRicette(cmdUpdate1, ElencoRicette) & ")"
                                    ' A reply without a protocol stores an empty string, which the
                                    ' batch query still counts as unsent.
                                    cmdUpdate1.Parameters.AddWithValue("@ProtocolloSAC", If(resp.protocolloSAC, ""))
                                    cmdUpdate1.Parameters.AddWithValue("@DataAccoglienza", If(resp.dataAccoglienza, ""))
                                    cmdUpdate1.ExecuteNonQuery()
                                End If
                                ConnessioneLeggiFamiglia.Close()

                                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\backup\invio.xml")
                                System.IO.File.Delete(My.Application.Info.DirectoryPath & "\backup\invio_dordalix.zip")
                                ' The label is refreshed after each accepted batch with the count
                                ' that NumRicette now returns.
                                lblNumRicette.Text = "Ci sono " & NumRicette() & " Ricette da inviare"
                            Else
                                ' The service's description is shown, and Exit Do moves on to
                                ' closing this doctor's connections.
                                MsgBox(resp.descrizioneEsito, MsgBoxStyle.Critical, messaggioSistemaTS)
                                Exit Do
                            End If

                        End Using
                    Loop
                End If

                ' Both per-doctor connections are closed after each GRUPPI row, whether or not the
                ' doctor was reachable, so the next row can set a new connection string.
                Connessione.Close()
                Connessione3.Close()
            Loop
            ' The label is set only when every GRUPPI row was processed without an exception.
            lblAttendere.Text = "Invio completato"
        Catch ex As Exception
            ' Any exception after the GRUPPI reader opens lands here and ends the run for all
            ' doctors not yet processed.
            Connessione.Close()
            Connessione3.Close()
            ConnessioneLeggiFamiglia.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' The cleanup below runs after both normal completion and a caught exception, and it
        ' restores the saved connection string.
        ConnInsert.Close()
        Me.Cursor = Cursors.Default
        gConnessioneDB = ConnStringMemo

        Button4.Enabled = True
        ' A Tag of "END" on Button8 makes the application terminate through End as soon as the
        ' send finishes.
        If Button8.Tag = "END" Then
            End
        End If
    End Sub

    Private Shared Function ParametriElencoRicette(cmd As SqlClient.SqlCommand, valori As System.Collections.Generic.List(Of String)) As String
        Dim nomi As New System.Collections.Generic.List(Of String)
        ' Names are numbered from zero in list order. The command must not already hold parameters
        ' with these names.
        For i As Integer = 0 To valori.Count - 1
            Dim nome As String = "@Ric" & i
            cmd.Parameters.AddWithValue(nome, valori(i))
            nomi.Add(nome)
        Next
        ' An empty list returns an empty string, so callers check that the batch read at least one
        ' recipe before building their SQL.
        Return String.Join(",", nomi)
    End Function

End Class
