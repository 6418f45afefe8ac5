''' <summary>
''' Reconciles the exemption rows stored in the TICKET table for active patients with the exemption
''' list held in esenzs, shows the differences in lstEsenzioni, and applies the rows the user
''' checks. The option handlers call CaricaDati, which makes two passes: one over the local TICKET
''' rows, looked up in esenzs.Lista by the key "CF-code", and one over the list entries that have no
''' matching TICKET row. Each proposed row carries a Tag "Operation-CF-Code-Date". btnEsegui splits
''' that Tag to choose the SQL to run, then rebuilds esenzs and reloads. The export buttons pick
''' rows by the first Tag field, so the Tag layout and the six-column layout must stay in step
''' across all methods.
''' </summary>
Public Class frmesenzioni
    ''' <summary>
    ''' Exemption list shared by CaricaDati and btnEsegui, read through Lista.Contains and
    ''' Lista.Item with keys of the form "CF-code". It is replaced with a new instance after every
    ''' btnEsegui run, so loads that follow read freshly built data.
    ''' </summary>
    Dim esenzs As New clsEsenzioni
    ''' <summary>
    ''' The warning label text is assigned after InitializeComponent, so it replaces whatever text
    ''' the designer gave lblAvviso.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        lblAvviso.Text = "Attenzione:La presenza delle esenzioni assolute in questa lista è subordinata al" + vbCrLf + _
                         "riconoscimento per il paziente da parte del MEF di un'esenzione per reddito(EXX)." + vbCrLf + _
                         "Ovvero sono presenti solo le esenzioni assolute a cui è associata un’esenzione" + vbCrLf + _
                         "per reddito." + vbCrLf + _
                         "L’assenza di un’esenzione assoluta in questa lista non esclude la sua esistenza."

    End Sub
    ''' <summary>
    ''' The result must still be wrapped in quotes by the caller. For example, the value O'NEIL
    ''' becomes O''NEIL, which SQL Server reads back as O'NEIL inside '...'.
    ''' </summary>
    Private Function SqlTesto(ByVal valore As Object) As String
        'Raddoppia gli apici per inserire il valore in una stringa SQL
        Return Replace(CStr(valore), "'", "''")
    End Function
    ''' <summary>
    ''' Returns True when at least one TICKET row with this code exists for an active patient with
    ''' this CF and has not expired. The check relies on the same active-patient filter that
    ''' CaricaDati uses, so both passes agree on which patients count. The connection is passed in
    ''' by the caller, and it must have no reader open on it.
    ''' </summary>
    Private Function CercaEsenzione(ByVal CodiceFiscale As String, ByVal codiceEsenzione As String, ByRef connessione As SqlClient.SqlConnection) As Boolean
        'Cerca se il paziente (CF) ha l'esenzione (CodEsenzione) nella tabella dei ticket dei pazienti
        On Error Resume Next
        ' Active means type ASS and not ceased, transferred or deceased, or type TMP with DataFine
        ' after today. DataFine is a ddMMyyyy string rebuilt as dd/MM/yyyy; for example, 15032030
        ' becomes 15/03/2030. A null or empty DataFine, or one ending in 3000 or 9999, becomes
        ' 01/01/2070, so it always counts as future. The ticket must also have a null Scadenza or
        ' a Scadenza after now.
        If PrendiCampoNumero("Ticket as T, [Anagrafica Pazienti] as A", "count(t.codice)", "(((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE()))) AND A.codice=t.codice and t.codese='" & SqlTesto(codiceEsenzione) & "' and A.CF = '" & SqlTesto(CodiceFiscale) & "' AND (T.Scadenza > getdate() OR T.Scadenza is null)", connessione) > 0 Then
            CercaEsenzione = True
        Else
            CercaEsenzione = False
        End If
    End Function
    ''' <summary>
    ''' Rebuilds lstEsenzioni according to the option that is on: btnTutti shows every category,
    ''' btnAggiornamento pre-checks expiry changes and income-exemption additions, btnDelete
    ''' pre-checks removals, and btnAltre shows additions of codes that do not start with E. The
    ''' first pass walks the TICKET rows that start with E. The second pass walks esenzs.Lista for
    ''' entries that no TICKET row matches.
    ''' </summary>
    Public Sub CaricaDati()
        Dim cConn As New SqlClient.SqlConnection
        Dim cmdmycommand As SqlClient.SqlCommand
        Dim mydatareader As SqlClient.SqlDataReader
        ' Also overwrites the global gConnessioneDB, which btnEsegui rebuilds the same way; the
        ' catalog name is DB followed by gCodMed.
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed
        cConn.ConnectionString = gConnessioneDB
        cConn.Open()

        Dim esens As clsEsenzione
        Dim lstItem As ListViewItem
        ' Only codes beginning with E are read here, filtered by the same active-patient and
        ' not-expired rules used in CercaEsenzione. The rows are ordered by surname and then by
        ' first name.
        cmdmycommand = New SqlClient.SqlCommand("SELECT A.Cognome,A.Nome,A.Codice as Codice,A.CF, T.Scadenza,T.CodEse,T.Patologia,T.Codice,T.PR FROM [ANAGRAFICA PAZIENTI] AS A, TICKET AS T WHERE (((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN  ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE()))) AND A.CODICE=T.CODICE AND (T.Scadenza > getdate() OR T.Scadenza is null) AND SUBSTRING(T.CODESE,1,1)='E' ORDER BY A.COGNOME,A.NOME", cConn)
        mydatareader = cmdmycommand.ExecuteReader()
        ' Errors raised while opening the connection or running the reader above still reach the
        ' caller. From here on, a failing row or call is skipped and the loop carries on.
        On Error Resume Next

        lstEsenzioni.Items.Clear()
        ' Refresh repaints the label at once, because the loop below keeps the UI thread busy
        ' until it ends.
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        Do While mydatareader.Read
            ' The key joins the trimmed CF and code with "-"; for example, CF ABC and code E01
            ' give "ABC-E01". A hit means the list also holds this exemption, so only its expiry
            ' is compared.
            If esenzs.Lista.Contains(Trim(mydatareader.Item("CF")) & "-" & Trim(mydatareader.Item("CODESE"))) Then

                esens = esenzs.Lista.Item(Trim(mydatareader.Item("CF")) & "-" & Trim(mydatareader.Item("CODESE")))

                ' A null Scadenza skips the comparison and goes straight to the expiry-change
                ' proposal in the Else branch.
                If Not IsDBNull(mydatareader.Item("Scadenza")) Then

                    ' The stored expiry is compared with the first 10 characters of the list's
                    ' DataFine, which are expected to hold the date as dd/MM/yyyy. A difference
                    ' produces a blue ModificaScadenza row.
                    If mydatareader.Item("Scadenza") <> esens.DataFine.Substring(0, 10) Then
                        ' Shown under Tutti or Aggiornamento, and pre-checked only under
                        ' Aggiornamento.
                        If btnTutti.Checked Or btnAggiornamento.Checked Then
                            lstItem = lstEsenzioni.Items.Add(Trim(mydatareader.Item("Cognome")) & " " & Trim(mydatareader.Item("Nome")))
                            lstItem.SubItems.Add(Trim(mydatareader.Item("CF")))
                            lstItem.SubItems.Add(Trim(mydatareader.Item("CodEse")))
                            ' Column 3 holds the list's start date. btnEsegui parses it with CDate
                            ' and acts on ModificaScadenza, EsenzioneAssente and AggiungiEsenzione
                            ' only when this date is today or earlier.
                            lstItem.SubItems.Add(Strings.Left(Trim(esens.DataInizio), 10))
                            ' An expiry of 31/12/3000 means no expiry, so it is shown blank. The
                            ' text comes from the date's ToString, so the check matches only when
                            ' the current culture formats dates as dd/MM/yyyy.
                            If Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10) <> "31/12/3000" Then
                                lstItem.SubItems.Add(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                            Else
                                lstItem.SubItems.Add("")
                            End If
                            ' Column 5 is the action text; every branch adds it, even when empty,
                            ' so SubItems(5) always exists for the colour assignments.
                            lstItem.SubItems.Add("Modifica data di scadenza al " & Strings.Left(Trim(esens.DataFine), 10))
                            lstItem.ForeColor = Color.Blue
                            lstItem.SubItems(1).ForeColor = Color.Blue
                            lstItem.SubItems(2).ForeColor = Color.Blue
                            lstItem.SubItems(3).ForeColor = Color.Blue
                            lstItem.SubItems(4).ForeColor = Color.Blue
                            lstItem.SubItems(5).ForeColor = Color.Blue
                            If btnAggiornamento.Checked Then
                                lstItem.Checked = True
                            End If
                            ' The fourth Tag field keeps the current stored expiry. btnEsegui uses
                            ' it to target the exact TICKET row in its UPDATE; the date uses "/",
                            ' so the split on "-" leaves it whole. A CF or code containing "-"
                            ' would shift these positions.
                            lstItem.Tag = "ModificaScadenza-" & Trim(mydatareader.Item("CF")) & "-" & Trim(mydatareader.Item("CODESE")) & "-" & Trim(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                        End If
                    Else
                        ' Matching expiries are listed only under Tutti, in black and with no Tag.
                        ' Split then returns a single empty element, so btnEsegui and the exports
                        ' skip these rows.
                        If btnTutti.Checked Then
                            lstItem = lstEsenzioni.Items.Add(Trim(mydatareader.Item("Cognome")) & " " & Trim(mydatareader.Item("Nome")))
                            lstItem.SubItems.Add(Trim(mydatareader.Item("CF")))
                            lstItem.SubItems.Add(Trim(mydatareader.Item("CodEse")))
                            lstItem.SubItems.Add((Strings.Left(Trim(esens.DataInizio), 10)))
                            If Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10) <> "31/12/3000" Then
                                lstItem.SubItems.Add(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                            Else
                                lstItem.SubItems.Add("")
                            End If
                            lstItem.SubItems.Add("")
                            lstItem.ForeColor = Color.Black
                            lstItem.SubItems(1).ForeColor = Color.Black
                            lstItem.SubItems(2).ForeColor = Color.Black
                            lstItem.SubItems(3).ForeColor = Color.Black
                            lstItem.SubItems(4).ForeColor = Color.Black
                            lstItem.SubItems(5).ForeColor = Color.Black
                        End If
                    End If

                Else

                    ' The stored row has no expiry while the list entry has one, so an expiry
                    ' change is proposed. ToString of the null value is empty, so the displayed
                    ' expiry and the Tag's date field are both empty.
                    If btnTutti.Checked Or btnAggiornamento.Checked Then
                        lstItem = lstEsenzioni.Items.Add(Trim(mydatareader.Item("Cognome")) & " " & Trim(mydatareader.Item("Nome")))
                        lstItem.SubItems.Add(Trim(mydatareader.Item("CF")))
                        lstItem.SubItems.Add(Trim(mydatareader.Item("CodEse")))
                        lstItem.SubItems.Add(Strings.Left(Trim(esens.DataInizio), 10))
                        If Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10) <> "31/12/3000" Then
                            lstItem.SubItems.Add(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                        Else
                            lstItem.SubItems.Add("")
                        End If
                        ' Here the list date goes through CDate, so the text follows the current
                        ' culture's date format rather than the raw substring.
                        lstItem.SubItems.Add("Modifica data di scadenza al " & CDate(esens.DataFine.Substring(0, 10)))
                        lstItem.ForeColor = Color.Blue
                        lstItem.SubItems(1).ForeColor = Color.Blue
                        lstItem.SubItems(2).ForeColor = Color.Blue
                        lstItem.SubItems(3).ForeColor = Color.Blue
                        lstItem.SubItems(4).ForeColor = Color.Blue
                        lstItem.SubItems(5).ForeColor = Color.Blue
                        If btnAggiornamento.Checked Then
                            lstItem.Checked = True
                        End If
                        ' The fourth field is empty, so the UPDATE in btnEsegui matches rows with
                        ' scadenza='' or with an expiry at or beyond 31/12/3000.
                        lstItem.Tag = "ModificaScadenza-" & Trim(mydatareader.Item("CF")) & "-" & Trim(mydatareader.Item("CODESE")) & "-" & Trim(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                    End If

                End If


            Else
                ' The stored exemption is missing from the list. It is shown under Tutti or
                ' Delete, and pre-checked only under Delete.
                If btnTutti.Checked Or btnDelete.Checked Then
                    'Se non deve proprio essere esenzionato e lo è su dordalix toglierlo.
                    If Not (IsNumeric(Mid(Trim(mydatareader.Item("CodEse")), 1, 1)) And Mid(Trim(mydatareader.Item("CodEse")), 1, 1) <> "R" And Mid(Trim(mydatareader.Item("CodEse")), 1, 1) <> "O") Then
                        lstItem = lstEsenzioni.Items.Add(Trim(mydatareader.Item("Cognome")) & " " & Trim(mydatareader.Item("Nome")))
                        lstItem.SubItems.Add(Trim(mydatareader.Item("CF")))
                        lstItem.SubItems.Add(Trim(mydatareader.Item("CodEse")))
                        ' No start date is known from the list, so column 3 is left empty.
                        lstItem.SubItems.Add("")
                        If Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10) <> "31/12/3000" Then
                            lstItem.SubItems.Add(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                        Else
                            lstItem.SubItems.Add("")
                        End If
                        ' The message shows yesterday's date, the same value btnEsegui writes into
                        ' SCADENZA for this operation; for example, if today is the 10th, it shows
                        ' the 9th.
                        lstItem.SubItems.Add("Esen. assente dal file: imposta scadenza al " & CStr(DateAdd(DateInterval.Day, -1, Date.Today)))
                        lstItem.ForeColor = Color.Maroon
                        lstItem.SubItems(1).ForeColor = Color.Maroon
                        lstItem.SubItems(2).ForeColor = Color.Maroon
                        lstItem.SubItems(3).ForeColor = Color.Maroon
                        lstItem.SubItems(4).ForeColor = Color.Maroon
                        lstItem.SubItems(5).ForeColor = Color.Maroon
                        If btnDelete.Checked Then
                            lstItem.Checked = True
                        End If
                        ' EsenzioneAssente rows are also the ones btnRinnovo prints and btnExcel
                        ' exports.
                        lstItem.Tag = "EsenzioneAssente-" & Trim(mydatareader.Item("CF")) & "-" & Trim(mydatareader.Item("CODESE")) & "-" & Trim(Strings.Left(Trim(mydatareader.Item("Scadenza").ToString), 10))
                    End If
                End If
            End If
        Loop
        ' The reader is closed before the second pass because that pass runs more queries on
        ' cConn, and a SqlConnection without multiple active result sets allows only one open
        ' reader.
        mydatareader.Close()
        mydatareader = Nothing
        ' Second pass: each list entry that no current TICKET row for an active patient matches.
        For Each Esen As clsEsenzione In esenzs.Lista
            If Not CercaEsenzione(Trim(Esen.CodiceFiscale), Trim(Esen.codiceEsenzione), cConn) Then
                'Verificare sia presente nella ANAGRAFICA PAZIENTI
                If PrendiCampo("[anagrafica pazienti]", "CF", "CF='" & SqlTesto(Esen.CodiceFiscale) & "' and tipologia <> 'CAN' and tipologia <> 'PRV'", cConn) <> "" Then
                    ' The patient exists but must also pass the active-patient filter. Inactive
                    ' patients get no row at all.
                    If PrendiCampo("[anagrafica pazienti] AS A", "A.CF", "A.CF='" & SqlTesto(Esen.CodiceFiscale) & "' AND (((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN  ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE())))", cConn) <> "" Then
                        If btnTutti.Checked Then
                            ' Only entries valid today are proposed, meaning start date today or
                            ' earlier and end date strictly after today. An entry ending today is
                            ' therefore skipped.
                            If CDate(Strings.Left(Trim(Esen.DataInizio), 10)) <= Date.Today And CDate(Strings.Left(Trim(Esen.DataFine), 10)) > Date.Today Then
                                lstItem = lstEsenzioni.Items.Add(Esen.Cognome & " " & Esen.Nome)
                                lstItem.SubItems.Add(Esen.CodiceFiscale)
                                lstItem.SubItems.Add(Esen.codiceEsenzione)
                                lstItem.SubItems.Add(Strings.Left(Trim(Esen.DataInizio), 10))
                                ' Codes starting with E show and carry the list's expiry. Other
                                ' codes show none; btnEsegui inserts them with 31/12/3000, which
                                ' CaricaDati treats as no expiry.
                                If Strings.Left(Esen.codiceEsenzione, 1) = "E" Then
                                    lstItem.SubItems.Add(Strings.Left(Trim(Esen.DataFine), 10))
                                    lstItem.SubItems.Add("Aggiungi Esenzione con data scadenza=" & Strings.Left(Trim(Esen.DataFine), 10))
                                Else
                                    lstItem.SubItems.Add("")
                                    lstItem.SubItems.Add("Aggiungi Esenzione")
                                End If
                                lstItem.ForeColor = Color.Green
                                lstItem.SubItems(1).ForeColor = Color.Green
                                lstItem.SubItems(2).ForeColor = Color.Green
                                lstItem.SubItems(3).ForeColor = Color.Green
                                lstItem.SubItems(4).ForeColor = Color.Green
                                lstItem.SubItems(5).ForeColor = Color.Green
                                ' Pre-checked only if Aggiornamento is also on at this point.
                                If btnAggiornamento.Checked Then
                                    lstItem.Checked = True
                                End If
                                lstItem.Tag = "AggiungiEsenzione-" & Esen.CodiceFiscale & "-" & Esen.codiceEsenzione & "-" & Trim(Strings.Left(Esen.DataFine.ToString, 10))
                            End If
                        End If
                        ' Under Aggiornamento only codes starting with E are proposed, and they
                        ' are always pre-checked. The validity window is the same as in the Tutti
                        ' branch.
                        If btnAggiornamento.Checked Then
                            If Strings.Left(Esen.codiceEsenzione, 1) = "E" Then
                                If CDate(Strings.Left(Trim(Esen.DataInizio), 10)) <= Date.Today And CDate(Strings.Left(Trim(Esen.DataFine), 10)) > Date.Today Then
                                    lstItem = lstEsenzioni.Items.Add(Esen.Cognome & " " & Esen.Nome)
                                    lstItem.SubItems.Add(Esen.CodiceFiscale)
                                    lstItem.SubItems.Add(Esen.codiceEsenzione)
                                    lstItem.SubItems.Add(Strings.Left(Trim(Esen.DataInizio), 10))
                                    lstItem.SubItems.Add(Strings.Left(Trim(Esen.DataFine), 10))
                                    lstItem.SubItems.Add("Aggiungi Esenzione con data scadenza=" & Strings.Left(Trim(Esen.DataFine), 10))
                                    lstItem.ForeColor = Color.Green
                                    lstItem.SubItems(1).ForeColor = Color.Green
                                    lstItem.SubItems(2).ForeColor = Color.Green
                                    lstItem.SubItems(3).ForeColor = Color.Green
                                    lstItem.SubItems(4).ForeColor = Color.Green
                                    lstItem.SubItems(5).ForeColor = Color.Green
                                    If btnAggiornamento.Checked Then
                                        lstItem.Checked = True
                                    End If
                                    lstItem.Tag = "AggiungiEsenzione-" & Esen.CodiceFiscale & "-" & Esen.codiceEsenzione & "-" & Trim(Strings.Left(Esen.DataFine.ToString, 10))
                                End If
                            End If
                        End If
                        ' Under Altre only codes not starting with E are proposed, and they are
                        ' left unchecked, so the user must pick them.
                        If btnAltre.Checked Then
                            If Strings.Left(Esen.codiceEsenzione, 1) <> "E" Then
                                If CDate(Strings.Left(Trim(Esen.DataInizio), 10)) <= Date.Today And CDate(Strings.Left(Trim(Esen.DataFine), 10)) > Date.Today Then
                                    lstItem = lstEsenzioni.Items.Add(Esen.Cognome & " " & Esen.Nome)
                                    lstItem.SubItems.Add(Esen.CodiceFiscale)
                                    lstItem.SubItems.Add(Esen.codiceEsenzione)
                                    lstItem.SubItems.Add(Strings.Left(Trim(Esen.DataInizio), 10))
                                    lstItem.SubItems.Add("")
                                    lstItem.SubItems.Add("Aggiungi Esenzione")
                                    lstItem.ForeColor = Color.Green
                                    lstItem.SubItems(1).ForeColor = Color.Green
                                    lstItem.SubItems(2).ForeColor = Color.Green
                                    lstItem.SubItems(3).ForeColor = Color.Green
                                    lstItem.SubItems(4).ForeColor = Color.Green
                                    lstItem.SubItems(5).ForeColor = Color.Green
                                    ' The Tag keeps the list's DataFine, although
                                    ' AggiungiEsenzione in btnEsegui reads its dates from esenzs
                                    ' again.
                                    lstItem.Tag = "AggiungiEsenzione-" & Esen.CodiceFiscale & "-" & Esen.codiceEsenzione & "-" & Trim(Strings.Left(Esen.DataFine.ToString, 10))
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Reached when the CF has no registry row other than types CAN or PRV. Under
                    ' Tutti it is shown in red with Tag PazienteAssente, which btnAssenti prints.
                    If btnTutti.Checked Then
                        lstItem = lstEsenzioni.Items.Add(Esen.Cognome & " " & Esen.Nome)
                        lstItem.SubItems.Add(Esen.CodiceFiscale)
                        lstItem.SubItems.Add(Esen.codiceEsenzione)
                        lstItem.SubItems.Add("")
                        lstItem.SubItems.Add("")
                        lstItem.SubItems.Add("Paziente non presente in DordaLix!")
                        lstItem.ForeColor = Color.Red
                        lstItem.SubItems(1).ForeColor = Color.Red
                        lstItem.SubItems(2).ForeColor = Color.Red
                        lstItem.SubItems(3).ForeColor = Color.Red
                        lstItem.SubItems(4).ForeColor = Color.Red
                        lstItem.SubItems(5).ForeColor = Color.Red
                        lstItem.Tag = "PazienteAssente-" & Esen.CodiceFiscale & "-" & Esen.codiceEsenzione & "-" & Trim(Strings.Left(Esen.DataFine.ToString, 10))
                    End If
                    If btnDelete.Checked Then
                        'Se è un paziente assente da eliminare tutto dato che potrebbe non avere più il codice che i lista...
                        Dim codice As Integer = CInt(PrendiCampo("[anagrafica pazienti]", "codice", "CF='" & SqlTesto(Esen.CodiceFiscale) & "' and tipologia <> 'CAN' and tipologia <> 'PRV'", cConn))
                        ' A removal row is proposed only when the patient has no TICKET row with
                        ' TIPO 'P' and REDDITO 'R', and no code starting with E.
                        If PrendiCampo("TICKET", "CODICE", "CODICE='" & Trim(codice) & "' AND TIPO = 'P' AND REDDITO='R'", cConn) = "" And PrendiCampo("TICKET", "CODICE", "CODICE='" & Trim(codice) & "' AND LEFT(CODESE,1)='E'", cConn) = "" Then
                            lstItem = lstEsenzioni.Items.Add(Esen.Cognome & " " & Esen.Nome)
                            lstItem.SubItems.Add(Esen.CodiceFiscale)
                            lstItem.SubItems.Add(Esen.codiceEsenzione)
                            lstItem.SubItems.Add("")
                            lstItem.SubItems.Add("")
                            lstItem.SubItems.Add("Eliminare il reddito a tutte le parziali/patologie!")
                            ' This row is pre-checked whatever option is on.
                            lstItem.Checked = True
                            lstItem.ForeColor = Color.Red
                            lstItem.SubItems(1).ForeColor = Color.Red
                            lstItem.SubItems(2).ForeColor = Color.Red
                            lstItem.SubItems(3).ForeColor = Color.Red
                            lstItem.SubItems(4).ForeColor = Color.Red
                            lstItem.SubItems(5).ForeColor = Color.Red
                            ' EsenzioneAssenteE00 is handled only in the REDDITO block of
                            ' btnEsegui, which runs when the code starts with E and the CF is
                            ' found in the registry.
                            lstItem.Tag = "EsenzioneAssenteE00-" & Trim(Esen.CodiceFiscale) & "-" & Trim(Esen.codiceEsenzione) & "-" & Trim(Strings.Left(Esen.DataFine.ToString, 10))
                        End If
                    End If
                End If
            End If
        Next
        ' Sorting is set through the ListView that owns the column, so the items are reordered by
        ' their text, the patient name.
        lstEsenzioni.Columns(0).ListView.Sorting = SortOrder.Ascending
        cConn.Close()
        lblAttendere.Text = ""
        lblAttendere.Refresh()
        esens = Nothing
        cConn = Nothing
    End Sub
    ''' <summary>
    ''' Applies every checked row. For each one, the Tag is split, each registry code for the CF is
    ''' read, and the row's operation runs on its own connection. Then, for codes starting with E,
    ''' REDDITO is set on all of the patient's TIPO 'P' rows. Finally esenzs is rebuilt and the list
    ''' reloaded.
    ''' </summary>
    Private Sub btnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsegui.Click
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        Dim cConn As New SqlClient.SqlConnection
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed
        cConn.ConnectionString = gConnessioneDB
        On Error Resume Next
        Dim cConnDatibase As New SqlClient.SqlConnection
        Dim cmdmycommandDatibase As SqlClient.SqlCommand
        Dim mydatareaderDatibase As SqlClient.SqlDataReader
        cConnDatibase.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
        cConnDatibase.Open()
        ' The user's "medico" value from Gruppi is read once before the loop. It is stored in the
        ' UtenteInserimento column of every INSERT, while the Note column is written as Null.
        Dim note As String = CheckApice(PrendiCampo("datibase.dbo.Gruppi", "medico", "CodMed='" & SqlTesto(CodiceMedicoUtilizzatore) & "'", cConnDatibase))
        cConnDatibase.Close()
        Dim esens As clsEsenzione
        Dim i As Integer
        If lstEsenzioni.Items.Count > 0 Then
            For i = 0 To lstEsenzioni.Items.Count - 1
                If lstEsenzioni.Items(i).Checked Then
                    ' str(3) holds the stored expiry, or the list's DataFine for rows added in the
                    ' second pass.
                    Dim str As Object = Split(lstEsenzioni.Items.Item(i).Tag, "-")
                    'str(0)='Operazione da fare str(1)=CF str(2)=CodEsenzione
                    If UBound(str) > 0 Then
                        cConn.Open()
                        ' A CF can match more than one registry row. The loop runs the operation
                        ' once for each patient code it returns.
                        cmdmycommandDatibase = New SqlClient.SqlCommand("SELECT CODICE FROM [Anagrafica Pazienti] WHERE CF = '" & SqlTesto(str(1)) & "' and tipologia <> 'CAN' and tipologia <> 'PRV'", cConn)
                        mydatareaderDatibase = cmdmycommandDatibase.ExecuteReader
                        While mydatareaderDatibase.Read
                            Select Case str(0)
                                Case "ModificaScadenza"
                                    ' Each operation in this Select runs only when column 3's
                                    ' start date is today or earlier.
                                    If CDate(lstEsenzioni.Items.Item(i).SubItems(3).Text) <= Date.Today Then
                                        esens = esenzs.Lista.Item(str(1) & "-" & str(2))
                                        ' A separate connection is needed because cConn still has
                                        ' the registry reader open.
                                        Dim cC As New SqlClient.SqlConnection
                                        cC.ConnectionString = gConnessioneDB
                                        cC.Open()
                                        ' The UPDATE changes the row whose expiry equals the one
                                        ' shown in the Tag, plus any row whose expiry is at or
                                        ' beyond 31/12/3000, setting the list's DataFine.
                                        Dim cm As New SqlClient.SqlCommand("UPDATE TICKET SET SCADENZA = '" & SqlTesto(esens.DataFine) & "', Time_Update =GETDATE() WHERE CODESE = '" & SqlTesto(str(2)) & "' AND Codice =  '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "' and (scadenza='" & SqlTesto(str(3)) & "' or scadenza>='31/12/3000')", cC)
                                        cm.ExecuteNonQuery()
                                        cC.Close()
                                    End If
                                Case "EsenzioneAssente"
                                    If CDate(lstEsenzioni.Items.Item(i).SubItems(3).Text) <= Date.Today Then
                                        Dim cC As New SqlClient.SqlConnection
                                        cC.ConnectionString = gConnessioneDB
                                        cC.Open()
                                        Dim Min As Integer
                                        'Verifico se esiste già una  seconda esenzione identica: in questo caso la cancello!
                                        Min = PrendiCampo("Ticket", "count(*)", "CODESE = '" & SqlTesto(str(2)) & "' AND Codice =  '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "' and (scadenza='" & SqlTesto(str(3)) & "')", cC)
                                        cC.Close()
                                        ' Deletes all duplicates but one; for example, when Min is
                                        ' 3, DELETE TOP (2) leaves a single row to update below.
                                        If Min > 1 Then
                                            cC.Open()
                                            Dim cm_del As New SqlClient.SqlCommand("DELETE TOP (" & CStr(Min - 1) & ") FROM TICKET WHERE CODESE = '" & SqlTesto(str(2)) & "' AND Codice =  '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "' and (scadenza='" & SqlTesto(str(3)) & "')", cC)
                                            cm_del.ExecuteNonQuery()
                                            cC.Close()
                                        End If
                                        'Cambiare la scadenza di quella corrente e metterla a ieri
                                        cC.Open()
                                        ' DateAdd gives yesterday, which is concatenated in the
                                        ' current culture's date format. That ends the exemption
                                        ' while keeping its row.
                                        Dim cm As New SqlClient.SqlCommand("UPDATE TICKET SET SCADENZA = '" & DateAdd("d", -1, Date.Today) & "', Time_Update =GETDATE() WHERE CODESE = '" & SqlTesto(str(2)) & "' AND Codice =  '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "' and (scadenza='" & SqlTesto(str(3)) & "')", cC)
                                        cm.ExecuteNonQuery()
                                        cC.Close()
                                    End If
                                Case "AggiungiEsenzione"
                                    If CDate(lstEsenzioni.Items.Item(i).SubItems(3).Text) <= Date.Today Then
                                        Dim pr As Long = 0
                                        Dim cC1 As New SqlClient.SqlConnection
                                        cC1.ConnectionString = gConnessioneDB
                                        cC1.Open()
                                        ' The new PR is MAX(PR)+1 when the highest PR is positive,
                                        ' otherwise 1. For example, a top PR of 57 gives 58.
                                        If CDbl(PrendiCampo("TICKET", "PR", "1=1 order by pr desc", cC1)) > 0 Then
                                            pr = PrendiCampoNumero("TICKET", "MAX(PR)+1", "1=1", cC1)
                                        Else
                                            pr = 1
                                        End If
                                        cC1.Close()
                                        Dim cCT As New SqlClient.SqlConnection
                                        cCT.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
                                        cCT.Open()
                                        ' Reads the TicketTab value whose NuovoCod equals the
                                        ' code. It is stored in the Patologia column of the new
                                        ' row.
                                        Dim codiceministeriale As String = PrendiCampo("Datibase.dbo.TicketTab", "Ticket", "NuovoCod='" & SqlTesto(str(2)) & "'", cCT)
                                        cCT.Close()
                                        esens = esenzs.Lista.Item(str(1) & "-" & str(2))
                                        Dim cC As New SqlClient.SqlConnection
                                        cC.ConnectionString = gConnessioneDB
                                        cC.Open()
                                        ' E18, L03, L04 and codes starting with A or D are
                                        ' inserted with Tipo 'P' and the list's expiry. Other E
                                        ' codes get Tipo 'A' with the list's expiry. All remaining
                                        ' codes get Tipo 'A' with 31/12/3000.
                                        If str(2) = "E18" Or str(2) = "L03" Or str(2) = "L04" Or Mid(str(2), 1, 1) = "A" Or Mid(str(2), 1, 1) = "D" Then
                                            ' In a custom .NET format, ":" and "/" stand for the
                                            ' culture's time and date separators, hence the
                                            ' replace for cultures that use ".". "HH" is a 24-hour
                                            ' hour, so 15:30 is written as 15:30.
                                            Dim cm1 As New SqlClient.SqlCommand("INSERT INTO TICKET(PR,Codice,Patologia,Scadenza,Numero,CodEse,Time_Update,User_Update,Tipo,Reddito,DataInizio,UtenteInserimento,Note) VALUES(" & CStr(pr) & ",'" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "','" & CheckApice(codiceministeriale) & "','" & SqlTesto(esens.DataFine) & "','" & SqlTesto(str(2)) & "','" & SqlTesto(str(2)) & "','" & Date.Now.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "','" & SqlTesto(CodiceMedicoUtilizzatore) & "','P',Null,'" & SqlTesto(esens.DataInizio) & "','" & note & "',Null)", cC)
                                            cm1.ExecuteNonQuery()
                                        Else
                                            If Strings.Left(esens.codiceEsenzione, 1) = "E" Then
                                                Dim cm1 As New SqlClient.SqlCommand("INSERT INTO TICKET(PR,Codice,Patologia,Scadenza,Numero,CodEse,Time_Update,User_Update,Tipo,Reddito,DataInizio,UtenteInserimento,Note) VALUES(" & CStr(pr) & ",'" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "','" & CheckApice(codiceministeriale) & "','" & SqlTesto(esens.DataFine) & "','" & SqlTesto(str(2)) & "','" & SqlTesto(str(2)) & "','" & Date.Now.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "','" & SqlTesto(CodiceMedicoUtilizzatore) & "','A',Null,'" & SqlTesto(esens.DataInizio) & "','" & note & "',Null)", cC)
                                                cm1.ExecuteNonQuery()
                                            Else
                                                ' The fixed 31/12/3000 expiry is the value
                                                ' CaricaDati displays as blank.
                                                Dim cm1 As New SqlClient.SqlCommand("INSERT INTO TICKET(PR,Codice,Patologia,Scadenza,Numero,CodEse,Time_Update,User_Update,Tipo,Reddito,DataInizio,UtenteInserimento,Note) VALUES(" & CStr(pr) & ",'" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "','" & CheckApice(codiceministeriale) & "','31/12/3000','" & SqlTesto(str(2)) & "','" & SqlTesto(str(2)) & "','" & Date.Now.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "','" & SqlTesto(CodiceMedicoUtilizzatore) & "','A',Null,'" & SqlTesto(esens.DataInizio) & "','" & note & "',Null)", cC)
                                                cm1.ExecuteNonQuery()
                                            End If
                                        End If
                                        cC.Close()
                                    End If
                            End Select
                            ' This block does not depend on the start-date check above, so it runs
                            ' for every checked row whose code starts with E, once for each
                            ' patient code.
                            If Trim(Strings.Left(str(2), 1)) = "E" Then
                                'Aggiunta operazione di modifica reddito. Solo per Esenzioni per reddito: Attributo REDDITO ="R" o ""
                                Select Case str(0)
                                    Case "ModificaScadenza"
                                        Dim cC1 As New SqlClient.SqlConnection
                                        cC1.ConnectionString = gConnessioneDB
                                        cC1.Open()
                                        esens = esenzs.Lista.Item(str(1) & "-" & str(2))
                                        ' If the list's end date is today or earlier, REDDITO is
                                        ' cleared on the patient's TIPO 'P' rows; otherwise it is
                                        ' set to 'R'.
                                        If CDate(esens.DataFine) <= Date.Today Then
                                            Dim cm As New SqlClient.SqlCommand("UPDATE TICKET SET REDDITO = '', Time_Update =GETDATE() WHERE TIPO = 'P' AND CODICE = '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "'", cC1)
                                            cm.ExecuteNonQuery()
                                        Else
                                            Dim cm As New SqlClient.SqlCommand("UPDATE TICKET SET REDDITO = 'R', Time_Update =GETDATE() WHERE TIPO = 'P' AND CODICE = '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "'", cC1)
                                            cm.ExecuteNonQuery()
                                        End If
                                        cC1.Close()
                                    Case "EsenzioneAssente"
                                        Dim cC1 As New SqlClient.SqlConnection
                                        cC1.ConnectionString = gConnessioneDB
                                        cC1.Open()
                                        esens = esenzs.Lista.Item(str(1) & "-" & str(2))
                                        ' A removed exemption clears REDDITO on all of the
                                        ' patient's TIPO 'P' rows.
                                        Dim cm1 As New SqlClient.SqlCommand("UPDATE TICKET SET REDDITO = '', Time_Update =GETDATE() WHERE TIPO = 'P' AND CODICE = '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "'", cC1)
                                        cm1.ExecuteNonQuery()
                                        cC1.Close()
                                    Case "AggiungiEsenzione"
                                        Dim cC1 As New SqlClient.SqlConnection
                                        cC1.ConnectionString = gConnessioneDB
                                        cC1.Open()
                                        esens = esenzs.Lista.Item(str(1) & "-" & str(2))
                                        ' An added exemption sets REDDITO to 'R' on all of the
                                        ' patient's TIPO 'P' rows.
                                        Dim cm1 As New SqlClient.SqlCommand("UPDATE TICKET SET REDDITO = 'R', Time_Update =GETDATE() WHERE TIPO = 'P' AND CODICE = '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "'", cC1)
                                        cm1.ExecuteNonQuery()
                                        cC1.Close()
                                    Case "EsenzioneAssenteE00"
                                        Dim cC1 As New SqlClient.SqlConnection
                                        cC1.ConnectionString = gConnessioneDB
                                        cC1.Open()
                                        Dim cm1 As New SqlClient.SqlCommand("UPDATE TICKET SET REDDITO = '', Time_Update =GETDATE() WHERE TIPO = 'P' AND CODICE = '" & SqlTesto(mydatareaderDatibase.Item("CODICE")) & "'", cC1)
                                        cm1.ExecuteNonQuery()
                                        cC1.Close()
                                End Select
                            End If
                        End While
                        ' The reader and cConn are closed after each checked row, because the next
                        ' row opens cConn again.
                        mydatareaderDatibase.Close()
                        cConn.Close()
                    End If
                End If
            Next
        End If

        cConn = Nothing
        esens = Nothing

        ' The ministry list is rebuilt first, then the list reloads: directly if Tutti is
        ' already on, otherwise through btnTutti_CheckedChanged.
        esenzs = New clsEsenzioni
        If btnTutti.Checked Then
            CaricaDati()
        Else
            btnTutti.Checked = True
        End If
        lblAttendere.Text = ""
        lblAttendere.Refresh()
        MsgBox("Operazione completata!", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' The Tag value END ends the whole application. Any other value closes this form and shows
    ''' Form1 again.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        ' Starts dordalixnew.exe from the program folder unless erroreriparadb.txt is present
        ' there.
        If Dir(My.Application.Info.DirectoryPath & "\" & "erroreriparadb.txt", FileAttribute.Normal) = "" Then
            Shell(My.Application.Info.DirectoryPath & "\" & "dordalixnew.exe", AppWinStyle.NormalFocus)
        End If
        If btnEsci.Tag = "END" Then
            End
        Else
            Me.Close()
            Form1.Show()
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires when the option is cleared, so the reload runs only for the option
    ''' being turned on.
    ''' </summary>
    Private Sub btnTutti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTutti.CheckedChanged
        If btnTutti.Checked Then
            CaricaDati()
        End If
    End Sub
    Private Sub btnAggiornamento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiornamento.CheckedChanged
        If btnAggiornamento.Checked Then
            CaricaDati()
        End If
    End Sub
    ''' <summary>
    ''' The two scope checkboxes are visible only while Delete is on. Turning Delete on reloads the
    ''' list; turning it off only hides them.
    ''' </summary>
    Private Sub btnDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.CheckedChanged
        'Non so perchè alcune esenzioni sono presenti in DordaLix anche se l'utente non è più esenzionato per reddito dal Ministero.
        'Pertanto nel file ministeriale non ci sono queste esenzioni e penso sia sbagliato che vengano visualizzate in stato ROSSO D'ERRORE
        'Di recente l'utente rileva anche che il Ministero non ritorna tutte le esenzioni dei pazienti. Pertanto penso sia stato scelto un
        'limite temporale al download delle esenzioni o non ricordo se senzxe reddito o a partire da una certa data, in definitiva non
        'vengono ritornate al dentista tutte le esenzioni degli afferiti dall'utenti.
        If btnDelete.Checked Then
            chkNazionali.Visible = True
            chkRegionali.Visible = True
            CaricaDati()
        Else
            chkNazionali.Visible = False
            chkRegionali.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Any change of state reloads the whole list.
    ''' </summary>
    Private Sub chkNazionali_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNazionali.CheckStateChanged
        CaricaDati()
    End Sub

    Private Sub chkRegionali_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegionali.CheckStateChanged
        CaricaDati()
    End Sub
    ''' <summary>
    ''' Opens the downloaded spreadsheet with its associated program if the file exists. Otherwise
    ''' it tells the user to reopen the application so the list is downloaded again.
    ''' </summary>
    Private Sub btnListaMEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaMEF.Click
        On Error Resume Next
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        If Dir(My.Application.Info.DirectoryPath & "\Lista_MEF.xls") <> "" Then

            Call ShellEx(Form1.Handle, "open", My.Application.Info.DirectoryPath & "\Lista_MEF.xls", "", "", 10)
        Else
            MsgBox("Attenzione: la lista delle Esenzioni non è stata scaricata correttamente, si prega di chiudere e riaprire l'applicativo per la gestione delle Esenzioni dal MEF", MsgBoxStyle.Critical)
        End If
        lblAttendere.Text = ""
        lblAttendere.Refresh()
    End Sub

    ''' <summary>
    ''' Writes the EsenzioneAssente rows (name, CF, code, start date, expiry) to a text file and
    ''' asks the shell to print it with the Print verb. An empty list leaves an empty file and
    ''' prints nothing.
    ''' </summary>
    Private Sub btnRinnovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRinnovo.Click
        On Error Resume Next
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        If Dir(My.Application.Info.DirectoryPath & "\Lista_ASL.txt") <> "" Then
            Kill(My.Application.Info.DirectoryPath & "\Lista_ASL.txt")
        End If
        Dim DestinationFile As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\Lista_ASL.txt", False)
        Dim i As Integer
        Dim proc As New System.Diagnostics.Process
        If lstEsenzioni.Items.Count > 0 Then
            DestinationFile.WriteLine("")
            DestinationFile.WriteLine("")
            PrintLine(i, "")
            DestinationFile.WriteLine("               PAZIENTI CHE DEVONO RECARSI IN ASL PER IL RINNOVO DELL'ESENZIONE.")
            DestinationFile.WriteLine("")
            DestinationFile.WriteLine("")
            For i = 0 To lstEsenzioni.Items.Count - 1
                Dim str As Object = Split(lstEsenzioni.Items.Item(i).Tag, "-")
                If str(0) = "EsenzioneAssente" Then
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(1).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(2).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(3).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(4).Text)
                    DestinationFile.WriteLine("")
                End If
            Next
            DestinationFile.Close()

            proc.StartInfo.FileName = My.Application.Info.DirectoryPath & "\Lista_ASL.txt"
            proc.StartInfo.Verb = "Print"
            proc.Start()

        Else
            DestinationFile.Close()
        End If
        lblAttendere.Text = ""
        lblAttendere.Refresh()
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        On Error Resume Next
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        If Dir(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.xls") <> "" Then
            Kill(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.xls")
        End If
        If Dir(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.slk") <> "" Then
            Kill(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.slk")
        End If
        If lstEsenzioni.Items.Count > 0 Then
            Dim DestinationFile As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.slk", False)
            ' SYLK format: the ID record opens the file, each C record places a quoted text value
            ' K at row Y and column X, and E ends it. Row 1 holds the headers.
            DestinationFile.WriteLine("ID;PWXL;N;E")
            DestinationFile.WriteLine("C;Y1;X1;K" & Chr(34) & "NOME PAZIENTE" & Chr(34))
            DestinationFile.WriteLine("C;Y1;X2;K" & Chr(34) & "CODICE FISCALE" & Chr(34))
            DestinationFile.WriteLine("C;Y1;X3;K" & Chr(34) & "ESENZIONE" & Chr(34))
            DestinationFile.WriteLine("C;Y1;X4;K" & Chr(34) & "SCADENZA" & Chr(34))
            Dim i As Integer
            ' The counter starts at 1 and is incremented before writing, so the first data row is
            ' Y2.
            Dim cont As Integer = 1
            Dim str As Object
            For i = 0 To lstEsenzioni.Items.Count - 1
                str = Split(lstEsenzioni.Items.Item(i).Tag, "-")
                If str(0) = "EsenzioneAssente" Then
                    cont = cont + 1
                    DestinationFile.WriteLine("C;Y" & cont & ";X1;K" & Chr(34) & Trim(lstEsenzioni.Items.Item(i).Text) & Chr(34))
                    DestinationFile.WriteLine("C;Y" & cont & ";X2;K" & Chr(34) & Trim(lstEsenzioni.Items.Item(i).SubItems(1).Text) & Chr(34))
                    DestinationFile.WriteLine("C;Y" & cont & ";X3;K" & Chr(34) & Trim(lstEsenzioni.Items.Item(i).SubItems(2).Text) & Chr(34))
                    ' Column 4 takes SubItems(4), the expiry; the start date column is not
                    ' exported.
                    DestinationFile.WriteLine("C;Y" & cont & ";X4;K" & Chr(34) & Trim(lstEsenzioni.Items.Item(i).SubItems(4).Text) & Chr(34))
                End If
            Next
            DestinationFile.WriteLine("E")
            DestinationFile.Close()
            If Dir(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.slk") <> "" Then

                ' The SYLK file is converted to .xls and then deleted, so only the spreadsheet
                ' remains to be opened.
                PassaggioSLKtoXLS(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.slk", My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.xls")
                Kill(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.slk")
            End If
            If Dir(My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.xls") <> "" Then

                Call ShellEx(Form1.Handle, "open", My.Application.Info.DirectoryPath & "\" & "Lista_rinnovo_esenzione.xls", "", "", 10)

            End If
        End If
        lblAttendere.Text = ""
        lblAttendere.Refresh()
    End Sub

    ''' <summary>
    ''' Prints the PazienteAssente rows, the list entries whose CF has no usable registry row. It
    ''' writes name, CF, code and the empty start-date column, using the same text-then-print steps
    ''' as btnRinnovo.
    ''' </summary>
    Private Sub btnAssenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssenti.Click
        On Error Resume Next
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssentiDordaLix.txt") <> "" Then
            Kill(My.Application.Info.DirectoryPath & "\Lista_AssentiDordaLix.txt")
        End If
        Dim DestinationFile As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\Lista_AssentiDordaLix.txt", False)
        Dim i As Integer
        Dim proc As New System.Diagnostics.Process
        If lstEsenzioni.Items.Count > 0 Then
            DestinationFile.WriteLine("")
            DestinationFile.WriteLine("")
            PrintLine(i, "")
            DestinationFile.WriteLine("PAZIENTI NON PRESENTI NEL PROGRAMMA DORDALIX E PRESENTI NEL FILE MINISTERIALE.")
            DestinationFile.WriteLine("")
            DestinationFile.WriteLine("")
            For i = 0 To lstEsenzioni.Items.Count - 1
                Dim str As Object = Split(lstEsenzioni.Items.Item(i).Tag, "-")
                If str(0) = "PazienteAssente" Then
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(1).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(2).Text)
                    DestinationFile.Write("     " & lstEsenzioni.Items.Item(i).SubItems(3).Text)
                    DestinationFile.WriteLine("")
                End If
            Next
            DestinationFile.Close()

            proc.StartInfo.FileName = My.Application.Info.DirectoryPath & "\Lista_AssentiDordaLix.txt"
            proc.StartInfo.Verb = "Print"
            proc.Start()

        Else
            DestinationFile.Close()
        End If
        lblAttendere.Text = ""
        lblAttendere.Refresh()
    End Sub

    ''' <summary>
    ''' Reloads only when Altre becomes checked, since clearing it fires the same event.
    ''' </summary>
    Private Sub btnAltre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAltre.CheckedChanged
        If btnAltre.Checked Then
            CaricaDati()
        End If
    End Sub
End Class
