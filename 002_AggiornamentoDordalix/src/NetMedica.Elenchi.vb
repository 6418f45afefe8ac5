Imports System.Data.SqlClient
Partial Module NetMedica

    ''' <summary>
    ''' Key of the NetMedica records chosen at login (forms key or records key).
    ''' </summary>
    Public gCartella As String

    ''' <summary>
    ''' Converts RTF descriptions to plain text (Esiti).
    ''' </summary>
    Private rtBox As New System.Windows.Forms.RichTextBox

    ''' <summary>
    ''' Patients to export: column 0 is the tax code (CF), for the patients whose record changed
    ''' between DataVecchioInvio and DataAttuale. TipoInvio "SCHEDEGI" and "ARRUOLATI" keep only the
    ''' patients with a diabetes form or an enrolment row. On any error it shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Function Elencopazienti(ByVal DataAttuale As DateTime, ByVal DataVecchioInvio As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataTable
        Dim dtPazienti As New DataTable
        Try
            Dim filtro As String = ""
            If TipoInvio = "SCHEDEGI" Then
                filtro = " AND anag.CF IN (SELECT CF FROM " & DatabaseMedico & ".dbo.SCHEDEGIDIABETE)"
            ElseIf TipoInvio = "ARRUOLATI" Then
                filtro = " AND anag.CF IN (SELECT CF FROM " & DatabaseMedico & ".dbo.SchedaDiabeticaArruolati)"
            End If
            Dim sqlselectpaz As New SqlCommand("SELECT anag.CF as CF, anag.Codice as codice " & _
                                               " from " & DatabaseMedico & ".dbo.[Anagrafica Pazienti] anag " & _
                                               " WHERE anag.CF <> '' AND anag.TIME_UPDATE >= @DataVecchioInvio AND anag.TIME_UPDATE <= @DataAttuale" & filtro & _
                                               " ORDER BY anag.CF", objConn)
            sqlselectpaz.Parameters.AddWithValue("@DataVecchioInvio", CDate(DataVecchioInvio))
            sqlselectpaz.Parameters.AddWithValue("@DataAttuale", DataAttuale)
            Dim da As New SqlDataAdapter(sqlselectpaz)
            da.Fill(dtPazienti)
            dtPazienti.TableName = "pazienti"
        Catch
            MsgBox("Tabella Anagrafica Pazienti:" + Err.Description)
            dtPazienti = Nothing
        End Try
        Return dtPazienti
    End Function

    ''' <summary>
    ''' The patient's certificates (CertifNuovi, cancelled ones left out) in the columns of the
    ''' certificato message. "SCHEDEGI" gives an empty table with the same columns; it returns
    ''' Nothing on failure, and a column-less table for an unrecognised TipoInvio.
    ''' </summary>
    Public Function Certificati(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlConnection) As DataTable

        Dim dtcert As New DataTable

        Try

            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Or TipoInvio = "SCHEDEGI" Then

                Dim sqlselectcert = New SqlCommand("SELECT '' as id_certificato, '' as id_paziente, " & _
                                                    " '' as id_tipo, " & _
                                                    " convert(char(10),Data,126) as datacert, " & _
                                                    " convert(char(10),Data,126) as datainizio, " & _
                                                    " '' as datafine, " & _
                                                    " Certificato as tipocert, " & _
                                                    " '' as id_patologia, " & _
                                                    " '' as codicd9probl, " & _
                                                    " Certificato as descrizione, " & _
                                                    " Testo as testo, '" & indir.datains & "' as datains, " & _
                                                    " Time_Update as dataup, " & _
                                                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                                                    " from " & DatabaseMedico & ".dbo.CertifNuovi " & _
                                                    " WHERE Codice = @codice AND (Cancellato = 0 OR Cancellato IS NULL)" & _
                                                    If(TipoInvio = "SCHEDEGI", " AND 1=2", ""), objConn)
                sqlselectcert.Parameters.AddWithValue("@codice", If(codiceassistito, ""))

                Dim da = New SqlDataAdapter(sqlselectcert)
                da.Fill(dtcert)

            End If


            dtcert.TableName = "certificato"

        Catch
            MsgBox("Tabella Certificati:" + Err.Description)
            dtcert = Nothing
        End Try


        Return dtcert
    End Function

End Module
