' Builds a DataTable named monitoraggio with a patient's weight, height, waist, blood pressure and
' heart rate, choosing the source by TipoInvio. For TUTTI or ARRUOLATI it copies every matching
' Pressione row from the DatabaseMedico database. For SCHEDEGI it takes only the newest Pressione
' row and then adds the latest qualifying SchedeGIDiabete record, parsed by hand into the same
' columns. Any other TipoInvio gives an empty table with no columns. On any failure the caller
' gets Nothing back.
Imports System.Data.SqlClient
Partial Module NetMedica

    Function Monitoraggi(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataTable
        Dim dtrMonitoraggio As New DataTable
        Try
            ' Every row from this branch carries the same datains and id_usr_agg values from
            ' indir. datamon is the measurement date cut to ten characters, giving yyyy-mm-dd.
            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then
                Dim oSqlCmdGrigliaRiferimenti As New SqlCommand("SELECT '' as id_monitoraggio, " & _
                            "'' as id_paziente,  " & _
                            "convert(char(10),pressione.data,126) " & _
                            " as datamon,  " & _
                            "pressione.Peso as peso,  " & _
                            "pressione.Altezza as altezza,  " & _
                            "pressione.CirconferenzaVita as circonferenza,  " & _
                            "pressione.Pmax as sistolica,  " & _
                            "pressione.Pmin as diastolica,  " & _
                            "'' as misurazione,  " & _
                            "pressione.Fc as frequenza,  " & _
                            "'' as ritmo,  " & _
                            "'' as note, " & _
                            "'" & indir.datains & "' as datains, " & _
                            " pressione.Time_Update as dataup, " & _
                            "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                            " from " & DatabaseMedico & ".dbo.Pressione pressione " & _
                            " WHERE codice = @codiceassistito", objConn)
                ' A Nothing code is sent as an empty string, so it matches only rows whose codice
                ' is empty.
                oSqlCmdGrigliaRiferimenti.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                Dim oSDaGrigliaRiferimenti As New SqlDataAdapter(oSqlCmdGrigliaRiferimenti)
                oSDaGrigliaRiferimenti.Fill(dtrMonitoraggio)
            ElseIf TipoInvio = "SCHEDEGI" Then
                ' TOP 1 with ORDER BY DATA DESC keeps only the newest measurement. Unlike the
                ' first branch, datamon and dataup here are indir.datains rather than values from
                ' the row.
                Dim oSqlCmdGrigliaRiferimenti As New SqlCommand("SELECT TOP 1 '' as id_monitoraggio, " & _
                            "'' as id_paziente, " & _
                            "'" & indir.datains & "' as datamon, " & _
                            " pressione.Peso as peso, " & _
                            " pressione.Altezza as altezza, " & _
                            " pressione.CirconferenzaVita as circonferenza, " & _
                            " pressione.Pmax as sistolica, " & _
                            " pressione.Pmin as diastolica, " & _
                            " '' as misurazione, " & _
                            " pressione.Fc as frequenza, " & _
                            " '' as ritmo, " & _
                            " '' as note, " & _
                            "'" & indir.datains & "' as datains, " & _
                            "'" & indir.datains & "' as dataup, " & _
                            "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                            " from " & DatabaseMedico & ".dbo.Pressione pressione " & _
                            " WHERE codice = @codiceassistito ORDER BY DATA DESC", objConn)
                oSqlCmdGrigliaRiferimenti.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                Dim oSDaGrigliaRiferimenti As New SqlDataAdapter(oSqlCmdGrigliaRiferimenti)
                oSDaGrigliaRiferimenti.Fill(dtrMonitoraggio)
                ' The Fill above has already given the table the columns named by its aliases,
                ' even when no Pressione row matched. The rows added below rely on those names.
                ' TOP 1 means the loop runs at most once.
                Dim cmdMea As New SqlCommand("SELECT TOP 1 * FROM SchedeGIDiabete GI WHERE GI.CF =  @codiceassistito and DataCompilazione<'01/01/2015' ORDER BY DATACOMPILAZIONE DESC", objConn)
                cmdMea.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                ' ExecuteReader needs objConn to be open already. Fill does not, because it opens
                ' and closes a closed connection by itself.
                Dim dtrMea As SqlDataReader = cmdMea.ExecuteReader
                Try
                While dtrMea.Read
                    ' The card is skipped entirely if any of the four fields is NULL.
                    If Not IsDBNull(dtrMea("Peso")) And Not IsDBNull(dtrMea("Altezza")) And Not IsDBNull(dtrMea("CircAdd")) And Not IsDBNull(dtrMea("Pressione")) Then
                        Dim drwNewRow As DataRow
                        drwNewRow = dtrMonitoraggio.NewRow
                        drwNewRow("id_monitoraggio") = ""
                        drwNewRow("id_paziente") = ""
                        drwNewRow("datamon") = indir.datains
                        ' Positive values are rounded by CInt with banker's rounding, so 72.5
                        ' becomes 72 and 72.6 becomes 73. Zero or negative values become 0.
                        If dtrMea("Peso") > 0 Then
                            drwNewRow("peso") = CInt(dtrMea("Peso"))
                        Else
                            drwNewRow("peso") = 0
                        End If
                        If dtrMea("Altezza") > 0 Then
                            drwNewRow("altezza") = CInt(dtrMea("Altezza"))
                        Else
                            drwNewRow("altezza") = 0
                        End If
                        ' CircAdd is treated as text. An empty string gives 0. Any other text must
                        ' convert to an integer, otherwise the outer Catch takes over.
                        If dtrMea("CircAdd") <> "" Then
                            drwNewRow("circonferenza") = CInt(dtrMea("CircAdd"))
                        Else
                            drwNewRow("circonferenza") = 0
                        End If
                        Dim valoriPressione
                        ' For example, "130/85" splits into two parts with UBound 1, giving
                        ' sistolica 130 and diastolica 85. "130" or "" gives one part with UBound
                        ' 0, so both fields are left empty. Any parts after the second are
                        ' ignored.
                        valoriPressione = Split(dtrMea("Pressione"), "/")
                        If UBound(valoriPressione) > 0 Then
                            drwNewRow("sistolica") = valoriPressione(0)
                            drwNewRow("diastolica") = valoriPressione(1)
                        Else
                            drwNewRow("sistolica") = ""
                            drwNewRow("diastolica") = ""
                        End If

                        drwNewRow("misurazione") = ""
                        drwNewRow("frequenza") = ""
                        drwNewRow("ritmo") = ""
                        drwNewRow("note") = ""
                        drwNewRow("datains") = indir.datains
                        drwNewRow("dataup") = indir.datains
                        drwNewRow("id_usr_agg") = indir.id_usr_agg

                        dtrMonitoraggio.Rows.Add(drwNewRow)
                    End If
                End While
                Finally
                ' Closing the reader in Finally frees the connection for later commands, even when
                ' a conversion above throws.
                dtrMea.Close()
                dtrMea = Nothing
                End Try
            End If
            dtrMonitoraggio.TableName = "monitoraggio"
        Catch
            ' Any error, including conversion failures, shows a message box and returns Nothing
            ' instead of a partial table. Callers must therefore check the result for Nothing.
            MsgBox("Tabella Pressione:" & Err.Description)
            dtrMonitoraggio = Nothing
        End Try

        Return dtrMonitoraggio
    End Function


End Module
