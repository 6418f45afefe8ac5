Imports System.Data.SqlClient
Imports Xunit

''' <summary>The electronic prescription (ricetta dematerializzata) jobs the practice starts with a tag: sending the
''' patient's drugs and services prescriptions for an NRE, cancelling one, asking its state, and the main window's list
''' of the NREs the doctor used.</summary>
<Collection("ServiziTelematici")>
Public Class DematerializzataTests
    ''' <summary>
    ''' Paziente is stored with an empty-string TipoAssistito and PazienteSenzaTipo with NULL, so
    ''' the two can be told apart only by that column.
    ''' </summary>
    Private Const Paziente As String = "VRDGNN60C15H501Y"
    ''' <summary>A patient whose record says nothing of the kind of patient: the program sends his tax code as for any other.</summary>
    Private Const PazienteSenzaTipo As String = "NREPLA55E20H501Z"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this reset runs before every test. It makes
    ''' the ROMA row 058091 and both patients exist again whatever an earlier run left behind.
    ''' Deleting before inserting lets the same key be inserted on each run.
    ''' </summary>
    Public Sub New(ambiente As Ambiente)
        Esegui("datibase", "DELETE FROM [Codice Fiscale] WHERE CodiceISTAT = '058091'; " &
               "INSERT INTO [Codice Fiscale] (CodiceISTAT, Comune, CAP, DescrizioneProvincia) VALUES ('058091', 'ROMA', '00100', 'RM')")
        ' Both patients get the same record apart from TipoAssistito. CObj gives both branches of
        ' If the type Object, so either the empty string or DBNull can be returned.
        For Each p In {Paziente, PazienteSenzaTipo}
            ' Codice and CF both take the tax code. Residenza points at the 058091 row inserted
            ' just above.
            Esegui("DB" & Ambiente.CodMed, "DELETE FROM [Anagrafica Pazienti] WHERE Codice = @p0; " &
                   "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Indirizzo, CAP, Residenza, ASLa, TipoAssistito) " &
                   "VALUES (@p0, 'ASS', @p0, 'VERDI', 'GIOVANNI', 'VIA APPIA 10', '00100', '058091', '201', @p1)", p, If(p = Paziente, CObj(""), DBNull.Value))
        Next
    End Sub

    ''' <summary>A prescription of the patient still to send: its Ricette row and one Prescrizioni row per item.</summary>
    Private Shared Sub Ricetta(numero As Integer, paziente As String, tipo As String, ParamArray voci As String())
        ' This is the same doctor's catalog that Valore and Righe read from.
        Dim db = "DB" & Ambiente.CodMed
        ' Any Prescrizioni or PrescCancellate rows left by an earlier send or cancellation of this
        ' number are cleared. FlagStampa starts at 0, and the tests read it as true once the
        ' prescription has been sent.
        Esegui(db, "DELETE FROM Prescrizioni WHERE Ricetta = @p0; DELETE FROM PrescCancellate WHERE Ricetta = @p0; DELETE FROM Ricette WHERE Prog = @p0; " &
               "INSERT INTO Ricette (Prog, Codice, Data, Esenzione, TipoRicetta, FlagStampa) VALUES (@p0, @p1, @p2, '', @p3, 0)", numero, paziente, Date.Today, tipo)
        ' There is one Prescrizioni row per item, and Pr is numero * 10 + index: the two items of
        ' 802 get Pr 8020 and 8021.
        For i = 0 To voci.Length - 1
            ' Each item is "code|description": v(0) goes to CodPresc and v(1) to Descrizione.
            Dim v = voci(i).Split("|"c)
            ' Drugs ("F") get a NULL Diagnosi and every other kind gets IPERTENSIONE. CObj again
            ' gives both branches of If the type Object.
            Esegui(db, "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, TipoPresc, CodPresc, Descrizione, Diagnosi, Quantità, FlagStampa, Suggerita, Esenzione) " &
                   "VALUES (NEWID(), @p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, 1, 0, 0, '')", numero * 10 + i, paziente, Date.Today, numero, tipo, v(0), v(1), If(tipo = "F", CObj(DBNull.Value), "IPERTENSIONE"))
        Next
    End Sub

    ''' <summary>
    ''' Starts the program with the RicetteSingole tag, the comma-separated Ricette numbers, the
    ''' quoted tax code and the doctor's code. The program's result is returned unchanged, and the
    ''' tests expect 0 for a send that ends without a message.
    ''' </summary>
    Private Shared Function Invia(ricette As String, paziente As String) As Integer
        ' Avvia fills principale, and Invia does not look at it.
        Dim principale As Boolean
        Return Ambiente.Avvia("-EsciM|RicetteSingole|" & ricette & "|'" & paziente & "'|NO|" & Ambiente.CodMed & "|NO", principale)
    End Function

    ''' <summary>The NRE the SAC gave a sent prescription, from its barcode parts.</summary>
    Private Shared Function Nre(numero As Integer) As String
        ' The NRE is CodBarreUno + CodBarreDue, and a NULL in either part makes the sum NULL,
        ' which Valore turns into "". When a prescription has several rows, ExecuteScalar reads
        ' the first row.
        Return CStr(Valore("SELECT CodBarreUno + CodBarreDue FROM Prescrizioni WHERE Ricetta = @p0", numero))
    End Function

    <Fact>
    Public Sub RicetteSingole_FarmaciEPrestazioniRicevonoIlLoroNre()
        Ricetta(801, Paziente, "F", "012745093|TACHIPIRINA 500MG 20 CPR")
        Ricetta(802, Paziente, "P", "90.27.1|GLUCOSIO", "90.16.3|CREATININA")

        ' Both prescriptions go in one run, as "801,802".
        Assert.Equal(0, Invia("801,802", Paziente))

        ' Each prescription has its own NRE (5 + 10 characters), the SAC's protocol (the authentication code from its
        ' ninth character) and today's date; it and its Ricette row are marked as sent.
        Dim farmaci = Righe("SELECT CodBarreUno, CodBarreDue, protocolloSAC, dataAccoglienza, FlagStampa FROM Prescrizioni WHERE Ricetta = 801")
        ' Each row holds the columns in SELECT order: 0 CodBarreUno, 1 CodBarreDue, 2
        ' protocolloSAC, 3 dataAccoglienza, 4 FlagStampa.
        Dim prestazioni = Righe("SELECT CodBarreUno, CodBarreDue, protocolloSAC, dataAccoglienza, FlagStampa FROM Prescrizioni WHERE Ricetta = 802")
        Assert.Single(farmaci)
        Assert.Equal(2, prestazioni.Count)
        ' "1200A" plus 10 digits makes the 15 characters.
        Assert.Matches("^1200A\d{10}$", Nre(801))
        Assert.Matches("^1200A\d{10}$", Nre(802))
        Assert.NotEqual(Nre(801), Nre(802))
        For Each r In farmaci.Concat(prestazioni)
            Assert.Matches("^\d{22}$", CStr(r(2)))
            ' Equal compares the whole Date, so dataAccoglienza must carry today's date with no
            ' time of day.
            Assert.Equal(Date.Today, CDate(r(3)))
            Assert.True(CBool(r(4)))
        Next
        ' Both service items hold the same CodBarreDue, so the two-item prescription is sent as a
        ' single NRE.
        Assert.Equal(prestazioni(0)(1), prestazioni(1)(1))
        Assert.Equal(2, CInt(Valore("SELECT COUNT(*) FROM Ricette WHERE Prog IN (801, 802) AND FlagStampa = 1")))
    End Sub

    <Fact>
    Public Sub RicetteSingole_RicettaRifiutataMostraLErroreERestaDaInviare()
        Ricetta(811, Paziente, "F", "012745093|TACHIPIRINA 500MG 20 CPR")
        ' Moving every item's date to tomorrow is what makes the SAC refuse the prescription.
        Esegui("DB" & Ambiente.CodMed, "UPDATE Prescrizioni SET Data = @p1 WHERE Ricetta = @p0", 811, Date.Today.AddDays(1))

        ' The SAC answers that the prescription is dated after its sending: the program shows it and ends.
        Assert.Equal(1, Invia("811", Paziente))

        ' No barcode was written, so Nre gives "".
        Assert.Equal("", Nre(811))
        ' With FlagStampa still 0, the Ricette row stays among those still to send.
        Assert.False(CBool(Valore("SELECT FlagStampa FROM Ricette WHERE Prog = 811")))
    End Sub

    <Fact>
    Public Sub RicetteSingole_PazienteSenzaTipoRiceveIlNre()
        ' This patient's TipoAssistito is NULL. Both kinds are sent in one run.
        Ricetta(812, PazienteSenzaTipo, "F", "012745093|TACHIPIRINA 500MG 20 CPR")
        Ricetta(813, PazienteSenzaTipo, "P", "90.27.1|GLUCOSIO")

        Assert.Equal(0, Invia("812,813", PazienteSenzaTipo))

        Assert.Matches("^1200A\d{10}$", Nre(812))
        Assert.Matches("^1200A\d{10}$", Nre(813))
    End Sub

    <Fact>
    Public Sub RicetteSingole_CodiceExtraVuotoNonFermaLInvio()
        Ricetta(814, Paziente, "F", "012745093|TACHIPIRINA 500MG 20 CPR")
        ' Ricetta never sets CodiceExtra; here it is set to an empty string on the only item.
        Esegui("DB" & Ambiente.CodMed, "UPDATE Prescrizioni SET CodiceExtra = '' WHERE Ricetta = @p0", 814)

        Assert.Equal(0, Invia("814", Paziente))

        Assert.Matches("^1200A\d{10}$", Nre(814))
    End Sub

    <Fact>
    Public Sub AnnullaSingole_SpostaLaRicettaInPrescCancellate()
        Ricetta(821, Paziente, "F", "012745093|TACHIPIRINA 500MG 20 CPR")
        Assert.Equal(0, Invia("821", Paziente))
        ' The NRE is read now because, after cancellation, the Prescrizioni row is gone and Nre
        ' would return "".
        Dim numero = Nre(821)
        Dim principale As Boolean

        ' AnnullaSingole takes the NRE rather than the Ricette number, and no NO flags.
        Assert.Equal(0, Ambiente.Avvia("-EsciM|AnnullaSingole|" & numero & "|'" & Paziente & "'|" & Ambiente.CodMed, principale))

        Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM Prescrizioni WHERE Ricetta = 821")))
        Assert.Equal(numero, CStr(Valore("SELECT CodBarreUno + CodBarreDue FROM PrescCancellate WHERE Ricetta = 821")))
        Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM Ricette WHERE Prog = 821")))
        ' The SAC now has it cancelled: asking for its state shows it, cancelling it again is refused with a message.
        Assert.Equal(1, Ambiente.Avvia("-EsciM|StatoRicette|" & numero & "|'" & Paziente & "'|" & Ambiente.CodMed, principale))
        Assert.Equal(1, Ambiente.Avvia("-EsciM|AnnullaSingole|" & numero & "|'" & Paziente & "'|" & Ambiente.CodMed, principale))
        ' The refused second cancellation adds no second PrescCancellate row.
        Assert.Equal(1, CInt(Valore("SELECT COUNT(*) FROM PrescCancellate WHERE Ricetta = 821")))
    End Sub

    <Fact>
    Public Sub ListaNRE_ElencaLeRicetteInviateNelMese()
        Ricetta(831, Paziente, "F", "012745093|TACHIPIRINA 500MG 20 CPR")
        Ricetta(832, Paziente, "P", "90.27.1|GLUCOSIO")
        Assert.Equal(0, Invia("831,832", Paziente))
        ' Accedi returns the main form, whose btnListaNRE opens the NRE list.
        Dim principale = Ambiente.Accedi()

        Ambiente.Clic(principale.btnListaNRE)
        ' Single also asserts that exactly one frmNRE is open.
        Dim finestra = Application.OpenForms.OfType(Of ServiziTelematici.frmNRE)().Single()
        ' The window's own dates: today to today.
        finestra.txtCF.Text = Paziente
        finestra.rbtPrestazioni.Checked = True
        ' ChiudendoMessaggi returns the texts of the messages closed while the click ran, so an
        ' empty result means no error was shown.
        Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(finestra.btnCerca))

        ' Only the services prescription: the patient and the kind chosen filter the doctor's NREs.
        Assert.Empty(messaggi)
        ' Columns: 0 NRE, 1 eight digits followed by the protocol, 2 date, 3 tax code, 4 kind, 5
        ' user.
        Dim riga = finestra.lstNRE.Items.Cast(Of ListViewItem)().Single(Function(i) i.Text = Nre(832))
        Assert.Matches("^\d{8}" & CStr(Valore("SELECT protocolloSAC FROM Prescrizioni WHERE Ricetta = 832")) & "$", riga.SubItems(1).Text)
        Assert.Equal(Format(Date.Today, "dd/MM/yyyy"), riga.SubItems(2).Text)
        Assert.Equal(Paziente, riga.SubItems(3).Text)
        Assert.Equal("P", riga.SubItems(4).Text)
        Assert.Equal(Ambiente.Utente, riga.SubItems(5).Text)
        ' Drug prescription 831 has the same patient and date, so only the kind filter keeps it
        ' out.
        Assert.DoesNotContain(finestra.lstNRE.Items.Cast(Of ListViewItem)(), Function(i) i.Text = Nre(831))

        ' Esci goes back to the main window.
        Ambiente.Clic(finestra.btnEsci)
        ' The list window hid nothing for good: the main form is visible again.
        Assert.True(Application.OpenForms.OfType(Of ServiziTelematici.Form1)().Single().Visible)
    End Sub

    <Fact>
    Public Sub ListaNRE_DateDiMesiDiversiNonInterrogaIlSistemaTS()
        Dim principale = Ambiente.Accedi()
        Ambiente.Clic(principale.btnListaNRE)
        Dim finestra = Application.OpenForms.OfType(Of ServiziTelematici.frmNRE)().Single()
        ' The placeholder shows that a refused search leaves the list untouched: the count must
        ' still be 1.
        finestra.lstNRE.Items.Add("segnaposto")
        finestra.NreDal.Value = New Date(2025, 1, 31)
        ' The two dates are only a day apart, but they fall in different months, and that alone is
        ' refused.
        finestra.NreAl.Value = New Date(2025, 2, 1)

        Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(finestra.btnCerca))

        Assert.Equal({"Le date di inizio e fine compilazione non possono superare un mese solare e non possono comprendere giorni di mesi diversi"}, messaggi)
        Assert.Equal(1, finestra.lstNRE.Items.Count)
        ' The window is closed so that later tests find a single frmNRE.
        Ambiente.Clic(finestra.btnEsci)
    End Sub

    <Fact>
    Public Sub ListaNRE_RichiestaRifiutataMostraIlMotivo()
        Dim principale = Ambiente.Accedi()
        Ambiente.Clic(principale.btnListaNRE)
        Dim finestra = Application.OpenForms.OfType(Of ServiziTelematici.frmNRE)().Single()
        ' The doctor's PIN at the Sistema TS has changed since the program read it: the SAC refuses the request.
        RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = '0987654321' WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed)
        ' Finally puts back the PIN and closes the window even when the assertion fails, so the
        ' tests that follow in the collection start from the usual settings.
        Try
            Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(finestra.btnCerca))

            Assert.Equal({"Pincode non valido"}, messaggi)
        Finally
            RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = @p1 WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed, Ambiente.Pin)
            Ambiente.Clic(finestra.btnEsci)
        End Try
    End Sub

    ''' <summary>
    ''' Each call opens a new connection with pooling off, so disposing it really closes it. The
    ''' caller owns it and disposes it in a Using.
    ''' </summary>
    Private Shared Function Apri(catalogo As String) As SqlConnection
        Dim db As New SqlConnection("Data Source=" & Ambiente.Server & ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" & catalogo)
        db.Open()
        Return db
    End Function

    Private Shared Function Comando(db As SqlConnection, sql As String, valori As Object()) As SqlCommand
        Dim c As New SqlCommand(sql, db)
        For i = 0 To valori.Length - 1
            c.Parameters.AddWithValue("@p" & i, valori(i))
        Next
        Return c
    End Function

    ''' <summary>
    ''' Unlike Valore and Righe, the catalog is given by the caller, which lets the constructor
    ''' write to datibase.
    ''' </summary>
    Private Shared Sub Esegui(catalogo As String, sql As String, ParamArray valori As Object())
        Using db = Apri(catalogo), c = Comando(db, sql, valori)
            c.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Always reads the doctor's catalog. No row and a NULL value both come back as "", so CStr and
    ''' comparisons with "" need no null check.
    ''' </summary>
    Private Shared Function Valore(sql As String, ParamArray valori As Object()) As Object
        Using db = Apri("DB" & Ambiente.CodMed), c = Comando(db, sql, valori)
            Dim v = c.ExecuteScalar()
            Return If(v Is Nothing OrElse TypeOf v Is DBNull, "", v)
        End Using
    End Function

    ''' <summary>
    ''' Runs without parameters and gives one array per row, in SELECT order. With no rows the list
    ''' is empty.
    ''' </summary>
    Private Shared Function Righe(sql As String) As List(Of Object())
        Dim lista As New List(Of Object())
        Using db = Apri("DB" & Ambiente.CodMed), c = Comando(db, sql, {}), r = c.ExecuteReader()
            While r.Read()
                ' A VB array's bound is its last index, so FieldCount - 1 makes exactly FieldCount
                ' slots.
                Dim valori(r.FieldCount - 1) As Object
                r.GetValues(valori)
                lista.Add(valori)
            End While
        End Using
        Return lista
    End Function
End Class
