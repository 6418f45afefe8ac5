Imports System.Collections.ObjectModel
Imports System.Data.SqlClient
Imports System.Net
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the program finds around it when the practice starts it, as start.sh lays it out: datibase and the doctor's
''' catalog on the SQL Server stand-in with one studio, dordalix.ini / medico.ini beside the program, the vendor's
''' hosts reached through the web-service stand-in (the proxy the program's app.config names). Each test takes a new
''' doctor, so the vendor's stand-in meets him as a new customer.
''' </summary>
Public Class Ambiente
    Public Shared ReadOnly Server As String = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
    Public Shared ReadOnly Servizi As String = If(Environment.GetEnvironmentVariable("SERVICES_URL"), "http://127.0.0.1:8090/")
    Public Shared ReadOnly Programma As Assembly = GetType(AggiornamentoDordalix.frmUpgrade).Assembly
    ''' <summary>The program's folder (My.Application.Info.DirectoryPath): the build output of the tests.</summary>
    Public Shared ReadOnly Cartella As String = Path.GetDirectoryName(New Uri(Programma.CodeBase).LocalPath)
    Private Shared ReadOnly Caso As New Random()

    Shared Sub New()
        Gruppo.Catalogo("datibase", "datibase.sql", Server)
        ' In this process My.Application is the test runner's: give it the program's assembly and the empty command line
        ' the practice starts it with.
        Dim app = Programma.GetType("AggiornamentoDordalix.My.MyProject").GetProperty("Application", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        GetType(ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(app, New AssemblyInfo(Programma))
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(app, New ReadOnlyCollection(Of String)(New String() {}))
        ' the <defaultProxy> and the service address of the program's app.config (this process reads the runner's)
        WebRequest.DefaultWebProxy = New WebProxy(Servizi, True)
        Dim impostazioni = Programma.GetType("AggiornamentoDordalix.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing)
        CType(impostazioni, System.Configuration.ApplicationSettingsBase)("AggiornamentoDordalix_it_dordalix_gestionale_WebServiceAggiornamento") = Servizi & "gestionale/WebServiceAggiornamento.asmx"
        PortaPosta()
    End Sub

    ''' <summary>The <mailSettings> port of the program's app.config, the SMTP sink's (the mail server's name is mapped to
    ''' this machine by the scripts). The runner's configuration is read again while the program works: set it again then.</summary>
    Public Shared Sub PortaPosta()
        Dim rete = CType(System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), Net.Configuration.SmtpSection).Network
        GetType(System.Configuration.ConfigurationElement).GetField("readOnly", BindingFlags.Instance Or BindingFlags.NonPublic)?.SetValue(rete, False)
        rete.Port = CInt(If(Environment.GetEnvironmentVariable("SMTP_PORT"), "2525"))
    End Sub

    ''' <summary>The vendor portal's certificate (the stand-in's) is trusted, as start.sh has Mono trust it with cert-sync.
    ''' Set again where it counts: the ARSAN job, run in this same process, sets its own check.</summary>
    Public Shared Sub PortaleFidato()
        Dim pem As String
        Using w As New WebClient() With {.Proxy = Nothing}
            pem = w.DownloadString(Servizi & "gestionale/portale.pem")
        End Using
        Dim portale = Convert.FromBase64String(String.Concat(pem.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith("-----"))))
        ServicePointManager.ServerCertificateValidationCallback = Function(s, c, catena, errori) errori = Security.SslPolicyErrors.None OrElse c.GetRawCertData().SequenceEqual(portale)
    End Sub

    ''' <summary>A doctor the practice has just put in: his catalog, his studio row and the ini files naming him.</summary>
    Public Shared Function NuovoMedico() As String
        Dim codice As String
        SyncLock Caso
            codice = "T" & Caso.Next(10000, 99999).ToString()
        End SyncLock
        Gruppo.Catalogo("DB" & codice, "medico.sql", Server)
        Esegui("datibase", "DELETE FROM [Anagrafica Studio] WHERE CodiceM = @c; DELETE FROM Impostazioni WHERE CodMed = @c; " &
               "INSERT INTO [Anagrafica Studio] (CodiceM, Nominativo, Indirizzo, Cap, [Città], CF, Regione, ASL, Distretto) VALUES (@c, 'VERDI LUCA', 'VIA ROMA 1', '80100', 'NAPOLI', 'VRDLCU70A01F839Q', '150', '101', '001')", codice)
        File.WriteAllText(Path.Combine(Cartella, "dordalix.ini"), "Percorso=" & Server & vbCrLf & "TipoAccesso=Server" & vbCrLf & "IDSecStudio=0" & vbCrLf & "PercorsoDatiBase=" & vbCrLf)
        File.WriteAllText(Path.Combine(Cartella, "medico.ini"), codice & vbCrLf)
        Return codice
    End Function

    Private Shared Function Connessione(catalogo As String) As SqlConnection
        Return New SqlConnection("Data Source=" & Server & ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" & catalogo)
    End Function

    ''' <summary>Runs SQL with @c = the doctor's code; returns the first value of the first row.</summary>
    Public Shared Function Esegui(catalogo As String, sql As String, codice As String) As Object
        Using db = Connessione(catalogo)
            db.Open()
            Using c As New SqlCommand(sql, db)
                c.Parameters.AddWithValue("@c", codice)
                Dim v = c.ExecuteScalar()
                Return If(v Is DBNull.Value, Nothing, v)
            End Using
        End Using
    End Function

    ''' <summary>The program's module indir (Friend): one of its values.</summary>
    Public Shared Function Indir(nome As String) As Object
        Return Programma.GetType("AggiornamentoDordalix.indir").GetField(nome, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing)
    End Function

    ''' <summary>A control or field of one of the program's forms.</summary>
    Public Shared Function Campo(Of T)(oggetto As Object, nome As String) As T
        Const tutti = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim p = oggetto.GetType().GetProperty(nome, tutti)
        If p IsNot Nothing Then Return CType(p.GetValue(oggetto), T)
        Return CType(oggetto.GetType().GetField(nome, tutti).GetValue(oggetto), T)
    End Function

    ''' <summary>Calls a (private) method of one of the program's forms, as its own event handlers do.</summary>
    Public Shared Function Invoca(oggetto As Object, metodo As String, ParamArray argomenti As Object()) As Object
        Try
            Return oggetto.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(oggetto, argomenti)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Runs an action of the program, closing each message box it shows; returns their texts.</summary>
    Public Shared Function ChiudendoMessaggi(azione As Action) As List(Of String)
        Dim testi As New List(Of String)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       PortaPosta()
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

    ''' <summary>Lets the program's asynchronous work (downloads) run until the condition holds.</summary>
    Public Shared Sub Attendi(condizione As Func(Of Boolean), Optional secondi As Integer = 60)
        Dim fine = Date.Now.AddSeconds(secondi)
        Do Until condizione() OrElse Date.Now > fine
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>The main window of the program for the doctor in medico.ini, with the invoices shown as at its start.</summary>
    Public Shared Function AvviaConFatture(ByRef messaggi As List(Of String)) As AggiornamentoDordalix.frmUpgrade
        Dim f As New AggiornamentoDordalix.frmUpgrade()
        messaggi = ChiudendoMessaggi(Sub() f.VisualizzaFatture())
        Return f
    End Function

    ''' <summary>The billing data form, opened from the main window (which reads dordalix.ini and the studio), confirmed
    ''' with these data: what its Conferma sends to the vendor.</summary>
    Public Shared Sub InviaDatiFatturazione(codice As String, email As String, partitaIva As String)
        Using f As New AggiornamentoDordalix.frmUpgrade(), dati As New AggiornamentoDordalix.frmDatiFatturazione()
            For Each c In {"txtNominativoFatt", "txtIndirizzoFatt", "txtCittaFattura"}
                Campo(Of TextBox)(dati, c).Text = "VERDI LUCA"
            Next
            Campo(Of TextBox)(dati, "txtCapFattura").Text = "80100"
            Campo(Of TextBox)(dati, "txtCF").Text = "VRDLCU70A01F839Q"
            Campo(Of TextBox)(dati, "txtIVA").Text = partitaIva
            Campo(Of CheckBox)(dati, "chkNoIVA").Checked = partitaIva = ""
            Campo(Of TextBox)(dati, "txtStudio").Text = "0810000000"
            Campo(Of TextBox)(dati, "txtEmail").Text = email
            Invoca(dati, "InviaDatiFatturazione", 1, codice, codice, False)
        End Using
    End Sub
End Class
