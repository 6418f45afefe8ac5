Imports Xunit

''' <summary>Region 160: the practice's electronic prescriptions go through the DorvoNor connector (dorvonor.exe beside the
''' program, its machine named in sistserver.ini), which has them checked by the SIST and signs their CDA with the doctor's
''' card.</summary>
<Collection("ServiziTelematici")>
Public Class ConnettoreSistTests
    Private Const Paziente As String = "NRILRT58L09H501W"

    Public Sub New(ambiente As Ambiente)
    End Sub

    <Fact>
    Public Sub RicetteSingole_Regione160_IlConnettoreDaAllaRicettaIlSuoNre()
        Dim db = RegistriMef.CatalogoMedico
        RegistriMef.Sql("datibase", "DELETE FROM [Codice Fiscale] WHERE CodiceISTAT = '058091'; " &
                        "INSERT INTO [Codice Fiscale] (CodiceISTAT, Comune, CAP, DescrizioneProvincia) VALUES ('058091', 'ROMA', '00100', 'RM')")
        RegistriMef.Paziente(Paziente, "NERI", "ALBERTO", "01012020")
        RegistriMef.Sql(db, "UPDATE [Anagrafica Pazienti] SET TipoAssistito = 'SSN' WHERE Codice = @p0; DELETE FROM Prescrizioni WHERE Ricetta = 861; DELETE FROM Ricette WHERE Prog = 861; " &
                        "INSERT INTO Ricette (Prog, Codice, Data, Esenzione, TipoRicetta, FlagStampa) VALUES (861, @p0, @p1, '', 'F', 0); " &
                        "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, TipoPresc, CodPresc, Descrizione, Quantità, FlagStampa, Suggerita, Esenzione) " &
                        "VALUES (NEWID(), 1, @p0, @p1, 861, 'F', '012745093', 'TACHIPIRINA 500MG 20 CPR', 1, 0, 0, '')", Paziente, Date.Today)
        ' The doctor's card (pennetta/<CF>.pfx) beside the connector, made as start.sh makes it.
        Dim carta = Path.Combine(Ambiente.Cartella, "pennetta", Ambiente.Utente & ".pfx")
        If Not File.Exists(carta) Then
            Directory.CreateDirectory(Path.GetDirectoryName(carta))
            Dim chiave = Path.GetTempFileName()
            For Each comando In {"req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=" & Ambiente.Utente & " -keyout " & chiave & " -out " & chiave & ".crt",
                                 "pkcs12 -export -inkey " & chiave & " -in " & chiave & ".crt -out " & carta & " -passout pass: -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1"}
                Process.Start(New ProcessStartInfo("openssl", comando) With {.UseShellExecute = False, .RedirectStandardError = True}).WaitForExit()
            Next
        End If
        Ambiente.ConConnettore(
            Sub()
                Dim principale As Boolean

                Assert.Equal(0, Ambiente.Avvia("-EsciM|RicetteSingole|861|'" & Paziente & "'|NO|" & Ambiente.CodMed & "|NO|NO|SI", principale))

                ' The SIST's NRE (region, "A", 11 digits) and authentication code, today's date; prescription and Ricette sent.
                Dim nre = CStr(RegistriMef.Sql(db, "SELECT CodBarreUno + CodBarreDue FROM Prescrizioni WHERE Ricetta = 861"))
                Assert.Matches("^160A\d{11}$", nre)
                Assert.Matches("^[0-9A-F]{10}$", CStr(RegistriMef.Sql(db, "SELECT protocolloSAC FROM Prescrizioni WHERE Ricetta = 861")))
                Assert.Equal(Date.Today, CDate(RegistriMef.Sql(db, "SELECT dataAccoglienza FROM Prescrizioni WHERE Ricetta = 861")).Date)
                Assert.True(CBool(RegistriMef.Sql(db, "SELECT FlagStampa FROM Prescrizioni WHERE Ricetta = 861")))
                Assert.True(CBool(RegistriMef.Sql(db, "SELECT FlagStampa FROM Ricette WHERE Prog = 861")))
                ' The CDA signed with the card waits in the connector's queue, or the connector has already sent it.
                Dim cda = Ambiente.Utente & "-" & nre & "-N-S.xml.p7m"
                Assert.True(File.Exists(Path.Combine(Ambiente.Cartella, "coda_invio", cda)) OrElse File.Exists(Path.Combine(Ambiente.Cartella, "cda_inviati", cda)))
            End Sub)
    End Sub
End Class
