Imports System.Net
Imports Xunit

''' <summary>The exemptions the Sistema TS knows for the doctor's patients (lista esenti) compared with the practice's
''' TICKET table: income exemptions (frmesenzioni) and those for a condition (frmEsenzioniPatologia).</summary>
<Collection("ServiziTelematici")>
Public Class EsenzioniTests
    ''' <summary>
    ''' The patient's tax code, used both in the register records and as CF in the practice's
    ''' record.
    ''' </summary>
    Const Esente As String = "VLTPLA70A41H501E"
    ' The practice's code of this patient, which is not the tax code.
    Const Codice As String = "VLT001"

    ''' <summary>
    ''' Fields per record: tax code, surname, name, exemption, start, end. E01 runs to 31/12/2099,
    ''' while RFG050 has an empty end. Registro puts the test account's user in front of each line.
    ''' </summary>
    Public Sub New(ambiente As Ambiente)
        RegistriMef.Registro("sistemats-esenti.txt",
                             Esente & ";VIOLA;PAOLA;E01;01/01/2025;31/12/2099",
                             Esente & ";VIOLA;PAOLA;RFG050;01/03/2025;")
        ' Paziente creates the patient with Codice equal to the tax code.
        RegistriMef.Paziente(Esente, "VIOLA", "PAOLA", "01012015")
        ' Ticket rows and any earlier VLT001 patient are removed first, then the new patient's
        ' Codice becomes VLT001. The program can then find the patient only through CF, and the
        ' rename cannot produce a duplicate.
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "DELETE FROM Ticket WHERE Codice = @p1; DELETE FROM [Anagrafica Pazienti] WHERE Codice = @p1; UPDATE [Anagrafica Pazienti] SET Codice = @p1 WHERE Codice = @p0", Esente, Codice)
        ' Rows with the same IDs or codes are removed first, so each code has a single TicketTab
        ' description.
        RegistriMef.Sql("datibase", "DELETE FROM TicketTab WHERE ID IN (9001, 9002) OR NuovoCod IN ('E01', 'RFG050'); " &
                        "INSERT INTO TicketTab (ID, NuovoCod, Ticket) VALUES (9001, 'E01', 'E01'), (9002, 'RFG050', 'SCLEROSI SISTEMICA')")
    End Sub

    <Fact>
    Public Sub EsenzioniReddito_Aggiornamento_RegistraLEsenzioneNelTicket()
        Dim principale = Ambiente.Accedi()
        ' Wrapping the click closes any message the form shows while it opens.
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.btnEsenzioni))
        Dim frm = Application.OpenForms.OfType(Of ServiziTelematici.frmesenzioni)().Single()
        Try
            Dim voce = frm.lstEsenzioni.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = Esente)
            Assert.Equal("Aggiungi Esenzione con data scadenza=31/12/2099", voce.SubItems(5).Text)
            ' Only the first four bytes of Lista_MEF.xls, which the program wrote to
            ' CartellaListe, are compared.
            Assert.Equal(New Byte() {&HD0, &HCF, &H11, &HE0}, File.ReadAllBytes(Path.Combine(RegistriMef.CartellaListe, "Lista_MEF.xls")).Take(4).ToArray())

            ' Setting Checked raises the control's change handler, so this too is wrapped to close
            ' its messages.
            Ambiente.ChiudendoMessaggi(Sub() frm.btnAggiornamento.Checked = True)
            ' Only this patient stays ticked, so Esegui acts on no one else.
            RegistriMef.SoloSpuntati(frm.lstEsenzioni, Esente)
            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnEsegui))

            ' The Ticket row is looked up by VLT001, not by the tax code, so it must have been
            ' written under the practice's code.
            Assert.Equal(#12/31/2099#, CDate(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Scadenza FROM Ticket WHERE Codice = @p0 AND CodEse = 'E01'", Codice)))
        Finally
            ' Closing the form in Finally keeps the next test's Single on OpenForms from finding
            ' two.
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EsenzioniPatologia_Aggiornamento_RegistraLEsenzioneNelTicket()
        ' The condition exemption is offered only to a patient who holds an income exemption.
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "INSERT INTO Ticket (Codice, Pr, Patologia, Scadenza, Numero, CodEse, Tipo, DataInizio) VALUES (@p0, 1, 'E01', '2099-12-31', 'E01', 'E01', 'A', '2025-01-01')", Codice)
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.btnEsenzioniPatologia))
        Dim frm = Application.OpenForms.OfType(Of ServiziTelematici.frmEsenzioniPatologia)().Single()
        Try
            ' Each matching item's columns are joined with "|" so the whole row is compared at
            ' once. Assert.Single returns that single string.
            Dim voce = Assert.Single(frm.lstEsenzioniPatologia.Items.Cast(Of ListViewItem)().Where(Function(i) i.SubItems(1).Text = Esente AndAlso i.SubItems(2).Text = "RFG050").
                                     Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(c) c.Text))))
            ' The description comes from TicketTab row 9002 and the start date from the register.
            ' The empty end date leaves no expiry text, unlike E01's.
            Assert.Equal("VIOLA PAOLA|" & Esente & "|RFG050|SCLEROSI SISTEMICA|01/03/2025|Aggiungi Esenzione", voce)
            RegistriMef.SoloSpuntati(frm.lstEsenzioniPatologia, Esente)

            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnEsegui))

            ' The income exemption of the patient is found, so the new one is marked R.
            Assert.Equal("P|R", RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Tipo + '|' + Reddito FROM Ticket WHERE Codice = @p0 AND CodEse = 'RFG050'", Codice))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LimiteMensileSuperato_AvvisaETermina()
        ' A second studio of the practice, whose doctor has already downloaded the list as many times as the month allows.
        Const Studio As String = "T04009", Utente As String = "VRDLGU65C10H501W"
        ' The second studio's doctor gets the test account's password and PIN.
        RegistriMef.Sql("datibase", "DELETE FROM [Anagrafica Studio] WHERE CodiceM = @p0; DELETE FROM Impostazioni WHERE CodMed = @p0; " &
                        "INSERT INTO [Anagrafica Studio] (CodiceM, Nominativo, CF, Regione, ASL, Distretto) VALUES (@p0, 'VERDI LUIGI', @p1, '120', '201', '001'); " &
                        "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('CodIdentificativo', @p1, @p0), ('PasswordSistemaTS', @p2, @p0), ('Pincode', @p3, @p0), ('Nickname', 'lverdi', @p0)",
                        Studio, Utente, Ambiente.Password, Ambiente.Pin)
        ' Calls Ambiente's non-public shared method Catalogo with the catalog name DB T04009 and
        ' medico.sql.
        GetType(Ambiente).GetMethod("Catalogo", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, {"DB" & Studio, "medico.sql"})
        Dim medicoIni = Path.Combine(Ambiente.Cartella, "medico.ini")
        Try
            Dim risposta = ""
            ' Calls the service directly as the second doctor, with Basic authentication, until a
            ' reply carries 7012. If 1000 calls never get it, the Contains assertion fails.
            For i = 1 To 1000
                Using web As New WebClient()
                    web.Headers(HttpRequestHeader.Authorization) = "Basic " & Convert.ToBase64String(Text.Encoding.ASCII.GetBytes(Utente & ":" & Ambiente.Password))
                    web.Headers(HttpRequestHeader.ContentType) = "text/xml; charset=utf-8"
                    risposta = web.UploadString(Ambiente.Servizi & "sistemats/ListaEsentiReddito", "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><listaEsentiPerReddito xmlns=""http://listaesentireddito.ws.sanita.finanze.it""/></s:Body></s:Envelope>")
                End Using
                If risposta.Contains(">7012<") Then Exit For
            Next
            Assert.Contains(">7012<", risposta)
            ' The program reads the studio from medico.ini, so the next run uses T04009. Finally
            ' writes the test account's code back.
            File.WriteAllText(medicoIni, Studio)
            Dim principale As Boolean

            ' The limit message, then the program ends.
            Assert.Equal(1, Ambiente.Avvia("-EsciS|Esenzioni", principale))
            ' The main window never opened.
            Assert.False(principale)
        Finally
            File.WriteAllText(medicoIni, Ambiente.CodMed)
            ' Only the studio's rows are removed; the DB T04009 catalog is not dropped.
            RegistriMef.Sql("datibase", "DELETE FROM [Anagrafica Studio] WHERE CodiceM = @p0; DELETE FROM Impostazioni WHERE CodMed = @p0", Studio)
        End Try
    End Sub
End Class
