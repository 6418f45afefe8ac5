Imports Xunit

''' <summary>"Invia Ricette": the paper prescriptions not yet sent go to the Sistema TS as a zipped RicetteMIR batch, the
''' cancelled ones first; the SAC's protocol comes back on every row. The Sistema TS is the web-service stand-in.</summary>
<Collection("ServiziTelematici")>
Public Class RicetteTests
    Private Const Sano = "BRNFBA77L01H501Y"

    Public Sub New(ambiente As Ambiente)
        Archivio.Studio()
        ' Only this test's prescriptions wait to be sent.
        Archivio.Esegui("DELETE FROM Prescrizioni WHERE protocolloSAC IS NULL OR protocolloSAC = ''; DELETE FROM PrescCancellate; " &
                        "DELETE FROM [Anagrafica Pazienti] WHERE Codice = @p0; " &
                        "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Residenza, ASLa, TipoAssistito) VALUES (@p0, 'ASS', @p0, 'BRUNO', 'FABIO', '058091', '201', 'SSN')", Sano)
    End Sub

    Private Shared Sub Ricetta(numero As Integer, paziente As String, tipo As String, ParamArray righe As String())
        Archivio.Esegui("DELETE FROM Prescrizioni WHERE Ricetta = @p0", numero)
        For i = 0 To righe.Length - 1
            Archivio.Esegui("INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, CodBarreUno, CodBarreDue, TipoPresc, CodPresc, Descrizione, Quantità, MotPrescr) " &
                            "VALUES (NEWID(), @p0, @p1, @p2, @p3, '12026', @p4, @p5, @p6, @p6, 1, '1;' + @p6)",
                            numero * 10 + i, paziente, Today, numero, Format(numero, "000000000"), tipo, righe(i))
        Next
    End Sub

    <Fact>
    Public Sub InviaRicette_InviaFinoAZeroRicetteDaInviare()
        Ricetta(7001, Sano, "F", "TACHIPIRINA")
        Ricetta(7002, Sano, "P", "91484", "90272")
        Dim principale = Ambiente.Accedi()

        Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))

        Assert.Empty(messaggi)
        Assert.Equal("Ci sono 0 Ricette da inviare", principale.lblNumRicette.Text)
        Assert.Equal("Invio completato", principale.lblAttendere.Text)
        ' One batch, one protocol of 23 characters on every line of both prescriptions.
        Dim protocolli = Archivio.Riga("SELECT COUNT(DISTINCT protocolloSAC), MIN(protocolloSAC), COUNT(*) FROM Prescrizioni WHERE Ricetta IN (7001, 7002)")
        Assert.Equal(1, CInt(protocolli(0)))
        Assert.Matches("^\d{23}$", CStr(protocolli(1)))
        Assert.Equal(3, CInt(protocolli(2)))
        Assert.Equal(Today, CDate(Archivio.Valore("SELECT MIN(dataAccoglienza) FROM Prescrizioni WHERE Ricetta = 7002")).Date)
    End Sub

    <Fact>
    Public Sub InviaRicette_AnnullaPrimaLeRicetteCancellate()
        Ricetta(7021, Sano, "F", "TACHIPIRINA")
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))
        ' The doctor deletes the prescription already sent: the practice moves it to the cancellations.
        Archivio.Esegui("INSERT INTO PrescCancellate SELECT * FROM Prescrizioni WHERE Ricetta = 7021; DELETE FROM Prescrizioni WHERE Ricetta = 7021")
        Ricetta(7022, Sano, "F", "AUGMENTIN")

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))

        ' The cancellation is accepted (protocol cleared, so it is not sent again), then the new prescription is sent.
        Dim annullata = Archivio.Riga("SELECT protocolloSAC, dataAccoglienza FROM PrescCancellate WHERE Ricetta = 7021")
        Assert.True(IsDBNull(annullata(0)) AndAlso IsDBNull(annullata(1)))
        Assert.Matches("^\d{23}$", CStr(Archivio.Valore("SELECT protocolloSAC FROM Prescrizioni WHERE Ricetta = 7022")))
    End Sub

    <Fact>
    Public Sub InviaRicette_FornituraRifiutataVieneMostrataENonRinviata()
        Ricetta(7031, Sano, "F", "TACHIPIRINA")
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))
        Archivio.Esegui("INSERT INTO PrescCancellate SELECT * FROM Prescrizioni WHERE Ricetta = 7031; DELETE FROM Prescrizioni WHERE Ricetta = 7031")
        Ricetta(7032, Sano, "F", "AUGMENTIN")
        Dim protocollo = CStr(Archivio.Valore("SELECT protocolloSAC FROM PrescCancellate WHERE Ricetta = 7031"))
        ' The doctor's PIN at the Sistema TS has changed since the program read it: every batch is refused.
        RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = '0987654321' WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed)
        ' Should the refused batch be sent again and again, the PIN comes back after a while so that the sending ends.
        Using ripristino As New Threading.Timer(Sub(x) RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = @p1 WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed, Ambiente.Pin), Nothing, 30000, Threading.Timeout.Infinite)
            Try
                Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))

                ' The cancellation and the new prescription are each refused once, with the SAC's reason, and stay to send.
                Assert.Equal({"Pincode errato", "Pincode errato"}, messaggi)
                Assert.Equal(protocollo, CStr(Archivio.Valore("SELECT protocolloSAC FROM PrescCancellate WHERE Ricetta = 7031")))
                Assert.Equal("", CStr(Archivio.Valore("SELECT ISNULL(protocolloSAC, '') FROM Prescrizioni WHERE Ricetta = 7032")))
            Finally
                RegistriMef.Sql("datibase", "UPDATE Impostazioni SET Valore = @p1 WHERE Chiave = 'Pincode' AND CodMed = @p0", Ambiente.CodMed, Ambiente.Pin)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InviaRicette_CifraDiControlloDelSecondoCodiceABarre()
        ' The digits of 000007011 add up to 9: the check digit, their sum modulo 9, is 0.
        Ricetta(7011, Sano, "F", "TACHIPIRINA")
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))
        Archivio.Esegui("INSERT INTO PrescCancellate SELECT * FROM Prescrizioni WHERE Ricetta = 7011; DELETE FROM Prescrizioni WHERE Ricetta = 7011")

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))

        ' The SAC received the prescription and its cancellation, both with that code.
        Dim inviati = File.ReadAllText(Path.Combine(RegistriMef.CartellaServizi, "sistemats-invii.json"))
        Dim codici = Text.RegularExpressions.Regex.Matches(inviati, """(12026000007011\d*)""").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value)
        Assert.Equal({"120260000070110", "120260000070110"}, codici)
    End Sub

    <Fact>
    Public Sub InviaRicette_ErroreVieneMostratoERimetteLaFinestraComEra()
        Ricetta(7041, Sano, "F", "TACHIPIRINA")
        Dim principale = Ambiente.Accedi()
        Dim connessione = ServiziTelematici.Globali.gConnessioneDB
        ' The backup folder, where the batch is written before the upload, has gone (moved aside with the templates it holds).
        Dim cartelle = {Ambiente.Cartella, Path.GetDirectoryName(Ambiente.Programma.Location)}.Distinct().Select(Function(c) Path.Combine(c, "backup")).ToList()
        cartelle.ForEach(Sub(c) Directory.Move(c, c & ".altrove"))
        Try
            Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button4))

            ' The error is shown, the button and the cursor are back and the program works on the studio's database again.
            Assert.Single(messaggi)
            Assert.True(principale.Button4.Enabled)
            Assert.Equal(Cursors.Default, principale.Cursor)
            Assert.Equal(connessione, ServiziTelematici.Globali.gConnessioneDB)
        Finally
            cartelle.ForEach(Sub(c) Directory.Move(c & ".altrove", c))
        End Try
    End Sub
End Class
