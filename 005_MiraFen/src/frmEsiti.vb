Imports System.Data.OleDb
Imports System.Data.SqlClient

''' <summary>
''' Form that lists the current patient's printed prescriptions by date and category, shows their
''' results in dgEsiti, and lets the user create, mark and edit those results. The shared indir
''' module supplies the patient (MyID), the doctor code (gCodMED) and the open connection sqlconnDB.
''' The radio buttons set the category, lstDataGruppo chooses a date, and lstEsiti chooses one
''' prescription.
''' </summary>
Public Class frmEsiti
    ''' <summary>
    ''' Replaced by CaricaEsitodallaLista with the adapter that filled the grid. btnModifica_Click
    ''' then gives it generated UPDATE and INSERT commands and saves the grid's edits through it.
    ''' </summary>
    Dim DataAdapter As SqlDataAdapter = New SqlDataAdapter()
    ''' <summary>
    ''' DataSet bound to dgEsiti through a BindingSource. CaricaEsitodallaLista stores it together
    ''' with DataAdapter, so btnModifica_Click updates the same rows the user edited.
    ''' </summary>
    Dim DataSet As DataSet = New DataSet()
    ''' <summary>
    ''' Current category filter code: 1, 3, 4, 5, 6, 8, 9 or 10, set by the radio handlers. It
    ''' selects the SQL fragment in both list loaders and the target table in btnModifica_Click.
    ''' </summary>
    Dim CheckSelezionato As Integer
    ''' <summary>
    ''' Index in lstDataGruppo of the date last loaded. After a result is inserted or marked, the
    ''' same date is reloaded from this index.
    ''' </summary>
    Dim indiceGrupppiDate As Integer

    ''' <summary>
    ''' Startup checks the command line, fills the shared indir state for one patient, sets the
    ''' caption and shows the dates for the lab filter. Any failure on the way ends the process.
    ''' </summary>
    Public Sub New()

        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            If My.Application.CommandLineArgs.Count = 0 Then End
            ' Mid(...,1,11) takes the first 11 characters, exactly the length of "-EsciDotNet".
            ' Because the test uses Or, the process ends when the prefix differs or when
            ' erroreriparadb.txt is absent from the application folder.
            If Mid(My.Application.CommandLineArgs.Item(0), 1, 11) <> "-EsciDotNet" Or Dir(My.Application.Info.DirectoryPath & "\erroreriparadb.txt") = "" Then
                End
            End If

            ' Called before the arguments are copied into indir.MyID and indir.gDataServer, so
            ' those values set below are not touched by this call.
            indir.Avvio()


            ' Fields are separated by "|". For "-EsciDotNet|P42|X", UBound is 2, so MyID becomes
            ' "P42" and gDataServer becomes "X". For "-EsciDotNet|P42", only MyID is set.
            Dim strappoArg As Object = Split(My.Application.CommandLineArgs.Item(0), "|")
            If UBound(strappoArg) > 0 Then
                indir.MyID = strappoArg(1)
                If UBound(strappoArg) > 1 Then indir.gDataServer = strappoArg(2)
            End If

            ' Every query in the form filters by indir.MyID, so without a patient code nothing can
            ' be shown and the process ends.
            If indir.MyID = "" Then End
            ' When no server date was passed, today's date is stored instead; assigning it to the
            ' field converts it to its default text form.
            If indir.gDataServer = "" Then indir.gDataServer = Date.Today

            indir.gTipoAccesso = indir.TipoAccesso
            ' The doctor is loaded before the caption is built, because the caption reads
            ' gMedico.nome. The categories are loaded before CaricaListaGruppi, which concatenates
            ' the gCategorie column and value fragments into its SQL.
            indir.CaricaMedico()
            indir.CaricaCategorie()

            ' Only the "Client" access type is written into the window title; any other type
            ' leaves it out.
            If indir.gTipoAccesso = "Client" Then
                indir.FormCaption = "DordaLix - dott. " & indir.gMedico.nome & " -  Tipo Accesso: " & indir.gTipoAccesso
            Else
                indir.FormCaption = "DordaLix - dott. " & indir.gMedico.nome
            End If

            Me.Text = indir.FormCaption
            Me.Text = Me.Text & "       " & Date.Today & " - Contatti tel:000.0000000 - fax:000.0000001"

            ' The form is made visible before the first query, so the date list fills on a window
            ' that is already shown.
            Me.Show()
            ' Starts on filter 3, the same value rbLaboratorio_Click sets, so the first list shows
            ' lab exam dates.
            CheckSelezionato = 3
            CaricaListaGruppi(CheckSelezionato, 0)

        Catch ex As Exception
            ' Any failure during startup shows its message and then ends the process.
            MsgBox(ex.Message)
            End
        End Try

    End Sub
    ''' <summary>
    ''' Fills lstDataGruppo with the distinct dates of printed prescriptions for the patient, newest
    ''' first, restricted by the category in Filtro. lstEsiti is emptied, so the user must pick a
    ''' date before any results are shown.
    ''' </summary>
    Private Sub CaricaListaGruppi(ByVal Filtro As Integer, ByVal i As Integer)
        Dim strSql As String = ""
        Dim sqlCmd As SqlCommand
        Dim sqlDs As SqlDataReader
        Dim specifica As String = ""
        Dim strCodice As String = ""
        Dim Sorgente As String = ""
        Dim lstItm As ListViewItem
        Dim tabella As String
        Dim tabellaP As String
        Dim Parametro As String = ""
        Dim sqlConnDB As SqlConnection
        Try
            Me.lstEsiti.Items.Clear()
            Me.lstDataGruppo.Items.Clear()

            ' The grid's "Referti" column is shown for filters 0, 4, 5, 6, 8, 9 and 10 and hidden
            ' for every other value, 1 and 3 included.
            Select Case Filtro
                Case 0, 4, 5, 6, 8, 9, 10
                    Me.dgEsiti.Columns("Referti").Visible = True
                    Me.dgEsiti.Refresh()
                Case Else
                    Me.dgEsiti.Columns("Referti").Visible = False
                    Me.dgEsiti.Refresh()
            End Select

            sqlConnDB = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.gCodMED & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600")

            ' Builds the WHERE fragment for each category. Filter 1 keeps TipoPresc F only. Filter
            ' 9 keeps L, B, S and E, and filter 10 keeps H. Filters 3, 4, 5 and 8 add a gCategorie
            ' condition and exclude L, S, E and H. A value not listed, such as 0, leaves specifica
            ' empty, so dates of every printed prescription appear.
            Select Case Filtro
                Case 1
                    specifica = " AND (TipoPresc='F')"
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 0
                Case 3
                    specifica = " AND " & indir.gCategorie.EsamiColonna & " = '" & indir.gCategorie.Esami & "' "
                    specifica = specifica & " AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                    tabella = "EsitiEsamiLab"
                    tabellaP = "EsamiLab"

                Case 4
                    specifica = " AND " & indir.gCategorie.RiabilitazioneColonna & " AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 4
                Case 5
                    specifica = " AND  " & indir.gCategorie.StrumentaleColonna & " AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 5

                Case 6
                    specifica = " AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H' AND " & indir.gCategorie.Visite
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 6
                Case 8
                    specifica = " AND " & indir.gCategorie.AltreColonna & " AND TipoPresc<>'F' AND TipoPresc <> 'B' AND TipoPresc <> 'P' AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 8
                Case 9
                    specifica = " AND (TipoPresc='L' OR TipoPresc='B' OR TipoPresc='S' OR TipoPresc = 'E')"
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 9
                Case 10
                    specifica = " AND (TipoPresc='H')"
                    tabella = "Referti"
                    tabellaP = "Prescrizioni"
                    Parametro = 9

            End Select

            ' GROUP BY Data yields one row per distinct date. FlagStampa=1 limits the list to
            ' printed prescriptions, and @Codice is bound to indir.MyID.
            strSql = "SELECT Data FROM PrescView WHERE Codice=@Codice AND FlagStampa=1 " & specifica & " GROUP BY Data ORDER BY data desc"

            ' Runs on the shared indir.sqlconnDB, which must already be open; ExecuteReader throws
            ' on a closed connection and the catch then ends the program.
            sqlCmd = New SqlCommand(strSql, indir.sqlconnDB)
            sqlCmd.Parameters.AddWithValue("@Codice", indir.MyID)
            sqlDs = sqlCmd.ExecuteReader()

            While sqlDs.Read()
                ' The item text is the date's string form. CaricaDatiEsiti later sends that same
                ' text back as @Data, so the text must stay convertible to the stored date.
                lstItm = lstDataGruppo.Items.Add(sqlDs("Data"))
            End While

            ' The reader is closed so the shared connection can run the next command; a second
            ' reader cannot be opened on it while this one is open.
            sqlDs.Close()
            sqlDs = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub
    ''' <summary>
    ''' Fills lstEsiti with the prescriptions of the date at index i in lstDataGruppo. Each item
    ''' carries fixed subitems that the other handlers read by position: 0 date, 1 registration date
    ''' or empty, 2 description, 3 SI/NO/raw result, 4 UID, 5 code, 6 old code or Pr, 7 result type,
    ''' 8 PR.
    ''' </summary>
    Private Sub CaricaDatiEsiti(ByVal Filtro As Integer, ByVal i As Integer)
        Dim strSql As String = ""
        Dim sqlConn As SqlConnection
        Dim sqlConnDB As SqlConnection
        Dim sqlCmd As SqlCommand
        Dim sqlDs As SqlDataReader
        Dim specifica As String = ""
        Dim strCodice As String = ""
        Dim strCodice1 As String = ""
        Dim Sorgente As String = ""
        Dim lstItm As ListViewItem
        Dim tabella As String
        Dim tabellaP As String
        Dim Parametro As String = ""

        Try
            ' With no dates listed there is no item i to read, so nothing is loaded and lstEsiti
            ' keeps its contents.
            If Me.lstDataGruppo.Items.Count > 0 Then
                Me.lstEsiti.Items.Clear()
                Select Case Filtro
                    Case 0, 4, 5, 6, 8, 9, 10
                        Me.dgEsiti.Columns("Referti").Visible = True
                        Me.dgEsiti.Refresh()

                    Case Else
                        Me.dgEsiti.Columns("Referti").Visible = False
                        Me.dgEsiti.Refresh()
                End Select

                ' The outer reader keeps indir.sqlconnDB busy, so the lookups inside the loop use
                ' these two extra connections: one to the per-doctor catalog "DB" & gCodMED and
                ' one to indir.ConnStrDatiBase. Each is opened and closed around a single lookup.
                sqlConnDB = New SqlConnection("Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.gCodMED & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600")
                sqlConn = New SqlConnection(indir.ConnStrDatiBase)


                ' Same category mapping as CaricaListaGruppi. Parametro presets the result type
                ' stored in subitem 7: filter 1 gives "0" and filter 10 gives "9". Filter 3 leaves
                ' it empty here and works it out per row below.
                Select Case Filtro
                    Case 1
                        specifica = " AND (TipoPresc='F')"
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 0
                    Case 3
                        specifica = " AND " & indir.gCategorie.EsamiColonna & " = '" & indir.gCategorie.Esami & "' "
                        specifica = specifica & " AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                        tabella = "EsitiEsamiLab"
                        tabellaP = "EsamiLab"


                    Case 4
                        specifica = " AND " & indir.gCategorie.RiabilitazioneColonna & " AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 4
                    Case 5
                        specifica = " AND  " & indir.gCategorie.StrumentaleColonna & " AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 5

                    Case 6
                        specifica = " AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H' AND " & indir.gCategorie.Visite
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 6
                    Case 8
                        specifica = " AND " & indir.gCategorie.AltreColonna & " AND TipoPresc<>'F' AND TipoPresc <> 'B' AND TipoPresc <> 'P' AND TipoPresc <> 'L' AND TipoPresc <> 'S' AND TIPOPRESC <> 'E' AND TIPOPRESC <> 'H'"
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 8

                    Case 9
                        specifica = " AND (TipoPresc='L' OR TipoPresc='B' OR TipoPresc='S' OR TipoPresc = 'E')"
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 9
                    Case 10
                        specifica = " AND (TipoPresc='H')"
                        tabella = "Referti"
                        tabellaP = "Prescrizioni"
                        Parametro = 9
                End Select
                ' @Data limits the rows to the chosen date. Grouping on every selected column
                ' removes duplicate rows that differ only in columns not selected.
                strSql = "SELECT Data,Descrizione,CodPresc,Pr,UID,Esito FROM PrescView WHERE Codice=@Codice AND FlagStampa=1 " & specifica & " AND DATA = @Data GROUP BY Descrizione,Data,CodPresc,Pr,UID,esito ORDER BY data desc"
                sqlCmd = New SqlCommand(strSql, indir.sqlconnDB)
                sqlCmd.Parameters.AddWithValue("@Codice", indir.MyID)
                sqlCmd.Parameters.AddWithValue("@Data", Me.lstDataGruppo.Items(i).Text)
                sqlDs = sqlCmd.ExecuteReader()

                While sqlDs.Read()
                    lstItm = lstEsiti.Items.Add(sqlDs("Data"))
                    If Filtro = 3 Then
                        ' Lab rows get two code forms from the EsamiLab tables: strCodice from the
                        ' old-to-new conversion and strCodice1 from the new-to-old conversion.
                        ' Each is tried in turn in the lookups below.
                        strCodice = indir.CodiceVecchioToCodiceNuovo(tabellaP, sqlDs("CodPresc"))
                        strCodice1 = indir.CodiceNuovoToCodiceVecchio(tabellaP, sqlDs("CodPresc"))
                    End If
                    If Filtro = 3 Then
                        sqlConnDB.Open()
                        ' CodeRis is looked up in order: EsamiLabValRiferimento in the per-doctor
                        ' catalog by strCodice, then by strCodice1, then EsamiLab through the
                        ' second connection by strCodice, then by strCodice1. The first non-empty
                        ' value wins. LeggiCampo needs an open connection, hence the Open/Close
                        ' around each call.
                        Parametro = LeggiCampo("SELECT CodeRis FROM EsamiLabValRiferimento WHERE codice=@codice", sqlConnDB, New SqlParameter("@codice", If(strCodice, "")))
                        sqlConnDB.Close()
                        If Parametro = "" Then
                            sqlConnDB.Open()
                            Parametro = LeggiCampo("SELECT CodeRis FROM EsamiLabValRiferimento WHERE codice=@codice", sqlConnDB, New SqlParameter("@codice", If(strCodice1, "")))
                            sqlConnDB.Close()
                        End If

                        If Parametro = "" Then
                            sqlConn.Open()
                            Parametro = LeggiCampo("SELECT CodeRis FROM EsamiLab WHERE codice=@codice", sqlConn, New SqlParameter("@codice", If(strCodice, "")))
                            sqlConn.Close()
                        End If
                        If Parametro = "" Then
                            sqlConn.Open()
                            Parametro = LeggiCampo("SELECT CodeRis FROM EsamiLab WHERE codice=@codice", sqlConn, New SqlParameter("@codice", If(strCodice1, "")))
                            sqlConn.Close()
                        End If
                        ' For CodeRis 2, 3 or 7, the codes are cut to prefixes: strCodice to 5
                        ' characters and strCodice1 to 7. For example, "ABCDEFGH" becomes "ABCDE"
                        ' and "ABCDEFG". These prefixes feed the LIKE lookups below and
                        ' InsertEsito. Any other numeric value keeps the full codes; text that is
                        ' not numeric makes CInt throw.
                        If Parametro <> "" Then
                            Select Case CInt(Parametro)
                                Case 2
                                    strCodice = Microsoft.VisualBasic.Left(strCodice, 5)
                                    strCodice1 = Microsoft.VisualBasic.Left(strCodice1, 7)
                                Case 3
                                    strCodice = Microsoft.VisualBasic.Left(strCodice, 5)
                                    strCodice1 = Microsoft.VisualBasic.Left(strCodice1, 7)
                                Case 7
                                    strCodice = Microsoft.VisualBasic.Left(strCodice, 5)
                                    strCodice1 = Microsoft.VisualBasic.Left(strCodice1, 7)
                            End Select


                        End If
                    End If
                    ' For lab rows, the registration date comes from EsitiEsamiLab by code prefix,
                    ' prescription date and patient. The old code form is tried when the first
                    ' form finds nothing.
                    If Filtro = 3 Then
                        sqlConnDB.Open()
                        Sorgente = LeggiCampo("SELECT DataReg FROM " & tabella & " WHERE codiceesame like @codice + '%' and datapresc=convert(smalldatetime,@datapresc) and codicepaz=@codicepaz", sqlConnDB, New SqlParameter("@codice", If(strCodice, "")), New SqlParameter("@datapresc", sqlDs("Data")), New SqlParameter("@codicepaz", indir.MyID))
                        sqlConnDB.Close()
                        If Sorgente = "" Then
                            sqlConnDB.Open()
                            Sorgente = LeggiCampo("SELECT DataReg FROM " & tabella & " WHERE codiceesame like @codice + '%' and datapresc=convert(smalldatetime,@datapresc) and codicepaz=@codicepaz", sqlConnDB, New SqlParameter("@codice", If(strCodice1, "")), New SqlParameter("@datapresc", sqlDs("Data")), New SqlParameter("@codicepaz", indir.MyID))
                            sqlConnDB.Close()
                        End If
                        ' An empty subitem 1 marks a prescription with no result row yet.
                        ' lstEsiti_SelectedIndexChanged skips such items, and dgEsiti_Click offers
                        ' to insert results for them.
                        If Sorgente = "" Then
                            lstItm.SubItems.Add("")
                        Else
                            ' Keeps only the first 10 characters of the value's text, such as the
                            ' date part when it is followed by a time.
                            lstItm.SubItems.Add(Microsoft.VisualBasic.Left(Sorgente.ToString, 10))
                        End If

                    Else
                        ' Non-lab rows keep CodPresc and Pr. The registration date is read from
                        ' Referti where codice equals Pr, the same key InsertEsito writes into
                        ' REFERTI.
                        strCodice = sqlDs("CodPresc")
                        strCodice1 = sqlDs("Pr")
                        sqlConnDB.Open()
                        Sorgente = LeggiCampo("SELECT DataReg FROM " & tabella & " WHERE codice = @codice", sqlConnDB, New SqlParameter("@codice", If(strCodice1, "")))
                        sqlConnDB.Close()
                        If Sorgente = "" Then
                            lstItm.SubItems.Add("")
                        Else
                            lstItm.SubItems.Add(Microsoft.VisualBasic.Left(Sorgente.ToString, 10))
                        End If
                    End If
                    lstItm.SubItems.Add(sqlDs("Descrizione"))
                    ' Result text shown in subitem 3: "?", "", "N", "n" and a database null all
                    ' show as NO, and "*" shows as SI. Any other value is shown unchanged.
                    ' dgEsiti_Click acts only on items whose subitem 3 reads NO.
                    If Not IsDBNull(sqlDs.Item("Esito")) Then
                        Select Case sqlDs.Item("Esito")
                            Case "?"
                                lstItm.SubItems.Add("NO")
                            Case ""
                                lstItm.SubItems.Add("NO")
                            Case "N"
                                lstItm.SubItems.Add("NO")
                            Case "n"
                                lstItm.SubItems.Add("NO")
                            Case "*"
                                lstItm.SubItems.Add("SI")
                            Case Else
                                lstItm.SubItems.Add(sqlDs("Esito"))
                        End Select
                    Else
                        lstItm.SubItems.Add("NO")
                    End If
                    lstItm.SubItems.Add(sqlDs("UID").ToString)
                    If strCodice <> "" Then
                        lstItm.SubItems.Add(strCodice)
                    Else
                        lstItm.SubItems.Add("")
                    End If
                    If strCodice1 <> "" Then
                        lstItm.SubItems.Add(strCodice1)
                    Else
                        lstItm.SubItems.Add("")
                    End If
                    ' Subitem 7 is read back as the TipoEsito argument by CaricaEsitodallaLista,
                    ' InsertEsito and the panel handlers. It decides whether the lab tables or
                    ' Referti are used.
                    If Parametro = "" Then
                        lstItm.SubItems.Add("")
                    Else
                        lstItm.SubItems.Add(Parametro)
                    End If

                    ' Subitem 8 holds PR, the key the UPDATE PRESCRIZIONI statements use to mark
                    ' the prescription's ESITO as 'SI'.
                    If Not IsDBNull(sqlDs("PR")) Then
                        lstItm.SubItems.Add(sqlDs("PR"))
                    Else
                        lstItm.SubItems.Add("")
                    End If

                    ' Colouring: a row with no registration date gets colour (244,67,54) on the
                    ' item and subitems 1 to 6. Otherwise the colour depends on the result: "?",
                    ' empty, "N", "n" or null give (244,67,54), while "*" and any other value give
                    ' (25,118,210). Subitems 7 and 8 are not recoloured.
                    If Sorgente = "" Then
                        lstItm.ForeColor = Color.FromArgb(244, 67, 54)
                        lstItm.SubItems(1).ForeColor = Color.FromArgb(244, 67, 54)
                        lstItm.SubItems(2).ForeColor = Color.FromArgb(244, 67, 54)
                        lstItm.SubItems(3).ForeColor = Color.FromArgb(244, 67, 54)
                        lstItm.SubItems(4).ForeColor = Color.FromArgb(244, 67, 54)
                        lstItm.SubItems(5).ForeColor = Color.FromArgb(244, 67, 54)
                        lstItm.SubItems(6).ForeColor = Color.FromArgb(244, 67, 54)
                    Else
                        ' A null result is mapped to "" so it takes the same branch as an empty
                        ' one.
                        Select Case If(IsDBNull(sqlDs.Item("Esito")), "", sqlDs.Item("Esito").ToString())
                            Case "?"
                                lstItm.ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(1).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(2).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(3).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(4).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(5).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(6).ForeColor = Color.FromArgb(244, 67, 54)
                            Case ""
                                lstItm.ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(1).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(2).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(3).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(4).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(5).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(6).ForeColor = Color.FromArgb(244, 67, 54)
                            Case "N"
                                lstItm.ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(1).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(2).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(3).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(4).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(5).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(6).ForeColor = Color.FromArgb(244, 67, 54)
                            Case "n"
                                lstItm.ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(1).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(2).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(3).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(4).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(5).ForeColor = Color.FromArgb(244, 67, 54)
                                lstItm.SubItems(6).ForeColor = Color.FromArgb(244, 67, 54)
                            Case "*"
                                lstItm.ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(1).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(2).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(3).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(4).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(5).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(6).ForeColor = Color.FromArgb(25, 118, 210)
                            Case Else
                                lstItm.ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(1).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(2).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(3).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(4).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(5).ForeColor = Color.FromArgb(25, 118, 210)
                                lstItm.SubItems(6).ForeColor = Color.FromArgb(25, 118, 210)

                        End Select
                    End If


                End While

                ' Closing the reader releases indir.sqlconnDB for the next command run on it.
                sqlDs.Close()
                sqlDs = Nothing

                sqlConn = Nothing

                sqlConnDB = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Runs a scalar query on a connection the caller has already opened and returns the first
    ''' column of the first row as text. It returns "" when there is no row or the value is DBNull.
    ''' Only the command is disposed; the connection stays open for the caller to close. Each call
    ''' receives newly created SqlParameter objects, because one parameter cannot belong to two
    ''' commands.
    ''' </summary>
    Private Function LeggiCampo(ByVal sql As String, ByVal conn As SqlConnection, ByVal ParamArray parametri() As SqlParameter) As String
        Using cmd As New SqlCommand(sql, conn)
            cmd.Parameters.AddRange(parametri)
            Dim valore As Object = cmd.ExecuteScalar()
            If valore Is Nothing OrElse IsDBNull(valore) Then Return ""
            Return valore.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Clears the grid, then loads the detail of the first selected item that has a registration
    ''' date, passing subitems 5, 6, 7 and 0 as code, old code, type and date. A selected item
    ''' without a registration date leaves the grid empty.
    ''' </summary>
    Private Sub lstEsiti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEsiti.SelectedIndexChanged
        Try
            Me.dgEsiti.DataSource = Nothing

            Me.dgEsiti.Refresh()
            For i = 0 To Me.lstEsiti.Items.Count - 1
                If Me.lstEsiti.Items(i).Selected And (Me.lstEsiti.Items(i).SubItems(1).Text <> "") Then

                    Call CaricaEsitodallaLista(Me.lstEsiti.Items(i).SubItems(5).Text, Me.lstEsiti.Items(i).SubItems(6).Text, Me.lstEsiti.Items(i).SubItems(7).Text, Me.lstEsiti.Items(i).SubItems(0).Text)
                    Exit For
                End If


                ' This line is reached only for items before the one loaded, because the loop
                ' exits after loading. The grid is therefore cleared only while no detail has been
                ' bound yet.
                If Me.lstEsiti.Items(i).SubItems(3).Text = "NO" Then
                    Me.dgEsiti.DataSource = Nothing

                    Me.dgEsiti.Refresh()

                End If


            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Loads the results of one prescription into dgEsiti. Types 2, 3 and 7 read EsitiEsamiLab rows
    ''' whose exam code starts with either code. Types 0, 4, 5, 6, 8, 9 and 10 read Referti joined
    ''' to Prescrizioni on Pr. Any other type reads the first EsitiEsamiLab row matching either code
    ''' exactly. The adapter and dataset are kept for btnModifica_Click.
    ''' </summary>
    Private Sub CaricaEsitodallaLista(ByVal CodicePrestazione As String, ByVal CodicePrestazioneOLD As String, ByVal TipoEsito As Integer, ByVal DataPresc As String)
        Dim bs As New BindingSource
        Dim dr As SqlDataReader
        Dim ds As New DataSet
        Dim da As New SqlDataAdapter
        Dim drs As SqlDataReader
        Dim dt As DataTable
        Dim cmd As SqlCommand
        Dim cmd1 As SqlCommand
        Dim sql, tabella As String
        Dim dataTableS As DataTable
        Dim aKey() As DataColumn
        Dim rw As DataRow

        Try
            Me.dgEsiti.DataSource = Nothing

            Me.dgEsiti.Refresh()
            Me.dgEsiti.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            Me.dgEsiti.GridColor = System.Drawing.Color.Black

            Me.dgEsiti.ForeColor = System.Drawing.Color.FromArgb(25, 118, 210)
            sql = ""
            Select Case TipoEsito
                Case 2, 3, 7


                    sql = "SELECT L.Descrizione AS ESAME,E.* FROM EsitiEsamiLab as E,datibase.dbo.EsamiLab as L WHERE (E.CODICEESAME=L.CODICE OR E.CODICEESAME=L.CODICEOLD) AND CodiceCateg='100' AND (CodicePaz = @CodicePaz) AND (CodiceEsame LIKE @CodicePrestazione + '%' or CodiceEsame LIKE @CodicePrestazioneOLD + '%') AND (DataPresc = CONVERT(smalldatetime, @DataPresc))"
                Case 0, 4, 5, 6, 8, 9, 10

                    ' For non-lab rows, CodicePrestazioneOLD carries Pr (subitem 6), so R.CODICE
                    ' matches the REFERTI row that InsertEsito creates for that prescription.
                    sql = "SELECT P.Descrizione AS FARMACO,P.Data as Data, R.* FROM REFERTI as R,Prescrizioni as P WHERE P.Pr=R.Codice AND P.Codice = @CodicePaz AND P.Data = CONVERT(smalldatetime, @DataPresc) AND R.CODICE = @CodicePrestazioneOLD"


                Case Else
                    sql = "SELECT TOP 1 L.Descrizione AS ESAME,E.* FROM EsitiEsamiLab as E,datibase.dbo.EsamiLab as L WHERE (E.CODICEESAME=L.CODICE OR E.CODICEESAME=L.CODICEOLD) AND CodiceCateg='100' AND (CodicePaz = @CodicePaz) AND (CodiceEsame = @CodicePrestazione or CodiceEsame = @CodicePrestazioneOLD) AND (DataPresc = CONVERT(smalldatetime, @DataPresc))"
            End Select

            ' The adapter and the command carry the same SQL and parameters. The command's rows
            ' are loaded into dt first; the adapter then fills the same table by name, and later
            ' serves the saves in btnModifica_Click.
            da.SelectCommand = New SqlCommand(sql, indir.sqlconnDB)
            da.SelectCommand.Parameters.AddWithValue("@CodicePaz", indir.MyID)
            da.SelectCommand.Parameters.AddWithValue("@CodicePrestazione", CodicePrestazione)
            da.SelectCommand.Parameters.AddWithValue("@CodicePrestazioneOLD", CodicePrestazioneOLD)
            da.SelectCommand.Parameters.AddWithValue("@DataPresc", DataPresc)

            cmd = New SqlCommand(sql, indir.sqlconnDB)
            cmd.Parameters.AddWithValue("@CodicePaz", indir.MyID)
            cmd.Parameters.AddWithValue("@CodicePrestazione", CodicePrestazione)
            cmd.Parameters.AddWithValue("@CodicePrestazioneOLD", CodicePrestazioneOLD)
            cmd.Parameters.AddWithValue("@DataPresc", DataPresc)
            dr = cmd.ExecuteReader()
            dt = New DataTable()
            dt.Load(dr)
            ' The table name must equal tabella so that da.Fill and btnModifica_Click's
            ' Update(DataSet, tabella) both address dt.
            Select Case TipoEsito
                Case 2, 3, 7
                    dt.TableName = "EsitiEsamiLab"
                    tabella = "EsitiEsamiLab"
                Case 0, 4, 5, 6, 8, 9, 10

                    dt.TableName = "Referti"
                    tabella = "Referti"
                Case Else
                    dt.TableName = "EsitiEsamiLab"
                    tabella = "EsitiEsamiLab"
            End Select

            dr.Close()

            ds.Clear()

            ' The condition 1=2 returns no rows, but the KeyInfo behaviour still returns the
            ' schema with an IsKey flag for each column. That is how the table's primary key
            ' columns are found.
            cmd1 = New SqlCommand("SELECT * FROM " & tabella & " where 1=2", indir.sqlconnDB)
            drs = cmd1.ExecuteReader(CommandBehavior.KeyInfo)
            dataTableS = drs.GetSchemaTable()
            ' aKey starts with one empty slot. The first key column fills slot 0, and each further
            ' key column first grows the array by one and then fills the new last slot. With two
            ' key columns, aKey ends with two entries.
            ReDim aKey(0)
            For Each rw In dataTableS.Rows

                If rw.Item("IsKey") Then
                    If aKey(0) IsNot Nothing Then
                        ReDim Preserve aKey(aKey.Length)
                    End If
                    ' The key column is looked up in dt by name. A name that dt does not contain
                    ' yields Nothing.
                    aKey(aKey.Length - 1) = dt.Columns(rw.Item("ColumnName"))

                End If

            Next
            drs.Close()

            ' With a primary key set, da.Fill below matches incoming rows on the key and refreshes
            ' the rows dt.Load already added instead of appending copies.
            dt.PrimaryKey = aKey
            ds.Tables.Add(dt)

            da.Fill(ds, tabella)

            ' The grid binds to the named table through a BindingSource, so edits in the grid land
            ' in ds, where btnModifica_Click finds them.
            bs.DataSource = ds

            bs.DataMember = tabella

            Me.dgEsiti.DataSource = bs

            DataAdapter = da
            DataSet = ds

            Me.dgEsiti.AutoResizeColumns()

            ' Column setup by type: the Referti layout shows FARMACO, DataEff, DataReg, Ospedale
            ' and Esito, and the lab layout shows ESAME, DataEff, DataReg, RisNum, ValMin and
            ' ValMax. Every name used here must come back from the query; a missing name makes
            ' Columns(...) return Nothing, and setting its properties throws into the catch.
            Select Case TipoEsito
                Case 0, 4, 5, 6, 8, 9, 10

                    Me.dgEsiti.Columns("Data").HeaderText = "Data"
                    Me.dgEsiti.Columns("Data").Visible = False

                    Me.dgEsiti.Columns("Codice").HeaderText = "Codice"
                    Me.dgEsiti.Columns("Codice").Visible = False

                    Me.dgEsiti.Columns("FARMACO").HeaderText = "Descrizione"
                    Me.dgEsiti.Columns("FARMACO").Visible = True
                    Me.dgEsiti.Columns("FARMACO").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Me.dgEsiti.Columns("FARMACO").ReadOnly = True
                    Me.dgEsiti.Columns("DataEff").HeaderText = "Data Effettuazione"
                    Me.dgEsiti.Columns("DataEff").Visible = True
                    Me.dgEsiti.Columns("DataEff").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("DataReg").HeaderText = "Data Registrazione"
                    Me.dgEsiti.Columns("DataReg").Visible = True
                    Me.dgEsiti.Columns("DataReg").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("Ospedale").HeaderText = "Ospedale"
                    Me.dgEsiti.Columns("Ospedale").Visible = True
                    Me.dgEsiti.Columns("Ospedale").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

                    Me.dgEsiti.Columns("Referto").HeaderText = "Referto"
                    Me.dgEsiti.Columns("Referto").Visible = False
                    Me.dgEsiti.Columns("Referto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft


                    Me.dgEsiti.Columns("MedPresc").HeaderText = "MedPresc"
                    Me.dgEsiti.Columns("MedPresc").Visible = False
                    Me.dgEsiti.Columns("TIME_UPDATE").HeaderText = "TIME_UPDATE"
                    Me.dgEsiti.Columns("TIME_UPDATE").Visible = False
                    Me.dgEsiti.Columns("USER_UPDATE").HeaderText = "USER_UPDATE"
                    Me.dgEsiti.Columns("USER_UPDATE").Visible = False

                    Me.dgEsiti.Columns("Esito").HeaderText = "Esito"
                    Me.dgEsiti.Columns("Esito").Visible = True
                    Me.dgEsiti.Columns("Esito").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                Case Else

                    Me.dgEsiti.Columns("DataPresc").HeaderText = "DataPresc"
                    Me.dgEsiti.Columns("DataPresc").Visible = False
                    Me.dgEsiti.Columns("CodicePaz").HeaderText = "CodicePaz"
                    Me.dgEsiti.Columns("CodicePaz").Visible = False
                    Me.dgEsiti.Columns("CodiceEsame").HeaderText = "CodiceEsame"
                    Me.dgEsiti.Columns("CodiceEsame").Visible = False
                    Me.dgEsiti.Columns("ESAME").HeaderText = "Descrizione"
                    Me.dgEsiti.Columns("ESAME").Visible = True
                    Me.dgEsiti.Columns("ESAME").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    Me.dgEsiti.Columns("ESAME").ReadOnly = True
                    Me.dgEsiti.Columns("Laboratorio").HeaderText = "Laboratorio"
                    Me.dgEsiti.Columns("Laboratorio").Visible = False
                    Me.dgEsiti.Columns("DataEff").HeaderText = "Data Effettuazione"
                    Me.dgEsiti.Columns("DataEff").Visible = True
                    Me.dgEsiti.Columns("DataEff").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("DataReg").HeaderText = "Data Registrazione"
                    Me.dgEsiti.Columns("DataReg").Visible = True
                    Me.dgEsiti.Columns("DataReg").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("RisNum").HeaderText = "Esito Numerico"
                    Me.dgEsiti.Columns("RisNum").Visible = True
                    Me.dgEsiti.Columns("RisNum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("RisTesto").HeaderText = "Esito Testuale"
                    Me.dgEsiti.Columns("RisTesto").Visible = False
                    Me.dgEsiti.Columns("RisTesto").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("ValMin").HeaderText = "Riferimento Minimo"
                    Me.dgEsiti.Columns("ValMin").Visible = True
                    Me.dgEsiti.Columns("ValMin").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("ValMax").HeaderText = "Riferimento Massimo"
                    Me.dgEsiti.Columns("ValMax").Visible = True
                    Me.dgEsiti.Columns("ValMax").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Me.dgEsiti.Columns("TIME_UPDATE").HeaderText = "TIME_UPDATE"
                    Me.dgEsiti.Columns("TIME_UPDATE").Visible = False
                    Me.dgEsiti.Columns("USER_UPDATE").HeaderText = "USER_UPDATE"
                    Me.dgEsiti.Columns("USER_UPDATE").Visible = False
                    Me.dgEsiti.Columns("Pr").HeaderText = "PR"
                    Me.dgEsiti.Columns("Pr").Visible = False
            End Select

            ' SelectedItems(0) needs a selected item in lstEsiti; InsertEsito reselects its item
            ' before calling here. Both branches turn off the grid's new-row line.
            If Me.lstEsiti.SelectedItems(0).SubItems(1).Text <> "" Then
                Me.dgEsiti.AllowUserToAddRows = False
            Else
                Me.dgEsiti.AllowUserToAddRows = False
            End If

            Me.dgEsiti.Refresh()


        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Saves grid edits: a SqlCommandBuilder over a schema-only SELECT of the target table
    ''' generates UPDATE and INSERT commands. These are attached to the adapter kept from the last
    ''' detail load, and the kept dataset is pushed through it. Filter 3 targets EsitiEsamiLab;
    ''' filters 1, 4, 5, 6, 8, 9 and 10 target Referti.
    ''' </summary>
    Private Sub btnModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifica.Click
        Dim tabella As String = ""
        Dim cmd As SqlCommand
        Dim sqlCmdBldr As SqlCommandBuilder
        Try
            Select Case CheckSelezionato
                Case 1, 4, 5, 6, 8, 9, 10
                    tabella = "Referti"
                Case 3
                    tabella = "EsitiEsamiLab"
            End Select
            cmd = New SqlCommand("SELECT * FROM " & tabella & " WHERE 1=0", indir.sqlconnDB)
            Dim da = New SqlDataAdapter()
            da.SelectCommand = cmd
            ' The builder derives the WHERE clause of its UPDATE command from the table's key
            ' columns returned by the SELECT, so the table needs a primary key for
            ' GetUpdateCommand to succeed.
            sqlCmdBldr = New SqlCommandBuilder(da)

            DataAdapter.UpdateCommand = sqlCmdBldr.GetUpdateCommand()
            DataAdapter.AcceptChangesDuringUpdate = True

            DataAdapter.InsertCommand = sqlCmdBldr.GetInsertCommand()

            DataAdapter.Update(DataSet, tabella)
            ' Marks every row unchanged after the save, so a second click does not send the same
            ' changes again.
            DataSet.AcceptChanges()
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Ends the process at once; unsaved grid edits are not written.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        End
    End Sub

    ''' <summary>
    ''' Acts on the first selected item whose result reads NO. If it has no registration date, the
    ''' user is asked before result rows are created through InsertEsito. If it already has one, the
    ''' prescription is marked ESITO 'SI' by its PR, and the detail and the date's list are
    ''' reloaded.
    ''' </summary>
    Private Sub dgEsiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgEsiti.Click
        Try
            For i = 0 To Me.lstEsiti.Items.Count - 1
                If Me.lstEsiti.Items(i).Selected And Me.lstEsiti.Items(i).SubItems(3).Text = "NO" Then
                    If Me.lstEsiti.Items(i).SubItems(1).Text = "" Then

                        If (MsgBox("Vuole inserire i valori?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)) = vbYes Then
                            Call InsertEsito(Me.lstEsiti.Items(i).SubItems(5).Text, Me.lstEsiti.Items(i).SubItems(6).Text, Me.lstEsiti.Items(i).SubItems(7).Text, Me.lstEsiti.Items(i).SubItems(0).Text, i)
                        End If


                    Else
                        Dim sqlConn As SqlConnection
                        ' Separate connection for the update, so the statement does not depend on
                        ' the state of indir.sqlconnDB.
                        sqlConn = New SqlConnection("Data Source=" + indir.PathDB + ";Initial Catalog=DB" & indir.gCodMED & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600")
                        Dim sql As String = ""

                        ' The update sets ESITO to 'SI' and time_update to today's date; @pr comes
                        ' from subitem 8.
                        sql = "UPDATE PRESCRIZIONI SET ESITO = 'SI', time_update='" & Date.Today & "' WHERE pr = @pr"

                        sqlConn.Open()

                        Dim cmd As New SqlCommand(sql, sqlConn)
                        cmd.Parameters.AddWithValue("@pr", Me.lstEsiti.Items(i).SubItems(8).Text)
                        cmd.ExecuteNonQuery()

                        sqlConn.Close()
                        Call CaricaEsitodallaLista(Me.lstEsiti.Items(i).SubItems(5).Text, Me.lstEsiti.Items(i).SubItems(6).Text, Me.lstEsiti.Items(i).SubItems(7).Text, Me.lstEsiti.Items(i).SubItems(0).Text)
                        ' Rebuilds lstEsiti for the remembered date, so the item now shows SI and
                        ' takes the matching colour.
                        Call CaricaDatiEsiti(Me.CheckSelezionato, indiceGrupppiDate)
                        ' Shows the "Referti" column for the non-lab types, the same rule the list
                        ' loaders apply.
                        Select Case Me.lstEsiti.Items(i).SubItems(7).Text
                            Case 0, 6, 5, 4, 8, 9, 10
                                Me.dgEsiti.Columns("Referti").Visible = True
                                Me.dgEsiti.Refresh()
                            Case Else
                                Me.dgEsiti.Columns("Referti").Visible = False
                                Me.dgEsiti.Refresh()

                        End Select

                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Creates empty result rows for a prescription that has none. The next EsitiEsamiLab PR is
    ''' computed, catalog rows for the prescription type are read, and one row per catalog row is
    ''' inserted into EsitiEsamiLab or REFERTI. The prescription is then marked ESITO 'SI', the item
    ''' is reselected, and the detail and list are reloaded.
    ''' </summary>
    Private Sub InsertEsito(ByVal CodicePrestazione As String, ByVal CodicePrestazioneOLD As String, ByVal TipoEsito As Integer, ByVal DataPresc As String, ByVal i As Integer)
        Dim sql As String = ""
        Dim dr As SqlDataReader
        Dim PRNew As Integer = 0
        Dim sqlConn As SqlConnection
        Dim cmd As SqlCommand
        Dim sqlQry As String
        Dim insertCmd As SqlCommand
        Dim sqlConnData As SqlConnection
        sqlConnData = New SqlConnection("Data Source=" + indir.PathDB + ";Initial Catalog=DB" & indir.gCodMED & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600")

        sqlConnData.Open()

        ' Val turns the text of max(pr)+1 into a number, so "57" gives 57 and an empty result
        ' gives 0. Every lab row inserted by one call reuses this same value.
        PRNew = Val(indir.PrendiCampo("EsitiEsamiLab", "max(pr)+1", "1=1", sqlConnData))

        sqlConnData.Close()


        ' Lab types read every EsamiLab entry whose CODICEOLD starts with the old code and is
        ' longer than 7 characters. With the 7-character prefix "1234567", the entry "123456701"
        ' matches but "1234567" itself does not.
        If TipoEsito = 7 Or TipoEsito = 2 Or TipoEsito = 3 Then
            sql = "SELECT * FROM DATIBASE.DBO.ESAMILAB WHERE CODICEOLD LIKE @CodicePrestazioneOLD + '%' and len(CODICEOLD)>7"

        Else
            ' Catalog per type: 0 reads FARMDETT, 6 VISITE, 4 PrestFisicaRiab, 5 and 8
            ' PRESTAZIONI, and 9 and 10 the Prescrizioni row whose pr equals the old code. Any
            ' other type reads the first EsamiLab entry matching both codes.
            If TipoEsito = 0 Then
                sql = "SELECT * FROM DATIBASE.DBO.FARMDETT WHERE CodFarm = @CodicePrestazione"

            Else
                If TipoEsito = 6 Then
                    sql = "SELECT * FROM DATIBASE.DBO.VISITE WHERE Codice = @CodicePrestazione or CodiceOLD = @CodicePrestazione"

                Else
                    If TipoEsito = 4 Then
                        sql = "SELECT * FROM DATIBASE.DBO.PrestFisicaRiab WHERE CodiceProfilo = @CodicePrestazione or CodiceOLD = @CodicePrestazione"

                    Else
                        If TipoEsito = 5 Or TipoEsito = 8 Then
                            sql = "SELECT * FROM DATIBASE.DBO.PRESTAZIONI WHERE CodicePrest = @CodicePrestazione or CodiceOLD = @CodicePrestazione"

                        Else
                            If TipoEsito = 9 Or TipoEsito = 10 Then
                                sql = "SELECT * FROM Prescrizioni WHERE pr = @CodicePrestazioneOLD"

                            Else

                                sql = "SELECT  TOP 1 * FROM DATIBASE.DBO.ESAMILAB WHERE CODICEOLD LIKE @CodicePrestazioneOLD + '%' and Codice = @CodicePrestazione"

                            End If

                        End If


                    End If
                End If


            End If
        End If

        sqlConn = New SqlConnection("Data Source=" + indir.PathDB + ";Initial Catalog=DB" & indir.gCodMED & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600")

        sqlConn.Open()
        cmd = New SqlCommand(sql, sqlConn)
        cmd.Parameters.AddWithValue("@CodicePrestazione", CodicePrestazione)
        cmd.Parameters.AddWithValue("@CodicePrestazioneOLD", CodicePrestazioneOLD)

        dr = cmd.ExecuteReader()

        ' A visit with no VISITE match falls back to PRESTAZIONI. Closing the connection also
        ' closes the open reader, so the new reader can run on the same connection.
        If TipoEsito = 6 Then
            If dr.HasRows = False Then
                sqlConn.Close()
                sqlConn.Open()
                sql = "SELECT * FROM DATIBASE.DBO.PRESTAZIONI WHERE CodicePrest = @CodicePrestazione or CodiceOLD = @CodicePrestazione"

                cmd = New SqlCommand(sql, sqlConn)
                cmd.Parameters.AddWithValue("@CodicePrestazione", CodicePrestazione)

                dr = cmd.ExecuteReader()
            End If
        End If


        ' Each catalog row produces one insert. Non-lab inserts use only the method's arguments,
        ' not the row's columns, so each matching row adds the same REFERTI values.
        While dr.Read()

            sqlConnData.Open()

            sqlConnData.Close()

            sqlConnData.Open()
            If TipoEsito = 7 Or TipoEsito = 2 Or TipoEsito = 3 Then
                ' Positional insert, so the values must follow the column order of EsitiEsamiLab:
                ' prescription date, patient, exam code, empty text, today twice, two nulls, two
                ' zeros, server time, doctor code, PRNew.
                sqlQry = "INSERT INTO EsitiEsamiLab VALUES(@DataPresc, @CodicePaz, @CodiceEsame, '','" & Date.Today & "', '" & Date.Today & "',Null,Null,0,0,Getdate(),'" & indir.gCodMED & "'," & PRNew & ")"
            Else
                If TipoEsito = 0 Or TipoEsito = 6 Or TipoEsito = 5 Or TipoEsito = 4 Or TipoEsito = 8 Or TipoEsito = 9 Or TipoEsito = 10 Then
                    ' Positional REFERTI insert keyed by CodicePrestazioneOLD. For non-lab rows
                    ' this is Pr, the key CaricaDatiEsiti uses to find the registration date and
                    ' CaricaEsitodallaLista uses in its join.
                    sqlQry = "INSERT INTO REFERTI VALUES(@CodicePrestazioneOLD,'" & Date.Today & "',@DataPresc, '', '', '" & indir.gCodMED & "','" & Date.Today & "','" & indir.gCodMED & "','')"
                Else
                    sqlQry = "INSERT INTO EsitiEsamiLab VALUES(@DataPresc, @CodicePaz, @CodiceEsame, '','" & Date.Today & "', '" & Date.Today & "',Null,Null,0,0,Getdate(),'" & indir.gCodMED & "'," & PRNew & ")"
                End If
            End If

            insertCmd = New SqlCommand(sqlQry, sqlConnData)
            insertCmd.Parameters.AddWithValue("@DataPresc", DataPresc)
            insertCmd.Parameters.AddWithValue("@CodicePaz", indir.MyID)
            insertCmd.Parameters.AddWithValue("@CodicePrestazioneOLD", CodicePrestazioneOLD)
            ' Only the lab statements contain @CodiceEsame, and they take it from the catalog
            ' row's CodiceOLD. For the other types the current row's columns are never read.
            If sqlQry.Contains("@CodiceEsame") Then insertCmd.Parameters.AddWithValue("@CodiceEsame", dr("CodiceOLD"))
            insertCmd.ExecuteNonQuery()


            sqlConnData.Close()
        End While

        sqlConn.Close()

        Dim sqlPres As String = ""

        sqlPres = "UPDATE PRESCRIZIONI SET ESITO = 'SI', time_update='" & Date.Today & "' WHERE pr = @pr"

        sqlConnData.Open()

        Dim cmdPres As New SqlCommand(sqlPres, sqlConnData)
        ' PR from subitem 8 identifies the prescription to mark as having a result.
        cmdPres.Parameters.AddWithValue("@pr", Me.lstEsiti.Items(i).SubItems(8).Text)
        cmdPres.ExecuteNonQuery()

        sqlConnData.Close()
        ' CaricaEsitodallaLista reads SelectedItems(0), so the item is selected again before the
        ' reload.
        Me.lstEsiti.Items(i).Selected = True

        Call CaricaEsitodallaLista(CodicePrestazione, CodicePrestazioneOLD, TipoEsito, DataPresc)
        ' Rebuilds lstEsiti for the remembered date, so the new registration date and the SI mark
        ' appear.
        Call CaricaDatiEsiti(Me.CheckSelezionato, indiceGrupppiDate)

        Select Case TipoEsito
            Case 0, 4, 5, 6, 8, 9, 10
                Me.dgEsiti.Columns("Referti").Visible = True
                Me.dgEsiti.Refresh()
            Case Else
                Me.dgEsiti.Columns("Referti").Visible = False
                Me.dgEsiti.Refresh()
        End Select

    End Sub

    ''' <summary>
    ''' Each category button clears the grid so no detail from the previous category stays bound,
    ''' sets CheckSelezionato, and reloads the dates. Farmaci uses filter 1, whose Referti table is
    ''' also the save target in btnModifica_Click.
    ''' </summary>
    Private Sub rbFarmaci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFarmaci.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()
        Me.CheckSelezionato = 1
        Call CaricaListaGruppi(CheckSelezionato, 0)
    End Sub

    Private Sub rbLaboratorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLaboratorio.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 3 is the only one where CaricaDatiEsiti looks up CodeRis per row and
        ' btnModifica_Click saves to EsitiEsamiLab.
        Me.CheckSelezionato = 3
        Call CaricaListaGruppi(CheckSelezionato, 0)

    End Sub


    Private Sub rbVisite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVisite.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 6 combines the gCategorie.Visite fragment with the exclusion of types E and H.
        Me.CheckSelezionato = 6
        Call CaricaListaGruppi(CheckSelezionato, 0)

    End Sub

    Private Sub rbStrumentali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbStrumentali.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 5 adds the StrumentaleColonna condition, and its rows carry result type 5.
        Me.CheckSelezionato = 5
        Call CaricaListaGruppi(CheckSelezionato, 0)
    End Sub

    Private Sub rbRiabilitazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRiabilitazione.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 4 adds the RiabilitazioneColonna condition, and its rows carry result type 4.
        Me.CheckSelezionato = 4
        Call CaricaListaGruppi(CheckSelezionato, 0)
    End Sub

    Private Sub rbAltre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAltre.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 8 adds the AltreColonna condition and excludes types F, B, P, L, S, E and H.
        Me.CheckSelezionato = 8
        Call CaricaListaGruppi(CheckSelezionato, 0)
    End Sub

    Private Sub rbLBP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLBP.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 9 keeps prescription types L, B, S and E.
        Me.CheckSelezionato = 9
        Call CaricaListaGruppi(CheckSelezionato, 0)

    End Sub

    Private Sub rbRicoveri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRicoveri.Click
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()

        ' Filter 10 keeps type H, and its rows carry result type 9, so its inserts read the
        ' Prescrizioni row by pr.
        Me.CheckSelezionato = 10
        Call CaricaListaGruppi(CheckSelezionato, 0)

    End Sub

    ''' <summary>
    ''' Closes the edit panel, re-enables the controls that dgEsiti_CellClick disabled, and writes
    ''' rtbReferto's text for the first selected item. Lab types write RisTesto in EsitiEsamiLab;
    ''' types 0, 4, 5, 6, 8, 9 and 10 write Referto in Referti. The grid detail is then reloaded.
    ''' </summary>
    Private Sub btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferma.Click
        Me.pnlEsito.Visible = False
        Me.btnEsci.Enabled = True
        Me.btnModifica.Enabled = True
        Me.pnlScelta.Enabled = True
        Me.lstEsiti.Enabled = True

        Dim sql As String = ""
        Dim sqlConn As SqlConnection
        Dim cmd As SqlCommand
        sqlConn = New SqlConnection("Data Source=" + indir.PathDB + ";Initial Catalog=DB" & indir.gCodMED & ";Persist Security Info=True;User ID=sa;Password=YOUR_PASSWORD;Connection Timeout=600")

        For i = 0 To Me.lstEsiti.Items.Count - 1
            If Me.lstEsiti.Items(i).Selected Then

                sqlConn.Open()
                Select Case Me.lstEsiti.Items(i).SubItems(7).Text
                    Case 2, 7, 3
                        sql = "UPDATE EsitiEsamiLab SET RisTesto = '" & indir.CheckApice(Me.rtbReferto.Text) & "' ,time_update='" & Date.Today & "', user_update='" & indir.DecodeCodMed() & "' WHERE DataPresc = @DataPresc and CodicePaz = @CodicePaz and (codiceesame = @CodiceEsame or codiceesame = @CodiceEsameOLD)"
                    Case Else
                        Select Case Me.lstEsiti.Items(i).SubItems(7).Text
                            Case 0, 4, 5, 6, 8, 9, 10
                                ' The Referti row is matched on DataEff equal to the list date and
                                ' codice equal to subitem 6, which holds Pr for non-lab items.
                                sql = "UPDATE Referti SET time_update='" & Date.Today & "', user_update='" & indir.DecodeCodMed() & "', Referto='" & indir.CheckApice(Me.rtbReferto.Text) & "' WHERE DataEff = @DataPresc and codice = @CodiceEsameOLD"
                            Case Else
                                sql = "UPDATE EsitiEsamiLab SET RisTesto = '" & indir.CheckApice(Me.rtbReferto.Text) & "', time_update='" & Date.Today & "', user_update='" & indir.DecodeCodMed() & "' WHERE DataPresc = @DataPresc and CodicePaz = @CodicePaz and (codiceesame = @CodiceEsame or codiceesame = @CodiceEsameOLD)"
                        End Select

                End Select

                cmd = New SqlCommand(sql, sqlConn)
                ' Subitem 0 is the prescription date shown in the list; subitems 5 and 6 give both
                ' code forms, so either one matches the lab row.
                cmd.Parameters.AddWithValue("@DataPresc", Me.lstEsiti.Items(i).SubItems(0).Text)
                cmd.Parameters.AddWithValue("@CodicePaz", indir.MyID)
                cmd.Parameters.AddWithValue("@CodiceEsame", Me.lstEsiti.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@CodiceEsameOLD", Me.lstEsiti.Items(i).SubItems(6).Text)
                cmd.ExecuteNonQuery()
                sqlConn.Close()
                Call CaricaEsitodallaLista(Me.lstEsiti.Items(i).SubItems(5).Text, Me.lstEsiti.Items(i).SubItems(6).Text, Me.lstEsiti.Items(i).SubItems(7).Text, Me.lstEsiti.Items(i).SubItems(0).Text)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' A click on column 0 of a data row opens pnlEsito and locks the other controls until Conferma
    ''' or EsciRef. The labels and rtbReferto are filled from fixed grid column positions, which
    ''' follow the SELECT column order in CaricaEsitodallaLista; changing that order or the table
    ''' columns shifts them.
    ''' </summary>
    Private Sub dgEsiti_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEsiti.CellClick
        Dim i As Integer
        Dim TipoInserimento As String
        ' RowIndex is -1 on the header row, so header clicks take the closing branch.
        If e.ColumnIndex = 0 And e.RowIndex >= 0 Then
            Me.pnlEsito.Visible = True
            Me.btnEsci.Enabled = False
            Me.btnModifica.Enabled = False
            Me.pnlScelta.Enabled = False
            Me.lstEsiti.Enabled = False
            For i = 0 To Me.lstEsiti.Items.Count - 1
                If Me.lstEsiti.Items(i).Selected Then
                    TipoInserimento = Me.lstEsiti.Items(i).SubItems(7).Text
                    Select Case TipoInserimento
                        Case 2, 3, 7
                            Me.lblEsame.Text = "Descrizione:" & Me.dgEsiti(1, e.RowIndex).Value.ToString()
                            ' Left(...,10) keeps the first ten characters of the value's text,
                            ' such as the date part when a time follows.
                            Me.lblDataEff.Text = "Data Effettuazione:" & Microsoft.VisualBasic.Left(Me.dgEsiti(6, e.RowIndex).Value.ToString(), 10)
                            Me.lblDataReg.Text = "Data Registrazione:" & Microsoft.VisualBasic.Left(Me.dgEsiti(7, e.RowIndex).Value.ToString(), 10)
                            Me.rtbReferto.Text = Me.dgEsiti(9, e.RowIndex).Value.ToString()
                        Case Else
                            Select Case TipoInserimento
                                Case 0, 4, 5, 6, 8, 9, 10

                                    Me.lblEsame.Text = "Descrizione:" & Me.dgEsiti(1, e.RowIndex).Value.ToString()
                                    Me.lblDataEff.Text = "Data Effettuazione:" & Microsoft.VisualBasic.Left(Me.dgEsiti(2, e.RowIndex).Value.ToString(), 10)
                                    Me.lblDataReg.Text = "Data Registrazione:" & Microsoft.VisualBasic.Left(Me.dgEsiti(4, e.RowIndex).Value.ToString(), 10)
                                    Me.rtbReferto.Text = Me.dgEsiti(7, e.RowIndex).Value.ToString()
                                Case Else
                                    Me.lblEsame.Text = "Descrizione:" & Me.dgEsiti(1, e.RowIndex).Value.ToString()
                                    Me.lblDataEff.Text = "Data Effettuazione:" & Microsoft.VisualBasic.Left(Me.dgEsiti(6, e.RowIndex).Value.ToString(), 10)
                                    Me.lblDataReg.Text = "Data Registrazione:" & Microsoft.VisualBasic.Left(Me.dgEsiti(7, e.RowIndex).Value.ToString(), 10)
                                    Me.rtbReferto.Text = Me.dgEsiti(9, e.RowIndex).Value.ToString()

                            End Select
                    End Select
                    Exit For
                End If
            Next

        Else
            ' Any other cell closes the panel without saving rtbReferto.
            Me.pnlEsito.Visible = False
            Me.btnEsci.Enabled = True
            Me.btnModifica.Enabled = True
            Me.pnlScelta.Enabled = True
            Me.lstEsiti.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Closes the edit panel without writing rtbReferto, restoring the controls that
    ''' dgEsiti_CellClick disabled.
    ''' </summary>
    Private Sub btnEsciRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsciRef.Click
        Me.pnlEsito.Visible = False
        Me.btnEsci.Enabled = True
        Me.btnModifica.Enabled = True
        Me.pnlScelta.Enabled = True
        Me.lstEsiti.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the result list and grid, then loads the first selected date and remembers its index
    ''' for reloads after inserts and updates. When the event comes from a deselection, no item is
    ''' selected and nothing is loaded.
    ''' </summary>
    Private Sub lstDataGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDataGruppo.SelectedIndexChanged
        Me.lstEsiti.Items.Clear()
        Me.dgEsiti.DataSource = Nothing

        Me.dgEsiti.Refresh()
        Dim i As Integer

        Try
            For i = 0 To Me.lstDataGruppo.Items.Count - 1
                If Me.lstDataGruppo.Items(i).Selected Then

                    Call CaricaDatiEsiti(CheckSelezionato, i)

                    indiceGrupppiDate = i
                    Exit For

                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub

End Class
