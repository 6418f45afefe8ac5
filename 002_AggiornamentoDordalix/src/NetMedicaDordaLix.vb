' Builds DataTables of one patient's clinical data: problems, family history and a schedule of
' plans and devices. Each reader runs a parameterized SqlCommand on the caller's SqlConnection and
' fills a DataTable that is then renamed for its section. The three query-based readers pick their
' query from TipoInvio: TUTTI and ARRUOLATI read everything, and SCHEDEGI reads a narrower set or
' an empty one. They fill literal columns from the module values datains and id_usr_agg, and take
' table locations from DatabaseMedico. ICD-9 codes are shortened by pulisciICDIX after filling,
' and the readers return Nothing on failure instead of throwing.
Imports System.Data.SqlClient

Partial Module NetMedica

#Region "Database medico"

#Region "ANAMNESI"
#Region "PATOLOGIE/ANCORA APERTE - CESSATE"
    '******************* PATOLOGIE/ANCORA APERTE - CESSATE ***********************
    Public Function Patologie(ByVal codiceassistito As String, _
                            ByVal TipoInvio As String, _
                                  ByVal objConn As SqlConnection) As DataTable

        ' Returns the patient's problems as the table "patologia". TUTTI and ARRUOLATI run the
        ' first query, SCHEDEGI the second. Any other TipoInvio runs no query and returns an empty, named
        ' table with no columns. On error it shows a message box and returns Nothing, so callers
        ' must test for Nothing.
        Dim dtb_Ps As New DataTable

        Try

            Dim sqlCmd_Ps As SqlCommand
            Dim sqlDad_Ps As SqlDataAdapter

            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then
                ' The comma join with the WHERE keeps only problems whose IdPat matches a Diagnosi
                ' code, so a problem with an unmatched code is left out. convert(char(10), date,
                ' 126) keeps only the date part of the ISO 8601 form, so 2015-03-07T10:20:00
                ' becomes 2015-03-07, and a NULL DataFine stays NULL. datains and dataup both
                ' receive the same @datains value. DatabaseMedico is concatenated into the text
                ' because SQL Server does not accept a database name as a parameter.
                sqlCmd_Ps = New SqlCommand("SELECT " _
                                            & "'' as id_paziente, " _
                                            & " Problemi.Pr as id_patologia, " _
                                            & " Diagnosi.Codice as icd9_problema, " _
                                            & " Diagnosi.Diagnosi as descr_problema, " _
                                            & " convert(char(10),Problemi.DataInizio,126) as data_apertura, " _
                                            & " convert(char(10),Problemi.DataFine,126) as data_chiusura, " _
                                            & " '' as risoluzione, " _
                                            & " CAST(Problemi.Nota as varchar(200)) as note," _
                                            & " @datains as datains, " _
                                            & "@datains as dataup, " _
                                            & "@id_usr_agg as id_usr_agg " _
                                            & " from " & DatabaseMedico & ".dbo.Problemi Problemi, " _
                                            & " datibase.dbo.Diagnosi Diagnosi  " _
                                            & " where Problemi.IdPat = Diagnosi.codice " _
                                            & " and Problemi.ID = @codiceassistito", objConn)
                ' If(x, "") sends an empty string in place of Nothing. A parameter whose value is
                ' Nothing is not sent at all, and the query would then fail because an expected
                ' parameter is missing.
                sqlCmd_Ps.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                sqlCmd_Ps.Parameters.AddWithValue("@datains", If(datains, ""))
                sqlCmd_Ps.Parameters.AddWithValue("@id_usr_agg", If(id_usr_agg, ""))

                sqlDad_Ps = New SqlDataAdapter(sqlCmd_Ps)
                sqlDad_Ps.Fill(dtb_Ps)

            ElseIf TipoInvio = "SCHEDEGI" Then

                Dim sqlCmd_Ps02 As SqlCommand
                Dim sqlDad_Ps02 As SqlDataAdapter

                ' This is the same query as the one above, with LEFT(Problemi.IdPat, 3) = '250'
                ' added. Only problems whose code starts with those three characters are kept:
                ' 250.01 is kept and 401.9 is dropped.
                sqlCmd_Ps02 = New SqlCommand("SELECT " _
                                            & "'' as id_paziente, " _
                                            & " Problemi.Pr as id_patologia, " _
                                            & " Diagnosi.Codice as icd9_problema, " _
                                            & " Diagnosi.Diagnosi as descr_problema, " _
                                            & " convert(char(10),Problemi.DataInizio,126) as data_apertura, " _
                                            & " convert(char(10),Problemi.DataFine,126) as data_chiusura, " _
                                            & " '' as risoluzione, " _
                                            & " CAST(Problemi.Nota as varchar(200)) as note," _
                                            & " @datains as datains, " _
                                            & "@datains as dataup, " _
                                            & "@id_usr_agg as id_usr_agg " _
                                            & " from " & DatabaseMedico & ".dbo.Problemi Problemi, " _
                                            & " datibase.dbo.Diagnosi Diagnosi  " _
                                            & " where Problemi.IdPat = Diagnosi.codice " _
                                            & " and Problemi.ID = @codiceassistito" _
                                            & " AND LEFT(Problemi.IdPat, 3) = '250'", objConn)
                sqlCmd_Ps02.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                sqlCmd_Ps02.Parameters.AddWithValue("@datains", If(datains, ""))
                sqlCmd_Ps02.Parameters.AddWithValue("@id_usr_agg", If(id_usr_agg, ""))

                sqlDad_Ps02 = New SqlDataAdapter(sqlCmd_Ps02)
                sqlDad_Ps02.Fill(dtb_Ps)

            End If

            ' Fill writes DBNull for an empty column, and DBNull.ToString() returns "". The test
            ' therefore skips both null codes and empty codes, so those cells are left as they are
            ' and only real codes are shortened in place.
            For Each row1 As DataRow In dtb_Ps.Rows
                If row1("icd9_problema") IsNot Nothing AndAlso row1("icd9_problema").ToString() <> "" Then
                    row1("icd9_problema") = pulisciICDIX(row1("icd9_problema").ToString())
                End If
            Next

            ' The name is set after Fill, so the table is named the same whichever branch ran. It
            ' stays nameless only when an exception skips this line.
            dtb_Ps.TableName = "patologia"

        Catch ex As Exception
            MsgBox("Tebella Problemi:" & Err.Description)
            dtb_Ps = Nothing
        End Try

        Return dtb_Ps

    End Function
#End Region

#Region "DIARIO CLINICO PROBLEMA"
    '******************* DIARIO CLINICO PROBLEMA ********************************
    Public Function DiarioClinicoProblema(ByVal codiceassistito As String, _
                                          ByVal objConn As SqlConnection) As DataTable

        ' DiarioClinicoProblema returns Nothing for every input, because the named table is
        ' replaced before the Return. Callers must treat Nothing as the result for this section.
        Dim dtb_PatD As New DataTable

        dtb_PatD.TableName = "DiarioClinicoProblema"

        dtb_PatD = Nothing

        Return dtb_PatD

    End Function
#End Region

#Region "ANAMNESI FAMILIARE"
    '******************* ANAMNESI FAMILIARE ********************************
    '** OK ***
    '1) gradoparentela DEVE essere P, M, F, C - nel dubbio lf = 'C'
    Public Function AnamnesiFamiliare(ByVal codiceassistito As String, _
                                  ByVal TipoInvio As String, _
                                  ByVal objConn As SqlConnection) As DataTable

        ' The result is a table named "anamnesifamiliare". Any other TipoInvio gives an empty
        ' named table with no columns. Unlike Patologie, the Catch shows no message, so a failure
        ' only shows up as Nothing.
        Dim dtb_PatFam As New DataTable

        Try

            Dim sqlCmd_PatFam As SqlCommand
            Dim sqlDad_PatFam As SqlDataAdapter

            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then
                ' The nested CASE compares GradoParentela text exactly: 'Padre' gives P, 'Madre'
                ' gives M, 'Fratello/Sorella' gives F, and anything else, NULL included, gives C.
                ' note joins Nota, cut to 200 characters, with the year text: Nota "controlli" and
                ' Data "1998" give "controlli Dall'anno: 1998". The doubled quote escapes the
                ' apostrophe inside the SQL literal. Here dataup comes from TabPat.Time_Update,
                ' not from @datains.
                sqlCmd_PatFam = New SqlCommand("SELECT " _
                                            & "'' as id_anamnesifamiliare, " _
                                            & "'' as id_paziente, " _
                                            & " convert(char(10),TabPat.TIME_UPDATE,126) as data_anamnesi, " _
                                            & " CASE WHEN TabPat.GradoParentela = 'Padre' THEN 'P' " _
                                            & " ELSE CASE WHEN TabPat.GradoParentela = 'Madre' THEN 'M' " _
                                            & " ELSE CASE WHEN TabPat.GradoParentela = 'Fratello/Sorella' THEN 'F' " _
                                            & " ELSE 'C' END END END as grado_parentela, " _
                                            & " '' " _
                                            & " as id_patologia, " _
                                            & " TabPat.Pat as cod_icd9, " _
                                            & " Diagnosi.Diagnosi as descr_prob, " _
                                            & " CASE WHEN TabPat.Nota IS NOT NULL and CAST(TabPat.Nota as varchar) <> '' THEN CAST(TabPat.Nota as varchar(200)) ELSE '' END + " _
                                            & " CASE WHEN TabPat.Data IS NOT NULL and TabPat.Data <> '' THEN ' Dall''anno: ' + TabPat.Data ELSE '' END as note," _
                                            & " @datains as datains, " _
                                            & " TabPat.Time_Update as dataup, " _
                                            & "@id_usr_agg as id_usr_agg " _
                                            & " from " & DatabaseMedico & ".dbo.TabPat TabPat, " _
                                            & " datibase.dbo.Diagnosi Diagnosi " _
                                            & " where TabPat.Pat = Diagnosi.codice " _
                                            & " and TabPat.Codice = @codiceassistito", objConn)
                sqlCmd_PatFam.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                sqlCmd_PatFam.Parameters.AddWithValue("@datains", If(datains, ""))
                sqlCmd_PatFam.Parameters.AddWithValue("@id_usr_agg", If(id_usr_agg, ""))

                sqlDad_PatFam = New SqlDataAdapter(sqlCmd_PatFam)
                sqlDad_PatFam.Fill(dtb_PatFam)

            ElseIf TipoInvio = "SCHEDEGI" Then

                'perchè le schede DIABETE le lavoro separate e le ho già estratte dal calcolo dei pazienti
                '** e per il momento li escludo 
                Dim sqlCmd_PatFam02 As SqlCommand
                Dim sqlDad_PatFam02 As SqlDataAdapter

                ' AND 1=2 is false for every row, so Fill adds the result's columns but no rows.
                ' The table keeps the same schema as the TUTTI branch and holds no family history.
                sqlCmd_PatFam02 = New SqlCommand("SELECT " _
                                            & "'' as id_anamnesifamiliare, " _
                                            & "'' as id_paziente, " _
                                            & " convert(char(10),TabPat.TIME_UPDATE,126) as data_anamnesi, " _
                                            & " CASE WHEN TabPat.GradoParentela = 'Padre' THEN 'P' " _
                                            & " ELSE CASE WHEN TabPat.GradoParentela = 'Madre' THEN 'M' " _
                                            & " ELSE CASE WHEN TabPat.GradoParentela = 'Fratello/Sorella' THEN 'F' " _
                                            & " ELSE 'C' END END END as grado_parentela, " _
                                            & " '' " _
                                            & " as id_patologia, " _
                                            & " TabPat.Pat as cod_icd9, " _
                                            & " Diagnosi.Diagnosi as descr_prob, " _
                                            & " CASE WHEN TabPat.Nota IS NOT NULL and CAST(TabPat.Nota as varchar) <> '' THEN CAST(TabPat.Nota as varchar(200)) ELSE '' END + " _
                                            & " CASE WHEN TabPat.Data IS NOT NULL and TabPat.Data <> '' THEN ' Dall''anno: ' + TabPat.Data ELSE '' END as note," _
                                            & " @datains as datains, " _
                                            & " TabPat.Time_Update as dataup, " _
                                            & "@id_usr_agg as id_usr_agg " _
                                            & " from " & DatabaseMedico & ".dbo.TabPat TabPat, " _
                                            & " datibase.dbo.Diagnosi Diagnosi " _
                                            & " where TabPat.Pat = Diagnosi.codice " _
                                            & " and TabPat.Codice = @codiceassistito" _
                                            & " AND 1=2", objConn)
                sqlCmd_PatFam02.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                sqlCmd_PatFam02.Parameters.AddWithValue("@datains", If(datains, ""))
                sqlCmd_PatFam02.Parameters.AddWithValue("@id_usr_agg", If(id_usr_agg, ""))

                sqlDad_PatFam02 = New SqlDataAdapter(sqlCmd_PatFam02)
                sqlDad_PatFam02.Fill(dtb_PatFam)

            End If

            ' The same null-and-empty guard as in Patologie applies here to cod_icd9. On the
            ' SCHEDEGI branch there are no rows, so the loop does nothing.
            For Each row1 As DataRow In dtb_PatFam.Rows
                If row1("cod_icd9") IsNot Nothing AndAlso row1("cod_icd9").ToString() <> "" Then
                    row1("cod_icd9") = pulisciICDIX(row1("cod_icd9").ToString())
                End If
            Next


            dtb_PatFam.TableName = "anamnesifamiliare"

        Catch ex As Exception
            dtb_PatFam = Nothing
        End Try

        Return dtb_PatFam

    End Function

#End Region
#End Region

#Region "SCADENZIARIO"
    '*****************************************************************
    'Scadenziario
    '** OK ***
    Public Function Scadenziario(ByVal codiceassistito As String, _
                             ByVal TipoInvio As String, _
                                ByVal objConn As SqlConnection) As DataTable

        ' The result is a table named "scadenziario". An unknown TipoInvio gives an empty named
        ' table with no columns. No code in this table is passed to pulisciICDIX, and errors show
        ' a message box and return Nothing.
        Dim dtb_Scad As New DataTable

        Try

            Dim sqlDad_Scad As SqlDataAdapter
            Dim sqlCmd_Scad As SqlCommand

            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then
                ' Two sources are merged by UNION, and each row is tagged 'P'. In the first half,
                ' RegistroASL rows give codaic from CodFarm and a note from Protocollo and Ente:
                ' Protocollo "A12" with an empty Ente gives "Protocollo: A12". In the second half,
                ' PiaTer is joined to PiaTerDett on Pr = PianoPr, giving one row per detail line.
                ' Its note is DescPresidio plus quantity and need: "strisce" with QuantMax 50
                ' gives "strisce Quantità: 50". UNION drops rows that are identical in every
                ' column, and both halves must match in column order and compatible types.
                sqlCmd_Scad = New SqlCommand("SELECT " _
                                            & "'' as id_paziente, " _
                                            & " '' as id_scadenziario, " _
                                            & " convert(char(10),PIANO.DataInizio,126) as data_inizio, " _
                                            & " convert(char(10),PIANO.DataFine,126) as data_fine, " _
                                            & " 'P' as tipo_scadenziario, " _
                                            & " PIANO.CodFarm as codaic, " _
                                            & " CASE WHEN PIANO.Protocollo IS NOT NULL and PIANO.Protocollo <> '' THEN 'Protocollo: ' + PIANO.Protocollo ELSE '' END + " _
                                            & " CASE WHEN PIANO.Ente IS NOT NULL and PIANO.Ente <> '' THEN ' Ente: ' + PIANO.Ente ELSE '' END  as note," _
                                            & " @datains as datains, " _
                                            & " PIANO.Time_Update as dataup, " _
                                            & "@id_usr_agg as id_usr_agg " _
                                            & " from " & DatabaseMedico & ".dbo.RegistroASL PIANO " _
                                            & " WHERE PIANO.Codice = @codiceassistito " _
                                            & " UNION " _
                                            & "SELECT '' as id_paziente, " _
                                            & " '' as id_scadenziario, " _
                                            & " convert(char(10),PIANO.Data,126) as data_inizio, " _
                                            & " convert(char(10),PIANO.DataScadenza,126) as data_fine, " _
                                            & " 'P' as tipo_scadenziario, " _
                                            & " '' as codaic, " _
                                            & " DETT.DescPresidio + " _
                                            & " CASE WHEN DETT.QuantMax is not null and DETT.QuantMax <> 0 THEN ' Quantità: ' + CAST(DETT.QuantMax as varchar) ELSE '' END + " _
                                            & " CASE WHEN DETT.Fabbisogno is not null and DETT.Fabbisogno <> '' THEN ' Fabbisogno: ' + DETT.Fabbisogno ELSE '' END as note, " _
                                            & "@datains as datains, " _
                                            & " PIANO.Time_Update as dataup, " _
                                            & "@id_usr_agg as id_usr_agg " _
                                            & " from " & DatabaseMedico & ".dbo. PiaTer PIANO, " & DatabaseMedico & ".dbo.PiaTerDett DETT " _
                                            & " WHERE PIANO.Pr = DETT.PianoPr " _
                                            & " AND PIANO.ID = @codiceassistito", objConn)
                ' All three parameters are used in both halves of the UNION, so each one is bound
                ' once and read twice.
                sqlCmd_Scad.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                sqlCmd_Scad.Parameters.AddWithValue("@datains", If(datains, ""))
                sqlCmd_Scad.Parameters.AddWithValue("@id_usr_agg", If(id_usr_agg, ""))

                sqlDad_Scad = New SqlDataAdapter(sqlCmd_Scad)
                sqlDad_Scad.Fill(dtb_Scad)

            ElseIf TipoInvio = "SCHEDEGI" Then

                'perchè le schede DIABETE le lavoro separate e le ho già estratte dal calcolo dei pazienti
                '** e per il momento li escludo 
                Dim sqlDad_Scad02 As SqlDataAdapter
                Dim sqlCmd_Scad02 As SqlCommand

                ' Each half of this copy ends in AND 1=2, so the UNION returns no rows but still
                ' gives the columns of the TUTTI query.
                sqlCmd_Scad02 = New SqlCommand("SELECT " _
                                           & "'' as id_paziente, " _
                                           & " '' as id_scadenziario, " _
                                           & " convert(char(10),PIANO.DataInizio,126) as data_inizio, " _
                                           & " convert(char(10),PIANO.DataFine,126) as data_fine, " _
                                           & " 'P' as tipo_scadenziario, " _
                                           & " PIANO.CodFarm as codaic, " _
                                           & " CASE WHEN PIANO.Protocollo IS NOT NULL and PIANO.Protocollo <> '' THEN 'Protocollo: ' + PIANO.Protocollo ELSE '' END + " _
                                           & " CASE WHEN PIANO.Ente IS NOT NULL and PIANO.Ente <> '' THEN ' Ente: ' + PIANO.Ente ELSE '' END  as note," _
                                           & " @datains as datains, " _
                                           & " PIANO.Time_Update as dataup, " _
                                           & "@id_usr_agg as id_usr_agg " _
                                           & " from " & DatabaseMedico & ".dbo.RegistroASL PIANO " _
                                           & " WHERE PIANO.Codice = @codiceassistito AND 1=2 " _
                                           & " UNION " _
                                           & "SELECT '' as id_paziente, " _
                                           & " '' as id_scadenziario, " _
                                           & " convert(char(10),PIANO.Data,126) as data_inizio, " _
                                           & " convert(char(10),PIANO.DataScadenza,126) as data_fine, " _
                                           & " 'P' as tipo_scadenziario, " _
                                           & " '' as codaic, " _
                                           & " DETT.DescPresidio + " _
                                           & " CASE WHEN DETT.QuantMax is not null and DETT.QuantMax <> 0 THEN ' Quantità: ' + CAST(DETT.QuantMax as varchar) ELSE '' END + " _
                                           & " CASE WHEN DETT.Fabbisogno is not null and DETT.Fabbisogno <> '' THEN ' Fabbisogno: ' + DETT.Fabbisogno ELSE '' END as note, " _
                                           & "@datains as datains, " _
                                           & " PIANO.Time_Update as dataup, " _
                                           & "@id_usr_agg as id_usr_agg " _
                                           & " from " & DatabaseMedico & ".dbo. PiaTer PIANO, " & DatabaseMedico & ".dbo.PiaTerDett DETT " _
                                           & " WHERE PIANO.Pr = DETT.PianoPr " _
                                           & " AND PIANO.ID = @codiceassistito AND 1=2", objConn)
                sqlCmd_Scad02.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                sqlCmd_Scad02.Parameters.AddWithValue("@datains", If(datains, ""))
                sqlCmd_Scad02.Parameters.AddWithValue("@id_usr_agg", If(id_usr_agg, ""))

                sqlDad_Scad02 = New SqlDataAdapter(sqlCmd_Scad02)
                sqlDad_Scad02.Fill(dtb_Scad)

            End If

            ' The name is assigned after Fill, so callers get the same table name whichever branch
            ' produced the schema.
            dtb_Scad.TableName = "scadenziario"

        Catch ex As Exception
            MsgBox("Tebella Scadenze:" & Err.Description)
            dtb_Scad = Nothing
        End Try

        Return dtb_Scad

    End Function
#End Region

    'RIMUOVE TUTTO QUELLO CHE C'E' DOPO LETTERE A B C D E
    Public Function pulisciICDIX(ByVal dirtICDIX As String) As String
        ' The letters are tested in the fixed order A, B, C, D, E, and the string is cut before
        ' the first position of the first letter found, not before the earliest letter in it. For
        ' "V12B3A", IndexOf("A") is 5, so the result is "V12B3" even though B comes earlier. The
        ' search is case-sensitive, so lowercase letters are kept. A string with none of the five
        ' letters, or an empty string, comes back unchanged.
        Dim pos As Integer = 0

        pos = dirtICDIX.IndexOf("A")
        If pos <> -1 Then
            Return dirtICDIX.Substring(0, pos)
        Else
            pos = dirtICDIX.IndexOf("B")
            If pos <> -1 Then
                Return dirtICDIX.Substring(0, pos)
            Else
                pos = dirtICDIX.IndexOf("C")
                If pos <> -1 Then
                    Return dirtICDIX.Substring(0, pos)
                Else
                    pos = dirtICDIX.IndexOf("D")
                    If pos <> -1 Then
                        Return dirtICDIX.Substring(0, pos)
                    Else
                        pos = dirtICDIX.IndexOf("E")
                        If pos <> -1 Then
                            Return dirtICDIX.Substring(0, pos)
                        Else
                            Return dirtICDIX
                        End If
                    End If
                End If
            End If
        End If
    End Function

    Private Function convertiData(ByVal data_input As String) As String

        ' data_input is read as DDMMYYYY: the year is taken from positions 4 to 7, the month from
        ' 2 to 3 and the day from 0 to 1. So "05031998" gives "1998-03-05". If the year, month or
        ' day is all zeros, the result is Nothing: "00031998" fails on the day. Input shorter than
        ' 8 characters makes Substring throw ArgumentOutOfRangeException, and characters after the
        ' eighth are ignored.
        Dim anno As String = data_input.Substring(4, 4)

        ' The year is checked first, so "00000000" returns Nothing before the month or day is
        ' read.
        If anno.Equals("0000") Then
            Return Nothing
        End If

        Dim mese As String = data_input.Substring(2, 2)

        If mese.Equals("00") Then
            Return Nothing
        End If

        Dim giorno As String = data_input.Substring(0, 2)

        If giorno.Equals("00") Then
            Return Nothing
        End If

        Return anno + "-" + mese + "-" + giorno

    End Function

    Public Function EseguiqueryPar(ByVal StringaQuery As String, ByVal parametro As String, ByVal objConn As SqlConnection) As DataTable

        ' EseguiqueryPar runs whatever query text the caller passes, with one parameter always
        ' named @patologia and bound to parametro. The query must refer to @patologia, and any
        ' other parameter it names stays unbound. The result is the filled table, or Nothing on
        ' any error, with no message shown.
        Dim DatTab As New DataTable
        Try
            Dim parameter As SqlParameter
            Dim da As New SqlDataAdapter
            da.SelectCommand = New SqlCommand(StringaQuery, objConn)
            ' The parameter is created by name and value, so its SQL type is inferred from the
            ' .NET type of parametro, which is always String here.
            parameter = New SqlParameter("@patologia", parametro)
            da.SelectCommand.Parameters.Add(parameter)
            da.Fill(DatTab)
        Catch ex As Exception
            DatTab = Nothing
        End Try

        Return DatTab
    End Function


#End Region

End Module
