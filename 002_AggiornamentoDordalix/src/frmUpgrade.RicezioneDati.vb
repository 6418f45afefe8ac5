Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.Web.Services


Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks the server for the current doctor's group data, then, unless the shared Errore field is
    ''' "KO", rewrites that doctor's INVIO and RICEVI rows in datibase.dbo.Invii with one date and
    ''' calls DataUltimoKloud on the still-open connection. On "KO" it reports failure and clears
    ''' Errore so a later call starts clear; any exception is logged and shown, and End stops the
    ''' application.
    ''' </summary>
    Private Sub RiceviDatidalServer(ByVal DataAggRicevi As Date, ByVal RiceviStep As Boolean, ByVal Passo As Integer, ByVal NumeroPassi As Integer)
        Dim CommandoTemp As New SqlCommand
        Dim Commando As New SqlCommand
        Dim Risposta As String
        Dim sqlconntemp As SqlConnection
        Dim DataAggKloud As String
        Try
            Me.Cursor = Cursors.WaitCursor
            Risposta = AggiornaMediciGruppodalServer(indir.CodiceMedico, DataAggRicevi.ToString, RiceviStep, Passo, NumeroPassi)
            ' Success is judged from the shared Errore field, not from Risposta.
            If Not Errore = "KO" Then
                sqlconntemp = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                sqlconntemp.Open()
                CommandoTemp.Connection = sqlconntemp
                ' A CommandTimeout of 0 lets the statements run with no time limit.
                CommandoTemp.CommandTimeout = 0
                ' DateDiff in years compares calendar years only. For example, DataAggRicevi
                ' 15/06/2020 with today in 2023 gives 2023 - 2022 = 1, so the date becomes
                ' 15/06/2022; DataAggRicevi in 2022 gives 2023 - 2024 = -1, so the server date is
                ' used instead.
                If DateDiff(DateInterval.Year, DateAdd(DateInterval.Year, 2, DataAggRicevi), Now.Date) >= 0 Then
                    ' The shifted Date is turned into text in the current culture's format, and
                    ' the first 10 characters keep only the date part, e.g. "15/06/2022 00:00:00"
                    ' becomes "15/06/2022".
                    DataAggKloud = Mid(DateAdd(DateInterval.Year, 2, DataAggRicevi), 1, 10)
                Else
                    DataAggKloud = Mid(DataServer, 1, 10)
                End If
                ' Deleting all of this doctor's rows first means the two inserts below replace
                ' them instead of adding to them; quotes in the code are doubled because the SQL
                ' is built as text.
                CommandoTemp.CommandText = "DELETE datibase.dbo.invii WHERE CodMed = '" & Replace(indir.CodiceMedico, "'", "''") & "'"
                CommandoTemp.ExecuteNonQuery()
                ' CONVERT parses the culture-formatted text with the server's own date settings,
                ' so the day/month order of DataAggKloud has to agree with them.
                CommandoTemp.CommandText = "INSERT INTO DATIBASE.DBO.[Invii] (DATA,CODMED,TIPO) VALUES (CONVERT(DATETIME,'" & DataAggKloud & "'),'" & Replace(indir.CodiceMedico, "'", "''") & "','INVIO')"
                CommandoTemp.ExecuteNonQuery()
                CommandoTemp.CommandText = "INSERT INTO DATIBASE.DBO.[Invii] (DATA,CODMED,TIPO) VALUES (CONVERT(DATETIME,'" & DataAggKloud & "'),'" & Replace(indir.CodiceMedico, "'", "''") & "','RICEVI')"
                CommandoTemp.ExecuteNonQuery()
                ' DataUltimoKloud receives the open connection, so it must run before the Close
                ' below.
                DataUltimoKloud(sqlconntemp)
                sqlconntemp.Close()

                Me.Cursor = Cursors.Default
            Else
                Me.Cursor = Cursors.Default
                lblStat.Text = "Ricezione dati non riuscita!"
                Application.DoEvents()
                Errore = ""
            End If
        Catch ex As Exception
            MsgBox(indir.InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Downloads one patient's data for the doctor CodiceMedicoAFT, decompresses it into a DataSet
    ''' and, when more than one table comes back, loads each non-empty table that controllaTabella
    ''' does not exclude for "GRUPPO" into the database DB plus that code. A single returned table
    ''' carries a server message instead of data.
    ''' </summary>
    Private Sub RiceviDatidalServerAFT(ByVal ValoreAFT As String, ByVal CodicePazienteAFT As String, ByVal CodiceMedicoAFT As String, ByVal CodiceMedicoTitolareAFT As String, ByVal DataScaricoAFT As Date)
        Dim DatiScaricati As Byte()
        Dim DatiDS As DataSet
        ' Declared as Object, so the members set and called on it below are resolved late, at run
        ' time.
        Dim client As Object = New ProgressClient
        Me.Cursor = Cursors.WaitCursor
        lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
        PBScarico.Value() = 0
        Application.DoEvents()

        Dim vers As Integer
        Dim sqltemp As SqlConnection
        sqltemp = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & CodiceMedicoAFT & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
        sqltemp.Open()
        ' The version read here is sent to the server and also passed to CommitDati, where 1 means
        ' a full replace of each table and a higher value means a merge by primary key.
        vers = indir.PrendiCampo("VERSION", "NUMERO", "1=1", sqltemp)
        sqltemp.Close()
        client.Progress = PBScarico
        client.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)
        client.Timeout = -1
        Dim stringakrypt = indir.Crypt("*" & CodiceMedicoTitolareAFT & "_ValnoLor_" & Today.ToString("ddMMyyyy"), "<CRYPT_KEY>")
        Try
            ' If this call throws, the cursor is restored, the error is shown and End stops the
            ' program, so DatiScaricati is always assigned past this point.
            DatiScaricati = client.AggMediciAFT(vers, DataScaricoAFT, CodiceMedicoTitolareAFT, CodiceMedicoAFT, ValoreAFT, stringakrypt, CodicePazienteAFT)

        Catch
            Me.Cursor = Cursors.Default
            MsgBox(Err.Description)
            End
        End Try
        lblStat.Text = "Scarico dati terminato. Decompressione dei dati in corso. Non interrompere."
        Application.DoEvents()
        DatiDS = dsDeCompress(DatiScaricati)
        lblStat.Text = "Elaborazione dati...Attendere: l'operazione impiega alcuni minuti, non interrompere"
        Application.DoEvents()
        ' More than one table means data to load; otherwise the first cell of the first table is
        ' read as a message below.
        If DatiDS.Tables.Count > 1 Then
            Dim tmpTabella As DataTable
            Dim sconnt As SqlConnection
            PBScarico.Value = 0
            PBScarico.Maximum = DatiDS.Tables.Count
            Application.DoEvents()


            For Each tmpTabella In DatiDS.Tables
                PBScarico.Increment(1)
                Application.DoEvents()
                If Not indir.controllaTabella(tmpTabella.TableName, "GRUPPO") Then
                    If tmpTabella.Rows.Count > 0 Then
                        lblStat.Text = "Aggiornamento Dati Paziente: " & CodicePazienteAFT & " - Tabella:" & tmpTabella.TableName & " in corso..."
                        Application.DoEvents()
                        ' A new connection is opened for each table because the #table created by
                        ' InserisciDatiTemp exists only in that connection's session. CommitDati
                        ' must therefore run on the same open connection, and closing the
                        ' connection discards the temp table before the next table starts.
                        sconnt = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & CodiceMedicoAFT & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                        sconnt.Open()
                        ' Order matters: InserisciDatiTemp creates and fills the #table that
                        ' CommitDati then reads.
                        InserisciDatiTemp(tmpTabella, vers, sconnt)
                        CommitDati(tmpTabella, vers, sconnt)
                        sconnt.Close()

                    End If
                End If
            Next
            PBScarico.Maximum = 100
            PBScarico.Value = 0

            lblStat.Text = "Aggiornamento completato!"
            Application.DoEvents()


        Else

            ' When the program was started without command-line arguments, the server message is
            ' shown and Errore is set to "KO"; when it has arguments, End stops the program with
            ' no message.
            If My.Application.CommandLineArgs.Count = 0 Then
                Errore = "KO"
                lblStat.Text = DatiDS.Tables(0).Rows(0).Item(0).ToString
                MsgBox(DatiDS.Tables(0).Rows(0).Item(0).ToString)

                PBScarico.Maximum = 100
                PBScarico.Value = 0
                Application.DoEvents()
            Else

                End
            End If

        End If
        sqlconn.Close()
        DatiDS = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns True when ANAGRAFICA PAZIENTI in the current doctor's database holds at least one
    ''' row with the given Codice and Tipologia whose Residenza and Indirizzo are both non-empty.
    ''' </summary>
    Private Function MsControlloIndirizzoPaziente(ByVal Codice As String, ByVal Tipologia As String) As Boolean
        Dim sql As SqlConnection

        Try

            sql = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
            sql.Open()
            MsControlloIndirizzoPaziente = False
            ' Val turns the count text into a number, so "0" gives False and "2" gives True. A
            ' NULL Residenza or Indirizzo fails the <>'' test, so that row is not counted.
            If Val(PrendiCampo("[ANAGRAFICA PAZIENTI]", "count(*)", "Codice='" & Replace(Codice, "'", "''") & "' AND Tipologia='" & Replace(Tipologia, "'", "''") & "' AND Residenza<>'' and Indirizzo<>''", sql)) > 0 Then
                MsControlloIndirizzoPaziente = True
            Else
                MsControlloIndirizzoPaziente = False
            End If
            sql.Close()
            sql = Nothing

        Catch ex As Exception
            MsgBox(indir.InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Function

    Private Sub MsDeletePaziente(ByVal Codice As String)
        Dim sql As SqlConnection
        Dim intiterator As Integer
        Dim dataTableTabelle As DataTable

        sql = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
        sql.Open()

        dataTableTabelle = sql.GetSchema("Tables")
        For intiterator = 0 To dataTableTabelle.Rows.Count - 1
            MsgBox(dataTableTabelle.Rows(intiterator)("TABLE_NAME").ToString)
        Next

        sql.Close()
    End Sub

    Private Sub MsDeletePrivacy(ByVal tabella As DataTable, ByVal CodiceMedico As String)
        Dim DR As DataRow
        Dim cmd As New SqlCommand
        Dim sqltemp As SqlConnection
        sqltemp = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
        sqltemp.Open()
        cmd.Connection = sqltemp
        cmd.CommandTimeout = 0
        For Each DR In tabella.Rows
            MsDeletePaziente(DR(0).ToString)

        Next

        sqltemp.Close()
        sqltemp = Nothing

    End Sub

    ''' <summary>
    ''' Each row of tabella holds a table name, a WHERE condition, a server timestamp and a user.
    ''' The record is deleted only when the server timestamp is newer than the local one, e.g.
    ''' server 10/05 against local 01/05 deletes, and 01/05 against 10/05 does nothing.
    ''' </summary>
    Private Sub MsDeleteDaServer(ByVal tabella As DataTable, ByVal CodiceMedico As String)
        'verifiche: prende la data-> se la data di update è minore ma ce ne è una superiore, allora elimina

        Try
            Dim DR As DataRow
            Dim cmd As New SqlCommand
            Dim sqltemp As SqlConnection
            Dim result As String
            sqltemp = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
            sqltemp.Open()
            cmd.Connection = sqltemp
            cmd.CommandTimeout = 0

            For Each DR In tabella.Rows
                ' A non-empty TIME_UPDATE from MSDelete means the key was deleted before; in that
                ' case the deletion is repeated and the entry's time refreshed, but only if the
                ' server time is newer.
                If Not PrendiCampo("MSDelete", "TIME_UPDATE", "TABELLA='" & DR(0).ToString.Replace("'", "''") & "' AND CHIAVE = '" & DR(1).ToString.Replace("'", "''") & "'", sqltemp) = "" Then
                    If Convert.ToDateTime(DR(2)) > Convert.ToDateTime(PrendiCampo("MSDelete", "TIME_UPDATE", "TABELLA='" & DR(0).ToString.Replace("'", "''") & "' AND CHIAVE = '" & DR(1).ToString.Replace("'", "''") & "'", sqltemp)) Then
                        ' DR(1) is used as the whole WHERE clause here and also as the CHIAVE text
                        ' in MSDelete, so the same text names the record in both places.
                        cmd.CommandText = "DELETE DB" & CodiceMedico & ".DBO.[" & DR(0).ToString & "] WHERE " & DR(1).ToString
                        cmd.ExecuteNonQuery()
                        cmd.CommandText = "UPDATE DB" & CodiceMedico & ".DBO.[MSDELETE] SET TIME_UPDATE = getdate() WHERE TABELLA='" & DR(0).ToString.Replace("'", "''") & "' AND CHIAVE = '" & DR(1).ToString.Replace("'", "''") & "'"
                        cmd.ExecuteNonQuery()
                    End If
                Else
                    ' With no MSDelete entry, the record's own TIME_UPDATE is read; if that lookup
                    ' gives an empty result, the row is left alone.
                    result = PrendiCampo("DB" & CodiceMedico & ".DBO.[" & DR(0).ToString & "]", "TIME_UPDATE", DR(1).ToString, sqltemp)
                    If Not result = "" Then
                        If Convert.ToDateTime(DR(2)) > Convert.ToDateTime(result) Then
                            cmd.CommandText = "DELETE DB" & CodiceMedico & ".DBO.[" & DR(0).ToString & "] WHERE " & DR(1).ToString
                            cmd.ExecuteNonQuery()

                            cmd.CommandText = "INSERT INTO DB" & CodiceMedico & ".DBO.[MSDELETE] (TABELLA,CHIAVE,TIME_UPDATE,USER_UPDATE) VALUES ('" & DR(0).ToString.Replace("'", "''") & "','" & DR(1).ToString.Replace("'", "''") & "',getdate(),'" & DR(3).ToString.Replace("'", "''") & "')"
                            cmd.ExecuteNonQuery()
                        End If
                    End If
                End If

            Next
            sqltemp.Close()
        Catch ex As Exception
            MsgBox(indir.InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Moves the rows staged in #table into the real table on the same connection. With version 1
    ''' the real table is emptied first; with a higher version only the rows whose primary key
    ''' matches a staged row are deleted, so those are replaced and all other rows are kept.
    ''' </summary>
    Private Sub CommitDati(ByVal tabella As DataTable, ByVal NumeroVersione As Integer, ByVal connessione As SqlConnection)
        'qui commita i dati nella DB iniziale con quelli PRESENTI nella tabella TEMP 
        Dim CampiKey As String
        Dim Commando As New SqlCommand
        Dim NumeroSeparatori As Integer
        Dim chiavi() As DataColumn
        NumeroSeparatori = 0
        CampiKey = ""
        Commando.Connection = connessione
        Commando.CommandTimeout = 0

        'Metto tutti i campi tipo = src.[Id] AND
        'costruisco il filtro 
        If NumeroVersione > 1 Then
            'mi serve capire il numero di chiavi per sapere se inserire o no l'and
            chiavi = tabella.PrimaryKey
            ' For example, keys Id and Cod on table Farmaci build "[Farmaci].Id=src.Id AND
            ' [Farmaci].Cod=src.Cod". Caption falls back to the column name when no caption is
            ' set.
            For NumeroSeparatori = 0 To chiavi.Length - 1
                If CampiKey <> "" Then CampiKey &= " AND "
                CampiKey &= "[" & tabella.TableName & "]." & chiavi(NumeroSeparatori).Caption & "=src." & chiavi(NumeroSeparatori).Caption
            Next

            'qui fa la DELETE dalla tabella di origine
            Commando.CommandTimeout = 0
            ' This uses T-SQL's DELETE ... FROM join form. If the DataTable has no primary key,
            ' CampiKey stays empty, the statement cannot run, and the catch logs the error and
            ' ends the program.
            Commando.CommandText = "DELETE [" & tabella.TableName & "] FROM [#" & tabella.TableName & "] as src  where " & CampiKey
            Try
                Commando.ExecuteNonQuery()
                CampiKey = ""
            Catch ex As Exception
                MsgBox(indir.InserisciLog(tabella.TableName & " - " & ex.Message), MsgBoxStyle.Critical)
                End
            End Try
        End If


        ' This step must stay in step with InserisciDatiTemp, which adds the two extra columns
        ' under the same datibase test.
        If connessione.Database = "datibase" Then
            Try
                Commando = New SqlCommand
                Commando.CommandTimeout = 0
                Commando.Connection = connessione
                Commando.CommandText = "DELETE FROM [#" & tabella.TableName & "] where recordcancellato=1"
                Commando.ExecuteNonQuery()
                ' The extra columns are dropped so that the positional INSERT ... SELECT * below
                ' matches the real table's column count and order.
                Commando.CommandText = "ALTER TABLE [#" & tabella.TableName & "] DROP COLUMN recordcancellato"
                Commando.ExecuteNonQuery()
                Commando.CommandText = "ALTER TABLE [#" & tabella.TableName & "] DROP COLUMN versionerecord"
                Commando.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(indir.InserisciLog(tabella.TableName & " - " & ex.Message), MsgBoxStyle.Critical)
                End
            End Try
        End If

        'qui fa la delete globale per azzerare le tabelle prima del commit (Solo sulla 1)
        If NumeroVersione = 1 Then
            Commando.CommandTimeout = 0
            Commando.CommandText = "DELETE FROM [" & tabella.TableName & "]"
            Commando.ExecuteNonQuery()
        End If


        Commando.CommandTimeout = 0
        ' SELECT * is matched by column position, so #table must have exactly the real table's
        ' columns in the same order.
        Commando.CommandText = "INSERT INTO [" & tabella.TableName & "] SELECT * FROM [#" & tabella.TableName & "]"
        Try
            Commando.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(indir.InserisciLog(tabella.TableName & " - " & ex.Message), MsgBoxStyle.Critical)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Creates an empty #table with the real table's columns, adds VersioneRecord and
    ''' RecordCancellato when the connection is on datibase, and bulk-copies the DataTable into it.
    ''' Calling it twice for one table name on a still-open connection fails, because that #table
    ''' already exists.
    ''' </summary>
    Private Sub InserisciDatiTemp(ByVal tabella As DataTable, ByVal NumeroVersione As Integer, ByVal connessione As SqlConnection)
        Dim bulkCopy As SqlBulkCopy
        Dim Commando As SqlCommand

        'va installata le prima volta una tabella temp nella DB in base al DataTable 
        'va predisposta la riga per l'inserimento in Bulk 

        Try
            Commando = New SqlCommand
            Commando.CommandTimeout = 0
            ' WHERE 1=2 is never true, so SELECT INTO copies only the column structure.
            Commando.CommandText = "SELECT * INTO [#" & tabella.TableName & "] FROM [" & tabella.TableName & "] WHERE 1=2"
            Commando.Connection = connessione
            Commando.ExecuteNonQuery()

            If connessione.Database = "datibase" Then
                Commando = New SqlCommand

                Commando.CommandText = "alter table [#" & tabella.TableName & "] add VersioneRecord int"
                Commando.Connection = connessione
                Commando.ExecuteNonQuery()
                Commando.CommandText = "alter table [#" & tabella.TableName & "] add RecordCancellato bit"
                Commando.ExecuteNonQuery()

            End If

            bulkCopy = New SqlBulkCopy(connessione)
            bulkCopy.BulkCopyTimeout = 0
            bulkCopy.DestinationTableName = "[#" & tabella.TableName & "]"
            ' With no column mappings, SqlBulkCopy matches columns by position, so the DataTable's
            ' column order must match #table, including the two columns added at the end for
            ' datibase.
            bulkCopy.WriteToServer(tabella)

            bulkCopy.Close()
        Catch ex As Exception
            MsgBox(indir.InserisciLog(tabella.TableName & " - " & ex.Message), MsgBoxStyle.Critical)
            End
        End Try

    End Sub


End Class
