Imports MiraFen
Imports Xunit

''' <summary>
''' The growth-curves window (frmPedCurveCrescita) opened by the host for a child, as from
''' "-CurveDotNet|codice|data": measurements saved and deleted, the chart of the chosen standard,
''' the ideal-weight panel, the table as PDF, the chart printed, the expected adult height.
''' </summary>
<Collection("mirafen")>
Public Class CurveTests
    Private ReadOnly amb As Ambiente

    Public Sub New(ambiente As Ambiente)
        amb = ambiente
    End Sub

    ''' <summary>The host's window filled for the child, then the curves window for the same child.</summary>
    Private Function ApriCurve(codice As String) As frmPedCurveCrescita
        indir.MyID = "'" & codice & "'"
        MiraFen.My.MyProject.Forms.MDIMenuold.CaricaPaziente()
        Dim curve As New frmPedCurveCrescita()
        curve.Show()
        Return curve
    End Function

    ''' <summary>A visit of the child as PedCurveGrafici keeps it; a head circumference of Nothing was not measured.</summary>
    Private Sub Visita(codice As String, data As Date, lunghezza As Double, peso As Double, cranica As Object)
        amb.Esegui(amb.DbMedico, "INSERT INTO PedCurveGrafici (UID, Codice, Data, Lunghezza, Peso, Cranica) VALUES (NEWID(), @p0, @p1, @p2, @p3, @p4)", codice, data, lunghezza, peso, cranica)
    End Sub

    <Fact>
    Public Sub Misurazione_AggiuntaConBmiDopo36Mesi_EliminataConRigaMSDelete()
        Dim codice = amb.NuovoPaziente("BIANCA", Date.Today.AddYears(-4).AddDays(-10), "F")
        Dim curve = ApriCurve(codice)
        curve.DTData.Value = Date.Today
        curve.txtLung.Text = "105"
        curve.txtPeso.Text = "18"
        Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty)

        ' 18 / 1,05² = 16,33, saved under the child's code for today's date.
        Assert.Equal(16.33, CDbl(amb.Valore(amb.DbMedico, "SELECT BMI FROM PedCurveGrafici WHERE Codice=@p0", codice)), 2)
        Assert.Equal(105.0, CDbl(amb.Valore(amb.DbMedico, "SELECT Lunghezza FROM PedCurveGrafici WHERE Codice=@p0", codice)))
        Assert.Equal(1, curve.lstDatiCurve.Items.Count)
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), curve.lstDatiCurve.Items(0).Text)
        Assert.Equal("", curve.txtPeso.Text)
        ' The chart keeps the period chosen for the child (custom, in months).
        Assert.Equal(CDbl(curve.cmbDA.SelectedIndex), curve.ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Minimum)

        ' Double click on the row, answered Yes: the row goes, MSDelete keeps its key.
        curve.lstDatiCurve.Items(0).Selected = True
        Ambiente.Rispondi(DialogResult.Yes, Sub() Ambiente.Chiama(curve, "lstDatiCurve_DoubleClick", curve.lstDatiCurve, EventArgs.Empty))
        Assert.Equal(0, CInt(amb.Valore(amb.DbMedico, "SELECT COUNT(*) FROM PedCurveGrafici WHERE Codice=@p0", codice)))
        Assert.Equal(1, CInt(amb.Valore(amb.DbMedico, "SELECT COUNT(*) FROM MSDelete WHERE Tabella='PedCurveGrafici' AND Chiave LIKE '%' + @p0 + '%'", codice)))
        Assert.Equal(0, curve.lstDatiCurve.Items.Count)
        Assert.Equal(CDbl(curve.cmbDA.SelectedIndex), curve.ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Minimum)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Misurazione_EntroI36Mesi_SenzaBmi_ERichiedeLaLunghezza()
        Dim codice = amb.NuovoPaziente("VERDE", Date.Today.AddMonths(-20), "M")
        Dim curve = ApriCurve(codice)
        curve.DTData.Value = Date.Today
        curve.txtPeso.Text = "11"
        ' Without the length nothing is saved and the user is told.
        Dim testo = Ambiente.Rispondi(DialogResult.OK, Sub() Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty))
        Assert.Contains("lunghezza", testo)
        Assert.Equal(0, CInt(amb.Valore(amb.DbMedico, "SELECT COUNT(*) FROM PedCurveGrafici WHERE Codice=@p0", codice)))

        curve.txtLung.Text = "84,5"
        Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty)
        Assert.Equal(84.5, CDbl(amb.Valore(amb.DbMedico, "SELECT Lunghezza FROM PedCurveGrafici WHERE Codice=@p0", codice)))
        Assert.True(IsDBNull(amb.Valore(amb.DbMedico, "SELECT BMI FROM PedCurveGrafici WHERE Codice=@p0", codice)))
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub PesoForma_DallUltimaMisurazione()
        Dim codice = amb.NuovoPaziente("AZZURRO", Date.Today.AddYears(-6), "M")
        Dim curve = ApriCurve(codice)
        curve.DTData.Value = Date.Today
        curve.txtLung.Text = "120"
        curve.txtPeso.Text = "25"
        Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty)

        Ambiente.Chiama(curve, "cmdPesoForma_Click", curve.cmdPesoForma, EventArgs.Empty)
        Assert.Equal("25", curve.txtUltimoPeso.Text)
        Assert.Equal("120", curve.txtUltimaAltezza.Text)
        ' A boy of 120 cm: Lorenz (120-100)-(120-150)/4, BMI 25/1,2², ideal weight 22·1,2².
        Assert.Equal("27,50", curve.txtLorenz.Text)
        Assert.Equal("17,36", curve.txtBMI.Text)
        Assert.Equal("31,68 kg", curve.txtIBW.Text)
        Assert.Equal("80", curve.txtFCMin.Text)
        Assert.Equal("120", curve.txtFCMax.Text)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub PesoForma_FrequenzaCardiaca_DaiCompleanniCompiuti()
        ' Six years old tomorrow: still 5, in the 2-5 years band.
        Dim codice = amb.NuovoPaziente("INDACO", Date.Today.AddYears(-6).AddDays(1), "M")
        Dim curve = ApriCurve(codice)
        Ambiente.Chiama(curve, "cmdPesoForma_Click", curve.cmdPesoForma, EventArgs.Empty)
        Assert.Equal("95", curve.txtFCMin.Text)
        Assert.Equal("140", curve.txtFCMax.Text)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub StampaValori_ScriveLaTabellaInPdfEAprendola()
        Dim codice = amb.NuovoPaziente("VIOLA", Date.Today.AddYears(-3), "F")
        Dim curve = ApriCurve(codice)
        curve.DTData.Value = Date.Today.AddDays(-1)
        curve.txtLung.Text = "95"
        curve.txtPeso.Text = "14"
        Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty)

        Dim pdf = IO.Path.Combine(MiraFen.My.MyProject.Application.Info.DirectoryPath, "test.pdf")
        If IO.File.Exists(pdf) Then IO.File.Delete(pdf)
        ' Where no desktop opener is installed, ShellExecute answers "no association", shown as a message.
        Ambiente.Rispondi(DialogResult.OK, Sub() Ambiente.Chiama(curve, "cmdStampa_Click", curve.cmdStampa, EventArgs.Empty))
        Dim lettore As New iTextSharp.text.pdf.PdfReader(pdf)
        Assert.Equal(1, lettore.NumberOfPages)
        Assert.True(lettore.GetPageSizeWithRotation(1).Width > lettore.GetPageSizeWithRotation(1).Height, "A4 landscape")
        lettore.Close()
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub StampaCurva_SullaStampantePredefinita()
        ' Printing needs a printer: the scripts set up CUPS with the PDF printer (cups-pdf, into ~/PDF)
        ' as default; without one there is nothing to print to.
        Dim impostazioni As New Drawing.Printing.PrinterSettings()
        If Drawing.Printing.PrinterSettings.InstalledPrinters.Count = 0 OrElse impostazioni.PrinterName <> "PDF" Then Return
        Dim cartellaPdf = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim prima = If(IO.Directory.Exists(cartellaPdf), IO.Directory.GetFiles(cartellaPdf).Length, 0)

        Dim codice = amb.NuovoPaziente("ARANCIO", Date.Today.AddMonths(-14), "M")
        Dim curve = ApriCurve(codice)
        Ambiente.Chiama(curve, "cmdStampaCurva_Click", curve.cmdStampaCurva, EventArgs.Empty)
        curve.Dispose()

        Dim fine = Date.Now.AddSeconds(60)
        Do While Date.Now < fine AndAlso Not (IO.Directory.Exists(cartellaPdf) AndAlso IO.Directory.GetFiles(cartellaPdf).Length > prima)
            Threading.Thread.Sleep(200)
        Loop
        Assert.True(IO.Directory.GetFiles(cartellaPdf).Length > prima, "a printed page in " & cartellaPdf)
    End Sub

    <Fact>
    Public Sub Grafico_CurveDelloStandardScelto_EMisureDelBambino()
        amb.RighePercentiliWho()
        Dim codice = amb.NuovoPaziente("BLU", Date.Today.AddMonths(-27), "M")
        Dim curve = ApriCurve(codice)
        curve.DTData.Value = Date.Today
        curve.txtLung.Text = "87"
        curve.txtPeso.Text = "12"
        Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty)
        curve.cmbCurve.SelectedIndex = 10   ' WHO - height for age

        ' The chart as printed: the nine WHO curves bound to the reference rows, the child's point.
        Using immagine As New Bitmap(1150, 700), g = Graphics.FromImage(immagine)
            curve.ChartSerie.Printing.PrintPaint(g, New Rectangle(0, 0, 1150, 700))
        End Using
        Dim serie = curve.ChartSerie.Series
        Assert.Equal(11, serie.Count)
        Assert.Equal(New Double() {24, 27, 30}, serie("Series1").Points.Select(Function(p) p.XValue).ToArray())
        Assert.Equal(New Double() {80, 82, 84}, serie("Series1").Points.Select(Function(p) p.YValues(0)).ToArray())
        Assert.Equal(97.0, serie("Series9").Points(2).YValues(0))
        Assert.Equal(79.0, curve.ChartSerie.ChartAreas("ChartAreaSerie").AxisY.Minimum)
        Assert.Equal(98.0, curve.ChartSerie.ChartAreas("ChartAreaSerie").AxisY.Maximum)
        Dim punto = serie("SeriesValori").Points.Single()
        Assert.Equal(27.0, punto.XValue)
        Assert.Equal(87.0, punto.YValues(0))
        Assert.Equal("15-25", punto.ToolTip)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Grafico_Bmi_PuntoDelBmiDelBambino()
        amb.RighePercentiliWho()
        Dim codice = amb.NuovoPaziente("NERO", Date.Today.AddYears(-4).AddDays(-10), "M")
        Dim curve = ApriCurve(codice)
        curve.DTData.Value = Date.Today
        curve.txtLung.Text = "105"
        curve.txtPeso.Text = "18"
        Ambiente.Chiama(curve, "cmdAggiungi_Click", curve.cmdAggiungi, EventArgs.Empty)
        curve.cmbCurve.SelectedIndex = 12   ' WHO - BMI for age

        ' The child's point is his BMI, 18 / 1,05² = 16,33, not his weight.
        Dim punto = curve.ChartSerie.Series("SeriesValori").Points.Single()
        Assert.Equal(16.33, punto.YValues(0), 2)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Grafico_TannerBmi_LegendaEColoriDelleSetteCurve()
        Dim codice = amb.NuovoPaziente("GRIGIO", Date.Today.AddYears(-4), "M")
        Dim curve = ApriCurve(codice)
        curve.cmbCurve.SelectedIndex = 2   ' TANNER - BMI for age

        ' Seven curves, as the other Tanner charts: 5th to 95th percentile, each in its colour.
        Dim serie = curve.ChartSerie.Series
        Assert.Equal("Percentile 5", serie("Series1").LegendText)
        Assert.Equal("Percentile 95", serie("Series7").LegendText)
        Assert.Equal(Color.FromArgb(174, 0, 255), serie("Series7").Color)
        Assert.Equal("Valori delle Misure", serie("SeriesValori").LegendText)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Grafico_PeriodoInAnni_MisuraDelBambinoInMesi()
        ' Ten years old: the window opens on the custom period in years, 8 to 12.
        Dim codice = amb.NuovoPaziente("CORALLO", Date.Today.AddYears(-10), "F")
        Visita(codice, Date.Today, 138, 32, Nothing)
        Dim curve = ApriCurve(codice)
        Assert.Equal(1, curve.cmbPeriodo.SelectedIndex)
        curve.cmbCurve.SelectedIndex = 5    ' CDC - height for age

        ' The axis runs from 96 to 144 months, and the visit at 120 months is on it.
        Assert.Equal(96.0, curve.ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Minimum)
        Assert.Equal(144.0, curve.ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Maximum)
        Dim punto = curve.ChartSerie.Series("SeriesValori").Points.Single()
        Assert.Equal(120.0, punto.XValue)
        Assert.Equal(138.0, punto.YValues(0))
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Velocita_UnaVisitaSenzaValoreAllaNascita_MessaggioPoiLeAltreCurve()
        Dim nascita = Date.Today.AddMonths(-8)
        Dim codice = amb.NuovoPaziente("LILLA", nascita, "F")
        Visita(codice, nascita.AddMonths(2), 56, 5, Nothing)
        ' The neonatal record has no birth weight.
        amb.Esegui(amb.DbMedico, "INSERT INTO PedSchedaNeonatologica (UID, Codice, Lunghezza) VALUES (NEWID(), @p0, '50')", codice)
        Dim curve = ApriCurve(codice)
        Dim testo = Ambiente.Rispondi(DialogResult.OK, Sub() curve.cmbCurve.SelectedIndex = 20)   ' weight velocity
        Assert.Contains("valore del Peso alla nascita", testo)
        ' The next curve chosen lists the visit and draws its point.
        testo = Ambiente.Rispondi(DialogResult.OK, Sub() curve.cmbCurve.SelectedIndex = 10)   ' WHO height for age
        Assert.Null(testo)
        Assert.Equal(1, curve.lstDatiCurve.Items.Count)
        Assert.Equal(56.0, curve.ChartSerie.Series("SeriesValori").Points.Single().YValues(0))
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Velocita_VisitaSenzaCirconferenzaCranica()
        Dim nascita = Date.Today.AddMonths(-8)
        Dim codice = amb.NuovoPaziente("CELESTE", nascita, "M")
        Visita(codice, nascita.AddMonths(2), 57, 5.2, 38)
        Visita(codice, nascita.AddMonths(4), 63, 6.8, 40.5)
        Visita(codice, nascita.AddMonths(6), 67, 7.6, Nothing)
        amb.Esegui(amb.DbMedico, "INSERT INTO PedSchedaNeonatologica (UID, Codice, PesoNasc, Lunghezza, CircCranica) VALUES (NEWID(), @p0, '3300', '50', '34.5')", codice)
        Dim curve = ApriCurve(codice)
        curve.cmbCurve.SelectedIndex = 22   ' head circumference velocity
        ' The visit without a head circumference keeps its place, but no label and no place on the line.
        Dim serie = curve.ChartSerie.Series
        Assert.Equal(3, serie("SeriesValori").Points.Count)
        Assert.Equal("", serie("SeriesValori").Points(2).Label)
        Assert.Equal(New Double() {2, 4}, serie("SeriesValoriCurva").Points.Select(Function(p) p.XValue).ToArray())
        ' 38 - 34,5 at birth, 40,5 - 38.
        Assert.Equal(New Double() {3.5, 2.5, 0}, serie("SeriesValori").Points.Select(Function(p) p.YValues(0)).ToArray())
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Velocita_DifferenzaDallaVisitaPrecedente()
        Dim nascita = Date.Today.AddMonths(-8)
        Dim codice = amb.NuovoPaziente("AMBRA", nascita, "F")
        Visita(codice, nascita.AddMonths(2), 56, 5.25, Nothing)
        Visita(codice, nascita.AddMonths(4), 62, 6.75, Nothing)
        Visita(codice, nascita.AddMonths(6), 66, 7.5, Nothing)
        amb.Esegui(amb.DbMedico, "INSERT INTO PedSchedaNeonatologica (UID, Codice, PesoNasc) VALUES (NEWID(), @p0, '3250')", codice)
        Dim curve = ApriCurve(codice)
        curve.cmbCurve.SelectedIndex = 20   ' weight velocity
        ' 5,25 - 3250 g at birth, 6,75 - 5,25, 7,5 - 6,75.
        Dim serie = curve.ChartSerie.Series
        Assert.Equal(New Double() {2, 1.5, 0.75}, serie("SeriesValori").Points.Select(Function(p) p.YValues(0)).ToArray())
        Assert.Equal(New Double() {2, 1.5, 0.75}, serie("SeriesValoriCurva").Points.Select(Function(p) p.YValues(0)).ToArray())
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub Finestra_SenzaRigheDiEsempio()
        Dim codice = amb.NuovoPaziente("ROSA", Date.Today.AddYears(-4), "F")
        Dim curve = ApriCurve(codice)
        ' Below the patient's header, where the parents' height and ideal-weight panels open,
        ' the form shows nothing.
        Assert.Null(curve.GetChildAtPoint(New Point(400, 120), GetChildAtPointSkip.Invisible))
        ' Showing the values again adds no rows to the sample grid.
        Dim righe = curve.songsDataGridView.Rows.Count
        curve.cmbCurve.SelectedIndex = 5    ' CDC - height for age
        Assert.Equal(righe, curve.songsDataGridView.Rows.Count)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub AltezzaPresunta_DalleAltezzeDeiGenitori()
        Dim codice = amb.NuovoPaziente("ROSSO", Date.Today.AddYears(-6), "M")
        Dim curve = ApriCurve(codice)
        curve.txtAltezzaPadre.Text = "180"
        curve.txtAltezzaMadre.Text = "165"
        Ambiente.Chiama(curve, "cmdCalcola_Click", curve.cmdCalcola, EventArgs.Empty)
        ' A boy: (father + mother + 12) / 2.
        Assert.Equal("Altezza presunta: " & 178.5.ToString() & " Cm", curve.lblPrAltezza.Text)

        ' A missing height is refused with a message, the estimate stays as it was.
        curve.txtAltezzaMadre.Text = ""
        Dim testo = Ambiente.Rispondi(DialogResult.OK, Sub() Ambiente.Chiama(curve, "cmdCalcola_Click", curve.cmdCalcola, EventArgs.Empty))
        Assert.Equal("Riempire tutti i campi!", testo)
        Assert.Equal("Altezza presunta: " & 178.5.ToString() & " Cm", curve.lblPrAltezza.Text)
        curve.Dispose()
    End Sub

    <Fact>
    Public Sub CampiNumerici_RifiutanoLettereEPunto()
        Dim codice = amb.NuovoPaziente("GIALLO", Date.Today.AddYears(-2), "F")
        Dim curve = ApriCurve(codice)
        For Each tasto In New Char() {"a"c, "."c, " "c}
            Dim e As New KeyPressEventArgs(tasto)
            Ambiente.Chiama(curve, "txtPeso_KeyPress", curve.txtPeso, e)
            Assert.True(e.Handled, "refused: " & tasto)
        Next
        For Each tasto In New Char() {"7"c, ","c, ChrW(Keys.Back)}
            Dim e As New KeyPressEventArgs(tasto)
            Ambiente.Chiama(curve, "txtPeso_KeyPress", curve.txtPeso, e)
            Assert.False(e.Handled, "accepted: " & AscW(tasto))
        Next
        curve.Dispose()
    End Sub
End Class

''' <summary>
''' Percentile bands and the age at the 50th percentile (CurvePerentili) on reference rows of
''' datibase.dbo.PedCurveCrescita.
''' </summary>
<Collection("mirafen")>
Public Class PercentiliTests
    Private ReadOnly amb As Ambiente

    Public Sub New(ambiente As Ambiente)
        amb = ambiente
        amb.RighePercentiliWho()
    End Sub

    <Theory>
    <InlineData("85", "25-50")>
    <InlineData("84", "15-25")>
    <InlineData("79,5", "<3")>
    <InlineData("92,5", ">97")>
    Public Sub CalcoloPercentile_BandaDelValore(valore As String, banda As String)
        Dim percentile As String = ""
        Dim valMin, valMax As Double
        CalcoloPercentile(400, valore, percentile, 24, False, valMin, valMax, 11)
        Assert.Equal(banda, percentile)
        Assert.Equal(80.0, valMin)
        Assert.Equal(92.0, valMax)
    End Sub

    <Fact>
    Public Sub CalcoloPercentileEta_SenzaCodice_EtaDelPazienteAperto()
        Dim codice = amb.NuovoPaziente("OCRA", Date.Today.AddMonths(-20).AddDays(-3), "M")
        indir.MyID = "'" & codice & "'"
        Assert.Equal(20, CalcoloPercentileEta(Date.Today))
    End Sub

    <Fact>
    Public Sub Calcola50Perc_EtaDellaCurvaPiuVicina()
        Dim giorno As Integer = 3
        ' 86,5 cm: the nearest 50th-percentile value at or above it is 87 at 27 months.
        Assert.Equal("2a,3m", Calcola50Perc(86.5, 400, "Lunghezza", "25-50", giorno))
        Assert.Equal(3, giorno)
    End Sub
End Class
