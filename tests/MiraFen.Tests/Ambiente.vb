Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' The program's start on the SQL Server stand-in: a doctor's catalog of this run (DB + code) made
''' from db/medico.sql, datibase from db/datibase.sql where missing, the doctor in
''' [Anagrafica Studio], dordalix.ini and medico.ini where the program reads them, then indir.Avvio,
''' CaricaMedico and CaricaCategorie as the program's start runs them.
''' </summary>
Public Class Ambiente
    Implements IDisposable

    Public ReadOnly Server As String
    Public ReadOnly CodiceMedico As String

    Public Sub New()
        Server = "127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "14330")
        CodiceMedico = "M" & (DateTime.UtcNow.Ticks \ 10000 Mod 100000).ToString("00000")
        Dim dbDir As String = CartellaDb()
        SqlCatalog.Create(Server, "DB" & CodiceMedico)
        SqlCatalog.RunScript(Server, "DB" & CodiceMedico, Path.Combine(dbDir, "medico.sql"))
        ' The practice program keeps the view PrescView in the doctor's catalog; Avvio drops and remakes it.
        Try
            Esegui("DB" & CodiceMedico, "CREATE VIEW PrescView AS SELECT * FROM Prescrizioni")
        Catch ex As SqlException
        End Try
        SqlCatalog.Create(Server, "datibase")
        If Not HaTabella("datibase", "PedCurveCrescita") Then SqlCatalog.RunScript(Server, "datibase", Path.Combine(dbDir, "datibase.sql"))
        Esegui("datibase", "INSERT INTO [Anagrafica Studio] (CodiceM, Nominativo, Indirizzo, Cap, Città, CF, Regione, ASL, Distretto) VALUES (@p0, 'ROSSI MARIO', 'VIA ROMA 1', '80100', 'NAPOLI', 'RSSMRA60A01F839X', '150', '101', '1')", CodiceMedico)

        Dim cartella As String = MiraFen.My.MyProject.Application.Info.DirectoryPath
        File.WriteAllText(Path.Combine(cartella, "dordalix.ini"), "Percorso=" & Server & vbCrLf & "TipoAccesso=Server" & vbCrLf)
        File.WriteAllText(Path.Combine(cartella, "medico.ini"), CodiceMedico & vbCrLf)

        ' The stubs/win32 library the program's .config maps shell32/user32 to, beside the program as
        ' the runner copied it.
        Dim cartellaProgramma = Path.GetDirectoryName(GetType(MiraFen.indir).Assembly.Location)
        Dim libreria = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "libwin32.so")
        If File.Exists(libreria) AndAlso Not File.Exists(Path.Combine(cartellaProgramma, "libwin32.so")) Then File.Copy(libreria, Path.Combine(cartellaProgramma, "libwin32.so"))
        AvviaGuardia()
        MiraFen.indir.Avvio()
        MiraFen.indir.gDataServer = Date.Today.ToString("dd/MM/yyyy")
        MiraFen.indir.gTipoAccesso = MiraFen.indir.TipoAccesso
        MiraFen.indir.CaricaMedico()
        MiraFen.indir.CaricaCategorie()
    End Sub

    ''' <summary>The shared catalog datibase gets back to what it held: this run's doctor and reference rows go.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Esegui("datibase", "DELETE FROM [Anagrafica Studio] WHERE CodiceM=@p0", CodiceMedico)
        Esegui("datibase", "DELETE FROM PedCurveCrescita WHERE TipoPerc=400")
        Esegui("datibase", "DELETE FROM EsamiLab WHERE Codice='90271.001'")
        If guardia IsNot Nothing Then guardia.Dispose()
    End Sub

    Private Shared guardia As Threading.Timer

    ''' <summary>
    ''' A message box no test expects (the program's error messages, after which it ends) is written to
    ''' the output and closed, so a failing run ends instead of waiting for a click.
    ''' </summary>
    Private Shared Sub AvviaGuardia()
        Dim visti As New Dictionary(Of Form, Integer)
        guardia = New Threading.Timer(Sub()
                                          Try
                                              For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                                  If Not f.GetType().Name.Contains("MessageBox") Then Continue For
                                                  Dim n As Integer = 0
                                                  visti.TryGetValue(f, n)
                                                  visti(f) = n + 1
                                                  If n + 1 = 6 Then
                                                      Console.Error.WriteLine("MESSAGE BOX: " & TestoMessaggio(f))
                                                      f.BeginInvoke(Sub() f.DialogResult = DialogResult.OK)
                                                  End If
                                              Next
                                          Catch ex As Exception
                                          End Try
                                      End Sub, Nothing, 500, 500)
    End Sub

    Friend Shared Function TestoMessaggio(f As Form) As String
        Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(campo IsNot Nothing, CStr(campo.GetValue(f)), f.Text)
    End Function

    Private Shared Function CartellaDb() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do While dir IsNot Nothing AndAlso Not File.Exists(Path.Combine(dir.FullName, "db", "medico.sql"))
            dir = dir.Parent
        Loop
        If dir Is Nothing Then Throw New FileNotFoundException("db/medico.sql not found above " & AppDomain.CurrentDomain.BaseDirectory)
        Return Path.Combine(dir.FullName, "db")
    End Function

    Public Function Apri(catalogo As String) As SqlConnection
        Dim conn As New SqlConnection("Data Source=" & Server & ";User ID=sa;Password=x;Initial Catalog=" & catalogo)
        conn.Open()
        Return conn
    End Function

    Private Function HaTabella(catalogo As String, tabella As String) As Boolean
        Try
            Using conn = Apri(catalogo), cmd As New SqlCommand("SELECT COUNT(*) FROM [" & tabella & "]", conn)
                cmd.ExecuteScalar()
                Return True
            End Using
        Catch ex As SqlException
            Return False
        End Try
    End Function

    ''' <summary>Runs a statement with the values as @p0, @p1, ...</summary>
    Public Function Esegui(catalogo As String, sql As String, ParamArray valori() As Object) As Integer
        Using conn = Apri(catalogo), cmd As New SqlCommand(sql, conn)
            For i = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valori(i), DBNull.Value))
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Function Valore(catalogo As String, sql As String, ParamArray valori() As Object) As Object
        Using conn = Apri(catalogo), cmd As New SqlCommand(sql, conn)
            For i = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(valori(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public ReadOnly Property DbMedico As String
        Get
            Return "DB" & CodiceMedico
        End Get
    End Property

    ''' <summary>Reference rows of WHO height for boys (TipoPerc 400) at 24, 27 and 30 months, Perc1..Perc9.</summary>
    Public Sub RighePercentiliWho()
        Esegui("datibase", "DELETE FROM PedCurveCrescita WHERE TipoPerc=400")
        For Each riga In New Double()() {
                New Double() {24, 80, 81, 82, 84, 86, 88, 90, 91, 92},
                New Double() {27, 82, 83, 85, 87, 89, 91, 93, 94, 95},
                New Double() {30, 84, 85, 87, 89, 91, 93, 95, 96, 97}}
            Esegui("datibase", "INSERT INTO PedCurveCrescita (TipoPerc, Eta, Perc1, Perc2, Perc3, Perc4, Perc5, Perc6, Perc7, Perc8, Perc9) VALUES (400, @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                   riga.Cast(Of Object)().ToArray())
        Next
    End Sub

    ''' <summary>A patient of this run: code, birth date, sex.</summary>
    Public Function NuovoPaziente(cognome As String, nascita As Date, sesso As String) As String
        Static n As Integer
        n += 1
        Dim codice As String = (cognome & "XXXXXX").Substring(0, 6) & CodiceMedico.Substring(1) & n.ToString("00000")
        Dim eta As Integer = Date.Today.Year - nascita.Year
        Esegui(DbMedico, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, Cognome, Nome, Indirizzo, Sesso, Datanascita, Età, FF) VALUES (@p0, 'ASS', @p1, 'ANNA', 'VIA MARE 2', @p2, @p3, @p4, '-1')", codice, cognome, sesso, nascita, eta.ToString())
        Return codice
    End Function

    ''' <summary>Calls a private member of a form as its event would.</summary>
    Public Shared Function Chiama(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Dim m As MethodInfo = oggetto.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        Try
            Return m.Invoke(oggetto, argomenti)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>
    ''' Answers the next message box with the given button, as a user would, and gives back its
    ''' text (the box runs its own modal loop, where the timer ticks).
    ''' </summary>
    Public Shared Function Rispondi(risposta As DialogResult, azione As Action) As String
        Dim testo As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal AndAlso f.GetType().Name.Contains("MessageBox") Then
                                           testo = TestoMessaggio(f)
                                           timer.Stop()
                                           f.DialogResult = risposta
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            azione()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return testo
    End Function
End Class

<CollectionDefinition("mirafen")>
Public Class AmbienteCollection
    Implements ICollectionFixture(Of Ambiente)
End Class
