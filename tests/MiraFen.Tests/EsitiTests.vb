Imports System.Reflection
Imports System.Runtime.Serialization
Imports MiraFen
Imports Xunit

''' <summary>
''' The exam-results window (frmEsiti) for a patient: the dates of the patient's printed
''' prescriptions of a category, the prescriptions of a date with their result state, a result
''' recorded (EsitiEsamiLab row, Prescrizioni.ESITO = 'SI').
''' </summary>
<Collection("mirafen")>
Public Class EsitiTests
    Private ReadOnly amb As Ambiente

    Public Sub New(ambiente As Ambiente)
        amb = ambiente
        amb.Esegui("datibase", "DELETE FROM EsamiLab WHERE Codice='90271.001'")
        amb.Esegui("datibase", "INSERT INTO EsamiLab (Codice, Descrizione, CodiceOld, CodeRis, Classe, CodiceCateg) VALUES ('90271.001', 'GLICEMIA', '90.27.1', 1, '100', '100')")
    End Sub

    ''' <summary>
    ''' frmEsiti as its constructor builds it after the command-line check (which needs the host's
    ''' "-EsciDotNet|..." line and ends the process otherwise): the designer's controls, then the
    ''' list of the laboratory category (3) for the patient.
    ''' </summary>
    Private Function ApriEsiti(codice As String) As frmEsiti
        indir.MyID = codice
        Dim f = CType(FormatterServices.GetUninitializedObject(GetType(frmEsiti)), frmEsiti)
        GetType(Form).GetConstructor(Type.EmptyTypes).Invoke(f, Nothing)
        Dim campo = Function(n As String) GetType(frmEsiti).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance)
        campo("DataAdapter").SetValue(f, New SqlClient.SqlDataAdapter())
        campo("DataSet").SetValue(f, New DataSet())
        Ambiente.Chiama(f, "InitializeComponent")
        f.Show()
        campo("CheckSelezionato").SetValue(f, 3)
        Ambiente.Chiama(f, "CaricaListaGruppi", 3, 0)
        Return f
    End Function

    ''' <summary>Text typed on the display (xdotool) into the window as a user types it, the window taking its messages meanwhile.</summary>
    Private Shared Sub Digita(f As Form, testo As String)
        Using x = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", "windowfocus --sync " & f.Handle.ToInt64() & " type " & testo) With {.UseShellExecute = False})
            Do Until x.WaitForExit(20)
                Application.DoEvents()
            Loop
        End Using
        Dim fine = Date.Now.AddMilliseconds(500)
        Do While Date.Now < fine
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub Esito_Registrato_ImpostaEsitoSullaPrescrizione()
        Dim codice = amb.NuovoPaziente("NERI", New Date(1970, 5, 4), "M")
        Dim data As New Date(2024, 3, 15)
        amb.Esegui(amb.DbMedico, "INSERT INTO Prescrizioni (Pr, Codice, Data, TipoPresc, CodPresc, Descrizione, Classe, FlagStampa, UID) VALUES (@p0, @p1, @p2, 'N', '90271.001', 'GLICEMIA', '100', 1, NEWID())",
                   7001, codice, data)
        ' A drug prescription of another day stays out of the laboratory list.
        amb.Esegui(amb.DbMedico, "INSERT INTO Prescrizioni (Pr, Codice, Data, TipoPresc, CodPresc, Descrizione, Classe, FlagStampa, UID) VALUES (@p0, @p1, @p2, 'F', '012345678', 'FARMACO', '', 1, NEWID())",
                   7002, codice, data.AddDays(1))

        Dim f = ApriEsiti(codice)
        Assert.Equal(1, f.lstDataGruppo.Items.Count)
        Assert.Equal("15/03/2024", f.lstDataGruppo.Items(0).Text)

        Ambiente.Chiama(f, "CaricaDatiEsiti", 3, 0)
        Assert.Equal(1, f.lstEsiti.Items.Count)
        Dim riga = f.lstEsiti.Items(0)
        Assert.Equal("GLICEMIA", riga.SubItems(2).Text)
        Assert.Equal("NO", riga.SubItems(3).Text)
        Assert.Equal("90271.001", riga.SubItems(5).Text)
        Assert.Equal("90.27.1", riga.SubItems(6).Text)

        ' The result is recorded as dgEsiti_Click does after the user's Yes.
        Ambiente.Chiama(f, "InsertEsito", riga.SubItems(5).Text, riga.SubItems(6).Text, CInt(riga.SubItems(7).Text), riga.SubItems(0).Text, 0)

        Assert.Equal("SI", amb.Valore(amb.DbMedico, "SELECT Esito FROM Prescrizioni WHERE Pr=7001 AND Codice=@p0", codice))
        Assert.Equal(1, CInt(amb.Valore(amb.DbMedico, "SELECT COUNT(*) FROM EsitiEsamiLab WHERE CodicePaz=@p0 AND CodiceEsame='90.27.1'", codice)))
        Assert.Equal("SI", f.lstEsiti.Items(0).SubItems(3).Text)
        Assert.NotEqual("", f.lstEsiti.Items(0).SubItems(1).Text)

        ' The numeric result typed into its cell and Enter, then SALVA MODIFICHE: the window stays and stores the value.
        f.dgEsiti.CurrentCell = f.dgEsiti.Rows(0).Cells("RisNum")
        Digita(f, "92")
        ' Enter as the program's message loop hands a key to the control with the focus (Application.DoEvents skips that step).
        Dim invio = Message.Create(f.dgEsiti.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
        f.dgEsiti.EditingControl.PreProcessMessage(invio)
        Assert.False(f.IsDisposed)
        Ambiente.Chiama(f, "btnModifica_Click", f.btnModifica, EventArgs.Empty)
        Assert.Equal(92.0, CDbl(amb.Valore(amb.DbMedico, "SELECT RisNum FROM EsitiEsamiLab WHERE CodicePaz=@p0", codice)))

        ' The report text of the selected result, confirmed.
        f.lstEsiti.Items(0).Selected = True
        f.rtbReferto.Text = "Glicemia 92 mg/dl, nella norma"
        Ambiente.Chiama(f, "btnConferma_Click", f.btnConferma, EventArgs.Empty)
        Assert.Equal("Glicemia 92 mg/dl, nella norma", amb.Valore(amb.DbMedico, "SELECT RisTesto FROM EsitiEsamiLab WHERE CodicePaz=@p0", codice))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Referto_DiUnaPrescrizioneBianca_RegistratoEConfermato()
        Dim codice = amb.NuovoPaziente("GRIGI", New Date(1985, 1, 9), "F")
        amb.Esegui(amb.DbMedico, "INSERT INTO Prescrizioni (Pr, Codice, Data, TipoPresc, CodPresc, Descrizione, Classe, FlagStampa, UID) VALUES (@p0, @p1, @p2, 'B', '88761', 'ECOGRAFIA ADDOME', '25', 1, NEWID())",
                   7101, codice, New Date(2024, 6, 3))
        Dim f = ApriEsiti(codice)
        ' The "libere, bianche, private" category, as its radio button loads it.
        Ambiente.Chiama(f, "rbLBP_Click", f.rbLBP, EventArgs.Empty)
        Assert.Equal("03/06/2024", f.lstDataGruppo.Items(0).Text)
        Ambiente.Chiama(f, "CaricaDatiEsiti", 9, 0)
        Dim riga = f.lstEsiti.Items(0)
        Assert.Equal("ECOGRAFIA ADDOME", riga.SubItems(2).Text)
        Assert.Equal("7101", riga.SubItems(6).Text)

        Ambiente.Chiama(f, "InsertEsito", riga.SubItems(5).Text, riga.SubItems(6).Text, CInt(riga.SubItems(7).Text), riga.SubItems(0).Text, 0)
        Assert.Equal("SI", amb.Valore(amb.DbMedico, "SELECT Esito FROM Prescrizioni WHERE Pr=7101"))
        f.lstEsiti.Items(0).Selected = True
        f.rtbReferto.Text = "Fegato e reni nella norma"
        Ambiente.Chiama(f, "btnConferma_Click", f.btnConferma, EventArgs.Empty)
        Assert.Equal("Fegato e reni nella norma", amb.Valore(amb.DbMedico, "SELECT Referto FROM Referti WHERE Codice=7101"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Medico_SenzaRegione_PrendeCampaniaSenzaToccareGliAltriMediciDelloStudio()
        amb.Esegui("datibase", "INSERT INTO [Anagrafica Studio] (CodiceM, Nominativo, Indirizzo, Cap, Città, CF, Regione, ASL, Distretto) VALUES ('T00001', 'VERDI LUCA', 'VIA ROMA 3', '00100', 'ROMA', 'VRDLCU60A01H501X', '160', '101', '1')")
        amb.Esegui("datibase", "UPDATE [Anagrafica Studio] SET Regione=NULL WHERE CodiceM=@p0", amb.CodiceMedico)
        Try
            indir.CaricaMedico()
            Assert.Equal("160", amb.Valore("datibase", "SELECT Regione FROM [Anagrafica Studio] WHERE CodiceM='T00001'"))
            Assert.Equal("150", amb.Valore("datibase", "SELECT Regione FROM [Anagrafica Studio] WHERE CodiceM=@p0", amb.CodiceMedico))
            Assert.Equal("REGIONE CAMPANIA", indir.gMedico.RegioneTXT)
        Finally
            ' The other tests' doctor as the start loaded it.
            amb.Esegui("datibase", "DELETE FROM [Anagrafica Studio] WHERE CodiceM='T00001'")
            amb.Esegui("datibase", "UPDATE [Anagrafica Studio] SET Regione='150' WHERE CodiceM=@p0", amb.CodiceMedico)
            indir.CaricaMedico()
        End Try
    End Sub

    <Fact>
    Public Sub Avvio_SenzaLaRigaDiComandoDelProgrammaOIlFileDiControllo_Termina()
        ' The program folder as built, without erroreriparadb.txt: even the host's command line ends it.
        Dim cartella = AppDomain.CurrentDomain.BaseDirectory
        Dim controllo = IO.Path.Combine(cartella, "erroreriparadb.txt")
        If IO.File.Exists(controllo) Then IO.File.Delete(controllo)
        For Each riga In New String() {"-EsciDotNet|NERI|15/03/2024", "NERI"}
            Dim avvio As New Diagnostics.ProcessStartInfo("mono", """" & IO.Path.Combine(cartella, "MiraFen.exe") & """ """ & riga & """") With {.UseShellExecute = False}
            Using p = Diagnostics.Process.Start(avvio)
                Assert.True(p.WaitForExit(60000), "ended: " & riga)
                Assert.Equal(0, p.ExitCode)
            End Using
        Next
    End Sub
End Class
