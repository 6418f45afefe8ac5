Imports Xunit

''' <summary>The serological tests of the school staff (frmTestSierlogici): the staff among the doctor's patients, a test
''' communicated, listed and cancelled, each reflected in Vaccinazioni; the report the practice asks for with "TestSieroR".</summary>
<Collection("ServiziTelematici")>
Public Class TestSierologiciTests
    ''' <summary>
    ''' Both tax codes appear in the staff register written by the constructor; only Docente is also
    ''' registered as a patient.
    ''' </summary>
    Const Docente As String = "GLLMRC85M10H501Z", Bidello As String = "RNCLSN72D15H501F"

    Public Sub New(ambiente As Ambiente)
        RegistriMef.Registro("sistemats-personale-istruzione.txt",
                             Docente & ";GIALLI;MARCO;01/09/2025",
                             Bidello & ";ARANCI;ALESSANDRO;01/09/2025")
        RegistriMef.Paziente(Docente, "GIALLI", "MARCO", "01012015")
    End Sub

    ''' <summary>
    ''' Exactly one frmTestSierlogici may be open when this runs, or Single throws, so every test
    ''' closes its form in Finally.
    ''' </summary>
    Private Shared Function Apri() As ServiziTelematici.frmTestSierlogici
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.btnCovid19))
        Return Application.OpenForms.OfType(Of ServiziTelematici.frmTestSierlogici)().Single()
    End Function

    ''' <summary>
    ''' Returns Nothing when no row has that text in the column, and throws if more than one row has
    ''' it.
    ''' </summary>
    Private Shared Function Voce(frm As ServiziTelematici.frmTestSierlogici, colonna As Integer, testo As String) As ListViewItem
        Return frm.lstViewTestSierologici.Items.Cast(Of ListViewItem)().SingleOrDefault(Function(i) i.SubItems(colonna).Text = testo)
    End Function

    <Fact>
    Public Sub ElencoPersonaleIstruzione_MostraIlPersonaleScolasticoTraIPazienti()
        Dim frm = Apri()
        Try
            Assert.Equal("GIALLI MARCO", Voce(frm, 1, Docente).Text)
            Assert.Equal("01/09/2025", Voce(frm, 1, Bidello).SubItems(2).Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestSierologico_InseritoElencatoECancellato()
        Dim frm = Apri()
        Try
            ' The double click selects the teacher's row before the test is sent with btnInsert.
            RegistriMef.DoppioClic(frm.lstViewTestSierologici, Voce(frm, 1, Docente))
            frm.dtaInsert.Value = Date.Today
            Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnInsert))
            Assert.Contains("Test sierologico inserito correttamente", messaggi)
            ' The service's protocol for the new test is read back from Motivo of the Vaccinazioni
            ' row with tipo 11.
            Dim protocollo = CStr(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Motivo FROM Vaccinazioni WHERE Codice = @p0 AND tipo = 11", Docente))
            Assert.False(String.IsNullOrEmpty(protocollo))

            ' Button1 reloads the list, where column 4 must then hold that same protocol.
            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.Button1))
            Dim test = Voce(frm, 4, protocollo)
            Assert.Equal(Docente, test.SubItems(2).Text)
            Assert.Equal("Negativo", test.SubItems(5).Text)

            RegistriMef.DoppioClic(frm.lstViewTestSierologici, test)
            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnCancellaTest))

            ' After the cancellation neither the list row nor any Vaccinazioni row for the teacher
            ' remains.
            Assert.Null(Voce(frm, 4, protocollo))
            Assert.Equal(0, CInt(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT COUNT(*) FROM Vaccinazioni WHERE Codice = @p0", Docente)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestRifiutatoDalServizio_IlRifiutoDelPazienteResta()
        ' A tipo 13 row with an empty Motivo is stored before the form opens, and it must survive
        ' the refused insert.
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "INSERT INTO Vaccinazioni (Codice, Pr, Vaccinazione, Dataultima, Motivo, tipo) VALUES (@p0, 9001, 'Test Sierologico come da D.L.', GETDATE(), '', 13)", Docente)
        Dim frm = Apri()
        Dim pin = ServiziTelematici.Globali.gPincode
        Try
            RegistriMef.DoppioClic(frm.lstViewTestSierologici, Voce(frm, 1, Docente))
            ' Only the PIN in memory is changed; the Finally puts it back so later tests in the
            ' shared collection log in normally.
            ServiziTelematici.Globali.gPincode = "0000000000"
            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnInsert))

            ' No test was stored, so the refusal recorded before stays.
            Assert.Equal(1, CInt(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT COUNT(*) FROM Vaccinazioni WHERE Codice = @p0 AND tipo = 13", Docente)))
        Finally
            ServiziTelematici.Globali.gPincode = pin
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PinErrato_IlServizioRifiutaLaRichiesta()
        Dim frm = Apri()
        Dim pin = ServiziTelematici.Globali.gPincode
        Try
            ServiziTelematici.Globali.gPincode = "0000000000"
            ' Emptying the list first means any row seen afterwards could only have come from the
            ' refused request.
            frm.lstViewTestSierologici.Items.Clear()
            Dim messaggi = Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnListaPersonaleIstruzione))

            Assert.Empty(frm.lstViewTestSierologici.Items)
            ' Each message shown must be the service's error code 02 with its description on the
            ' second line.
            Assert.All(messaggi, Sub(m) Assert.Equal("Codice Errore: 02" & vbCrLf & "Descrizione Errore: Pincode non valido", m))
        Finally
            ServiziTelematici.Globali.gPincode = pin
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TestSieroR_AnnotaIlPersonaleScolasticoNelBloccoAppunti()
        ' Removing an earlier note means the note read below comes only from this run.
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "DELETE FROM BloccoAppunti WHERE Codice = 'XXXXXXXXXXXXXXXX'")
        Dim principale As Boolean

        ' The command line packs the TestSieroR action and the credentials into one "|"-separated
        ' argument; a zero exit code means the run ended normally.
        Assert.Equal(0, Ambiente.Avvia("-EsciS|TestSieroR|" & Ambiente.Utente & "|" & Ambiente.Password & "|" & Ambiente.Pin & "|", principale))

        Dim nota = CStr(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Note FROM BloccoAppunti WHERE Codice = 'XXXXXXXXXXXXXXXX'"))
        ' The note lists the tax codes separated by commas; sorting makes their order irrelevant,
        ' so GLL… comes before RNC….
        Assert.Equal({Docente, Bidello}, nota.Split({","c}, StringSplitOptions.RemoveEmptyEntries).OrderBy(Function(c) c).ToArray())
    End Sub
End Class
