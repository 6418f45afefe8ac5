' Reads a patient's lifestyle and hospital admission data from the DatabaseMedico database and
' returns each as a named DataTable. Both functions pick their query by send type. "TUTTI" and
' "ARRUOLATI" return the patient's rows, "SCHEDEGI" returns the same columns with no rows, and any
' other type gives an empty table with no columns. Ricoveri then fills problem ids and ICD codes
' on each admission row by matching its diagnosis texts against the patient's problems. Rows are
' stamped with datains and id_usr_agg as they stand when the query is built, and any error shows a
' message box and returns Nothing.
Imports System.Text
Imports System.Security.Permissions
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.ServiceModel
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip


Partial Module NetMedica
    ''' <summary>
    ''' Builds the "stiledivita" table from the aVita rows whose Codice equals codiceassistito. The
    ''' code is bound as a parameter, and a Nothing code is sent as an empty string.
    ''' </summary>
    Public Function StiliDiVita(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim StileVitaDT As New DataTable
        Try
            Dim mySQLSelectCommand As System.Data.SqlClient.SqlCommand
            Dim mySQLDataAdapter As System.Data.SqlClient.SqlDataAdapter
            Dim mySQLSelectCommand3 As System.Data.SqlClient.SqlCommand
            Dim mySQLDataAdapter3 As System.Data.SqlClient.SqlDataAdapter
            Select Case TipoInvio
                Case "TUTTI", "ARRUOLATI"
                    ' Smoking is derived in SQL. For example, Fuma = 1, Smesso = '' and Sigarette
                    ' = 15 give 'Fumatore' and 'Da 11 a 20 al giorno', while Sigarette 0 or NULL
                    ' gives an empty quantity. A NULL Fuma fails the = 0 test, so it is classed as
                    ' smoker or ex-smoker. attivitafisica counts NULL as 0, so AttMotoria NULL
                    ' with Sport 2 gives 2, and style 126 gives a yyyy-mm-dd date.
                    mySQLSelectCommand = New SqlClient.SqlCommand("SELECT '' as id_stiledivita, " _
                    & "'' as id_paziente, " & _
                    " convert(char(10),anamnesi.TIME_UPDATE,126)  as datavalutazione, " & _
                    " ISNULL(Anamnesi.AttMotoria,0) + ISNULL(Anamnesi.Sport,0) as  attivitafisica, " & _
                    " CASE WHEN Anamnesi.Fuma = 0 THEN 'Non-fumatore' ELSE " & _
                    " CASE WHEN Anamnesi.Smesso IS NOT NULL and Anamnesi.Smesso <> '' THEN 'Ex-fumatore' ELSE 'Fumatore' END END as statofumatore, " & _
                    " CASE WHEN (Anamnesi.Sigarette > 0 and Anamnesi.Sigarette <= 10) THEN 'Meno di 10 al giorno'   " & _
                    " ELSE CASE WHEN (Anamnesi.Sigarette > 10 and Anamnesi.Sigarette <= 20) THEN 'Da 11 a 20 al giorno'  " & _
                    " ELSE CASE WHEN Anamnesi.Sigarette > 20 THEN 'Oltre 20 al giorno' ELSE '' END END END as quantitafumo, " & _
                    "  '' as alcool, " & _
                    " CASE WHEN Anamnesi.Alcool = 1 THEN 'Consumatore di Alcolici ' ELSE '' END + " & _
                    " CASE WHEN Anamnesi.SmessoAlc IS NOT NULL AND Anamnesi.SmessoAlc <> '' THEN ' Ha smesso: ' + Anamnesi.SmessoAlc ELSE '' END + " & _
                    " CASE WHEN Anamnesi.Vino <> 0 THEN ' Consumatore di vino ' ELSE '' END + " & _
                    " CASE WHEN Anamnesi.Liquori <> 0 THEN ' Consumatore di liquori ' ELSE '' END AS notealcool, '" & datains & "' as datains, " & _
                    " Anamnesi.Time_Update as dataup, " & _
                    "'" & id_usr_agg & "' as id_usr_agg " & _
                    " from " & DatabaseMedico & ".dbo.aVita Anamnesi " & _
                    " where Anamnesi.Codice = @codice", objConn)
                    mySQLSelectCommand.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                    mySQLDataAdapter = New SqlClient.SqlDataAdapter(mySQLSelectCommand)
                    ' Alcohol facts land only in notealcool, one phrase per set flag, so Alcool =
                    ' 1 with Vino = 1 gives 'Consumatore di Alcolici  Consumatore di vino '. The
                    ' alcool column always stays empty.
                    mySQLDataAdapter.Fill(StileVitaDT)
                Case "SCHEDEGI"
                    ' Same columns as above, but dataup comes from datains instead of Time_Update.
                    ' AND 1=2 is never true, so Fill builds the column schema with zero rows.
                    mySQLSelectCommand3 = New SqlClient.SqlCommand("SELECT '' as id_stiledivita, " _
                    & "'' as id_paziente, " & _
                    " convert(char(10),anamnesi.TIME_UPDATE,126)  as datavalutazione, " & _
                    " ISNULL(Anamnesi.AttMotoria,0) + ISNULL(Anamnesi.Sport,0) as  attivitafisica, " & _
                    " CASE WHEN Anamnesi.Fuma = 0 THEN 'Non-fumatore' ELSE " & _
                    " CASE WHEN Anamnesi.Smesso IS NOT NULL and Anamnesi.Smesso <> '' THEN 'Ex-fumatore' ELSE 'Fumatore' END END as statofumatore, " & _
                    " CASE WHEN (Anamnesi.Sigarette > 0 and Anamnesi.Sigarette <= 10) THEN 'Meno di 10 al giorno'   " & _
                    " ELSE CASE WHEN (Anamnesi.Sigarette > 10 and Anamnesi.Sigarette <= 20) THEN 'Da 11 a 20 al giorno'  " & _
                    " ELSE CASE WHEN Anamnesi.Sigarette > 20 THEN 'Oltre 20 al giorno' ELSE '' END END END as quantitafumo, " & _
                    "  '' as alcool, " & _
                    " CASE WHEN Anamnesi.Alcool = 1 THEN 'Consumatore di Alcolici ' ELSE '' END + " & _
                    " CASE WHEN Anamnesi.SmessoAlc IS NOT NULL AND Anamnesi.SmessoAlc <> '' THEN ' Ha smesso: ' + Anamnesi.SmessoAlc ELSE '' END + " & _
                    " CASE WHEN Anamnesi.Vino <> 0 THEN ' Consumatore di vino ' ELSE '' END + " & _
                    " CASE WHEN Anamnesi.Liquori <> 0 THEN ' Consumatore di liquori ' ELSE '' END AS notealcool, '" & datains & "' as datains, " & _
                    "'" & datains & "' as dataup, " & _
                    "'" & id_usr_agg & "' as id_usr_agg " & _
                    " from " & DatabaseMedico & ".dbo.aVita Anamnesi " & _
                    " where Anamnesi.Codice = @codice AND 1=2", objConn)
                    mySQLSelectCommand3.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                    mySQLDataAdapter3 = New SqlClient.SqlDataAdapter(mySQLSelectCommand3)
                    mySQLDataAdapter3.Fill(StileVitaDT)
            End Select

            ' Set even when no Case matched, in which case the table has neither columns nor rows.
            StileVitaDT.TableName = "stiledivita"
        Catch
            ' Every failure is reported in a modal message box and turns the result into Nothing,
            ' so callers must test for Nothing rather than catch an exception.
            MsgBox("Tebella Stili di Vita:" + Err.Description)
            StileVitaDT = Nothing
        End Try
        Return StileVitaDT
    End Function
    ''' <summary>
    ''' Builds the "ricovero" table from prescriptions flagged as admissions (tipopresc 'H' or
    ''' Ricovero = 1). Diagnosi maps to the admission diagnosis, Dosaggio to the discharge diagnosis
    ''' and Descrizione to the notes. The problem ids and ICD codes start empty and are filled by
    ''' the loop below.
    ''' </summary>
    Public Function Ricoveri(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim RicoveriDT As New DataTable
        Try
            Dim mySQLSelectCommand As System.Data.SqlClient.SqlCommand
            Dim mySQLDataAdapter As System.Data.SqlClient.SqlDataAdapter
            Dim mySQLSelectCommand3 As System.Data.SqlClient.SqlCommand
            Dim mySQLDataAdapter3 As System.Data.SqlClient.SqlDataAdapter
            Select Case TipoInvio
                Case "TUTTI", "ARRUOLATI"
                    mySQLSelectCommand = New SqlClient.SqlCommand("select '' as id_ricovero, " & _
                    " '' as id_problemaingresso, " & _
                    " '' as codiceICD9ingresso, " & _
                    " Presc.Diagnosi as diagnosingresso, " & _
                    " '' as nomestrutt, " & _
                    " '' as reparto, " & _
                    " convert(char(10),Presc.Data,126) as dataingresso, " & _
                    " '' as datadimissione, " & _
                    " '' as id_problemadimissione, " & _
                    " '' as codiceICD9dimiss, " & _
                    " Presc.Dosaggio as diagnosidimiss, " & _
                    " Presc.Descrizione as note, '' as id_paziente, '" & datains & "' as datains, " & _
                    " Presc.Time_Update as dataup, " & _
                    "'" & id_usr_agg & "' as id_usr_agg " & _
                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc " & _
                    " where (Presc.tipopresc = 'H' or Presc.Ricovero = 1) " & _
                    " and Presc.Codice = @codice", objConn)
                    mySQLSelectCommand.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                    mySQLDataAdapter = New SqlClient.SqlDataAdapter(mySQLSelectCommand)
                    mySQLDataAdapter.Fill(RicoveriDT)
                Case "SCHEDEGI"
                    ' As in StiliDiVita, AND 1=2 leaves the table empty with the full column set,
                    ' so the loop below runs zero times.
                    mySQLSelectCommand3 = New SqlClient.SqlCommand("select '' as id_ricovero, " & _
                    " '' as id_problemaingresso, " & _
                    " '' as codiceICD9ingresso, " & _
                    " Presc.Diagnosi as diagnosingresso, " & _
                    " '' as nomestrutt, " & _
                    " '' as reparto, " & _
                    " convert(char(10),Presc.Data,126) as dataingresso, " & _
                    " '' as datadimissione, " & _
                    " '' as id_problemadimissione, " & _
                    " '' as codiceICD9dimiss, " & _
                    " Presc.Dosaggio as diagnosidimiss, " & _
                    " Presc.Descrizione as note, '' as id_paziente, '" & datains & "' as datains, " & _
                    "'" & datains & "' as dataup, " & _
                    "'" & id_usr_agg & "' as id_usr_agg " & _
                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc " & _
                    " where (Presc.tipopresc = 'H' or Presc.Ricovero = 1) " & _
                    " and Presc.Codice = @codice AND 1=2", objConn)
                    mySQLSelectCommand3.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                    mySQLDataAdapter3 = New SqlClient.SqlDataAdapter(mySQLSelectCommand3)
                    mySQLDataAdapter3.Fill(RicoveriDT)
            End Select
            ' Rows are updated in place, with up to two lookup queries per admission.
            For Each riga As System.Data.DataRow In RicoveriDT.Rows
                ' Null cells come back as DBNull, whose ToString is empty, so rows without a
                ' diagnosis skip the lookup and keep their empty ids.
                If riga("diagnosingresso") IsNot Nothing AndAlso Not riga("diagnosingresso").ToString = "" Then
                    'cerco se la patologia indicata è un problema

                    Dim DatatableICDingresso As New DataTable
                    ' Joins the patient's Problemi to Diagnosi by code and matches the diagnosis
                    ' text, which EseguiqueryPar receives together with the query that uses
                    ' @patologia. The patient code is embedded with quotes doubled, so ab'c
                    ' becomes ab''c.
                    DatatableICDingresso = EseguiqueryPar("select MIN(Problemi.Pr) as id_problema, " & _
                        " MIN(Problemi.IDPAT) as cod_icd " & _
                        " FROM " & DatabaseMedico & ".dbo.Problemi Problemi, " & _
                        " datibase.dbo.Diagnosi Diagnosi " & _
                        " WHERE Problemi.IdPat = Diagnosi.codice " & _
                        " and Diagnosi.Diagnosi = @patologia " & _
                        " and Problemi.ID = '" & Replace(codiceassistito, "'", "''") & "'", riga("diagnosingresso").ToString, objConn)
                    ' An aggregate without GROUP BY returns exactly one row even when nothing
                    ' matches, holding DBNull, so the empty-string test is what detects no match.
                    ' The two MINs are taken independently, so with several matches the id and
                    ' code may come from different problems.
                    If Not DatatableICDingresso.Rows.Count <= 0 AndAlso Not DatatableICDingresso.Rows(0).Item(0) Is Nothing AndAlso Not DatatableICDingresso.Rows(0).Item(0).ToString = "" Then
                        riga("id_problemaingresso") = DatatableICDingresso.Rows(0).Item(0).ToString
                    End If
                    If Not DatatableICDingresso.Rows.Count <= 0 AndAlso Not DatatableICDingresso.Rows(0).Item(1) Is Nothing AndAlso Not DatatableICDingresso.Rows(0).Item(1).ToString = "" Then
                        riga("codiceICD9ingresso") = pulisciICDIX(DatatableICDingresso.Rows(0).Item(1).ToString)
                    End If
                End If
                ' Same lookup for the discharge diagnosis, writing the dimission columns.
                If riga("diagnosidimiss") IsNot Nothing AndAlso Not riga("diagnosidimiss").ToString = "" Then
                    'cerco se la patologia indicata è un problema
                    Dim DatatableICDdiagnosidimiss As DataTable = Nothing
                    DatatableICDdiagnosidimiss = EseguiqueryPar(" select MIN(Problemi.Pr) as id_problema, " & _
                        " MIN(Problemi.IDPAT) as cod_icd " & _
                        " FROM " & DatabaseMedico & ".dbo.Problemi Problemi, " & _
                        " datibase.dbo.Diagnosi Diagnosi " & _
                        " WHERE Problemi.IdPat = Diagnosi.codice " & _
                        " and Diagnosi.Diagnosi = @patologia " & _
                        " and Problemi.ID = '" & Replace(codiceassistito, "'", "''") & "'", riga("diagnosidimiss").ToString, objConn)
                    If Not DatatableICDdiagnosidimiss.Rows.Count <= 0 AndAlso Not DatatableICDdiagnosidimiss.Rows(0).Item(0) Is Nothing AndAlso Not DatatableICDdiagnosidimiss.Rows(0).Item(0).ToString = "" Then
                        riga("id_problemadimissione") = DatatableICDdiagnosidimiss.Rows(0).Item(0).ToString
                    End If
                    If Not DatatableICDdiagnosidimiss.Rows.Count <= 0 AndAlso Not DatatableICDdiagnosidimiss.Rows(0).Item(1) Is Nothing AndAlso Not DatatableICDdiagnosidimiss.Rows(0).Item(1).ToString = "" Then
                        riga("codiceICD9dimiss") = pulisciICDIX(DatatableICDdiagnosidimiss.Rows(0).Item(1).ToString)
                    End If
                End If

            Next
            RicoveriDT.TableName = "ricovero"
        Catch
            ' An error anywhere, including in a per-row lookup, discards the whole table and
            ' returns Nothing after the message box.
            MsgBox("Tebella Ricovero:" + Err.Description)
            RicoveriDT = Nothing
        End Try
        Return RicoveriDT
    End Function
End Module
