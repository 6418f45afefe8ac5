' Builds the table of one patient's prescriptions ready to be sent, choosing the source by the
' send type. For "TUTTI" and "ARRUOLATI" it reads the doctor's prescriptions and Pip rows in one
' UNION query. For "SCHEDEGI" it runs the same query made empty to get the column layout, then
' adds fixed exam and visit rows for each date filled in on the patient's latest diabetes card.
' After either branch, each row with a diagnosis text gets the matching problem id and ICD code.
' The code depends on module-level state set elsewhere (DatabaseMedico, data_limite_estrazione and
' the indir fields) and needs objConn open on the SCHEDEGI path.
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Reflection
Imports System.ComponentModel
Imports System.Data.Odbc

Imports System
Partial Module NetMedica
    ''' <summary>
    ''' Returns a DataTable named "prescrizione" with one row per prescription of codiceassistito,
    ''' or Nothing if any step fails. A TipoInvio other than the three handled values skips both
    ''' branches, so the result is an empty table with no columns. The enrichment loop then finds no
    ''' rows to work on.
    ''' </summary>
    Public Function Prescrizioni(ByVal codiceassistito As String, ByVal TipoInvio As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        ' Created before the Try so the Catch can replace it with Nothing. Fill takes its column
        ' set from the first query that runs.
        Dim tbPrescrizioni As New DataTable
        Try

            ' "TUTTI" and "ARRUOLATI" share the same extraction; the send type changes nothing
            ' inside the query.
            If TipoInvio = "TUTTI" Or TipoInvio = "ARRUOLATI" Then
                ' The first SELECT maps Prescrizioni rows and the second maps TabPip rows to the
                ' same column list, so UNION can merge them. The 'Presc_' and 'Pip_' prefixes keep
                ' ids from the two tables apart. Style 126 cut to 10 characters gives a yyyy-mm-dd
                ' date. tipoprest is traced from tipopresc: '0' or 'P' gives 'L', '2' or '3' gives
                ' 'S', '4' gives 'V', 'O' gives 'R', and 'L', which passes the WHERE but matches
                ' no branch, gives 'A'. A NULL Suggerita fails "= 0" and so yields tiporicetta
                ' 'A'. A Classe other than 'A' or 'C' becomes 'A'. A NULL quantity becomes 1.
                Dim cmdTbPrescrizioni As New SqlClient.SqlCommand("SELECT '' as id_paziente, " & _
                   "'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione, " & _
                   " '' as codplg, " & _
                   " '' as tipoplg, " & _
                   " Presc.CodPresc as codnomcart, " & _
                   " CASE WHEN Presc.tipopresc in ('0','P') THEN 'L' " & _
                   " ELSE CASE WHEN Presc.tipopresc in ('2','3') THEN 'S' " & _
                   " ELSE CASE WHEN Presc.tipopresc in ('4') THEN 'V' " & _
                   " ELSE CASE WHEN Presc.tipopresc in ('O') THEN 'R' " & _
                   " ELSE 'A' END END END END " & _
                   " as tipoprest, " & _
                   " Presc.CodPresc as codnomnaz, " & _
                   " '' as codnomreg, " & _
                   " '' as tiponomen, " & _
                   " Presc.Descrizione as descresame, " & _
                   " convert(char(10),Presc.Data,126) as dataprescr, " & _
                   " '' as dataesecuz, " & _
                   " '' as id_patologia, " & _
                   " '' as codicd9prescr, " & _
                   " Presc.Diagnosi as diagnosi, " & _
                   " CASE WHEN Presc.Suggerita = 0 THEN 'N' ELSE 'A' END as tiporicetta, " & _
                   " Presc.Urgenza as differibilita, " & _
                   " ISNULL(Presc.Quantità,1) as quantitaesame, " & _
                   " 1 as numesami, " & _
                   " CASE WHEN Presc.Classe in ('A','C') THEN Presc.Classe ELSE 'A' END as concedibilita, " & _
                   " CASE WHEN LEFT(CAST(Presc.MotPrescr as char),1) = '2' THEN 'TRUE' ELSE 'FALSE' END as patologico, " & _
                   " Indotte.Dottore as suggerimento, " & _
                   " Presc.Prezzo as costoprest, " & _
                   " Presc.Esenzione as codesenzione, " & _
                   " '' as followup, '' as note, " & _
                   " '' as cup," & _
                   "'" & indir.datains & "' as data_ins, " & _
                    " Presc.Time_Update as data_agg, " & _
                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                    " from " & DatabaseMedico & ".dbo.Prescrizioni Presc " & _
                    "LEFT JOIN " & DatabaseMedico & ".dbo.Indotte Indotte ON Presc.Pr = Indotte.Pr " & _
                    " WHERE Presc.tipopresc in ('0','2','3','4','L','O','P') " & _
                    "   AND Presc.Codice = @codiceassistito " & _
                    "   AND Presc.Data >= '" & data_limite_estrazione & "' " & _
                    " UNION " & _
                    " SELECT '' as id_paziente, " & _
                    " 'Pip_' + CAST(Pip.ID as varchar) as id_prescrizione, " & _
                    " '' as codplg, " & _
                    " '' as tipoplg, " & _
                    " CAST(Pip.Autorizzazione as varchar) as codnomcart, " & _
                    " 'P'  as tipoprest, " & _
                    " CAST(Pip.Autorizzazione as varchar) as codnomnaz, " & _
                    " '' as codnomreg, " & _
                    " '' as tiponomen, " & _
                    " Pip.descrizione as descresame, " & _
                    " convert(char(10),Pip.Data,126) as dataprescr, " & _
                    " '' as dataesecuz, " & _
                    " '' as id_patologia, " & _
                    " '' as codicd9prescr, " & _
                    " '' as diagnosi, " & _
                    " '' as tiporicetta, " & _
                    " '' as differibilita, " & _
                    " ISNULL(Pip.Quantita,1) as quantitaesame, " & _
                    " 1 as numesami, " & _
                    " '' as concedibilita, " & _
                    " '' as patologico, " & _
                    " '' as suggerimento, " & _
                    " Pip.Prezzo as costoprest, " & _
                    " '' as codesenzione, " & _
                    " '' as followup," & _
                    " '' as note, " & _
                    " '' as cup," & _
                     "'" & indir.datains & "' as data_ins, " & _
                    " Pip.Time_Update as data_agg, " & _
                    "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                    " from " & DatabaseMedico & ".dbo.TabPip Pip " & _
                         " WHERE Pip.Codice = @codiceassistito " & _
                         " AND Pip.Data >= '" & data_limite_estrazione & "'", objConn)
                ' Binds an empty string when codiceassistito is Nothing, so the parameter always
                ' has a value. The same parameter is used in both halves of the UNION.
                cmdTbPrescrizioni.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                Dim DaTbPrescrizioni As New SqlClient.SqlDataAdapter(cmdTbPrescrizioni)
                ' Fill opens objConn if it is closed and puts back its previous state afterwards.
                DaTbPrescrizioni.Fill(tbPrescrizioni)
            ElseIf TipoInvio = "SCHEDEGI" Then
                ' The connection string points at the catalog "DB" followed by indir.CodiceMedico
                ' on server indir.PathDB. It is used only for the id lookups inside the card loop
                ' and opened just around each lookup.
                Dim PercorsoDB As String
                PercorsoDB = "Data Source=" & indir.PathDB & ";Initial Catalog=DB" & indir.CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<password>"
                Dim objConnMedico As New SqlClient.SqlConnection(PercorsoDB)


                ' Same query as the first branch, except data_agg repeats indir.datains. "AND 1=2"
                ' on both halves makes it return no rows. Running it still gives tbPrescrizioni
                ' every column by name, and the card rows below need those columns, since
                ' assigning to a missing column throws.
                Dim cmdTbPrescrizioni As New SqlClient.SqlCommand("SELECT '' as id_paziente, " & _
                  "'Presc_' + CAST(Presc.Pr as varchar) as id_prescrizione, " & _
                  " '' as codplg, " & _
                  " '' as tipoplg, " & _
                  " Presc.CodPresc as codnomcart, " & _
                  " CASE WHEN Presc.tipopresc in ('0','P') THEN 'L' " & _
                  " ELSE CASE WHEN Presc.tipopresc in ('2','3') THEN 'S' " & _
                  " ELSE CASE WHEN Presc.tipopresc in ('4') THEN 'V' " & _
                  " ELSE CASE WHEN Presc.tipopresc in ('O') THEN 'R' " & _
                  " ELSE 'A' END END END END " & _
                  " as tipoprest, " & _
                  " Presc.CodPresc as codnomnaz, " & _
                  " '' as codnomreg, " & _
                  " '' as tiponomen, " & _
                  " Presc.Descrizione as descresame, " & _
                  " convert(char(10),Presc.Data,126) as dataprescr, " & _
                  " '' as dataesecuz, " & _
                  " '' as id_patologia, " & _
                  " '' as codicd9prescr, " & _
                  " Presc.Diagnosi as diagnosi, " & _
                  " CASE WHEN Presc.Suggerita = 0 THEN 'N' ELSE 'A' END as tiporicetta, " & _
                  " Presc.Urgenza as differibilita, " & _
                  " ISNULL(Presc.Quantità,1) as quantitaesame, " & _
                  " 1 as numesami, " & _
                  " CASE WHEN Presc.Classe in ('A','C') THEN Presc.Classe ELSE 'A' END as concedibilita, " & _
                  " CASE WHEN LEFT(CAST(Presc.MotPrescr as char),1) = '2' THEN 'TRUE' ELSE 'FALSE' END as patologico, " & _
                  " Indotte.Dottore as suggerimento, " & _
                  " Presc.Prezzo as costoprest, " & _
                  " Presc.Esenzione as codesenzione, " & _
                  " '' as followup, '' as note, " & _
                  " '' as cup," & _
                  "'" & indir.datains & "' as data_ins, " & _
                   "'" & indir.datains & "' as data_agg, " & _
                   "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                   " from " & DatabaseMedico & ".dbo.Prescrizioni Presc " & _
                   "LEFT JOIN " & DatabaseMedico & ".dbo.Indotte Indotte ON Presc.Pr = Indotte.Pr " & _
                   " WHERE Presc.tipopresc in ('0','2','3','4','L','O','P') " & _
                   "   AND Presc.Codice = @codiceassistito " & _
                   "   AND Presc.Data >= '" & data_limite_estrazione & "' AND 1=2" & _
                   " UNION " & _
                   " SELECT '' as id_paziente, " & _
                   " 'Pip_' + CAST(Pip.ID as varchar) as id_prescrizione, " & _
                   " '' as codplg, " & _
                   " '' as tipoplg, " & _
                   " CAST(Pip.Autorizzazione as varchar) as codnomcart, " & _
                   " 'P'  as tipoprest, " & _
                   " CAST(Pip.Autorizzazione as varchar) as codnomnaz, " & _
                   " '' as codnomreg, " & _
                   " '' as tiponomen, " & _
                   " Pip.descrizione as descresame, " & _
                   " convert(char(10),Pip.Data,126) as dataprescr, " & _
                   " '' as dataesecuz, " & _
                   " '' as id_patologia, " & _
                   " '' as codicd9prescr, " & _
                   " '' as diagnosi, " & _
                   " '' as tiporicetta, " & _
                   " '' as differibilita, " & _
                   " ISNULL(Pip.Quantita,1) as quantitaesame, " & _
                   " 1 as numesami, " & _
                   " '' as concedibilita, " & _
                   " '' as patologico, " & _
                   " '' as suggerimento, " & _
                   " Pip.Prezzo as costoprest, " & _
                   " '' as codesenzione, " & _
                   " '' as followup," & _
                   " '' as note, " & _
                   " '' as cup," & _
                   "'" & indir.datains & "' as data_ins, " & _
                   "'" & indir.datains & "' as data_agg, " & _
                   "'" & indir.id_usr_agg & "' as id_usr_agg " & _
                   " from " & DatabaseMedico & ".dbo.TabPip Pip " & _
                        " WHERE Pip.Codice = @codiceassistito " & _
                        " AND Pip.Data >= '" & data_limite_estrazione & "' AND 1=2", objConn)
                cmdTbPrescrizioni.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                Dim DaTbPrescrizioni As New SqlClient.SqlDataAdapter(cmdTbPrescrizioni)
                ' After this Fill the table holds zero rows but has the full column set.
                DaTbPrescrizioni.Fill(tbPrescrizioni)

                ' Selezione della ultima SchedeGI pre relase 4.0
                Dim CmdSchedaGI As New SqlClient.SqlCommand("SELECT TOP 1 * FROM SchedeGIDiabete GI WHERE GI.CF =  @codiceassistito and DataCompilazione<'01/01/2015' ORDER BY DATACOMPILAZIONE DESC", objConn)
                CmdSchedaGI.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                Dim DrSchedaGI As SqlClient.SqlDataReader
                ' ExecuteReader, unlike Fill, does not open the connection, so objConn must
                ' already be open here. While the reader is open it holds objConn, so the lookups
                ' in the loop go through objConnMedico.
                DrSchedaGI = CmdSchedaGI.ExecuteReader()
                Try
                ' Each card column checked below holds a date. A non-NULL value adds one synthetic
                ' row using that date as the prescription date, with fixed code, description,
                ' type, cost and exemption "013".
                Do While DrSchedaGI.Read()
                    ' An ECG date adds an exam row (tipoprest "L").
                    If Not IsDBNull(DrSchedaGI("ECG")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        ' The id is "Presc_9" followed by what indir.PrendiCampo returns for the
                        ' expression "MAX(PR)+1" over PRESCRIZIONI with condition "1=1". Each
                        ' later block uses its own offset, +2 through +8, so the rows added from
                        ' one card get different ids. For example, if the lookup gives 120 here,
                        ' the id is "Presc_9120", and 121 for the next block.
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+1", "1=1", objConnMedico)
                        ' Closed right after each lookup so the next block can call Open again.
                        ' Open on a connection that is already open throws.
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "89.52"
                        RowTp("tipoprest") = "L"
                        RowTp("codnomnaz") = "89.52"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "ELETTROCARDIOGRAMMA"
                        ' Copied straight from the card column; this date is the only per-patient
                        ' value in the row.
                        RowTp("dataprescr") = DrSchedaGI("ECG")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        ' Card rows use "0" for tiporicetta, a value the SQL mapping (N or A)
                        ' never produces.
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        ' The cost is a fixed string with a decimal comma, converted to the
                        ' costoprest column type when assigned.
                        RowTp("costoprest") = "11,62"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        ' Rows.Add is needed; NewRow only makes a detached row with the table's
                        ' schema.
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' An OCULARE date adds the fundus exam row, with offset +2 for its id.
                    If Not IsDBNull(DrSchedaGI("OCULARE")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+2", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "95.09.1"
                        RowTp("tipoprest") = "L"
                        RowTp("codnomnaz") = "95.09.1"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "ESAME DEL FUNDUS OCULI"
                        RowTp("dataprescr") = DrSchedaGI("OCULARE")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "7,75"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' An EMOCROMO date adds the blood count exam row, with offset +3.
                    If Not IsDBNull(DrSchedaGI("EMOCROMO")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+3", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "90.62.2"
                        RowTp("tipoprest") = "L"
                        RowTp("codnomnaz") = "90.62.2"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "EMOCROMO:  Hb, GR, GB, HCT, PLT, IND. DERIV., F. L"
                        RowTp("dataprescr") = DrSchedaGI("EMOCROMO")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "3,17"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' From here on the rows are specialist visits (tipoprest "S", code "89.7");
                    ' the DIABETE date uses offset +4.
                    If Not IsDBNull(DrSchedaGI("DIABETE")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+4", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "89.7"
                        ' "S" is the same letter the SQL mapping gives to tipopresc '2' and '3'.
                        RowTp("tipoprest") = "S"
                        RowTp("codnomnaz") = "89.7"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "VISITA DIABETOLOGICA"
                        RowTp("dataprescr") = DrSchedaGI("DIABETE")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "18,59"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' A CARDIOLOGICA date adds a cardiology visit with offset +5. It shares code
                    ' and cost with the other visits, so only the description tells them apart.
                    If Not IsDBNull(DrSchedaGI("CARDIOLOGICA")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+5", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "89.7"
                        RowTp("tipoprest") = "S"
                        RowTp("codnomnaz") = "89.7"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "VISITA CARDIOLOGICA"
                        RowTp("dataprescr") = DrSchedaGI("CARDIOLOGICA")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "18,59"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' An OCULISTICA date adds an eye visit with offset +6.
                    If Not IsDBNull(DrSchedaGI("OCULISTICA")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+6", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "89.7"
                        RowTp("tipoprest") = "S"
                        RowTp("codnomnaz") = "89.7"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "VISITA OCULISTICA"
                        RowTp("dataprescr") = DrSchedaGI("OCULISTICA")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "18,59"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' A NEFROLOGICA date adds a kidney visit with offset +7.
                    If Not IsDBNull(DrSchedaGI("NEFROLOGICA")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+7", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "89.7"
                        RowTp("tipoprest") = "S"
                        RowTp("codnomnaz") = "89.7"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "VISITA NEFROLOGICA"
                        RowTp("dataprescr") = DrSchedaGI("NEFROLOGICA")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "18,59"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If
                    ' A NEUROLOGICA date adds a neurology visit with offset +8, the last of the
                    ' eight card columns checked.
                    If Not IsDBNull(DrSchedaGI("NEUROLOGICA")) Then
                        Dim RowTp As DataRow
                        RowTp = tbPrescrizioni.NewRow
                        RowTp("id_paziente") = ""
                        objConnMedico.Open()
                        RowTp("id_prescrizione") = "Presc_9" & indir.PrendiCampo("PRESCRIZIONI", "MAX(PR)+8", "1=1", objConnMedico)
                        objConnMedico.Close()
                        RowTp("codplg") = ""
                        RowTp("tipoplg") = ""
                        RowTp("codnomcart") = "89.7"
                        RowTp("tipoprest") = "S"
                        RowTp("codnomnaz") = "89.7"
                        RowTp("codnomreg") = ""
                        RowTp("tiponomen") = ""
                        RowTp("descresame") = "VISITA NEUROLOGICA"
                        RowTp("dataprescr") = DrSchedaGI("NEUROLOGICA")
                        RowTp("dataesecuz") = ""
                        RowTp("id_patologia") = ""
                        RowTp("codicd9prescr") = ""
                        RowTp("diagnosi") = ""
                        RowTp("tiporicetta") = "0"
                        RowTp("differibilita") = ""
                        RowTp("quantitaesame") = "1"
                        RowTp("numesami") = "1"
                        RowTp("concedibilita") = "A"
                        RowTp("patologico") = "FALSE"
                        RowTp("suggerimento") = ""
                        RowTp("costoprest") = "18,59"
                        RowTp("codesenzione") = "013"
                        RowTp("followup") = ""
                        RowTp("note") = ""
                        RowTp("data_ins") = indir.datains
                        RowTp("data_agg") = indir.datains
                        RowTp("id_usr_agg") = indir.id_usr_agg
                        tbPrescrizioni.Rows.Add(RowTp)
                    End If

                Loop
                Finally
                ' Runs even if building a row throws. The reader is closed first so objConn is
                ' free again. objConnMedico is closed in case a lookup failed between its Open and
                ' Close; Close on a closed connection does nothing.
                DrSchedaGI.Close()
                objConnMedico.Close()
                End Try
                ' Clears both references once the Finally has closed them.
                objConnMedico = Nothing
                DrSchedaGI = Nothing
            End If
            ' L'estrazione delle prescrizioni nel contesto dell'invio delle schedeGI non va fatta 
            ' correttamente, quindi viene disattivata, cioe' la estrazione viene fatta in contrasto 
            ' con la specifica e quindi non viene fatta.
                Dim drTemp As DataRow
                ' Runs for all send types on whatever rows are present. For SCHEDEGI, card rows
                ' have an empty diagnosi, so only query rows, of which there are none, would be
                ' enriched.
                For Each drTemp In tbPrescrizioni.Rows
                    ' A DBNull diagnosi gives "" from ToString and is skipped, as are Pip rows
                    ' whose diagnosi the query sets to ''.
                    If Not drTemp("diagnosi") Is Nothing AndAlso Not drTemp("diagnosi").ToString() = "" Then
                        Dim dtProblemi As DataTable = Nothing

                        ' Matches the diagnosis text against the Diagnosi table in the datibase
                        ' database, then finds this patient's problems whose IdPat equals that
                        ' diagnosis code. MIN picks one problem id and one ICD code when several
                        ' match. Both MINs are taken separately, so they can come from different
                        ' problem rows.
                        Dim cmdProblemi As New SqlClient.SqlCommand("select MIN(Problemi.Pr) as id_problema, " & _
                             " MIN(Problemi.IDPAT) as cod_icd " & _
                             " FROM " & DatabaseMedico & ".dbo.Problemi Problemi, " & _
                             " datibase.dbo.Diagnosi Diagnosi " & _
                             " WHERE Problemi.IdPat = Diagnosi.codice " & _
                             " and Diagnosi.Diagnosi = @patologia " & _
                             " and Problemi.ID = @codiceassistito", objConn)
                        ' The diagnosis text is matched exactly as stored in the prescription.
                        cmdProblemi.Parameters.AddWithValue("@patologia", drTemp("diagnosi").ToString())
                        cmdProblemi.Parameters.AddWithValue("@codiceassistito", If(codiceassistito, ""))
                        dtProblemi = New DataTable
                        Dim daProblemi As New SqlClient.SqlDataAdapter(cmdProblemi)
                        ' An aggregate with no GROUP BY always returns one row. When nothing
                        ' matches, both columns are DBNull.
                        daProblemi.Fill(dtProblemi)


                        ' DBNull.ToString gives "", so an unmatched diagnosis leaves id_patologia
                        ' at its previous value.
                        If dtProblemi.Rows.Count > 0 AndAlso Not dtProblemi.Rows(0)(0) Is Nothing AndAlso Not dtProblemi.Rows(0)(0).ToString() = "" Then
                            drTemp("id_patologia") = dtProblemi.Rows(0)(0).ToString()
                        End If

                        If dtProblemi.Rows.Count > 0 AndAlso Not dtProblemi.Rows(0)(1) Is Nothing AndAlso Not dtProblemi.Rows(0)(1).ToString() = "" Then
                            ' The raw ICD code goes through pulisciICDIX before it is stored.
                            drTemp("codicd9prescr") = pulisciICDIX(dtProblemi.Rows(0)(1).ToString())
                        End If
                    End If
                Next
                        ' Set only once everything above has succeeded; the Catch path returns
                        ' Nothing instead of a named table.
                        tbPrescrizioni.TableName = "prescrizione"
        Catch
            ' Any failure in either branch or in the enrichment shows Err.Description in a message
            ' box, which blocks until closed.
            MsgBox("Tebella Prescrizioni:" & Err.Description)
            ' Dropping the partly filled table tells callers the extraction failed, so they must
            ' check for Nothing.
            tbPrescrizioni = Nothing
        End Try

        ' On success, the table holds the query rows or the card rows, with ICD data added where a
        ' diagnosis matched.
        Return tbPrescrizioni

    End Function
End Module
