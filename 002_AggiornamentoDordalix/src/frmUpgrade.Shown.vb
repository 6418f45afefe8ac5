' Handles the updater form's events, and runs the task selected by the command line. When the form
' is shown it opens the shared connection, lists invoices and checks the doctor's tax code. It
' then reads the first command-line argument, looking for a marker that starts at its second
' character; the argument's fields are separated by "|". Each mode shrinks the form to a small
' progress window, runs one job and ends the process with End. With no argument the form stays
' interactive, and Timer1 either loads update data or disables the buttons. GestioneGruppo must
' fill CodiceMedicoGruppo before InviaDatialServerGruppo reads it.
Imports AggiornamentoDordalix.indir
Imports System.Net
Imports System.IO
Imports System.Xml
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports AggiornamentoDordalix.EasySQL
Imports System.IO.Packaging
Imports System.IO.Compression
Imports Microsoft.VisualBasic.FileIO
Imports AggiornamentoDordalix.Guru4Net.Zip
Imports p7m.Net
Imports p7m.Net.Unformatted


Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only in server access mode, the two database files on the server path are first deleted and
    ''' then copied fresh from the application folder. Kill must come first because File.Copy
    ''' without overwrite throws when the target exists. End then stops the whole process, not just
    ''' this form.
    ''' </summary>
    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        If Len(PercorsoServer) > 0 And TipoAccesso = "Server" Then
            If Dir(PercorsoServer & "\Report.mdb") <> "" Then
                Kill(PercorsoServer & "\Report.mdb")
            End If
            If Dir(PercorsoServer & "\MVuoto.mdb") <> "" Then
                Kill(PercorsoServer & "\MVuoto.mdb")
            End If
            If Dir(My.Application.Info.DirectoryPath & "\Report.mdb") <> "" Then
                System.IO.File.Copy(My.Application.Info.DirectoryPath & "\Report.mdb", PercorsoServer & "\Report.mdb")
            End If
            If Dir(My.Application.Info.DirectoryPath & "\MVuoto.mdb") <> "" Then
                System.IO.File.Copy(My.Application.Info.DirectoryPath & "\MVuoto.mdb", PercorsoServer & "\MVuoto.mdb")
            End If
        End If

        End
    End Sub

   

    Private Sub lstFatture_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFatture.DoubleClick
        Dim FileCaricato As Byte()
        Dim myString As String

        Dim myWebClient As New WebClient()
        ' Double-click does nothing when the list is empty or when the second column is exactly
        ' 420 wide.
        If lstFatture.Items.Count > 0 And lstFatture.Columns(1).Width <> 420 Then

            ' The list is disabled during the download so it cannot be clicked again. Finally
            ' re-enables it and closes the file handle even if the download or write fails.
            ' intFileNum starts at 0, so only a handle from FreeFile is closed.
            lstFatture.Enabled = False
            Dim intFileNum As Short = 0
            Try
                ' Needs a selected item; its Tag is appended to the base address to form the
                ' download path.
                FileCaricato = myWebClient.DownloadData("https://portal.example/" & lstFatture.SelectedItems(0).Tag)
                myString = System.Text.Encoding.ASCII.GetString(FileCaricato)

                ' The file is always named after the doctor code, so each download replaces the
                ' previous one. It is deleted first because opening in Binary mode does not
                ' truncate, and a longer old file would leave its trailing bytes behind.
                Dim FileFattura As String = My.Application.Info.DirectoryPath & "\docs\" & CodiceMedico & ".jpg"
                intFileNum = FreeFile()

                If System.IO.File.Exists(FileFattura) Then
                    Kill(FileFattura)
                End If
                FileOpen(intFileNum, FileFattura, OpenMode.Binary)

                Dim strFileContent As String = Space(FileLen(FileFattura))
                FilePut(intFileNum, FileCaricato)
            Finally
                If intFileNum <> 0 Then
                    FileClose(intFileNum)
                End If
                myWebClient.Dispose()
                lstFatture.Enabled = True
            End Try

            ' Reached only when the Try block succeeded, because an exception leaves the method
            ' through Finally before this line.
            frmFatture.Show()


        End If
    End Sub

    Private Sub cmdContratto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Ricevi("contratto.zip")
        frmFatture.Show()
    End Sub

    Private Sub ScompattaZip(ByVal PathZippato As String, ByVal PathFileScompattati As String)
        UnZip(PathZippato, PathFileScompattati)
    End Sub

    Private Sub cmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click

        History("www.vendor.example")

    End Sub

    Private Sub ApriNotePad(ByVal fname As String)

        Dim shl
        shl = CreateObject("Wscript.Shell")
        shl.Run("%windir%\notepad.exe " & fname)

    End Sub

    ''' <summary>
    ''' Opens its own connection and assigns it to sqlconn. If the settings hold an identifier for
    ''' this doctor, it is copied into the studio record. If not, the record's CF must be exactly 16
    ''' characters or updates are blocked.
    ''' </summary>
    Private Sub ControlloCFMedico()

        sqlconn = New SqlConnection(ConnStrDatiBase)
        sqlconn.Open()
        Dim cf As String = PrendiCampo("[IMPOSTAZIONI]", "VALORE", "CHIAVE='CodIdentificativo' AND CODMED='" & CodiceMedico & "'", sqlconn)


      
        If cf = "" Then
            Dim CFM As String

            CFM = PrendiCampo("[ANAGRAFICA STUDIO]", "CF", "CODICEM='" & CodiceMedico & "'", sqlconn)

            ' For example, an empty CF or one of 11 characters disables the update group and the
            ' cloud button, then opens the billing data form so the code can be entered.
            If CFM.ToString.Length <> 16 Then
                MsgBox("Attenzione, manca il suo Codice Fiscale. Si prega di inserirlo nella schermata successiva ed inviare i dati", MsgBoxStyle.Critical)
                MsgBox("Fino a che non verrà inserito il Codice Fiscale non sarà possibile effettuare aggiornamento del programma e Kloud", MsgBoxStyle.Critical)
                GroupBox4.Enabled = False
                btnKloud.Enabled = False
                frmDatiFatturazione.Show()

            End If

        Else
            Dim sqlcmdCF As New SqlClient.SqlCommand("UPDATE [ANAGRAFICA STUDIO] SET CF = @CF WHERE CODICEM = @CODICEM", sqlconn)
            sqlcmdCF.Parameters.AddWithValue("@CF", cf)
            sqlcmdCF.Parameters.AddWithValue("@CODICEM", If(CodiceMedico, ""))
            ' ExecuteScalar runs the UPDATE here; its return value is not used.
            sqlcmdCF.ExecuteScalar()

        End If


        sqlconn.Close()
    End Sub

    Private Sub frmUpgrade_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' sqlconn must already exist and be closed at this point, because Open throws on a
        ' connection that is already open.
        sqlconn.Open()
        VisualizzaFatture()
        ControlloCFMedico()
        If My.Application.CommandLineArgs.Count > 0 Then
            ' Mid takes characters 2 to 6, so the first character of the argument is ignored
            ' whatever it is.
            If Mid(My.Application.CommandLineArgs.Item(0), 2, 5) = "ARSAN" Then

                Dim vett As Object = Split(My.Application.CommandLineArgs.Item(0), "|")
                ' Needs at least three fields, since indexes 1 and 2 are read. For example,
                ' "?XXXXX|7|9" splits into three elements, giving UBound 2. The End below runs
                ' either way, so a matching argument with too few fields exits without doing any
                ' work.
                If UBound(vett) > 1 Then
                    gRevisione = vett(1)
                    gAnno = vett(2)

                    PictureBox1.Visible = False
                    lblStat.Location = New System.Drawing.Point(4, 8)
                    lblDataUltimoInvioKloud.Location = New System.Drawing.Point(4, 35)
                    PBScarico.Location = New System.Drawing.Point(4, 60)
                    Me.Height = 120
                    StartPosition = FormStartPosition.CenterScreen
                    ControlBox = False
                    Me.Text = "INVIO ARSAN - SCHEDE GESTIONE INTEGRATA DIABETE TIPO 2 "

                    System.Windows.Forms.Application.DoEvents()
                    AvvioArsan()

                    MsgBox("Invio Completato.", MsgBoxStyle.Information)

                End If
                End

            End If
        End If


        If My.Application.CommandLineArgs.Count > 0 Then
            Dim NomeTab As String, CodicePazienteAFT As String, CodiceMedicoAFT As String, CodiceMedicoTitolareAFT As String
            NomeTab = ""
            CodicePazienteAFT = ""
            CodiceMedicoAFT = ""
            CodiceMedicoTitolareAFT = ""
            Dim ParamAFT As Object
            Dim DataUltimaTransAFT As DateTime
            ' AFT fields in order: table name, patient code, doctor code, owning doctor code, last-transaction date.
            If Mid(My.Application.CommandLineArgs.Item(0), 2, 3) = "AFT" Then
                ParamAFT = Split(My.Application.CommandLineArgs.Item(0), "|")
                If UBound(ParamAFT) > 0 Then
                    NomeTab = ParamAFT(1)
                    CodicePazienteAFT = ParamAFT(2)
                    CodiceMedicoAFT = ParamAFT(3)
                    CodiceMedicoTitolareAFT = ParamAFT(4)
                    Dim dt As DateTime
                    ' Convert.ToDateTime parses with the current culture. Replacing "." with ":"
                    ' turns a period time separator into a colon in the formatted text.
                    dt = Convert.ToDateTime(ParamAFT(5))
                    DataUltimaTransAFT = dt.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":")

                End If
            Else

                'controllo lo storico dei pagamento
                If ContrattoFirmato = "0" Then

                    MsgBox(MessaggioContratto, MsgBoxStyle.Exclamation)
                    Me.Close()
                End If

                ' Runs even after Me.Close above, because Close does not return from this method.
                DateAggiornamenti()
            End If

            ' Any command-line argument, whatever its mode, switches to the compact progress
            ' layout. The FST branch later shrinks the form further, to height 50.
            PictureBox1.Visible = False
            lblStat.Location = New System.Drawing.Point(4, 8)
            If Mid(My.Application.CommandLineArgs.Item(0), 2, 3) = "AFT" Then
                lblDataUltimoInvioKloud.Visible = False
            End If
            lblDataUltimoInvioKloud.Location = New System.Drawing.Point(4, 35)
            PBScarico.Location = New System.Drawing.Point(4, 60)
            lblAvviso.Location = New System.Drawing.Point(4, 85)
            Me.Height = 140


            StartPosition = FormStartPosition.CenterScreen
            ControlBox = False
            Me.Text = "KLOUD DORDALIX"

            ' DoEvents lets the resized form repaint before the long synchronous work that
            ' follows.
            System.Windows.Forms.Application.DoEvents()
            If Mid(My.Application.CommandLineArgs.Item(0), 2, 3) = "AFT" Then
                If NomeTab = "CartellaClinicaAFT" Then

                    ' Only the table name "CartellaClinicaAFT" is handled with a single call using
                    ' the doctor code as given.
                    RiceviDatidalServerAFT(NomeTab, CodicePazienteAFT, CodiceMedicoAFT, CodiceMedicoTitolareAFT, DataUltimaTransAFT)

                End If


                If NomeTab = "AnagraficaAFT" Then
                    Dim MediciAFT As Object
                    ' Element 0 of the "+"-separated list is skipped. Each later piece goes in the
                    ' doctor code position, one call per piece. For example, "a+b+c" makes two calls,
                    ' with b and c. Nothing is called unless there are at least two pieces.
                    MediciAFT = Split(CodiceMedicoAFT, "+")
                    If UBound(MediciAFT) > 0 Then
                        Dim xAFT As Integer
                        For xAFT = 1 To UBound(MediciAFT)

                            RiceviDatidalServerAFT(NomeTab, CodicePazienteAFT, MediciAFT(xAFT), CodiceMedicoTitolareAFT, DataUltimaTransAFT)
                        Next
                    End If
                End If
                End

            ElseIf Mid(My.Application.CommandLineArgs.Item(0), 2, 3) = "FST" Then

                Me.Height = 50
                StartPosition = FormStartPosition.CenterScreen
                ControlBox = False
                Me.Text = "Scarico Foglio FarmaStampati"

                System.Windows.Forms.Application.DoEvents()

                ' The fields only need to exist, at least two; their values are not read. Paths,
                ' file names and the product code are fixed values.
                Dim ParamFST As Object = Split(My.Application.CommandLineArgs.Item(0), "|")
                If UBound(ParamFST) > 0 Then

                    PathDownloadFST = My.Application.Info.DirectoryPath & "\backup\"
                    fileZIPFST = "FS_Archivio.zip"
                    fileXMLFST = "FS_Archivio.xml"
                    CodiceFarmacoFST = "039798032"
                    TipoFileFST = "XML"
                    ' The download is asynchronous, so this call returns at once and
                    ' DownloadFileCallbackFST handles completion.
                    RiceviFST(fileZIPFST, fileXMLFST, "http://ws1.servizi.farmastampati.it/Servizi/FS_GetDataSet.aspx?Username=YOUR_USERNAME&Password=YOUR_PASSWORD")

                End If
            Else

                ' CInt of lblFarm.Text decides what happens next. A positive number updates the
                ' tables, compacts the database and ends the process. Zero or a negative number
                ' leaves the form open. Non-numeric text throws, and the Catch ends the process.
                AvvioKloud()
                Try
                    If CInt(lblFarm.Text) > 0 Then

                        AggiornamentoTabelle(lblFarm.Text, "TabelleKloud", "0000")


                        CompattaDB("datibase")

                        End
                    End If
                Catch ex As Exception
                    End

                End Try

            End If

        End If
    End Sub
    ''' <summary>
    ''' Deletes any earlier zip and XML from the download folder and records the zip name in
    ''' fileDownload. It then starts the download into that folder.
    ''' </summary>
    Private Function RiceviFST(ByVal fileZIP As String, ByVal fileXML As String, ByVal URLScarico As String)

        Dim myWebClient As New WebClient()

        Dim downloadPath As String
        downloadPath = PathDownloadFST & fileZIP
        fileDownload = fileZIP

        If System.IO.File.Exists(PathDownloadFST & fileZIP) Then
            Kill(PathDownloadFST & fileZIP)
        End If

        If System.IO.File.Exists(PathDownloadFST & fileXML) Then
            Kill(PathDownloadFST & fileXML)
        End If

        ' The completion handler is attached before the download starts, so the event cannot fire
        ' unheard.
        AddHandler myWebClient.DownloadFileCompleted, AddressOf DownloadFileCallbackFST
        Dim downloadUri As New System.Uri(URLScarico)


        myWebClient.DownloadFileAsync(downloadUri, downloadPath)


    End Function

    Private Sub cmdConn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConn.Click
        MsDeletePaziente("RSSMRA80A01H501U")
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Disabling the timer first makes this check run once each time the timer is enabled.
        Timer1.Enabled = False
        If ConnAttiva() Then
            DateAggiornamenti()
            ' The connection is opened only around GetAggVersions and closed right after.
            sqlconn.Open()
            GetAggVersions()

            sqlconn.Close()

            News("www.vendor.example")
            lblStat.Text = ""
            System.Windows.Forms.Application.DoEvents()

        Else

            ' Without a connection every update, contract and info control is disabled, and the
            ' status line asks the user to reconnect.
            GroupBox4.Enabled = False
            GroupBox11.Enabled = False
            btnTabelle.Enabled = False

            cmdProg.Enabled = False
            cmdFarmComp.Enabled = False
            cmdContratto.Enabled = False

            cmdInfo.Enabled = False

            lblStat.Text = "Connessione ad internet non rilevata... si prega di connettersi e riprovare!"
            System.Windows.Forms.Application.DoEvents()


        End If

    End Sub
    ''' <summary>
    ''' For each group doctor, takes a start date one month before that doctor's DataAgg and sends
    ''' the data from that date. With no row or a null DataAgg it uses a fixed early default.
    ''' DateAdd clamps the day, so the 31st becomes the last day of a shorter previous month.
    ''' </summary>
    Private Sub InviaDatialServerGruppo()
        Dim DataScarico As String = ""
        Dim CodMedCopy As String = ""
        Try

            sqlconn = New SqlConnection(ConnStrDatiBase)
            Dim c As Integer
            Dim sqlcmd As SqlClient.SqlCommand
            Dim mReader As SqlDataReader
            ' Index 0 is skipped because GestioneGruppo builds the list with a leading "|". For
            ' example, "|A|B" splits into "", "A" and "B", so the loop sends for A and B.
            If UBound(CodiceMedicoGruppo) > 0 Then
                For c = 1 To UBound(CodiceMedicoGruppo)
                    sqlconn.Open()


                    sqlcmd = New SqlClient.SqlCommand("SELECT DataAgg FROM datibase.dbo.Gruppi WHERE CodMed=@CodMed AND CodMedOwn=@CodMedOwn", sqlconn)
                    sqlcmd.Parameters.AddWithValue("@CodMed", CStr(CodiceMedicoGruppo(c)))
                    sqlcmd.Parameters.AddWithValue("@CodMedOwn", If(CodiceMedico, ""))
                    mReader = sqlcmd.ExecuteReader()

                    If mReader.HasRows = False Then
                        DataScarico = "01/01/1980"
                    Else
                        ' If several rows match, the last row read sets DataScarico.
                        While mReader.Read
                            If Not IsDBNull(mReader("DataAgg")) Then
                                Dim dt As Date = DateAdd(DateInterval.Month, -1, mReader("DataAgg"))
                                DataScarico = dt.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":")
                            Else
                                DataScarico = "01/01/1980"
                            End If

                        End While

                    End If
                    sqlconn.Close()
                    ' Keeps the current doctor code so that an error message names the doctor
                    ' being processed.
                    CodMedCopy = CodiceMedicoGruppo(c)
                    InviaDati(VersioneDBLocal, DataScarico.ToString, CodiceMedico, CodiceMedicoGruppo(c), False, 1, 1)

                Next
            End If





        Catch ex As Exception
            ' Any failure is logged and ends the process, so the remaining doctors in the group
            ' are not sent.
            MsgBox(InserisciLog(CodMedCopy & " - " & ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Collects the codes of doctors owned by the current doctor, excluding the doctor himself.
    ''' Each code is appended to VettMedici after a "|", and the result is split into
    ''' CodiceMedicoGruppo.
    ''' </summary>
    Private Sub GestioneGruppo()

        Try


            Dim i As Integer = 0
            sqlconn = New SqlConnection(ConnStrDatiBase)
            sqlconn.Open()

            Dim mCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT CodMed FROM datibase.dbo.Gruppi WHERE CodMed <> @CodMed and CodMedOwn=@CodMed", sqlconn)
            ' The same parameter fills both conditions. If(CodiceMedico, "") ensures it always has
            ' a value.
            mCommand.Parameters.AddWithValue("@CodMed", If(CodiceMedico, ""))
            Dim mReader As SqlDataReader = mCommand.ExecuteReader()
            While mReader.Read

                VettMedici = VettMedici & "|" & mReader("CodMed")

            End While
            sqlconn.Close()

            CodiceMedicoGruppo = Split(VettMedici, "|")

        Catch ex As Exception
            ' An error is logged and ends the process, so CodiceMedicoGruppo is left unchanged.
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try


    End Sub

End Class
