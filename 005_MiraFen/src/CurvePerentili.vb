''' <summary>
''' Maps a child's growth measurement onto percentile bands read from the growth-curve table, finds
''' the age at which a reference curve reaches a given value, and computes ages in years, months and
''' days. CalcoloPercentileEta turns a birth date into months through GestioneEtaPediatri, and that
''' month count is the Eta that CalcoloPercentile looks up. Calcola50Perc goes the other way, from a
''' value to an age string. The module-level Prematuro and Standard flags change the age offset and
''' the band labels these methods use. Every catch block shows the message and then runs End, which
''' stops the whole program, so callers never receive an exception.
''' </summary>
Module CurvePerentili
    ''' <summary>
    ''' When set, CalcoloPercentileEta adds two months to the age for a fixed list of chart codes.
    ''' </summary>
    Public Prematuro As Boolean
    ''' <summary>
    ''' Read by Calcola50Perc: "CDC" and "WHO" use one set of band labels and "TANNER" uses another;
    ''' any other value leaves the day count unchanged.
    ''' </summary>
    Public Standard As String
    ''' <summary>
    ''' Returns its results through the ByRef arguments: Percentile receives a band label, and
    ''' ValMin and ValMax receive the lowest and highest curve values of the matched row. Eta is in
    ''' months, as CalcoloPercentileEta returns it.
    ''' </summary>
    Public Function CalcoloPercentile(ByVal Grafico As Integer, ByVal DatoCampo As String, ByRef Percentile As String, ByVal Eta As Integer, ByVal Stampa As Boolean, ByRef ValMin As Double, ByRef ValMax As Double, ByVal NumeroCurve As Integer) As String
        Try
            Dim sql As String
            Dim xx As Integer
            Dim sqlcommand As SqlClient.SqlCommand
            Dim sqlreader As SqlClient.SqlDataReader
            Dim rr() As String
            ReDim rr(12)
            ' NumeroCurve sets the layout: the row has NumeroCurve - 2 columns (Perc1 to PercN-2),
            ' which bound NumeroCurve - 1 bands held in rr(1) onward. With 11, columns Perc1 to
            ' Perc9 bound bands rr(1) to rr(10).
            Select Case NumeroCurve
                Case 11
                    Select Case Grafico
                        Case 400, 401, 402, 403, 404, 405, 410, 411
                            ' The 400 series needs a row whose age equals Eta exactly. If no row
                            ' matches, nothing is read and every ByRef argument keeps its old
                            ' value.
                            sql = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & Grafico & " and Eta = " & Eta & " order by Eta"
                            rr(1) = "<3"
                            rr(2) = "3-5"
                            rr(3) = "5-15"
                            rr(4) = "15-25"
                            rr(5) = "25-50"
                            rr(6) = "50-75"
                            rr(7) = "75-85"
                            rr(8) = "85-95"
                            rr(9) = "95-97"
                            rr(10) = ">97"
                        Case 500, 501, 502, 503, 504, 505, 510, 511
                            ' The 500 series takes the single nearest tabulated age not above Eta
                            ' + 1. With rows at ages 24 and 36, Eta 30 gets row 24 and Eta 35 gets
                            ' row 36.
                            sql = "SELECT TOP 1 * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & Grafico & " and Eta <= " & (Eta + 1) & " order by Eta DESC"
                            rr(1) = "<3"
                            rr(2) = "3-5"
                            rr(3) = "5-10"
                            rr(4) = "10-25"
                            rr(5) = "25-50"
                            rr(6) = "50-75"
                            rr(7) = "75-90"
                            rr(8) = "90-95"
                            rr(9) = "95-97"
                            rr(10) = ">97"
                    End Select
                Case 9
                    Select Case Grafico
                        Case 406, 407, 506, 507, 604, 605, 608, 609, 612, 613, 614, 615, 705, 805, 706, 806, 707, 807, 708, 808
                            sql = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & Grafico & " and Eta = " & Eta & " order by Eta"
                            rr(1) = "<5"
                            rr(2) = "5-10"
                            rr(3) = "10-25"
                            rr(4) = "25-50"
                            rr(5) = "50-75"
                            rr(6) = "75-90"
                            rr(7) = "90-95"
                            rr(8) = ">95"
                    End Select
                Case 7
                    Select Case Grafico
                        Case 602, 603, 606, 607, 610, 611
                            sql = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & Grafico & " and Eta = " & Eta & " order by Eta"
                            rr(1) = "<5"
                            rr(2) = "5-15"
                            rr(3) = "15-50"
                            rr(4) = "50-75"
                            rr(5) = "75-95"
                            rr(6) = ">95"
                    End Select
                Case 5
                    Select Case Grafico
                        Case 616, 617
                            sql = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & Grafico & " and Eta = " & Eta & " order by Eta"
                            rr(1) = "<15"
                            rr(2) = "15-50"
                            rr(3) = "50-95"
                            rr(4) = ">95"
                    End Select
            End Select
            ' Runs on the connection sqlconn, which must already be open; this method never opens
            ' or closes it.
            sqlcommand = New SqlClient.SqlCommand(sql, sqlconn)
            sqlreader = sqlcommand.ExecuteReader
            ' FieldCount counts columns, not rows, so an empty result still enters this branch.
            ' The else branch, which clears Percentile, runs only when the reader has no columns
            ' at all.
            If sqlreader.FieldCount > 0 Then
                Do While sqlreader.Read
                    'Attenzione: xx parte da 1 e non da 0
                    For xx = 1 To NumeroCurve - 2
                        ' An empty value, or the text "Null", skips the band search, but the row's
                        ' ValMin and ValMax are still set.
                        If DatoCampo <> "Null" And DatoCampo <> "" Then
                            If xx = 1 Then
                                ' A value below the first curve gets the lowest band. For example,
                                ' under Perc1 on chart 400 gives "<3".
                                If CDbl(DatoCampo) < CDbl(sqlreader("Perc" & xx).ToString) Then
                                    Percentile = rr(xx)
                                    GoTo uscita
                                End If
                            ElseIf xx = NumeroCurve - 2 Then
                                ' A value above the last curve gets the top band. For example,
                                ' over Perc9 with 11 curves gives rr(10), ">97".
                                If CDbl(DatoCampo) > sqlreader("Perc" & xx) Then
                                    Percentile = rr(xx + 1)
                                    GoTo uscita
                                End If
                            End If
                            ' The value lies between Perc(xx) and Perc(xx+1), so it takes band xx
                            ' + 1. Both ends are inclusive and the loop runs upward, so a value
                            ' equal to Perc4 stops at xx = 3 and gets rr(4).
                            If CDbl(DatoCampo) >= sqlreader("Perc" & xx) And CDbl(DatoCampo) <= sqlreader("Perc" & xx + 1) Then
                                Percentile = rr(xx + 1)
                                GoTo uscita
                            End If
                        End If
                    Next
uscita:
                    ' Reached both after a match and after the loop ends, so the curve range is
                    ' reported whether or not a band was found.
                    ValMin = sqlreader("Perc1")
                    ValMax = sqlreader("Perc" & (NumeroCurve - 2))
                Loop
            Else
                Percentile = ""
            End If
            sqlreader.Close()
            sqlreader = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
    'Calcolo il 50 percentile dell'età in quel quel caso (solo per altezza e peso)
    Public Function Calcola50Perc(ByVal ValoreCurva As Double, ByVal Grafico As Integer, ByVal Tipo As String, ByRef Percentile As String, ByRef GiornoBambino As Integer) As String
        Try
            Dim EtaBamb As Integer
            Dim anno As Integer
            Dim mese As Integer
            Dim ValoreFin As Double
            Dim ValoreIni As Double
            ' This separate connection is opened and closed around each fallback lookup. The main
            ' query below uses sqlconn instead.
            Dim SqlConnDatiBase As New SqlClient.SqlConnection(ConnStrDatiBase)
            Dim Campo As String = "Perc4"
            Dim Percentile4 As Double
            Dim sql As String
            Dim sqlcommand As SqlClient.SqlCommand
            Dim sqlreader As SqlClient.SqlDataReader
            Dim Diff As Double
            Dim DiffMin As Double
            Dim Primo As Integer = 0
            ' Looks only at rows whose Perc4 value lies from ValoreCurva up to just under
            ' ValoreCurva + 1 for weight, or + 5 for other types. Commas are swapped for dots so a
            ' decimal written in the local format becomes a valid SQL number.
            If Tipo = "Peso" Then
                sql = "select " & Campo & " as Percentile,Eta from datibase.dbo.PedCurveCrescita where " & Campo & ">=" & Replace(ValoreCurva, ",", ".") & " and " & Campo & "<" & Replace(ValoreCurva + 1, ",", ".") & " and tipoperc=" & Grafico
            Else
                sql = "select " & Campo & " as Percentile,Eta from datibase.dbo.PedCurveCrescita where " & Campo & ">=" & Replace(ValoreCurva, ",", ".") & " and " & Campo & "<" & Replace(ValoreCurva + 5, ",", ".") & " and tipoperc=" & Grafico
            End If
            sqlcommand = New SqlClient.SqlCommand(sql, sqlconn)
            sqlreader = sqlcommand.ExecuteReader
            If sqlreader.FieldCount > 0 Then
                Do While sqlreader.Read
                    ' Every row in the window has Percentile >= ValoreCurva, so the smallest Diff
                    ' is the closest age. For example, for 10.3 with rows 10.5 at 18 months and
                    ' 10.4 at 17 months, the result is 17.
                    Diff = sqlreader("Percentile") - ValoreCurva
                    If Primo = 0 Then
                        DiffMin = Diff
                        EtaBamb = sqlreader("Eta")
                        Primo += 1
                    End If
                    If Diff < DiffMin Then
                        DiffMin = sqlreader("Percentile") - ValoreCurva
                        EtaBamb = sqlreader("Eta")
                    End If
                Loop
                sqlreader.Close()
                sqlreader = Nothing
            Else
                ' Used only when the reader has no columns. A value beyond the curve's maximum
                ' takes the largest tabulated age, and one below ValoreIni takes the smallest.
                SqlConnDatiBase.Open()
                ValoreFin = PrendiCampo("datibase.dbo.PedCurveCrescita", "max(" & Campo & ")", "tipoperc=" & Grafico, SqlConnDatiBase)
                SqlConnDatiBase.Close()
                SqlConnDatiBase.Open()
                ValoreIni = PrendiCampo("datibase.dbo.PedCurveCrescita", "max(" & Campo & ")", "tipoperc=" & Grafico, SqlConnDatiBase)
                SqlConnDatiBase.Close()
                If ValoreCurva > ValoreFin Then
                    SqlConnDatiBase.Open()
                    EtaBamb = PrendiCampo("datibase.dbo.PedCurveCrescita", "max(eta)", "tipoperc=" & Grafico, SqlConnDatiBase)
                    SqlConnDatiBase.Close()
                End If
                If ValoreCurva < ValoreIni Then
                    SqlConnDatiBase.Open()
                    EtaBamb = PrendiCampo("datibase.dbo.PedCurveCrescita", "min(eta)", "tipoperc=" & Grafico, SqlConnDatiBase)
                    SqlConnDatiBase.Close()
                End If
            End If
            ' EtaBamb is in months. For example, 30 gives anno = 2 and mese = 6, and the output is
            ' "2a,6m".
            Select Case EtaBamb
                Case Is < 12
                    anno = 0
                Case 12
                    anno = 1
                Case Else
                    anno = Fix(EtaBamb / 12)
            End Select
            mese = EtaBamb Mod 12
            ' Only a result of zero years and zero months gets a day count. GiornoBambino is
            ' shifted by the band the caller passes in Percentile.
            If anno = 0 And mese = 0 Then
                Select Case Standard
                    Case "CDC", "WHO"
                        Select Case Percentile
                            Case "<3", "3-5", "5-15", "15-25"
                                ' Low bands add 8 days when under 20, middle bands add 2 when
                                ' under 26, and high bands subtract 5 when above 5. For example,
                                ' 10 days in band "3-5" under CDC becomes 18, giving "0a,0m,18g".
                                If GiornoBambino < 20 Then
                                    GiornoBambino = GiornoBambino + 8
                                Else
                                    GiornoBambino = GiornoBambino
                                End If
                            Case "25-50", "50-75"
                                If GiornoBambino < 26 Then
                                    GiornoBambino = GiornoBambino + 2
                                Else
                                    GiornoBambino = GiornoBambino
                                End If
                            Case "75-85", "85-95", "95-97", ">97"
                                If GiornoBambino <= 5 Then
                                    GiornoBambino = GiornoBambino
                                Else
                                    GiornoBambino = GiornoBambino - 5
                                End If
                        End Select
                    Case "TANNER"
                        Select Case Percentile
                            Case "<5", "5-10", "10-25"
                                If GiornoBambino < 20 Then
                                    GiornoBambino = GiornoBambino + 8
                                Else
                                    GiornoBambino = GiornoBambino
                                End If
                            Case "25-50", "50-75"
                                If GiornoBambino < 26 Then
                                    GiornoBambino = GiornoBambino + 2
                                Else
                                    GiornoBambino = GiornoBambino
                                End If
                            Case "75-90", "90-95", ">95"
                                If GiornoBambino <= 5 Then
                                    GiornoBambino = GiornoBambino
                                Else
                                    GiornoBambino = GiornoBambino - 5
                                End If
                        End Select
                End Select

                ' Assigning to the function name sets the return value. GiornoBambino is ByRef, so
                ' the caller also sees the adjusted day count.
                Calcola50Perc = anno & "a," & mese & "m," & GiornoBambino & "g"
            Else
                Calcola50Perc = anno & "a," & mese & "m"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
    ''' <summary>
    ''' Returns the age in whole months at Data, meaning years * 12 + months; leftover days are
    ''' dropped. CodicePaziente is joined into the condition exactly as given.
    ''' </summary>
    Public Function CalcoloPercentileEta(Data As Date, Optional ByVal CodicePaziente As String = "", Optional ByVal Grafico As Integer = 0) As Integer
        'Ritorna l'eta' espressa in mesi
        Try
            Dim EtaGestaz As Integer
            Dim AnnoBambino As Integer
            Dim MeseBambino As Integer
            Dim GiornoBambino As Integer
            Dim sqlconn2 As New SqlClient.SqlConnection(ConnStrDBMEdico)
            If CodicePaziente <> "" Then
                ' The code comes as MyID does, wrapped in single quotes.
                sqlconn2.Open()
                Call GestioneEtaPediatri(PrendiCampo("[Anagrafica Pazienti]", "Datanascita", "Codice=" & CodicePaziente, sqlconn2), Data, AnnoBambino, MeseBambino, GiornoBambino)
                sqlconn2.Close()
            Else
                ' Without a code, the age is the open patient's, as the neonatal record below.
                sqlconn2.Open()
                Call GestioneEtaPediatri(PrendiCampo("[Anagrafica Pazienti]", "Datanascita", "Codice=" & MyID, sqlconn2), Data, AnnoBambino, MeseBambino, GiornoBambino)
                sqlconn2.Close()
                sqlconn2.Open()
                EtaGestaz = Val(PrendiCampo("PedSchedaNeonatologica", "EtaGestaz", "codice=" & MyID, sqlconnDB))
                sqlconn2.Close()
            End If
            ' For the listed chart codes, a premature child is placed two months further along.
            ' For example, 1 year 3 months gives 17 instead of 15.
            If Prematuro And (Grafico = 400 Or Grafico = 401 Or Grafico = 402 Or Grafico = 403 Or Grafico = 406 Or Grafico = 407 Or Grafico = 500 Or Grafico = 501 Or Grafico = 502 Or Grafico = 503 Or Grafico = 506 Or Grafico = 507 Or Grafico = 705 Or Grafico = 805 Or Grafico = 706 Or Grafico = 806 Or Grafico = 707 Or Grafico = 807) Then
                CalcoloPercentileEta = AnnoBambino * 12 + MeseBambino + 2
            Else
                CalcoloPercentileEta = AnnoBambino * 12 + MeseBambino
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
    ''' <summary>
    ''' Splits the trimmed, CheckApice-processed text at every letter "a", so element 0 is the part
    ''' before the first "a". No return type is declared, so the array comes back as an Object.
    ''' </summary>
    Public Function EtaBambini(ByVal Eta As String)
        'Ripulisco eta 
        Try
            EtaBambini = Split(CheckApice(Trim(Eta)), "a")
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
    ''' <summary>
    ''' Computes the elapsed years, months and days from dataNascita to Data by subtracting each
    ''' part and borrowing from the next larger unit when a difference is negative.
    ''' </summary>
    Public Sub GestioneEtaPediatri(dataNascita As Date, Data As Date, ByRef AnnoBambino As Integer, ByRef MeseBambino As Integer, ByRef GiornoBambino As Integer)
        Dim mesiEffDaSmaltire, mese, giorno As Integer
        Dim AnnoE, MeseE, GiornoN As Integer
        Dim AnnoN, MeseN, GiornoE As Integer
        Dim GiorniMese() As Integer
        Try
            ReDim GiorniMese(11)
            GiorniMese(0) = 31
            ' February always counts 28 days, so a borrow across a leap-year February is one day
            ' short of the calendar.
            GiorniMese(1) = 28
            GiorniMese(2) = 31
            GiorniMese(3) = 30
            GiorniMese(4) = 31
            GiorniMese(5) = 30
            GiorniMese(6) = 31
            GiorniMese(7) = 31
            GiorniMese(8) = 30
            GiorniMese(9) = 31
            GiorniMese(10) = 30
            GiorniMese(11) = 31
            AnnoN = dataNascita.Year
            MeseN = dataNascita.Month
            GiornoN = dataNascita.Day
            AnnoE = Data.Year
            MeseE = Data.Month
            GiornoE = Data.Day
            AnnoBambino = AnnoE - AnnoN
            MeseBambino = MeseE - MeseN
            GiornoBambino = GiornoE - GiornoN
            ' If the month difference is negative, borrow a year. For example, birth month 10 and
            ' measurement month 3 give -7, which becomes 5 months with one year fewer.
            If MeseBambino < 0 Then
                MeseBambino = 12 + MeseBambino
                AnnoBambino = AnnoBambino - 1
            End If
            ' If the day difference is negative, borrow the length of the month before the
            ' measurement month. For example, birth day 31 of month 1 and measurement day 5 of
            ' month 3 give 28 - 31 + 5 = 2 days, and the months drop from 2 to 1.
            If GiornoBambino < 0 Then
                mese = MeseE - 1
                If mese = 0 Then
                    mese = 12
                End If
                GiornoBambino = GiorniMese(mese - 1) - GiornoN + GiornoE
                ' When there is no month left to borrow from, the borrow takes a year instead. For
                ' example, birth day 20 of month 5 and day 10 of month 5 one year later give 0
                ' years, 11 months and 20 days.
                If MeseBambino > 0 Then
                    MeseBambino = MeseBambino - 1
                Else
                    AnnoBambino = AnnoBambino - 1
                    MeseBambino = 11
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Builds one SQL expression for the latest weight and length entry of patient MyID. "order by
    ''' data desc" is added to the condition so the newest measurement comes first. An empty weight
    ''' or length leaves out its part.
    ''' </summary>
    Public Function PedUltimiValoriPesoAltezza(Optional prov As String = "") As String
        Try
            If prov = "MDIMENU" Then
                ' A short label form, "P:" and " - H:", with the date appended in brackets; style
                ' 103 formats the date as dd/mm/yyyy.
                PedUltimiValoriPesoAltezza = PrendiCampo("PedCurveGrafici", "CASE WHEN (PESO IS NULL) OR (PESO='') THEN '' ELSE 'P:' + CONVERT(varchar(10), Peso, 103) " &
                                                     " END + CASE WHEN (Lunghezza IS NULL) OR (Lunghezza='') THEN '' ELSE ' - H:' + CONVERT(varchar(10), Lunghezza, 103) END + " &
                                                     "'(' + CONVERT(varchar(10), DATA, 103) + ')'", "codice=" & MyID & " order by data desc", sqlconnDB)
            ElseIf prov = "Curve" Then
                ' A pipe-separated form, weight|length|date, for splitting. An empty weight or
                ' length still keeps its pipe, so the positions stay fixed.
                PedUltimiValoriPesoAltezza = PrendiCampo("PedCurveGrafici", "CASE WHEN (PESO IS NULL) OR (PESO='') THEN '' ELSE CONVERT(varchar(10), Peso, 103)" &
                                                     " END + '|' + CASE WHEN (Lunghezza IS NULL) OR (Lunghezza='') THEN '' ELSE CONVERT(varchar(10), Lunghezza, 103) END + '|' + " &
                                                     "CONVERT(varchar(10), DATA, 103)", "codice=" & MyID & " order by data desc", sqlconnDB)
            Else
                PedUltimiValoriPesoAltezza = PrendiCampo("PedCurveGrafici", "CASE WHEN (PESO IS NULL) OR (PESO='') THEN '' ELSE 'Peso:' + CONVERT(varchar(10), Peso, 103)" &
                                                     " END + CASE WHEN (Lunghezza IS NULL) OR (Lunghezza='') THEN '' ELSE ' - Altezza:' + CONVERT(varchar(10), Lunghezza, 103) END + " &
                                                     "' (' + CONVERT(varchar(10), DATA, 103) + ')'", "codice=" & MyID & " order by data desc", sqlconnDB)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
End Module
