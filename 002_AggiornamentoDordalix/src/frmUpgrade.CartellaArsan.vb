' Maps rows of DataSet tables onto objects by reflection, and runs a batch that sends per-patient
' records read from the local SQL Server database through the Arsan routines and web service
' proxies. In the mapping path, InizializzaCartella* picks a table, AssegnaSingolaRigaOggetto
' takes its first row, AssegnaDataRowOggetto converts each column value, and
' AssegnaValoreProprietaOggetto sets the member with the same name. AvvioArsan must open the
' connection, log in, hash the password, create both proxies and get a token, in that order,
' before it loops over patients. Errors in the mapping path appear in message boxes and are not
' rethrown.
Imports System.Xml.Serialization
Imports AggiornamentoDordalix.it.sellelor.cloudtest
Imports System.Security
Imports Microsoft.VisualBasic
Imports System.Net
Imports System.Net.Security
Imports fl = System.IO
Imports System.Data.SqlClient
Imports System.Xml.XPath
Imports System.Reflection

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Signature for a method that receives an integer percentage.
    ''' </summary>
    Public Delegate Sub UpdateDelegate(ByVal percentuale As Integer)

#Region "Aggiornamento Tabelle"

    ''' <summary>
    ''' Fills a new paziente from the first row of the "anagrafica" table. On any exception, such as
    ''' a missing table or no rows, it shows the message and returns Nothing by falling off the end.
    ''' </summary>
    Private Function InizializzaCartellaAnagrafica(ByVal ds As DataSet) As paziente
        Try
            Dim paziente As New paziente
            AssegnaSingolaRigaOggetto(ds.Tables("anagrafica"), paziente)
            Return paziente
        Catch ex As Exception
            MsgBox("Errore:" & ex.Message)
        End Try
    End Function


    Private Function InizializzaCartellaEsenzione(ByVal ds As DataSet) As esenzione
        Try
            ' When the table has no rows, nothing is created and the function returns Nothing, so
            ' callers must allow for a missing esenzione.
            If ds.Tables("esenzione").Rows.Count > 0 Then
                If ds.Tables("esenzione").Rows.Count > 0 Then
                    Dim esenzione As New esenzione
                    AssegnaSingolaRigaOggetto(ds.Tables("esenzione"), esenzione)
                    Return esenzione
                End If
            End If
        Catch ex As Exception
            MsgBox("Errore:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Only row 0 is used and any extra rows are ignored. An empty table throws here without a
    ''' local Catch, so the caller's Try handles it.
    ''' </summary>
    Private Sub AssegnaSingolaRigaOggetto(ByVal Dati As DataTable, ByRef Oggetto As Object)
        AssegnaDataRowOggetto(Dati.Rows(0), Oggetto)
    End Sub

    ''' <summary>
    ''' ArrayOggetti must already hold at least Rows.Count slots. Each slot gets a new instance of
    ''' tipooggetto's runtime type, so tipooggetto is only a type sample. The first failure stops
    ''' the loop and leaves the later slots unfilled.
    ''' </summary>
    Private Sub AssegnaDataTableArrayOggetto(ByVal Dati As DataTable, ByRef ArrayOggetti As Object, ByVal tipooggetto As Object)
        Try
            For i As Integer = 0 To Dati.Rows.Count - 1
                ArrayOggetti(i) = Activator.CreateInstance(tipooggetto.GetType)
                AssegnaDataRowOggetto(Dati.Rows(i), ArrayOggetti(i))
            Next
        Catch ex As Exception
            MsgBox("Errore:" & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each column has its own Try, so one bad column shows a message and the remaining columns are
    ''' still assigned.
    ''' </summary>
    Private Sub AssegnaDataRowOggetto(ByVal Row As DataRow, ByRef Oggetto As Object)
        'Scorro tutte le colonne

        Dim dc As DataColumn
        Dim valorecolonna As Object
        For Each dc In Row.Table.Columns
            Try
                valorecolonna = Row(dc)
                ' For "sesso", "M" becomes sesso.M and any other value becomes sesso.F.
                If LCase(dc.ColumnName) = "sesso" Then
                    Dim s As New sesso
                    valorecolonna = s
                    If Row.Item(dc) = "M" Then valorecolonna = sesso.M Else valorecolonna = sesso.F
                End If

                ' Letters A–G and Z map to tipoContatto members. Any other letter leaves the
                ' enum's default value, taken from the new instance.
                If LCase(dc.ColumnName) = "tipo" Then
                    Dim t As New tipoContatto
                    valorecolonna = t
                    If Row.Item(dc) = "A" Then
                        valorecolonna = tipoContatto.A
                    ElseIf Row.Item(dc) = "B" Then
                        valorecolonna = tipoContatto.B
                    ElseIf Row.Item(dc) = "C" Then
                        valorecolonna = tipoContatto.C
                    ElseIf Row.Item(dc) = "D" Then
                        valorecolonna = tipoContatto.D
                    ElseIf Row.Item(dc) = "E" Then
                        valorecolonna = tipoContatto.E
                    ElseIf Row.Item(dc) = "F" Then
                        valorecolonna = tipoContatto.F
                    ElseIf Row.Item(dc) = "G" Then
                        valorecolonna = tipoContatto.G
                    ElseIf Row.Item(dc) = "Z" Then
                        valorecolonna = tipoContatto.Z
                    End If

                End If

                ' Only columns other than sesso and tipo that are non-null and non-empty go
                ' through NetMedica.ParserXML, so the enum values are kept as they are.
                If Not LCase(dc.ColumnName) = "sesso" And Not LCase(dc.ColumnName) = "tipo" And Not valorecolonna.GetType.ToString = "System.DBNull" And Not valorecolonna.ToString = "" Then
                    valorecolonna = NetMedica.ParserXML(valorecolonna)
                End If


                ' Null or empty values are skipped, so the target member keeps its current value.
                ' For example, a DBNull date column leaves that property untouched.
                If Not valorecolonna.GetType.ToString = "System.DBNull" And Not valorecolonna.ToString = "" Then
                    AssegnaValoreProprietaOggetto(dc.ColumnName, valorecolonna, Oggetto)
                End If
            Catch ex As Exception
                MsgBox("Errore:" & dc.ColumnName & " " & valorecolonna & " " & ex.Message)
            End Try
        Next


    End Sub

    ''' <summary>
    ''' Sets a public instance property or field on Oggetto. InvokeMember matches NomeProprieta
    ''' without regard to case.
    ''' </summary>
    Private Sub AssegnaValoreProprietaOggetto(ByVal NomeProprieta As String, ByVal Valore As Object, ByRef Oggetto As Object)
        Try
            Dim t As Type = Oggetto.GetType
            Dim args(0) As Object
            Dim memberinfo(0) As System.Reflection.MemberInfo
            ' GetMember matches the name with exact case, so the column name must match the
            ' member's casing. A mismatch gives an empty array, and indexing it throws into the
            ' Catch.
            memberinfo = t.GetMember(NomeProprieta)
            ' MemberInfo.ToString begins with the member's type name, as in "System.DateTime X". A
            ' value for a DateTime member is parsed from its text under the current culture.
            If memberinfo(0).ToString.StartsWith("System.DateTime") Then
                Valore = Date.Parse(Valore)
            End If
            ' A non-string value going to a String member is converted and trimmed, so the integer
            ' 42 becomes "42". Values that are already strings are passed without trimming.
            If Not Valore.GetType.Name = "String" And memberinfo(0).ToString.StartsWith("System.String") Then
                Valore = Trim(Valore.ToString)
            End If
            args(0) = Valore
            t.InvokeMember(NomeProprieta, BindingFlags.Public _
                                         Or BindingFlags.Instance _
                                         Or BindingFlags.SetProperty _
                                         Or BindingFlags.SetField _
                                         Or BindingFlags.IgnoreCase _
                                         Or BindingFlags.OptionalParamBinding, Type.DefaultBinder, Oggetto, args)
        Catch ex As Exception
            MsgBox("Errore:" & ex.Message)
        End Try
    End Sub


#End Region


#Region "Arsan"

    ''' <summary>
    ''' Runs the whole send on the UI thread, keeping the form responsive with DoEvents. Its
    ''' progress appears in lblStat and PBScarico.
    ''' </summary>
    Public Sub AvvioArsan()
        Dim CodiceFiscale As String = ""
        lblStat.Text = "Elaborazione in corso... Attendere: l'operazione impiega alcuni minuti, non interrompere!"
        lblStat.Visible = True
        ' Deletes any ErroreArsan.ini left in the application folder, so each run starts without
        ' the previous file.
        If Not Dir(My.Application.Info.DirectoryPath & "\ErroreArsan.ini") = "" Then Kill(My.Application.Info.DirectoryPath & "\ErroreArsan.ini")


        ' Lets the label repaint before the long blocking work begins.
        Application.DoEvents()

        'serve x farlo funzionare in windows 7 https
        System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(s As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate,
                                                                                       chain As System.Security.Cryptography.X509Certificates.X509Chain,
                                                                                       sslPolicyErrors As System.Net.Security.SslPolicyErrors) sslPolicyErrors = SslPolicyErrors.None

        ' The catalog name is "DB" followed by the doctor code, so code 123 gives DB123.
        ' StringaConnessione is a shared field that the rest of the form reuses.
        StringaConnessione = "Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<db_password>;Connection Timeout=600"
        Dim conn As New SqlConnection(StringaConnessione)
        ' The connection is opened before the Try, so a failure to open goes to the caller without
        ' reaching the Finally.
        conn.Open()
        Try

        Dim dtInizio As DateTime = DateTime.Now
        Dim ultimaElaborazione As DateTime = "01/01/1980 12:12:12"

        'LOGIN
        Arsan.LoginArsan(conn)
        Dim TABELLA As String = "SCHEDEGI"

        Arsan.relevationYear = Arsan.gAnno

        ' The run stops only when both the ID and the password are empty. End terminates the
        ' application at once, and the Finally below does not run.
        If Arsan.gCodIdentificativo = "" And Arsan.gPassword = "" Then
            MessageBox.Show("username e/o password non valiti", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        'creazione md5 hash password
        Arsan.gPassword = Arsan.CalculateMD5Hash(Arsan.gPassword).ToLower
        ' The proxies are created after the password has been replaced by its lowercase MD5 hex,
        ' and PrendiToken is called only after both proxies exist.
        Arsan.patientDataWS = New it.bralalio.di.air.PatientDataService()
        Arsan.relevationServiceWS = New it.bralalio.di.airRelevation.RelevationService()

        Arsan.PrendiToken()

        Dim dt As New DataTable
        dt = Arsan.ElencoPazientiArsan(TABELLA, conn)
        Dim CdFiscPaziente As String = ""
        Dim IdPazienteAir As String = ""
        PBScarico.Value = 0
        ' The bar starts at 0 and steps once per row, so 5 rows give a maximum of 4. With no rows,
        ' the maximum is set to 1 so that it stays above the minimum.
        If dt.Rows.Count > 0 Then
            PBScarico.Maximum = dt.Rows.Count - 1
        Else
            PBScarico.Maximum = 1
        End If
        Application.DoEvents()
        Dim SchedaInviata As Boolean
        For i As Integer = 0 To dt.Rows.Count - 1

            Application.DoEvents()
            ' The first column holds the fiscal code. It is used to look up the remote patient id
            ' before the record is sent.
            CdFiscPaziente = dt.Rows(i).Item(0)
            IdPazienteAir = Arsan.RecuperoIDPaziente(CdFiscPaziente, conn)
            PBScarico.Increment(1)
            ' Single quotes in the code are doubled before it is embedded in the filter text, so '
            ' becomes ''.
            lblStat.Text = "Invio dati del paziente: " & indir.PrendiCampo("[ANAGRAFICA PAZIENTI]", "COGNOME + ' ' + NOME", "CODICE='" & Replace(CdFiscPaziente, "'", "''") & "'", conn) & " Codice Fiscale: " & CdFiscPaziente
            Application.DoEvents()
            SchedaInviata = Arsan.SchedeGIRevisione(IdPazienteAir, CdFiscPaziente, conn)


        Next ' ciclo pazienti

        ' Runs once after the loop, and only if no exception escaped the loop.
        AggiornaDataARSAN(TABELLA, conn)
        Finally
            ' The Finally closes the connection even when the login or the sending throws. The
            ' exception still propagates, so the completion message below is not shown.
            conn.Close()
            conn = Nothing
        End Try
        lblStat.Text = "Operazione Completata!"

        PBScarico.Value = 0
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Fetches the SCHEDEGI patient list on a separate connection and keeps the table only in a
    ''' local variable.
    ''' </summary>
    Private Sub PrendiElencoPazienti()

        StringaConnessione = "Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<db_password>;Connection Timeout=600"
        Dim conn As New SqlConnection(StringaConnessione)
        conn.Open()

        Dim TABELLA As String = "SCHEDEGI"
        Dim dt As New DataTable
        dt = Arsan.ElencoPazientiArsan(TABELLA, conn)
        conn.Close()

    End Sub


#End Region

    Private Sub cmdPrivacy_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrivacy.Click
        ' Opens the PDF next to the executable with the shell's default "open" verb. A show value
        ' of 1 gives a normal window.
        ShellExecute(0, "open", Application.StartupPath & "\lettera_incarico_privacy.pdf", "", "", 1)
    End Sub

    Private Sub cmdContrattoPrivacy_Click(sender As System.Object, e As System.EventArgs) Handles cmdContrattoPrivacy.Click
        ShellExecute(0, "open", Application.StartupPath & "\ContrattoPrivacyDordalix.pdf", "", "", 1)
    End Sub

    Private Sub rdbParziale_Click(sender As System.Object, e As System.EventArgs) Handles rdbParziale.Click
        ' Choosing partial enables the group and selects drugs only by default.
        If rdbParziale.Checked = True Then
            gbProntuarioParziale.Enabled = True
            rbFarmaci.Checked = True
            rbParafarmaci.Checked = False
            rbPrestazioni.Checked = False
            rbAltre.Checked = False
        End If
        Application.DoEvents()
    End Sub

    Private Sub rdbTutto_Click(sender As System.Object, e As System.EventArgs) Handles rdbTutto.Click
        ' Choosing everything disables the group and clears all four choices.
        If rdbTutto.Checked = True Then
            gbProntuarioParziale.Enabled = False
            rbFarmaci.Checked = False
            rbParafarmaci.Checked = False
            rbPrestazioni.Checked = False
            rbAltre.Checked = False

        End If
        Application.DoEvents()
    End Sub

    Private Sub cmdFarmComp_Click(sender As System.Object, e As System.EventArgs) Handles cmdFarmComp.Click
#Region "Farmacie Comprese"
        ' Each digit selects one table, in this order: farmaci, prestazioni, parafarmaci, altre.
        ' "1111" selects all four.
        Dim stringatabella As String = "1111" ' 4 cifre per installazione o non installazione tabelle

        PBScarico.Value = 0
        Application.DoEvents()

        If rdbTutto.Checked = True Then
            ' Only the full download asks for confirmation. Any answer other than Yes, including
            ' Cancel, exits.
            If MsgBox("Vuole procedere con lo scarico dell'intero prontuario?" & vbCrLf & "Si ricorda che l'operazione può durare fino a 40 minuti e che non è possibile interromperlo!" & vbCrLf & "Si vuole continuare", MsgBoxStyle.YesNoCancel, "Riscarico Prontuario") <> MsgBoxResult.Yes Then Exit Sub

        ElseIf rdbParziale.Checked = True Then
            ' In partial mode exactly one digit is set. If several boxes are checked, the later
            ' check wins, so Farmaci with Altre gives "0001".
            If rbFarmaci.Checked = True Then stringatabella = "1000"
            If rbPrestazioni.Checked = True Then stringatabella = "0100"
            If rbParafarmaci.Checked = True Then stringatabella = "0010"
            If rbAltre.Checked = True Then stringatabella = "0001"

        End If

        ' If neither full nor partial is checked, the default "1111" is passed without any
        ' confirmation.
        AggiornamentoTabelle(1, "Prontuario", stringatabella)
#End Region

    End Sub

End Class
