Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.html
Imports iTextSharp.text.pdf
Module Dematerializzata
    ''' <summary>
    ''' Decides whether the sending loops still have work to do. It looks for recipes of the patient
    ''' that are listed in ListaRicette and are still unsent: both barcode parts and the protocol
    ''' are empty or null, and FLAGSTAMPA is 0. ListaRicette is pasted into an IN clause, so it must
    ''' be a comma-separated list of recipe numbers such as 101,102. CodicePaziente is pasted as a
    ''' bare value. Both sender subs compare the result only with zero.
    ''' </summary>
    Private Function NumRicetteDem(ListaRicette As String, CodicePaziente As String, connessione As String, TipoPrescrizione As String) As Integer
        Dim ConnStato As New SqlClient.SqlConnection
        Dim Numero As Integer
        ConnStato.ConnectionString = connessione
        ' Opens a connection of its own from the connection string it is given, so the count does
        ' not depend on whether the caller's connections are open or closed at that moment.
        ConnStato.Open()
        ' "F" keeps only pharmaceutical rows (TIPOPRESC = 'F'). Any other value keeps every row
        ' whose TIPOPRESC is not 'F', which is how the service sender passes "P". Because of the
        ' GROUP BY, each distinct recipe header forms its own group.
        If TipoPrescrizione = "F" Then
            Numero = PrendiCampo("PRESCRIZIONI", "COUNT(DISTINCT(RICETTA))", "(CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA IN(" & ListaRicette & ") AND FLAGSTAMPA=0 AND TIPOPRESC = 'F' AND CODICE = " & CodicePaziente & " GROUP BY RICETTA,CODICE,DATA,ESENZIONE,DIAGNOSI,CODICE", ConnStato)
        Else
            Numero = PrendiCampo("PRESCRIZIONI", "COUNT(DISTINCT(RICETTA))", "(CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA IN(" & ListaRicette & ") AND FLAGSTAMPA=0 AND TIPOPRESC <> 'F' AND CODICE = " & CodicePaziente & " GROUP BY RICETTA,CODICE,DATA,ESENZIONE,DIAGNOSI,CODICE", ConnStato)
        End If
        ' Closing before returning lets the calling loop re-evaluate the count on each pass, after
        ' its UPDATE has flagged the recipe it just sent.
        ConnStato.Close()
        ConnStato = Nothing
        Return Numero
    End Function


    ''' <summary>
    ''' Asks the remote prescription service for the state of the recipe with the given NRE and
    ''' shows the state's description in a message box. After the message it ends the whole
    ''' application. CodicePaziente and CodiceConnessione are accepted but play no part in the
    ''' request.
    ''' </summary>
    Public Sub StatoRicettaDematerializzata(NumRicettaNRE As String, CodicePaziente As String, CodiceConnessione As String)
        Try
            ' A fresh WCF client is created on each call, so nothing from an earlier request
            ' carries over.
            Dim port As New wsVisualizzaPrescritto.visualizzaPrescrittoPTClient
            Dim ConnRicettaN As New SqlClient.SqlConnection
            ConnRicettaN.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & gPercorso & "; Initial Catalog=datibase"
            Dim Richiesta As New wsVisualizzaPrescritto.VisualizzaPrescrittoRichiesta()

            ' The PIN goes through EncryptData and is then Base64-encoded. The same encoding is
            ' used by every request in this module.
            Richiesta.pinCode = Convert.ToBase64String(EncryptData(PIN))
            Richiesta.cfMedico = gCodIdentificativo
            Richiesta.nre = NumRicettaNRE

            ' The user name and password are set twice: once as WCF client credentials and once,
            ' inside the scope below, as an explicit HTTP Basic Authorization header.
            port.ClientCredentials.UserName.UserName = USER_NAME
            port.ClientCredentials.UserName.Password = PASSWORD
            ' The OperationContextScope makes OperationContext.Current refer to this client's
            ' channel. Without it, the HTTP header property added below would not be attached to
            ' the visualizzaPrescritto call.
            Using scope As New System.ServiceModel.OperationContextScope(port.InnerChannel)

                Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                ' Registering the HttpRequestMessageProperty under its standard Name is what makes
                ' WCF copy its headers into the outgoing HTTP request.
                System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
                Dim authInfo As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                ' The Basic header is the Base64 form of the ASCII bytes of "user:password", as
                ' HTTP Basic authentication requires.
                requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " + System.Convert.ToBase64String(authInfo.GetBytes(USER_NAME & ":" & PASSWORD)))
                Dim esito As String
                Dim statoProcesso As Integer
                ' The call is synchronous. Any transport or fault exception jumps straight to the
                ' Catch, which shows the full exception text.
                Dim Ricevuta As wsVisualizzaPrescritto.VisualizzaPrescrittoRicevuta = port.visualizzaPrescritto(Richiesta)
                Dim NumRic As String = Ricevuta.nre
                esito = Ricevuta.codEsitoVisualizzazione
                statoProcesso = Ricevuta.statoProcesso
                Dim risultato As String = ""
                ' statoProcesso values 1 to 10 each map to a title, a blank line and an
                ' explanation. Any other value leaves risultato empty, so the message box shows no
                ' text.
                Select Case statoProcesso
                    Case 1
                        risultato = "Lotto richiesto senza associazione medico" & vbCrLf & vbCrLf & "Richiesta di un lotto di NRE da parte del SAR, senza associazione con il cf di un medico"
                    Case 2
                        risultato = "Lotto richiesto con associazione medico" & vbCrLf & vbCrLf & "Richiesta di un lotto di NRE da parte del SAR, con associazione con il cf di un medico"
                    Case 3
                        risultato = "Ricetta da erogare" & vbCrLf & vbCrLf & "Inserimento della ricetta dematerializzata negli archivi del SAC, pronta per essere erogata."
                    Case 4
                        risultato = "Ricetta annullata dal prescrittore" & vbCrLf & vbCrLf & "Annullamento della ricetta dematerializzata"
                    Case 5
                        risultato = "Ricetta in corso di erogazione" & vbCrLf & vbCrLf & "Visualizzazione della ricetta dematerializzata e presa in carico in maniera esclusiva da parte di un solo erogatore."
                    Case 6
                        risultato = "Ricetta sospesa" & vbCrLf & vbCrLf & "Sospensione dell’erogazione di una ricetta già visualizzata e presa in carico in maniera esclusiva da un erogatore."
                    Case 7
                        risultato = "Singola prescrizione erogata" & vbCrLf & vbCrLf & "Erogazione di una singola prescrizione di una ricetta dematerializzata farmaceutica che ne contiene diverse."
                    Case 8
                        risultato = "Ricetta erogata" & vbCrLf & vbCrLf & "Erogazione di tutte le prescrizioni di una ricetta dematerializzata, in un unico momento, dopo una sospensione o alla fine dell’erogazione delle singole prescrizioni di una stessa ricetta dematerializzata."
                    Case 9
                        risultato = "Annullamento ricetta erogata" & vbCrLf & vbCrLf & "Annullamento della ricetta da parte dell’erogatore." & vbCrLf &
                        "La ricetta viene portata nuovamente nello stato di visualizzata e presa in carico esclusivamente, in modo che si possano inserire nuovamente i dati per concludere l’erogazione oppure rilasciare completamente la ricetta e porla di nuovo nello stato da erogare."
                    Case 10
                        risultato = "Ricetta farmaceutica scaduta (non erogata)" & vbCrLf & vbCrLf & "Mancata erogazione di una ricetta farmaceutica per scadenza del termine di spendibilità di 30 giorni escluso quello di emissione."
                End Select
                ' The End statement right after this message stops the process immediately.
                ' Callers never get control back from a successful query, and the Using block is
                ' not left normally.
                MsgBox(risultato)
                End
            End Using
        Catch ex As Exception
            ' Reports everything, including transport errors and errors while reading the
            ' response, with the exception's full ToString text.
            MsgBox("Errore invio:" & ex.ToString, MsgBoxStyle.Critical, messaggioSistemaTS)
        End Try

    End Sub

    ''' <summary>
    ''' Asks the remote service to cancel the recipe with the given NRE. Any blocking error in the
    ''' reply is shown and the application is ended. When the outcome code is "0000", the local rows
    ''' identified by the NRE are archived into PrescCancellate and removed from Prescrizioni, and
    ''' the matching Ricette header is removed too. CodiceConnessione chooses which local database
    ''' is changed.
    ''' </summary>
    Public Sub AnnullaRicettaDematerializzataFarmaci(NumRicettaNRE As String, CodicePaziente As String, CodiceConnessione As String)
        Try
            Dim port As New wsdemAnnullaPrescritto.annullaPrescrittoPTClient
            Dim ConnRicettaN As New SqlClient.SqlConnection
            ConnRicettaN.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & gPercorso & "; Initial Catalog=datibase"
            Dim Richiesta As New wsdemAnnullaPrescritto.AnnullaPrescrittoRichiesta()

            Richiesta.pinCode = Convert.ToBase64String(EncryptData(PIN))
            Richiesta.cfMedico = gCodIdentificativo
            Richiesta.nre = NumRicettaNRE

            port.ClientCredentials.UserName.UserName = USER_NAME
            port.ClientCredentials.UserName.Password = PASSWORD
            Using scope As New System.ServiceModel.OperationContextScope(port.InnerChannel)

                Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
                Dim authInfo As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " + System.Convert.ToBase64String(authInfo.GetBytes(USER_NAME & ":" & PASSWORD)))
                Dim esito As String
                Dim IntNumComunicazioni As Integer
                Dim codici As Object()
                Dim messaggi As Object()
                Dim IntNumRicette As Integer
                Dim Errori As Object()
                Dim Descrizione As Object()
                Dim PrescInErrore As Object()
                Dim eTipoErrore As Object()
                ' The reply carries the NRE, an outcome code and two lists, communications and
                ' recipe errors. Their Length is read without a null check, so a reply with either
                ' list absent raises an exception, which the Catch reports.
                Dim Ricevuta As wsdemAnnullaPrescritto.AnnullaPrescrittoRicevuta = port.annullaPrescritto(Richiesta)
                Dim NumRic As String = Ricevuta.nre
                esito = Ricevuta.codEsitoAnnullamento
                Dim ListaComunicazioni As New wsdemAnnullaPrescritto.AnnullaPrescrittoRicevuta
                ListaComunicazioni.ElencoComunicazioni = Ricevuta.ElencoComunicazioni
                IntNumComunicazioni = ListaComunicazioni.ElencoComunicazioni.Length
                ReDim codici(ListaComunicazioni.ElencoComunicazioni.Length - 1)
                ReDim messaggi(ListaComunicazioni.ElencoComunicazioni.Length - 1)
                For X = 0 To IntNumComunicazioni - 1
                    codici(X) = ListaComunicazioni.ElencoComunicazioni(X).codice
                    messaggi(X) = ListaComunicazioni.ElencoComunicazioni(X).messaggio
                Next
                ' The error list is copied element by element into parallel arrays: code,
                ' description, prescription progressive number and error type.
                Dim ListaErrori As New wsdemAnnullaPrescritto.AnnullaPrescrittoRicevuta()
                ListaErrori.ElencoErroriRicette = Ricevuta.ElencoErroriRicette
                Dim IntNumErrori As Integer = ListaErrori.ElencoErroriRicette.Length
                ReDim Errori(ListaErrori.ElencoErroriRicette.Length - 1)
                ReDim Descrizione(ListaErrori.ElencoErroriRicette.Length - 1)
                ReDim PrescInErrore(ListaErrori.ElencoErroriRicette.Length - 1)
                ReDim eTipoErrore(ListaErrori.ElencoErroriRicette.Length - 1)
                ' Errors whose type is not "Bloccante" are skipped without any message. The first
                ' blocking error shows its text and ends the application, so the database steps
                ' below never run for that reply.
                For X = 0 To IntNumErrori - 1
                    Errori(X) = ListaErrori.ElencoErroriRicette(X).codEsito
                    Descrizione(X) = ListaErrori.ElencoErroriRicette(X).esito
                    PrescInErrore(X) = ListaErrori.ElencoErroriRicette(X).progPresc
                    eTipoErrore(X) = ListaErrori.ElencoErroriRicette(X).tipoErrore
                    If eTipoErrore(X) = "Bloccante" Then
                        ' Error code "1120" gets an extra hint pointing the user to the
                        ' recipe-state command. Every other blocking code shows just the service's
                        ' description.
                        If Errori(X) = "1120" Then
                            MsgBox(Descrizione(X) & vbCrLf & "Per conoscere lo stato della ricetta selezionare l'apposita voce in corrispondenza della data di emissione della ricetta!", MsgBoxStyle.Critical, messaggioSistemaTS)
                        Else
                            MsgBox(Descrizione(X), MsgBoxStyle.Critical, messaggioSistemaTS)
                        End If
                        End
                    End If
                Next

                ' Local data changes only when the service reports outcome "0000". With no
                ' blocking error and any other outcome, the sub ends without a message and without
                ' touching the database.
                If esito = "0000" Then
                    Dim ConnCodici As New SqlClient.SqlConnection
                    Dim ConnTipologia As New SqlClient.SqlConnection
                    Dim Stringa As String
                    ' The NRE is split the same way it was stored when sending. The first 5
                    ' characters become CodBarreUno and the last 10 become CodBarreDue. For
                    ' example, a 15-character 123451234567890 gives 12345 and 1234567890.
                    Dim NumBarreDue As String = Microsoft.VisualBasic.Right(NumRic, 10)
                    Dim NumBarreUno As String = Microsoft.VisualBasic.Left(NumRic, 5)
                    ConnCodici = New SqlClient.SqlConnection
                    ' When the connection code equals the logged-in doctor's own code, the main
                    ' database is used. Otherwise the group's server is looked up in
                    ' datibase.dbo.Gruppi and the catalog is named "DB" plus the connection code;
                    ' for example, code 123 gives catalog DB123.
                    If gCodMed = CodiceConnessione Then
                        ConnCodici.ConnectionString = gConnessioneDB
                    Else
                        ConnRicettaN.Open()
                        Dim DBName As String = PrendiCampo("datibase.dbo.Gruppi", "DBName", "CodMed='" & CodiceConnessione & "' and codmedown = '" & gCodMed & "'", ConnRicettaN)
                        ' An empty server name, or "local" in any letter case, is replaced by
                        ' "(local)", the default SQL Server instance on this machine.
                        If DBName Is Nothing Or DBName = "" Or DBName.ToLower = "local" Then
                            DBName = "(local)"
                        End If
                        ConnRicettaN.Close()
                        Stringa = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & DBName & "; Initial Catalog=DB" & CodiceConnessione
                        ConnCodici.ConnectionString = Stringa
                    End If
                    ConnCodici.Open()
                    'la query potrebbero tornare più tipologie, prendo LA VALUE DEL PRIMO RECORD
                    ConnTipologia = New SqlClient.SqlConnection
                    ConnTipologia.ConnectionString = ConnCodici.ConnectionString
                    ConnTipologia.Open()
                    ' The recipe's Ricette key is read before anything is deleted. Once the
                    ' Prescrizioni rows are gone, the header could no longer be found.
                    Dim ProgRicetta As String = PrendiCampo("Prescrizioni", "Ricetta", "CodbarreUno ='" & NumBarreUno & "' and CodbarreDue ='" & NumBarreDue & "' AND CODICE=" & CodicePaziente, ConnTipologia)
                    ConnTipologia.Close()

                    ' The copy runs before the delete so the cancelled rows survive in
                    ' PrescCancellate. SELECT * requires that table to have the same column count
                    ' and order as Prescrizioni.
                    Dim Comm As New SqlClient.SqlCommand("INSERT INTO PrescCancellate SELECT * FROM Prescrizioni WHERE CodbarreUno = @CodBarreUno and CodbarreDue = @CodBarreDue AND CODICE=" & CodicePaziente, ConnCodici)
                    Comm.Parameters.AddWithValue("@CodBarreUno", NumBarreUno)
                    Comm.Parameters.AddWithValue("@CodBarreDue", NumBarreDue)
                    Comm.ExecuteNonQuery()

                    ' The delete uses the same barcode and patient filter as the copy, so it
                    ' removes exactly the rows just archived.
                    Dim Comm1 As New SqlClient.SqlCommand("DELETE FROM Prescrizioni WHERE CodbarreUno = @CodBarreUno and CodbarreDue = @CodBarreDue AND CODICE=" & CodicePaziente, ConnCodici)
                    Comm1.Parameters.AddWithValue("@CodBarreUno", NumBarreUno)
                    Comm1.Parameters.AddWithValue("@CodBarreDue", NumBarreDue)
                    Comm1.ExecuteNonQuery()

                    ' If no prescription row matched the barcodes, ProgRicetta is empty and the
                    ' Ricette table is left alone.
                    If ProgRicetta <> "" Then
                        Dim Comm2 As New SqlClient.SqlCommand("DELETE FROM Ricette WHERE prog =" & ProgRicetta, ConnCodici)
                        Comm2.ExecuteNonQuery()
                    End If

                    ConnCodici.Close()
                    ConnCodici = Nothing
                    ConnTipologia = Nothing
                    ' Leaves at once after the local cleanup. The connections were closed just
                    ' above, and the Using scope is disposed on the way out.
                    Exit Sub
                End If
            End Using
        Catch ex As Exception
            MsgBox("Errore invio:" & ex.ToString, MsgBoxStyle.Critical, messaggioSistemaTS)
        End Try

    End Sub

    ''' <summary>
    ''' Sends a patient's unsent pharmaceutical recipes one at a time. Each pass of the outer loop
    ''' picks the lowest pending recipe number, fills the request header from the recipe, the
    ''' patient record and lookup tables, builds one detail per prescription row and calls
    ''' invioPrescritto. On success it writes the NRE parts, protocol and acceptance date and sets
    ''' FlagStampa to 1. That flag is what removes the recipe from the next NumRicetteDem count and
    ''' lets the loop end.
    ''' </summary>
    Public Sub InvioRicettaDematerializzataFarmaci(ListaRicette As String, CodicePaziente As String, OscuraDati As String, CodiceConnessione As String, DiagnosiStampa As String)
        Dim ConnRicettaN As New SqlClient.SqlConnection
        Dim ConnPresc As New SqlClient.SqlConnection
        Dim ConnPrescN As New SqlClient.SqlConnection
        Dim ConnUltInt As New SqlClient.SqlConnection
        Dim ConnPrescritta As New SqlClient.SqlConnection
        ' All five connections are declared outside the Try so that the Catch can close whichever
        ' of them was left open.
        Try
            ConnRicettaN.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & gPercorso & "; Initial Catalog=datibase"
            Dim StringaDB As String
            Dim Tipo As String
            Dim CF As String
            Dim NumeroRicetta As Double
            ' The local-database branch reads the doctor type from the settings table. The group
            ' branch below reads it from Gruppi and also resolves the group's server and second
            ' fiscal code. Both branches end with the same four connection strings and StringaDB.
            If gCodMed = CodiceConnessione Then '-----SERVER REMOTO O ANCHE IN LOCALE PER CENTRO TELEMATICO
                ConnPresc.ConnectionString = gConnessioneDB
                ConnPrescN.ConnectionString = gConnessioneDB
                ConnUltInt.ConnectionString = gConnessioneDB
                ConnPrescritta.ConnectionString = gConnessioneDB
                StringaDB = gConnessioneDB
                ConnRicettaN.Open()
                Tipo = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CHIAVE = 'TipoMedico' AND CODMED = '" & CodiceConnessione & "'", ConnRicettaN)
                ConnRicettaN.Close()
                ' The value is normalised to a one-letter specialisation code. "MMG" gives F,
                ' "PEDIATRA" in any case gives P, and any other text or a missing value also gives
                ' F.
                If Tipo IsNot Nothing Or Tipo <> "" Then
                    If Tipo = "MMG" Then
                        Tipo = "F"
                    ElseIf UCase(Tipo) = "PEDIATRA" Then
                        Tipo = "P"
                    Else
                        Tipo = "F"
                    End If
                Else
                    Tipo = "F"
                End If
            Else
                ConnRicettaN.Open()
                Tipo = PrendiCampo("datibase.dbo.GRUPPI", "TipoMedico", "CODMEDOWN = '" & gCodMed & "' AND CODMED = '" & CodiceConnessione & "'", ConnRicettaN)
                ConnRicettaN.Close()
                If Tipo IsNot Nothing Or Tipo <> "" Then
                    If Tipo = "MMG" Then
                        Tipo = "F"
                    ElseIf UCase(Tipo) = "PEDIATRA" Then
                        Tipo = "P"
                    Else
                        Tipo = "F"
                    End If
                Else
                    Tipo = "F"
                End If
                ConnRicettaN.Open()
                Dim DBName As String = PrendiCampo("datibase.dbo.Gruppi", "DBName", "CodMed='" & CodiceConnessione & "' and codmedown = '" & gCodMed & "'", ConnRicettaN)
                If DBName Is Nothing Or DBName = "" Or DBName.ToLower = "local" Then
                    DBName = "(local)"
                End If
                ' The group's fiscal code is used later as the first doctor code. It is kept only
                ' when it is exactly 16 characters long; otherwise it is blanked, which makes the
                ' request fall back to the single-doctor form.
                CF = PrendiCampo("datibase.dbo.Gruppi", "CF", "CodMed='" & CodiceConnessione & "' and codmedown = '" & gCodMed & "'", ConnRicettaN)
                If CF Is Nothing Or CF = "" Or CF.ToString.Length <> 16 Then
                    CF = ""
                End If
                ConnRicettaN.Close()
                ' The group database is reached on the resolved server, with catalog "DB" followed
                ' by the connection code, the same naming the cancel routine uses.
                Dim Stringa As String = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & DBName & "; Initial Catalog=DB" & CodiceConnessione
                ConnPresc.ConnectionString = Stringa
                ConnPrescN.ConnectionString = Stringa
                ConnUltInt.ConnectionString = Stringa
                ConnPrescritta.ConnectionString = Stringa
                StringaDB = Stringa
            End If

            ' The loop ends only when NumRicetteDem finds no pending pharmaceutical recipe. If a
            ' send succeeds but its UPDATE matches no rows, the same recipe is picked again on the
            ' next pass.
            While NumRicetteDem(ListaRicette, CodicePaziente, StringaDB, "F") > 0
                ' ConnPresc stays open for the whole pass. It carries the header reader and, after
                ' that reader is closed, the two UPDATE statements; it is closed at the end of the
                ' pass.
                ConnPresc.Open()
                Dim port As New wsdemInvioPrescritto.invioPrescrittoPTClient
                Dim Richiesta As New wsdemInvioPrescritto.InvioPrescrittoRichiesta()
                ' TOP 1 ... ORDER BY RICETTA returns at most one grouped header row: the
                ' lowest-numbered pending recipe. The inner read loop therefore runs at most once
                ' per pass.
                Dim Query As New SqlClient.SqlCommand("SELECT TOP 1 RICETTA,CODICE,DATA,ESENZIONE,DIAGNOSI,SUGGERITA FROM PRESCRIZIONI WHERE (CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA IN(" & ListaRicette & ") AND FLAGSTAMPA=0 AND TIPOPRESC = 'F' AND CODICE = " & CodicePaziente & " GROUP BY RICETTA,CODICE,DATA,ESENZIONE,DIAGNOSI,SUGGERITA ORDER BY RICETTA", ConnPresc)
                Dim MyReader As SqlClient.SqlDataReader
                MyReader = Query.ExecuteReader
                While MyReader.Read
                    ' The request object is built fresh on each pass, so fields set for one recipe
                    ' never leak into the next.
                    Richiesta.pinCode = Convert.ToBase64String(EncryptData(PIN))
                    ' There are three cases for the doctor codes. A group database with a valid
                    ' 16-character CF sends that CF first and the user's own code second. The
                    ' user's own database, with a first command-line argument starting with
                    ' "-EsciS", sends the CodIdentificativo setting first and the user's code
                    ' second. Anything else sends only the user's code.
                    If gCodMed <> CodiceConnessione And CF <> "" Then
                        Richiesta.cfMedico1 = CF
                        Richiesta.cfMedico2 = gCodIdentificativo
                    ElseIf gCodMed = CodiceConnessione And Mid(My.Application.CommandLineArgs.Item(0), 1, 6) = "-EsciS" Then
                        ConnRicettaN.Open()
                        Richiesta.cfMedico1 = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CHIAVE = 'CodIdentificativo' AND CODMED = '" & gCodMed & "'", ConnRicettaN)
                        ConnRicettaN.Close()
                        Richiesta.cfMedico2 = gCodIdentificativo
                    Else
                        Richiesta.cfMedico1 = gCodIdentificativo
                    End If
                    Richiesta.codRegione = gCodReg
                    Richiesta.codASLAo = gAslNum
                    Richiesta.codSpecializzazione = Tipo
                    ' The fixed values say this is a pharmaceutical prescription ("F") with visit
                    ' type "A". The region and ASL come from the program's global settings.
                    Richiesta.tipoPrescrizione = "F"
                    Richiesta.tipoVisita = "A"
                    ConnPrescritta.Open()
                    Dim daInviare As Boolean = False
                    Dim CodInterna As String
                    ' This scans every row of the recipe number, with no patient or flag filter.
                    ' The first row whose CODICEEXTRA starts with "AA000" sets dispReg, sets
                    ' indicazionePrescr to "S" if that row is suggested, and stops the scan with
                    ' daInviare False. Without such a row, daInviare ends up as the SUGGERITA flag
                    ' of the last row read. For example, rows (null, True) then (X1, False) leave
                    ' it False.
                    Dim QueryCodiciInterni As New SqlClient.SqlCommand("SELECT CODICEEXTRA,SUGGERITA,RICETTA FROM PRESCRIZIONI WHERE Ricetta='" & MyReader.Item("RICETTA") & "'", ConnPrescritta)
                    Dim MyReaderCodiciInterni As SqlClient.SqlDataReader
                    MyReaderCodiciInterni = QueryCodiciInterni.ExecuteReader
                    While MyReaderCodiciInterni.Read
                        If IsDBNull(MyReaderCodiciInterni.Item("CODICEEXTRA")) = False Then
                            If Microsoft.VisualBasic.Left(MyReaderCodiciInterni.Item("CODICEEXTRA"), 5) = "AA000" Then
                                Richiesta.dispReg = MyReaderCodiciInterni.Item("CODICEEXTRA")
                                daInviare = False
                                If MyReaderCodiciInterni.Item("SUGGERITA") = True Then
                                    Richiesta.indicazionePrescr = "S"
                                End If
                                Exit While
                            Else
                                If MyReaderCodiciInterni.Item("SUGGERITA") = True Then
                                    daInviare = True
                                Else
                                    daInviare = False
                                End If
                            End If
                        Else
                            If MyReaderCodiciInterni.Item("SUGGERITA") = True Then
                                daInviare = True
                            Else
                                daInviare = False
                            End If
                        End If
                    End While
                    ConnPrescritta.Close()
                    ' For a suggested recipe, the code sent in dispReg comes from the Indotte
                    ' table. The recipe's PR is looked up first and then used as the key into
                    ' Indotte. If no PR is found, nothing is set.
                    If daInviare = True Then
                        CodInterna = ""
                        ConnPrescritta.Open()
                        Dim PProg As String = PrendiCampo("Prescrizioni", "PR", "Ricetta='" & MyReader.Item("RICETTA") & "'", ConnPrescritta)
                        ConnPrescritta.Close()
                        If PProg <> "" Then
                            ConnPrescritta.Open()
                            CodInterna = PrendiCampo("Indotte", "Codice", "PR=" & PProg, ConnPrescritta)
                            ConnPrescritta.Close()
                            Richiesta.indicazionePrescr = "S"
                            Richiesta.dispReg = CodInterna
                        End If
                        ConnPrescritta.Close()
                    End If

                    ' All patient and header fields below are filled only when both the recipe
                    ' number and the patient code of the header row are present.
                    If IsDBNull(MyReader.Item("RICETTA")) = False Then
                        NumeroRicetta = MyReader.Item("RICETTA")

                        If IsDBNull(MyReader.Item("Codice")) = False Then
                            Dim TipologiaCod As String = ""
                            Dim Cognome As String = ""
                            Dim Indirizzo As String = ""
                            Dim Cap As String = ""
                            Dim Residenza As String = ""
                            Dim NomeComune As String = ""
                            Dim Provincia As String = ""
                            ConnPrescritta.Open()
                            ' Patient records with tipologia 'CAN' are excluded. If several
                            ' records match, each one overwrites the fields in turn, so the last
                            ' record read wins.
                            Dim QueryTipologia As New SqlClient.SqlCommand("SELECT * FROM [anagrafica pazienti] WHERE Codice=" & CodicePaziente & " and tipologia <> 'CAN'", ConnPrescritta)
                            Dim MyReaderTipologia As SqlClient.SqlDataReader
                            MyReaderTipologia = QueryTipologia.ExecuteReader
                            While MyReaderTipologia.Read
                                ' The listed TipoAssistito codes are copied into tipoRic. Any
                                ' other code, or a null one, sends the patient code instead, with
                                ' quotes removed, encrypted with EncryptData and Base64-encoded
                                ' into codiceAss.
                                If IsDBNull(MyReaderTipologia.Item("TipoAssistito")) = False Then
                                    TipologiaCod = MyReaderTipologia.Item("TipoAssistito")
                                    Select Case TipologiaCod
                                        Case "EE"
                                            Richiesta.tipoRic = "EE"
                                        Case "UE"
                                            Richiesta.tipoRic = "UE"
                                        Case "NA"
                                            Richiesta.tipoRic = "NA"
                                        Case "ND"
                                            Richiesta.tipoRic = "ND"
                                        Case "NE"
                                            Richiesta.tipoRic = "NE"
                                        Case "NX"
                                            Richiesta.tipoRic = "NX"
                                        Case "ST"
                                            Richiesta.tipoRic = "ST"
                                        Case Else
                                            Richiesta.codiceAss = Convert.ToBase64String(EncryptData(Replace(CodicePaziente, "'", "")))
                                    End Select
                                Else
                                    Richiesta.codiceAss = Convert.ToBase64String(EncryptData(Replace(CodicePaziente, "'", "")))
                                End If
                                ' The name is sent only when both surname and first name are
                                ' present. It is joined as "Surname Name".
                                If IsDBNull(MyReaderTipologia.Item("Cognome")) = False And IsDBNull(MyReaderTipologia.Item("Nome")) = False Then
                                    Cognome = MyReaderTipologia.Item("Cognome") & " " & MyReaderTipologia.Item("Nome")
                                End If
                                If IsDBNull(MyReaderTipologia.Item("INDIRIZZO")) = False And (MyReaderTipologia.Item("INDIRIZZO").ToString.Trim) <> "" Then
                                    Indirizzo = MyReaderTipologia.Item("INDIRIZZO")
                                End If
                                If IsDBNull(MyReaderTipologia.Item("CAP")) = False And (MyReaderTipologia.Item("CAP").ToString.Trim) <> "" Then
                                    Cap = MyReaderTipologia.Item("CAP")
                                End If
                                If IsDBNull(MyReaderTipologia.Item("Residenza")) = False And (MyReaderTipologia.Item("Residenza").ToString.Trim) <> "" Then
                                    Residenza = MyReaderTipologia.Item("Residenza")

                                    If Residenza <> "" Then
                                        ConnUltInt.Open()
                                        ' Residenza holds an ISTAT municipality code, which is
                                        ' used to look up the province description in the
                                        ' fiscal-code reference table. The municipality name is
                                        ' fetched as well.
                                        NomeComune = PrendiCampo("Datibase.dbo.[Codice fiscale]", "Comune", "codiceISTAT='" & Residenza & "'", ConnUltInt).ToString
                                        Provincia = PrendiCampo("Datibase.dbo.[Codice fiscale]", "descrizioneprovincia", "codiceISTAT='" & Residenza & "'", ConnUltInt).ToString
                                        ConnUltInt.Close()
                                        ' Descriptions of the Campania ASLs are mapped to their
                                        ' province abbreviations; all three Naples ASLs become NA.
                                        ' Any other description keeps its first two characters, so
                                        ' "XY something" becomes "XY".
                                        Select Case Provincia
                                            Case "ASL Avellino"
                                                Provincia = "AV"
                                            Case "ASL Benevento"
                                                Provincia = "BN"
                                            Case "ASL Caserta"
                                                Provincia = "CE"
                                            Case "ASL Napoli 1 Centro", "ASL Napoli 2 Nord", "ASL Napoli 3 Sud"
                                                Provincia = "NA"
                                            Case "ASL Salerno"
                                                Provincia = "SA"
                                            Case Else
                                                Provincia = Microsoft.VisualBasic.Left(Provincia, 2)
                                        End Select
                                    End If
                                End If
                                ' The patient's own ASL is used when recorded. Otherwise the
                                ' doctor's ASL from global settings is sent.
                                If IsDBNull(MyReaderTipologia.Item("ASLa")) = False Then
                                    Richiesta.aslAssistito = MyReaderTipologia.Item("ASLa")
                                Else
                                    Richiesta.aslAssistito = gAslNum
                                End If

                                If Provincia <> "" Then
                                    Richiesta.provAssistito = Provincia
                                End If

                            End While
                            ConnPrescritta.Close()
                            ' Address, residence and province must all be filled, or the user is
                            ' told to fix the registry and the application ends. CAP is listed in
                            ' the message, but an empty CAP does not trigger it and is sent as an
                            ' empty segment.
                            If Indirizzo = "" Or Residenza = "" Or Provincia = "" Then
                                MsgBox("Attenzione i dati:" & vbCrLf & "Indirizzo" & vbCrLf & "CAP" & vbCrLf & "Residenza" & vbCrLf & "Provincia" & vbCrLf & ", devono essere tutti valorizzati, andare in 'Anagrafica' e controllare i dati.", MsgBoxStyle.Critical)
                                End
                            End If

                            Richiesta.cognNome = Cognome
                            ' The address field joins four segments with pipes, in the order
                            ' street|CAP|residence code|province; with an empty CAP this looks
                            ' like "street||code|NA".
                            Richiesta.indirizzo = Indirizzo & "|" & Cap & "|" & Residenza & "|" & Provincia

                            ' Only the exact value "SI" touches oscuramDati, and it sets it to an
                            ' empty string. Any other value leaves the field unset.
                            If OscuraDati = "SI" Then
                                Richiesta.oscuramDati = ""
                            End If

                            If IsDBNull(MyReader.Item("Data")) = False Then
                                ' The date's text form is cut by position, characters 1-2, 4-5 and
                                ' 7-10. This relies on a dd/MM/yyyy rendering, which becomes
                                ' "yyyy-MM-dd 00:00:00".
                                Richiesta.dataCompilazione = Mid(MyReader.Item("Data").ToString, 7, 4) & "-" & Mid(MyReader.Item("Data").ToString, 4, 2) & "-" & Mid(MyReader.Item("Data").ToString, 1, 2) & " 00:00:00"
                            End If

                            If IsDBNull(MyReader.Item("Esenzione")) = False Then
                                If MyReader.Item("Esenzione").ToString.Trim <> "" Then
                                    ConnPrescritta.Open()
                                    ' The exemption code is taken from the Ricette header keyed by
                                    ' the recipe number, not from the prescription row. The row's
                                    ' Esenzione column only decides whether an exemption exists. A
                                    ' null or blank value sends nonEsente = 1 instead.
                                    Richiesta.codEsenzione = PrendiCampo("Ricette", "Esenzione", "PROG = " & NumeroRicetta & " AND FLAGSTAMPA=0 AND TIPORICETTA = 'F' AND CODICE = " & CodicePaziente, ConnPrescritta)
                                    ConnPrescritta.Close()
                                Else
                                    Richiesta.nonEsente = 1
                                End If
                            Else
                                Richiesta.nonEsente = 1
                            End If

                            ' Only the exact value "SI" sends a diagnosis code. The diagnosis text
                            ' is looked up in datibase.dbo.diagnosi, with its apostrophes handled
                            ' by CheckApice, to get the code.
                            If DiagnosiStampa = "SI" Then
                                If IsDBNull(MyReader.Item("Diagnosi")) = False Then
                                    Dim Diagnosi As String = MyReader.Item("Diagnosi")
                                    Dim diagnosi2 As String
                                    ConnRicettaN.Open()
                                    Dim diagnosi1 As String = ""
                                    diagnosi2 = PrendiCampo("datibase.dbo.diagnosi", "codice", "Diagnosi='" & Trim(CheckApice(Diagnosi)) & "'", ConnRicettaN)
                                    ConnRicettaN.Close()
                                    Dim j As Integer = 2
                                    For j = 2 To Len(diagnosi2)
                                        If IsNumeric(Mid(diagnosi2, j, 1)) Or Mid(diagnosi2, j, 1) = "." Then
                                            diagnosi1 = Mid(diagnosi2, 1, j)
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    If diagnosi1 <> "" Then
                                        diagnosi1 = Left(diagnosi1.ToString, 3)
                                        Richiesta.codDiagnosi = diagnosi1
                                    End If
                                End If
                            End If
                        End If
                    End If
                End While
                ' The header reader must be closed before ConnPresc can run the UPDATE commands
                ' later in this pass, since a SqlConnection allows one open reader at a time by
                ' default.
                MyReader.Close()
                MyReader = Nothing
                Dim NumPresc As Integer
                ConnPrescritta.Open()
                ' This uses the same filter as the detail query below, so the count matches the
                ' rows it will return. NumeroRicetta is the recipe chosen in this pass.
                NumPresc = PrendiCampoNumero("PRESCRIZIONI", "count(*)", "(CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA = " & NumeroRicetta & " AND FLAGSTAMPA=0 AND TIPOPRESC = 'F' AND CODICE = " & CodicePaziente, ConnPrescritta)
                ConnPrescritta.Close()
                ' VB array declarations take an upper bound, not a length. Subtracting one sizes
                ' elenco to the row count; for example, 3 rows give elenco(2), which has 3 slots.
                ' A count of 0 still leaves one slot.
                If NumPresc > 0 Then NumPresc = NumPresc - 1
                ConnPrescN.Open()
                ' Rows are read in PR order, so the details are sent in the order the
                ' prescriptions were entered.
                Dim QueryPrescrizioni As New SqlClient.SqlCommand("SELECT * FROM PRESCRIZIONI WHERE (CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA = " & NumeroRicetta & " AND FLAGSTAMPA=0 AND TIPOPRESC = 'F' AND CODICE = " & CodicePaziente & " order by pr", ConnPrescN)
                Dim MyReaderPrescrizione As SqlClient.SqlDataReader
                MyReaderPrescrizione = QueryPrescrizioni.ExecuteReader
                Dim elenco(NumPresc) As wsdemInvioPrescritto.dettaglioPrescrizioneType
                Dim i As Integer = 0
                While MyReaderPrescrizione.Read
                    elenco(i) = New wsdemInvioPrescritto.dettaglioPrescrizioneType()
                    If IsDBNull(MyReaderPrescrizione.Item("CodPresc")) = False Then
                        elenco(i).codProdPrest = MyReaderPrescrizione.Item("CodPresc")
                    End If
                    ' MotPrescr holds ';'-separated parts and is used only when there are at least
                    ' two. The first character of the first part picks a mode. "1" and "3" pick
                    ' mode 0. "2" picks mode 1 only when the part is exactly "2-NS", otherwise
                    ' mode 0. "4" picks mode 2. Any other character leaves mode 0.
                    If IsDBNull(MyReaderPrescrizione.Item("MotPrescr")) = False AndAlso MyReaderPrescrizione.Item("MotPrescr").ToString.Trim <> "" Then
                        Dim motivi As Object
                        Dim motiviprincipale As String
                        Dim noteprimetre As Integer = 0
                        motivi = Split(MyReaderPrescrizione.Item("MotPrescr").ToString, ";")
                        If UBound(motivi) > 0 Then
                            motiviprincipale = Left(motivi(0), 1)
                            If motiviprincipale = "1" Then
                                noteprimetre = 0
                            ElseIf motiviprincipale = "2" Then
                                If motivi(0) = "2-NS" Then
                                    noteprimetre = 1
                                Else
                                    noteprimetre = 0
                                End If
                            ElseIf motiviprincipale = "3" Then
                                noteprimetre = 0
                            ElseIf motiviprincipale = "4" Then
                                noteprimetre = 2 'note2
                            End If
                            Select Case noteprimetre
                                Case 0
                                    ' In mode 0, a non-blank second part is sent as the
                                    ' equivalence group code. A blank second part marks the
                                    ' product non-substitutable with reason "4" and sends its
                                    ' description.
                                    If motivi(1).ToString.Trim <> "" Then
                                        elenco(i).codGruppoEquival = motivi(1).ToString
                                    Else
                                        elenco(i).nonSost = "1"
                                        elenco(i).codMotivazione = "4"
                                        If IsDBNull(MyReaderPrescrizione.Item("Descrizione")) = False Then
                                            elenco(i).descrProdPrest = MyReaderPrescrizione.Item("Descrizione")
                                        End If
                                    End If
                                Case 1
                                    elenco(i).nonSost = "1"
                                    elenco(i).codMotivazione = "4"
                                    If IsDBNull(MyReaderPrescrizione.Item("Descrizione")) = False Then
                                        elenco(i).descrProdPrest = MyReaderPrescrizione.Item("Descrizione")
                                    End If
                                Case 2
                                    elenco(i).nonSost = "1"
                                    elenco(i).codMotivazione = "4"
                                    ' Mode 2 also sends the first part without its first two
                                    ' characters as the note, so "4-abc" gives "abc". CodiceExtra,
                                    ' a few lines down, overwrites this note when present.
                                    elenco(i).motivazNote = Right(motivi(0), Len(motivi(0)) - 2)
                                    If IsDBNull(MyReaderPrescrizione.Item("Descrizione")) = False Then
                                        elenco(i).descrProdPrest = MyReaderPrescrizione.Item("Descrizione")
                                    End If
                            End Select
                        End If
                    End If
                    If IsDBNull(MyReaderPrescrizione.Item("NotaAIFA")) = False Then
                        If MyReaderPrescrizione.Item("NotaAIFA").ToString.Trim <> "" And MyReaderPrescrizione.Item("NotaAIFA") <> "///" Then
                            ' The AIFA note is left-padded with zeros to three characters, so "1"
                            ' becomes "001" and "13" becomes "013". Longer values leave notaProd
                            ' unset. Blank values and "///" send an empty note.
                            Select Case Len(MyReaderPrescrizione.Item("NotaAIFA"))
                                Case 1
                                    elenco(i).notaProd = "00" & MyReaderPrescrizione.Item("NotaAIFA")
                                Case 2
                                    elenco(i).notaProd = "0" & MyReaderPrescrizione.Item("NotaAIFA")
                                Case 3
                                    elenco(i).notaProd = MyReaderPrescrizione.Item("NotaAIFA")
                            End Select
                        Else
                            elenco(i).notaProd = ""
                        End If
                    Else
                        elenco(i).notaProd = ""
                    End If
                    If IsDBNull(MyReaderPrescrizione.Item("Quantità")) = False Then
                        elenco(i).quantita = MyReaderPrescrizione.Item("Quantità")
                    End If
                    ' CodiceExtra minus its first character becomes motivazNote. Because this runs
                    ' last, it replaces any note set from MotPrescr; for example, "X123" gives
                    ' "123".
                    If IsDBNull(MyReaderPrescrizione.Item("CodiceExtra")) = False Then
                        elenco(i).motivazNote = Mid(MyReaderPrescrizione.Item("CodiceExtra"), 2)
                    End If

                    ' The whole array is assigned again after each row. The value left after the
                    ' last row is the one sent.
                    Richiesta.ElencoDettagliPrescrizioni = elenco
                    i = i + 1
                End While
                ConnPrescN.Close()

                ' The credentials and Basic header are set the same way as in the status query.
                ' The scope must wrap the invioPrescritto call for the header to be sent.
                port.ClientCredentials.UserName.UserName = USER_NAME
                port.ClientCredentials.UserName.Password = PASSWORD
                Using scope As New System.ServiceModel.OperationContextScope(port.InnerChannel)


                    Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                    System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
                    Dim authInfo As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                    requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " + System.Convert.ToBase64String(authInfo.GetBytes(USER_NAME & ":" & PASSWORD)))
                    ' The reply carries the communications list, the error list and, on success,
                    ' the NRE, the authentication code and the insertion date.
                    Dim Ricevuta As wsdemInvioPrescritto.InvioPrescrittoRicevuta = port.invioPrescritto(Richiesta)

                    'GESTIONE ERRORI!!!


                    If gCodMed = CodiceConnessione Then
                        Dim ListaComunicazioni As New wsdemInvioPrescritto.InvioPrescrittoRicevuta()
                        Dim codici As Object()
                        Dim messaggi As Object()
                        ListaComunicazioni.ElencoComunicazioni = Ricevuta.ElencoComunicazioni
                        Dim IntNumComunicazioni As Integer = ListaComunicazioni.ElencoComunicazioni.Length
                        ReDim codici(ListaComunicazioni.ElencoComunicazioni.Length - 1)
                        ReDim messaggi(ListaComunicazioni.ElencoComunicazioni.Length - 1)
                        For X = 0 To IntNumComunicazioni - 1
                            codici(X) = ListaComunicazioni.ElencoComunicazioni(X).codice
                            messaggi(X) = ListaComunicazioni.ElencoComunicazioni(X).messaggio
                        Next
                    End If

                    Dim Errori As Object()
                    Dim Descrizione As Object()
                    Dim PrescInErrore As Object()
                    Dim eTipoErrore As Object()

                    Dim ListaErrori As New wsdemInvioPrescritto.InvioPrescrittoRicevuta()
                    ListaErrori.ElencoErroriRicette = Ricevuta.ElencoErroriRicette
                    Dim IntNumErrori As Integer = ListaErrori.ElencoErroriRicette.Length
                    ReDim Errori(ListaErrori.ElencoErroriRicette.Length - 1)
                    ReDim Descrizione(ListaErrori.ElencoErroriRicette.Length - 1)
                    ReDim PrescInErrore(ListaErrori.ElencoErroriRicette.Length - 1)
                    ReDim eTipoErrore(ListaErrori.ElencoErroriRicette.Length - 1)

                    ' Code "1169" is shown as information, and only when working on the user's own
                    ' database. A "Bloccante" error ends the application, with a specific message
                    ' for code "1004", which is tied to the doctor type. Non-blocking errors are
                    ' otherwise passed over.
                    For X = 0 To IntNumErrori - 1
                        Errori(X) = ListaErrori.ElencoErroriRicette(X).codEsito
                        Descrizione(X) = ListaErrori.ElencoErroriRicette(X).esito
                        PrescInErrore(X) = ListaErrori.ElencoErroriRicette(X).progPresc
                        eTipoErrore(X) = ListaErrori.ElencoErroriRicette(X).tipoErrore
                        If (Errori(X) = "1169" And gCodMed = CodiceConnessione) Then
                            MsgBox(Descrizione(X), MsgBoxStyle.Information, messaggioSistemaTS)
                        End If
                        If eTipoErrore(X) = "Bloccante" Then
                            'EXIT!
                            If Errori(X) = "1004" Then
                                MsgBox("Attenzione: non è possibile completare l'operazione in quanto non è stato specificata la 'TIPOLOGIA MEDICO' nella schermata Menu-->Anagrafica Studio del programma." & vbCrLf & "Inserire il dato e riprovare", MsgBoxStyle.Critical, messaggioSistemaTS)
                                End
                            Else
                                MsgBox(Descrizione(X), MsgBoxStyle.Critical, messaggioSistemaTS)
                                End
                            End If
                        End If
                    Next

                    ' A recipe counts as sent only when the NRE, the authentication code and the
                    ' insertion date all came back. If any is missing, the user is told and the
                    ' application ends.
                    If Ricevuta.nre Is Nothing = False And Ricevuta.codAutenticazione Is Nothing = False And Ricevuta.dataInserimento Is Nothing = False Then
                        Dim NumBarreDue As String = Microsoft.VisualBasic.Right(Ricevuta.nre, 10)
                        Dim NumBarreUno As String = Microsoft.VisualBasic.Left(Ricevuta.nre, 5)
                        ' The protocol stored locally is the 22 characters of the authentication
                        ' code starting at position 9.
                        Dim ProtocolloSAC As String = Microsoft.VisualBasic.Mid(Ricevuta.codAutenticazione, 9, 22)
                        Dim CodEsito As String = Ricevuta.codEsitoInserimento
                        ' The UPDATE repeats the selection filter, so it flags exactly the pending
                        ' rows of this recipe. Writing the barcodes and setting FlagStampa = 1 is
                        ' what makes NumRicetteDem stop counting it.
                        Dim ComandoSql1 As New SqlClient.SqlCommand("UPDATE PRESCRIZIONI SET FlagStampa=1, CodBarreUno = @CodBarreUno, CodBarreDue = @CodBarreDue, protocolloSAC = @ProtocolloSAC, dataAccoglienza = CONVERT(SMALLDATETIME, @DataAccoglienza), Time_Update = GETDATE() WHERE  (CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA = " & NumeroRicetta & " AND FLAGSTAMPA=0 AND TIPOPRESC = 'F' AND CODICE = " & CodicePaziente, ConnPresc)
                        ComandoSql1.Parameters.AddWithValue("@CodBarreUno", NumBarreUno)
                        ComandoSql1.Parameters.AddWithValue("@CodBarreDue", NumBarreDue)
                        ComandoSql1.Parameters.AddWithValue("@ProtocolloSAC", ProtocolloSAC)
                        ' The insertion date is reordered from positions 1-4, 6-7 and 9-10
                        ' (yyyy-MM-dd...) into "dd-MM-yyyy". SQL Server then reads that text with
                        ' CONVERT, so the session's date format decides how it is parsed.
                        ComandoSql1.Parameters.AddWithValue("@DataAccoglienza", Microsoft.VisualBasic.Mid(Ricevuta.dataInserimento, 9, 2) & "-" & Microsoft.VisualBasic.Mid(Ricevuta.dataInserimento, 6, 2) & "-" & Microsoft.VisualBasic.Mid(Ricevuta.dataInserimento, 1, 4))
                        ComandoSql1.ExecuteNonQuery()
                        ' The Ricette header is flagged as well, with the same pharmaceutical and
                        ' patient conditions used for the exemption lookup.
                        Dim ComandoSql2 As New SqlClient.SqlCommand("UPDATE Ricette SET FlagStampa=1, Time_Update = GETDATE() WHERE PROG = " & NumeroRicetta & " AND FLAGSTAMPA=0 AND TIPORICETTA = 'F' AND CODICE = " & CodicePaziente, ConnPresc)
                        ComandoSql2.ExecuteNonQuery()
                    Else
                        MsgBox("Attenzione si è verificato un errore le ricette non sono state inviate", MsgBoxStyle.Critical, messaggioSistemaTS)
                        End
                    End If
                End Using

                ' Closing here pairs with the Open at the start of the pass, so the next pass can
                ' open ConnPresc again.
                ConnPresc.Close()
            End While
            ConnPrescN.Close()
            ConnPrescritta.Close()
            ConnPresc = Nothing
            ConnPrescN = Nothing
            ConnPrescritta = Nothing
            ConnUltInt = Nothing
            ConnRicettaN = Nothing
        Catch ex As Exception
            ' Closing a SqlConnection that is already closed does nothing, so each connection can
            ' be closed without tracking its state.
            If ConnPresc IsNot Nothing Then ConnPresc.Close()
            If ConnPrescN IsNot Nothing Then ConnPrescN.Close()
            If ConnPrescritta IsNot Nothing Then ConnPrescritta.Close()
            If ConnUltInt IsNot Nothing Then ConnUltInt.Close()
            If ConnRicettaN IsNot Nothing Then ConnRicettaN.Close()
            MsgBox("Errore invio:" & ex.ToString, MsgBoxStyle.Critical, messaggioSistemaTS)
        End Try
    End Sub

    ''' <summary>
    ''' Maps one of four lookup-table names to its key column. Any other name returns Nothing,
    ''' because the untyped function returns Object.
    ''' </summary>
    Public Function GetTabellaCampo(ByVal Tabella As String)
        Select Case Tabella
            Case "EsamiLab"
                GetTabellaCampo = "Codice"
            Case "Prestazioni"
                GetTabellaCampo = "CodicePrest"
            Case "Visite"
                GetTabellaCampo = "Codice"
            Case "PrestFisicaRiab"
                GetTabellaCampo = "CodiceProfilo"
        End Select
    End Function

    ''' <summary>
    ''' Removes trailing characters until the last one is a digit or the string is empty. "89.7."
    ''' gives "89.7", "12.34A" gives "12.34" and "ABC" gives "". Dots count as non-numeric here.
    ''' </summary>
    Public Function Tronca(ByVal Cod As String) As String
        Dim Stringa As String = Cod

        While IsNumeric(Microsoft.VisualBasic.Right(Stringa, 1)) = False And Microsoft.VisualBasic.Len(Stringa) > 0
            Stringa = Microsoft.VisualBasic.Left(Stringa, Microsoft.VisualBasic.Len(Stringa) - 1)
        End While
        Tronca = Stringa
    End Function

    ''' <summary>
    ''' Converts a new-style code to the old-style one through a datibase table. Only codes of 9
    ''' characters with exactly one dot are looked up. Any other code is returned through Tronca,
    ''' which is never empty for codes ending in a digit. That makes the service sender stop at its
    ''' first table for such codes.
    ''' </summary>
    Public Function CodiceNuovoToCodiceVecchio(ByVal Tabella As String, ByVal codice As String) As String
        Dim VecchioCodice As String
        Dim ConnRicetta As New SqlClient.SqlConnection

        If Microsoft.VisualBasic.Len(codice) = 9 Then
            ' The number of dots is the length lost when they are removed. For example,
            ' "89701.001" loses one character, so it qualifies.
            If Microsoft.VisualBasic.Len(codice) - Microsoft.VisualBasic.Len(Replace(codice, ".", "", , , CompareMethod.Text)) = 1 Then
                ConnRicetta = New SqlClient.SqlConnection
                ConnRicetta.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & gPercorso & "; Initial Catalog=datibase"
                ConnRicetta.Open()
                ' The table's codiceold column is read, with the key column chosen by
                ' GetTabellaCampo. The table name is pasted into a datibase.dbo name.
                VecchioCodice = PrendiCampo("datibase.dbo." & Tabella, "codiceold", GetTabellaCampo(Tabella) & "='" & codice & "'", ConnRicetta)
                ConnRicetta.Close()
                ' When the old code equals the new one, it is rebuilt from its first five
                ' characters as xx.xx.x. For example, "89701.001" gives "89.70.1", and "89700.001"
                ' gives "89.70.0", trimmed to "89.70".
                If VecchioCodice = codice Then
                    VecchioCodice = Microsoft.VisualBasic.Left(VecchioCodice, 2) & "." & Microsoft.VisualBasic.Mid(VecchioCodice, 3, 2) & "." & Microsoft.VisualBasic.Mid(VecchioCodice, 5, 1)
                    If Microsoft.VisualBasic.Right(VecchioCodice, 2) = ".0" Then VecchioCodice = Microsoft.VisualBasic.Left(VecchioCodice, (Microsoft.VisualBasic.Len(VecchioCodice) - 2))
                Else
                    ' A different old code keeps at most its first 7 characters before the prefix
                    ' test below.
                    VecchioCodice = Microsoft.VisualBasic.Left(VecchioCodice, 7)
                End If

                If VecchioCodice <> "" Then
                    ' Codes starting with "PR" are returned as they are. Others pass through
                    ' Tronca. An empty lookup result returns "", which the caller takes as a cue
                    ' to try the next table.
                    If Microsoft.VisualBasic.Left(VecchioCodice, 2) = "PR" Then
                        CodiceNuovoToCodiceVecchio = VecchioCodice
                    Else
                        CodiceNuovoToCodiceVecchio = Tronca(VecchioCodice)
                    End If
                Else
                    CodiceNuovoToCodiceVecchio = ""
                End If
            Else
                CodiceNuovoToCodiceVecchio = Tronca(codice)
            End If
        Else
            CodiceNuovoToCodiceVecchio = Tronca(codice)
        End If
    End Function


    Public Sub convertHTMLtoPDF(ByVal htmlfile As String, ByVal fileoutput As String)
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Public Sub convertXHTMLtoPDF(ByVal htmlfile As String, ByVal fileoutput As String)
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Builds an A4 PDF of reminder images for a patient in the backup folder under the application
    ''' directory. The second '|'-separated part of CodiciRicetteDaInviarePerMail is split on '#'.
    ''' Element 0 is ignored, and elements 1 onward name the images. For example, "x|#11#12" reads
    ''' Promemoria11.jpg and Promemoria12.jpg and writes Promemoria_CF_11.pdf.
    ''' </summary>
    Public Sub InvioDematerializzataSalvaPDF(CodiceFiscalePaziente As String, CodiciRicetteDaInviarePerMail As String)
        '*** 370 Altezza   585 larghezza*****
        Dim AltezzaImmagine As Integer = 370
        Dim LarghezzaImmagine As Integer = 585
        Dim Prom As Object
        Dim fileinput As String
        Dim fileoutput As String
        Dim nIncr As Integer
        ' With no '|' in the input there is nothing to render, and no file is created.
        Prom = Split(CodiciRicetteDaInviarePerMail, "|")
        If UBound(Prom) > 0 Then
            Dim Promemoria As Object
            Promemoria = Split(Prom(1).ToString, "#")
            ' A4 page with margins of 1 point left and right and 5 points top and bottom. These
            ' leave room for the fixed 585 by 370 point image size.
            Dim DocumentoPDF As New Document(PageSize.A4, 1, 1, 5, 5)
            fileoutput = "\backup\Promemoria_" & CodiceFiscalePaziente & "_" & Promemoria(1) & ".pdf"
            ' FileMode.Create overwrites an earlier PDF for the same patient and first image, and
            ' FileShare.None locks the file while it is written.
            Dim salva As New FileStream(My.Application.Info.DirectoryPath & fileoutput, FileMode.Create, FileAccess.Write, FileShare.None)
            Dim writer As PdfWriter = PdfWriter.GetInstance(DocumentoPDF, salva)
            DocumentoPDF.Open()
            ' Each listed image is scaled to 585 by 370 points, whatever its own size, and is
            ' followed by a page break, so each image gets its own page.
            For nIncr = 1 To UBound(Promemoria)
                fileinput = "\backup\Promemoria" & Promemoria(nIncr) & ".jpg"
                Dim MyImage As iTextSharp.text.Image
                MyImage = iTextSharp.text.Image.GetInstance(My.Application.Info.DirectoryPath & fileinput)
                MyImage.Alignment = iTextSharp.text.Image.DEFAULT
                MyImage.ScaleAbsoluteWidth(LarghezzaImmagine)
                MyImage.ScaleAbsoluteHeight(AltezzaImmagine)
                DocumentoPDF.Add(MyImage)
                DocumentoPDF.NewPage()
            Next
            ' Closing the document finishes the PDF. The End statement after the If then stops the
            ' application whether or not a file was produced.
            DocumentoPDF.Close()
        End If

        End
    End Sub

    ''' <summary>
    ''' Writes a PDF for e-mailing, either reminders or a certificate. The output has a fixed name
    ''' in the backup folder, so each call overwrites the last one. Any other TipoDocumento value
    ''' produces nothing.
    ''' </summary>
    Public Sub InvioDematerializzataEmail(PasswordOwner As String, TipoDocumento As String, CodiciRicetteDaInviarePerMail As String)
        '*** 370 Altezza   585 larghezza*****
        Dim fileinput As String
        Dim fileoutput As String
        Dim AltezzaImmagine As Integer
        Dim LarghezzaImmagine As Integer
        Dim passwordUser As String = "<pdf-user-password>"
        Dim nIncr As Integer
        ' The reminder input is parsed as in the save routine: the second '|' part is split on '#'
        ' and images 1 onward are used at 585 by 370 points.
        If TipoDocumento = "Promemoria" Then
            AltezzaImmagine = 370
            LarghezzaImmagine = 585

            Dim Prom As Object
            Dim Promemoria As Object
            Prom = Split(CodiciRicetteDaInviarePerMail, "|")
            If UBound(Prom) > 0 Then
                Promemoria = Split(Prom(1).ToString, "#")
                Dim Document1 As New Document(PageSize.A4, 1, 1, 5, 5)
                fileoutput = "\backup\Promemoria.pdf"
                Dim writFile As New FileStream(My.Application.Info.DirectoryPath & fileoutput, FileMode.Create, FileAccess.Write, FileShare.None)
                Dim writer As PdfWriter = PdfWriter.GetInstance(Document1, writFile)
                ' Encryption is applied unless the owner password is the literal "12345678". It
                ' uses iTextSharp's strong (128-bit) mode, the user password in passwordUser and
                ' the owner password given, and allows copying only.
                If PasswordOwner <> "12345678" Then
                    writer.SetEncryption(True, passwordUser, PasswordOwner.ToString, PdfWriter.AllowCopy)
                End If
                Document1.Open()
                For nIncr = 1 To UBound(Promemoria)
                    fileinput = "\backup\Promemoria" & Promemoria(nIncr) & ".jpg"
                    Dim MyImage As iTextSharp.text.Image
                    MyImage = iTextSharp.text.Image.GetInstance(My.Application.Info.DirectoryPath & fileinput)
                    MyImage.Alignment = iTextSharp.text.Image.DEFAULT
                    MyImage.ScaleAbsoluteWidth(LarghezzaImmagine)
                    MyImage.ScaleAbsoluteHeight(AltezzaImmagine)
                    Document1.Add(MyImage)
                    Document1.NewPage()
                Next
                Document1.Close()

            End If
        End If

        If TipoDocumento = "Certificato" Then

            ' The certificate is a single Certificato.JPG image, scaled to 585 by 670 points to
            ' fill most of the A4 page. No page break is added after it.
            fileoutput = "\backup\Certificato.pdf"
            fileinput = "\backup\Certificato.JPG"
            AltezzaImmagine = 670
            LarghezzaImmagine = 585
            Dim Document1 As New Document(PageSize.A4, 1, 1, 5, 5)
            Dim writFile As New FileStream(My.Application.Info.DirectoryPath & fileoutput, FileMode.Create, FileAccess.Write, FileShare.None)
            Dim writer As PdfWriter = PdfWriter.GetInstance(Document1, writFile)
            If PasswordOwner <> "12345678" Then
                writer.SetEncryption(True, passwordUser, PasswordOwner.ToString, PdfWriter.AllowCopy)
            End If
            Document1.Open()
            Dim MyImage As iTextSharp.text.Image
            MyImage = iTextSharp.text.Image.GetInstance(My.Application.Info.DirectoryPath & fileinput)
            MyImage.Alignment = iTextSharp.text.Image.DEFAULT
            MyImage.ScaleAbsoluteWidth(LarghezzaImmagine)
            MyImage.ScaleAbsoluteHeight(AltezzaImmagine)
            Document1.Add(MyImage)
            Document1.Close()
        End If

    End Sub

    ''' <summary>
    ''' Does for non-pharmaceutical recipes what the pharmaceutical sender does for "F" ones: the
    ''' same loop, connection set-up, authentication, error handling and flagging, with TIPOPRESC
    ''' &lt;&gt; 'F'. It differs in the request fields: priority class, an ICD9-based diagnosis,
    ''' prestazione code conversion, forced quantities for some codes, access type, and note data
    ''' taken from the description.
    ''' </summary>
    Public Sub InvioRicettaDematerializzataPrestazioni(ListaRicette As String, CodicePaziente As String, OscuraDati As String, CodiceConnessione As String)
        Dim ConnRicettaN As New SqlClient.SqlConnection
        Dim ConnPresc As New SqlClient.SqlConnection
        Dim ConnPrescN As New SqlClient.SqlConnection
        Dim ConnUltInt As New SqlClient.SqlConnection
        Dim ConnPrescritta As New SqlClient.SqlConnection
        Try
            ConnRicettaN.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & gPercorso & "; Initial Catalog=datibase"
            Dim StringaDB As String
            Dim Tipo As String
            Dim CF As String
            Dim ProgRicetta As Double
            ' The connection and doctor-type set-up is the same as in the pharmaceutical sender.
            If gCodMed = CodiceConnessione Then '-----SERVER REMOTO O ANCHE IN LOCALE PER CENTRO TELEMATICO
                ConnPresc.ConnectionString = gConnessioneDB
                ConnPrescN.ConnectionString = gConnessioneDB
                ConnUltInt.ConnectionString = gConnessioneDB
                ConnPrescritta.ConnectionString = gConnessioneDB
                StringaDB = gConnessioneDB
                ConnRicettaN.Open()
                Tipo = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CHIAVE = 'TipoMedico' AND CODMED = '" & CodiceConnessione & "'", ConnRicettaN)
                ConnRicettaN.Close()
                If Tipo IsNot Nothing Or Tipo <> "" Then
                    If Tipo = "MMG" Then
                        Tipo = "F"
                    ElseIf UCase(Tipo) = "PEDIATRA" Then
                        Tipo = "P"
                    Else
                        Tipo = "F"
                    End If
                Else
                    Tipo = "F"
                End If
            Else
                ConnRicettaN.Open()
                Tipo = PrendiCampo("datibase.dbo.GRUPPI", "TipoMedico", "CODMEDOWN = '" & gCodMed & "' AND CODMED = '" & CodiceConnessione & "'", ConnRicettaN)
                ConnRicettaN.Close()
                If Tipo IsNot Nothing Or Tipo <> "" Then
                    If Tipo = "MMG" Then
                        Tipo = "F"
                    ElseIf UCase(Tipo) = "PEDIATRA" Then
                        Tipo = "P"
                    Else
                        Tipo = "F"
                    End If
                Else
                    Tipo = "F"
                End If
                ConnRicettaN.Open()
                Dim DBName As String = PrendiCampo("datibase.dbo.Gruppi", "DBName", "CodMed='" & CodiceConnessione & "' and codmedown = '" & gCodMed & "'", ConnRicettaN)
                If DBName Is Nothing Or DBName = "" Or DBName.ToLower = "local" Then
                    DBName = "(local)"
                End If
                CF = PrendiCampo("datibase.dbo.Gruppi", "CF", "CodMed='" & CodiceConnessione & "' and codmedown = '" & gCodMed & "'", ConnRicettaN)
                If CF Is Nothing Or CF = "" Or CF.ToString.Length <> 16 Then
                    CF = ""
                End If
                ConnRicettaN.Close()
                Dim Stringa As String = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & DBName & "; Initial Catalog=DB" & CodiceConnessione
                ConnPresc.ConnectionString = Stringa
                ConnPrescN.ConnectionString = Stringa
                ConnUltInt.ConnectionString = Stringa
                ConnPrescritta.ConnectionString = Stringa
                StringaDB = Stringa
            End If

            ' Passing "P" makes NumRicetteDem count rows whose TIPOPRESC is not 'F'. The loop ends
            ' when the last of them has been flagged by the UPDATE below.
            While NumRicetteDem(ListaRicette, CodicePaziente, StringaDB, "P") > 0
                ConnPresc.Open()
                Dim port As New wsdemInvioPrescritto.invioPrescrittoPTClient
                Dim Richiesta As New wsdemInvioPrescritto.InvioPrescrittoRichiesta()
                ' This also reads URGENZA, which becomes the priority class, and groups on it. A
                ' recipe whose rows differ in urgency or suggestion forms several groups, and TOP
                ' 1 takes only the first.
                Dim Query As New SqlClient.SqlCommand("SELECT TOP 1 RICETTA,CODICE,DATA,ESENZIONE,DIAGNOSI,URGENZA,SUGGERITA FROM PRESCRIZIONI WHERE (CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA IN(" & ListaRicette & ") AND FLAGSTAMPA=0 AND TIPOPRESC <> 'F' AND CODICE = " & CodicePaziente & " GROUP BY RICETTA,CODICE,DATA,ESENZIONE,DIAGNOSI,URGENZA,SUGGERITA ORDER BY RICETTA", ConnPresc)
                Dim MyReader As SqlClient.SqlDataReader
                MyReader = Query.ExecuteReader
                While MyReader.Read
                    Richiesta.pinCode = Convert.ToBase64String(EncryptData(PIN))
                    If gCodMed <> CodiceConnessione And CF <> "" Then
                        Richiesta.cfMedico1 = CF
                        Richiesta.cfMedico2 = gCodIdentificativo
                    ElseIf gCodMed = CodiceConnessione And Mid(My.Application.CommandLineArgs.Item(0), 1, 6) = "-EsciS" Then
                        ConnRicettaN.Open()
                        Richiesta.cfMedico1 = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CHIAVE = 'CodIdentificativo' AND CODMED = '" & gCodMed & "'", ConnRicettaN)
                        ConnRicettaN.Close()
                        Richiesta.cfMedico2 = gCodIdentificativo
                    Else
                        Richiesta.cfMedico1 = gCodIdentificativo
                    End If
                    Richiesta.codRegione = gCodReg
                    Richiesta.codASLAo = gAslNum
                    Richiesta.codSpecializzazione = Tipo
                    Richiesta.tipoPrescrizione = "P"
                    Richiesta.tipoVisita = "A"

                    ' A null urgency is sent as an empty priority class.
                    If IsDBNull(MyReader.Item("Urgenza")) = False Then
                        Richiesta.classePriorita = MyReader.Item("Urgenza")
                    Else
                        Richiesta.classePriorita = ""
                    End If

                    ' NumDiagnosi starts at 2 because the first character of the ICD9 code is kept
                    ' without testing.
                    Dim NumDiagnosi As Integer = 2  ''''BISOGNA PRENDERE SOLO LA DIAGNOSI ICD9
                    Dim CodiceDiagnosi2 As String
                    If IsDBNull(MyReader.Item("DIAGNOSI")) = False Then
                        ConnRicettaN.Open()
                        ' The recipe's diagnosis text is looked up in the ICD9 table to get its
                        ' code.
                        Dim CodiceICD9 As String = PrendiCampo("datibase.dbo.DiagnosiICD9CM2007", "Codice", "Diagnosi='" & CheckApice(MyReader.Item("DIAGNOSI")) & "'", ConnRicettaN)
                        ConnRicettaN.Close()
                        ' Codes longer than 2 characters are cut at the first character after
                        ' position 1 that is neither a digit nor a dot. There is no 3-character
                        ' cut here, so 401.9 is sent whole.
                        If Len(CodiceICD9) > 2 Then

                            For NumDiagnosi = 2 To Len(CodiceICD9)
                                If IsNumeric(Mid(CodiceICD9, NumDiagnosi, 1)) Or Mid(CodiceICD9, NumDiagnosi, 1) = "." Then
                                    CodiceDiagnosi2 = Mid(CodiceICD9, 1, NumDiagnosi)
                                Else
                                    Exit For
                                End If
                            Next
                        End If
                        If CodiceICD9 <> "" Then
                            Richiesta.codDiagnosi = CodiceDiagnosi2
                        End If

                        ' The diagnosis text itself is sent too, with apostrophes replaced by
                        ' spaces.
                        Richiesta.descrizioneDiagnosi = Replace(MyReader.Item("DIAGNOSI"), "'", " ")
                    End If
                    If IsDBNull(MyReader.Item("RICETTA")) = False Then
                        ProgRicetta = MyReader.Item("RICETTA")
                        ' For a suggested recipe, the Indotte code comes from the highest PR among
                        ' the recipe's rows whose TIPOPRESC is not 'P'. It is sent with
                        ' indicazionePrescr "S".
                        If MyReader.Item("SUGGERITA") = True Then
                            ConnPrescritta.Open()
                            Dim PProg As String = PrendiCampo("Prescrizioni", "MAX(PR)", "Ricetta='" & ProgRicetta & "' AND TIPOPRESC <> 'P'", ConnPrescritta)
                            ConnPrescritta.Close()
                            If PProg <> "" Then
                                ConnPrescritta.Open()
                                Dim CodInterna As String = PrendiCampo("Indotte", "Codice", "PR=" & PProg, ConnPrescritta)
                                ConnPrescritta.Close()
                                Richiesta.indicazionePrescr = "S"
                                Richiesta.dispReg = CodInterna
                            End If
                        End If
                        If IsDBNull(MyReader.Item("Codice")) = False Then
                            Dim Cognome As String = ""
                            Dim Indirizzo As String = ""
                            Dim Cap As String = ""
                            Dim Residenza As String = ""
                            Dim NomeComune As String = ""
                            Dim Provincia As String = ""
                            Dim TipologiaCod As String = ""

                            ConnPrescritta.Open()
                            ' Patient data, the completeness check, the address string and the
                            ' exemption handling follow the same rules as in the pharmaceutical
                            ' sender.
                            Dim QueryTipologia As New SqlClient.SqlCommand("SELECT * FROM [anagrafica pazienti] WHERE Codice=" & CodicePaziente & " and tipologia <> 'CAN'", ConnPrescritta)
                            Dim MyReaderTipologia As SqlClient.SqlDataReader
                            MyReaderTipologia = QueryTipologia.ExecuteReader
                            While MyReaderTipologia.Read
                                If IsDBNull(MyReaderTipologia.Item("TipoAssistito")) = False Then
                                    TipologiaCod = MyReaderTipologia.Item("TipoAssistito")
                                    Select Case TipologiaCod
                                        Case "EE"
                                            Richiesta.tipoRic = "EE"
                                        Case "UE"
                                            Richiesta.tipoRic = "UE"
                                        Case "NA"
                                            Richiesta.tipoRic = "NA"
                                        Case "ND"
                                            Richiesta.tipoRic = "ND"
                                        Case "NE"
                                            Richiesta.tipoRic = "NE"
                                        Case "NX"
                                            Richiesta.tipoRic = "NX"
                                        Case "ST"
                                            Richiesta.tipoRic = "ST"
                                        Case Else
                                            Richiesta.codiceAss = Convert.ToBase64String(EncryptData(Replace(CodicePaziente, "'", "")))
                                    End Select
                                Else
                                    Richiesta.codiceAss = Convert.ToBase64String(EncryptData(Replace(CodicePaziente, "'", "")))
                                End If
                                If IsDBNull(MyReaderTipologia.Item("Cognome")) = False And IsDBNull(MyReaderTipologia.Item("Nome")) = False Then
                                    Cognome = MyReaderTipologia.Item("Cognome") & " " & MyReaderTipologia.Item("Nome")
                                End If
                                If IsDBNull(MyReaderTipologia.Item("INDIRIZZO")) = False And (MyReaderTipologia.Item("INDIRIZZO").ToString.Trim) <> "" Then
                                    Indirizzo = MyReaderTipologia.Item("INDIRIZZO")
                                End If
                                If IsDBNull(MyReaderTipologia.Item("CAP")) = False And (MyReaderTipologia.Item("CAP").ToString.Trim) <> "" Then
                                    Cap = MyReaderTipologia.Item("CAP")
                                End If
                                If IsDBNull(MyReaderTipologia.Item("Residenza")) = False And (MyReaderTipologia.Item("Residenza").ToString.Trim) <> "" Then
                                    Residenza = MyReaderTipologia.Item("Residenza")

                                    If Residenza <> "" Then
                                        ConnUltInt.Open()
                                        NomeComune = PrendiCampo("Datibase.dbo.[Codice fiscale]", "Comune", "codiceISTAT='" & Residenza & "'", ConnUltInt).ToString
                                        Provincia = PrendiCampo("Datibase.dbo.[Codice fiscale]", "descrizioneprovincia", "codiceISTAT='" & Residenza & "'", ConnUltInt).ToString
                                        ConnUltInt.Close()
                                        Select Case Provincia
                                            Case "ASL Avellino"
                                                Provincia = "AV"
                                            Case "ASL Benevento"
                                                Provincia = "BN"
                                            Case "ASL Caserta"
                                                Provincia = "CE"
                                            Case "ASL Napoli 1 Centro", "ASL Napoli 2 Nord", "ASL Napoli 3 Sud"
                                                Provincia = "NA"
                                            Case "ASL Salerno"
                                                Provincia = "SA"
                                            Case Else
                                                Provincia = Microsoft.VisualBasic.Left(Provincia, 2)
                                        End Select
                                    End If
                                End If
                                If IsDBNull(MyReaderTipologia.Item("ASLa")) = False Then
                                    Richiesta.aslAssistito = MyReaderTipologia.Item("ASLa")
                                Else
                                    Richiesta.aslAssistito = gAslNum
                                End If

                                If Provincia <> "" Then
                                    Richiesta.provAssistito = Provincia
                                End If

                            End While
                            ConnPrescritta.Close()
                            If Indirizzo = "" Or Residenza = "" Or Provincia = "" Then
                                MsgBox("Attenzione i dati:" & vbCrLf & "Indirizzo" & vbCrLf & "CAP" & vbCrLf & "Residenza" & vbCrLf & "Provincia" & vbCrLf & ", devono essere tutti valorizzati, andare in 'Anagrafica' e controllare i dati.", MsgBoxStyle.Critical)
                                End
                            End If

                            Richiesta.cognNome = Cognome
                            Richiesta.indirizzo = Indirizzo & "|" & Cap & "|" & Residenza & "|" & Provincia

                            If OscuraDati = "SI" Then
                                Richiesta.oscuramDati = ""
                            End If

                            If IsDBNull(MyReader.Item("Data")) = False Then
                                Richiesta.dataCompilazione = Mid(MyReader.Item("Data").ToString, 7, 4) & "-" & Mid(MyReader.Item("Data").ToString, 4, 2) & "-" & Mid(MyReader.Item("Data").ToString, 1, 2) & " 00:00:00"
                            End If

                            If IsDBNull(MyReader.Item("Esenzione")) = False Then
                                If MyReader.Item("Esenzione").ToString.Trim <> "" Then
                                    ConnPrescritta.Open()
                                    ' The exemption comes from the Ricette header with TIPORICETTA
                                    ' not 'F', which matches the row filter used in this sub.
                                    Richiesta.codEsenzione = PrendiCampo("Ricette", "Esenzione", "PROG = " & ProgRicetta & " AND FLAGSTAMPA=0 AND TIPORICETTA <> 'F' AND CODICE = " & CodicePaziente, ConnPrescritta)
                                    ConnPrescritta.Close()
                                Else
                                    Richiesta.nonEsente = 1
                                End If
                            Else
                                Richiesta.nonEsente = 1
                            End If
                        End If
                    End If
                End While
                MyReader.Close()
                MyReader = Nothing
                Dim NumPresc As Integer
                ConnPrescritta.Open()
                ' This uses the same filter as the detail query, so the count gives the upper
                ' bound of elenco as before.
                NumPresc = PrendiCampoNumero("PRESCRIZIONI", "count(*)", "(CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA = " & ProgRicetta & " AND FLAGSTAMPA=0 AND TIPOPRESC <> 'F' AND CODICE = " & CodicePaziente, ConnPrescritta)
                ConnPrescritta.Close()
                If NumPresc > 0 Then NumPresc = NumPresc - 1
                ConnPrescN.Open()
                Dim QueryPrescrizioni As New SqlClient.SqlCommand("SELECT * FROM PRESCRIZIONI WHERE (CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA = " & ProgRicetta & " AND FLAGSTAMPA=0 AND TIPOPRESC <> 'F' AND CODICE = " & CodicePaziente & " order by pr", ConnPrescN)
                Dim MyReaderPrescrizione As SqlClient.SqlDataReader
                MyReaderPrescrizione = QueryPrescrizioni.ExecuteReader
                Dim elenco(NumPresc) As wsdemInvioPrescritto.dettaglioPrescrizioneType
                Dim i As Integer = 0
                Dim Prescrizioneapparecchio As Boolean = False
                While MyReaderPrescrizione.Read
                    elenco(i) = New wsdemInvioPrescritto.dettaglioPrescrizioneType()
                    ' The flag is reset for each row, so a device code on one prescription forces
                    ' quantity 1 only for that row.
                    Prescrizioneapparecchio = False
                    If IsDBNull(MyReaderPrescrizione.Item("CodPresc")) = False Then
                        Dim CodicePrest As String = ""
                        If IsDBNull(MyReaderPrescrizione.Item("TipoPresc")) = False Then
                            Dim CodiceVecchio As String = ""
                            ' The code conversion is attempted only when TipoPresc is present.
                            ' Tables are tried in order, EsamiLab, Prestazioni, PrestFisicaRiab
                            ' and then Visite, and the first non-empty old code wins.
                            CodiceVecchio = CodiceNuovoToCodiceVecchio("EsamiLab", MyReaderPrescrizione.Item("CodPresc"))
                            If CodiceVecchio = "" Then
                                CodiceVecchio = CodiceNuovoToCodiceVecchio("Prestazioni", MyReaderPrescrizione.Item("CodPresc"))
                            End If
                            If CodiceVecchio = "" Then
                                CodiceVecchio = CodiceNuovoToCodiceVecchio("PrestFisicaRiab", MyReaderPrescrizione.Item("CodPresc"))
                            End If
                            If CodiceVecchio = "" Then
                                CodiceVecchio = CodiceNuovoToCodiceVecchio("Visite", MyReaderPrescrizione.Item("CodPresc"))
                            End If
                            CodicePrest = CodiceVecchio
                        End If
                        ' When no old code was found, a few raw codes are mapped to fixed dotted
                        ' codes, matching on the first five characters with the dots removed. For
                        ' example, "91.49.2" or "914920" both give "91.49.2".
                        If CodicePrest = "" And Microsoft.VisualBasic.Left(Replace(MyReaderPrescrizione.Item("CodPresc"), ".", ""), 5) = "91492" Then
                            elenco(i).codProdPrest = "91.49.2"
                        ElseIf CodicePrest = "" And Microsoft.VisualBasic.Left(Replace(MyReaderPrescrizione.Item("CodPresc"), ".", ""), 5) = "91493" Then
                            elenco(i).codProdPrest = "91.49.3"
                        ElseIf CodicePrest = "" And Microsoft.VisualBasic.Left(Replace(MyReaderPrescrizione.Item("CodPresc"), ".", ""), 5) = "91491" Then
                            elenco(i).codProdPrest = "91.49.1"
                        ElseIf CodicePrest = "" And Microsoft.VisualBasic.Left(Replace(MyReaderPrescrizione.Item("CodPresc"), ".", ""), 5) = "91485" Then
                            elenco(i).codProdPrest = "91.48.5"
                        ElseIf CodicePrest = "" And Microsoft.VisualBasic.Left(Replace(MyReaderPrescrizione.Item("CodPresc"), ".", ""), 5) = "91484" Then
                            elenco(i).codProdPrest = "91.48.4"
                        Else
                            ' An old code whose third character is not a dot and which ends in
                            ' ".0" is reshaped as xx.yy. For example, "8970.0" gives "89.70",
                            ' which the next test turns into "89.7".
                            If Mid(CodicePrest, 3, 1) <> "." And Microsoft.VisualBasic.Right(CodicePrest, 2) = ".0" Then
                                CodicePrest = Microsoft.VisualBasic.Left(CodicePrest, 2) & "." & Mid(CodicePrest, 3, 2)
                            End If
                            elenco(i).codProdPrest = CodicePrest
                        End If
                        ' These overrides test the converted code, not the raw one, and run after
                        ' the assignment above, so they replace it.
                        If Microsoft.VisualBasic.Left(CodicePrest, 5) = "89700" Or Microsoft.VisualBasic.Left(CodicePrest, 5) = "89.70" Then
                            elenco(i).codProdPrest = "89.7"
                        End If
                        If Microsoft.VisualBasic.Left(CodicePrest, 5) = "89.01" Or Microsoft.VisualBasic.Left(CodicePrest, 5) = "89010" Then
                            elenco(i).codProdPrest = "89.01"
                        End If
                        ' Codes with these prefixes are treated as devices, and their quantity is
                        ' sent as 1 whatever the row says.
                        If Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.1" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.2" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.3" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.4" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.5" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.6" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.7" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.8" Or Microsoft.VisualBasic.Left(CodicePrest, 7) = "39.95.9" Or Microsoft.VisualBasic.Left(CodicePrest, 9) = "54981.001" Or Microsoft.VisualBasic.Left(CodicePrest, 9) = "54982.001" Then
                            Prescrizioneapparecchio = True
                        End If

                        ' The raw catalogue code is sent alongside the converted one. testata2 is
                        ' overwritten on each row, so it carries the last row's converted code.
                        elenco(i).codCatalogoPrescr = MyReaderPrescrizione.Item("CodPresc")
                        Richiesta.testata2 = "P=" & CodicePrest
                    End If
                    If IsDBNull(MyReaderPrescrizione.Item("Descrizione")) = False Then
                        elenco(i).descrProdPrest = MyReaderPrescrizione.Item("Descrizione")
                    End If
                    ' A null quantity is sent as 1.
                    If IsDBNull(MyReaderPrescrizione.Item("Quantità")) = False Then
                        If Prescrizioneapparecchio = False Then
                            elenco(i).quantita = MyReaderPrescrizione.Item("Quantità")
                        Else
                            elenco(i).quantita = 1
                        End If
                    Else
                        elenco(i).quantita = 1
                    End If

                    ' Only the exact values "1" and "0" set the access type. Any other value
                    ' leaves the field unset.
                    If IsDBNull(MyReaderPrescrizione.Item("tipoaccesso")) = False AndAlso (MyReaderPrescrizione.Item("tipoaccesso") = "1" Or MyReaderPrescrizione.Item("tipoaccesso") = "0") Then
                        If Microsoft.VisualBasic.Left(MyReaderPrescrizione.Item("tipoaccesso"), 1) = "1" Then
                            elenco(i).tipoAccesso = 1
                        ElseIf Microsoft.VisualBasic.Left(MyReaderPrescrizione.Item("tipoaccesso"), 1) = "0" Then
                            elenco(i).tipoAccesso = 0
                        Else
                            elenco(i).tipoAccesso = 1
                        End If
                    End If

                    ' Note data is taken from the description only when the code appears in a
                    ' datibase reference table. Val turns the count into a number, so an empty
                    ' result counts as 0.
                    If IsDBNull(MyReaderPrescrizione.Item("Descrizione")) = False And IsDBNull(MyReaderPrescrizione.Item("CodPresc")) = False Then
                        ConnRicettaN.Open()
                        Dim CodicePrestazione As Integer = Val(PrendiCampo("datibase.dbo.PrestazioniLorenzin", "count(*)", "codice='" & MyReaderPrescrizione.Item("CodPresc") & "'", ConnRicettaN))
                        ConnRicettaN.Close()
                        If CodicePrestazione > 0 Then
                            'cerco se presente nota
                            Dim Descrizioni As Object
                            Dim descrizione1 As Object
                            Dim StringaNote As String
                            Dim P As Integer
                            ' The description's second part, after two spaces, is parsed. With a
                            ' '-', the text before the first '-' is the note and the text after
                            ' the last '-' is the pathology. For example, "DESC  12A-text" gives
                            ' note 12, condition A and pathology "text".
                            Descrizioni = Split(MyReaderPrescrizione.Item("Descrizione"), "  ")
                            If UBound(Descrizioni) > 0 Then
                                descrizione1 = Split(Descrizioni(1), "-")
                                StringaNote = ""
                                If UBound(descrizione1) > 0 Then
                                    StringaNote = descrizione1(0)
                                    ' A note ending in a digit is sent whole. Otherwise its last
                                    ' character is split off as the dispensing condition.
                                    If IsNumeric(Microsoft.VisualBasic.Right(StringaNote, 1)) Then
                                        elenco(i).numeroNota = StringaNote
                                    Else
                                        elenco(i).numeroNota = Microsoft.VisualBasic.Left(StringaNote, Len(StringaNote) - 1)
                                        elenco(i).condErogabilita = Microsoft.VisualBasic.Right(StringaNote, 1)
                                    End If
                                    P = 0
                                    elenco(i).patologia = descrizione1(UBound(descrizione1))
                                ElseIf InStrRev(Descrizioni(1), "[") = 0 And InStrRev(Descrizioni(1), "(") = 0 Then
                                    StringaNote = Descrizioni(1)
                                    If IsNumeric(Microsoft.VisualBasic.Right(StringaNote, 1)) Then
                                        elenco(i).numeroNota = StringaNote
                                    Else
                                        elenco(i).numeroNota = Microsoft.VisualBasic.Left(StringaNote, Len(StringaNote) - 1)
                                        elenco(i).condErogabilita = Microsoft.VisualBasic.Right(StringaNote, 1)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    Richiesta.ElencoDettagliPrescrizioni = elenco
                    i = i + 1
                End While
                ConnPrescN.Close()

                port.ClientCredentials.UserName.UserName = USER_NAME
                port.ClientCredentials.UserName.Password = PASSWORD
                Using scope As New System.ServiceModel.OperationContextScope(port.InnerChannel)


                    Dim requestMessage As New System.ServiceModel.Channels.HttpRequestMessageProperty()
                    System.ServiceModel.OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, requestMessage)
                    Dim authInfo As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                    requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " + System.Convert.ToBase64String(authInfo.GetBytes(USER_NAME & ":" & PASSWORD)))
                    Dim Ricevuta As wsdemInvioPrescritto.InvioPrescrittoRicevuta = port.invioPrescritto(Richiesta)

                    If gCodMed = CodiceConnessione Then
                        Dim ListaComunicazioni As New wsdemInvioPrescritto.InvioPrescrittoRicevuta()
                        Dim codici As Object()
                        Dim messaggi As Object()
                        ListaComunicazioni.ElencoComunicazioni = Ricevuta.ElencoComunicazioni
                        Dim IntNumComunicazioni As Integer = ListaComunicazioni.ElencoComunicazioni.Length
                        ReDim codici(ListaComunicazioni.ElencoComunicazioni.Length - 1)
                        ReDim messaggi(ListaComunicazioni.ElencoComunicazioni.Length - 1)
                        For X = 0 To IntNumComunicazioni - 1
                            codici(X) = ListaComunicazioni.ElencoComunicazioni(X).codice
                            messaggi(X) = ListaComunicazioni.ElencoComunicazioni(X).messaggio
                        Next
                    End If
                    Dim Errori As Object()
                    Dim Descrizione As Object()
                    Dim PrescInErrore As Object()
                    Dim eTipoErrore As Object()

                    Dim ListaErrori As New wsdemInvioPrescritto.InvioPrescrittoRicevuta()
                    ListaErrori.ElencoErroriRicette = Ricevuta.ElencoErroriRicette
                    Dim IntNumErrori As Integer = ListaErrori.ElencoErroriRicette.Length
                    ReDim Errori(ListaErrori.ElencoErroriRicette.Length - 1)
                    ReDim Descrizione(ListaErrori.ElencoErroriRicette.Length - 1)
                    ReDim PrescInErrore(ListaErrori.ElencoErroriRicette.Length - 1)
                    ReDim eTipoErrore(ListaErrori.ElencoErroriRicette.Length - 1)

                    For X = 0 To IntNumErrori - 1
                        Errori(X) = ListaErrori.ElencoErroriRicette(X).codEsito
                        Descrizione(X) = ListaErrori.ElencoErroriRicette(X).esito
                        PrescInErrore(X) = ListaErrori.ElencoErroriRicette(X).progPresc
                        eTipoErrore(X) = ListaErrori.ElencoErroriRicette(X).tipoErrore
                        ' Error handling matches the pharmaceutical sender, except that the "1004"
                        ' message here has no title.
                        If (Errori(X) = "1169" And gCodMed = CodiceConnessione) Then
                            MsgBox(Descrizione(X), MsgBoxStyle.Information, messaggioSistemaTS)
                        End If
                        If eTipoErrore(X) = "Bloccante" Then
                            'EXIT!
                            If Errori(X) = "1004" Then
                                MsgBox("Attenzione: non è possibile completare l'operazione in quanto non è stato specificata la 'TIPOLOGIA MEDICO' nella schermata Menu-->Anagrafica Studio del programma." & vbCrLf & "Inserire il dato e riprovare", MsgBoxStyle.Critical)
                                End
                            Else
                                MsgBox(Descrizione(X), MsgBoxStyle.Critical, messaggioSistemaTS)
                                End
                            End If
                        End If
                    Next

                    If Ricevuta.nre Is Nothing = False And Ricevuta.codAutenticazione Is Nothing = False And Ricevuta.dataInserimento Is Nothing = False Then
                        Dim NumRicetta As String = Ricevuta.nre
                        Dim NumBarreUno As String = Microsoft.VisualBasic.Left(NumRicetta, 5)
                        Dim NumBarreDue As String = Microsoft.VisualBasic.Right(NumRicetta, 10)
                        ' As in the pharmaceutical sender, the protocol is 22 characters from
                        ' position 9 of the authentication code, and the NRE is split 5 + 10 into
                        ' the barcode columns.
                        Dim ProtocolloSAC As String = Microsoft.VisualBasic.Mid(Ricevuta.codAutenticazione, 9, 22)
                        Dim CodEsito As String = Ricevuta.codEsitoInserimento
                        ' The UPDATE repeats the non-pharmaceutical selection filter for this
                        ' recipe, and setting FlagStampa = 1 removes it from the next
                        ' NumRicetteDem count.
                        Dim ComandoSql1 As New SqlClient.SqlCommand("UPDATE PRESCRIZIONI SET FlagStampa=1, CodBarreUno = @CodBarreUno, CodBarreDue = @CodBarreDue, protocolloSAC = @ProtocolloSAC, dataAccoglienza = CONVERT(SMALLDATETIME, @DataAccoglienza), Time_Update = GETDATE() WHERE  (CodBarreUno = '' OR CodBarreUno IS NULL) AND (CodBarreDue = '' OR CodBarreDue IS NULL) AND (PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND RICETTA = " & ProgRicetta & " AND FLAGSTAMPA=0 AND TIPOPRESC <> 'F' AND CODICE = " & CodicePaziente, ConnPresc)
                        ComandoSql1.Parameters.AddWithValue("@CodBarreUno", NumBarreUno)
                        ComandoSql1.Parameters.AddWithValue("@CodBarreDue", NumBarreDue)
                        ComandoSql1.Parameters.AddWithValue("@ProtocolloSAC", ProtocolloSAC)
                        ComandoSql1.Parameters.AddWithValue("@DataAccoglienza", Microsoft.VisualBasic.Mid(Ricevuta.dataInserimento, 9, 2) & "-" & Microsoft.VisualBasic.Mid(Ricevuta.dataInserimento, 6, 2) & "-" & Microsoft.VisualBasic.Mid(Ricevuta.dataInserimento, 1, 4))
                        ComandoSql1.ExecuteNonQuery()
                        ' The Ricette header is flagged with TIPORICETTA not 'F', matching the
                        ' rows just updated.
                        Dim ComandoSql2 As New SqlClient.SqlCommand("UPDATE Ricette SET FlagStampa=1, Time_Update = GETDATE() WHERE PROG = " & ProgRicetta & " AND FLAGSTAMPA=0 AND TIPORICETTA <> 'F' AND CODICE = " & CodicePaziente, ConnPresc)
                        ComandoSql2.ExecuteNonQuery()
                    Else
                        MsgBox("Attenzione si è verificato un errore le ricette non sono state inviate", MsgBoxStyle.Critical, messaggioSistemaTS)
                        End
                    End If
                End Using

                ' Closing here pairs with the Open at the start of the pass. The reader and both
                ' UPDATE commands are finished by this point.
                ConnPresc.Close()
            End While
            ConnPrescN.Close()
            ConnPrescritta.Close()
            ConnPresc = Nothing
            ConnPrescN = Nothing
            ConnPrescritta = Nothing
            ConnUltInt = Nothing
            ConnRicettaN = Nothing
        Catch ex As Exception
            If ConnPresc IsNot Nothing Then ConnPresc.Close()
            If ConnPrescN IsNot Nothing Then ConnPrescN.Close()
            If ConnPrescritta IsNot Nothing Then ConnPrescritta.Close()
            If ConnUltInt IsNot Nothing Then ConnUltInt.Close()
            If ConnRicettaN IsNot Nothing Then ConnRicettaN.Close()
            MsgBox("Errore invio:" & ex.ToString, MsgBoxStyle.Critical, messaggioSistemaTS)
        End Try

    End Sub

End Module
