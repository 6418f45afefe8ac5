Imports System.Data.SqlClient
Imports Xunit

''' <summary>The INPS sick-leave certificates: the main window's "Invia Certificati INPS" list with its "Invia" and
''' delete buttons, and the direct send the practice starts for one patient (tag InvioDiretto), which also cancels at
''' INPS the certificates deleted in the practice. The INPS service is the web-service stand-in.</summary>
<Collection("ServiziTelematici")>
Public Class CertificatiTests
    Public Sub New(ambiente As Ambiente)
        Archivio.Studio()
    End Sub

    <Fact>
    Public Sub Invia_RegistraIlProtocolloDellINPS()
        Const paziente = "VRDANN85C41H501Q"
        Archivio.Certificato(paziente, Today, Today.AddDays(3))
        Dim principale = Ambiente.Accedi()

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Dim riga = principale.lstView.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(5).Text = paziente)
        ' Not sent yet: blue, checked, with the diagnosis the practice's table names.
        Assert.Equal(Color.Blue, riga.ForeColor)
        Assert.True(riga.Checked)
        Assert.Equal("Influenza con altre manifestazioni respiratorie", riga.SubItems(3).Text)

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))

        Dim inviato = Archivio.Riga("SELECT protocolloSAC, dataAccoglienza FROM CertINPS WHERE Codice = @p0", paziente)
        Assert.Matches("^\d{9}$", CStr(inviato(0)))
        Assert.Equal(Today, CDate(inviato(1)))
    End Sub

    <Fact>
    Public Sub Invia_ProtocolloVuotoVieneInviato()
        Const paziente = "NRILSS84A41H501U"
        ' A protocol left empty rather than NULL: still to send, as one never sent.
        Archivio.Certificato(paziente, Today, Today.AddDays(3), "")
        Dim principale = Ambiente.Accedi()

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Assert.Equal(Color.Blue, principale.lstView.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(5).Text = paziente).ForeColor)
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))

        Assert.Matches("^\d{9}$", CStr(Archivio.Valore("SELECT protocolloSAC FROM CertINPS WHERE Codice = @p0", paziente)))
    End Sub

    <Fact>
    Public Sub Rettifica_SostituisceIlProtocolloConQuelloDellaRettifica()
        Const paziente = "GLLPLA82D10H501R"
        Archivio.Certificato(paziente, Today, Today.AddDays(2))
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))
        Dim primo = CStr(Archivio.Valore("SELECT protocolloSAC FROM CertINPS WHERE Codice = @p0", paziente))
        ' The doctor extends the prognosis: the practice clears the acceptance date, the certificate waits for rectification.
        Archivio.Esegui("UPDATE CertINPS SET DataPrognosi = @p1, dataAccoglienza = NULL WHERE Codice = @p0", paziente, Today.AddDays(6))

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Assert.Equal(Color.ForestGreen, principale.lstView.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(5).Text = paziente).ForeColor)
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))

        Dim rettificato = Archivio.Riga("SELECT protocolloSAC, dataAccoglienza FROM CertINPS WHERE Codice = @p0", paziente)
        Assert.Matches("^\d{9}$", CStr(rettificato(0)))
        Assert.NotEqual(primo, CStr(rettificato(0)))
        Assert.Equal(Today, CDate(rettificato(1)))
    End Sub

    <Fact>
    Public Sub InvioDiretto_RettificaDiUnCertificatoGiaAnnullatoNonSiRipete()
        Const paziente = "MNCLGU83S04H501P"
        Archivio.Certificato(paziente, Today, Today.AddDays(2))
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))
        ' The certificate is cancelled at the INPS (here through the cancel queue) but stays in CertINPS; then the doctor
        ' extends its prognosis. The INPS answers the rectification with "Certificato gia' annullato".
        Archivio.Esegui("INSERT INTO CertINPSCancellati SELECT *,Null,Null FROM CertINPS WHERE Codice = @p0", paziente)
        Dim finestra As Boolean
        Ambiente.Avvia("-EsciM|InvioDiretto|" & paziente & "||" & Ambiente.Server, finestra)
        Archivio.Esegui("UPDATE CertINPS SET DataPrognosi = @p1, dataAccoglienza = NULL WHERE Codice = @p0", paziente, Today.AddDays(6))

        Ambiente.Avvia("-EsciM|InvioDiretto|" & paziente & "||" & Ambiente.Server, finestra)

        Assert.Equal(Today, CDate(Archivio.Valore("SELECT dataAccoglienza FROM CertINPS WHERE Codice = @p0", paziente)))
    End Sub

    ''' <summary>The patient's certificate in the list, the only row checked, as the doctor leaves it before deleting.</summary>
    Private Shared Function Spuntato(paziente As String) As ServiziTelematici.Form1
        Archivio.Certificato(paziente, Today, Today.AddDays(1))
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        For Each i As ListViewItem In principale.lstView.Items
            i.Checked = i.SubItems(5).Text = paziente
        Next
        Return principale
    End Function

    <Fact>
    Public Sub Elimina_SpostaIlCertificatoInCertINPSCancellati()
        Const paziente = "MRTGNN79E15H501S"
        Dim principale = Spuntato(paziente)

        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.btnDeleteCert))

        Assert.Equal(0, CInt(Archivio.Valore("SELECT COUNT(*) FROM CertINPS WHERE Codice = @p0", paziente)))
        Dim cancellato = Archivio.Riga("SELECT Diagnosi, idAnnullamentoSAC, dataAnnullamento FROM CertINPSCancellati WHERE Codice = @p0", paziente)
        Assert.Equal("febbre alta", cancellato(0))
        Assert.True(IsDBNull(cancellato(1)) AndAlso IsDBNull(cancellato(2)))
    End Sub

    <Fact>
    Public Sub Elimina_CopiaNonRiuscitaLasciaIlCertificato()
        Const paziente = "PLLMRC77L12H501Z"
        Dim principale = Spuntato(paziente)
        ' CertINPS has a column that CertINPSCancellati lacks, so the copy fails: the error is shown and the certificate stays.
        Archivio.Esegui("ALTER TABLE CertINPS ADD Nota varchar(10) NULL")
        Try
            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.btnDeleteCert))
        Finally
            Archivio.Esegui("ALTER TABLE CertINPS DROP COLUMN Nota")
        End Try

        Assert.Equal(1, CInt(Archivio.Valore("SELECT COUNT(*) FROM CertINPS WHERE Codice = @p0", paziente)))
    End Sub

    <Fact>
    Public Sub InvioDiretto_AnnullaAllINPSIlCertificatoCancellato()
        Const paziente = "FRRLCU81M20H501T"
        ' Sent and accepted, then deleted in the practice, which moves it to the cancel queue as "Elimina" does.
        Archivio.Certificato(paziente, Today, Today.AddDays(4))
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))
        Archivio.Esegui("INSERT INTO CertINPSCancellati SELECT *,Null,Null FROM CertINPS WHERE Codice = @p0; DELETE FROM CertINPS WHERE Codice = @p0", paziente)

        Dim finestra As Boolean
        Ambiente.Avvia("-EsciM|InvioDiretto|" & paziente & "||" & Ambiente.Server, finestra)

        Dim annullato = Archivio.Riga("SELECT idAnnullamentoSAC, dataAnnullamento, protocolloSAC FROM CertINPSCancellati WHERE Codice = @p0", paziente)
        Assert.Matches("^\d{9}$", CStr(annullato(0)))
        Assert.NotEqual(CStr(annullato(2)), CStr(annullato(0)))
        Assert.Equal(Today, CDate(annullato(1)))
    End Sub

    <Fact>
    Public Sub InvioDiretto_AnnullamentoRifiutatoSegnaMenoUno()
        Const paziente = "CSTSRA90A41H501V"
        ' A protocol the INPS never issued.
        Archivio.Certificato(paziente, Today.AddDays(-10), Today.AddDays(-8), "999999999", Today.AddDays(-10), "CertINPSCancellati")

        Dim finestra As Boolean
        ' The INPS's reasons are shown, then "Operazione completata".
        Assert.Equal(2, Ambiente.Avvia("-EsciM|InvioDiretto|" & paziente & "||" & Ambiente.Server, finestra))

        Assert.Equal("-1", Archivio.Valore("SELECT idAnnullamentoSAC FROM CertINPSCancellati WHERE Codice = @p0", paziente))
    End Sub

    <Fact>
    Public Sub InvioDiretto_Regione160_TrattaTuttiICertificatiDelPaziente()
        Const paziente = "BNCMRC75H10H501K"
        Dim nuovo = Sub(progr As Integer) Archivio.Esegui("INSERT INTO CertINPS (Codice, Progr, DataRilascio, DataInizio, DataPrognosi, Inizio, Continuazione, Ricaduta, Diagnosi, ICD9CM, Telematico, TipoVisita, UID, RuoloMedico, GiornataLavorata, Trauma, Agevolazione) " &
                                                          "VALUES (@p0, @p1, @p2, @p2, @p3, 1, 0, 0, 'febbre alta', '487.1', 1, '1', NEWID(), 0, 0, 0, 0)", paziente, progr, Today, Today.AddDays(3))
        Archivio.Certificato(paziente, Today, Today.AddDays(3))
        nuovo(2)
        nuovo(3)
        nuovo(4)
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button5))
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.Button6))
        ' Of the four certificates accepted, two are deleted in the practice and two get a longer prognosis; two new ones follow.
        Archivio.Esegui("INSERT INTO CertINPSCancellati SELECT *,Null,Null FROM CertINPS WHERE Codice = @p0 AND Progr <= 2; DELETE FROM CertINPS WHERE Codice = @p0 AND Progr <= 2; " &
                        "UPDATE CertINPS SET DataPrognosi = @p1, dataAccoglienza = NULL WHERE Codice = @p0", paziente, Today.AddDays(6))
        nuovo(5)
        nuovo(6)
        ' Region 160 also records each result in the regional health record through the DorvoNor connector.
        Dim finestra As Boolean
        Ambiente.ConConnettore(Sub() Ambiente.Avvia("-EsciM|InvioDiretto|" & paziente & "||" & Ambiente.Server & "|NO|NO", finestra))

        ' Both new certificates sent, both rectifications accepted, both deleted certificates cancelled.
        Assert.Equal(0, CInt(Archivio.Valore("SELECT COUNT(*) FROM CertINPS WHERE Codice = @p0 AND (protocolloSAC IS NULL OR dataAccoglienza IS NULL)", paziente)))
        Assert.Equal(2, CInt(Archivio.Valore("SELECT COUNT(*) FROM CertINPSCancellati WHERE Codice = @p0 AND LEN(idAnnullamentoSAC) = 9", paziente)))
    End Sub

    <Fact>
    Public Sub InvioDiretto_CertificatoRifiutatoRestaDaInviareEGliAltriPartono()
        Const paziente = "RSSGNN88B12H501W"
        ' The prognosis ends before the illness starts: the INPS answers with the list of errors, which is shown, and the
        ' send goes on to the patient's earlier certificate.
        Archivio.Certificato(paziente, Today, Today.AddDays(-2))
        Archivio.Esegui("INSERT INTO CertINPS (Codice, Progr, DataRilascio, DataInizio, DataPrognosi, Inizio, Continuazione, Ricaduta, Diagnosi, ICD9CM, Telematico, TipoVisita, UID, RuoloMedico, GiornataLavorata, Trauma, Agevolazione) " &
                        "VALUES (@p0, 2, @p1, @p1, @p2, 1, 0, 0, 'tosse', '487.1', 1, '1', NEWID(), 0, 0, 0, 0)", paziente, Today.AddDays(-1), Today.AddDays(2))

        Dim finestra As Boolean
        Ambiente.Avvia("-EsciM|InvioDiretto|" & paziente & "||" & Ambiente.Server, finestra)

        Assert.True(IsDBNull(Archivio.Valore("SELECT protocolloSAC FROM CertINPS WHERE Codice = @p0 AND Progr = 1", paziente)))
        Assert.Matches("^\d{9}$", CStr(Archivio.Valore("SELECT protocolloSAC FROM CertINPS WHERE Codice = @p0 AND Progr = 2", paziente)))
    End Sub
End Class

''' <summary>Rows the practice keeps for the sending jobs, written straight into the catalogs on the SQL Server stand-in.</summary>
Friend Class Archivio
    ''' <summary>The doctor's own row in the group (the jobs loop over it), the commune of residence and a diagnosis; no
    ''' certificate left by another test (the list's send would send it again).</summary>
    Public Shared Sub Studio()
        Esegui("DELETE FROM CertINPS; DELETE FROM CertINPSCancellati")
        EseguiIn("datibase", "DELETE FROM Gruppi WHERE CodMedOwn = @p0; INSERT INTO Gruppi (CodMed, Medico, DBName, CodMedOwn) VALUES (@p0, 'ROSSI MARIO', '', @p0); " &
                 "DELETE FROM [Codice Fiscale] WHERE CodiceISTAT = '058091'; INSERT INTO [Codice Fiscale] (CodiceISTAT, Comune, Codicec, CAP, DescrizioneProvincia) VALUES ('058091', 'ROMA', 'H501', '00100', 'ASL Roma 1'); " &
                 "DELETE FROM Diagnosi WHERE Codice = '487.1'; INSERT INTO Diagnosi (Codice, Diagnosi) VALUES ('487.1', 'Influenza con altre manifestazioni respiratorie')", Ambiente.CodMed)
    End Sub

    ''' <summary>A patient (code = tax code, as the practice keeps them) with one sick-leave certificate and nothing else.</summary>
    Public Shared Sub Certificato(paziente As String, inizio As Date, fine As Date, Optional protocollo As String = Nothing, Optional accoglienza As Object = Nothing, Optional tabella As String = "CertINPS")
        Esegui("DELETE FROM [Anagrafica Pazienti] WHERE Codice = @p0; DELETE FROM CertINPS WHERE Codice = @p0; DELETE FROM CertINPSCancellati WHERE Codice = @p0; " &
               "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Indirizzo, CAP, Residenza) VALUES (@p0, 'ASS', @p0, 'PROVA', 'PAZIENTE', 'Via Roma, 12', '00100', '058091'); " &
               "INSERT INTO " & tabella & " (Codice, Progr, DataRilascio, DataInizio, DataPrognosi, Inizio, Continuazione, Ricaduta, Diagnosi, ICD9CM, protocolloSAC, dataAccoglienza, Telematico, TipoVisita, UID, RuoloMedico, GiornataLavorata, Trauma, Agevolazione) " &
               "VALUES (@p0, 1, @p1, @p1, @p2, 1, 0, 0, 'febbre alta', '487.1', @p3, @p4, 1, '1', NEWID(), 0, 0, 0, 0)",
               paziente, inizio, fine, If(CObj(protocollo), DBNull.Value), If(accoglienza, DBNull.Value))
    End Sub

    Public Shared Sub Esegui(sql As String, ParamArray valori As Object())
        EseguiIn("DB" & Ambiente.CodMed, sql, valori)
    End Sub

    Public Shared Function Valore(sql As String, ParamArray valori As Object()) As Object
        Return Riga(sql, valori)(0)
    End Function

    Public Shared Function Riga(sql As String, ParamArray valori As Object()) As Object()
        Using db = Apri("DB" & Ambiente.CodMed), c = Comando(sql, db, valori), r = c.ExecuteReader()
            Assert.True(r.Read(), "nessuna riga: " & sql)
            Dim campi(r.FieldCount - 1) As Object
            r.GetValues(campi)
            Return campi
        End Using
    End Function

    Private Shared Sub EseguiIn(catalogo As String, sql As String, ParamArray valori As Object())
        Using db = Apri(catalogo), c = Comando(sql, db, valori)
            c.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Apri(catalogo As String) As SqlConnection
        Dim db As New SqlConnection("Data Source=" & Ambiente.Server & ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" & catalogo)
        db.Open()
        Return db
    End Function

    Private Shared Function Comando(sql As String, db As SqlConnection, valori As Object()) As SqlCommand
        Dim c As New SqlCommand(sql, db)
        For i = 0 To valori.Length - 1
            c.Parameters.AddWithValue("@p" & i, valori(i))
        Next
        Return c
    End Function
End Class
