' Sends the patient registry ("Anagrafica Pazienti") from a local SQL Server database to a remote
' service and reports progress on the form. Each send method follows the same order: it opens the
' database "DB" plus a group code, fills a DataSet through TabelleInviaDati, compresses it with
' dsCompress, and wires the client's progress bar and delegate. It then builds a daily token with
' Crypt and calls the matching service method. The shared field TabellaErrore holds the table
' being read, so the Catch blocks can name it. Any failure or negative reply ends the process with
' End.
Imports System.ServiceModel
Imports System.Security
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.ComponentModel

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    Sub Main()
        ' If another copy is running, the user is warned and the whole process is stopped before
        ' anything else runs.
        If PrevInstance() Then
            MsgBox("Il programma di aggiornamento è già in esecuzione!", MsgBoxStyle.Critical, "Aggiornamento DordaLix")
            End
        End If
    End Sub

    Function PrevInstance() As Boolean
        ' The array includes the current process, so UBound > 0 means at least one other process
        ' has the same name. With two matches UBound is 1, giving True; with only this one UBound
        ' is 0, giving False.
        If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub btnTabelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTabelle.Click
        ' The bar is reset and the UI pumped so the restart shows before the update blocks the
        ' thread.
        PBScarico.Value = 0
        Application.DoEvents()
        ' The label shows "N/D" when no value is known, and 480 is used instead. Otherwise the
        ' label text is passed and converted implicitly.
        If lblFarm.Text = "N/D" Then
            AggiornamentoTabelle(480, "TabelleNormali", "0000")
        Else
            AggiornamentoTabelle(lblFarm.Text, "TabelleNormali", "0000")
        End If
        ' The "datibase" database is compacted only after the table update returns.
        indir.CompattaDB("datibase")
    End Sub

    ''' <summary>
    ''' The client calls this back with a percentage as the upload proceeds. DoEvents lets the bar
    ''' repaint while the thread is busy sending.
    ''' </summary>
    Public Sub myUpdateDelegate(ByVal percentuale As Integer)
        PBScarico.Value = percentuale
        Application.DoEvents()
    End Sub

    Public Function InviaDatiAnagrafica(ByVal Versioni As Integer, ByVal DataAgg As DateTime, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal InviaTutto As Boolean)

        Dim Client As Object = New ProgressClient()
        Dim ds As New DataSet()
        Dim rs As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        Dim UID As String

        Dim Dsc() As Byte
        ' StringaConnessione is a shared field, so this overwrites the value for any later user.
        ' The catalog is "DB" followed by the group code.
        StringaConnessione = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppo & ";Persist Security Info=True;User ID=sa;Password=DB_PASSWORD;Connection Timeout=600"

        Try
            Dim Cn As SqlConnection = New SqlConnection(StringaConnessione)
            Cn.Open()

            ' This lists the user tables (xtype 'U'), and the loop below uses only the one named
            ' "Anagrafica Pazienti". If it is absent, ds stays empty and the send still goes
            ' ahead.
            Dim Cmd As New SqlClient.SqlCommand(("SELECT * FROM SysObjects WHERE (xtype = 'U') order by 1"), Cn)
            Dim Dt As New DataTable()
            Dim Reader As SqlClient.SqlDataReader = Cmd.ExecuteReader()
            Dt.Load(Reader)
            For Each row As DataRow In Dt.Rows
                If row.Item(0) = "Anagrafica Pazienti" Then
                    ' TabellaErrore is set before reading, so a failure inside TabelleInviaDati
                    ' can be reported with the table name.
                    TabellaErrore = row.Item(0)
                    TabelleInviaDati(row.Item(0), ds, DataAgg, CodiceMedico, CodiceMedicoGruppo, True, Cn)
                    Exit For
                End If
            Next
            Reader.Close()
            Cn.Close()

            ' The DataSet is compressed only when the doctor is the group owner, and only then is
            ' Dsc assigned before it is sent.
            If CodiceMedico = CodiceMedicoGruppo Then
                Dsc = dsCompress(ds)
            End If
            PBScarico.Value = 0
            Application.DoEvents()

            Client.Progress = PBScarico
            Client.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)
            Client.Timeout = -1 'No timeout
            ' The plain text is "*", then the doctor code, then "_ValnoLor_", then today's date as
            ' eight digits (ddMMyyyy). The token therefore changes every day.
            UID = Crypt("*" & CodiceMedico & "_ValnoLor_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY")
            lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati!"
            Application.DoEvents()
            ' The fixed date 01/01/1980 12:12:12 acts as a marker that forces a full send. It
            ' reads the same as day/month or month/day. InviaTutto only affects the service call,
            ' since TabelleInviaDati above already receives True.
            If DataAgg = CDate("01/01/1980 12:12:12") Then
                InviaTutto = True
            End If
            ' It is cleared before the remote call, so an error during the upload is reported
            ' without a table name.
            TabellaErrore = ""
            Dim risposta As String = Client.InviaDatiAnagrafica(Versioni, CodiceMedico, CodiceMedicoGruppo, Dsc, UID, InviaTutto)
            ' Only the exact reply "KO" counts as failure; any other string is taken as success.
            If risposta <> "KO" Then
                Application.DoEvents()
            Else
                Cursor = Cursors.Default
                MsgBox("Invio non riuscito: il servizio ha risposto " & risposta)
                End
            End If
        Catch
            ' Run with no command-line arguments, the plain error is shown. With arguments,
            ' MessaggioErrore also looks up the doctor names. Both branches then end the process.
            If My.Application.CommandLineArgs.Count = 0 Then
                Cursor = Cursors.Default
                ds = Nothing
                MsgBox("Invio non riuscito: " & Err.Description)
                End
            Else
                MessaggioErrore(TabellaErrore, Err.Description, CodiceMedicoGruppo)
                End
            End If
        End Try
        ds = Nothing
        Cursor = Cursors.Default
    End Function

    Public Function InviaDatiAnagraficaCFGruppo(ByVal Versioni As Integer, ByVal DataAgg As DateTime, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppoCF As String, ByVal InviaTutto As Boolean)

        Dim Client As Object = New ProgressClient()
        Dim ds As New DataSet()
        Dim rs As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        Dim UID As String

        Dim Dsc() As Byte
        StringaConnessione = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppoCF & ";Persist Security Info=True;User ID=sa;Password=DB_PASSWORD;Connection Timeout=600"

        Try

            Dim Cn As SqlConnection = New SqlConnection(StringaConnessione)
            Cn.Open()
            TabellaErrore = "Anagrafica Pazienti"
            ' Unlike the other two send methods, the caller's InviaTutto reaches TabelleInviaDati,
            ' while the service call always gets True.
            TabelleInviaDati("Anagrafica Pazienti", ds, DataAgg, CodiceMedico, CodiceMedicoGruppoCF, InviaTutto, Cn)
            Cn.Close()

            ' Here the DataSet is always compressed, whatever the codes are.
            Dsc = dsCompress(ds)
            PBScarico.Value = 0
            Application.DoEvents()

            Client.Progress = PBScarico
            Client.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)
            Client.Timeout = -1 'No timeout
            UID = Crypt("*" & CodiceMedico & "_ValnoLor_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY")
            lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati!"
            Application.DoEvents()
            TabellaErrore = ""
            Dim risposta As String = Client.InviaDatiAnagraficaCFGruppo(Versioni, CodiceMedico, CodiceMedicoGruppoCF, Dsc, UID, True)
            ' Mid(risposta, 1, 18) takes the first 18 characters, exactly the length of
            ' "AnagraficaGruppoKO", so any reply starting with that prefix is a mismatch. Both
            ' tests are evaluated because And does not short-circuit.
            If risposta <> "KO" And Mid(risposta, 1, 18) <> "AnagraficaGruppoKO" Then
                Application.DoEvents()
            ElseIf risposta = "KO" Then
                Cursor = Cursors.Default
                MsgBox("Invio non riuscito: il servizio ha risposto " & risposta)
                End
            ElseIf Mid(risposta, 1, 18) = "AnagraficaGruppoKO" Then
                Cursor = Cursors.Default
                ' A second connection to "datibase" is opened only to resolve the doctor's name
                ' for the warning.
                Dim cs As New SqlConnection("Data Source=" & PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=DB_PASSWORD;Connection Timeout=600")
                cs.Open()
                MsgBox("Attenzione: In fase di sincronizzazione è stata rilevata un incongruenza sulla lista degli assistiti del Dottore: " & UCase(NomeMedicoGruppo(CodiceMedicoGruppoCF, CodiceMedico, cs)) & " - (" & CodiceMedicoGruppoCF & ") , si prega di contattare il centro servizi")
                cs.Close()
                End
            End If
        Catch
            If My.Application.CommandLineArgs.Count = 0 Then
                Cursor = Cursors.Default
                ds = Nothing
                MsgBox("Invio non riuscito: " & Err.Description)
                End
            Else
                MessaggioErrore(TabellaErrore, Err.Description, CodiceMedicoGruppoCF)
                End
            End If
        End Try
        ds = Nothing
        Cursor = Cursors.Default
    End Function

    Private Sub MessaggioErrore(ByVal Tabella As String, ByVal Errore As String, ByVal CodiceMedicoGruppo As String)
        Dim cs As New SqlConnection("Data Source=" & PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=DB_PASSWORD;Connection Timeout=600")
        cs.Open()
        ' CodiceMedico here is the class-level member, not a parameter. The first lookup finds
        ' that doctor under itself, and the second finds the group code under the same owner.
        MsgBox("Invio non riuscito: " & Tabella & " - " & Errore & " - " & UCase(NomeMedicoGruppo(CodiceMedico, CodiceMedico, cs)) & " - " & UCase(NomeMedicoGruppo(CodiceMedicoGruppo, CodiceMedico, cs)))
        cs.Close()
    End Sub

    Private Function NomeMedicoGruppo(ByVal CodMed As String, ByVal CodMedOwn As String, ByVal cs As SqlConnection) As String
        Using cmd As New SqlCommand("SELECT Medico FROM Gruppi WHERE CodMed = @CodMed AND CodMedOwn = @CodMedOwn", cs)
            ' If converts a Nothing code to an empty string, so the parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("@CodMed", If(CodMed, String.Empty))
            cmd.Parameters.AddWithValue("@CodMedOwn", If(CodMedOwn, String.Empty))
            Dim valore As Object = cmd.ExecuteScalar()
            ' ExecuteScalar returns Nothing when no row matches and DBNull when the column is
            ' null; both give "".
            If valore Is Nothing OrElse IsDBNull(valore) Then Return ""
            Return CStr(valore)
        End Using
    End Function

    Public Function InviaDatiAnagraficaControlloCF(ByVal Versioni As Integer, ByVal DataAgg As DateTime, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal InviaTutto As Boolean)
        Dim Client As Object = New ProgressClient()
        Dim ds As New DataSet()
        Dim rs As SqlClient.SqlCommand = New SqlClient.SqlCommand()
        Dim UID As String

        Dim Dsc() As Byte
        StringaConnessione = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedicoGruppo & ";Persist Security Info=True;User ID=sa;Password=DB_PASSWORD;Connection Timeout=600"

        Try
            Dim Cn As SqlConnection = New SqlConnection(StringaConnessione)
            Cn.Open()
            TabellaErrore = "Anagrafica Pazienti"
            ' As in the first method, InviaTutto is ignored for reading and True is passed.
            TabelleInviaDati("Anagrafica Pazienti", ds, DataAgg, CodiceMedico, CodiceMedicoGruppo, True, Cn)
            Cn.Close()

            If CodiceMedico = CodiceMedicoGruppo Then
                Dsc = dsCompress(ds)
            End If
            PBScarico.Value = 0
            Application.DoEvents()

            Client.Progress = PBScarico
            Client.ProgressDelegate = New UpdateDelegate(AddressOf myUpdateDelegate)
            Client.Timeout = -1 'No timeout
            UID = Crypt("*" & CodiceMedico & "_ValnoLor_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY")
            lblStat.Text = "Invio dati in corso. Non interrompere. L'interruzione forzata potrebbe comportare la perdita dei dati!"
            Application.DoEvents()
            TabellaErrore = ""
            Dim risposta As String = Client.InviaDatiAnagraficaControlloCF(Versioni, CodiceMedico, CodiceMedicoGruppo, Dsc, UID, True)
            ' The reply must be exactly "AnagraficaKO" to trigger the misalignment warning. A
            ' longer string starting with it counts as success.
            If risposta <> "KO" And risposta <> "AnagraficaKO" Then
                Application.DoEvents()
            ElseIf risposta = "KO" Then
                Cursor = Cursors.Default
                MsgBox("Invio non riuscito: il servizio ha risposto " & risposta)
                End
            ElseIf risposta = "AnagraficaKO" Then
                Cursor = Cursors.Default
                MsgBox("ATTENZIONE: la informiamo che è presente un disallineamento tra i suoi dati e quelli presenti sul SERVER. La invitiamo a contattare il centro negli orari di assistenza per procedere alla rimozione dell’errore")
                End
            End If
        Catch
            If My.Application.CommandLineArgs.Count = 0 Then
                Cursor = Cursors.Default
                ds = Nothing
                MsgBox("Invio non riuscito: " & Err.Description)
                End
            Else
                MessaggioErrore(TabellaErrore, Err.Description, CodiceMedicoGruppo)
                ' This extra DoEvents lets the UI repaint once before End stops the process.
                Application.DoEvents()
                End
            End If
        End Try
        ds = Nothing
        Cursor = Cursors.Default
    End Function

End Class
