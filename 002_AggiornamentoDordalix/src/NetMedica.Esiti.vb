' Builds the "esito" table of exam results for one patient, with one column layout for every
' source, read through objConn. TipoInvio picks the source. "TUTTI" and "ARRUOLATI" read
' prescriptions, reports and lab details in one UNION query. "SCHEDEGI" runs that query emptied,
' only to get the columns, then turns the latest matching diabetes card's fields into rows. Every
' description is then stripped of RTF through rtBox, and marker rows are added for active or
' closed enrollment records. On any error the user gets a message box and the function returns
' Nothing.
Imports System.Data.SqlClient

Partial Module NetMedica
  ''' <summary>
  ''' Returns the twelve-column table named "esito", or Nothing after an error. codiceassistito is
  ''' matched against Prescrizioni.Codice, SchedeGIDiabete.CF and SchedaDiabeticaArruolati.CF.
  ''' DatabaseMedico, data_limite_estrazione, indir.datains and indir.id_usr_agg must be set before
  ''' the call, because they are spliced into the SQL text and the rows.
  ''' </summary>
  Public Function Esiti(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataTable
    ' Declared before the Try so the Catch can replace it with Nothing and one Return serves every
    ' path.
    Dim datatableoutput As New DataTable
    Try
      Dim objCmd As SqlCommand
      Dim objDa As SqlDataAdapter
      Dim objDr As SqlDataReader
      '--- INVIO DI TUTTI GLI ASSISTITI E DEGLI ARRUOLATI ---

      If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then
        ' Three SELECTs joined by UNION, so each must keep these twelve columns in this order, and
        ' exactly identical rows are dropped. The first takes each prescription's own outcome,
        ' excluding outcome codes N, *, ?, R and types outside the list; it is the only branch
        ' whose dataup is the row's Time_Update. The second adds reports linked by Referti.Codice
        ' = Presc.Pr, with note built as report text plus " Ospedale: X" when a hospital is set.
        ' The third adds lab details that have a numeric or text result. All keep only
        ' prescriptions dated on or after data_limite_estrazione.
        objCmd = New SqlCommand("SELECT '' as id_esito, '' as id_paziente, " & _
                                    " 'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione, " & _
                                    " Presc.CodPresc as codiceesito, " & _
                                    " Presc.Descrizione as descrizioneesito, " & _
                                    " convert(char(10),Presc.Data,126) as dataesito, " & _
                                    " Presc.Esito as valoreesito, " & _
                                    " misura.UnitàMisura as umesito, " & _
                                    " '' as note, '" & indir.datains & "' as datains, " & _
                                    " Presc.Time_Update as dataup, " & _
                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc LEFT JOIN  " & _
                                    DatabaseMedico & ".dbo.EsamiLabValRiferimento misura ON Presc.CodPresc = misura.codice " & _
                                    " WHERE Presc.tipopresc in ('0','2','3','4','L','P')  " & _
                                    " AND Presc.Esito not in ('N','*','?','R') " & _
                                    " AND Presc.Codice = @codiceassistito" & _
                                    " and Presc.data >= '" & data_limite_estrazione & "'" & _
                                    " UNION  " & _
                                    "SELECT '' as id_esito, " & _
                                    "'' as id_paziente, " & _
                                    "'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione," & _
                                    " Presc.CodPresc as codiceesito,  " & _
                                    " Presc.Descrizione as descrizioneesito," & _
                                    " convert(char(10),Referti.DataEff,126) as dataesito," & _
                                    " '' as valoreesito,  " & _
                                    " '' as umesito,  " & _
                                    " CAST(Referti.Referto as varchar(max)) + " & _
                                    " CASE WHEN Referti.Ospedale IS NOT NULL AND Referti.Ospedale <> '' THEN ' Ospedale: ' + Referti.Ospedale ELSE '' END as note,  " & _
                                    "'" & indir.datains & "' as datains, " & _
                                    "'" & indir.datains & "' as dataup, " & _
                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc INNER JOIN " & DatabaseMedico & ".dbo.Referti Referti  " & _
                                    " ON Presc.Pr = Referti.Codice  " & _
                                    " AND Presc.Codice = @codiceassistito" & _
                                    " and Presc.data >= '" & data_limite_estrazione & "'" & _
                                    " UNION " & _
                                    "SELECT '' as id_esito, " & _
                                    "'' as id_paziente, " & _
                                    "'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione, " & _
                                    " dett.CodiceEsame as codiceesito,  " & _
                                    " misura.Descrizione as descrizioneesito,  " & _
                                    " convert(char(10),dett.DataEff,126) as dataesito,  " & _
                                    " CAST(dett.RisNum as varchar) as valoreesito,  " & _
                                    " misura.UnitàMisura as umesito,  " & _
                                    " CASE WHEN dett.RisTesto IS NOT NULL and dett.RisTesto <> '' THEN dett.RisTesto ELSE '' END +" & _
                                    " CASE WHEN dett.Laboratorio IS NOT NULL and dett.Laboratorio <> '' THEN ' Laboratorio: ' + dett.Laboratorio ELSE '' END as note,  " & _
                                    "'" & indir.datains & "' as datains, " & _
                                    "'" & indir.datains & "' as dataup, " & _
                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc INNER JOIN " & DatabaseMedico & ".dbo.ESITIESAMILAB dett  " & _
                                    " ON Presc.Pr = dett.Pr and Presc.Codice = dett.CodicePaz LEFT JOIN  " & _
                                    DatabaseMedico & ".dbo.EsamiLabValRiferimento misura ON dett.CodiceEsame = misura.codice  " & _
                                    " WHERE Presc.Codice = @codiceassistito " & _
                                    " and Presc.data >= '" & data_limite_estrazione & "'" & _
                                    " AND ((dett.RisNum is not null AND dett.RisNum <> '')  " & _
                                    " OR  (dett.RisTesto is not null AND dett.RisTesto <> '')) ", objConn)
        ' If() turns a Nothing code into an empty string, because a parameter added with Nothing
        ' carries no value and the command fails; an empty code just matches rows whose code is
        ' empty.
        objCmd.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
        objDa = New SqlDataAdapter(objCmd)
        ' Fill opens and closes objConn itself if it is closed, and creates the columns from the
        ' result set before adding rows.
        objDa.Fill(datatableoutput)
      Else
        '--- INVIO DI SOLO LE SCHEDE GI ---
        If TipoInvio = "SCHEDEGI" Then
          ' Same query with AND 1=2 in every branch, so it returns no rows, but Fill still builds
          ' the twelve columns that the card rows below are written into. Both queries share these
          ' formats: style 126 cut to char(10) keeps only yyyy-mm-dd, and id_prescrizione is
          ' 'Presc_' plus Pr, so Pr 1532 gives "Presc_1532".
          objCmd = New SqlCommand("SELECT '' as id_esito, '' as id_paziente, " & _
                                    " 'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione, " & _
                                    " Presc.CodPresc as codiceesito, " & _
                                    " Presc.Descrizione as descrizioneesito, " & _
                                    " convert(char(10),Presc.Data,126) as dataesito, " & _
                                    " Presc.Esito as valoreesito, " & _
                                    " misura.UnitàMisura as umesito, " & _
                                    " '' as note, '" & indir.datains & "' as datains, " & _
                                    "'" & indir.datains & "' as dataup, " & _
                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc LEFT JOIN  " & _
                                    DatabaseMedico & ".dbo.EsamiLabValRiferimento misura ON Presc.CodPresc = misura.codice " & _
                                    " WHERE Presc.tipopresc in ('0','2','3','4','L','P')  " & _
                                    " AND Presc.Esito not in ('N','*','?','R') " & _
                                    " AND Presc.Codice = @codiceassistito" & _
                                    " and Presc.data >= '" & data_limite_estrazione & "' AND 1=2" & _
                                    " UNION  " & _
                                    "SELECT '' as id_esito, " & _
                                    "'' as id_paziente, " & _
                                    "'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione," & _
                                    " Presc.CodPresc as codiceesito,  " & _
                                    " Presc.Descrizione as descrizioneesito," & _
                                    " convert(char(10),Referti.DataEff,126) as dataesito," & _
                                    " '' as valoreesito,  " & _
                                    " '' as umesito,  " & _
                                    " CAST(Referti.Referto as varchar) + " & _
                                    " CASE WHEN Referti.Ospedale IS NOT NULL AND Referti.Ospedale <> '' THEN ' Ospedale: ' + Referti.Ospedale ELSE '' END as note,  " & _
                                    "'" & indir.datains & "' as datains, " & _
                                    "'" & indir.datains & "' as dataup, " & _
                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc INNER JOIN " & DatabaseMedico & ".dbo.Referti Referti  " & _
                                    " ON Presc.Pr = Referti.Codice  " & _
                                    " AND Presc.Codice = @codiceassistito" & _
                                    " and Presc.data >= '" & data_limite_estrazione & "' AND 1=2" & _
                                    " UNION " & _
                                    "SELECT '' as id_esito, " & _
                                    "'' as id_paziente, " & _
                                    "'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione, " & _
                                    " dett.CodiceEsame as codiceesito,  " & _
                                    " misura.Descrizione as descrizioneesito,  " & _
                                    " convert(char(10),dett.DataEff,126) as dataesito,  " & _
                                    " CAST(dett.RisNum as varchar) as valoreesito,  " & _
                                    " misura.UnitàMisura as umesito,  " & _
                                    " CASE WHEN dett.RisTesto IS NOT NULL and dett.RisTesto <> '' THEN dett.RisTesto ELSE '' END +" & _
                                    " CASE WHEN dett.Laboratorio IS NOT NULL and dett.Laboratorio <> '' THEN ' Laboratorio: ' + dett.Laboratorio ELSE '' END as note,  " & _
                                    "'" & indir.datains & "' as datains, " & _
                                    "'" & indir.datains & "' as dataup, " & _
                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc INNER JOIN " & DatabaseMedico & ".dbo.ESITIESAMILAB dett  " & _
                                    " ON Presc.Pr = dett.Pr and Presc.Codice = dett.CodicePaz LEFT JOIN  " & _
                                    DatabaseMedico & ".dbo.EsamiLabValRiferimento misura ON dett.CodiceEsame = misura.codice  " & _
                                    " WHERE Presc.Codice = @codiceassistito AND 1=2 " & _
                                    " and Presc.data >= '" & data_limite_estrazione & "'" & _
                                    " AND ((dett.RisNum is not null AND dett.RisNum <> '')  " & _
                                    " OR  (dett.RisTesto is not null AND dett.RisTesto <> '')) ", objConn)
          objCmd.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
          objDa = New SqlDataAdapter(objCmd)
          objDa.Fill(datatableoutput)

          Dim objCmd2 As SqlCommand
          ' TOP 1 with ORDER BY DATACOMPILAZIONE DESC picks the most recent card compiled before
          ' the fixed cutoff in the text, so at most one record is read. The table has no
          ' DatabaseMedico prefix, so it resolves in objConn's current database.
          objCmd2 = New SqlCommand("SELECT TOP 1 * FROM SchedeGIDiabete GI WHERE GI.CF =  @codiceassistito and DataCompilazione<'01/01/2015' ORDER BY DATACOMPILAZIONE DESC", objConn)
          objCmd2.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
          ' Unlike Fill, ExecuteReader needs objConn to be already open.
          objDr = objCmd2.ExecuteReader
          Try
          ' Each of the ten measurement columns that is not NULL becomes one row with a fixed exam
          ' code and description. For example, a card with only HB and LDL filled gives two rows.
          ' dataesito is indir.datains rather than the card's own date, and id_prescrizione stays
          ' empty.
          While objDr.Read()
            If Not IsDBNull(objDr("HB")) Then
              Dim drg1 As DataRow = datatableoutput.NewRow
              drg1("id_esito") = ""
              drg1("id_paziente") = ""
              drg1("id_prescrizione") = ""
              drg1("codiceesito") = "90.28.1"
              drg1("descrizioneesito") = "Hb - EMOGLOBINA GLICATA"
              drg1("dataesito") = indir.datains
              drg1("valoreesito") = objDr("HB")
              drg1("umesito") = ""
              drg1("note") = ""
              drg1("datains") = indir.datains
              drg1("dataup") = indir.datains
              drg1("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg1)
            End If
            If Not IsDBNull(objDr("Albuminuria")) Then
              Dim drg2 As DataRow = datatableoutput.NewRow
              drg2("id_esito") = ""
              drg2("id_paziente") = ""
              drg2("id_prescrizione") = ""
              drg2("codiceesito") = "90.33.4"
              drg2("descrizioneesito") = "MICROALBUMINURIA"
              drg2("dataesito") = indir.datains
              drg2("valoreesito") = objDr("Albuminuria")
              drg2("umesito") = ""
              drg2("note") = ""
              drg2("datains") = indir.datains
              drg2("dataup") = indir.datains
              drg2("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg2)
            End If
            If Not IsDBNull(objDr("Creatininemia")) Then
              Dim drg3 As DataRow = datatableoutput.NewRow
              drg3("id_esito") = ""
              drg3("id_paziente") = ""
              drg3("id_prescrizione") = ""
              drg3("codiceesito") = "90.16.3"
              drg3("descrizioneesito") = "CREATININA"
              drg3("dataesito") = indir.datains
              drg3("valoreesito") = objDr("Creatininemia")
              drg3("umesito") = ""
              drg3("note") = ""
              drg3("datains") = indir.datains
              drg3("dataup") = indir.datains
              drg3("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg3)
            End If
            If Not IsDBNull(objDr("Uricemia")) Then
              Dim drg4 As DataRow = datatableoutput.NewRow
              drg4("id_esito") = ""
              drg4("id_paziente") = ""
              drg4("id_prescrizione") = ""
              drg4("codiceesito") = "90.43.5"
              drg4("descrizioneesito") = "URATO"
              drg4("dataesito") = indir.datains
              drg4("valoreesito") = objDr("Uricemia")
              drg4("umesito") = ""
              drg4("note") = ""
              drg4("datains") = indir.datains
              drg4("dataup") = indir.datains
              drg4("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg4)
            End If
            If Not IsDBNull(objDr("LDL")) Then
              Dim drg5 As DataRow = datatableoutput.NewRow
              drg5("id_esito") = ""
              drg5("id_paziente") = ""
              drg5("id_prescrizione") = ""
              drg5("codiceesito") = "90.14.2"
              drg5("descrizioneesito") = "COLESTEROLO LDL"
              drg5("dataesito") = indir.datains
              drg5("valoreesito") = objDr("LDL")
              drg5("umesito") = ""
              drg5("note") = ""
              drg5("datains") = indir.datains
              drg5("dataup") = indir.datains
              drg5("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg5)
            End If
            If Not IsDBNull(objDr("ColTotale")) Then
              Dim drg6 As DataRow = datatableoutput.NewRow
              drg6("id_esito") = ""
              drg6("id_paziente") = ""
              drg6("id_prescrizione") = ""
              drg6("codiceesito") = "90.14.3"
              drg6("descrizioneesito") = "COLESTEROLO TOTALE"
              drg6("dataesito") = indir.datains
              drg6("valoreesito") = objDr("ColTotale")
              drg6("umesito") = ""
              drg6("note") = ""
              drg6("datains") = indir.datains
              drg6("dataup") = indir.datains
              drg6("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg6)
            End If
            If Not IsDBNull(objDr("Trigliceridi")) Then
              Dim drg7 As DataRow = datatableoutput.NewRow
              drg7("id_esito") = ""
              drg7("id_paziente") = ""
              drg7("id_prescrizione") = ""
              drg7("codiceesito") = "90.43.2"
              drg7("descrizioneesito") = "TRIGLICERIDI"
              drg7("dataesito") = indir.datains
              drg7("valoreesito") = objDr("Trigliceridi")
              drg7("umesito") = ""
              drg7("note") = ""
              drg7("datains") = indir.datains
              drg7("dataup") = indir.datains
              drg7("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg7)
            End If
            If Not IsDBNull(objDr("AST")) Then
              Dim drg8 As DataRow = datatableoutput.NewRow
              drg8("id_esito") = ""
              drg8("id_paziente") = ""
              drg8("id_prescrizione") = ""
              drg8("codiceesito") = "90.09.2"
              drg8("descrizioneesito") = "ASPARTATO AMINOTRANSFERASI [S]"
              drg8("dataesito") = indir.datains
              drg8("valoreesito") = objDr("AST")
              drg8("umesito") = ""
              drg8("note") = ""
              drg8("datains") = indir.datains
              drg8("dataup") = indir.datains
              drg8("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg8)
            End If
            If Not IsDBNull(objDr("ALT")) Then
              Dim drg9 As DataRow = datatableoutput.NewRow
              drg9("id_esito") = ""
              drg9("id_paziente") = ""
              drg9("id_prescrizione") = ""
              drg9("codiceesito") = "90.04.5"
              drg9("descrizioneesito") = "ALANINA AMINOTRANSFERASI (ALT) (GPT)[S/U]"
              drg9("dataesito") = indir.datains
              drg9("valoreesito") = objDr("ALT")
              drg9("umesito") = ""
              drg9("note") = ""
              drg9("datains") = indir.datains
              drg9("dataup") = indir.datains
              drg9("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg9)
            End If
            If Not IsDBNull(objDr("GGT")) Then
              Dim drg10 As DataRow = datatableoutput.NewRow
              drg10("id_esito") = ""
              drg10("id_paziente") = ""
              drg10("id_prescrizione") = ""
              drg10("codiceesito") = "90.25.5"
              drg10("descrizioneesito") = "GAMMA GLUTAMIL TRANSPEPTIDASI"
              drg10("dataesito") = indir.datains
              drg10("valoreesito") = objDr("GGT")
              drg10("umesito") = ""
              drg10("note") = ""
              drg10("datains") = indir.datains
              drg10("dataup") = indir.datains
              drg10("id_usr_agg") = indir.id_usr_agg
              datatableoutput.Rows.Add(drg10)
            End If
          End While
          Finally
          ' Closed in Finally even if building a row throws, because the same connection is used
          ' again by the PrendiCampo calls below, and an open reader blocks other commands on it.
          objDr.Close()
          End Try
          objDr = Nothing
        End If
      End If

      ' Changing a field while looping is allowed because the Rows collection itself is not
      ' modified.
      For Each drg11 As DataRow In datatableoutput.Rows
        ' A DataRow gives DBNull, not Nothing, for an empty field, and DBNull.ToString is empty,
        ' so the second test is the one that skips empty descriptions.
        If drg11("descrizioneesito") Is Nothing OrElse drg11("descrizioneesito").ToString = "" Then Continue For
        Try
          ' Each non-empty description is loaded into the shared rtBox as RTF, and its Text, free
          ' of markup, replaces it. If the assignment throws, as for text rtBox does not accept as
          ' RTF, the empty Catch keeps the original description.
          rtBox.Rtf = drg11("descrizioneesito").ToString
          drg11("descrizioneesito") = rtBox.Text
        Catch ex As Exception
        End Try
      Next

      datatableoutput.TableName = "esito"

      ' Adds a marker row with valoreesito "A" when at least one enrollment record for the patient
      ' has ARRUOLATO=1 and no disenrollment month or year. The code is spliced into the filter
      ' text, so each apostrophe is doubled to keep the literal intact. Val turns the returned
      ' count into a number, and non-numeric text counts as 0.
      If Val(indir.PrendiCampo("SchedaDiabeticaArruolati", "COUNT(*)", "CF  = '" & Replace(codiceassistito, "'", "''") & "' AND ARRUOLATO=1 AND (MeseDisarruolamento IS NULL) AND (AnnoDisarruolamento IS NULL)", objConn)) > 0 Then
        ' Setting columns by name needs the schema made by one of the Fill calls. If TipoInvio is
        ' none of the three handled values, the table has no columns, this assignment throws, and
        ' the Catch returns Nothing.
        Dim drg13 As DataRow = datatableoutput.NewRow
        drg13("id_esito") = ""
        drg13("id_paziente") = ""
        drg13("id_prescrizione") = ""
        drg13("codiceesito") = ""
        drg13("descrizioneesito") = ""
        ' Marker rows carry no exam code or description; the status letter in valoreesito is their
        ' only content.
        drg13("dataesito") = indir.datains
        drg13("valoreesito") = "A"
        drg13("umesito") = ""
        drg13("note") = ""
        drg13("datains") = indir.datains
        drg13("dataup") = indir.datains
        drg13("id_usr_agg") = indir.id_usr_agg
        datatableoutput.Rows.Add(drg13)
      End If
      ' Independent of the check above, so a patient with both an active and a closed record gets
      ' both an "A" row and a "C" row. Here the record needs ARRUOLATO=0 and a non-empty
      ' disenrollment month and year; NULL values fail <>'' and do not count.
      If Val(indir.PrendiCampo("SchedaDiabeticaArruolati", "COUNT(*)", "CF  = '" & Replace(codiceassistito, "'", "''") & "' AND ARRUOLATO=0 AND MeseDisarruolamento <>'' AND AnnoDisarruolamento <>''", objConn)) > 0 Then
        Dim drg14 As DataRow = datatableoutput.NewRow
        drg14("id_esito") = ""
        drg14("id_paziente") = ""
        drg14("id_prescrizione") = ""
        drg14("codiceesito") = ""
        drg14("descrizioneesito") = ""
        drg14("dataesito") = indir.datains
        drg14("valoreesito") = "C"
        drg14("umesito") = ""
        drg14("note") = ""
        drg14("datains") = indir.datains
        drg14("dataup") = indir.datains
        drg14("id_usr_agg") = indir.id_usr_agg
        datatableoutput.Rows.Add(drg14)
      End If

    Catch
      ' Any failure, in the queries, the card rows or the marker rows, ends here and discards
      ' every row already built.
      MsgBox("Tebella Esiti:" & Err.Description)
      datatableoutput = Nothing 'sent in errore at the interface
    End Try
    Return datatableoutput
  End Function
End Module
