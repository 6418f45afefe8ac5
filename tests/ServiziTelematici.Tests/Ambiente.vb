Imports System.Collections.ObjectModel
Imports System.Data.SqlClient
Imports System.Net
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports Xunit

''' <summary>
''' What the program finds around it when the practice starts it, as start.sh lays it out for a user: the catalogs on the
''' SQL Server stand-in with one studio and its Sistema TS credentials, a prescription sending accepted by the SAC,
''' dordalix.ini / medico.ini / backup beside the program and the web-service stand-in's certificate as Sanitelcf.cer.
''' </summary>
Public Class Ambiente
    Public Const CodMed As String = "T04001"
    Public Const Utente As String = "RSSMRA70A01H501U"
    Public Const Password As String = "Salve.123"
    Public Const Pin As String = "1234567890"
    Public Const Protocollo As String = "40010000000000000000001"

    Public Shared ReadOnly Server As String = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
    Public Shared ReadOnly Servizi As String = If(Environment.GetEnvironmentVariable("SERVICES_URL"), "http://127.0.0.1:8090/")
    Public Shared ReadOnly Programma As Assembly = GetType(ServiziTelematici.LoginForm1).Assembly
    ''' <summary>The folder the program runs from when started as a process (the build output, not a shadow copy).</summary>
    Public Shared ReadOnly Cartella As String = Path.GetDirectoryName(New Uri(Programma.CodeBase).LocalPath)
    Public Shared ReadOnly Radice As String = TrovaRadice()

    Public Sub New()
        ' Under Mono a WCF call made from a window now and then waited out its 60 s timeout with its answer already
        ' received: Mono's HTTP client posts its continuation to the window thread's synchronization context, which the
        ' call blocks. The test thread opens the program's windows without installing that context.
        System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        Catalogo("datibase", "datibase.sql")
        Catalogo("DB" & CodMed, "medico.sql")
        Esegui("datibase", "DELETE FROM [Anagrafica Studio] WHERE CodiceM = @c; DELETE FROM Impostazioni WHERE CodMed = @c; DELETE FROM pwd WHERE CodMed = @c; " &
               "INSERT INTO [Anagrafica Studio] (CodiceM, Nominativo, CF, Regione, ASL, Distretto) VALUES (@c, 'ROSSI MARIO', @u, '120', '201', '001'); " &
               "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('CodIdentificativo', @u, @c); " &
               "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('PasswordSistemaTS', @p, @c); " &
               "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('Pincode', @pin, @c); " &
               "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('Nickname', 'mrossi', @c); " &
               "INSERT INTO pwd (CodMed, livello, Passwd) VALUES (@c, 'medico', 'studio')")
        ' One sending of two prescriptions on 1 March 2025: the first patient is known, the second has no record.
        Esegui("DB" & CodMed, "DELETE FROM Prescrizioni WHERE protocolloSAC = @prot; DELETE FROM [Anagrafica Pazienti] WHERE Codice = 'T1'; " &
               "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome) VALUES ('T1', 'ASS', 'BNCLRA80A41H501X', 'BIANCHI', 'LAURA'); " &
               "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, CodBarreUno, CodBarreDue, protocolloSAC, dataAccoglienza, TipoPresc) VALUES (NEWID(), 1, 'T1', '2025-03-01', 1, '12025', '000000456', @prot, '2025-03-01 10:15:00', 'F'); " &
               "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, CodBarreUno, CodBarreDue, protocolloSAC, dataAccoglienza, TipoPresc) VALUES (NEWID(), 1, 'T2', '2025-03-01', 2, '12025', '000000457', @prot, '2025-03-01 10:15:00', 'F')")

        Dim certificato As Byte()
        Using web As New WebClient()
            certificato = web.DownloadData(Servizi & "sistemats/Sanitelcf.cer")
        End Using
        ' A refused login ends the program, and this process with it when the program runs here: make sure first that the
        ' web-service stand-in knows the account (it reads datibase from the SQL Server stand-in's folder).
        Dim prova = CType(WebRequest.Create(Servizi & "sistemats/ElencoSinteticoStatoInvii"), HttpWebRequest)
        prova.Method = "POST"
        prova.ContentLength = 0
        prova.KeepAlive = False
        prova.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(Utente & ":" & Password))
        Try
            prova.GetResponse().Close()
        Catch ex As WebException When ex.Response IsNot Nothing
            ex.Response.Close()
            If CType(ex.Response, HttpWebResponse).StatusCode = HttpStatusCode.Unauthorized Then
                Throw New InvalidOperationException("The web-service stand-in refuses the test account: start it with SQLSERVER_DATA set to the SQL Server stand-in's folder.")
            End If
        End Try
        For Each cartellaProgramma In {Cartella, Path.GetDirectoryName(Programma.Location)}.Distinct()
            File.WriteAllText(Path.Combine(cartellaProgramma, "dordalix.ini"), "Percorso=" & Server & vbCrLf & "TipoAccesso=Server" & vbCrLf)
            File.WriteAllText(Path.Combine(cartellaProgramma, "medico.ini"), CodMed)
            File.WriteAllBytes(Path.Combine(cartellaProgramma, "Sanitelcf.cer"), certificato)
            Directory.CreateDirectory(Path.Combine(cartellaProgramma, "backup"))
        Next
        ' In this process My.Application is the test runner's: give it the program's assembly, as when it runs by itself.
        GetType(ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Applicazione(), New AssemblyInfo(Programma))
    End Sub

    Private Shared Function Applicazione() As Object
        Return Programma.GetType("ServiziTelematici.My.MyProject").GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
    End Function

    ''' <summary>The command line the practice's main program would start ServiziTelematici with.</summary>
    Public Shared Sub RigaDiComando(ParamArray argomenti As String())
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Applicazione(), New ReadOnlyCollection(Of String)(argomenti))
    End Sub

    Private Shared Function TrovaRadice() As String
        Dim d = New DirectoryInfo(Path.GetDirectoryName(New Uri(GetType(Ambiente).Assembly.CodeBase).LocalPath))
        Do Until d Is Nothing OrElse File.Exists(Path.Combine(d.FullName, "db", "datibase.sql"))
            d = d.Parent
        Loop
        Return d.FullName
    End Function

    Private Shared Function Connessione(catalogo As String) As SqlConnection
        Return New SqlConnection("Data Source=" & Server & ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" & catalogo)
    End Function

    ''' <summary>Creates the catalog from its script in db/ unless it is already there.</summary>
    Private Shared Sub Catalogo(nome As String, script As String)
        If SqlCatalog.Create(Server, nome) Then SqlCatalog.RunScript(Server, nome, Path.Combine(Radice, "db", script))
    End Sub

    Private Shared Sub Esegui(catalogo As String, sql As String)
        Using db = Connessione(catalogo)
            db.Open()
            Using c As New SqlCommand(sql, db)
                c.Parameters.AddWithValue("@c", CodMed)
                c.Parameters.AddWithValue("@u", Utente)
                c.Parameters.AddWithValue("@p", Password)
                c.Parameters.AddWithValue("@pin", Pin)
                c.Parameters.AddWithValue("@prot", Protocollo)
                c.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Clicks a button of the program's windows, as the user does.</summary>
    Public Shared Sub Clic(pulsante As Button)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pulsante, {EventArgs.Empty})
    End Sub

    ''' <summary>Runs an action of the program, closing each message box it shows; returns their texts.</summary>
    Public Shared Function ChiudendoMessaggi(azione As Action) As List(Of String)
        Dim testi As New List(Of String)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                           testi.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                                           f.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
            timer.Start()
            azione()
        End Using
        Return testi
    End Function

    ''' <summary>Logs in as the practice does with "-EsciM": the credentials come from datibase, LoginForm1 checks them
    ''' with the Sistema TS as soon as it is shown and opens the main window.</summary>
    Public Shared Function Accedi() As ServiziTelematici.Form1
        Dim aperta = Application.OpenForms.OfType(Of ServiziTelematici.Form1)().FirstOrDefault()
        If aperta IsNot Nothing Then Return aperta
        RigaDiComando("-EsciM|")
        Dim login As New ServiziTelematici.LoginForm1()
        Dim messaggi = ChiudendoMessaggi(Sub() login.Show())
        Assert.Empty(messaggi)
        Assert.False(login.Visible)
        Return Application.OpenForms.OfType(Of ServiziTelematici.Form1)().Single()
    End Function

    ''' <summary>Starts ServiziTelematici.exe as the practice does and answers its message boxes with Enter until it
    ''' ends; returns how many message boxes it showed and tells whether its main window appeared.</summary>
    Public Shared Function Avvia(argomento As String, ByRef finestraPrincipale As Boolean) As Integer
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Cartella, "ServiziTelematici.exe") & """" & If(argomento Is Nothing, "", " """ & argomento & """")) With {
            .UseShellExecute = False, .WorkingDirectory = Cartella, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim messaggi As New Dictionary(Of String, Date)
        ' Windows already on the display belong to this process (the tests that run the program in it).
        Dim giaAperte = Xdotool("search --onlyvisible --name .").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Using p = Process.Start(info)
            p.BeginOutputReadLine()
            p.BeginErrorReadLine()
            Dim fine = Date.Now.AddSeconds(120)
            Do Until p.WaitForExit(500) OrElse Date.Now > fine
                For Each id In Xdotool("search --onlyvisible --name ""^(ServiziTelematici|MESSAGGIO DEL SISTEMA TS)$""").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Except(giaAperte)
                    ' Enter once per message box (again only if it is still there after a while): a key sent after it closed
                    ' would reach whatever window has the focus.
                    If messaggi.ContainsKey(id) AndAlso Date.Now < messaggi(id).AddSeconds(3) Then Continue For
                    messaggi(id) = Date.Now
                    Xdotool("windowfocus --sync " & id & " key --window " & id & " Return")
                    ' When the box closes between the key's press and release, xdotool fails on the vanished window and
                    ' leaves Return held down: its auto-repeat would then close every later message box at once.
                    Xdotool("keyup Return")
                Next
                If Xdotool("search --onlyvisible --name ""^Servizi telematici DordaLix$""").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Except(giaAperte).Any() Then finestraPrincipale = True
            Loop
            If Not p.HasExited Then
                p.Kill()
                Throw New TimeoutException("ServiziTelematici non è terminato")
            End If
        End Using
        Return messaggi.Count
    End Function

    ''' <summary>Runs azione in region 160, with the DorvoNor connector beside the program (its machine named in
    ''' sistserver.ini) answering; the studio goes back to region 120 and the connector stops afterwards.</summary>
    Public Shared Sub ConConnettore(azione As Action)
        File.WriteAllText(Path.Combine(Cartella, "sistserver.ini"), "localhost")
        RegistriMef.Sql("datibase", "UPDATE [Anagrafica Studio] SET Regione = '160' WHERE CodiceM = @p0", CodMed)
        Dim connettore = Process.Start(New ProcessStartInfo("mono", "dorvonor.exe") With {.UseShellExecute = False, .WorkingDirectory = Cartella})
        Try
            For i = 1 To 300
                Try
                    Using c As New Sockets.TcpClient("127.0.0.1", 8283)
                    End Using
                    Exit For
                Catch ex As Sockets.SocketException
                    Threading.Thread.Sleep(100)
                End Try
            Next
            azione()
        Finally
            RegistriMef.Sql("datibase", "UPDATE [Anagrafica Studio] SET Regione = '120' WHERE CodiceM = @p0", CodMed)
            connettore.Kill()
            connettore.WaitForExit()
        End Try
    End Sub

    Private Shared Function Xdotool(argomenti As String) As String
        Using x = Process.Start(New ProcessStartInfo("xdotool", argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim testo = x.StandardOutput.ReadToEnd()
            x.WaitForExit()
            Return testo
        End Using
    End Function
End Class

<CollectionDefinition("ServiziTelematici")>
Public Class ServiziTelematiciCollection
    Implements ICollectionFixture(Of Ambiente)
End Class
