' Reads a patient's drug prescriptions and vaccinations from the doctor database named by
' DatabaseMedico and returns each as a DataTable whose columns are set by the SQL aliases, many of
' them filled with empty strings. Both functions pick their query by TipoInvio: "TUTTI" or
' "ARRUOLATI" return real rows, "SCHEDEGI" runs the same query under an always-false condition so
' only the columns come back, and any other value leaves a table with no columns. Farmaci then
' fills each prescription row with a problem id and ICD code looked up by its diagnosis text. Both
' functions copy the module-level indir values into every row as literals, and on any error they
' show a message box and return Nothing.
Imports System.Data.SqlClient

Partial Module NetMedica

#Region "Funzioni Farmaci vaccinazioni"


    ''' <summary>
    ''' Callers must handle a Nothing result, because the Catch block returns Nothing instead of
    ''' rethrowing the error.
    ''' </summary>
    Public Function Farmaci(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataTable

        ' Created before the Try so that an unmatched TipoInvio still returns an empty table,
        ' named "farmaco", with no columns and no rows.
        Dim dtFarmaci As New DataTable
        Try

            ' Or evaluates both comparisons, which is harmless here because they are plain string
            ' equality tests.
            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then


                ' The constant '' columns exist so the result has the full column set; the loop
                ' below overwrites id_patologia and codicd9prescr. Style 126 in char(10) keeps
                ' only the yyyy-mm-dd part of the date. A NULL Suggerita fails "= 0" and so yields
                ' 'A'. MotPrescr is cast to text and its first character tested: 21 gives "Si", 12
                ' or NULL gives "No". The LEFT JOIN keeps prescriptions with no Indotte row, with
                ' suggerimento NULL, and repeats a prescription once for each matching Indotte
                ' row.
                Dim sqlselectfarmci = New SqlCommand("SELECT '' as id_farmaco, '' as id_paziente, " & _
                                                              " '' as tipoplg, " & _
                                                              " '' as codplg, " & _
                                                              " '' as id_patologia,  '' as codatc,  '' as descrizmolecola, " & _
                                                              " '' as codprinatt,  '' as descrprinatt, " & _
                                                              " Presc.CodPresc as codaic, " & _
                                                              " Presc.Descrizione as descrfarm, " & _
                                                              " '' as confezione, " & _
                                                              " convert(char(10),Presc.data,126)  as dataprescr, " & _
                                                              " '' as codicd9prescr, " & _
                                                              " Presc.Diagnosi as descrdiagnosi, " & _
                                                              " CASE WHEN Presc.Suggerita = 0 THEN 'N' ELSE 'A' END as tiporicetta, " & _
                                                              " Presc.NotaAifa as noteric, " & _
                                                              " Presc.Quantità as numconf, " & _
                                                              " Presc.Classe as concedibilita, " & _
                                                              " CASE WHEN LEFT(CAST(Presc.MotPrescr as char),1) = '2' THEN 'Si' ELSE 'No' END as continuativo, " & _
                                                              " Presc.Dosaggio as posologia, " & _
                                                              " Indotte.Dottore as suggerimento, " & _
                                                              " Presc.Prezzo as costo, " & _
                                                              " Presc.Esenzione as codese, " & _
                                                              " '' as note, '" & indir.datains & "' as datains, " & _
                                                              " Presc.Time_Update as dataup, " & _
                                                              "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                                              " from " & DatabaseMedico & ".dbo. Prescrizioni Presc LEFT JOIN " & DatabaseMedico & ".dbo.Indotte Indotte ON Presc.Pr = Indotte.Pr " & _
                                                              " WHERE Presc.tipopresc in ('B','F') " & _
                                                              " AND Presc.Codice = @codice" & _
                                                              " AND Presc.Data >= @datalimite", objConn)
                ' A Nothing patient code is sent as an empty string, so the parameter always has a
                ' value.
                sqlselectfarmci.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                ' data_limite_estrazione is module-level state that sets the earliest prescription
                ' date returned; when it is Nothing, an empty string is sent instead.
                sqlselectfarmci.Parameters.AddWithValue("@datalimite", If(data_limite_estrazione, ""))

                Dim da = New SqlDataAdapter(sqlselectfarmci)
                ' Fill opens the connection if it is closed and closes it again afterwards; a
                ' connection that is already open is left open.
                da.Fill(dtFarmaci)




            ElseIf TipoInvio = "SCHEDEGI" Then


                ' This matches the query above, except that dataup takes indir.datains instead of
                ' Time_Update. The trailing "1=2" is never true, so Fill creates the same columns
                ' with zero rows and the loop below does nothing.
                Dim sqlselectfarmci = New SqlCommand("SELECT '' as id_farmaco, '' as id_paziente, " & _
                                                              " '' as tipoplg, " & _
                                                              " '' as codplg, " & _
                                                              " '' as id_patologia,  '' as codatc,  '' as descrizmolecola, " & _
                                                              " '' as codprinatt,  '' as descrprinatt, " & _
                                                              " Presc.CodPresc as codaic, " & _
                                                              " Presc.Descrizione as descrfarm, " & _
                                                              " '' as confezione, " & _
                                                              " convert(char(10),Presc.data,126)  as dataprescr, " & _
                                                              " '' as codicd9prescr, " & _
                                                              " Presc.Diagnosi as descrdiagnosi, " & _
                                                              " CASE WHEN Presc.Suggerita = 0 THEN 'N' ELSE 'A' END as tiporicetta, " & _
                                                              " Presc.NotaAifa as noteric, " & _
                                                              " Presc.Quantità as numconf, " & _
                                                              " Presc.Classe as concedibilita, " & _
                                                              " CASE WHEN LEFT(CAST(Presc.MotPrescr as char),1) = '2' THEN 'Si' ELSE 'No' END as continuativo, " & _
                                                              " Presc.Dosaggio as posologia, " & _
                                                              " Indotte.Dottore as suggerimento, " & _
                                                              " Presc.Prezzo as costo, " & _
                                                              " Presc.Esenzione as codese, " & _
                                                              " '' as note, '" & indir.datains & "' as datains, " & _
                                                              "'" & indir.datains & "' as dataup, " & _
                                                              "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                                              " from " & DatabaseMedico & ".dbo. Prescrizioni Presc LEFT JOIN " & DatabaseMedico & ".dbo.Indotte Indotte ON Presc.Pr = Indotte.Pr " & _
                                                              " WHERE Presc.tipopresc in ('B','F') " & _
                                                              " AND Presc.Codice = @codice" & _
                                                              " AND Presc.Data >= @datalimite AND 1=2", objConn)
                sqlselectfarmci.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                sqlselectfarmci.Parameters.AddWithValue("@datalimite", If(data_limite_estrazione, ""))

                Dim da = New SqlDataAdapter(sqlselectfarmci)
                da.Fill(dtFarmaci)

            End If


            ' For each prescription, the diagnosis text is matched against the shared Diagnosi
            ' table to find the patient's problem entry.
            For Each rowfa As DataRow In dtFarmaci.Rows
                If rowfa("descrdiagnosi") IsNot Nothing Then
                    ' A NULL diagnosis comes back as DBNull, which is not Nothing but whose
                    ' ToString is "", so this second test is the one that skips NULL and empty
                    ' diagnoses.
                    If rowfa("descrdiagnosi").ToString <> "" Then

                        Dim dtdxfarm As DataTable = Nothing
                        ' MIN with no GROUP BY always returns exactly one row, with NULLs when
                        ' nothing matches. Each MIN is computed on its own, so id_problema and
                        ' cod_icd need not come from the same Problemi row.
                        Dim sqlselectdx = New SqlCommand(" select MIN(Problemi.Pr) as id_problema, " & _
                                                          " MIN(Problemi.IDPAT) as cod_icd " & _
                                                          " FROM " & DatabaseMedico & ".dbo.Problemi Problemi, " & _
                                                          " datibase.dbo.Diagnosi Diagnosi " & _
                                                          " WHERE Problemi.IdPat = Diagnosi.codice " & _
                                                          " and Diagnosi.Diagnosi = @patologia " & _
                                                          " and Problemi.ID = @codice", objConn)
                        ' The diagnosis must match Diagnosi.Diagnosi exactly, as the database
                        ' collation compares it, or no problem is found.
                        sqlselectdx.Parameters.AddWithValue("@patologia", rowfa("descrdiagnosi").ToString)
                        sqlselectdx.Parameters.AddWithValue("@codice", If(codiceassistito, ""))
                        dtdxfarm = New DataTable
                        Dim dadx = New SqlDataAdapter(sqlselectdx)
                        dadx.Fill(dtdxfarm)
                        ' Because of the aggregate, this test is always true; the "no match" case
                        ' is handled by the inner checks, since NULL becomes DBNull and ToString
                        ' gives "".
                        If dtdxfarm.Rows.Count > 0 Then
                            If dtdxfarm.Rows(0).Item(0) IsNot Nothing Then
                                ' With no match, id_patologia keeps the '' it got from the query.
                                If dtdxfarm.Rows(0).Item(0).ToString <> "" Then
                                    rowfa("id_patologia") = dtdxfarm.Rows(0).Item(0).ToString
                                End If
                            End If
                            If dtdxfarm.Rows(0).Item(1) IsNot Nothing Then
                                If dtdxfarm.Rows(0).Item(1).ToString <> "" Then
                                    ' The code is passed through pulisciICDIX before it is stored;
                                    ' this column also stays '' when no code was found.
                                    rowfa("codicd9prescr") = pulisciICDIX(dtdxfarm.Rows(0).Item(1).ToString)
                                End If
                            End If
                        End If

                    End If
                End If
            Next

            ' The name is set only on success; the Catch path returns Nothing instead.
            dtFarmaci.TableName = "farmaco"

        Catch
            ' The message goes to the UI and the error is not rethrown, so a failure in either
            ' query or in any per-row lookup discards the whole table.
            MsgBox("Tebella Farmaci:" + Err.Description)
            dtFarmaci = Nothing
        End Try



        Return dtFarmaci

    End Function
#End Region


    ''' <summary>
    ''' This has the same contract as Farmaci: the query depends on TipoInvio, an unmatched value
    ''' gives an empty table with no columns, and any error gives Nothing after a message box.
    ''' </summary>
    Public Function Vaccinazioni(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataTable

        Dim dtvacc As New DataTable

        Try


            ' Unlike Farmaci, there is no date limit here, so every vaccination recorded for the
            ' patient code is returned.
            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then

                ' Both dates are cut to yyyy-mm-dd by style 126 in char(10). A NULL Richiamo stays
                ' NULL in datarichiamo.
                Dim sqlselectvacc = New SqlCommand("SELECT '' as id_vaccinazione, '' as id_paziente, " & _
                                                    " convert(char(10),Dataultima,126) as  datavacc, " & _
                                                    " '' as codvaccino, " & _
                                                    " Vaccinazione as descvaccino, " & _
                                                    " '' as minsanvaccino, " & _
                                                    " '' as validita, " & _
                                                    " convert(char(10),Richiamo,126) as datarichiamo, " & _
                                                    " '' as progressivo, " & _
                                                    " Motivo as note, '" & indir.datains & "' as data_ins, " & _
                                                    " Time_Update as data_agg, " & _
                                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                                    " from " & DatabaseMedico & ".dbo.Vaccinazioni " & _
                                                    " WHERE Codice = @codice", objConn)
                ' A Nothing code becomes an empty string, which the WHERE clause then compares
                ' against Codice.
                sqlselectvacc.Parameters.AddWithValue("@codice", If(codiceassistito, ""))

                Dim da = New SqlDataAdapter(sqlselectvacc)
                da.Fill(dtvacc)

            ElseIf TipoInvio = "SCHEDEGI" Then

                ' This is the query above with an always-false "1=2", so the caller gets the
                ' vaccination columns with no rows.
                Dim sqlselectvacc = New SqlCommand("SELECT '' as id_vaccinazione, '' as id_paziente, " & _
                                                        " convert(char(10),Dataultima,126) as  datavacc, " & _
                                                        " '' as codvaccino, " & _
                                                        " Vaccinazione as descvaccino, " & _
                                                        " '' as minsanvaccino, " & _
                                                        " '' as validita, " & _
                                                        " convert(char(10),Richiamo,126) as datarichiamo, " & _
                                                        " '' as progressivo, " & _
                                                        " Motivo as note, '" & indir.datains & "' as data_ins, " & _
                                                        " Time_Update as data_agg, " & _
                                                        "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                                        " from " & DatabaseMedico & ".dbo.Vaccinazioni " & _
                                                        " WHERE Codice = @codice AND 1=2", objConn)
                sqlselectvacc.Parameters.AddWithValue("@codice", If(codiceassistito, ""))

                Dim da = New SqlDataAdapter(sqlselectvacc)
                da.Fill(dtvacc)

            End If


            ' The table is named only when no exception occurred.
            dtvacc.TableName = "vaccinazione"

        Catch
            ' Any SQL or connection error is reported here and turned into a Nothing result.
            MsgBox("Tebella Vaccinazioni:" + Err.Description)
            dtvacc = Nothing
        End Try


        ' The result is either a named table, possibly empty, or Nothing after an error.
        Return dtvacc
    End Function

End Module
