Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports AggiornamentoDordalix.it.bralalio.di.air
Imports AggiornamentoDordalix.it.bralalio.di.airRelevation

''' <summary>
''' Holds the shared state and the routines that read diabetic-patient cards from the practice SQL
''' Server database and send them to two web services. LoginArsan loads the credentials and
''' PrendiToken obtains the token. RecuperoIDPaziente writes the patient's registry data to get a
''' citizenId, and SchedeGIRevisione then sends that patient's card for the revision in gRevisione.
''' Module-level fields carry the token, revision, year and service proxies between these calls, so
''' they must run in that order.
''' </summary>
Module Arsan
    '*********************************************************************
    '   Invio Schede Diabetiche Arsan (Ministero Salute)
    '*********************************************************************
    Public gCodIdentificativo As String
    ''' <summary>
    ''' Loaded by LoginArsan and sent as the password in the token request.
    ''' </summary>
    Public gPassword As String
    ''' <summary>
    ''' Revision checkpoint. It picks the card row (Revisione column), the card object type and the
    ''' service method. The handled values are 0, 3, 6, 9 and 12; any other value sends nothing.
    ''' </summary>
    Public gRevisione As Integer
    ''' <summary>
    ''' Year filter for SchedeGIDiabete rows (Anno column). It is independent of relevationYear,
    ''' which is the value the write calls receive.
    ''' </summary>
    Public gAnno As Integer

    ''' <summary>
    ''' Copied into the authentication request by PrendiToken, together with role.
    ''' </summary>
    Public clientSecret As String = "YOUR_CLIENT_SECRET"
    Public role As String = "M"

    ''' <summary>
    ''' Filled by PrendiToken and copied into a fresh authorizationToken before every service write;
    ''' it stays empty until a token request succeeds.
    ''' </summary>
    Public token As String
    ''' <summary>
    ''' Set to True only through SetAuthTokenStatus, after a successful token request.
    ''' RecuperoIDPaziente re-applies the current value to refresh the buttons.
    ''' </summary>
    Public tokenStatus As Boolean = False
    ''' <summary>
    ''' Running number prefixed to each entry in the error file. It lives for the whole process and
    ''' is not reset in this module.
    ''' </summary>
    Public conteggioErrori As Integer = 0

    ''' <summary>
    ''' Proxy used for the token and registry writes. It must be assigned before PrendiToken or
    ''' RecuperoIDPaziente run, because this module only calls it.
    ''' </summary>
    Public patientDataWS As PatientDataService
    ''' <summary>
    ''' Proxy for the card writes in InviaSchedeGI; it must likewise be assigned before any card is
    ''' sent.
    ''' </summary>
    Public relevationServiceWS As it.bralalio.di.airRelevation.RelevationService
    ''' <summary>
    ''' Year argument passed to every card write, separate from gAnno.
    ''' </summary>
    Public relevationYear As Integer

    ''' <summary>
    ''' Returns the MD5 digest of the ASCII bytes of input as 32 lowercase hex characters. ASCII
    ''' encoding turns each non-ASCII character into '?' before hashing, so strings that differ only
    ''' in such characters give the same hash.
    ''' </summary>
    Public Function CalculateMD5Hash(ByVal input As String) As String
        ' step 1, calculate MD5 hash from input
        Dim md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
        Dim inputBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(input)
        Dim hash As Byte() = md5.ComputeHash(inputBytes)

        ' step 2, convert byte array to hex string
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To hash.Length - 1
            ' "x2" pads each byte to two lowercase digits, e.g. byte 10 becomes "0a" rather than
            ' "a", which keeps the length fixed at 32.
            sb.Append(hash(i).ToString("x2"))
        Next
        Return sb.ToString()
    End Function

    'Riempimento lista pazienti per relazioni 
    Public Sub ElencoIDPazientiArsan(ByVal Dati As DataTable, ByVal objConn As SqlClient.SqlConnection)


    End Sub

    ''' <summary>
    ''' Creates the card object for the current revision and delegates the read-and-send to
    ''' InviaSchedeGI. Revisions 3 and 9 share quarterRelevation and differ only in the service
    ''' method InviaSchedeGI picks. For any other gRevisione no case matches, and the function
    ''' returns False without touching the database.
    ''' </summary>
    Public Function SchedeGIRevisione(ByVal IDPaziente As String, ByVal CodiceFiscale As String, ByVal objConn As SqlClient.SqlConnection) As Boolean

        Select Case gRevisione
            Case 0
                Dim relevation As New startupRelevation

                Return InviaSchedeGI(IDPaziente, relevation, CodiceFiscale, objConn)

            Case 3
                Dim relevation As New quarterRelevation

                Return InviaSchedeGI(IDPaziente, relevation, CodiceFiscale, objConn)

            Case 6
                Dim relevation As New semestralRelevation

                Return InviaSchedeGI(IDPaziente, relevation, CodiceFiscale, objConn)

            Case 9
                Dim relevation As New quarterRelevation

                Return InviaSchedeGI(IDPaziente, relevation, CodiceFiscale, objConn)

            Case 12
                Dim relevation As New yearlyRelevation

                Return InviaSchedeGI(IDPaziente, relevation, CodiceFiscale, objConn)

        End Select

    End Function

    'Invio Schede GI
    Public Function InviaSchedeGI(ByVal IDPaziente As String, ByVal relevation As Object, ByVal CodiceFiscale As String, ByVal objConn As SqlClient.SqlConnection) As Boolean
        Dim rs As SqlClient.SqlDataReader
        ' TOP 1 plus a non-empty DATACOMPILAZIONE means only one compiled card is read for this
        ' fiscal code, revision and year. Revision and year are concatenated as integers, while
        ' the fiscal code goes in as a parameter.
        Dim objCmd As New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & NetMedica.DatabaseMedico & ".DBO.SchedeGIDiabete WHERE CF=@CF and Revisione = " & gRevisione & " and Anno = " & gAnno & _
                                               " and DATACOMPILAZIONE <>''", objConn)
        objCmd.Parameters.AddWithValue("@CF", If(CodiceFiscale, ""))
        Dim isok As Boolean

        ' The reader is opened outside the Try. The Finally below closes it even if a conversion
        ' in the loop throws; that exception then reaches the caller before anything is sent.
        rs = objCmd.ExecuteReader

        Try
        ' Because of TOP 1 this runs at most once. With no matching row, the object is sent
        ' exactly as SchedeGIRevisione created it, with no citizenId or measurements.
        Do While rs.Read

            ' relevation is typed Object, so these members are resolved at run time. A property
            ' missing on the concrete card type fails only when its line executes.
            relevation.citizenId = IDPaziente
            relevation.antropometricData = New antropometricData()

            'Misura BMI
            If Not IsDBNull(rs("bmi")) Then
                ' Empty strings are skipped as well as NULL, and CInt rounds the stored value to a
                ' whole number.
                If rs("bmi") <> "" Then
                    relevation.antropometricData.bmi = CInt(rs("bmi"))
                    ' Every measurement date on this card is the card's DataCompilazione, not a
                    ' per-exam date.
                    relevation.antropometricData.bmi_date = rs("DataCompilazione")
                End If
            End If

            'Altezza
            If Not IsDBNull(rs("altezza")) Then
                ' Height is sent without a date field, and so is weight below.
                relevation.antropometricData.height = CInt(rs("altezza"))
            End If

            'Circ. Addome
            If Not IsDBNull(rs("CircAdd")) Then
                If rs("CircAdd") <> "" Then
                    relevation.antropometricData.waistcircumference = CInt(rs("CircAdd"))
                    relevation.antropometricData.waistcircumference_date = rs("DataCompilazione")
                End If
            End If

            'Peso
            If Not IsDBNull(rs("Peso")) Then
                relevation.antropometricData.weight = CInt(rs("Peso"))
            End If

            ' For the education flags only presence matters: any non-NULL value, even an empty
            ' string or 0, sets the flag to True, while NULL leaves the default.
            relevation.educativeReinforcement = New educativeReinforcement()

            'Cura del Piede
            If Not IsDBNull(rs("PrevenzionePiede")) Then
                relevation.educativeReinforcement.footPrevention = True
            End If

            'Alimentazione
            If Not IsDBNull(rs("Alimentazione")) Then
                relevation.educativeReinforcement.nutrition = True
            End If

            'AutoControllo
            If Not IsDBNull(rs("Autocontrollo")) Then
                relevation.educativeReinforcement.selfMonitoring = True
            End If

            'AttivitaMotoria
            If Not IsDBNull(rs("AttivitaMotoria")) Then
                relevation.educativeReinforcement.sport = True
            End If

            'Pressione
            If Not IsDBNull(rs("Pmax")) Then
                ' Pressure is sent only when positive, so 0 counts as not recorded.
                If rs("Pmax") > 0 Then
                    relevation.bloodPressureMax = CInt(rs("Pmax"))
                    relevation.bloodPressureMax_date = rs("DataCompilazione")
                End If
            End If

            'PressioneMin
            If Not IsDBNull(rs("Pmin")) Then
                If rs("Pmin") > 0 Then
                    relevation.bloodPressureMin = CInt(rs("Pmin"))
                    relevation.bloodPressureMin_date = rs("DataCompilazione")
                End If
            End If

            If Not IsDBNull(rs("AutocontrolloGlicemico")) Then
                relevation.glicemicSelfMonitoring = True
            End If

            ' Revisions 0 and 12 send the full exam set and revision 6 adds only foot inspection
            ' and the HB value. Revisions 3 and 9 send just the common fields filled above.
            Select Case gRevisione
                Case 0, 12
                    'Ispezione piede
                    If Not IsDBNull(rs("IspezionePiede")) Then
                        relevation.footInspection = True
                    End If

                    'A15
                    If Not IsDBNull(rs("HB")) Then
                        If rs("HB") > 0 Then
                            ' This value keeps its decimals through CDbl, while the other lab
                            ' values here are rounded by CInt.
                            relevation.hbA1c = CDbl(rs("HB"))
                            relevation.hbA1c_date = rs("DataCompilazione")
                        End If
                    End If

                    'GPT
                    If Not IsDBNull(rs("ALT")) Then
                        If rs("ALT") <> "" Then
                            relevation.ALT = CInt(rs("ALT"))
                        End If
                    End If

                    'GOT
                    If Not IsDBNull(rs("AST")) Then
                        If rs("AST") <> "" Then
                            relevation.AST = CInt(rs("AST"))
                        End If
                    End If

                    ' These locals receive the ByRef outputs of GetRischioVal and are passed on to
                    ' GetRischioIndiv. Any output it does not assign keeps its default (0, False
                    ' or Nothing).
                    Dim Pressione As Integer
                    Dim Fumo As Boolean
                    Dim colest As Integer
                    Dim datapress As String
                    Dim datacol As String
                    Dim DIABETE As Boolean
                    Dim ColHDL As Integer
                    Dim DataColHDL As String
                    Dim trattato As Boolean

                    'Rischio Cardiovascolare
                    GetRischioVal(CodiceFiscale, Pressione, Fumo, colest, datapress, datacol, DIABETE, ColHDL, DataColHDL, trattato)
                    Dim CVRisk As Double
                    ' The risk is rounded to two decimals through a formatted string and converted
                    ' back to Double. For example, 0.0659 becomes "0.07", then 0.07, and the next
                    ' line sends it as about 7, dated today rather than with the card date.
                    CVRisk = Format(GetRischioIndiv(CodiceFiscale, Pressione, Fumo, colest, DIABETE, ColHDL, trattato), "0.00")

                    relevation.CVRiskCalculation = CVRisk * 100
                    relevation.CVRiskCalculation_date = Date.Today

                    'Cardiovascolare
                    If Not IsDBNull(rs("CARDIOLOGICA")) Then
                        relevation.cardiologicVisit = True
                    End If

                    'LDL
                    If Not IsDBNull(rs("LDL")) Then
                        If rs("LDL") > 0 Then
                            relevation.colesteroloLDL = CInt(rs("LDL"))
                            relevation.colesteroloLDL_date = rs("DataCompilazione")
                        End If
                    End If

                    'ColTotale
                    If Not IsDBNull(rs("ColTotale")) Then
                        If rs("ColTotale") <> "" Then
                            relevation.colesteroloTot = CInt(rs("ColTotale"))
                            relevation.colesteroloTot_date = rs("DataCompilazione")
                        End If
                    End If

                    'Creatininemia
                    If Not IsDBNull(rs("Creatininemia")) Then
                        If rs("Creatininemia") <> "" Then
                            relevation.creatinemia = CInt(rs("Creatininemia"))
                            relevation.creatinemia_date = rs("DataCompilazione")
                        End If
                    End If

                    'Diabetologica
                    If Not IsDBNull(rs("DIABETE")) Then
                        relevation.diabetologicVisit = True
                    End If

                    'E.C.G.
                    If Not IsDBNull(rs("ECG")) Then
                        relevation.ECG = True
                    End If

                    'Fundus Oculare
                    If Not IsDBNull(rs("OCULARE")) Then
                        relevation.fundus = True
                    End If

                    'EMOCROMO
                    If Not IsDBNull(rs("EMOCROMO")) Then
                        ' Only a date is set for the blood count; no value is sent.
                        relevation.emocromopFp_date = rs("DataCompilazione")
                    End If

                    'GGT
                    If Not IsDBNull(rs("GGT")) Then
                        If rs("GGT") <> "" Then
                            relevation.GGT = CInt(rs("GGT"))
                        End If
                    End If

                    'Albuminuria + NonAltro
                    If Not IsDBNull(rs("Albuminuria")) Then
                        If rs("Albuminuria") <> "" Then
                            relevation.microalbuminuria = CInt(rs("Albuminuria"))
                            relevation.microalbuminuria_date = rs("DataCompilazione")

                        End If
                    End If

                    'Nefrologica
                    If Not IsDBNull(rs("NEFROLOGICA")) Then
                        relevation.nephrologicVisit = True
                    End If

                    'Neurologica
                    If Not IsDBNull(rs("NEUROLOGICA")) Then
                        relevation.neurologicVisit = True
                    End If

                    'Oculistica
                    If Not IsDBNull(rs("OCULISTICA")) Then
                        relevation.oculisticVisit = True
                    End If

                    'Trigliceridi
                    If Not IsDBNull(rs("Trigliceridi")) Then
                        If rs("Trigliceridi") <> "" Then
                            relevation.trigliceridi = CInt(rs("Trigliceridi"))
                            relevation.trigliceridi_date = rs("DataCompilazione")
                        End If
                    End If

                    'Uricemia
                    If Not IsDBNull(rs("Uricemia")) Then
                        If rs("Uricemia") <> "" Then
                            relevation.uricemia = CInt(rs("Uricemia"))
                        End If
                    End If

                Case 6
                    'Ispezione piede
                    If Not IsDBNull(rs("IspezionePiede")) Then
                        relevation.footInspection = True
                    End If

                    'A15
                    If Not IsDBNull(rs("HB")) Then
                        If rs("HB") > 0 Then
                            relevation.hbA1c = CDbl(rs("HB"))
                            relevation.hbA1c_date = rs("DataCompilazione")
                        End If
                    End If

            End Select

        Loop
        Finally
            rs.Close()
        End Try

        'Invio Scheda
        Dim authToken As New it.bralalio.di.airRelevation.authorizationToken()
        authToken.token = token

        Try

            ' Revision picks the write method: 0 start-up, 3 first quarter, 6 semestral, 9 third
            ' quarter, 12 yearly. Each call receives the identifier, the card and relevationYear.
            Select Case gRevisione
                Case 0
                    isok = relevationServiceWS.doWriteStartUpPatientData(authToken, gCodIdentificativo, relevation, relevationYear)


                Case 3
                    isok = relevationServiceWS.doWriteQuarter1PatientData(authToken, gCodIdentificativo, relevation, relevationYear)

                Case 6
                    isok = relevationServiceWS.doWriteSemestralPatientData(authToken, gCodIdentificativo, relevation, relevationYear)

                Case 9
                    isok = relevationServiceWS.doWriteQuarter3PatientData(authToken, gCodIdentificativo, relevation, relevationYear)

                Case 12
                    isok = relevationServiceWS.doWriteYearlyPatientData(authToken, gCodIdentificativo, relevation, relevationYear)
            End Select


        Catch ex As Exception
            ' Service failures are logged to the error file with the fiscal code. isok keeps its
            ' default False, so the caller sees the send as failed.
            ScriviFileErroriInvio(ex.ToString, CodiceFiscale)
        End Try

        rs.Close()
        rs = Nothing

        ' True only when the service call itself returned True.
        Return isok

    End Function

    ''' <summary>
    ''' Computes cardiovascular risk as a probability between 0 and 1. It reads age and sex here and
    ''' combines them with the values collected by GetRischioVal in a sex-specific linear score,
    ''' then applies 1 - incBeta ^ exp(score).
    ''' </summary>
    Public Function GetRischioIndiv(ByVal codpaz As String, ByVal Pressione As Integer, ByVal Fumo As Boolean, ByVal colest As Integer, _
                     ByVal DIABETE As Boolean, ByVal hdl As Integer, ByVal trattato As Boolean) As Double

        Dim eta As Integer '740.14.1
        Dim Sesso As String
        Dim a, b, c, d, f, g, h, mediabeta, incBeta, cost As Double
        Dim Stringa As String

        Stringa = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=YOUR_DB_PASSWORD;Connection Timeout=600"
        Dim CnAzione As New SqlClient.SqlConnection(Stringa)

        ' Open runs before the Try, so a failed open throws to the caller; the Finally closes the
        ' connection after the two lookups.
        CnAzione.Open()
        Try

        ' Age and sex come from the patient registry row keyed by codice, with single quotes
        ' doubled in the literal filter.
        eta = PrendiCampo(DatabaseMedico & ".DBO.[Anagrafica Pazienti]", "[Età]", "codice='" & Replace(codpaz, "'", "''") & "'", CnAzione)
        Sesso = PrendiCampo(DatabaseMedico & ".DBO.[Anagrafica Pazienti]", "[Sesso]", "codice='" & Replace(codpaz, "'", "''") & "'", CnAzione)

        Finally
        CnAzione.Close()
        End Try

        ' Only "M" selects the male coefficients. Any other value, including an empty one for a
        ' patient not found, uses the female set.
        If Sesso = "M" Then
            a = 0.076
            b = 0.013
            c = 0.006
            d = -0.013
            f = 0.508
            g = 0.462
            h = 0.49
            mediabeta = 6.583
            incBeta = 0.953
        Else
            a = 0.079
            b = 0.016
            c = 0.003
            d = -0.015
            f = 0.773
            g = 0.339
            h = 0.59
            mediabeta = 6.016
            incBeta = 0.989
        End If

        ' Worked example for a man aged 60, pressure 140, total cholesterol 200, HDL 50, with no
        ' smoking, no diabetes and not treated: 4.56 + 1.82 + 1.2 - 0.65 = 6.93, and subtracting
        ' 6.583 gives a cost of 0.347.
        cost = a * eta + b * Pressione + c * colest + d * hdl + f * IIf(Fumo, 1, 0) + g * IIf(DIABETE, 1, 0) + h * IIf(trattato, 1, 0) - mediabeta

        ' Continuing the example, exp(0.347) is about 1.415 and 0.953 raised to that is about
        ' 0.934, so the risk is about 0.066. A higher score raises the exponent and therefore the
        ' risk.
        Return 1 - incBeta ^ Math.Exp(cost)
    End Function

    'Rischio Cardiovascolare
    Public Function GetRischioVal(ByVal codpaz As String, ByRef Pressione As Integer, ByRef Fumo As Boolean, ByRef colest As Integer, ByRef datapress As String, ByRef datacol As String, _
                                    ByRef DIABETE As Boolean, ByRef ColHDL As Integer, ByRef DataColHDL As String, ByRef trattato As Boolean) As Integer

        ' Fills the ByRef outputs with the latest pressure and smoking flag, the latest two
        ' cholesterol results with their dates, and whether a current Ticket row exists. Each
        ' lookup reopens the same connection and closes it afterwards, and the Finally closes it
        ' if any lookup throws.
        Dim CnAzione As SqlClient.SqlConnection    'Connessione principale
        Dim RsCardHDL, rsCard, rsCardCol, rsCardDiab As SqlClient.SqlDataReader
        Dim cmdCardPress, cmdCardcol, cmdCardHDL, cmdCardDiab As SqlClient.SqlCommand
        Dim Stringa As String

        ' Same connection string as GetRischioIndiv, targeting the database named DB followed by
        ' CodiceMedico.
        Stringa = "Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=YOUR_DB_PASSWORD;Connection Timeout=600"
        CnAzione = New SqlClient.SqlConnection(Stringa)
        Try
        CnAzione.Open()

        'Rischio Cardiovascolare
        cmdCardPress = New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & DatabaseMedico & ".DBO.Pressione WHERE Codice=@Codice ORDER BY Data DESC", CnAzione)
        cmdCardPress.Parameters.AddWithValue("@Codice", If(codpaz, ""))
        ' Takes the newest pressure row by Data. Smoking is read from that same row, so it
        ' reflects only the latest pressure entry.
        rsCard = cmdCardPress.ExecuteReader

        ' With no pressure row, pressure and smoking reset to 0 and False and the date becomes
        ' "N/A".
        If rsCard.HasRows = False Then
            Pressione = 0
            Fumo = False
            datapress = "N/A"
        Else
            Do While rsCard.Read
                If Not IsDBNull(rsCard("Pmax")) And rsCard("Pmax") <> "" Then
                    Pressione = rsCard("Pmax")
                Else
                    Pressione = 0
                End If

                If Not IsDBNull(rsCard("fumo")) Then
                    Fumo = rsCard("fumo")
                Else
                    Fumo = False
                End If

                If Not IsDBNull(rsCard("data")) Then
                    datapress = rsCard("data")
                Else
                    datapress = "N/A"
                End If
            Loop
        End If

        rsCard.Close()
        rsCard = Nothing
        ' Each reader is closed before the connection is reused, since a SqlConnection normally
        ' allows only one open reader at a time.
        CnAzione.Close()

        'Ricerca Valore Colesterolo Tot

        CnAzione.Open()
        ' The fixed exam code plus the newest DataEff select the single most recent result; risnum
        ' holds its numeric value.
        cmdCardcol = New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & DatabaseMedico & ".DBO.EsitiEsamiLab WHERE CodicePaz=@Codice  AND CodiceEsame='90.14.3' ORDER BY DataEff DESC", CnAzione)
        cmdCardcol.Parameters.AddWithValue("@Codice", If(codpaz, ""))
        rsCardCol = cmdCardcol.ExecuteReader

        If rsCardCol.HasRows = False Then
            colest = 0
            datacol = "N/A"
        Else
            Do While rsCardCol.Read
                If Not IsDBNull(rsCardCol("risnum")) Then
                    ' Assigning risnum to an Integer rounds it, e.g. 187.6 becomes 188.
                    colest = rsCardCol("risnum")
                Else
                    colest = 0
                End If

                If Not IsDBNull(rsCardCol("dataeff")) Then
                    datacol = rsCardCol("dataeff")
                Else
                    datacol = "N/A"
                End If

            Loop
        End If

        rsCardCol.Close()
        rsCardCol = Nothing
        CnAzione.Close()

        'Ricerca Valore Colesterolo HDL

        CnAzione.Open()
        ' Same lookup as above with the other exam code, labelled HDL.
        cmdCardHDL = New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & DatabaseMedico & ".DBO.EsitiEsamiLab WHERE CodicePaz=@Codice  AND CodiceEsame='90.14.1' ORDER BY DataEff DESC", CnAzione)
        cmdCardHDL.Parameters.AddWithValue("@Codice", If(codpaz, ""))
        RsCardHDL = cmdCardHDL.ExecuteReader

        If RsCardHDL.HasRows = False Then
            ColHDL = 0
            DataColHDL = "N/A"
        Else
            Do While RsCardHDL.Read
                If Not IsDBNull(RsCardHDL("risnum")) Then
                    ColHDL = RsCardHDL("risnum")
                Else
                    ColHDL = 0
                End If

                If Not IsDBNull(RsCardHDL("dataeff")) Then
                    DataColHDL = RsCardHDL("dataeff")
                Else
                    DataColHDL = "N/A"
                End If

            Loop
        End If

        RsCardHDL.Close()
        RsCardHDL = Nothing
        CnAzione.Close()

        'Ricerca Diabetici
        CnAzione.Open()
        ' Today's date is embedded as yyyyMMdd, which SQL Server reads the same under any language
        ' setting. Rows with no Scadenza count as still valid, and Codese must start with the
        ' fixed three-character prefix.
        cmdCardDiab = New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & DatabaseMedico & ".DBO.Ticket WHERE Codice=@Codice  AND (Scadenza >= CONVERT(SMALLDATETIME,'" & Format(Today.Date, "yyyyMMdd") & "') OR Scadenza Is Null) AND left(Codese,3)='013'", CnAzione)
        cmdCardDiab.Parameters.AddWithValue("@Codice", If(codpaz, ""))
        rsCardDiab = cmdCardDiab.ExecuteReader

        ' Only the presence of a row matters: any match sets DIABETE to True.
        If rsCardDiab.HasRows = False Then
            DIABETE = False
        Else
            DIABETE = True
        End If

        rsCardDiab.Close()
        rsCardDiab = Nothing
        Finally
        ' Close on an already closed SqlConnection does nothing, so this covers both a normal exit
        ' and an exception in any of the four lookups.
        CnAzione.Close()
        End Try

        CnAzione = Nothing


    End Function


    'Anamnesi patologica remota
    Public Sub ComplicanzePaziente(ByVal CodiceFiscale As String, ByVal objConn As SqlClient.SqlConnection)

    End Sub

    'Anamnesi Iniziale
    Public Sub AnamnesiPaziente(ByVal CodiceFiscale As String, ByVal objConn As SqlClient.SqlConnection)

    End Sub

    ''' <summary>
    ''' Appends one numbered entry with the patient code and error text to ErroreArsan.ini in the
    ''' application folder, creating the file on first use. Each entry ends with WriteLine's newline
    ''' plus two vbCrLf, which leaves blank lines between entries.
    ''' </summary>
    Public Sub ScriviFileErroriInvio(ByVal Errore As String, ByVal CodicePaz As String)
        ' Incremented before writing, so the first entry of a run is numbered 1.
        conteggioErrori += 1

        If Not File.Exists(My.Application.Info.DirectoryPath & "\ErroreArsan.ini") Then
            Using sw As StreamWriter = File.CreateText(My.Application.Info.DirectoryPath & "\ErroreArsan.ini")
                sw.WriteLine(conteggioErrori & ". " & CodicePaz & " Errore: " & Errore & vbCrLf & vbCrLf)
                sw.Close()
            End Using
        Else
            Using sw As StreamWriter = File.AppendText(My.Application.Info.DirectoryPath & "\ErroreArsan.ini")
                sw.WriteLine(conteggioErrori & ". " & CodicePaz & " Errore: " & Errore & vbCrLf & vbCrLf)
                sw.Close()
            End Using
        End If
    End Sub

    'Set Token Status
    Public Sub SetAuthTokenStatus(ByVal status As Boolean)
        ' Stores the flag and then calls ChangeButtonStatus, so controls that depend on
        ' authentication can follow it.
        tokenStatus = status

        ChangeButtonStatus()
    End Sub

    'Login Arsan
    Public Sub LoginArsan(ByVal Connessione As SqlClient.SqlConnection)
        ' Credentials come from datibase.dbo.impostazioni, keyed by the doctor code. The
        ' upper-cased user is also the identifier passed to every service call, so this must run
        ' before PrendiToken.
        gCodIdentificativo = PrendiCampo("datibase.dbo.impostazioni", "valore", "chiave='UserArsan' and codmed='" & Replace(CodiceMedico, "'", "''") & "'", Connessione).ToUpper
        gPassword = PrendiCampo("datibase.dbo.impostazioni", "valore", "chiave='PassArsan' and codmed='" & Replace(CodiceMedico, "'", "''") & "'", Connessione)
    End Sub

    'Scarica il Token
    Public Sub PrendiToken()
        ' The credential values come from LoginArsan, together with the module's clientSecret and
        ' role.
        Dim Autorizzazione As New it.bralalio.di.air.authenticationToken()

        Autorizzazione.username = gCodIdentificativo
        Autorizzazione.password = gPassword

        Autorizzazione.clientSecret = clientSecret
        Autorizzazione.role = role

        Try
            ' On success the token is stored and the status set to True. On failure the error is
            ' shown, and both token and tokenStatus keep their previous values.
            token = patientDataWS.getAuthorizationToken(gCodIdentificativo, Autorizzazione).token
            SetAuthTokenStatus(True)
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    'Cambia Stato ai bottoni che hanno bisogno dell'autenticazione
    Public Sub ChangeButtonStatus()

    End Sub


    'Invio Anagrafica
    Public Function RecuperoIDPaziente(ByVal CodiceFiscale As String, ByVal objConn As SqlClient.SqlConnection) As String
        ' Reads the patient's registry row and writes it to the patient service to obtain a
        ' citizenId. When both month and year are recorded, it then sends the enrollment and
        ' disenrollment dates. It returns the citizenId, or Nothing when the write fails or
        ' throws.
        Dim rs As SqlClient.SqlDataReader
        ' Both Codice and CF must equal the fiscal code, and rows whose tipologia is CAN or PRV
        ' are excluded.
        Dim objCmd As New SqlClient.SqlCommand("SELECT TOP 1 * FROM " & NetMedica.DatabaseMedico & ".DBO.[Anagrafica Pazienti] WHERE tipologia<>'CAN' and tipologia<>'PRV' and Codice=@CF and CF=@CF", objConn)
        objCmd.Parameters.AddWithValue("@CF", If(CodiceFiscale, ""))

        Dim NuovoPaziente As New patientAnagraficData
        Dim result As patientAnagraficDataResult
        Dim citizenId As String

        rs = objCmd.ExecuteReader

        ' At most one row is read. If none matches, an object with no fields set is still sent.
        Do While rs.Read


            If Not IsDBNull(rs("Nome")) Then
                NuovoPaziente.name = rs("Nome")
            End If

            If Not IsDBNull(rs("Cognome")) Then
                NuovoPaziente.surname = rs("Cognome")
            End If

            If Not IsDBNull(rs("CF")) Then
                NuovoPaziente.patientCodFisc = rs("CF")
            End If

            ' ASLa is used only when it is non-NULL and numeric; otherwise ASL is used, even if it
            ' is NULL.
            If Not IsDBNull(rs("ASLa")) And IsNumeric(rs("ASLa")) Then
                NuovoPaziente.asl = rs("ASLa")
            Else
                NuovoPaziente.asl = rs("ASL")
            End If

            If Not IsDBNull(rs("Datanascita")) Then
                NuovoPaziente.birthdate = rs("Datanascita")
            End If

            ' Residenza holds a code that is looked up by CodiceISTAT in datibase.dbo.[Codice
            ' Fiscale] on a separate connection, and the Comune found there is sent as the city.
            If Not IsDBNull(rs("Residenza")) Then
                Dim ConnessioneDB As New SqlClient.SqlConnection("Data Source=" & PathDB & ";Initial Catalog=datibase;Persist Security Info=True;User ID=sa;Password=YOUR_DB_PASSWORD;Connection Timeout=600")
                ConnessioneDB.Open()
                NuovoPaziente.city = PrendiCampo("datibase.dbo.[Codice Fiscale]", "Comune", "CodiceISTAT='" & Replace(CStr(rs("Residenza")), "'", "''") & "'", ConnessioneDB)
                ConnessioneDB.Close()
            End If

            If Not IsDBNull(rs("Indirizzo")) Then
                NuovoPaziente.road = rs("Indirizzo")
                ' The house number is extracted from the full address, which is still sent whole
                ' as road.
                NuovoPaziente.houseNumber = NumeroCivico(NuovoPaziente.road)
            End If

            NuovoPaziente.nationality = "IT"

        Loop

        rs.Close()
        rs = Nothing

        Dim authToken As New it.bralalio.di.air.authorizationToken()
        authToken.token = token

        Try

            result = patientDataWS.doWriteAnagraficData(authToken, gCodIdentificativo, NuovoPaziente)

            ' Enrollment dates are sent only after a successful registry write, since those calls
            ' need the returned citizenId.
            If Not IsNothing(result) AndAlso result.result = True Then
                citizenId = result.citizenId

                Dim AnnoArruoalmento As Integer = 0
                Dim MeseArruoalmento As Integer = 0

                ' Each field is fetched twice: first to test that it is non-empty, then to convert
                ' it. The filter ends with an ascending order by, so several rows for one fiscal
                ' code are ordered by this value.
                If PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "AnnoArruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by AnnoArruolamento asc", objConn) <> "" Then
                    AnnoArruoalmento = PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "AnnoArruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by AnnoArruolamento asc", objConn)
                End If

                If PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "MeseArruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by MeseArruolamento asc", objConn) <> "" Then
                    MeseArruoalmento = PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "MeseArruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by MeseArruolamento asc", objConn)
                End If

                ' Both year and month must be positive. The date is built day-first as
                ' "01/month/year" and parsed with the current culture; e.g. month 3 gives "01/3/"
                ' followed by the year, the first of March under a day-first culture.
                If AnnoArruoalmento > 0 And MeseArruoalmento > 0 Then
                    Dim DataArruoalmento As Date = Date.Parse("01/" & MeseArruoalmento & "/" & AnnoArruoalmento)

                    Dim enroll As Boolean = patientDataWS.doWritePatientEnrollmentDate(authToken, gCodIdentificativo, citizenId, DataArruoalmento)

                End If

                Dim AnnoDISarruoalmento As Integer = 0
                Dim MeseDISarruoalmento As Integer = 0

                If PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "AnnoDisarruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by AnnoDisarruolamento asc", objConn) <> "" Then
                    AnnoDISarruoalmento = PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "AnnoDisarruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by AnnoDisarruolamento asc", objConn)
                End If

                If PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "MeseDisarruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by MeseDisarruolamento asc", objConn) <> "" Then
                    MeseDISarruoalmento = PrendiCampo(DatabaseMedico & ".dbo.SchedaDiabeticaArruolati", "MeseDisarruolamento", "CF='" & Replace(CodiceFiscale, "'", "''") & "' order by MeseDisarruolamento asc", objConn)
                End If

                ' Same rule for disenrollment; the boolean results of both date writes are kept
                ' only in locals.
                If AnnoDISarruoalmento > 0 And MeseDISarruoalmento > 0 Then
                    Dim DataDISarruoalmento As Date = Date.Parse("01/" & MeseDISarruoalmento & "/" & AnnoDISarruoalmento)

                    Dim diseroll As Boolean = patientDataWS.doWritePatientDisenrollmentDate(authToken, gCodIdentificativo, citizenId, DataDISarruoalmento)

                End If

                ' Re-applies the current status, which runs ChangeButtonStatus again.
                SetAuthTokenStatus(tokenStatus)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Nothing when the registry write returned no result, returned False or threw.
        Return citizenId

    End Function

    'Numero Civico

    Public Function NumeroCivico(ByVal Indirizzo As String) As String
        ' Returns the house number at the end of an address: the text after the last comma if
        ' there is one, otherwise the trailing run of digits. It returns "" when the address does
        ' not end in a digit, e.g. "Via Roma 12/A" gives "".
        Dim NumCiv As String
        Dim NumCiv1 As String
        Dim lung As Integer
        Dim j As Integer

        NumCiv1 = ""
        NumCiv = Trim(Indirizzo)
        If Not IsNumeric(Right(Trim(NumCiv), 1)) Then
            NumCiv = ""
        Else
            If InStrRev(NumCiv, ",") > 0 Then
                ' Right keeps everything after the last comma, e.g. "Via Roma, 12" (length 12,
                ' comma at 9) keeps 3 characters, " 12", trimmed to "12". All text after the comma
                ' is kept, so "Via Roma, 3 int 5" gives "3 int 5".
                NumCiv = Trim(Right(Trim(NumCiv), Len(Trim(NumCiv)) - InStrRev(NumCiv, ",")))
            Else
                lung = Len(NumCiv)
                ' Scans backwards, collecting digits until the first non-digit, e.g. "Via Roma
                ' 125" gives "125".
                For j = lung To 1 Step -1
                    If IsNumeric(Mid(NumCiv, j, 1)) Then
                        NumCiv1 = Mid(NumCiv, j, 1) & NumCiv1
                    Else
                        Exit For
                    End If
                Next
                NumCiv = Trim(NumCiv1)
            End If
        End If

        Return NumCiv
    End Function

    ''' <summary>
    ''' Returns patient codes for the requested list type. Only "SCHEDEGI" runs a query, so "TUTTI",
    ''' "ARRUOLATI" and any other value give an empty table. Any exception shows a message and
    ''' returns Nothing.
    ''' </summary>
    Public Function ElencoPazientiArsan(ByVal Tipo As String, ByVal objConn As SqlClient.SqlConnection) As DataTable
        Dim Dati As New DataTable

        Try
            If Tipo = "TUTTI" Then

            ElseIf Tipo = "ARRUOLATI" Then

            ElseIf Tipo = "SCHEDEGI" Then
                ' Revision 0 lists every patient with any compiled card, whatever its revision and
                ' year; other revisions filter by gRevisione and gAnno.
                If gRevisione = 0 Then

                    ' distinct collapses patients with several cards into one row; the codes come
                    ' back in a single column named codice.
                    Dim Cmd As New SqlClient.SqlCommand("select distinct(paz.codice) from " & DatabaseMedico & ".dbo.[Anagrafica Pazienti] paz, " & DatabaseMedico & ".dbo.SchedeGIDiabete GI" & _
                                                                    " where paz.codice=GI.cf and paz.tipologia<>'CAN' and paz.tipologia<>'PRV' and GI.DATACOMPILAZIONE <>''", objConn)

                    Dim Adt As New SqlClient.SqlDataAdapter(Cmd)
                    Adt.Fill(Dati)

                Else

                    Dim Cmd As New SqlClient.SqlCommand("select distinct(paz.codice) from " & DatabaseMedico & ".dbo.[Anagrafica Pazienti] paz, " & DatabaseMedico & ".dbo.SchedeGIDiabete GI" & _
                                                        " where paz.codice=GI.cf and paz.tipologia<>'CAN' and paz.tipologia<>'PRV' and GI.DATACOMPILAZIONE <>'' and GI.Revisione= " & gRevisione & " and GI.Anno=" & gAnno, objConn)

                    Dim Adt As New SqlClient.SqlDataAdapter(Cmd)
                    Adt.Fill(Dati)

                End If


            End If


            Return Dati
        Catch
            MsgBox("Tebella Elenco Pazienti:" & Err.Description)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Appends a line to the RichTextBox only when level is at least the index selected in levelBox
    ''' and below 5, then styles it by level: 0 and 1 grey italic, 2 red bold, 3 gold bold, 4 black
    ''' regular.
    ''' </summary>
    Private Sub consoleAppend(ByVal text As String, ByVal level As Integer, ByVal consoleBox As RichTextBox, ByVal levelBox As ComboBox)
        ' With nothing selected, SelectedIndex is -1 and levels 0 to 4 all pass. With index 3,
        ' warning (3) and info (4) pass, while error (2) and debug (1) are dropped.
        Dim minLevel As Integer = levelBox.SelectedIndex

        'the appended string meets the minimum level requirement of the user
        If level >= minLevel And level < 5 Then
            'initiate the font and text color variables
            Dim textFont As Font
            Dim textColor As Color

            'set the start location where the color and font change will begin within the RichTextBox.Text property
            Dim start As Integer = consoleBox.TextLength 'the start point in the RTB at which the font and color change will begin
            Dim length As Integer = text.Length
            'append the text to the RichTextBox
            consoleBox.AppendText(text & Environment.NewLine)
            ' Selecting from the old end for text.Length styles the new text but not the newline
            ' after it.
            consoleBox.Select(start, length)
            'set the color and font for the new text
            Select Case level
                Case 0, 1 'Debug/trace messages
                    textFont = New Font(consoleBox.Font.FontFamily, consoleBox.Font.Size, FontStyle.Italic)
                    textColor = Color.DarkGray

                Case 2 'msgs at Error level or above
                    textFont = New Font(consoleBox.Font.FontFamily, consoleBox.Font.Size, FontStyle.Bold)
                    textColor = Color.Red

                Case 3 'msgs at Warning level or above
                    textFont = New Font(consoleBox.Font.FontFamily, consoleBox.Font.Size, FontStyle.Bold)
                    textColor = Color.Gold

                Case 4 'msgs at Info level or above
                    textFont = New Font(consoleBox.Font.FontFamily, consoleBox.Font.Size, FontStyle.Regular)
                    textColor = Color.Black

                Case Else 'should only occur with Off and All
                    textFont = New Font(consoleBox.Font.FontFamily, consoleBox.Font.Size, FontStyle.Regular)
                    textColor = Color.Black

            End Select

            'now change the appended text to the appropriate color and font
            consoleBox.SelectionFont = textFont
            consoleBox.SelectionColor = textColor

        Else
            Exit Sub

        End If

        ' Clears the selection so later appends or typing do not inherit the styled range.
        consoleBox.DeselectAll()

    End Sub

    Public Sub consoleAppendDebug(ByVal text As String, ByVal consoleBox As RichTextBox, ByVal levelBox As ComboBox)

        ' Level 1, shown only when levelBox index is 1 or lower.
        consoleAppend(text, 1, consoleBox, levelBox)

    End Sub

    Public Sub consoleAppendError(ByVal text As String, ByVal consoleBox As RichTextBox, ByVal levelBox As ComboBox)

        ' Level 2, hidden once levelBox index is 3 or higher.
        consoleAppend(text, 2, consoleBox, levelBox)

    End Sub

    Public Sub consoleAppendWarning(ByVal text As String, ByVal consoleBox As RichTextBox, ByVal levelBox As ComboBox)

        ' Level 3, shown gold bold.
        consoleAppend(text, 3, consoleBox, levelBox)

    End Sub

    Public Sub consoleAppendInfo(ByVal text As String, ByVal consoleBox As RichTextBox, ByVal levelBox As ComboBox)

        ' Level 4, the highest level that passes the filter.
        consoleAppend(text, 4, consoleBox, levelBox)

    End Sub


End Module
