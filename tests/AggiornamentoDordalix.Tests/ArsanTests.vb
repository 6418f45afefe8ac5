Imports System.Net
Imports System.Reflection
Imports System.Xml.Linq
Imports Xunit

''' <summary>ARSAN: the type 2 diabetes forms of the doctor's patients sent to the region's AIR services.</summary>
Public Class ArsanTests

    Private Const Paziente = "RSSMRA55C12F839K"

    ''' <summary>A doctor with one enrolled patient and his start-up form of 2024; the revision and year of the command line.</summary>
    Private Shared Function MedicoConScheda() As String
        Gruppo.Servizi()
        Dim cod = Ambiente.NuovoMedico()
        Ambiente.Esegui("DB" & cod,
            "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, [Età], Sesso, Indirizzo, ASL, ASLa, Datanascita, Cessato, Deceduto, Trasferito, TIME_UPDATE, USER_UPDATE) " &
            "VALUES ('" & Paziente & "', 'ASS', '" & Paziente & "', 'ROSSI', 'MARIO', '70', 'M', 'VIA CARACCIOLO, 12', '101', '101', CONVERT(datetime, '12/03/1955'), 0, 0, 0, GETDATE(), @c); " &
            "INSERT INTO SchedeGIDiabete (CF, Anno, Revisione, DataCompilazione, Peso, Altezza, Pmax, Pmin, HB, LDL, ColTotale, IspezionePiede, TIME_UPDATE, USER_UPDATE) " &
            "VALUES ('" & Paziente & "', 2024, 0, CONVERT(datetime, '10/02/2024'), 82, 175, 140, 85, 7.2, 130, '210', CONVERT(datetime, '10/02/2024'), GETDATE(), @c); " &
            "INSERT INTO SchedaDiabeticaArruolati (CF, Arruolato, MeseArruolamento, AnnoArruolamento, TIME_UPDATE, USER_UPDATE) VALUES ('" & Paziente & "', 1, 1, 2024, GETDATE(), @c)", cod)
        Dim arsan = Ambiente.Programma.GetType("AggiornamentoDordalix.Arsan")
        arsan.GetField("gRevisione").SetValue(Nothing, 0)
        arsan.GetField("gAnno").SetValue(Nothing, 2024)
        Return cod
    End Function

    ''' <summary>What the AIR services keep for a doctor (tax code).</summary>
    Private Shared Function Air(mmg As String) As XElement
        Using w As New WebClient()
            w.Proxy = Nothing
            w.Encoding = Text.Encoding.UTF8
            Return XElement.Parse(w.DownloadString(Ambiente.Servizi & "air/medico?cf=" & mmg))
        End Using
    End Function

    <Fact>
    Public Sub Arsan_InviaAnagraficaArruolamentoESchedaDelPaziente()
        Dim cod = MedicoConScheda()
        Dim mmg = "MMG" & cod & "A01F839"
        Ambiente.Esegui("datibase", "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('UserArsan', '" & mmg.ToLower() & "', @c); " &
                        "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('PassArsan', 'segreta', @c)", cod)
        Dim f = Gruppo.Finestra()

        Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() f.AvvioArsan())
        Assert.Empty(messaggi)
        Assert.Equal("Operazione Completata!", Ambiente.Campo(Of Label)(f, "lblStat").Text)
        Dim paz = Air(mmg).Elements("paziente").Single()
        Assert.Equal(Paziente, paz.Attribute("cf").Value)
        Assert.Equal("ROSSI", paz.Element("anagrafica").Element("surname").Value)
        Assert.Equal("12", paz.Element("anagrafica").Element("houseNumber").Value)
        Assert.Equal("2024-01-01", paz.Element("arruolamento").Value)
        Dim scheda = paz.Elements("rilevazione").Single()
        Assert.Equal("StartUp", scheda.Attribute("tipo").Value)
        Assert.Equal("2024", scheda.Attribute("anno").Value)
        Assert.Equal(paz.Attribute("citizenId").Value, scheda.Element("citizenId").Value)
        Assert.Equal("140", scheda.Element("bloodPressureMax").Value)
        Assert.Equal("7.2", scheda.Element("hbA1c").Value)
        Assert.Equal("SCHEDEGI", Ambiente.Esegui("datibase", "SELECT Valore FROM Impostazioni WHERE Chiave = 'INVIOARSAN' AND CodMed = @c", cod))
        Assert.Equal(1, CInt(Ambiente.Esegui("datibase", "SELECT COUNT(*) FROM Invii WHERE Tipo = 'INVIOARSAN' AND CodMed = @c", cod)))
        f.Dispose()
    End Sub

    ''' <summary>The cardiovascular risk of the yearly and start-up forms, for a 45-year-old man (pressure 120, cholesterol 180,
    ''' HDL 60) whose score falls below the mean: 1 - 0.953 ^ exp(score - mean), a small positive fraction.</summary>
    <Fact>
    Public Sub Arsan_RischioCardiovascolare_SottoLaMediaRestaPositivo()
        Dim cod = MedicoConScheda()
        Ambiente.Esegui("DB" & cod, "UPDATE [Anagrafica Pazienti] SET [Età] = '45' WHERE Codice = '" & Paziente & "'", cod)
        ' the window reads dordalix.ini and medico.ini: the server and the doctor whose catalog holds the age
        Using f As New AggiornamentoDordalix.frmUpgrade()
            Dim rischio = CDbl(Ambiente.Programma.GetType("AggiornamentoDordalix.Arsan").GetMethod("GetRischioIndiv").Invoke(Nothing, New Object() {Paziente, 120, False, 180, False, 60, False}))
            Assert.Equal(0.013, Math.Round(rischio, 3))
        End Using
    End Sub

    ''' <summary>Without the ARSAN user name the services refuse: their errors are shown, and the form that could not be
    ''' sent is written to ErroreArsan.ini beside the program.</summary>
    <Fact>
    Public Sub Arsan_SenzaUtente_GliErroriDelServizioSonoMostratiERegistrati()
        Dim cod = MedicoConScheda()
        Ambiente.Esegui("datibase", "INSERT INTO Impostazioni (Chiave, Valore, CodMed) VALUES ('PassArsan', 'segreta', @c)", cod)
        Dim f = Gruppo.Finestra()

        Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() f.AvvioArsan())
        Assert.Contains(messaggi, Function(m) m.Contains("Utente non riconosciuto"))
        Dim errori = File.ReadAllText(Path.Combine(Ambiente.Cartella, "ErroreArsan.ini"))
        Assert.Contains(Paziente, errori)
        Assert.Contains("Token", errori)
        f.Dispose()
    End Sub
End Class
