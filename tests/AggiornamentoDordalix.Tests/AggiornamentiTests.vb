Imports Xunit

''' <summary>The prontuario tables alignment and the program update, as the buttons of the main window run them.</summary>
Public Class AggiornamentiTests

    Private Shared Function Tabelle(sql As String) As Object
        Return Ambiente.Esegui("datibase", sql, "")
    End Function

    ''' <summary>"Tabelle": the records changed after the installed version are merged into datibase, the cancelled ones
    ''' dropped, and the new version is recorded.</summary>
    <Fact>
    Public Sub Tabelle_UniscePerChiaveLeRigheNuoveEToglieLeCancellate()
        Ambiente.NuovoMedico()
        Tabelle("DELETE FROM FarmATC; DELETE FROM FarmPAttivo; " &
                "INSERT INTO FarmATC (CodATC, DescATC) VALUES ('A02BC01', 'DESCRIZIONE LOCALE'); " &
                "INSERT INTO FarmATC (CodATC, DescATC) VALUES ('C09AA05', 'VECCHIA'); " &
                "INSERT INTO FarmPAttivo (CodPAtt, DescPAtt) VALUES ('000789', 'PRINCIPIO RITIRATO')")
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)

        messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Invoca(f, "AggiornamentoTabelle", 480, "TabelleNormali", "0000"))
        Assert.Empty(messaggi)
        Assert.Equal("Aggiornamento completato!", Ambiente.Campo(Of Label)(f, "lblStat").Text)
        ' version 482 replaces the row of the same key; the row of version 479 (already installed) is left as it was
        Assert.Equal("RAMIPRIL", Tabelle("SELECT DescATC FROM FarmATC WHERE CodATC = 'C09AA05'"))
        Assert.Equal("DESCRIZIONE LOCALE", Tabelle("SELECT DescATC FROM FarmATC WHERE CodATC = 'A02BC01'"))
        Assert.Equal(0, CInt(Tabelle("SELECT COUNT(*) FROM FarmPAttivo WHERE CodPAtt = '000789'")))
        Assert.Equal(1, CInt(Tabelle("SELECT COUNT(*) FROM FarmPAttivo WHERE CodPAtt = '000456'")))
        Assert.Equal(Ambiente.Campo(Of Label)(f, "lblFarmDisp").Text, Tabelle("SELECT Valore FROM Impostazioni WHERE Chiave = 'aggiornamento3'"))
        f.Dispose()
    End Sub

    ''' <summary>"Scarica" of the partial prontuario (Farmaci only): the whole group is reloaded, the others untouched.</summary>
    <Fact>
    Public Sub ProntuarioParziale_RicaricaSoloIlGruppoScelto()
        Ambiente.NuovoMedico()
        Tabelle("DELETE FROM FarmATC; DELETE FROM Visite; " &
                "INSERT INTO FarmATC (CodATC, DescATC) VALUES ('Z99', 'SOLO LOCALE'); " &
                "INSERT INTO Visite (Codice, Descrizione) VALUES ('V1', 'VISITA LOCALE')")
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)
        Ambiente.Campo(Of RadioButton)(f, "rdbParziale").Checked = True
        Ambiente.Campo(Of RadioButton)(f, "rbFarmaci").Checked = True

        messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Invoca(f, "cmdFarmComp_Click", f, EventArgs.Empty))
        Assert.Empty(messaggi)
        Assert.Equal(2, CInt(Tabelle("SELECT COUNT(*) FROM FarmATC")))
        Assert.Equal("OMEPRAZOLO", Tabelle("SELECT DescATC FROM FarmATC WHERE CodATC = 'A02BC01'"))
        Assert.Equal("VISITA LOCALE", Tabelle("SELECT Descrizione FROM Visite WHERE Codice = 'V1'"))
        f.Dispose()
    End Sub

    ''' <summary>Tables already at the version the vendor has: its message is shown and nothing changes.</summary>
    <Fact>
    Public Sub Tabelle_GiaAggiornate_MostraIlMessaggioDelServizio()
        Ambiente.NuovoMedico()
        Tabelle("DELETE FROM FarmATC; INSERT INTO FarmATC (CodATC, DescATC) VALUES ('C09AA05', 'VECCHIA')")
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)

        messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Invoca(f, "AggiornamentoTabelle", 482, "TabelleNormali", "0000"))
        Assert.Single(messaggi)
        Assert.Contains("già aggiornate", messaggi(0))
        Assert.Equal("VECCHIA", Tabelle("SELECT DescATC FROM FarmATC WHERE CodATC = 'C09AA05'"))
        f.Dispose()
    End Sub

    ''' <summary>"Tabelle" while the vendor's service does not answer: the error is shown and the window's buttons work
    ''' again, "Esci" among them (the window has no close box).</summary>
    <Fact>
    Public Sub Tabelle_ServizioNonRaggiungibile_RiabilitaIPulsanti()
        Ambiente.NuovoMedico()
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)
        Dim impostazioni = CType(Ambiente.Programma.GetType("AggiornamentoDordalix.My.MySettings").GetProperty("Default", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Configuration.ApplicationSettingsBase)
        Const servizio = "AggiornamentoDordalix_it_dordalix_gestionale_WebServiceAggiornamento"
        Dim indirizzo = impostazioni(servizio)
        impostazioni(servizio) = "http://127.0.0.1:9/gestionale/WebServiceAggiornamento.asmx"
        Try
            messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Invoca(f, "AggiornamentoTabelle", 480, "TabelleNormali", "0000"))
        Finally
            impostazioni(servizio) = indirizzo
        End Try
        Assert.Single(messaggi)
        Assert.True(Ambiente.Campo(Of Button)(f, "cmdEsci").Enabled)
        Assert.True(Ambiente.Campo(Of GroupBox)(f, "GroupBox4").Enabled)
        Assert.Equal(ConnectionState.Closed, CType(Ambiente.Indir("sqlconn"), SqlClient.SqlConnection).State)
        f.Dispose()
    End Sub

    ''' <summary>"Programma" downloads the update and its components into the program's folder; F3 and the password
    ''' recover the previous version (F3 brings their group to the front), a wrong password recovers nothing.</summary>
    <Fact>
    Public Sub AggiornamentoProgramma_InstallaERecuperaLaVersionePrecedente()
        Ambiente.NuovoMedico()
        Dim versione = Path.Combine(Ambiente.Cartella, "versione.txt")
        Dim contratto = Path.Combine(Ambiente.Cartella, "docs", "contratto-4.jpg")
        For Each file In {versione, Path.Combine(Ambiente.Cartella, "componenti.ini"), contratto}
            If IO.File.Exists(file) Then IO.File.Delete(file)
        Next
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)
        ' the new doctor's contract download, begun at the start, ends before "Programma" begins its own
        Ambiente.Attendi(Function() IO.File.Exists(contratto))
        Dim stato = Ambiente.Campo(Of Label)(f, "lblStat")

        Ambiente.Invoca(f, "cmdProg_Click", f, EventArgs.Empty)
        Ambiente.Attendi(Function() stato.Text = "Aggiornamento completato!")
        Assert.Equal("Aggiornamento completato!", stato.Text)
        Assert.Equal("5.2.0", IO.File.ReadAllText(versione).Trim())
        ' the components the vendor lists are installed too
        Assert.Equal(Ambiente.Campo(Of Label)(f, "lblProgDisp").Tag, IO.File.ReadAllText(Path.Combine(Ambiente.Cartella, "componenti.ini")).Trim())

        Ambiente.Invoca(f, "lstFatture_KeyDown", f, New KeyEventArgs(Keys.F3))
        ' the group shows in front of "Gestione Fatture", which it covers
        Assert.True(f.Controls.GetChildIndex(Ambiente.Campo(Of GroupBox)(f, "grpRecuperoVersione")) < f.Controls.GetChildIndex(Ambiente.Campo(Of GroupBox)(f, "GroupBox9")))
        Dim password = Ambiente.Campo(Of TextBox)(f, "txtPWDRecupera")
        password.Text = "recupera"
        messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Invoca(f, "btnRecupera_Click", f, EventArgs.Empty))
        Assert.Equal({"Password Errata!"}, messaggi)
        Assert.Equal("5.2.0", IO.File.ReadAllText(versione).Trim())

        stato.Text = ""
        password.Text = "recupera_versione"
        Ambiente.Invoca(f, "btnRecupera_Click", f, EventArgs.Empty)
        Ambiente.Attendi(Function() stato.Text = "Aggiornamento completato!")
        Assert.Equal("5.1.0", IO.File.ReadAllText(versione).Trim())
        f.Dispose()
    End Sub

    ''' <summary>"Programma" while the vendor's host does not answer: the failed download is reported, not shown as a
    ''' completed update.</summary>
    <Fact>
    Public Sub AggiornamentoProgramma_ScaricoNonRiuscito_NonRisultaCompletato()
        Dim codice = Ambiente.NuovoMedico()
        Ambiente.InviaDatiFatturazione(codice, "luca.verdi@example.org", "12345678903")
        Dim messaggi As List(Of String) = Nothing
        Dim f = Ambiente.AvviaConFatture(messaggi)
        Dim stato = Ambiente.Campo(Of Label)(f, "lblStat")
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' nothing answers at the address the downloads go through
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9/", True)
        Try
            messaggi = Ambiente.ChiudendoMessaggi(Sub()
                                                      Ambiente.Invoca(f, "cmdProg_Click", f, EventArgs.Empty)
                                                      Ambiente.Attendi(Function() f.IsDisposed OrElse stato.Text = "Aggiornamento completato!", 20)
                                                  End Sub)
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.NotEqual("Aggiornamento completato!", stato.Text)
        Assert.Single(messaggi)
        f.Dispose()
    End Sub

    ''' <summary>The new doctor's contract and the FarmaStampati archive while the hosts do not answer: each failed
    ''' download is reported, not unzipped and read.</summary>
    <Fact>
    Public Sub ContrattoEArchivioFarmaStampati_ScaricoNonRiuscito_MostraLErrore()
        Ambiente.NuovoMedico()
        Dim messaggi As List(Of String) = Nothing
        Dim proxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9/", True)
        Try
            Dim f = Ambiente.AvviaConFatture(messaggi)
            messaggi.AddRange(Ambiente.ChiudendoMessaggi(Sub() Ambiente.Attendi(Function() False, 3)))
            Assert.Equal(1, messaggi.Where(Function(m) Not m.Contains("Contratto Firmato")).Count())
            ' as the FST command line sets them
            Dim campo = Function(nome As String) f.GetType().GetField(nome, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            campo("PathDownloadFST").SetValue(f, Directory.CreateDirectory(Path.Combine(Ambiente.Cartella, "backup")).FullName & "/")
            campo("TipoFileFST").SetValue(f, "XML")
            messaggi = Ambiente.ChiudendoMessaggi(Sub()
                                                      Ambiente.Invoca(f, "RiceviFST", "FS_Archivio.zip", "FS_Archivio.xml", "http://ws1.servizi.farmastampati.it/Servizi/FS_GetDataSet.aspx?Username=YOUR_USERNAME&Password=YOUR_PASSWORD")
                                                      Ambiente.Attendi(Function() False, 3)
                                                  End Sub)
            Assert.Single(messaggi)
            f.Dispose()
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub
End Class
