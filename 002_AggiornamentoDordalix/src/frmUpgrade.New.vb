' Windows form that prepares the workstation for a program update and starts it. The constructor
' reads dordalix.ini and opens a SQL Server connection to the datibase catalog. It then settles
' the doctor code, region and access mode, and makes sure the update key is set. It also fills the
' version, name and last-send labels, and closes the connection at the end. The update button
' moves the current executable aside, deletes two local Access files and starts the download of
' dordalix.zip through Ricevi. Settings pass between methods through the form's fields and the
' indir members.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Imports System.ComponentModel ' This namespace contains classes for allowing you to execute code asynchronously, and other miscellaneous 
Imports System.IO
Imports System.Net.Sockets ' This namespace contains the TCP and UDP protocol classes
Imports System.IO.File
Imports System.net.Mail
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.SqlTypes

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form
    Dim StringaConnessione As String = ""
    Dim dataInvio As String = ""
    Dim dataRicevi As String = ""
    Dim VersioneDBServer As String = ""
    Dim VettMedici As String = ""
    Dim NumPrescCancellate As Integer = 999999
    Dim Errore As String = ""
    Dim MostraFrmGruppo As Boolean = False
    Dim RiceviTutto As Boolean = False
    Dim TabellaErrore As String = ""
    ''' <summary>
    ''' Holds the TipoAccesso value from dordalix.ini. Only "Server", "SecondoStudio" and "Client"
    ''' trigger a branch in the constructor; any other value leaves CodiceMedicoUtilizzatore unset
    ''' there.
    ''' </summary>
    Dim TipoAccesso As String = ""

    ''' <summary>
    ''' Holds the PercorsoDatiBase value from dordalix.ini, stripped of one trailing slash or
    ''' backslash so that "\fname.ini" can be appended without doubling the separator.
    ''' </summary>
    Dim PercorsoServer As String = ""
    Dim PathDownloadFST As String = ""
    Dim fileZIPFST As String = ""
    Dim fileXMLFST As String = ""
    Dim CodiceFarmacoFST As String = ""
    Dim TipoFileFST As String = ""

    ''' <summary>
    ''' The rename runs before the connection check, so DordaLixNew.exe is moved to DordaLixOLD.exe
    ''' even when ConnAttiva fails.
    ''' </summary>
    Private Sub cmdProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProg.Click
        RinominaDordalix("OLD")
        If ConnAttiva() Then

            'inizio
            PBScarico.Value = 0
            ' Every control that could start another operation is disabled before the download
            ' begins, so the user cannot run two actions at once.
            Me.Cursor = Cursors.WaitCursor
            GroupBox4.Enabled = False
            GroupBox11.Enabled = False
            cmdFarmComp.Enabled = False
            cmdEsci.Enabled = False
            btnKloud.Enabled = False

            lblStat.Text = "Ricezione dati in corso non interrompere l'operazione..........."
            lblStat.Visible = True

            ''14/07/2009--aggiunta
            System.Windows.Forms.Application.DoEvents()

            ' Report.mdb and MVuoto.mdb are deleted before the download, so they are absent while
            ' the new package is fetched. A missing file is skipped through the Dir test, because
            ' Kill would raise an error on it.
            If Dir(My.Application.Info.DirectoryPath + "\Report.mdb", FileAttribute.Normal) <> "" Then
                Kill(My.Application.Info.DirectoryPath + "\Report.mdb")
            End If
            If Dir(My.Application.Info.DirectoryPath + "\MVuoto.mdb", FileAttribute.Normal) <> "" Then
                Kill(My.Application.Info.DirectoryPath + "\MVuoto.mdb")
            End If
            'scarica DordaLix.Zip
            Ricevi("dordalix.zip")
        End If

    End Sub

    Private Sub GetAggVersions()
        ' The first line of componenti.ini is kept in the Tag of lblPrVer, not in its Text. If the
        ' file is absent, the Tag keeps its previous value.
        If Dir(My.Application.Info.DirectoryPath + "\componenti.ini", FileAttribute.Normal) <> "" Then
            Dim objReader As StreamReader
            objReader = File.OpenText(My.Application.Info.DirectoryPath + "\componenti.ini")
            lblPrVer.Tag = objReader.ReadLine
            objReader.Close()
        End If
        VersioneInstallata()
    End Sub

    ''' <summary>
    ''' "OLD" moves DordaLixNew.exe aside. Any other value either drops DordaLixOLD.exe when a new
    ''' exe exists, or renames OLD back to New when it does not. Errors such as a missing source or
    ''' an existing target are silently skipped.
    ''' </summary>
    Private Sub RinominaDordalix(ByVal Tipo As String)
        'Ripristina la condizione precedente
        On Error Resume Next
        If Tipo = "OLD" Then
            System.IO.File.Move(My.Application.Info.DirectoryPath + "\DordaLixNew.exe", My.Application.Info.DirectoryPath + "\DordaLixOLD.exe")
        Else
            If Dir(My.Application.Info.DirectoryPath + "\DordaLixNew.exe", FileAttribute.Normal) <> "" Then
                If Dir(My.Application.Info.DirectoryPath + "\DordaLixOLD.exe", FileAttribute.Normal) <> "" Then
                    Kill(My.Application.Info.DirectoryPath + "\DordaLixOLD.exe")
                End If
            Else
                System.IO.File.Move(My.Application.Info.DirectoryPath + "\DordaLixOLD.exe", My.Application.Info.DirectoryPath + "\DordaLixNew.exe")
            End If
        End If

        ' Restores normal error raising, so later errors in callers are no longer swallowed.
        On Error GoTo 0
    End Sub

    Private Sub VersioneInstallata()

        ' Nothing is refreshed when ConnAttiva reports no connection, so both labels keep their
        ' previous text.
        If ConnAttiva() Then

            Dim versInfo As System.Diagnostics.FileVersionInfo

            If Dir(My.Application.Info.DirectoryPath + "\dordalixnew.exe", FileAttribute.Normal) <> "" Then
                versInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(My.Application.Info.DirectoryPath + "\DordaLixNew.exe")
                lblPrVer.Text = versInfo.FileMajorPart & "." & versInfo.FileMinorPart & "." & versInfo.FilePrivatePart
            End If

            'imposta nome farmacia
            lblFarm.Text = PrendiCampo("datibase.dbo.Impostazioni", "Valore", "Chiave= '" & aggstr & "'", sqlconn)
            If lblFarm.Text = "" Then lblFarm.Text = "N/D"
        End If

    End Sub

    Public Sub New()
        InitializeComponent()
        'imposto il tutto in attesa
        Me.Cursor = Cursors.Default
        lblStat.Text = "Sono in fase di caricamento le informazioni necessarie per l’aggiornamento. Attendere....!"
        lblBackup.Text = "Al fine di garantire la conservazione dei dati della propria cartella" & vbCrLf & _
                         "Dordalix si consiglia di effettuare il kloud e/o il" & vbCrLf & _
                         "backup dati su pen drive almeno una volta alla settimana." & vbCrLf & _
                         "La nostra azienda non risponde dell'eventuale perdita di" & vbCrLf & _
                         "dati per guasti al PC e/o di malfunzionamenti del SO"
        ' DoEvents lets the form paint the waiting message before the slow configuration and
        ' database work below.
        System.Windows.Forms.Application.DoEvents()

        Dim idSecondoStudio As String
        Dim objReaderIniFile As StreamReader
        idSecondoStudio = ""

        If Dir(My.Application.Info.DirectoryPath + "\dordalix.ini", FileAttribute.Normal) <> "" Then

            objReaderIniFile = File.OpenText(My.Application.Info.DirectoryPath + "\dordalix.ini")


            Do While objReaderIniFile.Peek <> -1
                Dim fname As String
                fname = objReaderIniFile.ReadLine()
                Dim CampoENome As Object
                ' Only the text between the first and second "=" is kept, so a value that itself
                ' contains "=" is cut. Lines with no "=" are ignored by the UBound test.
                CampoENome = Split(fname, "=")
                If UBound(CampoENome) > 0 Then
                    If CampoENome(0) = "Percorso" Then indir.PathDB = CampoENome(1)
                    If CampoENome(0) = "TipoAccesso" Then TipoAccesso = CampoENome(1)
                    If CampoENome(0) = "IDSecStudio" Then idSecondoStudio = CampoENome(1)
                    If CampoENome(0) = "PercorsoDatiBase" Then
                        PercorsoServer = CampoENome(1)
                        If Len(PercorsoServer.ToString) > 0 Then
                            If Mid(PercorsoServer.ToString, Len(PercorsoServer.ToString), 1) = "\" Or Mid(PercorsoServer.ToString, Len(PercorsoServer.ToString), 1) = "/" Then PercorsoServer = Mid(PercorsoServer.ToString, 1, Len(PercorsoServer.ToString) - 1)
                        End If
                    End If
                End If

            Loop
            objReaderIniFile.Close()
        Else
            ' A missing configuration file ends the whole application here. No connection is ever
            ' opened in that case.
            MsgBox("Attenzione: impossibile aprire il file di configurazione, si prega di contattare il centro servizi al numero 0123456789")
            End
        End If

        indir.PathDB = Trim(indir.PathDB)

        'apro connessione
        indir.ConnStrDatiBase = "Data Source=" & indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=<user>;Password=<password>;Connection Timeout=600"

        indir.sqlconn = New SqlConnection(indir.ConnStrDatiBase)
        indir.sqlconn.Open()

        'recupero il codice medico
        Dim numStudi As Integer
        ' Prefixing "0" makes an empty result read as 0 rather than failing, and "3" becomes "03",
        ' which is 3.
        numStudi = Val("0" & PrendiCampo("[Anagrafica studio]", "Count(*)", "1=1", indir.sqlconn))
        ' With exactly one practice the code comes from the table. Otherwise it comes from the
        ' first line of medico.ini. If that file is missing, CodiceMedico keeps whatever value it
        ' already had.
        If numStudi = 1 Then
            indir.CodiceMedico = PrendiCampo("[Anagrafica studio]", "CodiceM", "1=1", indir.sqlconn)
        Else
            If Dir(My.Application.Info.DirectoryPath + "\medico.ini", FileAttribute.Normal) <> "" Then
                objReaderIniFile = File.OpenText(My.Application.Info.DirectoryPath + "\medico.ini")
                indir.CodiceMedico = objReaderIniFile.ReadLine()
                objReaderIniFile.Close()
            End If
        End If

        'imposto la regione e il codice dell'applicazione
        indir.Regione = PrendiCampo("[Anagrafica studio]", "Regione", "CodiceM='" & indir.CodiceMedico & "'", indir.sqlconn)
        ' Every Regione other than "160", including an empty one, gets the same text as "150".
        Select Case indir.Regione
            Case "150"
                indir.RegioneTesto = "REGIONE CAMPANIA"
            Case "160"
                indir.RegioneTesto = "REGIONE TELBELIA"
            Case Else
                indir.RegioneTesto = "REGIONE CAMPANIA"
        End Select

        'sostituito depositomed e poltronamed con server e secondoStudio, aggiunto cliente
        If TipoAccesso = "Server" Then
            indir.CodiceMedicoUtilizzatore = indir.CodiceMedico
        ElseIf TipoAccesso = "SecondoStudio" Then
            indir.CodiceMedicoUtilizzatore = CalcolaCodiceMedicoUtilizzatore(idSecondoStudio)
        ElseIf TipoAccesso = "Client" Then

            'leggo il codice medico del secondo studio dell'utente
            If Dir(PercorsoServer + "\fname.ini", FileAttribute.Normal) <> "" Then
                Dim fname As String
                objReaderIniFile = File.OpenText(PercorsoServer + "\fname.ini")
                fname = objReaderIniFile.ReadLine
                fname = objReaderIniFile.ReadLine
                objReaderIniFile.Close()
                idSecondoStudio = Trim(fname)

                If idSecondoStudio <> "0" Then
                    indir.CodiceMedicoUtilizzatore = CalcolaCodiceMedicoUtilizzatore(idSecondoStudio)
                Else
                    indir.CodiceMedicoUtilizzatore = indir.CodiceMedico
                End If
            End If

            'nascondo tutto tranne aggiornamento
            Label2.Visible = False
            Label5.Visible = False
            lblFarm.Visible = False
            lblFarmDisp.Visible = False
            btnTabelle.Visible = False
            cmdFarmComp.Visible = False
            btnDatiFatturazione.Visible = False
            cmdContratto.Visible = False

        End If

        'elimino i programmi terminati in modo anomalo
        Shell("TaskKill /im mailclient.exe", AppWinStyle.MinimizedFocus)
        Shell("TaskKill /im ServiziTelematici.exe", AppWinStyle.MinimizedFocus)

        'SE SERVER CONTROLLA SE IL TIPO AGE='3' PER EVITARE IL BLOCCO RIAPRENDO DORDALIX, 
        'ALTRIMENTI VIENE FATTO UN TENTATIVO PER SBROGLIARE LA SITUAZIONE 
        Dim tipoAgg As String
        ' On a server the key tipoagg is forced to "3". When it is not already "3", the row is
        ' deleted and two rows are inserted, so the next start takes the first branch. aggstr must
        ' be set before VersioneInstallata runs below, since that method reads the name with it.
        If TipoAccesso = "Server" Then
            'leggo tipoagg
            tipoAgg = PrendiCampo("datibase.dbo.Impostazioni", "Max(Valore)", "Chiave='tipoagg'", sqlconn)
            If tipoAgg = "3" Then
                aggstr = "aggiornamento3"
                fname = "ggiornamento3"
            Else
                'non e' 3 pertanto controllo se aggiornamento2 e' finito ok
                Dim comm As New SqlCommand

                comm.Connection = sqlconn
                comm.CommandTimeout = 0
                comm.CommandText = "DELETE DATIBASE.DBO.IMPOSTAZIONI WHERE CHIAVE = 'tipoagg'"
                comm.ExecuteNonQuery()

                comm.CommandTimeout = 0
                comm.CommandText = "INSERT INTO DATIBASE.DBO.IMPOSTAZIONI VALUES('tipoagg','3','000000')"
                comm.ExecuteNonQuery()

                comm.CommandTimeout = 0
                comm.CommandText = "INSERT INTO DATIBASE.DBO.IMPOSTAZIONI VALUES('aggiornamento3','480','000000')"
                comm.ExecuteNonQuery()

                aggstr = "aggiornamento3"
                fname = "ggiornamento3"
            End If
        End If

        'recupero lo stato di errore
        If My.Application.CommandLineArgs.Count = 0 Then
            VersioneInstallata()

            If Dir(My.Application.Info.DirectoryPath + "\erroreriparadb.txt", FileAttribute.Normal) <> "" Then
                MsgBox("ATTENZIONE: è necessario chiudere l'applicazione DordaLix per poter effettuare l'aggiornamento." & vbCrLf & "Oppure il DordaLix è stato chiuso in maniera errata." & vbCrLf & "Per ripristinare il corretto funzionamento del programma di aggiornamento, aprire la procedura di 'Servizi' e cliccare il tasto 'Sblocca Programma'", MsgBoxStyle.Critical)
                End
            End If

        End If

        If TipoAccesso = "Server" Then
            'dordalix2studio.exe non avrebbe piu' senso non e' detto che una volta rimesso in moto dordalix non si blocchi
            'e' bene pero' cancellarlo perche' cosi' si forza un tentativo di rimessa in moto del dordalix
            If Dir(My.Application.Info.DirectoryPath + "\kmed2studio.exe", FileAttribute.Normal) <> "" Then Kill(My.Application.Info.DirectoryPath + "\kmed2studio.exe")
            rbtNetMedicaTutto.Checked = True
        End If

        'data ultimo invio e ricevi
        DataUltimoInvio(sqlconn)
        DataUltimoKloud(sqlconn)

        sqlconn.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DataUltimoKloud(ByVal sqlconn As SqlClient.SqlConnection)
        ' The value is queried twice, once to test for a row and once to read it. Only the first
        ' 10 characters are shown, so a value such as "14/07/2009 10:30:00" displays as
        ' "14/07/2009".
        If PrendiCampo("datibase.dbo.INVII", "DATA", "TIPO='RICEVI' AND CODMED = '" & CodiceMedico & "'", sqlconn) <> "" Then
            lblDataUltimoInvioKloud.Text = "Ultimo Kloud il: " & Mid(PrendiCampo("datibase.dbo.INVII", "DATA", "TIPO='RICEVI' AND CODMED = '" & CodiceMedico & "'", sqlconn), 1, 10)
        Else
            lblDataUltimoInvioKloud.Text = ""
        End If
        '14/07/2009--aggiunta
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub DataUltimoInvio(ByVal sqlconn As SqlClient.SqlConnection)
        If PrendiCampo("datibase.dbo.INVII", "DATA", "TIPO='INVIOARSAN' AND CODMED = '" & CodiceMedico & "'", sqlconn) <> "" Then
            ' The first 16 characters are kept and each space in them becomes " alle ". For
            ' example "14/07/2009 10:30" becomes "14/07/2009 alle 10:30".
            lblDataUltimoInvioArsan.Text = "Ultimo Invio il: " & vbCrLf & Strings.Replace(Mid(PrendiCampo("datibase.dbo.INVII", "DATA", "TIPO='INVIOARSAN' AND CODMED = '" & CodiceMedico & "'", sqlconn), 1, 16), " ", " alle ")
        Else
            lblDataUltimoInvioArsan.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds a code from the first character of CodiceMedico shifted by the practice id, followed
    ''' by characters 2 to 6 unchanged. With "123456" and id 2: Asc("1") is 49, plus 17 plus 1 gives
    ''' 67, which is "C", so the result is "C23456".
    ''' </summary>
    Private Function CalcolaCodiceMedicoUtilizzatore(ByVal idSecondoStudio As Integer) As String
        Dim CodMedUsr As String
        If idSecondoStudio > 1 Then
            CodMedUsr = Chr(Asc(Mid(CodiceMedico, 1, 1)) + 17 + (idSecondoStudio - 1)) & Mid(CodiceMedico, 2, 5)
        Else
            ' For ids of 1 or less the character moves down by 17, but by 10 when CodiceMedico
            ' starts with "0" or when the shift would give an apostrophe. For example "8" (56)
            ' minus 17 gives 39, an apostrophe, so 56 minus 10 gives ".".
            CodMedUsr = Chr(Asc(Mid(CodiceMedico, 1, 1)) - 17 - (idSecondoStudio - 1)) & Mid(CodiceMedico, 2, 5)
            If Mid(CodiceMedico, 1, 2) = "00" Then CodMedUsr = Chr(Asc(Mid(CodiceMedico, 1, 1)) - 10 - (idSecondoStudio - 1)) & Mid(CodiceMedico, 2, 5)
            If Mid(CodiceMedico, 1, 1) = "0" Then CodMedUsr = Chr(Asc(Mid(CodiceMedico, 1, 1)) - 10 - (idSecondoStudio - 1)) & Mid(CodiceMedico, 2, 5)
            If Mid(CodMedUsr, 1, 1) = "'" Then CodMedUsr = Chr(Asc(Mid(CodiceMedico, 1, 1)) - 10 - (idSecondoStudio - 1)) & Mid(CodiceMedico, 2, 5)
        End If
        Return CodMedUsr
    End Function

    Private Sub DateAggiornamenti()
        ' Each call opens a new connection on ConnStrDatiBase and assigns it to sqlconn, replacing
        ' the previous reference.
        sqlconn = New SqlClient.SqlConnection(ConnStrDatiBase)
        sqlconn.Open()
        Dim rstI, rstR As SqlDataReader

        'recupera data ultimo invio
        Dim CmdI As New SqlClient.SqlCommand("SELECT Data FROM datibase.dbo.Invii " & _
                                             "WHERE CodMed=@CodMed AND TIPO='INVIO'", sqlconn)
        CmdI.Parameters.AddWithValue("@CodMed", If(CodiceMedico, ""))
        rstI = CmdI.ExecuteReader

        ' With no rows, or a null Data, the date falls back to "01/01/1980". With several rows the
        ' loop keeps the last row read, formatted as dd/MM/yyyy.
        If rstI.HasRows = False Then
            dataInvio = "01/01/1980"
        Else
            Do While rstI.Read
                If Not IsDBNull(rstI.Item("Data")) Then
                    dataInvio = (Convert.ToDateTime(rstI.Item("Data"))).ToString("dd/MM/yyyy")
                Else
                    dataInvio = "01/01/1980"
                End If
            Loop
        End If
        sqlconn.Close()

        'recupera data ultimo ricevi
        sqlconn.Open()
        Dim CmdR As New SqlClient.SqlCommand("SELECT Data FROM datibase.dbo.Invii " & _
                                             "WHERE CodMed=@CodMed AND TIPO='RICEVI'", sqlconn)
        CmdR.Parameters.AddWithValue("@CodMed", If(CodiceMedico, ""))
        rstR = CmdR.ExecuteReader

        If rstR.HasRows = False Then
            dataRicevi = "01/01/1980"
        Else
            Do While rstR.Read
                If Not IsDBNull(rstR.Item("Data")) Then
                    dataRicevi = (Convert.ToDateTime(rstR.Item("Data"))).ToString("dd/MM/yyyy")
                Else
                    dataRicevi = "01/01/1980"
                End If
            Loop
        End If
        sqlconn.Close()
    End Sub

End Class
