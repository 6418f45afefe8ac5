Imports Xunit

''' <summary>"Visualizza Anagrafica": the doctor's patients according to the Sistema TS (elenco assistiti) compared with the
''' practice's patients, the lists written as .xls, and the changes the doctor confirms.</summary>
<Collection("ServiziTelematici")>
Public Class AnagraficaTests
    ''' <summary>
    ''' One tax code per case: in both lists, only in the practice, only in the MEF register, and in
    ''' both but closed in the practice.
    ''' </summary>
    Const Entrambi As String = "BLUANN70A41H501A", SoloStudio As String = "GRGLCU66B12H501B", SoloMef As String = "RSAMRA90C52H501C", Riassegnato As String = "CSSGNN55D04H501D"

    Public Sub New(ambiente As Ambiente)
        ' Register rows are semicolon-separated with the start date in the fifth field in
        ' dd/MM/yyyy form, which comes back in the action suggested for the MEF-only patient.
        RegistriMef.Registro("sistemats-assistiti.txt",
                             Entrambi & ";BLU;ANNA;201;01/01/2015;",
                             SoloMef & ";ROSA;MARIA;201;15/03/2024;",
                             Riassegnato & ";CESSI;GIANNI;201;01/01/2000;")
        RegistriMef.Paziente(Entrambi, "BLU", "ANNA", "01012015")
        RegistriMef.Paziente(SoloStudio, "GRIGI", "LUCA", "01012010")
        ' The extra end date and flag leave this patient closed in the practice, so the comparison
        ' proposes re-adding it from the CESSATO state.
        RegistriMef.Paziente(Riassegnato, "CESSI", "GIANNI", "01012000", "31122020", 1)
        ' The update test inserts this patient, so each test deletes it again to keep it only in
        ' the MEF register.
        RegistriMef.Sql(RegistriMef.CatalogoMedico, "DELETE FROM [Anagrafica Pazienti] WHERE Codice = @p0", SoloMef)
    End Sub

    ''' <summary>
    ''' Single fails when no anagrafica form is open or more than one is, which is why every test
    ''' closes its form in Finally.
    ''' </summary>
    Private Shared Function Apri() As ServiziTelematici.frmAnagrafica
        Dim principale = Ambiente.Accedi()
        Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(principale.btnAnagrafica))
        Return Application.OpenForms.OfType(Of ServiziTelematici.frmAnagrafica)().Single()
    End Function

    Private Shared Function Riga(frm As ServiziTelematici.frmAnagrafica, cf As String) As ListViewItem
        ' The second column holds the tax code; the fifth holds the suggested action, empty when
        ' both lists agree.
        Return frm.lstAnagrafica.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = cf)
    End Function

    <Fact>
    Public Sub VisualizzaAnagrafica_ConfrontaLElencoDelMefConIPazienti()
        Dim frm = Apri()
        Try
            Assert.Equal("", Riga(frm, Entrambi).SubItems(4).Text)
            Assert.Equal("Aggiungi Assistito con data inizio rapporto al 15/03/2024", Riga(frm, SoloMef).SubItems(4).Text)
            ' The proposed end date is yesterday: a run on 10/05/2025 expects 09/05/2025.
            Assert.Equal("Assistito assente dal MEF: imposta la data fine rapporto al " & Date.Today.AddDays(-1).ToString("dd/MM/yyyy"), Riga(frm, SoloStudio).SubItems(4).Text)
            Assert.Equal("Riaggiungere il paziente attualmente nello stato: CESSATO", Riga(frm, Riassegnato).SubItems(4).Text)
            ' All three lists written on opening share the same four-byte signature.
            For Each lista In {"Lista_Anagrafica_MEF.xls", "Lista_AssistitiMEFnoDORDALIX.xls", "Lista_AssistitiDORDALIXnoMEF.xls"}
                ' SYLK turned into BIFF8 (.xls): an OLE compound file.
                Assert.Equal(New Byte() {&HD0, &HCF, &H11, &HE0}, File.ReadAllBytes(Path.Combine(RegistriMef.CartellaListe, lista)).Take(4).ToArray())
            Next
            ' The MEF list: its header, then a row for every patient of the register (tax code in the third column).
            Using xls = File.OpenRead(Path.Combine(RegistriMef.CartellaListe, "Lista_Anagrafica_MEF.xls"))
                Dim foglio = New NPOI.HSSF.UserModel.HSSFWorkbook(xls).GetSheet("Foglio 1")
                Assert.Equal("Codice Fiscale", foglio.GetRow(0).GetCell(2).StringCellValue)
                ' LastRowNum is the zero-based index of the last row, so a header plus three
                ' patients gives 3 and the range reads rows 1 to 3, in register order.
                Assert.Equal({Entrambi, SoloMef, Riassegnato}, Enumerable.Range(1, foglio.LastRowNum).Select(Function(r) foglio.GetRow(r).GetCell(2).StringCellValue))
            End Using
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Tutti_DopoLEsecuzioneRicaricaLElenco()
        Dim frm = Apri()
        Try
            ' Only the MEF-only patient is left for Esegui, so the list should then show no
            ' pending action for it.
            RegistriMef.SoloSpuntati(frm.lstAnagrafica, SoloMef)

            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnEsegui))

            ' The patient just added is in both lists now: nothing left to add, nothing left ticked.
            Assert.Equal("", Riga(frm, SoloMef).SubItems(4).Text)
            ' The list is reloaded after running, so no tick survives.
            Assert.Empty(frm.lstAnagrafica.CheckedItems)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DaEliminare_ChiudeIlRapportoDeiPazientiAssentiDalMef()
        Dim frm = Apri()
        Try
            ' Choosing the delete option ticks the patients missing from the MEF before the
            ' selection is narrowed to one.
            Ambiente.ChiudendoMessaggi(Sub() frm.btnDelete.Checked = True)
            Assert.True(Riga(frm, SoloStudio).Checked)
            RegistriMef.SoloSpuntati(frm.lstAnagrafica, SoloStudio)

            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnEsegui))

            ' Datafine is text in ddMMyyyy form, set to yesterday, and Cessato becomes 1.
            Assert.Equal(Date.Today.AddDays(-1).ToString("ddMMyyyy"), RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Datafine FROM [Anagrafica Pazienti] WHERE Codice = @p0", SoloStudio))
            Assert.Equal(1, CInt(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Cessato FROM [Anagrafica Pazienti] WHERE Codice = @p0", SoloStudio)))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Aggiornamento_RiattivaIlPazienteDiNuovoInCaricoEAggiungeQuelloNuovo()
        Dim frm = Apri()
        Try
            ' The update option ticks both the closed patient the MEF still assigns and the
            ' MEF-only one.
            Ambiente.ChiudendoMessaggi(Sub() frm.btnAggiornamento.Checked = True)
            Assert.True(Riga(frm, Riassegnato).Checked)
            Assert.True(Riga(frm, SoloMef).Checked)
            RegistriMef.SoloSpuntati(frm.lstAnagrafica, Riassegnato, SoloMef)

            Ambiente.ChiudendoMessaggi(Sub() Ambiente.Clic(frm.btnEsegui))

            ' Reactivation restores type ASS, empties the end date and clears Cessato.
            Assert.Equal("ASS", RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Tipologia FROM [Anagrafica Pazienti] WHERE Codice = @p0", Riassegnato))
            Assert.Equal("", RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Datafine FROM [Anagrafica Pazienti] WHERE Codice = @p0", Riassegnato))
            Assert.Equal(0, CInt(RegistriMef.Sql(RegistriMef.CatalogoMedico, "SELECT Cessato FROM [Anagrafica Pazienti] WHERE Codice = @p0", Riassegnato)))
            ' The new patient, with what the tax code tells (born 12 March 1990, female) and the MEF's start date.
            Assert.Equal("ASS|ROSA|MARIA|F|12/03/1990|15032024|" & Ambiente.CodMed, RegistriMef.Sql(RegistriMef.CatalogoMedico,
                "SELECT Tipologia + '|' + Cognome + '|' + Nome + '|' + Sesso + '|' + CONVERT(varchar(10), Datanascita, 103) + '|' + Datainizio + '|' + CodiceMedico FROM [Anagrafica Pazienti] WHERE Codice = @p0 AND CF = @p0", SoloMef))
        Finally
            ' Without this close, the next test's Apri would find two forms.
            frm.Close()
        End Try
    End Sub
End Class
