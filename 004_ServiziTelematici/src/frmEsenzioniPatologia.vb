Imports System.Data.SqlClient
''' <summary>
''' Form that builds a checklist of exemption changes for patients and applies the checked ones to
''' the TICKET table. Green rows add an exemption. Maroon rows close an existing one by setting its
''' expiry to yesterday.
''' </summary>
Public Class frmEsenzioniPatologia
    ''' <summary>
    ''' Source list read by CaricaDatiPatologia. Its entries supply the patient's CF, name,
    ''' exemption code and start date. The removal pass also checks it with Contains against keys of
    ''' the form "CF-prefix".
    ''' </summary>
    Private esenzs As New clsEsenzioniPatologia
    Public Sub New()
        InitializeComponent()
        ' The notice appears once in a modal box before the form is shown. It is then kept on
        ' lblAvviso with explicit line breaks so it fits the label.
        MsgBox("Attenzione:La presenza delle esenzioni per patologia in questa lista è subordinata al riconoscimento per il paziente da parte del MEF di un'esenzione per reddito(EXX). Ovvero sono presenti solo le esenzioni per patologia a cui è associata un’esenzione per reddito. L’assenza di un’esenzione per patologia in questa lista non esclude la sua esistenza. Prima di procedere all'aggiornamento, il medico sceglierà dalla lista proposta solo le esenzioni per patologia corrispondenti a quelle presenti sul libretto sanitario dell'assistito.")
        Me.lblAvviso.Text = "Attenzione:La presenza delle esenzioni per patologia in questa lista è subordinata al riconoscimento per il paziente" &
                            vbNewLine &
                            "da parte del MEF di un'esenzione per reddito(EXX). Ovvero sono presenti solo le esenzioni per patologia a cui è" &
                            vbNewLine &
                            "associata un’esenzione per reddito. L’assenza di un’esenzione per patologia in questa lista non esclude la sua esistenza." &
                            vbNewLine &
                            "Prima di procedere all'aggiornamento, il medico sceglierà dalla lista proposta solo le esenzioni per patologia" &
                            vbNewLine &
                            "corrispondenti a quelle presenti sul libretto sanitario dell'assistito."
    End Sub
    ''' <summary>
    ''' With Tag "END" the process is terminated with End. Any other tag closes this form and shows
    ''' the default Form1 instance.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        ' Dir returns an empty string when the file does not exist, so the executable in the
        ' application folder is started only when erroreriparadb.txt is absent.
        If Dir(My.Application.Info.DirectoryPath & "\erroreriparadb.txt") = "" Then
            Shell(My.Application.Info.DirectoryPath & "\dordalixnew.exe", AppWinStyle.NormalFocus)
        End If
        If btnEsci.Tag = "END" Then
            End
        Else
            Me.Close()
            Form1.Show()
        End If
    End Sub
    ''' <summary>
    ''' Returns True when an active patient with the given CF already has a non-expired TICKET row
    ''' whose CodEse starts with codiceEsenzione. CaricaDatiPatologia treats a False result as
    ''' meaning the exemption is a candidate to add.
    ''' </summary>
    Private Function CercaEsenzionePatologia(ByVal CodiceFiscale As String, ByVal codiceEsenzione As String, ByRef connessione As SqlConnection) As Boolean
        Try

            ' The prefix length is spliced into the SQL, so code "048" gives LEFT(t.codese,
            ' 3)=@p0. LeggiCampo binds values in order, so @p0 is the code and @p1 the CF;
            ' swapping the arguments would break the match. A patient counts as active if ASS and
            ' not ceased, transferred or deceased, or if TMP with a DataFine later than now.
            If Val(LeggiCampo("SELECT count(t.codice) FROM Ticket as T, [Anagrafica Pazienti] as A WHERE " &
                                 "(((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN  ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE()))) AND A.codice=t.codice and LEFT(t.codese, " & Len(codiceEsenzione) & ")=@p0 and A.CF = @p1 AND (T.Scadenza > getdate() OR T.Scadenza is null)",
                              connessione, codiceEsenzione, CodiceFiscale)) > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any error shows the full exception text, and End then terminates the application, so
            ' no value is returned after a failure.
            MsgBox("errore" & ex.ToString)
            End
        End Try
    End Function
    ''' <summary>
    ''' Counts TicketTab rows in the DATIBASE catalog whose NuovoCod starts with the given code. A
    ''' result above 1 makes CaricaDatiPatologia list every matching code unchecked instead of one
    ''' checked row.
    ''' </summary>
    Private Function ContaEsenzioniPatologia(ByVal CodiceEsenzionePatologia As String) As Integer
        Try
            ' Opens its own connection on each call, independent of the ones used in
            ' CaricaDatiPatologia, and closes it before returning.
            Dim connessione As New SqlConnection
            connessione.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
            connessione.Open()
            ' Val turns an empty or non-numeric result into 0 before CInt, so a missing count
            ' yields 0.
            ContaEsenzioniPatologia = CInt(Val(LeggiCampo("SELECT COUNT(NuovoCod) FROM [TicketTab] WHERE Left(NuovoCod," & Len(CodiceEsenzionePatologia) & ") = @p0",
                                                          connessione, CodiceEsenzionePatologia)))
            connessione.Close()

        Catch ex As Exception
            MsgBox("errore" & ex.ToString)
            End
        End Try
    End Function
    ''' <summary>
    ''' Runs a scalar query on an already open connection and returns the first column of the first
    ''' row as text. It returns "" when there is no row or the value is DBNull, and callers test for
    ''' "" to mean not found.
    ''' </summary>
    Private Function LeggiCampo(ByVal sql As String, ByVal connessione As SqlConnection, ByVal ParamArray valori() As Object) As String
        Using cmd As New SqlCommand(sql, connessione)
            ' Values are bound positionally as @p0, @p1 and so on, so the SQL must name its
            ' placeholders in the same order as the arguments.
            For indice As Integer = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & indice, valori(indice))
            Next
            Dim risultato As Object = cmd.ExecuteScalar()
            If risultato Is Nothing OrElse IsDBNull(risultato) Then Return ""
            Return risultato.ToString()
        End Using
    End Function
    ''' <summary>
    ''' Rebuilds lstEsenzioniPatologia from scratch. It first adds candidate exemptions (only when
    ''' btnAggiornamento is checked), then, when btnDelete is checked, active exemptions to close.
    ''' Each row's Tag encodes the action, CF and code, which btnEsegui_Click later splits on "-".
    ''' </summary>
    Public Sub CaricaDatiPatologia()
        Dim connessione As New SqlConnection
        Dim connessioneDatiBase As New SqlConnection
        Dim connessioniDatiBase As New SqlConnection
        ' connessione and connessioneTmp use the catalog in gConnessioneDB, and the other two use
        ' DATIBASE. connessioneTmp is needed because a reader stays open on connessione during the
        ' removal loop, and a connection cannot run another command while its reader is active.
        Dim connessioneTmp As New SqlConnection
        Dim esenzionepatologia As clsEsenzionePatologia
        ' gConnessioneDB is a shared global rewritten here with a catalog name built from "DB" and
        ' gCodMed. btnEsegui_Click rewrites it the same way.
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed
        ' Clearing first means every reload, including the one after btnEsegui_Click, reflects the
        ' current database instead of appending.
        Me.lstEsenzioniPatologia.Items.Clear()
        Try
            connessione.ConnectionString = gConnessioneDB
            connessioneDatiBase.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
            connessioniDatiBase.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
            connessioneTmp.ConnectionString = gConnessioneDB
            connessione.Open()
            'Creazione Della lista degli esenzione da proporre
            For Each esenzionepatologia In esenzs.ListaPatologia
                'Se il paziente non possiede già l'esenzione per la patologia controllo se il CF esiste
                If CercaEsenzionePatologia(Trim(esenzionepatologia.CodiceFiscalePatologia), Trim(esenzionepatologia.codiceEsenzionePatologia), connessione) = False Then
                    ' The CF must exist with a tipologia other than CAN or PRV. It must then also
                    ' belong to an active patient by the same ASS/TMP rule used in
                    ' CercaEsenzionePatologia.
                    If LeggiCampo("SELECT CF FROM [anagrafica pazienti] WHERE CF=@p0 and tipologia <> 'CAN' and tipologia <> 'PRV'", connessione, esenzionepatologia.CodiceFiscalePatologia) <> "" Then
                        ' TMP end dates are rebuilt from their first eight characters, so DataFine
                        ' "15032025" becomes "15/03/2025" and is compared with the current date.
                        ' Null, empty, or ending in 3000 or 9999 becomes 01/01/2070 instead.
                        If LeggiCampo("SELECT A.CF FROM [anagrafica pazienti] AS A WHERE A.CF=@p0 AND (((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN  ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE())))", connessione, esenzionepatologia.CodiceFiscalePatologia) <> "" Then
                            If btnAggiornamento.Checked = True Then
                                'Ricerco l'esenzionePatologia nell'anagrafica Datibase
                                If ContaEsenzioniPatologia(Trim(esenzionepatologia.codiceEsenzionePatologia)) > 1 Then
                                    ' Only the first ten characters of DataInizioPatologia are
                                    ' parsed by CDate under the current culture. A future start
                                    ' date skips the entry, and unparseable text raises an
                                    ' exception that ends the application through the Catch.
                                    If CDate(Microsoft.VisualBasic.Left(Trim(esenzionepatologia.DataInizioPatologia), 10)) <= Date.Today Then

                                        connessioniDatiBase.Open()
                                        ' Same prefix match as ContaEsenzioniPatologia, but it
                                        ' reads every matching NuovoCod with its Ticket value so
                                        ' each becomes its own row.
                                        Dim cmd1 As New SqlCommand("SELECT NuovoCod,Ticket FROM TICKETTAB AS T WHERE Left(NuovoCod," & Len(esenzionepatologia.codiceEsenzionePatologia) & ") = @Codice order by ticket", connessioniDatiBase)
                                        cmd1.Parameters.AddWithValue("@Codice", esenzionepatologia.codiceEsenzionePatologia)
                                        Dim dtr1 As SqlDataReader = cmd1.ExecuteReader
                                        Dim itm2 As ListViewItem
                                        While dtr1.Read
                                            itm2 = Me.lstEsenzioniPatologia.Items.Add(esenzionepatologia.CognomePatologia & " " & esenzionepatologia.NomePatologia)
                                            itm2.SubItems.Add(esenzionepatologia.CodiceFiscalePatologia)
                                            itm2.SubItems.Add(Trim(dtr1.Item("NuovoCod")))
                                            itm2.SubItems.Add(Trim(dtr1.Item("Ticket")))
                                            itm2.SubItems.Add(Microsoft.VisualBasic.Left(Trim(esenzionepatologia.DataInizioPatologia), 10))
                                            itm2.SubItems.Add("Aggiungi Esenzione")
                                            itm2.ForeColor = Color.Green
                                            itm2.SubItems(1).ForeColor = Color.Green
                                            itm2.SubItems(2).ForeColor = Color.Green
                                            itm2.SubItems(3).ForeColor = Color.Green
                                            itm2.SubItems(4).ForeColor = Color.Green
                                            itm2.SubItems(5).ForeColor = Color.Green
                                            If Me.btnAggiornamento.Checked = True Then
                                                ' Left unchecked so none of several alternatives is
                                                ' applied unless the doctor ticks it.
                                                itm2.Checked = False
                                            End If
                                            ' The Tag "AggiungiEsenzione-CF-NuovoCod" carries the
                                            ' full TicketTab code, so btnEsegui_Click looks up the
                                            ' exact code chosen.
                                            itm2.Tag = "AggiungiEsenzione" & "-" & esenzionepatologia.CodiceFiscalePatologia & "-" & Trim(dtr1.Item("NuovoCod"))
                                        End While
                                        connessioniDatiBase.Close()
                                    End If
                                Else
                                    If CDate(Microsoft.VisualBasic.Left(Trim(esenzionepatologia.DataInizioPatologia), 10)) <= Date.Today Then
                                        connessioneDatiBase.Open()
                                        ' Same prefix query. With a single match LeggiCampo
                                        ' returns that row's Ticket, and "" means the code is
                                        ' absent from TicketTab.
                                        Dim ticket As String = LeggiCampo("SELECT Ticket FROM [TicketTab] WHERE Left(NuovoCod," & Len(esenzionepatologia.codiceEsenzionePatologia) & ") = @p0",
                                                                           connessioneDatiBase, esenzionepatologia.codiceEsenzionePatologia)
                                        connessioneDatiBase.Close()
                                        If ticket <> "" Then
                                            Dim itm As ListViewItem
                                            itm = Me.lstEsenzioniPatologia.Items.Add(esenzionepatologia.CognomePatologia & " " & esenzionepatologia.NomePatologia)
                                            itm.SubItems.Add(esenzionepatologia.CodiceFiscalePatologia)
                                            connessioneDatiBase.Open()
                                            ' NuovoCod and Ticket are read again by separate
                                            ' queries, each between its own Open and Close of
                                            ' connessioneDatiBase.
                                            itm.SubItems.Add(LeggiCampo("SELECT NuovoCod FROM [TicketTab] WHERE Left(NuovoCod," & Len(esenzionepatologia.codiceEsenzionePatologia) & ") = @p0",
                                                                         connessioneDatiBase, esenzionepatologia.codiceEsenzionePatologia))
                                            connessioneDatiBase.Close()
                                            connessioneDatiBase.Open()
                                            itm.SubItems.Add(LeggiCampo("SELECT Ticket FROM [TicketTab] WHERE Left(NuovoCod," & Len(esenzionepatologia.codiceEsenzionePatologia) & ") = @p0",
                                                                         connessioneDatiBase, esenzionepatologia.codiceEsenzionePatologia))
                                            connessioneDatiBase.Close()
                                            itm.SubItems.Add(Microsoft.VisualBasic.Left(Trim(esenzionepatologia.DataInizioPatologia), 10))
                                            itm.SubItems.Add("Aggiungi Esenzione")
                                            itm.ForeColor = Color.Green
                                            itm.SubItems(1).ForeColor = Color.Green
                                            itm.SubItems(2).ForeColor = Color.Green
                                            itm.SubItems(3).ForeColor = Color.Green
                                            itm.SubItems(4).ForeColor = Color.Green
                                            itm.SubItems(5).ForeColor = Color.Green
                                            If Me.btnAggiornamento.Checked = True Then
                                                ' The single match is pre-checked so it is applied
                                                ' on Esegui unless the doctor unticks it.
                                                itm.Checked = True
                                            End If
                                            ' Here the Tag carries the code from the source list
                                            ' rather than the TicketTab NuovoCod. btnEsegui_Click
                                            ' resolves it again with a LIKE prefix lookup.
                                            itm.Tag = "AggiungiEsenzione" & "-" & esenzionepatologia.CodiceFiscalePatologia & "-" & esenzionepatologia.codiceEsenzionePatologia

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            'Creo la lista delle esenzioni da togliere
            If btnDelete.Checked = True Then
                ' Lists active patients' non-expired TICKET rows whose CodEse starts with '0' or
                ' 'R', ordered by surname and name, as candidates to close.
                Dim cmd As New SqlCommand("SELECT A.Cognome,A.Nome,A.Codice as Codice,A.CF, T.Scadenza,T.CodEse,T.Patologia,T.Codice,T.PR,T.DataInizio FROM [ANAGRAFICA PAZIENTI] AS A, TICKET AS T WHERE (((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN  ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE()))) AND A.CODICE=T.CODICE AND T.Scadenza < '31/12/3000' AND (T.Scadenza > getdate() OR T.Scadenza is null) AND (SUBSTRING(T.CODESE,1,1)='0' OR SUBSTRING(T.CODESE,1,1)='R') ORDER BY A.COGNOME,A.NOME", connessione)
                Dim dtr As SqlDataReader = cmd.ExecuteReader
                Dim itm1 As ListViewItem
                Dim codiceEsenzioneP As String
                Dim CodiceEsenzionePatologia As String
                While dtr.Read
                    codiceEsenzioneP = ""
                    CodiceEsenzionePatologia = ""
                    ' The prefix length depends on the code's shape. If the second character is a
                    ' digit, 3 characters are kept ("048123" gives "048"). Otherwise 5 are kept
                    ' when it starts with R ("RF0100" gives "RF010") and 4 when it starts with 0
                    ' ("0A31xx" gives "0A31").
                    If IsNumeric(Mid(Trim(dtr.Item("CodEse")), 2, 1)) = False Then
                        If Mid(Trim(dtr.Item("CodEse")), 1, 1) = "R" Then
                            codiceEsenzioneP = Trim(dtr("CF")) & "-" & Mid(Trim(dtr.Item("CODESE")), 1, 5)
                            CodiceEsenzionePatologia = Mid(Trim(dtr.Item("CODESE")), 1, 5)
                        Else
                            codiceEsenzioneP = Trim(dtr("CF")) & "-" & Mid(Trim(dtr.Item("CODESE")), 1, 4)
                            CodiceEsenzionePatologia = Mid(Trim(dtr.Item("CODESE")), 1, 4)
                        End If
                    Else
                        codiceEsenzioneP = Trim(dtr("CF")) & "-" & Mid(Trim(dtr.Item("CODESE")), 1, 3)
                        CodiceEsenzionePatologia = Mid(Trim(dtr.Item("CODESE")), 1, 3)
                    End If
                    ' Rows whose "CF-prefix" key is found by Contains in ListaPatologia are not
                    ' offered for removal.
                    If esenzs.ListaPatologia.Contains(codiceEsenzioneP) = False Then
                        connessioneTmp.Open()
                        ' A row is offered only if the patient still has a non-expired exemption
                        ' whose CodEse starts with 'E'.
                        If Val(LeggiCampo("SELECT COUNT(CODICE) FROM TICKET WHERE CODICE=@p0 AND (Scadenza > getdate() OR Scadenza is null) AND SUBSTRING(CODESE,1,1)='E'",
                                     connessioneTmp, Trim(dtr.Item("Codice")))) > 0 Then
                            itm1 = Me.lstEsenzioniPatologia.Items.Add(Trim(dtr.Item("Cognome")) & " " & Trim(dtr.Item("Nome")))
                            itm1.SubItems.Add(Trim(dtr.Item("CF")))
                            itm1.SubItems.Add(Trim(dtr.Item("CodEse")))
                            itm1.SubItems.Add(Trim(dtr.Item("Patologia")))
                            ' A NULL start date leaves the date column empty.
                            If Not IsDBNull(dtr.Item("DataInizio")) Then
                                itm1.SubItems.Add(Microsoft.VisualBasic.Left(Trim(dtr.Item("DataInizio").ToString), 10))
                            Else
                                itm1.SubItems.Add("")
                            End If
                            ' The action text shows yesterday's date, the same day btnEsegui_Click
                            ' writes into Scadenza.
                            itm1.SubItems.Add("Imposta scadenza al " & CStr(DateAdd(DateInterval.Day, -1, Date.Today)))
                            itm1.ForeColor = Color.Maroon
                            itm1.SubItems(1).ForeColor = Color.Maroon
                            itm1.SubItems(2).ForeColor = Color.Maroon
                            itm1.SubItems(3).ForeColor = Color.Maroon
                            itm1.SubItems(4).ForeColor = Color.Maroon
                            itm1.SubItems(5).ForeColor = Color.Maroon
                            If Me.btnDelete.Checked = True Then

                                ' Removal rows are always pre-checked, since this block runs only
                                ' with btnDelete checked.
                                itm1.Checked = True
                            End If
                            ' Because codiceEsenzioneP already holds "CF-prefix", the Tag has five
                            ' dash-separated parts. For example, in "EsenzioneAssente-X-X-048-57",
                            ' index 4 is the patient Codice that btnEsegui_Click uses in its
                            ' UPDATE.
                            itm1.Tag = "EsenzioneAssente" & "-" & Trim(dtr.Item("CF")) & "-" & codiceEsenzioneP & "-" & Trim(dtr.Item("Codice"))
                        End If
                        connessioneTmp.Close()
                    End If
                End While

            End If
            ' Ascending sorting orders rows by item text, the "surname name" string. A patient's
            ' rows therefore end up adjacent, which matters for the comparison of consecutive
            ' checked additions in btnEsegui_Click.
            Me.lstEsenzioniPatologia.Columns(0).ListView.Sorting =
           System.Windows.Forms.SortOrder.Ascending
            connessione.Close()
            connessioneDatiBase.Close()
            connessioniDatiBase.Close()
            lblAttendere.Text = ""
            lblAttendere.Refresh()
            esenzionepatologia = Nothing
            connessione = Nothing
            connessioneDatiBase = Nothing
            connessioniDatiBase = Nothing
            connessioneTmp = Nothing
        Catch ex As Exception
            ' Any error shows the exception, and End then terminates the application.
            MsgBox("errore" & ex.ToString)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Applies every checked row and then reloads the list. AggiungiEsenzione rows insert a new
    ''' TICKET record, and EsenzioneAssente rows set the matching record's Scadenza to yesterday.
    ''' </summary>
    Private Sub btnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsegui.Click
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()
        Try
            Dim connessione As New SqlConnection
            gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed
            connessione.ConnectionString = gConnessioneDB
            Dim connessioniDatiBase As New SqlConnection
            connessioniDatiBase.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
            Dim connessioneDB As New SqlConnection
            connessioneDB.ConnectionString = gConnessioneDB
            Dim tmp
            Dim tagP
            Dim TagCommando As String
            Dim Ticket As String
            Dim codMed As String

            connessioniDatiBase.Open()
            ' codMed is the medico value from Gruppi for the current user. It is passed through
            ' CheckApice before being placed as a literal in the INSERT.
            codMed = CheckApice(PrendiCampo("datibase.dbo.Gruppi",
                                        "medico",
                                        "CodMed='" & CodiceMedicoUtilizzatore & "'", connessioniDatiBase))
            connessioniDatiBase.Close()


            If lstEsenzioniPatologia.Items.Count > 0 Then
                Dim Esci As Boolean = True
                For i As Integer = 0 To lstEsenzioniPatologia.Items.Count - 1
                    If lstEsenzioniPatologia.Items(i).Checked = True Then

                        ' For additions, tmp(1) is the CF and tmp(2) the code. For removals,
                        ' tmp(4) is the patient Codice.
                        tmp = Split(lstEsenzioniPatologia.Items(i).Tag, "-")
                        Select Case tmp(0)
                            Case "AggiungiEsenzione"
                                ' The start date in column 4 is checked again, so future dates are
                                ' not inserted.
                                If CDate(lstEsenzioniPatologia.Items(i).SubItems(4).Text) <= Date.Today Then
                                    connessione.Open()
                                    Dim codicePaziente As String = LeggiCampo("SELECT A.Codice FROM [anagrafica pazienti] AS A WHERE A.CF=@p0 AND (((A.cessato=0 and A.trasferito=0 and A.deceduto=0) AND A.Tipologia='ASS') OR (A.Tipologia='TMP' AND CASE WHEN  ((A.DataFine IS NULL) OR (A.DataFine='') OR Right(DataFine,4)='3000' OR Right(DataFine,4)='9999') THEN '01/01/2070' ELSE SUBSTRING(A.DataFine,1,2) +  '/' + SUBSTRING(A.DataFine,3,2) +  '/' + SUBSTRING(A.DataFine,5,4) END > CONVERT(SMALLDATETIME,GETDATE())))", connessione, Trim(tmp(1)))
                                    connessione.Close()

                                    ' tagP(0) is the Tag up to its first dot, so
                                    ' "AggiungiEsenzione-X-048.01" and
                                    ' "AggiungiEsenzione-X-048.02" both give
                                    ' "AggiungiEsenzione-X-048". This is the node compared between
                                    ' rows.
                                    tagP = Split(lstEsenzioniPatologia.Items(i).Tag, ".")
                                    ' Esci starts True, so the first checked addition only stores
                                    ' its node in TagCommando, and Esci then becomes False. A
                                    ' later checked addition with the same node triggers the
                                    ' rollback, while one with a different node becomes the new
                                    ' TagCommando. Only consecutive checked additions are
                                    ' compared.
                                    If Esci = True Then
                                        TagCommando = tagP(0)
                                    End If
                                    If tagP(0) = TagCommando And Esci = False Then
                                        ' Eliminare esenzioni precedenti e segnalare l'errore
                                        connessioneDB.Open()
                                        ' esci1(2) is the shared node (e.g. "048"). The DELETE
                                        ' therefore removes the patient's TICKET rows starting
                                        ' with it, including the one inserted for the previous row
                                        ' in this run, before the list is reloaded and the method
                                        ' exits.
                                        Dim esci1 = Split(TagCommando, "-")
                                        Dim cmdDelete As New SqlCommand("DELETE FROM TICKET WHERE CODICE= @Codice AND CODESE like @CodEse + '%'", connessioneDB)
                                        cmdDelete.Parameters.AddWithValue("@Codice", codicePaziente)
                                        cmdDelete.Parameters.AddWithValue("@CodEse", esci1(2))
                                        cmdDelete.ExecuteNonQuery()
                                        connessioneDB.Close()
                                        connessione.Open()
                                        MsgBox("Attenzione: per il paziente: " & LeggiCampo("SELECT cognome + ' ' + nome FROM [anagrafica pazienti] WHERE codice=@p0",
                                                                                             connessione, tmp(1)) & " sono state selezionate esenzioni per patologia con lo stesso nodo iniziale, non è possibile proseguire l'inserimento", MsgBoxStyle.Critical)
                                        connessione.Close()
                                        Call CaricaDatiPatologia()
                                        Exit Sub

                                    End If
                                    If tagP(0) <> TagCommando And Esci = False Then
                                        TagCommando = tagP(0)
                                        Esci = True
                                    End If
                                    Esci = False
                                    Dim numero1 As Long = 0

                                    Dim connssioni As New SqlConnection
                                    connssioni.ConnectionString = gConnessioneDB
                                    connssioni.Open()
                                    ' If the PR value returned by PrendiCampo for PR ordered
                                    ' descending is positive, the new PR is MAX(PR)+1 (highest 41
                                    ' gives 42); otherwise it is 1.
                                    If PrendiCampo("TICKET", "PR", "1=1 order by pr desc", connssioni) > 0 Then
                                        numero1 = PrendiCampoNumero("TICKET", "MAX(PR)+1", "1=1", connssioni)
                                    Else
                                        numero1 = 1
                                    End If
                                    connssioni.Close()
                                    Dim connessionTmp As New SqlConnection
                                    connessionTmp.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DATIBASE"
                                    connessionTmp.Open()
                                    ' Ticket and NuovoCod are both looked up with LIKE code + '%',
                                    ' so they come from a TicketTab row starting with the code
                                    ' from the Tag.
                                    Ticket = LeggiCampo("SELECT Ticket FROM Datibase.dbo.TicketTab WHERE NuovoCod like @p0 + '%'",
                                                         connessionTmp, tmp(2))
                                    connessionTmp.Close()
                                    Dim NuovoCod As String
                                    connessionTmp.Open()
                                    NuovoCod = LeggiCampo("SELECT NuovoCod FROM Datibase.dbo.TicketTab WHERE NuovoCod like @p0 + '%'",
                                                           connessionTmp, tmp(2))
                                    connessionTmp.Close()
                                    ' Verifico se l'esenzione è per reddito
                                    connessione.Open()
                                    Dim esenzionereddito As Boolean = False
                                    ' Reddito is 'R' only when the patient has a non-expired
                                    ' exemption starting with 'E', and NULL otherwise. Apart from
                                    ' that, both inserts write the same values, including Scadenza
                                    ' 31/12/3000 and Tipo 'P'.
                                    If Val(LeggiCampo("SELECT COUNT(CODICE) FROM TICKET WHERE CODICE=@p0 AND (Scadenza > getdate() OR Scadenza is null) AND SUBSTRING(CODESE,1,1)='E'",
                                                             connessione, codicePaziente)) > 0 Then
                                        esenzionereddito = True
                                    Else
                                        esenzionereddito = False
                                    End If
                                    connessione.Close()
                                    connessioneDB.Open()
                                    If esenzionereddito = True Then
                                        ' In a custom format ":" is the culture's time separator,
                                        ' so the Replace forces colons when the culture uses dots.
                                        Dim cmdInserisci As New SqlClient.SqlCommand("INSERT INTO TICKET(PR,Codice,Patologia,Scadenza,Numero,CodEse,Time_Update,User_Update,Tipo,Reddito,DataInizio,UtenteInserimento,Note) VALUES(" & numero1 & ",@Codice,'" & CheckApice(Ticket) & "','31/12/3000',@NuovoCod,@NuovoCod,'" & Date.Now.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "',@UserUpdate,'P','R',@DataInizio,'" & codMed & "',Null)", connessioneDB)
                                        cmdInserisci.Parameters.AddWithValue("@Codice", codicePaziente)
                                        cmdInserisci.Parameters.AddWithValue("@NuovoCod", NuovoCod)
                                        cmdInserisci.Parameters.AddWithValue("@UserUpdate", CodiceMedicoUtilizzatore)
                                        cmdInserisci.Parameters.AddWithValue("@DataInizio", lstEsenzioniPatologia.Items(i).SubItems(4).Text)
                                        cmdInserisci.ExecuteNonQuery()
                                    Else
                                        Dim cmdInserisci As New SqlClient.SqlCommand("INSERT INTO TICKET(PR,Codice,Patologia,Scadenza,Numero,CodEse,Time_Update,User_Update,Tipo,Reddito,DataInizio,UtenteInserimento,Note) VALUES(" & numero1 & ",@Codice,'" & CheckApice(Ticket) & "','31/12/3000',@NuovoCod,@NuovoCod,'" & Date.Now.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "',@UserUpdate,'P',Null,@DataInizio,'" & codMed & "',Null)", connessioneDB)
                                        cmdInserisci.Parameters.AddWithValue("@Codice", codicePaziente)
                                        cmdInserisci.Parameters.AddWithValue("@NuovoCod", NuovoCod)
                                        cmdInserisci.Parameters.AddWithValue("@UserUpdate", CodiceMedicoUtilizzatore)
                                        cmdInserisci.Parameters.AddWithValue("@DataInizio", lstEsenzioniPatologia.Items(i).SubItems(4).Text)
                                        cmdInserisci.ExecuteNonQuery()
                                    End If
                                    connessioneDB.Close()
                                End If

                            Case "EsenzioneAssente"
                                Dim connParamentri As New SqlConnection
                                connParamentri.ConnectionString = gConnessioneDB
                                connParamentri.Open()
                                ' Yesterday's date is formatted by the current culture and
                                ' concatenated in. The WHERE matches the exact CodEse shown in
                                ' column 2 and the patient Codice from tmp(4), so every record
                                ' with that code for that patient is updated.
                                Dim cmdupdSp As New SqlClient.SqlCommand("UPDATE TICKET SET SCADENZA = '" & DateAdd("d", -1, Date.Today) & "', Time_Update =GETDATE() WHERE CODESE = @CodEse AND Codice =  @Codice", connParamentri)
                                cmdupdSp.Parameters.AddWithValue("@CodEse", Me.lstEsenzioniPatologia.Items(i).SubItems(2).Text)
                                cmdupdSp.Parameters.AddWithValue("@Codice", tmp(4))
                                cmdupdSp.ExecuteNonQuery()
                                connParamentri.Close()
                        End Select

                    End If
                Next
            End If

            connessione = Nothing
            connessioneDB = Nothing
            lblAttendere.Text = ""
            lblAttendere.Refresh()
            MsgBox("Operazione completata!", MsgBoxStyle.Information)
            ' Reloading shows the new state. Added exemptions now match in CercaEsenzionePatologia
            ' and drop out of the add list.
            Call CaricaDatiPatologia()
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' The list is reloaded only when the control becomes checked; unchecking leaves the current
    ''' rows in place.
    ''' </summary>
    Private Sub btnDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.CheckedChanged
        If btnDelete.Checked = True Then

            CaricaDatiPatologia()
        End If
    End Sub


    ''' <summary>
    ''' As with btnDelete, the reload happens only on becoming checked, because CaricaDatiPatologia
    ''' reads both controls to decide which rows to build.
    ''' </summary>
    Private Sub btnAggiornamento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiornamento.CheckedChanged
        If btnAggiornamento.Checked = True Then

            CaricaDatiPatologia()
        End If
    End Sub
End Class
