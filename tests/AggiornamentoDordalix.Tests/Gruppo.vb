Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection

''' <summary>
''' A second practice for the Kloud of a group: its own SQL Server (a second SQL Server stand-in, port SQLSERVER2_PORT,
''' 14338 unless set) holding its datibase and the catalogs of its doctor and of the colleagues whose data it receives.
''' Also the answers a doctor gives to the program's questions while it works, and the other services' addresses.
''' </summary>
Public Class Gruppo
    Public Shared ReadOnly Server2 As String = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER2_PORT"), "14338")
    Private Shared ReadOnly Blocco As New Object()
    Private Shared avviato As Boolean
    Private Shared ReadOnly Caso As New Random()

    ''' <summary>The AIR and NetMedica addresses of the program's settings, on the web-service stand-in.</summary>
    Public Shared Sub Servizi()
        Dim impostazioni = CType(Ambiente.Programma.GetType("AggiornamentoDordalix.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing), System.Configuration.ApplicationSettingsBase)
        impostazioni("kupgrade_it_bralalio_di_air_PatientDataService") = Ambiente.Servizi & "air/PatientDataService"
        impostazioni("kupgrade_it_bralalio_di_airRelevation_RelevationService") = Ambiente.Servizi & "air/RelevationService"
        impostazioni("kupgrade_it_sellelor_cloudtest_FIMMGwsdl") = Ambiente.Servizi & "fimmg/FIMMGwsdl"
    End Sub

    ''' <summary>The second practice's server, started once (and stopped when the tests end).</summary>
    Public Shared Sub Avvia()
        SyncLock Blocco
            If avviato Then Return
            Dim porta = CInt(Server2.Split(","c)(1))
            If Not Aperta(porta) Then
                Dim radice = New DirectoryInfo(Ambiente.Cartella)
                Do Until radice Is Nothing OrElse Directory.Exists(Path.Combine(radice.FullName, "stubs", "SqlServer"))
                    radice = radice.Parent
                Loop
                Dim dll = Path.Combine(radice.FullName, "stubs", "SqlServer", "bin", "Debug", "net10.0", "SqlServer.dll")
                If Not File.Exists(dll) Then dll = Path.Combine(radice.FullName, "stubs", "SqlServer", "bin", "Release", "net10.0", "SqlServer.dll")
                Dim dati = Path.Combine(Path.GetTempPath(), "studio2-" & porta)
                If Directory.Exists(dati) Then Directory.Delete(dati, True)
                Directory.CreateDirectory(dati)
                Dim p = Process.Start(New ProcessStartInfo("dotnet", """" & dll & """ " & porta & " """ & dati & """") With {.UseShellExecute = False})
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                    If Not p.HasExited Then p.Kill()
                                                                End Sub
                Dim fine = Date.Now.AddSeconds(30)
                Do Until Aperta(porta) OrElse Date.Now > fine
                    Threading.Thread.Sleep(100)
                Loop
            End If
            Catalogo("datibase", "datibase.sql")
            avviato = True
        End SyncLock
    End Sub

    Private Shared Function Aperta(porta As Integer) As Boolean
        Try
            Using c As New TcpClient()
                c.Connect(IPAddress.Loopback, porta)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Private Shared Function Connessione(server As String, catalogo As String) As SqlConnection
        Return New SqlConnection("Data Source=" & server & ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" & catalogo)
    End Function

    ''' <summary>A catalog of the second practice (or of the given server), made from its script in db/ when absent.</summary>
    Public Shared Sub Catalogo(nome As String, script As String, Optional server As String = Nothing)
        server = If(server, Server2)
        If Not SqlCatalog.Create(server, nome) Then Return
        Dim radice = New DirectoryInfo(Ambiente.Cartella)
        Do Until File.Exists(Path.Combine(radice.FullName, "db", script))
            radice = radice.Parent
        Loop
        SqlCatalog.RunScript(server, nome, Path.Combine(radice.FullName, "db", script))
    End Sub

    ''' <summary>The doctor of the second practice: his studio, his catalog and the ini files naming him and its server.</summary>
    Public Shared Function NuovoMedico() As String
        Avvia()
        Dim codice As String
        SyncLock Caso
            codice = "G" & Caso.Next(10000, 99999).ToString()
        End SyncLock
        Catalogo("DB" & codice, "medico.sql")
        Esegui(Server2, "datibase", "INSERT INTO [Anagrafica Studio] (CodiceM, Nominativo, Indirizzo, Cap, [Città], CF, Regione, ASL, Distretto) VALUES (@c, 'BIANCHI ANNA', 'VIA TOLEDO 5', '80100', 'NAPOLI', 'BNCNNA72B41F839U', '150', '101', '001')", codice)
        Usa(Server2, codice)
        Return codice
    End Function

    ''' <summary>The program is started again at the practice of this server, for this doctor.</summary>
    Public Shared Sub Usa(server As String, codice As String)
        File.WriteAllText(Path.Combine(Ambiente.Cartella, "dordalix.ini"), "Percorso=" & server & vbCrLf & "TipoAccesso=Server" & vbCrLf & "IDSecStudio=0" & vbCrLf & "PercorsoDatiBase=" & vbCrLf)
        File.WriteAllText(Path.Combine(Ambiente.Cartella, "medico.ini"), codice & vbCrLf)
    End Sub

    ''' <summary>Runs SQL on a server with @c = a doctor's code; returns the first value of the first row.</summary>
    Public Shared Function Esegui(server As String, catalogo As String, sql As String, codice As String) As Object
        Using db = Connessione(server, catalogo)
            db.Open()
            Using c As New SqlCommand(sql, db)
                c.Parameters.AddWithValue("@c", codice)
                Dim v = c.ExecuteScalar()
                Return If(v Is DBNull.Value, Nothing, v)
            End Using
        End Using
    End Function

    ''' <summary>The doctor did his last Kloud yesterday (the program sends what changed since).</summary>
    Public Shared Sub KloudIeri(server As String, codice As String)
        Esegui(server, "datibase", "DELETE FROM Invii WHERE CodMed = @c; " &
               "INSERT INTO Invii (DATA, CODMED, TIPO) VALUES (DATEADD(day, -1, GETDATE()), @c, 'INVIO'); " &
               "INSERT INTO Invii (DATA, CODMED, TIPO) VALUES (DATEADD(day, -1, GETDATE()), @c, 'RICEVI')", codice)
    End Sub

    ''' <summary>
    ''' Runs an action of the program as the doctor would: each message box is answered (Yes to the questions whose text
    ''' contains <paramref name="si"/>, else OK or No), the group list is confirmed with every colleague ticked.
    ''' Returns the texts of the messages.
    ''' </summary>
    Public Shared Function Rispondendo(azione As Action, Optional si As String = Nothing) As List(Of String)
        Dim testi As New List(Of String)
        Dim confermati As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Ambiente.PortaPosta()
                                       For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.GetType().Name = "MessageBoxForm" AndAlso Not confermati.Contains(f) Then
                                               confermati.Add(f)
                                               Dim testo = CStr(f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f))
                                               testi.Add(testo)
                                               Dim domanda = CType(f.GetType().GetField("msgbox_buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), MessageBoxButtons) = MessageBoxButtons.YesNo
                                               f.DialogResult = If(Not domanda, DialogResult.OK, If(si IsNot Nothing AndAlso testo.Contains(si), DialogResult.Yes, DialogResult.No))
                                           ElseIf f.GetType().Name = "frmGruppo" AndAlso f.Visible AndAlso Not confermati.Contains(f) Then
                                               confermati.Add(f)
                                               For Each voce As ListViewItem In Ambiente.Campo(Of ListView)(f, "lstGruppo").Items
                                                   voce.Checked = True
                                               Next
                                               ' from the window's own queue, so that this handler returns and the messages it shows are answered
                                               Dim gruppo = f
                                               f.BeginInvoke(New Action(Sub() Ambiente.Invoca(gruppo, "cmdAggiorna_Click", gruppo, EventArgs.Empty)))
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            azione()
        End Using
        Return testi
    End Function

    ''' <summary>The main window for the doctor of the ini files, as the program shows it (invoices read, dates of the last
    ''' sends), ready for the Kloud.</summary>
    Public Shared Function Finestra() As AggiornamentoDordalix.frmUpgrade
        ' as in a new start of the program: no window of an earlier run is reused (a closed dialog is only hidden)
        Dim forms = Ambiente.Programma.GetType("AggiornamentoDordalix.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        For Each nome In {"frmGruppo", "frmConsenso"}
            forms.GetType().GetProperty(nome).SetValue(forms, Nothing)
        Next
        Dim f As New AggiornamentoDordalix.frmUpgrade()
        Rispondendo(Sub()
                        f.VisualizzaFatture()
                        ' the window's start-up timer (connection check, versions, news) has run, as before any click
                        Ambiente.Attendi(Function() Not Ambiente.Campo(Of Timer)(f, "Timer1").Enabled, 20)
                        Ambiente.Invoca(f, "DateAggiornamenti")
                    End Sub)
        Return f
    End Function
End Class
