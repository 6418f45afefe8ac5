' Extracts one patient's data from a per-doctor SQL Server database, plus the shared datibase
' lookup tables, into DataTables named for the sections of an export. Each public function takes
' the patient code, a send type and a connection, runs one parameterised SELECT, fixes up some
' values in memory, and returns the table. It returns Nothing if anything throws. All queries
' share one parameter set built by ImpostaParametriEsportazione, which reads the doctor's details
' from indir and the extraction cutoff from data_limite_estrazione. DatabaseMedico, indir and
' data_limite_estrazione must therefore be set before any of these functions is called. The send
' type decides which rows are wanted: "TUTTI" and "ARRUOLATI" read real rows, while "SCHEDEGI"
' yields empty tables for contacts and allergies.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.SqlClient

Partial Module NetMedica

    ''' <summary>
    ''' Name of the doctor's database, used as the prefix of every FROM and JOIN. It is concatenated
    ''' into the SQL text rather than passed as a parameter, so it must hold a plain database name
    ''' or the statement will not parse.
    ''' </summary>
    Public DatabaseMedico As Object
    ''' <summary>
    ''' Cutoff compared with the visit date in Contatti. It is sent as text, so SQL Server converts
    ''' it when comparing against visita.data. A value that cannot be converted makes Contatti fail
    ''' and return Nothing.
    ''' </summary>
    Public data_limite_estrazione As String


    ' ###################################################################################################################################
#Region "Funzioni Esportazione"

    ''' <summary>
    ''' Turns every parameter value into a string and maps Nothing to an empty string. Without this,
    ''' SqlClient would not send a parameter whose value is Nothing, and the query would fail
    ''' because that parameter is missing.
    ''' </summary>
    Private Function ValoreParametroEsportazione(ByVal valore As Object) As String
        If valore Is Nothing Then
            Return ""
        End If
        Return CStr(valore)
    End Function

    ''' <summary>
    ''' Adds the same ten parameters to every command, whether or not its SQL uses them, so all
    ''' queries can share one helper. Every value is sent as a string, including dates such as
    ''' datains, and SQL Server converts them where a column needs another type.
    ''' </summary>
    Private Sub ImpostaParametriEsportazione(ByVal sqlComando As SqlClient.SqlCommand, ByVal codiceassistito As String)
        With sqlComando.Parameters
            .AddWithValue("@codiceassistito", ValoreParametroEsportazione(codiceassistito))
            .AddWithValue("@cfmedico", ValoreParametroEsportazione(indir.CF))
            .AddWithValue("@keycartella", ValoreParametroEsportazione(indir.keycartella))
            .AddWithValue("@versionecartella", ValoreParametroEsportazione(indir.versionecartella))
            .AddWithValue("@datains", ValoreParametroEsportazione(indir.datains))
            .AddWithValue("@id_usr_agg", ValoreParametroEsportazione(indir.id_usr_agg))
            .AddWithValue("@nome_medico", ValoreParametroEsportazione(indir.nome_medico))
            .AddWithValue("@cognome_medico", ValoreParametroEsportazione(indir.cognome_medico))
            .AddWithValue("@professione_medico", ValoreParametroEsportazione(indir.professione_medico))
            .AddWithValue("@data_limite_estrazione", ValoreParametroEsportazione(data_limite_estrazione))
        End With
    End Sub


    ''' <summary>
    ''' Builds the single "anagrafica" row for the patient. The SELECT emits fixed column names;
    ''' fields with no source are filled with empty literals. LEFT JOINs keep the patient row even
    ''' when there is no address, blood group or municipality match. TipoInvio is accepted but does
    ''' not change this query.
    ''' </summary>
    Public Function Anagrafica(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim tabellaAnagrafica As DataTable
        tabellaAnagrafica = New DataTable
        Try

            Dim sqlComando As SqlClient.SqlCommand

            ' Style 126 with char(10) keeps only the yyyy-mm-dd part of the date. privacy is 2
            ' when both Liberatoria and PrivacyAssociato are 1, 1 when only Liberatoria is 1, and
            ' 0 otherwise. ssn is 'S' only for Tipologia 'ASS'. The doctor fields come straight
            ' from the parameters, so every row repeats the same values.
            sqlComando = New SqlClient.SqlCommand("SELECT '' as id_paziente, " & _
                                                                " anag.CF as cfpaziente," & _
                                                                " @cfmedico as cfmedico, " & _
                                                                " anag.Cognome as cognome, " & _
                                                                " anag.Nome as nome, " & _
                                                                " anag.Sesso as sesso, " & _
                                                                " convert(char(10),anag.DataNascita,126) as datanascita, " & _
                                                                " '' as istatcomune_na, " & _
                                                                " anag.LuogoNascita as descricomune_na, " & _
                                                                " '' as nazionalita_na, " & _
                                                                " '' as tipologia, " & _
                                                                " anag.Tessera as codregassistito, " & _
                                                                " anag.Indirizzo as indirizzo, " & _
                                                                " anag.CAP as cap_re, " & _
                                                                " comuni.Comune as comune_re, " & _
                                                                " '' as frazione_re, " & _
                                                                " anag.Tel as telefono,  " & _
                                                                " dom.DomicilioCognome as ref_cogn, " & _
                                                                " dom.DomicilioNome as ref_nom, " & _
                                                                " '' as ref_tel, " & _
                                                                " comuni.descrizioneprovincia as sigla_res,  " & _
                                                                " anag.DistrettoP as distretto_cod,  " & _
                                                                " '' as distretto_des, " & _
                                                                " sang.Gruppo as gruppo_san, " & _
                                                                " '' as rh,  " & _
                                                                " '' as sottogruppo_san,  " & _
                                                                " dom.DomicilioEmailUno as email,  " & _
                                                                " '' as profess_istat,  " & _
                                                                " anag.professione as professione,  " & _
                                                                " anag.StatoCivile as statocivile,  " & _
                                                                " anag.Istruzione  as titolo_studio,  " & _
                                                                " CASE WHEN anag.Tipologia = 'ASS' THEN 'S' ELSE 'N' END as ssn,  " & _
                                                                " CASE WHEN anag.Deceduto = 1 THEN anag.DataFine else '' END as datadecesso,  " & _
                                                                " anag.causadecesso as decessoICD9,  " & _
                                                                " '' as codicistologico_dec,  " & _
                                                                " '' as descr_decess,  " & _
                                                                " anag.note as note,  " & _
                                                                " CASE WHEN anag.Liberatoria = 1 and anag.PrivacyAssociato = 1 THEN 2   " & _
                                                                " ELSE CASE WHEN anag.Liberatoria = 1 THEN 1 ELSE 0 END END as privacy, " & _
                                                                " CASE WHEN anag.EspiantoOrgani = 1THEN 1 ELSE 0 END as donatore, " & _
                                                                " CASE WHEN anag.AccanimentoTerapeutico = 1 THEN 1 ELSE 0 END as accanimento,  " & _
                                                                " comuni.codISTATregione as codreg_ass, " & _
                                                                " anag.ASLA as codasl_ass,  " & _
                                                                " anag.codice as codcartext, " & _
                                                                "@keycartella as keycartella, " & _
                                                                "@versionecartella as versionecartella, " & _
                                                                "@datains as datains, " & _
                                                                " anag.Time_Update as dataup, " & _
                                                                "@id_usr_agg as id_usr_agg, " & _
                                                                "@nome_medico as nome_medico, " & _
                                                                "@cognome_medico as cognome_medico, " & _
                                                                "@professione_medico as professione_medico " & _
                                                                " from " & DatabaseMedico & ".dbo.[Anagrafica Pazienti] anag LEFT JOIN " & _
                                                                DatabaseMedico & ".dbo.DomicilioPazienti dom  on " & _
                                                                " anag.codice = dom.DomicilioCodice LEFT JOIN  " & _
                                                                DatabaseMedico & ".dbo.GS sang on " & _
                                                                " anag.codice = sang.codice LEFT JOIN " & _
                                                                " datibase.dbo.Diagnosi dia " & _
                                                                " on anag.causadecesso = dia.Codice LEFT JOIN " & _
                                                                " datibase.dbo.[Codice fiscale] comuni ON " & _
                                                                " anag.Residenza = comuni.codiceISTAT " & _
                                                                " where anag.codice = @codiceassistito", _
                                                                objConn)
            ' Must run before Fill; the SELECT references @cfmedico, @keycartella and the other
            ' parameters, and would fail without them.
            ImpostaParametriEsportazione(sqlComando, codiceassistito)

            ' Fill opens the connection itself if it is closed and restores its previous state
            ' afterwards, so the caller may pass the connection open or closed.
            Dim tabellaAnagrafica_da As New SqlClient.SqlDataAdapter(sqlComando)
            tabellaAnagrafica_da.Fill(tabellaAnagrafica)

            ' Post-processing runs on the filled rows in memory; the database itself is not
            ' changed.
            For Each riga As DataRow In tabellaAnagrafica.Rows

                ' A NULL column comes back as DBNull, whose ToString is empty, so the empty-string
                ' test is what actually skips missing values here.
                If Not (riga("gruppo_san") Is Nothing) AndAlso _
                riga("gruppo_san").ToString <> "" Then
                    ' Splits the sign off the stored group. For example, "AB-" gives rh "-" and
                    ' gruppo_san "AB", while "A+" gives rh "+" and gruppo_san "A". A value with no
                    ' "+" also gets rh "-", because only "+" is tested.
                    riga("rh") = If(riga("gruppo_san").ToString.Contains("+"), "+", "-")
                    riga("gruppo_san") = riga("gruppo_san").ToString.Replace("+", "").Replace("-", "")
                End If


                ' datadecesso is DataFine only when Deceduto = 1, otherwise an empty string, so
                ' conversion is attempted only for deceased patients with a date.
                If Not (riga("datadecesso") Is Nothing) AndAlso _
                riga("datadecesso").ToString <> "" Then
                    riga("datadecesso") = convertiData(riga("datadecesso").ToString)
                End If

                ' The cause-of-death code is passed through pulisciICDIX before export; an empty
                ' code is left as it is.
                If Not (riga("decessoICD9") Is Nothing) AndAlso _
                riga("decessoICD9").ToString <> "" Then
                    riga("decessoICD9") = pulisciICDIX(riga("decessoICD9").ToString)
                End If

            Next

            ' The table name labels the section in the export, so it must not change.
            tabellaAnagrafica.TableName = "anagrafica"
        Catch
            ' Any failure, whether in the connection, the SQL or the post-processing, is swallowed
            ' without a message and reported to the caller only as Nothing.
            tabellaAnagrafica = Nothing
        End Try
        Return tabellaAnagrafica
    End Function

    ''' <summary>
    ''' Produces the "periodoassistenza" row: the start and end of the patient's care and the reason
    ''' it ended. The dates are converted in memory after the fill, in the same way as the death
    ''' date in Anagrafica.
    ''' </summary>
    Public Function PeriodoAssistenza(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim tabellaPeriodoAssistenza As DataTable
        tabellaPeriodoAssistenza = New DataTable
        Try

            Dim sqlComando As SqlClient.SqlCommand

            ' causarevoca is chosen by the first rule that matches. Deceduto = 1 gives 'D'
            ' whatever the other fields say. Otherwise Cessato 1 to 7 maps to 'A', 'C', 'E', 'I',
            ' 'M', 'O' and 'R'. Then Trasferito = 1 gives 'T'. Then any non-empty DataFine gives
            ' 'R', and anything else gives an empty string. For example, Deceduto 0, Cessato 0 and
            ' Trasferito 1 give 'T'; Deceduto 1 with Cessato 3 gives 'D'.
            sqlComando = New SqlClient.SqlCommand("SELECT '' as id_periodoassistenza, " & _
                                                                "'' as id_paziente, " & _
                                                                "@codiceassistito as id_utente, " & _
                                                                " anag.DataInizio as datascelta, " & _
                                                                " anag.DataFine as datarevoca, " & _
                                                                " CASE WHEN anag.Deceduto = 1 THEN 'D' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 1 THEN 'A' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 2 THEN 'C' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 3 THEN 'E' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 4 THEN 'I' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 5 THEN 'M' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 6 THEN 'O' " & _
                                                                " ELSE CASE WHEN anag.Cessato = 7 THEN 'R' " & _
                                                                " ELSE CASE WHEN anag.Trasferito = 1 THEN 'T' " & _
                                                                " ELSE CASE WHEN (anag.DataFine is not null and anag.DataFine <> '') THEN 'R' ELSE '' " & _
                                                                " END END END END END END END END END END as causarevoca, " & _
                                                                "@datains as datains, " & _
                                                                " anag.Time_Update as dataup, " & _
                                                                "@id_usr_agg as id_usr_agg " & _
                                                                " from " & _
                                                                DatabaseMedico & ".dbo.[Anagrafica Pazienti] anag  " & _
                                                                " WHERE anag.Codice = @codiceassistito", _
                                                                objConn)
            ' Only @codiceassistito, @datains and @id_usr_agg are used here; the other parameters
            ' are added but ignored by the server.
            ImpostaParametriEsportazione(sqlComando, codiceassistito)

            Dim tabellaPeriodoAssistenza_da As New SqlClient.SqlDataAdapter(sqlComando)
            tabellaPeriodoAssistenza_da.Fill(tabellaPeriodoAssistenza)

            ' Both dates are read raw, not converted with style 126 as in the other queries, and
            ' are reformatted here with convertiData only when present.
            For Each riga As DataRow In tabellaPeriodoAssistenza.Rows

                If Not (riga("datascelta") Is Nothing) AndAlso _
                riga("datascelta").ToString <> "" Then
                    riga("datascelta") = convertiData(riga("datascelta").ToString)
                End If

                If Not (riga("datarevoca") Is Nothing) AndAlso _
                riga("datarevoca").ToString <> "" Then
                    riga("datarevoca") = convertiData(riga("datarevoca").ToString)
                End If

            Next

            tabellaPeriodoAssistenza.TableName = "periodoassistenza"
        Catch
            ' Unlike Anagrafica, a failure here shows a message box before returning Nothing, so
            ' it blocks until the user dismisses it.
            MsgBox("Tebella Periodo Assistenza:" & Err.Description)
            tabellaPeriodoAssistenza = Nothing
        End Try
        Return tabellaPeriodoAssistenza
    End Function

    ''' <summary>
    ''' Returns the patient's visits as the "contatto" table. Which query runs depends on TipoInvio.
    ''' Any value other than "TUTTI", "ARRUOLATI" or "SCHEDEGI" runs no query and returns an empty
    ''' table with no columns, still named "contatto".
    ''' </summary>
    Public Function Contatti(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim tabellaContatto As DataTable
        tabellaContatto = New DataTable
        Try

            Dim sqlComando As SqlClient.SqlCommand
            Dim tabellaContatto_da As SqlClient.SqlDataAdapter

            ' For "TUTTI" and "ARRUOLATI", only visits on or after data_limite_estrazione are
            ' read. The visit type maps 'EO' to 'A' and 'ADI' to 'D'; every other type becomes
            ' 'E'.
            If (TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI") Then
                sqlComando = New SqlClient.SqlCommand("SELECT '' as id_contatto, '' as id_paziente, " & _
                                                                " CASE WHEN visita.Tipo = 'EO' THEN 'A' ELSE CASE WHEN visita.tipo = 'ADI' THEN 'D' ELSE 'E' END END as tipo, " & _
                                                                " '' as cod_icd9, " & _
                                                                " '' as descr_probl, " & _
                                                                " convert(char(10),visita.Data,126) as data_contatto, " & _
                                                                " '' as risoluzione, " & _
                                                                "visita.Descr as note, " & _
                                                                "'' as id_patologia, " & _
                                                                "@datains as datains, " & _
                                                                " visita.Time_Update as dataup, " & _
                                                                    "@id_usr_agg as id_usr_agg " & _
                                                                " from " & _
                                                                DatabaseMedico & ".dbo.VGenerale visita" & _
                                                                " where visita.Codice = @codiceassistito and visita.data >= @data_limite_estrazione", _
                                                                objConn)
                ImpostaParametriEsportazione(sqlComando, codiceassistito)

                tabellaContatto_da = New SqlClient.SqlDataAdapter(sqlComando)
                tabellaContatto_da.Fill(tabellaContatto)


            ElseIf (TipoInvio = "SCHEDEGI") Then
                Dim sqlComando_gi As SqlClient.SqlCommand
                Dim tabellaContatto_gi_da As SqlClient.SqlDataAdapter

                ' "AND 1=2" makes the WHERE clause always false, so no rows come back. Fill still
                ' builds the full column schema from the result, so the caller gets an empty table
                ' shaped like the one the other branch returns.
                sqlComando_gi = New SqlClient.SqlCommand("SELECT '' as id_contatto, '' as id_paziente, " & _
                                                                " CASE WHEN visita.Tipo = 'EO' THEN 'A' ELSE CASE WHEN visita.tipo = 'ADI' THEN 'D' ELSE 'E' END END as tipo, " & _
                                                                " '' as cod_icd9, " & _
                                                                " '' as descr_probl, " & _
                                                                " convert(char(10),visita.Data,126) as data_contatto, " & _
                                                                " '' as risoluzione, " & _
                                                                "visita.Descr as note, " & _
                                                                "'' as id_patologia, " & _
                                                                "@datains as datains, " & _
                                                                "@datains as dataup, " & _
                                                                "@id_usr_agg as id_usr_agg " & _
                                                                " from " & _
                                                                DatabaseMedico & ".dbo.VGenerale visita" & _
                                                                " where visita.Codice = @codiceassistito" & _
                                                                " AND 1=2", _
                                                                objConn)
                ImpostaParametriEsportazione(sqlComando_gi, codiceassistito)


                tabellaContatto_gi_da = New SqlClient.SqlDataAdapter(sqlComando_gi)
                tabellaContatto_gi_da.Fill(tabellaContatto)
            End If
            ' The name is set in both branches and in the fall-through case, so even a table with
            ' no rows or no columns is labelled "contatto".
            tabellaContatto.TableName = "contatto"
        Catch
            ' Errors are swallowed without a message, as in Anagrafica.
            tabellaContatto = Nothing
        End Try
        Return tabellaContatto
    End Function

    ''' <summary>
    ''' Returns the patient's exemptions as the "esenzione" table. The same query runs for all three
    ''' known send types. Any other TipoInvio returns an empty table with no columns.
    ''' </summary>
    Public Function Esenzioni(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim tabellaEsenzioni As DataTable
        tabellaEsenzioni = New DataTable
        Try

            Dim sqlComando As SqlClient.SqlCommand
            Dim tabellaEsenzioni_da As SqlClient.SqlDataAdapter

            If (TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Or TipoInvio = "SCHEDEGI") Then
                ' datastart is taken from the row's last update time and datastop from its expiry,
                ' both cut to yyyy-mm-dd. dataup repeats @datains instead of a column from the
                ' table.
                sqlComando = New SqlClient.SqlCommand("SELECT '' as id_esenzione, '' as id_paziente, " & _
                                                                " esenzione.CodEse as codese, " & _
                                                                " esenzione.Patologia as desc_ese, " & _
                                                                " esenzione.numero as cod_ese_reg, " & _
                                                                " '' as diagnosi, " & _
                                                                " convert(char(10),esenzione.TIME_UPDATE,126) as datastart, " & _
                                                                " convert(char(10),esenzione.Scadenza,126) as datastop, " & _
                                                                " '' as note, " & _
                                                                " '' as codICD9probl, " & _
                                                                " '' as id_patologia, " & _
                                                                "@datains as datains, " & _
                                                                "@datains as dataup, " & _
                                                                "@id_usr_agg as id_usr_agg " & _
                                                                " from " & _
                                                                DatabaseMedico & ".dbo.Ticket esenzione " & _
                                                                " where esenzione.Codice = @codiceassistito", _
                                                                objConn)
                ImpostaParametriEsportazione(sqlComando, codiceassistito)

                tabellaEsenzioni_da = New SqlClient.SqlDataAdapter(sqlComando)
                tabellaEsenzioni_da.Fill(tabellaEsenzioni)
            End If
            tabellaEsenzioni.TableName = "esenzione"
        Catch
            ' As in PeriodoAssistenza, a failure shows a blocking message before returning
            ' Nothing.
            MsgBox("Tebella Esenzioni:" & Err.Description)
            tabellaEsenzioni = Nothing
        End Try

        Return tabellaEsenzioni
    End Function

    ''' <summary>
    ''' Returns drug allergies as the "allergia" table. It follows the same send-type scheme as
    ''' Contatti: real rows for "TUTTI" and "ARRUOLATI", and an empty table with the same columns
    ''' for "SCHEDEGI".
    ''' </summary>
    Public Function AllergieIntolleranze(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim tabellaAllergia As DataTable
        tabellaAllergia = New DataTable
        Try

            Dim sqlComando As SqlClient.SqlCommand
            Dim tabellaAllergia_da As SqlClient.SqlDataAdapter

            If (TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI") Then
                ' The note field is built from three text fields. Each is cast to varchar(200), so
                ' anything past 200 characters is cut. Each is prefixed with its label only when
                ' it is neither null nor empty, and the parts are joined with no separator. For
                ' example, Avvertenze "x" and Varie "y" give "Avvertenze: xVarie: y". The LEFT
                ' JOIN keeps allergies whose drug code has no active-ingredient match, and those
                ' rows get null princ_att and desc_princ_att.
                sqlComando = New SqlClient.SqlCommand("SELECT '' as id_allergia, '' as id_paziente, " & _
                                                                " '' as codatc, " & _
                                                                " '' as descr_molecola, " & _
                                                                " '' as farm_scat, " & _
                                                                " '' as descr_farmaco, " & _
                                                                " Principi.CodPatt as princ_att, " & _
                                                                " Principi.DescPatt as desc_princ_att, " & _
                                                                " 'A' as evento, " & _
                                                                " convert(char(10),Allergie.TIME_UPDATE,126)  as data_ril, " & _
                                                                " CASE WHEN Allergie.Avvertenze is not null and CAST(Allergie.Avvertenze as varchar(200)) <> '' THEN 'Avvertenze: ' + CAST(Allergie.Avvertenze as varchar(200)) ELSE '' END + " & _
                                                                " CASE WHEN Allergie.Immunologiche is not null and CAST(Allergie.Immunologiche as varchar(200)) <> '' THEN 'Immunologiche: ' + CAST(Allergie.Immunologiche as varchar(200)) ELSE '' END + " & _
                                                                " CASE WHEN Allergie.Varie is not null and CAST(Allergie.Varie as varchar(200)) <> '' THEN 'Varie: ' + CAST(Allergie.Varie as varchar(200)) ELSE '' END as note, " & _
                                                                "@datains as datains, " & _
                                                                " Allergie.Time_Update as dataup, " & _
                                                                "@id_usr_agg as id_usr_agg " & _
                                                                " from " & _
                                                                DatabaseMedico & ".dbo.AllergieFarm Allergie LEFT JOIN " & _
                                                                " datibase.dbo.FarmPAttivo Principi " & _
                                                                " on Allergie.CodiceFarmaco = Principi.CodPatt " & _
                                                                " where Allergie.Codice = @codiceassistito", _
                                                                objConn)
                ImpostaParametriEsportazione(sqlComando, codiceassistito)

                tabellaAllergia_da = New SqlClient.SqlDataAdapter(sqlComando)
                tabellaAllergia_da.Fill(tabellaAllergia)
            ElseIf (TipoInvio = "SCHEDEGI") Then
                Dim sqlComando_gi As SqlClient.SqlCommand
                Dim tabellaAllergia_gi_da As SqlClient.SqlDataAdapter

                ' Same columns as the query above, except that dataup comes from @datains. "AND
                ' 1=2" returns the schema with no rows.
                sqlComando_gi = New SqlClient.SqlCommand("SELECT '' as id_allergia, '' as id_paziente, " & _
                                                                " '' as codatc, " & _
                                                                " '' as descr_molecola, " & _
                                                                " '' as farm_scat, " & _
                                                                " '' as descr_farmaco, " & _
                                                                " Principi.CodPatt as princ_att, " & _
                                                                " Principi.DescPatt as desc_princ_att, " & _
                                                                " 'A' as evento, " & _
                                                                " convert(char(10),Allergie.TIME_UPDATE,126)  as data_ril, " & _
                                                                " CASE WHEN Allergie.Avvertenze is not null and CAST(Allergie.Avvertenze as varchar(200)) <> '' THEN 'Avvertenze: ' + CAST(Allergie.Avvertenze as varchar(200)) ELSE '' END + " & _
                                                                " CASE WHEN Allergie.Immunologiche is not null and CAST(Allergie.Immunologiche as varchar(200)) <> '' THEN 'Immunologiche: ' + CAST(Allergie.Immunologiche as varchar(200)) ELSE '' END + " & _
                                                                " CASE WHEN Allergie.Varie is not null and CAST(Allergie.Varie as varchar(200)) <> '' THEN 'Varie: ' + CAST(Allergie.Varie as varchar(200)) ELSE '' END as note, " & _
                                                                "@datains as datains, " & _
                                                                "@datains as dataup, " & _
                                                                "@id_usr_agg as id_usr_agg " & _
                                                                " from " & _
                                                                DatabaseMedico & ".dbo.AllergieFarm Allergie LEFT JOIN " & _
                                                                " datibase.dbo.FarmPAttivo Principi " & _
                                                                " on Allergie.CodiceFarmaco = Principi.CodPatt " & _
                                                                " where Allergie.Codice = @codiceassistito" & _
                                                                " AND 1=2", _
                                                                objConn)
                ImpostaParametriEsportazione(sqlComando_gi, codiceassistito)


                tabellaAllergia_gi_da = New SqlClient.SqlDataAdapter(sqlComando_gi)
                tabellaAllergia_gi_da.Fill(tabellaAllergia)
            End If

            ' Set after either branch, so an unrecognised TipoInvio still returns an empty table
            ' named "allergia".
            tabellaAllergia.TableName = "allergia"
        Catch
            ' Failures return Nothing without a message, as in Contatti.
            tabellaAllergia = Nothing
        End Try

        Return tabellaAllergia
    End Function

#End Region

End Module
