Imports Xunit

''' <summary>The Kloud of a group of doctors at two practices: what one sends, the colleague he allowed receives.</summary>
Public Class KloudTests

    Private Const Paziente = "RSSMRA55C12F839K"

    ''' <summary>Doctor A (first practice) has allowed doctor B (second practice), has a patient and a prescription, and
    ''' makes his Kloud. Returns A's code; b is B's.</summary>
    Private Shared Function MedicoCheInvia(ByRef b As String, uid As String) As String
        b = Gruppo.NuovoMedico()
        Dim a = Ambiente.NuovoMedico()
        Gruppo.Esegui(Ambiente.Server, "DB" & a,
            "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Sesso, Indirizzo, Residenza, Cessato, Deceduto, Trasferito, TIME_UPDATE, USER_UPDATE) " &
            "VALUES ('" & Paziente & "', 'ASS', '" & Paziente & "', 'ROSSI', 'MARIO', 'M', 'VIA CARACCIOLO 12', '063049', 0, 0, 0, GETDATE(), @c); " &
            "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Quantità, TipoPresc, CodPresc, Descrizione, TIME_UPDATE, USER_UPDATE) " &
            "VALUES ('" & uid & "', 1, '" & Paziente & "', GETDATE(), 1, 'F', '039798032', 'FARMACO DEL DOTT. A', GETDATE(), @c)", a)
        Gruppo.Esegui(Ambiente.Server, "datibase", "INSERT INTO GruppiPermessi (CodiceMedicoTitolare, CodiceMedicoPermesso) VALUES (@c, '" & b & "')", a)
        Gruppo.KloudIeri(Ambiente.Server, a)
        Kloud()
        Return a
    End Function

    ''' <summary>The Kloud of the doctor of the ini files, from the consent form's Avanti; the colleagues' data are
    ''' received (Yes to that question). Returns the messages.</summary>
    Private Shared Function Kloud() As List(Of String)
        Dim f = Gruppo.Finestra()
        Dim messaggi = Gruppo.Rispondendo(Sub() f.AvvioKloud(), "ricevere")
        Assert.Equal("Aggiornamento completato!", Ambiente.Campo(Of Label)(f, "lblStat").Text)
        f.Dispose()
        Return messaggi
    End Function

    ''' <summary>Doctor B, at his practice, makes his Kloud the day after A: his practice keeps a copy of A's catalog.</summary>
    Private Shared Function ColleagaRiceve(a As String, b As String) As List(Of String)
        Gruppo.Catalogo("DB" & a, "medico.sql")
        Gruppo.Usa(Gruppo.Server2, b)
        Gruppo.KloudIeri(Gruppo.Server2, b)
        Return Kloud()
    End Function

    <Fact>
    Public Sub Kloud_IlCollegaAutorizzatoRiceveIDatiInviatiDalMedico()
        Dim b As String = Nothing
        Dim uid = Guid.NewGuid().ToString()
        Dim a = MedicoCheInvia(b, uid)
        ' a second Kloud sends his permissions again: they replace the first ones
        Gruppo.KloudIeri(Ambiente.Server, a)
        Kloud()

        Dim messaggi = ColleagaRiceve(a, b)
        Assert.Contains(messaggi, Function(m) m.Contains("ricevere anche i dati dei medici del gruppo"))
        ' the vendor told B's practice who allowed him: the group row and the permission are written there
        Assert.Equal(1, CInt(Gruppo.Esegui(Gruppo.Server2, "datibase", "SELECT COUNT(*) FROM Gruppi WHERE CodMed = '" & a & "' AND CodMedOwn = @c AND DataAgg IS NOT NULL", b)))
        Assert.Equal(1, CInt(Gruppo.Esegui(Gruppo.Server2, "datibase", "SELECT COUNT(*) FROM GruppiPermessi WHERE CodiceMedicoTitolare = '" & a & "' AND CodiceMedicoPermesso = @c", b)))
        ' A's rows are now in B's copy of A's catalog
        Assert.Equal("FARMACO DEL DOTT. A", Gruppo.Esegui(Gruppo.Server2, "DB" & a, "SELECT Descrizione FROM Prescrizioni WHERE UID = @c", uid))
        Assert.Equal("ROSSI", Gruppo.Esegui(Gruppo.Server2, "DB" & a, "SELECT Cognome FROM [Anagrafica Pazienti] WHERE Codice = @c", Paziente))
    End Sub

    ''' <summary>A's changes since his last Kloud are in an exam table first (by name) and then in another: all are sent.</summary>
    <Fact>
    Public Sub Kloud_ModificheAncheInUnaTabellaEsami_SonoInviateTutte()
        Dim b = Gruppo.NuovoMedico()
        Dim a = Ambiente.NuovoMedico()
        Dim uid = Guid.NewGuid().ToString()
        Gruppo.Esegui(Ambiente.Server, "DB" & a,
            "INSERT INTO EsamiLabValRiferimento (Codice, Descrizione, TIME_UPDATE, USER_UPDATE) VALUES ('90271', 'GLUCOSIO', GETDATE(), @c); " &
            "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Quantità, TipoPresc, CodPresc, Descrizione, TIME_UPDATE, USER_UPDATE) " &
            "VALUES ('" & uid & "', 1, '" & Paziente & "', GETDATE(), 1, 'F', '039798032', 'FARMACO DEL DOTT. A', GETDATE(), @c)", a)
        Gruppo.Esegui(Ambiente.Server, "datibase", "INSERT INTO GruppiPermessi (CodiceMedicoTitolare, CodiceMedicoPermesso) VALUES (@c, '" & b & "')", a)
        Gruppo.KloudIeri(Ambiente.Server, a)
        Kloud()

        ColleagaRiceve(a, b)
        Assert.Equal("FARMACO DEL DOTT. A", Gruppo.Esegui(Gruppo.Server2, "DB" & a, "SELECT Descrizione FROM Prescrizioni WHERE UID = @c", uid))
    End Sub

    <Fact>
    Public Sub Kloud_UnaRigaCancellataDalMedicoSparisceAncheDalCollega()
        Dim b As String = Nothing
        Dim uid = Guid.NewGuid().ToString()
        Dim a = MedicoCheInvia(b, uid)
        Dim messaggi = ColleagaRiceve(a, b)
        Assert.True(1 = CInt(Gruppo.Esegui(Gruppo.Server2, "DB" & a, "SELECT COUNT(*) FROM Prescrizioni WHERE UID = @c", uid)), String.Join(" | ", messaggi))

        ' A deletes the prescription (the record program notes it in MSDelete) and makes his Kloud again
        Threading.Thread.Sleep(1100)
        Gruppo.Usa(Ambiente.Server, a)
        Gruppo.Esegui(Ambiente.Server, "DB" & a, "DELETE FROM Prescrizioni WHERE UID = @c; " &
                      "INSERT INTO MSDelete (Tabella, CHIAVE, TIME_UPDATE, USER_UPDATE) VALUES ('Prescrizioni', 'UID=''' + @c + '''', GETDATE(), 'A')", uid)
        Gruppo.KloudIeri(Ambiente.Server, a)
        Kloud()
        ' the vendor does not give the deleted row back to A himself
        Assert.Equal(0, CInt(Gruppo.Esegui(Ambiente.Server, "DB" & a, "SELECT COUNT(*) FROM Prescrizioni WHERE UID = @c", uid)))

        Gruppo.Usa(Gruppo.Server2, b)
        Gruppo.KloudIeri(Gruppo.Server2, b)
        Kloud()
        Assert.Equal(0, CInt(Gruppo.Esegui(Gruppo.Server2, "DB" & a, "SELECT COUNT(*) FROM Prescrizioni WHERE UID = @c", uid)))
        Assert.Equal(1, CInt(Gruppo.Esegui(Gruppo.Server2, "DB" & a, "SELECT COUNT(*) FROM MSDelete WHERE Tabella = 'Prescrizioni' AND CHIAVE = 'UID=''' + @c + ''''", uid)))
    End Sub

    ''' <summary>A colleague who has not allowed the doctor: the vendor's refusal is shown and nothing is written.</summary>
    <Fact>
    Public Sub Kloud_SenzaPermessoDelCollegaNonArrivaNulla()
        Dim b As String = Nothing
        Dim a = MedicoCheInvia(b, Guid.NewGuid().ToString())
        ' B never allowed A: A's practice asks for B's data all the same
        Gruppo.Catalogo("DB" & b, "medico.sql", Ambiente.Server)
        Gruppo.Usa(Ambiente.Server, a)
        Dim f = Gruppo.Finestra()
        Dim messaggi = Gruppo.Rispondendo(Sub() f.AggiornaMediciGruppodalServer(b, Date.Today, False, 1, 1))
        Assert.Single(messaggi)
        Assert.Contains("non ha autorizzato", messaggi(0))
        Assert.Equal("KO", Ambiente.Campo(Of String)(f, "Errore"))
        f.Dispose()
    End Sub

    ''' <summary>The practice's main program starts the Kloud (a command line naming no other job) on a catalog older
    ''' than the vendor's: the program says the database is not aligned and ends, sending and receiving nothing.</summary>
    <Fact>
    Public Sub KloudDaRigaDiComando_DataBaseNonAllineato_Termina()
        Dim a = Ambiente.NuovoMedico()
        Ambiente.InviaDatiFatturazione(a, "luca.verdi@example.org", "12345678903")
        Gruppo.KloudIeri(Ambiente.Server, a)
        Ambiente.Esegui("DB" & a, "UPDATE VERSION SET NUMERO = 0", a)
        ' windows already on the display belong to this process
        Dim giaAperte = Xdotool("search --onlyvisible --name .")
        Dim messaggi As New HashSet(Of String)
        Using p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Ambiente.Cartella, "AggiornamentoDordalix.exe") & """ -KLOUD") With {.UseShellExecute = False, .WorkingDirectory = Ambiente.Cartella})
            Dim fine = Date.Now.AddSeconds(90)
            Do Until p.WaitForExit(1000) OrElse Date.Now > fine
                ' its message box, answered with Enter (the key released again should the box vanish meanwhile)
                For Each id In Xdotool("search --onlyvisible --name ""^AggiornamentoDordalix$""").Except(giaAperte).Where(Function(x) messaggi.Add(x))
                    Xdotool("windowfocus --sync " & id & " key --window " & id & " Return")
                    Xdotool("keyup Return")
                Next
            Loop
            If Not p.HasExited Then p.Kill()
            Assert.True(p.HasExited AndAlso p.ExitCode = 0, "the program did not end")
        End Using
        Assert.Single(messaggi)
        Assert.Equal(2, CInt(Ambiente.Esegui("datibase", "SELECT COUNT(*) FROM Invii WHERE CodMed = @c AND DATA < DATEADD(hour, -12, GETDATE())", a)))
    End Sub

    Private Shared Function Xdotool(argomenti As String) As String()
        Using x = Process.Start(New ProcessStartInfo("xdotool", argomenti) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim testo = x.StandardOutput.ReadToEnd()
            x.WaitForExit()
            Return testo.Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function
End Class
