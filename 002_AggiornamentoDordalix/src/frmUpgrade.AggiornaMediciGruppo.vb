Imports System.Threading
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.Linq

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''NUOVA ROUTINE DI AGGIORNAMENTO DELLE ASSOCIAZIONI
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Function AggiornaMediciGruppodalServer(ByVal CodiceMedicoGruppo As String, ByVal DataAgg As Date, ByVal RiceviStep As Boolean, ByVal Passo As Integer, ByVal NumeroPassi As Integer) As String
        ' Holds the value returned to the caller. It is set only from a DataServer table with at
        ' least one row, so it stays Nothing when the payload is absent, is a single-table server
        ' message, or has no such table.
        Dim DataAggServer As String
        ' Declared As Object, so Progress, ProgressDelegate, Timeout and AggMediciGruppo are bound
        ' at run time. A misspelt member or a wrong argument count compiles, and only fails when
        ' reached, inside the Try blocks that end the program.
        Dim client As Object = New ProgressClient
        Dim ds As DataSet
        Dim bytesRic As Byte()
        Dim CryptSite As String
        ' Number read from the target database's VERSION table. It is sent to the server and
        ' passed to InserisciDatiTemp and CommitDati for every imported table.
        Dim vers As Integer
        Dim tb As System.Data.DataTable
        Dim Nominativo As String
        ' The default cursor is put back only at the end of the method and in the service-call
        ' handler; the other handlers end the program instead.
        Cursor = Cursors.WaitCursor
        Try
            ' A single-phase run shows the plain message; otherwise the phase is appended. For
            ' example, Passo 2 and NumeroPassi 3 give "... - FASE: 2 di 3". Each status change
            ' below follows the same pattern.
            If NumeroPassi = 1 Then
                lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere"
            Else
                lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere - FASE: " & Passo & " di " & NumeroPassi
            End If
            PBScarico.Value = 0
            ' All the work runs on the UI thread, so DoEvents is what lets the label and progress
            ' bar repaint between the long blocking steps.
            Application.DoEvents()
            Dim sqlconn As SqlConnection
            ' Each doctor has a catalog named DB followed by the code, so code 123 opens DB123.
            ' The group tables further down go to the shared datibase catalog instead.
            sqlconn = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppo & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
            sqlconn.Open()
            ' The condition 1=1 restricts nothing, so the version comes from whichever VERSION row
            ' PrendiCampo reads.
            vers = indir.PrendiCampo("VERSION", "NUMERO", "1=1", sqlconn)
            sqlconn.Close()
            Dim sqlconnGR As SqlConnection
            sqlconnGR = New SqlConnection(indir.ConnStrDatiBase)
            sqlconnGR.Open()
            ' The doctor's name is used only in the per-table status text.
            Nominativo = indir.PrendiCampo("GRUPPI", "MEDICO", "CODMED='" & CodiceMedicoGruppo & "'", sqlconnGR)
            sqlconnGR.Close()
            client.Progress = PBScarico
            client.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)
            client.Timeout = -1
            ' The token embeds the logged-in doctor's code and today's date formatted as ddMMyyyy,
            ' so the value changes from one calendar day to the next.
            CryptSite = indir.Crypt("*" & indir.CodiceMedico & "_DigitSite_" & Today.ToString("ddMMyyyy"), "<CRYPT_KEY>")
        Catch ex As Exception
            ' End terminates the process at once, without closing forms or running Dispose, so a
            ' setup failure never reaches the service call.
            MsgBox(indir.InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
        Try
            ' One service method serves two cases. AGGMEDICO is sent when the target is the
            ' logged-in doctor, and AGGMEDICIGRUPPO when it is another doctor of the group. The
            ' owner-only table branches below test the same comparison.
            If indir.CodiceMedico = CodiceMedicoGruppo Then
                bytesRic = client.AggMediciGruppo(vers, DataAgg, indir.CodiceMedico, CodiceMedicoGruppo, "AGGMEDICO", CryptSite, RiceviStep, indir.CodiceMedicoUtilizzatore)
            Else
                bytesRic = client.AggMediciGruppo(vers, DataAgg, indir.CodiceMedico, CodiceMedicoGruppo, "AGGMEDICIGRUPPO", CryptSite, RiceviStep, indir.CodiceMedicoUtilizzatore)
            End If
        Catch ex As Exception
            ' The cursor is restored before the message box, although End follows anyway.
            Cursor = Cursors.Default
            MsgBox(indir.InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
        Try
            If NumeroPassi = 1 Then
                lblStat.Text = "Scarico dati terminato. Decompressione dei dati in corso. Non interrompere."
            Else
                lblStat.Text = "Scarico dati terminato. Decompressione dei dati in corso. Non interrompere. - FASE: " & Passo & " di " & NumeroPassi
            End If
            Application.DoEvents()
            ' dsDeCompress turns the downloaded bytes into a DataSet. If it returns Nothing, all
            ' processing is skipped and the method returns Nothing after closing indir.sqlconn.
            ds = dsDeCompress(bytesRic)
            If NumeroPassi = 1 Then
                lblStat.Text = "Elaborazione dati...Attendere: l'operazione impiega alcuni minuti, non interrompere."
            Else
                lblStat.Text = "Elaborazione dati...Attendere: l'operazione impiega alcuni minuti, non interrompere. - FASE: " & Passo & " di " & NumeroPassi
            End If
            Application.DoEvents()
            If Not ds Is Nothing Then
                ' More than one table means a normal payload. A single table is read as a server
                ' message in its first cell and is handled in the Else branch.
                If ds.Tables.Count > 1 Then
                    PBScarico.Value = 0
                    ' The bar's range is the table count because the loop below increments it once
                    ' per table, whatever the table holds.
                    PBScarico.Maximum = ds.Tables.Count
                    Application.DoEvents()
                    ' A multi-table payload must contain MSDelete. If it is missing, Item returns
                    ' Nothing, tb.Rows throws, and the outer handler ends the program. Item falls
                    ' back to a case-insensitive match, and the exact TableName test then rejects
                    ' a table whose name differs only in case. Deletions are applied before any
                    ' table is imported.
                    tb = ds.Tables.Item("MSDelete")
                    If tb.Rows.Count > 0 And tb.TableName = "MSDelete" Then
                        If indir.CodiceMedico = CodiceMedicoGruppo Then
                            MsDeleteDaServer(tb, indir.CodiceMedico)
                        Else
                            MsDeleteDaServer(tb, CodiceMedicoGruppo)
                        End If
                    End If
                    ' Every table, MSDelete and DataServer included, passes through
                    ' controllaTabella. A False result imports the table into the target doctor's
                    ' catalog. A True result sends it to the owner-only branches, which ignore it
                    ' when the target is another doctor.
                    For Each tb In ds.Tables
                        PBScarico.Increment(1)
                        Application.DoEvents()
                        If indir.controllaTabella(tb.TableName, "GRUPPO") = False Then
                            'MAI PRESO QUESTO CODICE MEDICO TAB GRUPPO
                            If tb.Rows.Count > 0 Then
                                lblStat.Text = "Aggiornamento Dott.: " & Nominativo & " - Tabella:" & tb.TableName & " in corso..."
                                Application.DoEvents()
                                Dim sqlconn2 As SqlConnection
                                ' A new connection is opened for each table. It is closed only
                                ' when the import succeeds, because any exception ends the
                                ' program.
                                sqlconn2 = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppo & ";Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                                sqlconn2.Open()
                                If tb.TableName = "Anagrafica Pazienti" Then
                                    For Each dr2 As DataRow In tb.Rows
                                        ' Patient rows with column 10 or 12 blank are dropped when
                                        ' MsControlloIndirizzoPaziente returns True for columns 0
                                        ' and 1. VB's Or evaluates both blank tests every time.
                                        If dr2.Item(10).ToString.Trim = "" Or dr2.Item(12).ToString.Trim = "" Then
                                            If MsControlloIndirizzoPaziente(dr2.Item(0).ToString, dr2.Item(1).ToString) = True Then
                                                ' Delete on an unchanged row only marks it, so the
                                                ' For Each can continue. A row in the Added state
                                                ' would be removed at once, which would change the
                                                ' collection being enumerated.
                                                dr2.Delete()
                                            End If
                                        End If
                                    Next
                                    ' AcceptChanges physically removes the marked rows, so
                                    ' InserisciDatiTemp never receives them.
                                    tb.AcceptChanges()
                                End If
                                ' The table is passed to InserisciDatiTemp and then to CommitDati,
                                ' on the same open connection and with the same version number.
                                InserisciDatiTemp(tb, vers, sqlconn2)
                                'TUTTO OK
                                CommitDati(tb, vers, sqlconn2)
                                sqlconn2.Close()
                            End If
                        Else
                            ' Gruppo lists the group's members as code and name rows. Only the
                            ' owner's own run syncs it into datibase.dbo.Gruppi, adding and
                            ' pruning entries whose dbname is empty, null, local or (local).
                            If indir.CodiceMedico = CodiceMedicoGruppo And tb.TableName = "Gruppo" Then
                                Dim sqlconn9 As SqlConnection
                                sqlconn9 = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                                sqlconn9.Open()
                                ' Keys are the member codes. A repeated code in the payload makes
                                ' Add throw, which ends the program. Key lookups ignore case.
                                Dim CodmedArrivati As New Collection
                                ' One object is reused for every row, so all entries refer to the
                                ' same instance, which holds the last row's values. Only the keys
                                ' are read afterwards.
                                Dim objclsGruppo As New clsGruppo
                                If tb.Rows.Count > 0 Then
                                    Dim sqlcom As New SqlCommand
                                    For Each dr3 As DataRow In tb.Rows
                                        ' Counts local entries for this member under this owner.
                                        ' CommandTimeout 0 lets the command wait without limit.
                                        Dim cmdConta As New SqlCommand("SELECT COUNT(*) FROM DATIBASE.DBO.[Gruppi] WHERE CODMED=@CodMed AND CODMEDOWN = @CodMedOwn and (dbname='(local)' or dbname ='local' or dbname ='' or dbname is null)", sqlconn9)
                                        cmdConta.CommandTimeout = 0
                                        cmdConta.Parameters.AddWithValue("@CodMed", dr3(0).ToString)
                                        cmdConta.Parameters.AddWithValue("@CodMedOwn", indir.CodiceMedico)
                                        ' Prefixing "0" makes an empty result parse as 0. A count
                                        ' of 3 becomes "03" and then 3.
                                        Dim NumGruppi As Integer = CInt(Val("0" & Convert.ToString(cmdConta.ExecuteScalar())))
                                        If NumGruppi = 0 Then
                                            Dim cmdDbName As New SqlCommand("SELECT dbname FROM DATIBASE.DBO.[Gruppi] WHERE CODMED=@CodMed AND CODMEDOWN = @CodMedOwn", sqlconn9)
                                            cmdDbName.CommandTimeout = 0
                                            cmdDbName.Parameters.AddWithValue("@CodMed", dr3(0).ToString)
                                            cmdDbName.Parameters.AddWithValue("@CodMedOwn", indir.CodiceMedico)
                                            ' When there is no row at all, ExecuteScalar returns
                                            ' Nothing, which Convert.ToString turns into an empty
                                            ' string, so the member is inserted. A row whose
                                            ' dbname names another server blocks the insert. The
                                            ' texts "null" and "Null" count as local here,
                                            ' although the SQL filter above does not include them.
                                            Dim DbName As String = Convert.ToString(cmdDbName.ExecuteScalar())
                                            If Trim(DbName) = "" Or DbName = "(local)" Or DbName = "local" Or DbName = "null" Or DbName = "Null" Then
                                                sqlcom.CommandTimeout = 0
                                                sqlcom.Connection = sqlconn9
                                                ' A new member is added as a local entry, with an
                                                ' empty DBNAME, no DATAAGG and SCARICA 0.
                                                sqlcom.CommandText = "INSERT INTO DATIBASE.DBO.[Gruppi] (CODMED,MEDICO,DBNAME,CODMEDOWN,DATAAGG,SCARICA) VALUES (@CodMed,@Medico,'',@CodMedOwn,Null,0)"
                                                sqlcom.Parameters.Clear()
                                                sqlcom.Parameters.AddWithValue("@CodMed", dr3(0).ToString)
                                                sqlcom.Parameters.AddWithValue("@Medico", dr3(1).ToString)
                                                sqlcom.Parameters.AddWithValue("@CodMedOwn", indir.CodiceMedico)
                                                sqlcom.ExecuteNonQuery()
                                            End If
                                        End If
                                        objclsGruppo.CodMed = dr3(0).ToString
                                        objclsGruppo.Medico = dr3(1).ToString.Replace("'", "''")
                                        CodmedArrivati.Add(objclsGruppo, dr3(0).ToString)
                                    Next
                                    ' Finds this owner's local members, other than the owner's own
                                    ' row, that the payload no longer lists, and joins their codes
                                    ' with a leading "|". For example, local B, C and D with only
                                    ' B arriving give "|C|D". Split yields {"", "C", "D"} with
                                    ' UBound 2, and the loop from 1 deletes C and D.
                                    Dim sqlcmd1 As New SqlCommand("SELECT codmed FROM datibase.dbo.Gruppi WHERE CodMed <> @CodMedOwn and CodMedOwn=@CodMedOwn and (dbname='(local)' or dbname ='local' or dbname ='' or dbname is null)", sqlconn9)
                                    sqlcmd1.Parameters.AddWithValue("@CodMedOwn", indir.CodiceMedico)
                                    Dim ss As String = ""
                                    ' The reader is closed before the DELETE commands run on the
                                    ' same connection. That connection string does not enable
                                    ' multiple active result sets, so a second command cannot run
                                    ' while the reader is open.
                                    Dim rd1 As SqlDataReader = sqlcmd1.ExecuteReader()
                                    Do While rd1.Read()
                                        If Not CodmedArrivati.Contains((CType(rd1("CodMed"), String))) Then ss = ss & "|" & rd1("CodMed")
                                    Loop
                                    rd1.Close()
                                    Dim arSS As Object = Split(ss, "|")
                                    Dim sqlcmd As New SqlCommand
                                    ' With nothing to delete, ss is empty and Split returns one
                                    ' empty element. UBound is then 0, so the loop is skipped.
                                    If UBound(arSS) > 0 Then
                                        For i As Integer = 1 To UBound(arSS)
                                            sqlcmd.Connection = sqlconn9
                                            sqlcmd.CommandTimeout = 0
                                            ' The DELETE is not limited to local dbname values, so
                                            ' it removes every row for that member under this
                                            ' owner.
                                            sqlcmd.CommandText = "DELETE DATIBASE.DBO.[Gruppi] WHERE CodMed=@CodMed AND CODMEDOWN=@CodMedOwn"
                                            sqlcmd.Parameters.Clear()
                                            sqlcmd.Parameters.AddWithValue("@CodMed", CStr(arSS(i)))
                                            sqlcmd.Parameters.AddWithValue("@CodMedOwn", indir.CodiceMedico)
                                            sqlcmd.ExecuteNonQuery()
                                        Next
                                    End If
                                    objclsGruppo = Nothing
                                    CodmedArrivati = Nothing
                                    sqlconn9.Close()

                                    sqlconn9 = Nothing
                                Else
                                    ' An empty Gruppo table skips both the insert pass and the
                                    ' prune pass, so existing members stay as they are.
                                    sqlconn9.Close()
                                End If
                            Else
                                ' KAPPAWEB carries one row of account settings for the owner, and
                                ' only row 0 is read. Each non-empty column among the first six
                                ' replaces its Impostazioni key by a delete followed by an insert.
                                ' An empty column keeps the stored value.
                                If indir.CodiceMedico = CodiceMedicoGruppo And tb.TableName = "KAPPAWEB" Then
                                    If tb.Rows.Count > 0 Then
                                        Dim sqlcmd As New SqlCommand
                                        Dim sqlconnweb As New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                                        sqlconnweb.Open()
                                        sqlcmd.CommandTimeout = 0
                                        sqlcmd.Connection = sqlconnweb
                                        sqlcmd.Parameters.AddWithValue("@CodMed", indir.CodiceMedico)
                                        ' The single @Valore parameter is reused by every INSERT
                                        ' and is set just before each one. The INSERTs name no
                                        ' columns, so they depend on Impostazioni's column order
                                        ' being key, value, doctor code.
                                        Dim parValore As SqlParameter = sqlcmd.Parameters.AddWithValue("@Valore", "")
                                        If tb.Rows(0).Item(0).ToString <> "" Then
                                            sqlcmd.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave='Pincode' AND CodMed=@CodMed"
                                            sqlcmd.ExecuteNonQuery()
                                            parValore.Value = tb.Rows(0).Item(0).ToString
                                            sqlcmd.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES ('Pincode',@Valore,@CodMed)"
                                            sqlcmd.ExecuteNonQuery()
                                        End If
                                        If tb.Rows(0).Item(1).ToString <> "" Then
                                            sqlcmd.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave='PasswordBelderioWeb' AND CodMed=@CodMed"
                                            sqlcmd.ExecuteNonQuery()
                                            parValore.Value = tb.Rows(0).Item(1).ToString
                                            sqlcmd.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES ('PasswordBelderioWeb',@Valore,@CodMed)"
                                            sqlcmd.ExecuteNonQuery()
                                        End If
                                        ' Only the first 10 characters are kept, so a value shaped
                                        ' like dd/MM/yyyy HH:mm:ss is stored as its date part.
                                        If Mid(tb.Rows(0).Item(2).ToString, 1, 10) <> "" Then
                                            sqlcmd.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave='ScadenzaPasswordBelderioWeb' AND CodMed=@CodMed"
                                            sqlcmd.ExecuteNonQuery()
                                            parValore.Value = Mid(tb.Rows(0).Item(2).ToString, 1, 10)
                                            sqlcmd.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES ('ScadenzaPasswordBelderioWeb',@Valore,@CodMed)"
                                            sqlcmd.ExecuteNonQuery()
                                        End If
                                        If tb.Rows(0).Item(3).ToString <> "" Then
                                            sqlcmd.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave='Nickname' AND CodMed=@CodMed"
                                            sqlcmd.ExecuteNonQuery()
                                            parValore.Value = tb.Rows(0).Item(3).ToString
                                            sqlcmd.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES ('Nickname',@Valore,@CodMed)"
                                            sqlcmd.ExecuteNonQuery()
                                        End If
                                        If tb.Rows(0).Item(4).ToString <> "" Then
                                            sqlcmd.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave='TipoMedico' AND CodMed=@CodMed"
                                            sqlcmd.ExecuteNonQuery()
                                            parValore.Value = tb.Rows(0).Item(4).ToString
                                            sqlcmd.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES ('TipoMedico',@Valore,@CodMed)"
                                            sqlcmd.ExecuteNonQuery()
                                        End If
                                        If tb.Rows(0).Item(5).ToString <> "" Then
                                            sqlcmd.CommandText = "DELETE FROM datibase.dbo.Impostazioni WHERE Chiave='IndirizzoPostaPEC' AND CodMed=@CodMed"
                                            sqlcmd.ExecuteNonQuery()
                                            parValore.Value = tb.Rows(0).Item(5).ToString
                                            sqlcmd.CommandText = "INSERT INTO datibase.dbo.Impostazioni VALUES ('IndirizzoPostaPEC',@Valore,@CodMed)"
                                            sqlcmd.ExecuteNonQuery()
                                        End If
                                        sqlconnweb.Close()
                                        sqlconnweb = Nothing
                                    End If
                                Else
                                    ' Gest_GruppiPermessi replaces the permission rows. Every row
                                    ' whose CodiceMedicoPermesso is the owner is deleted first.
                                    ' Then each payload row is inserted by position from its first
                                    ' two columns.
                                    If indir.CodiceMedico = CodiceMedicoGruppo And tb.TableName = "Gest_GruppiPermessi" Then
                                        If tb.Rows.Count > 0 Then
                                            Dim sqlcmd As New SqlCommand
                                            Dim xw As Integer = 0
                                            Dim sqlconnweb As New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                                            sqlconnweb.Open()
                                            sqlcmd.CommandTimeout = 0
                                            sqlcmd.Connection = sqlconnweb
                                            If tb.Rows.Count > 0 Then
                                                sqlcmd.CommandText = "DELETE FROM datibase.dbo.GruppiPermessi WHERE CodiceMedicoPermesso=@CodMed"
                                                sqlcmd.Parameters.AddWithValue("@CodMed", indir.CodiceMedico)
                                                sqlcmd.ExecuteNonQuery()
                                                For Each dr2 As DataRow In tb.Rows
                                                    sqlcmd.CommandText = "INSERT INTO datibase.dbo.GruppiPermessi VALUES (@Valore0,@Valore1)"
                                                    sqlcmd.Parameters.Clear()
                                                    ' xw advances once per pass, so tb.Rows(xw) is the
                                                    ' same row as dr2.
                                                    sqlcmd.Parameters.AddWithValue("@Valore0", tb.Rows(xw).Item(0).ToString)
                                                    sqlcmd.Parameters.AddWithValue("@Valore1", tb.Rows(xw).Item(1).ToString)
                                                    sqlcmd.ExecuteNonQuery()
                                                    xw = xw + 1
                                                Next
                                            End If
                                            sqlconnweb.Close()
                                            sqlconnweb = Nothing
                                        End If
                                    Else
                                        ' Each row writes column 1 into TIPOMEDICO on every Gruppi
                                        ' row whose CodMed equals column 0, whatever its owner. A
                                        ' code that has no row changes nothing.
                                        If indir.CodiceMedico = CodiceMedicoGruppo And tb.TableName = "TIPOMEDICO_GRUPPO" Then
                                            If tb.Rows.Count > 0 Then
                                                Dim sqlcmd As New SqlCommand
                                                Dim xw As Integer = 0
                                                Dim sqlconnweb As New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=<DB_PASSWORD>;Connection Timeout=600")
                                                sqlconnweb.Open()
                                                sqlcmd.CommandTimeout = 0
                                                sqlcmd.Connection = sqlconnweb
                                                If tb.Rows.Count > 0 Then
                                                    For Each dr2 As DataRow In tb.Rows
                                                        sqlcmd.CommandText = "UPDATE datibase.dbo.Gruppi SET TIPOMEDICO = @TipoMedico WHERE CodMed=@CodMed"
                                                        sqlcmd.Parameters.Clear()
                                                        sqlcmd.Parameters.AddWithValue("@TipoMedico", tb.Rows(xw).Item(1).ToString)
                                                        sqlcmd.Parameters.AddWithValue("@CodMed", tb.Rows(xw).Item(0).ToString)
                                                        sqlcmd.ExecuteNonQuery()
                                                        xw = xw + 1
                                                    Next
                                                End If
                                                sqlconnweb.Close()
                                                sqlconnweb = Nothing
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' The first row of DataServer supplies the value this method returns.
                    For Each tb In ds.Tables
                        If tb.TableName = "DataServer" Then
                            If tb.Rows.Count > 0 Then
                                DataAggServer = tb.Rows(0).Item(0).ToString
                            End If
                        End If
                    Next
                    PBScarico.Maximum = 100
                    PBScarico.Value = 0
                    lblStat.Text = "Aggiornamento completato!"
                    Application.DoEvents()
                Else
                    ' With no command-line arguments the run is interactive: the server message is
                    ' shown and the form-level Errore is set to KO. With arguments, the program
                    ' ends silently. An empty DataSet makes Tables(0) throw, and the handler below
                    ' ends the program.
                    If My.Application.CommandLineArgs.Count = 0 Then
                        Errore = "KO"
                        lblStat.Text = ds.Tables(0).Rows(0).Item(0).ToString
                        MsgBox(ds.Tables(0).Rows(0).Item(0).ToString)
                        PBScarico.Maximum = 100
                        PBScarico.Value = 0
                        Application.DoEvents()
                    Else
                        End
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure while decompressing or applying tables ends the program. Tables
            ' processed before the failure are not revisited.
            MsgBox(indir.InserisciLog(ex.Message), MsgBoxStyle.Critical)
            End
        End Try
        ' indir.sqlconn is not opened in this method, but every path that reaches the end closes
        ' it.
        indir.sqlconn.Close()
        ds = Nothing
        Cursor = Cursors.Default
        ' The caller receives the DataServer value, or Nothing in every case where it was not set.
        Return DataAggServer
    End Function

End Class
