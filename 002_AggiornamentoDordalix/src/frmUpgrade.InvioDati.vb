' Collects changed rows from the local database named DB plus the group code and uploads them,
' compressed, through ProgressClient. The InviaDatialServer* subs set the wait cursor, status
' label and progress bar, pump messages, then call the matching sender. InviaDati lists the user
' tables and has TabelleInviaDati load each one's changed rows, with its primary key, into one
' shared DataSet. It then compresses the DataSet with dsCompress and sends the bytes; dsDeCompress
' reverses that encoding. Errors are logged through InserisciLog and end the process with End, as
' does a KO reply from the server.
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.io.compression
Imports ICSharpCode.SharpZipLib

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes one call per code in VettMedici, split on "|" with element 0 skipped; y rises in step
    ''' with x, so Vettore(y) is Vettore(x). Example: "|A|B" gives {"", "A", "B"}, UBound 2, so A
    ''' then B are sent, while a string with no "|" has UBound 0 and sends nothing.
    ''' </summary>
    Private Sub InviaDatialServerAnagraficaCFGruppo()
        Dim Vettore
        Dim y As Integer = 0
        Dim x As Integer
        Me.Cursor = Cursors.WaitCursor
        lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
        PBScarico.Value = 0
        ' DoEvents lets the label and bar repaint before the long synchronous call blocks the UI
        ' thread.
        Application.DoEvents()
        Vettore = Split(VettMedici, "|")
        If UBound(Vettore) > 0 Then
            For x = 1 To UBound(Vettore)
                y = y + 1
                InviaDatiAnagraficaCFGruppo(VersioneDBLocal, dataInvio.ToString, CodiceMedico, Vettore(y), False)
            Next x
        End If
    End Sub
    Private Sub InviaDatialServerAnagraficaControlloCF()
        Me.Cursor = Cursors.WaitCursor
        lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
        PBScarico.Value = 0
        Application.DoEvents()
        InviaDatiAnagraficaControlloCF(VersioneDBLocal, dataInvio.ToString, CodiceMedico, CodiceMedico, True)
    End Sub

    Private Sub InviaDatialServerAnagrafica()
        Me.Cursor = Cursors.WaitCursor
        lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
        PBScarico.Value = 0
        Application.DoEvents()
        InviaDatiAnagrafica(VersioneDBLocal, dataInvio.ToString, CodiceMedico, CodiceMedico, True)
    End Sub
    Private Sub InviaDatialServer(ByVal DataAggInvio As Date, ByVal InviaStep As Boolean, ByVal Passo As Integer, ByVal NumeroPassi As Integer)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The phase suffix appears only when the upload is split into steps, e.g. "FASE: 2 di
            ' 3".
            If NumeroPassi = 1 Then
                lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
            Else
                lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere - FASE: " & Passo & " di " & NumeroPassi
            End If
            PBScarico.Value = 0
            Application.DoEvents()
            InviaDati(VersioneDBLocal, DataAggInvio.ToString, CodiceMedico, CodiceMedico, InviaStep, Passo, NumeroPassi)
        Catch ex As Exception
            ' The error is logged and shown, then End terminates the whole application instead of
            ' returning to the caller.
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' DataAgg is the lower bound for TIME_UPDATE, and CodiceMedicoGruppo chooses the database
    ''' read. When both codes are equal, this is the owner case: it adds the datibase tables and
    ''' drops the USER_UPDATE filter.
    ''' </summary>
    Public Function InviaDati(ByVal Versioni As Integer, ByVal DataAgg As Date, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal InviaTutto As Boolean, ByVal Passo As Integer, ByVal NumeroPassi As Integer)
        Dim ris As String
        Dim client As Object = New ProgressClient
        ris = ""
        Dim ds As New DataSet()
        Dim objCMD As New SqlCommand
        Dim NewCrypt As String
        Dim Comprimi As Byte()
        Dim MyTabella As String = ""

        ' Targets the group's database on PathDB, allowing 600 seconds to connect.
        StringaConnessione = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppo & ";Persist Security Info=True;User ID=sa;Password=DB_PASSWORD_PLACEHOLDER;Connection Timeout=600"
        Try

            Dim objSel As SqlClient.SqlConnection
            Dim objCmdSel As SqlClient.SqlCommand
            Dim objDBAn As SqlClient.SqlDataReader
            Dim TabAn As DataTable
            Dim RowAn As DataRow

            'leggo tutte le tabelle della copia locale
            objSel = New SqlClient.SqlConnection(StringaConnessione)
            objSel.Open()
            ' xtype 'U' keeps only user tables; ordering by the first column, the name, fixes the
            ' order in which tables are loaded and named in errors.
            objCmdSel = New SqlClient.SqlCommand("SELECT * FROM SysObjects WHERE (xtype = 'U') order by 1", objSel)
            TabAn = New DataTable
            objDBAn = objCmdSel.ExecuteReader
            TabAn.Load(objDBAn)
            For Each RowAn In TabAn.Rows
                ' Tables that controllaTabella flags for "INVIA" are skipped. MyTabella and
                ' TabellaErrore hold the current table so that failure messages can name it.
                If controllaTabella(RowAn(0), "INVIA") = False Then
                    MyTabella = RowAn(0)
                    TabellaErrore = RowAn(0)
                    TabelleInviaDati(RowAn(0), ds, DataAgg, CodiceMedico, CodiceMedicoGruppo, InviaTutto, objSel)
                End If
            Next

            objDBAn.Close()
            objSel.Close()
            Dim Tabelle As DataTable
            Dim trovato As Boolean
            trovato = False
            ' Sending happens only if some loaded table has rows and is not flagged for "ESAMI";
            ' otherwise ris stays "" and nothing is sent.
            For Each Tabelle In ds.Tables
                If Tabelle.Rows.Count > 0 AndAlso controllaTabella(Tabelle.TableName, "ESAMI") = False Then
                    trovato = True
                    Exit For
                End If
            Next
            If trovato = True Then
                If CodiceMedico = CodiceMedicoGruppo Then
                    Dim conndb2 As SqlClient.SqlConnection
                    conndb2 = New SqlClient.SqlConnection("Data Source=" & PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=DB_PASSWORD_PLACEHOLDER;Connection Timeout=600")
                    Dim objCmd2El As SqlClient.SqlCommand
                    Dim objDBAn2 As SqlClient.SqlDataReader
                    Dim tabAn2 As DataTable
                    conndb2.Open()
                    ' KAPPAWEB holds up to six setting keys for this code, each joined to the
                    ' code's ANAGRAFICA STUDIO row for ASL, CF and DISTRETTO.
                    objCmd2El = New SqlClient.SqlCommand("SELECT I.CHIAVE,I.VALORE,A.ASL,A.CF,A.DISTRETTO FROM DATIBASE.DBO.[IMPOSTAZIONI] AS I, DATIBASE.DBO.[ANAGRAFICA STUDIO] AS A WHERE (I.Chiave='PasswordBelderioWeb' OR I.Chiave='ScadenzaPasswordBelderioWeb' OR I.Chiave = 'Pincode' OR I.Chiave = 'CodIdentificativo' OR I.Chiave = 'Nickname' OR I.Chiave = 'IndirizzoPostaPEC') AND I.CODMED=@CodiceMedico AND A.CODICEM=@CodiceMedico order by i.chiave desc", conndb2)
                    objCmd2El.Parameters.AddWithValue("@CodiceMedico", If(CodiceMedico, ""))
                    tabAn2 = New DataTable("KAPPAWEB")
                    objDBAn2 = objCmd2El.ExecuteReader
                    tabAn2.Load(objDBAn2)
                    objDBAn2.Close()
                    ds.Tables.Add(tabAn2)
                    Dim objCmdel3 As SqlClient.SqlCommand
                    ' GruppiPermessi adds the rows where this code is the titolare, so the owner's
                    ' group permissions travel with the data.
                    objCmdel3 = New SqlClient.SqlCommand("SELECT * FROM DATIBASE.DBO.GruppiPermessi WHERE CodiceMedicoTitolare=@CodiceMedico", conndb2)
                    objCmdel3.Parameters.AddWithValue("@CodiceMedico", If(CodiceMedico, ""))
                    Dim tabAn3 As DataTable
                    tabAn3 = New DataTable("GruppiPermessi")
                    Dim objDBAn3 As SqlClient.SqlDataReader
                    objDBAn3 = objCmdel3.ExecuteReader
                    tabAn3.Load(objDBAn3)
                    objDBAn3.Close()
                    ds.Tables.Add(tabAn3)
                    conndb2.Close()
                    ' The whole DataSet, extra tables included, becomes one gzip byte array, so
                    ' the payload is built entirely in memory.
                    Comprimi = dsCompress(ds)
                    PBScarico.Value = 0
                    Application.DoEvents()
                    client.Progress = PBScarico
                    client.ProgressDelegate = New UpdateDelegate(AddressOf Me.myUpdateDelegate)
                    client.Timeout = -1
                    ' The token is "*", the doctor code, a fixed marker and today's date as
                    ' ddMMyyyy, run through Crypt with a fixed key. It therefore changes every
                    ' day; for code 123 it reads "*123_ValnoLor_" plus the eight date digits.
                    NewCrypt = Crypt("*" & CodiceMedico & "_ValnoLor_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")
                    If NumeroPassi = 1 Then
                        lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati!"
                    Else
                        lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati! - FASE: " & Passo & " di " & NumeroPassi
                    End If
                    Application.DoEvents()
                    ' The sentinel date forces the full-upload flag sent to the server. Rows were
                    ' already selected with the original flag, so only the server call changes.
                    If DataAgg = CDate("01/01/1980 12:12:12") Then InviaTutto = True
                    TabellaErrore = ""

                    ris = client.InviaDati(Versioni, CodiceMedico, CodiceMedicoGruppo, Comprimi, NewCrypt, InviaTutto)

                Else
                    ' This is the same send without the datibase tables. Here TabellaErrore is not
                    ' cleared, so a send error still names the last table loaded.
                    Comprimi = dsCompress(ds)
                    PBScarico.Value = 0
                    Application.DoEvents()
                    client.Progress = PBScarico
                    client.ProgressDelegate = New UpdateDelegate(AddressOf Me.myUpdateDelegate)
                    client.Timeout = -1
                    NewCrypt = Crypt("*" & CodiceMedico & "_ValnoLor_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")
                    If NumeroPassi = 1 Then
                        lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati!"
                    Else
                        lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati! - FASE: " & Passo & " di " & NumeroPassi
                    End If
                    Application.DoEvents()
                    If DataAgg = CDate("01/01/1980 12:12:12") Then InviaTutto = True

                    ris = client.InviaDati(Versioni, CodiceMedico, CodiceMedicoGruppo, Comprimi, NewCrypt, InviaTutto)

                End If
            End If
            ' A "KO" reply is reported twice, once plain and once through the log, and then the
            ' program ends.
            If ris = "KO" Then
                Me.Cursor = Cursors.Default
                MsgBox("Invio non riuscito: " & MyTabella & " - il server ha risposto KO")
                MsgBox(InserisciLog(MyTabella & " - il server ha risposto KO"), MsgBoxStyle.Critical)
                End
            End If
        Catch ex As Exception
            ' With no command-line arguments, errors go to message boxes. With arguments,
            ' MessaggioErrore receives the last table name and error text instead; both paths end
            ' the process.
            If My.Application.CommandLineArgs.Count = 0 Then
                Me.Cursor = Cursors.Default
                ds = Nothing
                MsgBox("Invio non riuscito: " & MyTabella & " - " & ex.Message)
                MsgBox(InserisciLog(MyTabella & " - " & ex.Message), MsgBoxStyle.Critical)

                End
            Else
                MessaggioErrore(TabellaErrore, Err.Description, CodiceMedicoGruppo)
                End
            End If
        End Try
        ds = Nothing
        Me.Cursor = Cursors.Default
    End Function
    Private Sub TabelleInviaDati(ByVal tabella As String, ByRef ds As DataSet, ByVal DataAgg As Date, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal inviatutto As Boolean, ByVal objConn As SqlConnection)
        Try

            Dim DBAn As SqlClient.SqlDataReader
            Dim cmdAn As SqlClient.SqlCommand
            Dim schemaTab As SqlDataReader, Schema As DataTable
            Dim TabAn As DataTable, RowAn As DataRow
            Dim Key() As DataColumn, myDate As Date

            ' dtproperties is never loaded or sent.
            If tabella <> "dtproperties" Then
                ' A full upload covers two years from DataAgg; e.g. 01/01/1980 selects TIME_UPDATE
                ' from 01/01/1980 up to, but not including, 01/01/1982.
                If inviatutto = True Then
                    myDate = DateAdd(DateInterval.Year, 2, DataAgg)
                    ' The dd/MM/yyyy format drops the time of day, so each bound starts at
                    ' midnight.
                    cmdAn = New SqlCommand("Select * From [" & tabella & "] where TIME_UPDATE >= CONVERT(SMALLDATETIME,'" & DataAgg.ToString("dd/MM/yyyy") & "') AND TIME_UPDATE < CONVERT(SMALLDATETIME,'" & myDate.ToString("dd/MM/yyyy") & "')", objConn)
                    DBAn = cmdAn.ExecuteReader

                ElseIf DataAgg > Date.Now Then
                    DataAgg = Date.Now
                    If CodiceMedico = CodiceMedicoGruppo Then
                        cmdAn = New SqlCommand("Select * From [" & tabella & "] where TIME_UPDATE >= CONVERT(SMALLDATETIME,'" & DataAgg.ToString("dd/MM/yyyy") & "')", objConn)
                        DBAn = cmdAn.ExecuteReader
                    Else
                        ' For non-owners, rows whose USER_UPDATE equals the group code are left
                        ' out.
                        cmdAn = New SqlCommand("Select * From [" & tabella & "] where TIME_UPDATE >= CONVERT(SMALLDATETIME,'" & DataAgg.ToString("dd/MM/yyyy") & "') AND USER_UPDATE <> @CodiceMedicoGruppo", objConn)
                        cmdAn.Parameters.AddWithValue("@CodiceMedicoGruppo", If(CodiceMedicoGruppo, ""))
                        DBAn = cmdAn.ExecuteReader
                    End If
                Else
                    If CodiceMedico = CodiceMedicoGruppo Then
                        cmdAn = New SqlCommand("Select * From [" & tabella & "] where TIME_UPDATE >= CONVERT(SMALLDATETIME,'" & DataAgg.ToString("dd/MM/yyyy") & "')", objConn)
                        DBAn = cmdAn.ExecuteReader
                    Else
                        cmdAn = New SqlCommand("Select * From [" & tabella & "] where TIME_UPDATE >= CONVERT(SMALLDATETIME,'" & DataAgg.ToString("dd/MM/yyyy") & "') AND USER_UPDATE <> @CodiceMedicoGruppo", objConn)
                        cmdAn.Parameters.AddWithValue("@CodiceMedicoGruppo", If(CodiceMedicoGruppo, ""))
                        DBAn = cmdAn.ExecuteReader
                    End If
                End If
                TabAn = New DataTable
                TabAn.Load(DBAn)
                TabAn.TableName = tabella
                DBAn.Close()

                ' "where 1=2" returns no rows, but KeyInfo makes the schema table carry the IsKey
                ' flags.
                cmdAn = New SqlCommand("Select * From [" & TabAn.TableName & "] where 1=2", objConn)
                schemaTab = cmdAn.ExecuteReader(CommandBehavior.KeyInfo)
                Schema = schemaTab.GetSchemaTable

                ' Key starts with one empty slot; the first key column fills it and each further
                ' one grows the array by one. For example, keys ID and ANNO give {ID, ANNO}.
                ReDim Key(0)
                For Each RowAn In Schema.Rows
                    If RowAn("IsKey") Then
                        If Key(0) IsNot Nothing Then
                            ReDim Preserve Key(Key.Length)
                        End If
                        Key(Key.Length - 1) = TabAn.Columns.Item(RowAn("ColumnName"))
                    End If
                Next
                schemaTab.Close()
                ' With no key column, Key becomes an empty array, so PrimaryKey is cleared rather
                ' than set to a Nothing column.
                If Key(0) Is Nothing Then ReDim Key(-1)
                TabAn.PrimaryKey = Key
                ' ds is the accumulator shared with InviaDati, so each table name can be added
                ' only once.
                ds.Tables.Add(TabAn)
            End If
        Catch ex As Exception
            MsgBox(InserisciLog(tabella + " - " + ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Serialises the DataSet as XML straight into a gzip stream over memory.
    ''' </summary>
    Private Function dsCompress(ByVal MyDataSet As DataSet) As Byte()
        Try

            Dim ms As New System.IO.MemoryStream()
            Dim xm As New XmlSerializer(GetType(DataSet))
            Dim zipper As New GZipStream(ms, CompressionMode.Compress)

            xm.Serialize(zipper, MyDataSet)
            zipper.Flush()
            ' Close writes the final gzip block. MemoryStream.ToArray still works on a closed
            ' stream, so reading it after Close returns the complete data.
            zipper.Close()
            Return ms.ToArray()
        Catch ex As Exception
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Function

    ''' <summary>
    ''' Reverses dsCompress: the bytes must be gzip-compressed XmlSerializer output of a DataSet, or
    ''' deserialisation fails and the process ends.
    ''' </summary>
    Private Function dsDeCompress(ByVal MyBinaryData As Byte()) As DataSet
        Try
            Dim ms As System.IO.MemoryStream = New System.IO.MemoryStream(MyBinaryData)
            Dim xm As XmlSerializer = New XmlSerializer(GetType(DataSet))
            Dim unzipper As GZipStream = New GZipStream(ms, CompressionMode.Decompress)
            Return CType(xm.Deserialize(unzipper), DataSet)
        Catch ex As Exception
            MsgBox(InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
    End Function
End Class
