Imports System.Net
Imports System.Text

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Downloads table updates through ProgressClient.Aggiornamento and loads them into datibase
    ''' over the shared sqlconn, realigning EsamiLab and Prestazioni into the doctor's own database.
    ''' The main controls stay disabled for the whole run and are re-enabled both on a download
    ''' failure and at the end, so any new exit path must re-enable them too.
    ''' </summary>
    Private Sub AggiornamentoTabelle(ByVal NumeroVersione As Integer, ByVal AzioneAllineamento As String, ByVal TabelleProntuario As String)
        Dim AttesaMsg As String

        Dim DSScarico As DataSet
        Dim cProg As Object = New ProgressClient
        AttesaMsg = ""

        sqlconn = New SqlClient.SqlConnection(ConnStrDatiBase)
        sqlconn.Open()

        Me.Cursor = Cursors.WaitCursor
        Me.lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"


        ' The time estimate is shown only for version 1. Only the listed four-character values set
        ' one: for example "1000" gives "10/15", while "1100" matches no case and leaves it empty.
        If NumeroVersione = 1 Then
            Me.lblAttesa.Visible = True
            Select Case TabelleProntuario
                Case "1111"
                    AttesaMsg = "30/40"
                Case "1000", "0010"
                    AttesaMsg = "10/15"
                Case "0100", "0001"
                    AttesaMsg = "5/10"
            End Select
            Me.lblAttesa.Text = "Tempo stimato per lo scarico " & AttesaMsg & " minuti – Avvio ore: " & Format(Now(), "HH:mm")
        End If


        Me.PBScarico.Value = 0
        Me.GroupBox4.Enabled = False
        Me.GroupBox11.Enabled = False
        Me.cmdFarmComp.Enabled = False
        Me.cmdEsci.Enabled = False
        Me.btnKloud.Enabled = False
        Application.DoEvents()

        Dim VersionAttuale As Integer
        ' The local version comes from datibase's VERSION table and is sent together with the
        ' requested NumeroVersione.
        VersionAttuale = PrendiCampo("VERSION", "NUMERO", "1=1", sqlconn)


        cProg.Progress = Me.PBScarico
        cProg.ProgressDelegate = New UpdateDelegate(AddressOf Me.myUpdateDelegate)
        cProg.Timeout = -1


        ' The key text includes today's date as ddMMyyyy, so the encrypted value changes every
        ' day.
        Dim Chiave As String = "*" & CodiceMedico & "_DigitSite_" & Date.Today.ToString("ddMMyyyy")
        Chiave = Crypt(Chiave, "YOUR_CRYPT_KEY")

        Dim Risultati As Byte()

        Try

            Risultati = cProg.Aggiornamento(NumeroVersione, VersionAttuale, CodiceMedico, "AGGIORNAMENTO", Chiave, TabelleProntuario)

        Catch ex As Exception
            ' Unlike the other download routines, a failure here does not end the program: the UI
            ' is restored, sqlconn is closed, and the method returns.
            Me.Cursor = Cursors.Default
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            lblStat.Text = ""
            Me.GroupBox4.Enabled = True
            Me.GroupBox11.Enabled = True
            Me.cmdFarmComp.Enabled = True
            Me.cmdEsci.Enabled = True
            Me.btnKloud.Enabled = True
            sqlconn.Close()
            Exit Sub

        End Try

        Me.lblStat.Text = "Scarico dati terminato. Decompressione dei dati in corso. Non interrompere."
        Application.DoEvents()
        DSScarico = dsDeCompress(Risultati)


        Me.lblStat.Text = "Elaborazione dati...Attendere: l'operazione impiega alcuni minuti, non interrompere"


        ' More than one table means data to load. A single table carries a message in its first
        ' cell, which is shown unless AzioneAllineamento is "TabelleKloud".
        If DSScarico.Tables.Count > 1 Then

            Me.PBScarico.Value = 0
            Me.PBScarico.Maximum = DSScarico.Tables.Count
            Application.DoEvents()

            For Each Tabella As DataTable In DSScarico.Tables
                Me.PBScarico.Increment(1)
                Application.DoEvents()

                If Not controllaTabella(Tabella.TableName, "TABELLE") Then
                    If Tabella.Rows.Count > 0 Then
                        Me.lblStat.Text = "Aggiornamento tabella:" & Tabella.TableName & " in corso..."
                        Application.DoEvents()
                        ' Both calls use sqlconn, which stays open across the whole loop, so every
                        ' #table lives until the Close at the end; each table name can therefore
                        ' appear only once in the download.
                        InserisciDatiTemp(Tabella, NumeroVersione, sqlconn)
                        CommitDati(Tabella, NumeroVersione, sqlconn)

                    End If

                End If
                ' Realignment runs even for tables that controllaTabella excluded from loading; an
                ' empty table simply adds nothing.
                If Tabella.TableName = "EsamiLab" Then
                    Call AllineaPrestEsami(Tabella)
                End If
                If Tabella.TableName = "Prestazioni" Then
                    Call AllineaPrestEsami(Tabella)
                End If

            Next

            ' AcceptChanges affects only the in-memory DataSet, not the database.
            DSScarico.AcceptChanges()

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = sqlconn
            cmd.CommandTimeout = 0
            ' The text shown in lblFarmDisp is stored as the value for the key aggstr; If(aggstr,
            ' "") sends an empty key when aggstr is Nothing.
            cmd.CommandText = "UPDATE DATIBASE.DBO.IMPOSTAZIONI SET VALORE = @Valore WHERE CHIAVE = @Chiave"
            cmd.Parameters.AddWithValue("@Valore", Me.lblFarmDisp.Text)
            cmd.Parameters.AddWithValue("@Chiave", If(aggstr, ""))

            cmd.ExecuteNonQuery()
            GetAggVersions()

            Me.lblStat.Text = "Aggiornamento completato!"

            If NumeroVersione = 1 Then
                Me.lblAttesa.Visible = False
            End If

        Else
            If AzioneAllineamento <> "TabelleKloud" Then
                Me.lblStat.Text = DSScarico.Tables(0).Rows(0)(0).ToString
                MsgBox(DSScarico.Tables(0).Rows(0)(0).ToString)
                Me.PBScarico.Maximum = 100
                Me.PBScarico.Value = 0
                Application.DoEvents()
            End If
        End If

        Me.PBScarico.Maximum = 100
        Me.PBScarico.Value = 0
        Me.GroupBox4.Enabled = True
        Me.GroupBox11.Enabled = True
        Me.cmdFarmComp.Enabled = True
        Me.cmdEsci.Enabled = True
        Me.btnKloud.Enabled = True

        rdbTutto.Checked = True
        gbProntuarioParziale.Enabled = False
        Me.rbFarmaci.Checked = False
        Me.rbParafarmaci.Checked = False
        Me.rbPrestazioni.Checked = False
        Me.rbAltre.Checked = False

        sqlconn.Close()

        DSScarico = Nothing

        Application.DoEvents()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' For each row of EsamiLab or Prestazioni, updates the matching record in the doctor's
    ''' database or inserts it if missing. The existence check runs on one connection and the write
    ''' on another, both built from the same connection text. The one command is reused, so its
    ''' parameters are cleared for every row.
    ''' </summary>
    Private Sub AllineaPrestEsami(ByVal tabella As DataTable)

        Dim CmdInsert As SqlClient.SqlCommand
        Dim connstr As String
        Dim connstrPuls As String


        connstrPuls = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600"

        connstr = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600"

        Dim sqlconnDordalix As New SqlClient.SqlConnection(connstr)
        sqlconnDordalix.Open()

        CmdInsert = New SqlClient.SqlCommand

        Dim sqlconnPuls As New SqlClient.SqlConnection(connstrPuls)
        sqlconnPuls.Open()
        CmdInsert.Connection = sqlconnPuls
        CmdInsert.CommandTimeout = 0

        For Each riga As DataRow In tabella.Rows
            Select Case tabella.TableName
                Case "EsamiLab"
                    CmdInsert.Parameters.Clear()
                    ' Val turns the count text into a number: "0" leads to the INSERT and anything
                    ' above 0 to the UPDATE.
                    If Val(PrendiCampo("EsamiLabValRiferimento", "count(Codice)", "Codice = '" & riga(0) & "'", sqlconnDordalix)) > 0 Then
                        CmdInsert.CommandText = "UPDATE EsamiLabValRiferimento SET Descrizione=@Descrizione,Prezzo=@Prezzo,Ticket=@Ticket,CodeRis = @CodeRis,TIME_UPDATE=GETDATE(),USER_UPDATE=@Utente, DescAlias = @DescAlias WHERE Codice = @Codice"
                        CmdInsert.Parameters.AddWithValue("@Descrizione", CStr(riga(1)))
                        CmdInsert.Parameters.AddWithValue("@Prezzo", riga(2).ToString)
                        CmdInsert.Parameters.AddWithValue("@Ticket", CInt(riga(3).ToString))
                        CmdInsert.Parameters.AddWithValue("@CodeRis", CInt(riga(4).ToString))
                        CmdInsert.Parameters.AddWithValue("@Utente", If(CodiceMedico, ""))
                        ' The new alias is the stored DescAlias, a space, then column 11, cut to
                        ' 255 characters; e.g. "GLU" and "glicemia" give "GLU glicemia". Each
                        ' update appends to what is already stored.
                        CmdInsert.Parameters.AddWithValue("@DescAlias", Strings.Left(PrendiCampo("DB" & CodiceMedico & ".DBO.EsamiLabValRiferimento", "DescAlias", "Codice = '" & riga(0) & "'", sqlconnDordalix) & " " & riga(11).ToString, 255))
                        CmdInsert.Parameters.AddWithValue("@Codice", riga(0).ToString)
                    Else
                        ' New exams get fixed defaults: Ticket 0, CodeRis 1, all reference limits
                        ' 0, Sub 1 and an empty DescAlias.
                        CmdInsert.CommandText = "INSERT INTO EsamiLabValRiferimento(Codice,Descrizione,Prezzo,Ticket,CodeRis,MaxUomo,MinUomo,MaxDonna,MinDonna,UnitàMisura,Sub,DescAlias,TIME_UPDATE,USER_UPDATE) VALUES (@Codice,@Descrizione,@Prezzo,0,1,0,0,0,0,@UnitaMisura,1,'',GETDATE(),@Utente)"
                        CmdInsert.Parameters.AddWithValue("@Codice", riga(0).ToString)
                        CmdInsert.Parameters.AddWithValue("@Descrizione", CStr(riga(1)))
                        CmdInsert.Parameters.AddWithValue("@Prezzo", riga(2).ToString)
                        CmdInsert.Parameters.AddWithValue("@UnitaMisura", riga(9).ToString)
                        CmdInsert.Parameters.AddWithValue("@Utente", If(CodiceMedico, ""))
                    End If

                Case "Prestazioni"
                    CmdInsert.Parameters.Clear()
                    If Val(PrendiCampo("Prestazioni", "count(CodicePrest)", "CodicePrest = '" & riga(0) & "'", sqlconnDordalix)) > 0 Then
                        CmdInsert.CommandText = "UPDATE Prestazioni SET CodiceCateg = @CodiceCateg,Descrizione=@Descrizione,TARIFFA=@Tariffa,TIME_UPDATE=GETDATE(),USER_UPDATE=@Utente,DescAlias = @DescAlias WHERE CodicePrest = @CodicePrest"
                        CmdInsert.Parameters.AddWithValue("@CodiceCateg", CInt(riga(1)))
                        CmdInsert.Parameters.AddWithValue("@Descrizione", CStr(riga(2)))
                        CmdInsert.Parameters.AddWithValue("@Tariffa", riga(3).ToString)
                        CmdInsert.Parameters.AddWithValue("@Utente", If(CodiceMedico, ""))
                        CmdInsert.Parameters.AddWithValue("@DescAlias", Strings.Left(PrendiCampo("DB" & CodiceMedico & ".DBO.Prestazioni", "DescAlias", "CodicePrest = '" & riga(0) & "'", sqlconnDordalix) & " " & riga(4).ToString, 255))
                        CmdInsert.Parameters.AddWithValue("@CodicePrest", riga(0).ToString)
                    Else
                        CmdInsert.CommandText = "INSERT INTO Prestazioni(CodicePrest,CodiceCateg,Descrizione,TARIFFA,DescAlias,Note,TIME_UPDATE,USER_UPDATE) VALUES (@CodicePrest,@CodiceCateg,@Descrizione,@Tariffa,'','',GETDATE(),@Utente)"
                        CmdInsert.Parameters.AddWithValue("@CodicePrest", riga(0).ToString)
                        CmdInsert.Parameters.AddWithValue("@CodiceCateg", CInt(riga(1)))
                        CmdInsert.Parameters.AddWithValue("@Descrizione", CStr(riga(2)))
                        CmdInsert.Parameters.AddWithValue("@Tariffa", CStr(riga(3)))
                        CmdInsert.Parameters.AddWithValue("@Utente", If(CodiceMedico, ""))
                    End If
                ' The caller passes only EsamiLab and Prestazioni, so CommandText is always set
                ' when ExecuteNonQuery runs below.
                Case Else
            End Select
            CmdInsert.ExecuteNonQuery()
        Next

        sqlconnPuls.Close()
        sqlconnDordalix.Close()

    End Sub

    Public Function RichiediConnessione() As Boolean
        ' Or is not short-circuiting, so both WinINet dial attempts always run, and the result is
        ' True if either returns non-zero.
        If (InternetAutodial(INTERNET_AUTODIAL_FORCE_ONLINE, 0) Or InternetAutodial(INTERNET_AUTODIAL_FORCE_UNATTENDED, 0)) <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function ConnAttiva() As Boolean
        ' The dial request's result is ignored; only the connected state checked next decides the
        ' return value.
        RichiediConnessione()
        Dim dwOptions As Long
        If InternetGetConnectedState(dwOptions, 0) <> 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub DownloadProgressCallback(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)

        ' The bar moves one step per progress event rather than to the reported percentage;
        ' Increment stops at Maximum.
        Me.PBScarico.Increment(1)

    End Sub

    Private Sub DownloadFileCallbackFST(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' With On Error Resume Next, a failure in unzipping or reading the XML skips to the next
        ' statement instead of raising.
        On Error Resume Next
        If Not e.Error Is Nothing Then
            MsgBox(InserisciLog(e.Error.Message), MsgBoxStyle.Critical)
            Exit Sub
        End If

        ScompattaZipFST(PathDownloadFST & fileDownload, PathDownloadFST) 'nella cartella backup

        If TipoFileFST = "XML" Then
            ReadXML(fileXMLFST)
        Else
            MsgBox(TipoFileFST)
        End If

    End Sub
    Public m_strURL As String
    ''' <summary>
    ''' Performs a GET on m_strURL, which must be set first, and returns the body decoded as ASCII,
    ''' so any non-ASCII bytes become '?'.
    ''' </summary>
    Public Function Scarica() As String
        Dim objWebRequest As WebRequest
        Dim objResponse As WebResponse
        objWebRequest = WebRequest.Create(m_strURL)
        objResponse = objWebRequest.GetResponse

        Dim lngCount As Integer = 0
        Dim ArrBuffer() As Byte
        ' ReDim with upper bound 128 gives 129 bytes, and each Read asks for at most 128 of them.
        ReDim ArrBuffer(128)
        Dim ResponseStream As IO.Stream
        Dim SB As StringBuilder

        lngCount = 0
        ResponseStream = objResponse.GetResponseStream
        ' The first chunk is read before the loop; the loop stops once Read returns 0, which marks
        ' the end of the stream.
        lngCount = ResponseStream.Read(ArrBuffer, 0, 128)
        SB = New StringBuilder("")
        Do
            If Not lngCount = 0 Then
                SB.Append(System.Text.Encoding.ASCII.GetString(ArrBuffer, 0, lngCount))
                lngCount = ResponseStream.Read(ArrBuffer, 0, 128)
            End If
            If lngCount = 0 Then Exit Do
        Loop

        Scarica = SB.ToString

    End Function

    ''' <summary>
    ''' Loads the XML from the backup folder and looks for the first Record whose AIC equals
    ''' CodiceFarmacoFST. On a match it gets a token from the service, builds the document request
    ''' from FOGLIETTO_VAR and the token, and passes it to RiceviFST. With no match, End stops the
    ''' program.
    ''' </summary>
    Private Sub ReadXML(ByVal fileXML As String)
        Dim Percorso As String = My.Application.Info.DirectoryPath & "\backup\" & fileXML
        Dim dataSet As New DataSet
        Dim ris As Boolean = False

        dataSet.ReadXml(Percorso)
        For i = 0 To dataSet.Tables("Record").Rows.Count - 1
            Dim aic As String = dataSet.Tables("Record").Rows(i).Item("AIC")

            If aic = CodiceFarmacoFST Then
                ris = True

                Dim descrizione As String = dataSet.Tables("Record").Rows(i).Item("DESCRIZIONE")
                Dim ditta As String = dataSet.Tables("Record").Rows(i).Item("DITTA")
                Dim foglietto_var As String = dataSet.Tables("Record").Rows(i).Item("FOGLIETTO_VAR")
                Dim dataModifica As String = dataSet.Tables("Record").Rows(i).Item("DATA_MODIFICA")
                Dim foglietto As String = dataSet.Tables("Record").Rows(i).Item("FOGLIETTO")
                Dim timestamp_ins As String = dataSet.Tables("Record").Rows(i).Item("TIMESTAMP_INS")
                Dim data_obbl_consegna As String = dataSet.Tables("Record").Rows(i).Item("DATA_OBBL_CONSEGNA")

                'ricava token
                Dim strURLToken As String = "http://ws1.servizi.farmastampati.it/Servizi/FS_GetToken.aspx?Username=YOUR_USERNAME&Password=YOUR_PASSWORD"
                Dim o As ScaricaURL = New ScaricaURL
                Dim t As String
                Dim strURLGetDoc As String

                o.SetURL(strURLToken)
                t = o.Scarica

                strURLGetDoc = "http://ds1.servizi.farmastampati.it/Servizi/FS_GetDocument.aspx?Doc=" & foglietto_var & "&Token=" & t

                ' Setting TipoFileFST to "PDF" means DownloadFileCallbackFST, which tests this
                ' field, will not call ReadXML for this download.
                TipoFileFST = "PDF"
                RiceviFST(foglietto_var + ".zip", foglietto_var + ".pdf", strURLGetDoc)

                ' Only the first matching record is used.
                Exit For
            End If
        Next

        If ris = False Then
            MsgBox("Farmaco selezionato non presente in FarmaStampati", MsgBoxStyle.Critical)
            End
        End If

    End Sub

    Private Sub ScompattaZipFST(ByVal PathZippato As String, ByVal PathFileScompattati As String)
        Guru4Net.Zip.UnZip(PathZippato, PathFileScompattati)
    End Sub

    ''' <summary>
    ''' Handles completion of downloads started by Ricevi, choosing the branch from the shared
    ''' fileDownload field. For contratto.zip it unzips into docs and opens the contract view. For
    ''' any other file it calls RinominaDordalix("NEW") before the error check, then unzips into the
    ''' application folder and refreshes the versions.
    ''' </summary>
    Private Sub DownloadFileCallback2(ByVal sender As Object, _
                  ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        On Error Resume Next

        If Me.fileDownload = "contratto.zip" Then
            If Not e.Error Is Nothing Then
                MsgBox(InserisciLog(e.Error.Message), MsgBoxStyle.Critical)
                Exit Sub
            End If
            ScompattaZip(My.Application.Info.DirectoryPath & "\" & fileDownload, My.Application.Info.DirectoryPath & "\" & "docs\")
            frmFatture.cmdFattura.Visible = False
            frmFatture.cmdContratto.Visible = True
            frmFatture.Show()

        Else

            Me.lblStat.Text = "Ricezione dati..........."
            Me.PBScarico.Value = 0
            Application.DoEvents()
            RinominaDordalix("NEW")
            If Not e.Error Is Nothing Then
                Me.Cursor = Cursors.Default
                MsgBox(InserisciLog(e.Error.Message), MsgBoxStyle.Critical)
                ' A failed program download closes the form after RinominaDordalix has already
                ' run.
                Me.Close()
                Exit Sub
            End If

            ScompattaZip(My.Application.Info.DirectoryPath & "\" & fileDownload, My.Application.Info.DirectoryPath & "\")
            GetAggVersions()

            If lstFatture.Columns(1).Width <> 420 Then
                ' When the two Tags still differ, componenti.zip is requested, and its completion
                ' runs this same callback again. The chain ends once GetAggVersions leaves the
                ' Tags equal.
                If lblProgDisp.Tag <> lblPrVer.Tag Then
                    Call Ricevi("componenti.zip")
                Else
                    Me.GroupBox4.Enabled = True
                    Me.GroupBox11.Enabled = True
                    Me.cmdFarmComp.Enabled = True
                    Me.cmdInfo.Enabled = True
                    Me.cmdEsci.Enabled = True
                    Me.btnKloud.Enabled = True
                    If TipoAccesso = "Client" Then
                        ' SetImp opens and closes the connection it receives, so sqlconn must be
                        ' closed when this line runs.
                        SetImp("VersioneClient", lblPrVer.Text, 1, sqlconn)
                    Else
                        SetImp("VersioneServer", lblPrVer.Text, 1, sqlconn)
                    End If
                    Me.lblStat.Text = "Aggiornamento completato!"
                    Application.DoEvents()
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the ini file in the application folder so that ChiaveFile is set to
    ''' VersioneProgramma. Only lines containing "=" are kept, so lines without one, such as section
    ''' headers or blank lines, are dropped. The key must match the text before the first "="
    ''' exactly, e.g. "Prog=1.2" with ChiaveFile "Prog" and version "1.3" becomes "Prog=1.3", and a
    ''' key missing from the file is appended at the end.
    ''' </summary>
    Private Sub CleanLines(ByVal ChiaveFile As String, ByVal VersioneProgramma As String)


        Dim sr As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\dordalix.ini")
        Dim line As String = ""
        Dim FileList As New ArrayList
        Dim ChiaveAggiornata As Boolean = False

        Do
            line = sr.ReadLine
            If Not line Is Nothing Then
                If line.IndexOf("=") > -1 Then
                    'Check if the key is already present....
                    If ChiaveFile = line.Split("=")(0) Then
                        FileList.Add(ChiaveFile & "=" & VersioneProgramma)
                        ChiaveAggiornata = True
                    Else
                        FileList.Add(line)
                    End If

                End If
            End If
        Loop Until line Is Nothing
        If ChiaveAggiornata = False Then
            FileList.Add(ChiaveFile & "=" & VersioneProgramma)
        End If
        ' The reader is closed before the writer reopens the same file with append set to False,
        ' which overwrites it.
        sr.Close()

        Dim sw As New System.IO.StreamWriter(My.Application.Info.DirectoryPath & "\dordalix.ini", False)
        Dim i As Integer
        For i = 0 To FileList.Count - 1
            sw.WriteLine(FileList(i))
        Next
        sw.Close()
    End Sub

    ''' <summary>
    ''' Replaces the setting for this key and for CodiceMedico by deleting it and then inserting it
    ''' again. The connection must be closed on entry, because it is opened here.
    ''' </summary>
    Public Sub SetImp(ByVal key As String, ByVal Value As String, ByVal Tipo As Integer, ByVal connessione As SqlClient.SqlConnection)
        Dim cmdUpdate As New SqlClient.SqlCommand
        connessione.Open()
        cmdUpdate.Connection = connessione
        cmdUpdate.CommandTimeout = 0
        cmdUpdate.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave=@Chiave AND CodMed=@CodMed"
        cmdUpdate.Parameters.AddWithValue("@Chiave", If(key, ""))
        cmdUpdate.Parameters.AddWithValue("@CodMed", If(CodiceMedico, ""))
        cmdUpdate.ExecuteNonQuery()
        ' The same command keeps @Chiave and @CodMed from the DELETE. The INSERT has no column
        ' list, so it relies on Impostazioni having exactly three columns in the order key, value,
        ' doctor code.
        cmdUpdate.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES (@Chiave,@Valore,@CodMed)"
        cmdUpdate.Parameters.AddWithValue("@Valore", If(Value, ""))
        cmdUpdate.ExecuteNonQuery()
        connessione.Close()
    End Sub


    ''' <summary>
    ''' Starts an asynchronous download of the named file into the application folder and returns at
    ''' once; progress and completion are handled by the two callbacks attached below.
    ''' </summary>
    Private Function Ricevi(ByVal file As String)

        Dim client As New WebClient

        ' Specify that the DownloadFileCallback2 method gets called
        ' when the download completes.

        Dim localfile As String = My.Application.Info.DirectoryPath & "\" & file
        ' The callback reads fileDownload to decide what to do, so only one download should be in
        ' progress at a time.
        fileDownload = file

        AddHandler client.DownloadFileCompleted, AddressOf DownloadFileCallback2
        AddHandler client.DownloadProgressChanged, AddressOf DownloadProgressCallback
        ' Call DownloadFileAsync with the URL of the file to retrieve
        ' and the local path and filename to store the file on.
        client.DownloadFileAsync(New System.Uri("http://www.dordalix.it/aggiornamento/" & file), localfile)

    End Function


End Class
