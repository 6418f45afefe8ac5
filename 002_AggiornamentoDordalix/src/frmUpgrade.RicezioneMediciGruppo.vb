' Synchronises group doctors' prescription data for the current doctor (CodiceMedico) against a
' remote service. RiceviDatiMediciGruppo reads each group member's last update date from the local
' Gruppi table and calls RiceviDataUltimaPrescrizionedalServer. That call adds the server's latest
' prescription date to ListaCount and refreshes the member's CF. If any member has never synced or
' lags the server by more than one month, frmGruppo is shown; otherwise each member is updated
' through AggiornaMediciGruppodalServer and its stored date advanced with UpdateDataAgg.
' Exceptions are logged and end the program.
Imports System.Data.SqlClient

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    Private Sub RiceviDatiMediciGruppo()

        Dim DataUltimaPrescrizioneServer As String = ""
        Dim DataAgg As String = ""
        Dim DataUltimaPrescrizione As String = ""
        Dim NomeMedicoGruppo As String = ""


        Dim i As Integer
        Dim DateAggMedici() As String

        Try

            sqlconn = New SqlConnection(ConnStrDatiBase)
            Me.Cursor = Cursors.WaitCursor
            ' Members are read from index 1 to UBound, so index 0 is never used, and an array
            ' holding only index 0 skips both loops below.
            If UBound(CodiceMedicoGruppo) > 0 Then

                ListaCount = New Collection
                ' DateAggMedici keeps each member's local update date under the same index, so the
                ' second loop can pass it to AggiornaMediciGruppodalServer.
                ReDim DateAggMedici(UBound(CodiceMedicoGruppo))
                For i = 1 To UBound(CodiceMedicoGruppo)

                    ' The shared connection is opened and closed once per member; closing it at
                    ' the leggi label also ends the reader before the next ExecuteReader.
                    sqlconn.Open()
                    Dim Cmd As New SqlCommand("SELECT DataAgg FROM datibase.dbo.Gruppi WHERE CodMed=@CodMed AND CodMedOwn=@CodMedOwn", sqlconn)
                    Cmd.Parameters.AddWithValue("@CodMed", CodiceMedicoGruppo(i) & "")
                    Cmd.Parameters.AddWithValue("@CodMedOwn", CodiceMedico & "")

                    Dim DataAggReader As SqlDataReader = Cmd.ExecuteReader()

                    ' A member with no Gruppi row gets the sentinel date 01/01/1980 and skips the
                    ' server call, so it adds nothing to ListaCount.
                    If DataAggReader.HasRows = False Then
                        DataAgg = "01/01/1980"
                        GoTo leggi
                    End If

                    ' If several rows match, the last one read wins.
                    While DataAggReader.Read

                        If Not IsDBNull(DataAggReader("DataAgg")) Then
                            DataAgg = DataAggReader("DataAgg")
                        Else
                            DataAgg = "01/01/1980"
                        End If
                    End While
                    NomeMedicoGruppo = CodiceMedicoGruppo(i)
                    ' The string becomes the Date parameter by implicit conversion under the
                    ' current culture.
                    RiceviDataUltimaPrescrizionedalServer(CodiceMedicoGruppo(i), DataAgg.ToString())
leggi:
                    DateAggMedici(i) = DataAgg
                    sqlconn.Close()

                Next

            End If

            For Each DataPresc In ListaCount

                DataUltimaPrescrizioneServer = DataPresc.DataPresc
                'Ultima Prescrizione locale (DB dordalix)
                DataUltimaPrescrizione = DataUltimaPrescrizioneLocal(DataPresc.CodMedico)
                'Se é la prima volta che accetta le prescrizioni restituisce "01/01/1980"
                'Se ha delle prescrizioni e sono aggiornate resituisce quella più recente. 
                'Se ha delle prescrizione che devono arrivare da altri medici, restituisce una data più vecchia dell'ultima prescrizione.

                If DataUltimaPrescrizioneServer = "01/01/1980" And DataUltimaPrescrizione = "01/01/1980" Then
                    'Dialog Syncronize
                    MostraFrmGruppo = True
                End If

                ' DateDiff counts month boundaries crossed, not full months: local 31/01 and
                ' server 01/03 give 2 and show the dialog, while 15/01 and 28/02 give 1 and do
                ' not.
                If DateDiff(DateInterval.Month, Convert.ToDateTime(DataUltimaPrescrizione), Convert.ToDateTime(DataUltimaPrescrizioneServer)) > 1 Then
                    MostraFrmGruppo = True
                End If

            Next
            ' The flag is cleared before showing frmGruppo so a later run starts fresh; in this
            ' branch no member is updated.
            If MostraFrmGruppo Then
                MostraFrmGruppo = False
                frmGruppo.ShowDialog()
            Else

                DataPresc = Nothing
                ListaCount = Nothing
                If UBound(CodiceMedicoGruppo) > 0 Then

                    For i = 1 To UBound(CodiceMedicoGruppo)

                        Dim DataAggiornamento As String = AggiornaMediciGruppodalServer(CodiceMedicoGruppo(i), DateAggMedici(i), False, 1, 1)
                        ' When Errore is KO the member's stored date stays as it was, so the next
                        ' run asks again from the same date.
                        If Errore <> "KO" Then
                            UpdateDataAgg(CodiceMedicoGruppo(i), DataAggiornamento)

                            Me.Cursor = Cursors.Default
                            lblStat.Text = "Aggiornamento completato!"
                            Application.DoEvents()
                        End If

                    Next

                End If

            End If
        Catch ex As Exception
            ' NomeMedicoGruppo holds the last member whose server call was reached and tags the
            ' log entry; End then terminates the whole application.
            MsgBox(InserisciLog(NomeMedicoGruppo & " - " & ex.Message), vbCritical)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Writes the date returned by the server into Gruppi.DataAgg for one owner/member pair, over
    ''' its own connection built from PathDB.
    ''' </summary>
    Function UpdateDataAgg(ByVal CodiceMedicoGruppo As String, ByVal DataUpdate As String)

        Dim cmd As New SqlCommand
        Dim sqlconn As New SqlConnection("Data Source=" & PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=PASSWORD_PLACEHOLDER;Connection Timeout=600")

        sqlconn.Open()
        cmd.Connection = sqlconn
        cmd.CommandTimeout = 0
        If Errore <> "KO" Then
            cmd.CommandText = "UPDATE DATIBASE.DBO.[Gruppi] SET DATAAGG= CONVERT(DATETIME,@DataAgg) WHERE CodMed=@CodMed AND CODMEDOWN=@CodMedOwn"
            ' Dots become colons so a time such as 10.30.00 reads 10:30:00 before SQL Server's
            ' CONVERT parses it.
            cmd.Parameters.AddWithValue("@DataAgg", DataUpdate.Replace(".", ":"))
            cmd.Parameters.AddWithValue("@CodMed", If(CodiceMedicoGruppo, ""))
            cmd.Parameters.AddWithValue("@CodMedOwn", If(CodiceMedico, ""))
            cmd.ExecuteNonQuery()
        Else
            ' With Errore at KO nothing is written and the flag is reset to empty.
            Errore = ""
        End If


        sqlconn.Close()

    End Function

    ''' <summary>
    ''' Fetches one member's latest prescription date and CF from the service as a compressed
    ''' DataSet and records them in ListaCount and Gruppi.
    ''' </summary>
    Private Sub RiceviDataUltimaPrescrizionedalServer(ByVal CodiceMedicoGruppo As String, ByVal DataAgg As Date)

        Dim ds As DataSet
        Dim myAgg As Object

        'CARICO IL PROXY CLIENT
        myAgg = New ProgressClient

        Me.Cursor = Cursors.WaitCursor
        Me.lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
        Me.PBScarico.Value = 0
        Application.DoEvents()


        Dim ConnStr As String = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppo & ";Persist Security Info=True;User ID=sa;Password=PASSWORD_PLACEHOLDER;Connection Timeout=600"
        Dim ConnVersion As SqlConnection = New SqlConnection(ConnStr)
        ConnVersion.Open()
        ' The member's own database, DB followed by its code, supplies the version number sent to
        ' the service.
        Dim NumVersione As Integer = PrendiCampo("VERSION", "NUMERO", "1=1", ConnVersion)
        ConnVersion.Close()


        Dim con As New SqlConnection(ConnStrDatiBase)
        Dim RagSoc As String
        con.Open()
        ' Quotes are doubled because the code is concatenated into the WHERE text passed to
        ' PrendiCampo.
        RagSoc = PrendiCampo("GRUPPI", "MEDICO", "CODMED='" & If(CodiceMedicoGruppo, "").Replace("'", "''") & "'", con)
        con.Close()


        Try

            'FILTRO
            myAgg.Progress = Me.PBScarico
            myAgg.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)


            myAgg.Timeout = -1
            Dim Parametro As String
            ' The parameter combines the owner code with today's date as ddMMyyyy, so its value
            ' changes daily.
            Parametro = Crypt("*" & CodiceMedico & "_DigitSite_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")

            Dim DatiCompressi As Byte() = myAgg.DataUltimaPrescrizioneGruppo(NumVersione, DataAgg, CodiceMedico, CodiceMedicoGruppo, "AGGMEDICIGRUPPO", Parametro)


            'DECOMPRIMI I DATI INAZZATI
            ds = dsDeCompress(DatiCompressi)


            'CARICA NELLE PROPRIE TABELLE LE VARIE PATOTECHE SCARICATE
            If ds IsNot Nothing Then

                Dim myRow As DataRow
                Dim mytable As DataTable
                PBScarico.Value = 0
                PBScarico.Maximum = ds.Tables.Count
                Application.DoEvents()
                ' One clsDataPresc instance is filled per call; ListaCount keys are member codes
                ' and must be unique, so a second row for the same member makes Add throw and the
                ' Catch ends the program.
                DataPresc = New clsDataPresc
                mytable = ds.Tables("DataPrescrizione")

                If mytable.Rows.Count > 0 And mytable.TableName = "DataPrescrizione" Then

                    For Each myRow In (mytable.Rows)

                        ' Rows are skipped when the member is the owner doctor itself, so the
                        ' owner never enters ListaCount and its CF is not overwritten here.
                        If CodiceMedicoGruppo <> CodiceMedico Then

                            DataPresc.CodMedico = CodiceMedicoGruppo
                            DataPresc.Nominativo = RagSoc

                            ' An empty first column maps to the 01/01/1980 sentinel that
                            ' RiceviDatiMediciGruppo treats as never synced.
                            If myRow(0).ToString = "" Then
                                DataPresc.DataPresc = "01/01/1980"
                            Else
                                DataPresc.DataPresc = myRow(0)
                            End If
                            DataPresc.DataAgg = DataAgg

                            ListaCount.Add(DataPresc, CodiceMedicoGruppo)

                        End If
                    Next
                End If

                ' Each non-empty CFGruppo value updates Gruppi through its own short-lived
                ' connection.
                mytable = ds.Tables("CFGruppo")

                If mytable.Rows.Count > 0 And mytable.TableName = "CFGruppo" Then
                    For Each myRow In (mytable.Rows)

                        If CodiceMedicoGruppo <> CodiceMedico Then

                            If myRow(0).ToString <> "" Then

                                Dim cmd As New SqlCommand
                                Dim sqlconn As New SqlConnection("Data Source=" & PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=PASSWORD_PLACEHOLDER;Connection Timeout=600")
                                sqlconn.Open()

                                cmd.CommandTimeout = 0

                                cmd.Connection = sqlconn
                                cmd.CommandText = "UPDATE datibase.dbo.Gruppi SET CF = @CF WHERE  CODMEDOWN=@CodMedOwn And CODMED=@CodMed"
                                cmd.Parameters.AddWithValue("@CF", myRow(0).ToString)
                                cmd.Parameters.AddWithValue("@CodMedOwn", If(CodiceMedico, ""))
                                cmd.Parameters.AddWithValue("@CodMed", If(CodiceMedicoGruppo, ""))
                                cmd.ExecuteNonQuery()

                                sqlconn.Close()
                                sqlconn = Nothing


                            End If

                        End If

                    Next


                End If

                ds = Nothing
                lblStat.Text = "Elaborazione dati...Attendere: l'operazione impiega alcuni minuti, non interrompere"
                Application.DoEvents()
            End If

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Failures are logged with the member code and end the application instead of
            ' returning to the caller's loop.
            MsgBox(InserisciLog(CodiceMedicoGruppo & " - " & ex.Message), vbCritical)
            End

        End Try

    End Sub

End Class
