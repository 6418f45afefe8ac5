Imports System.Globalization
Imports Xunit

''' <summary>The invoice list and the licence, contract and billing state the program shows at its start (VisualizzaFatture).</summary>
Public Class FattureTests

    Private Shared Function Scadenza() As Date
        ' the vendor's licence answer: expired at the end of last month
        Return New Date(Today.Year, Today.Month, 1).AddDays(-1)
    End Function

    ''' <summary>The picture of the window the program opened to show the invoice or contract (closed then, so the next
    ''' one is new).</summary>
    Private Shared Function ImmagineMostrata() As Image
        Ambiente.Attendi(Function() Application.OpenForms.OfType(Of AggiornamentoDordalix.frmFatture)().Any())
        Dim finestra = Application.OpenForms.OfType(Of AggiornamentoDordalix.frmFatture)().Single()
        Dim immagine = Ambiente.Campo(Of PictureBox)(finestra, "PicBox").Image
        finestra.Close()
        Return immagine
    End Function

    <Fact>
    Public Sub NuovoMedico_FattureLicenzaScadutaInRossoEContrattoDaFirmare()
        Dim codice = Ambiente.NuovoMedico()
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)

        Dim lista = Ambiente.Campo(Of ListView)(f, "lstFatture")
        Assert.Equal("1/" & Today.Year, lista.Items(0).Text)
        Assert.Equal("NUOVA", lista.Items(0).SubItems(3).Text)
        Assert.Equal(Color.Red, lista.Items(0).ForeColor)
        Dim scad = Ambiente.Campo(Of Label)(f, "lblScad")
        Assert.Equal("01/" & MonthName(Scadenza().Month) & "/" & Scadenza().Year, scad.Text)
        Assert.Equal(Color.Red, scad.ForeColor)
        ' the refused licence is what the practice's program reads from BLOCCO
        Assert.Equal(Scadenza(), CDate(Ambiente.Esegui("datibase", "SELECT Data FROM Blocco WHERE CodMed = @c", codice)))
        ' no contract signed yet: Kloud off, the contract is downloaded to be printed
        Assert.Equal("0", Ambiente.Indir("ContrattoFirmato"))
        Assert.Contains(messaggi, Function(m) m.Contains("Contratto Firmato"))
        Assert.False(Ambiente.Campo(Of Button)(f, "btnKloud").Enabled)
        Ambiente.Attendi(Function() File.Exists(Path.Combine(Ambiente.Cartella, "docs", "contratto-4.jpg")))
        Assert.True(File.Exists(Path.Combine(Ambiente.Cartella, "docs", "contratto-1.jpg")))
        ' and shown from its first page
        Assert.NotNull(ImmagineMostrata())
        ' the privacy buttons open their documents beside the program (through the desktop's opener, here one that notes them)
        Dim apri = Path.Combine(Path.GetTempPath(), "apri" & codice)
        Directory.CreateDirectory(apri)
        File.WriteAllText(Path.Combine(apri, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & apri & "/aperti""" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(apri, "xdg-open") & """").WaitForExit()
        Dim percorso = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", apri & ":" & percorso)
        Ambiente.Invoca(f, "cmdPrivacy_Click", f, EventArgs.Empty)
        Ambiente.Invoca(f, "cmdContrattoPrivacy_Click", f, EventArgs.Empty)
        Environment.SetEnvironmentVariable("PATH", percorso)
        Assert.Equal({Path.Combine(Ambiente.Cartella, "lettera_incarico_privacy.pdf"), Path.Combine(Ambiente.Cartella, "ContrattoPrivacyDordalix.pdf")}, File.ReadAllLines(Path.Combine(apri, "aperti")))
        f.Dispose()
    End Sub

    ''' <summary>The billing data form sends the data; the next answer carries them back and the contract counts as signed.
    ''' The invoice double-clicked in the list is shown, down to its bottom.</summary>
    <Fact>
    Public Sub DatiFatturazione_InviatiTornanoConLeFatture()
        Dim codice = Ambiente.NuovoMedico()
        Ambiente.InviaDatiFatturazione(codice, "luca.verdi@example.org", "12345678903")

        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)
        Assert.Empty(messaggi)
        Assert.Equal("-1", Ambiente.Indir("ContrattoFirmato"))
        Assert.Equal("VERDI LUCA", Ambiente.Indir("NominativoFattura"))
        Assert.Equal("80100", Ambiente.Indir("CapFattura"))
        Assert.Equal("luca.verdi@example.org", Ambiente.Indir("Email"))
        Assert.Equal("12345678903", Ambiente.Esegui("datibase", "SELECT Valore FROM Impostazioni WHERE Chiave = 'PIVA' AND CodMed = @c", codice))
        ' a double click on the invoice in the window shows its image from the vendor's portal
        f.Show()
        Ambiente.PortaleFidato()
        Ambiente.Campo(Of ListView)(f, "lstFatture").Items(0).Selected = True
        ' saved over the larger file an earlier invoice left
        Dim fattura = Path.Combine(Ambiente.Cartella, "docs", codice & ".jpg")
        Directory.CreateDirectory(Path.GetDirectoryName(fattura))
        File.WriteAllBytes(fattura, New Byte(999999) {})
        Ambiente.Invoca(f, "lstFatture_DoubleClick", f, EventArgs.Empty)
        ' paged down to its end, the window shows the invoice down to its bottom
        Dim finestra = Application.OpenForms.OfType(Of AggiornamentoDordalix.frmFatture)().Single()
        For i = 1 To 20
            Ambiente.Invoca(Ambiente.Campo(Of VScrollBar)(finestra, "VSB"), "OnKeyDown", New KeyEventArgs(Keys.PageDown))
        Next
        Assert.InRange(Ambiente.Campo(Of PictureBox)(finestra, "PicBox").Bottom, 0, finestra.ClientSize.Height)
        Assert.NotNull(ImmagineMostrata())
        Using w As New Net.WebClient() With {.Proxy = Nothing}
            Assert.Equal(w.DownloadData(Ambiente.Servizi & Ambiente.Campo(Of ListView)(f, "lstFatture").Items(0).Tag.ToString()), File.ReadAllBytes(fattura))
        End Using
        f.Dispose()
    End Sub

    ''' <summary>A new doctor uses the free version up to 150 patients: one more blocks the licence from today.</summary>
    <Fact>
    Public Sub Oltre150Pazienti_BloccaLaLicenzaDaOggi()
        Dim codice = Ambiente.NuovoMedico()
        Ambiente.InviaDatiFatturazione(codice, "luca.verdi@example.org", "")
        For i = 1 To 150
            Ambiente.Esegui("DB" & codice, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, Cognome, Nome, Cessato, Deceduto, Trasferito) VALUES ('P" & i & "', 'PRV', 'ROSSI', 'ANNA', 0, 0, 0)", codice)
        Next
        ' a patient of the list who died does not count
        Ambiente.Esegui("DB" & codice, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, Cognome, Nome, Cessato, Deceduto, Trasferito) VALUES ('M1', 'ASS', 'NERI', 'ELIA', 0, 1, 0)", codice)

        Dim messaggi As List(Of String) = Nothing
        Ambiente.AvviaConFatture(messaggi).Dispose()
        Assert.Empty(messaggi)
        Assert.Equal(Scadenza(), CDate(Ambiente.Esegui("datibase", "SELECT Data FROM Blocco WHERE CodMed = @c", codice)))

        Ambiente.Esegui("DB" & codice, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, Cognome, Nome, Cessato, Deceduto, Trasferito) VALUES ('P151', 'PRV', 'ROSSI', 'ANNA', 0, 0, 0)", codice)
        Dim f = Ambiente.AvviaConFatture(messaggi)
        Assert.Contains(messaggi, Function(m) m.Contains("superati i 150 assistiti"))
        Assert.Equal(Today, CDate(Ambiente.Esegui("datibase", "SELECT Data FROM Blocco WHERE CodMed = @c", codice)))
        Assert.Equal(Color.Red, Ambiente.Campo(Of Label)(f, "lblScad").ForeColor)
        ' and the vendor is told by mail to end the licence
        Using web As New Net.WebClient()
            Assert.Contains("IL MEDICO " & codice & " HA SUPERATO I 150 PAZIENTI", web.DownloadString(Ambiente.Servizi & "gestionale/posta"))
        End Using
        f.Dispose()
    End Sub
End Class
