' Draws a child's growth chart on ChartSerie by laying the patient's own measurements over
' reference percentile curves. GeneraGrafico first turns the range code into month bounds and axis
' steps. It then turns the chart type into a measurement column, a curve count and a sex-specific
' reference code read from MDIMenuold.lblSesso. Those values drive a query of PedCurveCrescita,
' whose rows feed one spline per percentile, and two lookups that set the Y range. Last, it reads
' the visits of MyID from PedCurveGrafici through sqlconnDB, which must already be open, and plots
' them as markers plus a connecting spline.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlClient

Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole chart on every call. intervallo picks the age window: 0 to 4 are fixed
    ''' windows and 5 is the user's combo selection. TipoGrafico picks the measurement and the
    ''' reference set. Any exception lands in the Catch at the bottom.
    ''' </summary>
    Private Sub GeneraGrafico(intervallo As Integer, Standard As String, TipoGrafico As Integer)
        Try
            ' Set only by the TipoGrafico cases below. It names the PedCurveGrafici column read
            ' for the patient, and column 0 of every measurement row in the loop is this column.
            Dim ColonnaMisura As String
            Dim TitoloGrafico As String = ""
            Dim TitoloAsseY As String = ""
            Dim TitoloAsseX As String = ""
            Dim StadStringa As String = ""
            ' XminPer and XmaxPer are month bounds written into the SQL text. XPassoGrafico is the
            ' divisor of the reference query's modulo filter, so a value of 12 keeps only
            ' whole-year rows.
            Dim XminPer As Integer
            Dim XmaxPer As Integer
            Dim XPassoGrafico As Integer
            ' Y axis bounds. They are fixed for the weight-for-height types; for every other type
            ' they come from the lowest Perc1 and the highest top-percentile value in the queried
            ' months.
            Dim YmaxPer As Integer = 0
            Dim YminPer As Integer = 0
            ' Legend texts for the percentile series, filled in order from the lowest percentile.
            ' A chart uses only the first NumeroCurve - 2 of them.
            Dim Perc1 As String = ""
            Dim Perc2 As String = ""
            Dim Perc3 As String = ""
            Dim Perc4 As String = ""
            Dim Perc5 As String = ""
            Dim Perc6 As String = ""
            Dim Perc7 As String = ""
            Dim Perc8 As String = ""
            Dim Perc9 As String = ""
            ' Legend texts for the two measurement series, which are added after the reference
            ' series.
            Dim TitoloLegendaCurva As String = ""
            Dim TitoloLegendaDati As String = ""

            ' Line colours for the percentile series. They are assigned together with the matching
            ' PercN labels and applied to Series1 onwards in the same order.
            Dim coloreLineaPerc1 As System.Drawing.Color
            Dim coloreLineaPerc2 As System.Drawing.Color
            Dim coloreLineaPerc3 As System.Drawing.Color
            Dim coloreLineaPerc4 As System.Drawing.Color
            Dim coloreLineaPerc5 As System.Drawing.Color
            Dim coloreLineaPerc6 As System.Drawing.Color
            Dim coloreLineaPerc7 As System.Drawing.Color
            Dim coloreLineaPerc8 As System.Drawing.Color
            Dim coloreLineaPerc9 As System.Drawing.Color
            Dim coloreSerieValori As System.Drawing.Color
            Dim coloreSerieCurva As System.Drawing.Color

            ' Axis label spacing in axis units: months on an age axis, centimetres on a length
            ' axis. They are Doubles because Axis.Interval takes a Double.
            Dim IntervalloAsseX As Double = 1
            Dim IntervalloAsseY As Double = 1
            Dim XMINValori As Integer = 0
            Dim XMAXValori As Integer = 0
            ' For a TipoGrafico outside the cases below, both stay 0. TipoPer is the reference
            ' code that filters PedCurveCrescita, and it is also passed to CalcoloPercentile.
            Dim NumeroCurve As Integer
            Dim TipoPer As Integer
            ' SerieCurva names the birth-record column read by the velocity charts (types 12 to
            ' 14). Titolo completes the message shown when that birth value is missing. Both stay
            ' empty for the other types.
            Dim SerieCurva As String = ""
            Dim Titolo As String = ""

            ' Used only for the two Y-range lookups, each wrapped in its own Open and Close. The
            ' reference rows travel over myConn and the patient rows over sqlconnDB.
            Dim conn As SqlConnection = New SqlConnection(ConnStrDatiBase)
            ' XminPer and XmaxPer bound the reference and measurement queries, while XMINValori
            ' and XMAXValori bound only the visible X axis and can be narrower: range 2 with a
            ' head-circumference type shows 25–36 while querying 25–60.
            Select Case intervallo
                ' First two years. Queries and axis both run from -2 to 24 months with a one-month
                ' step. Height charts (0, 3, 20) get a Y label every 2 units; the rest get one
                ' every unit.
                Case 0
                    XminPer = -2
                    XmaxPer = 24
                    XPassoGrafico = 1
                    XMINValori = -2
                    XMAXValori = 24
                    IntervalloAsseX = 2
                    If TipoGrafico = 20 Or TipoGrafico = 3 Or TipoGrafico = 0 Then
                        IntervalloAsseY = 2
                    Else
                        IntervalloAsseY = 1
                    End If
                    TitoloAsseX = "Età [mesi]"
                ' Same settings as range 0, with the upper bound raised to 36 months.
                Case 1 '0-3 anni
                    XminPer = -2
                    XmaxPer = 36
                    XMINValori = -2
                    XMAXValori = 36
                    IntervalloAsseX = 2
                    If TipoGrafico = 20 Or TipoGrafico = 3 Or TipoGrafico = 0 Then
                        IntervalloAsseY = 2
                    Else
                        IntervalloAsseY = 1
                    End If
                    XPassoGrafico = 1
                    TitoloAsseX = "Età [mesi]"
                ' Every chart type gets one-unit Y spacing, two-month X spacing and a one-month
                ' reference step here.
                Case 2 '2-5 anni
                    XminPer = 25
                    XmaxPer = 60
                    If TipoGrafico = 19 Or TipoGrafico = 6 Or TipoGrafico = 17 Then
                        XMINValori = 25
                        XMAXValori = 36
                    Else
                        XMINValori = 25
                        XMAXValori = 60
                    End If
                    IntervalloAsseX = 2
                    IntervalloAsseY = 1
                    XPassoGrafico = 1
                    TitoloAsseX = "Età [mesi]"
                ' With XPassoGrafico 12, the reference query keeps only rows whose whole-month age
                ' is a multiple of 12 (60, 72 up to 216). The curves are therefore drawn through
                ' at most 14 yearly points. BMI types (22, 5, 2) get 2-unit Y spacing, the rest 4.
                Case 3 '5-18 anni
                    XminPer = 60
                    XmaxPer = 216
                    XMINValori = 60
                    XMAXValori = 216
                    IntervalloAsseX = 12
                    If TipoGrafico = 22 Or TipoGrafico = 5 Or TipoGrafico = 2 Then
                        IntervalloAsseY = 2
                    Else
                        IntervalloAsseY = 4
                    End If
                    XPassoGrafico = 12
                    TitoloAsseX = "Età [mesi]"
                ' The reference query starts at -2, but with step 12 SQL Server's % returns -2 and
                ' -1 for those ages, so only yearly rows from 0 are drawn. The Y-range lookups
                ' have no step filter and do take the -2 and -1 rows into account.
                Case 4 '0-18 anni
                    XminPer = -2
                    XmaxPer = 216
                    ' Head-circumference types narrow the axis to 0–36 months with a label every
                    ' month, while all months up to 216 are still queried.
                    If TipoGrafico = 19 Or TipoGrafico = 6 Or TipoGrafico = 17 Then
                        XMINValori = 0
                        XMAXValori = 36
                        IntervalloAsseX = 1
                    Else
                        XMINValori = 0
                        XMAXValori = 216
                        IntervalloAsseX = 12
                    End If
                    ' BMI types get 2-unit Y spacing, head-circumference types 1, and all others
                    ' 4.
                    If TipoGrafico = 22 Or TipoGrafico = 5 Or TipoGrafico = 2 Then
                        IntervalloAsseY = 2
                    Else
                        If TipoGrafico = 19 Or TipoGrafico = 6 Or TipoGrafico = 17 Then
                            IntervalloAsseY = 1
                        Else
                            IntervalloAsseY = 4
                        End If
                    End If
                    XPassoGrafico = 12
                    TitoloAsseX = "Età [mesi]"
                ' Custom range chosen on the form. ControlloCampi(True) must accept the selection;
                ' otherwise the method returns before any query, and the chart already shown is
                ' left untouched.
                Case 5
                    If Not ControlloCampi(True) Then Exit Sub
                    ' The combo indexes are used directly as the bound values, so item n of each
                    ' list must stand for n. With cmbPeriodo on index 1 (years) the bounds are
                    ' multiplied by 12 into months: indexes 2 and 5 give 24 to 60, for the axis
                    ' and for the queries alike.
                    XminPer = cmbDA.SelectedIndex
                    XmaxPer = cmbA.SelectedIndex
                    Select Case cmbPeriodo.SelectedIndex
                        ' Bounds are already in months: reference rows every month and an X label
                        ' every month.
                        Case 0
                            XPassoGrafico = 1
                            IntervalloAsseX = 1
                            IntervalloAsseY = 2
                            XMINValori = XminPer
                            XMAXValori = XmaxPer
                            TitoloAsseX = "Età [mesi]"
                        Case 1
                            XPassoGrafico = 12
                            IntervalloAsseX = 12
                            IntervalloAsseY = 2
                            XMINValori = XminPer * 12
                            XMAXValori = XmaxPer * 12
                            XminPer = XMINValori
                            XmaxPer = XMAXValori
                            TitoloAsseX = "Età [mesi]"
                    End Select
            End Select
            '
            Select Case TipoGrafico
                ' Each case sets ColonnaMisura, which later becomes a column name in the
                ' PedCurveGrafici query and must match one; NumeroCurve; the titles; and a TipoPer
                ' code chosen by sex that selects the reference rows.
                Case 0
                    ColonnaMisura = "Lunghezza"
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Età - Altezza"
                    TitoloAsseY = "Altezza [cm]"
                    ' Any lblSesso text other than "M", an empty one included, selects the female
                    ' code. The same rule holds in every case below.
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 400
                    Else
                        TipoPer = 401
                    End If
                    ' Standard is a by-value parameter, so this assignment and the ones in the
                    ' other cases are seen only inside this call.
                    Standard = "WHO"
                Case 1
                    ColonnaMisura = "Peso"
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Età - Peso"
                    TitoloAsseY = "Peso [Kg]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 402
                    Else
                        TipoPer = 403
                    End If
                    Standard = "WHO"
                Case 2
                    ColonnaMisura = "BMI"
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Età - BMI"
                    TitoloAsseY = "BMI [indice di massa corporea]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 404
                    Else
                        TipoPer = 405
                    End If
                    Standard = "WHO"
                Case 17
                    ColonnaMisura = "Cranica"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Circ. Cranica"
                    TitoloAsseY = "Circ. Cranica [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 406
                    Else
                        TipoPer = 407
                    End If
                    Standard = "WHO"

                ' Weight-for-height charts (16, 15, 18) widen the month bounds to 0–216 whatever
                ' intervallo was, so every visit up to 216 months is read. Their reference query
                ' ignores age, and their X axis is length, set further down.
                Case 16
                    ColonnaMisura = "Lunghezza"
                    NumeroCurve = 11
                    XminPer = 0
                    XmaxPer = 216
                    TitoloGrafico = "Curva Crescita Rapporto Peso/Altezza 65 - 120 cm"
                    TitoloAsseX = "Altezza [cm]"
                    TitoloAsseY = "Peso [Kg]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 410
                    Else
                        TipoPer = 411
                    End If
                    Standard = "WHO"

                ' Types 3, 4 and 5 use 500-series codes. Their reference query reads one month
                ' past XmaxPer.
                Case 3
                    ColonnaMisura = "Lunghezza"
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Età - Altezza"
                    TitoloAsseY = "Altezza [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 500
                    Else
                        TipoPer = 501
                    End If
                    Standard = "CDC"
                Case 4
                    ColonnaMisura = "Peso"
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Età - Peso"
                    TitoloAsseY = "Peso [Kg]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 502
                    Else
                        TipoPer = 503
                    End If
                    Standard = "CDC"
                Case 5
                    ColonnaMisura = "BMI"
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Età - BMI"
                    TitoloAsseY = "BMI (indice di massa corporea)"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 504
                    Else
                        TipoPer = 505
                    End If
                    Standard = "CDC"
                Case 6
                    ColonnaMisura = "Cranica"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Circ. Cranica"
                    TitoloAsseY = "Circ. Cranica [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 506
                    Else
                        TipoPer = 507
                    End If
                    Standard = "CDC"
                Case 15
                    ColonnaMisura = "Lunghezza"
                    XminPer = 0
                    XmaxPer = 216
                    NumeroCurve = 11
                    TitoloGrafico = "Curva Crescita Rapporto Peso/Altezza 77 - 122 cm"
                    TitoloAsseX = "Altezza [cm]"
                    TitoloAsseY = "Peso [Kg]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 510
                    Else
                        TipoPer = 511
                    End If
                    Standard = "CDC"
                ' The Tanner types 19 to 22 draw seven percentile curves (NumeroCurve 9), with
                ' codes 705–708 for boys and 805–808 for girls.
                Case 20
                    ColonnaMisura = "Lunghezza"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Altezza"
                    TitoloAsseY = "Altezza [cm]"

                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 705
                    Else 'F
                        TipoPer = 805
                    End If
                    Standard = "TANNER"

                Case 21
                    ColonnaMisura = "Peso"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Peso"
                    TitoloAsseY = "Peso [Kg]"

                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 706
                    Else 'F
                        TipoPer = 806
                    End If
                    Standard = "TANNER"

                Case 19
                    ColonnaMisura = "Cranica"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Circ. Cranica"
                    TitoloAsseY = "Circ. Cranica [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 707
                    Else 'F
                        TipoPer = 807
                    End If
                    Standard = "TANNER"

                Case 22
                    ColonnaMisura = "BMI"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - BMI"
                    TitoloAsseY = "BMI (indice di massa corporea)"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 708
                    Else 'F
                        TipoPer = 808
                    End If
                    Standard = "TANNER"

                ' Reads the same reference rows (410/411) as type 16 and later gets the same fixed
                ' axes. The two charts differ only in the Standard value assigned here.
                Case 18
                    ColonnaMisura = "Lunghezza"
                    NumeroCurve = 11
                    XminPer = 0
                    XmaxPer = 216
                    TitoloGrafico = "Curva Crescita Rapporto Peso/Altezza 65 - 120 cm"
                    TitoloAsseX = "Altezza [cm]"
                    TitoloAsseY = "Peso [Kg]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 410
                    Else
                        TipoPer = 411
                    End If
                    Standard = "TANNER"

                ' Body-segment charts 7 to 11 use codes 602–611. Leg, chest and pelvis show five
                ' curves; trunk and abdomen show seven.
                Case 7
                    ColonnaMisura = "Gamba"
                    NumeroCurve = 7
                    TitoloGrafico = "Curva Crescita Età - Gamba"
                    TitoloAsseY = "Gamba [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 602
                    Else
                        TipoPer = 603
                    End If
                    Standard = "ALTRI"
                Case 8
                    ColonnaMisura = "Tronco"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Tronco"
                    TitoloAsseY = "Tronco [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 604
                    Else
                        TipoPer = 605
                    End If
                    Standard = "ALTRI"
                Case 9
                    ColonnaMisura = "Torace"
                    NumeroCurve = 7
                    TitoloGrafico = "Curva Crescita Età - Torace"
                    TitoloAsseY = "Torace [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 606
                    Else
                        TipoPer = 607
                    End If
                    Standard = "ALTRI"
                Case 10
                    ColonnaMisura = "Addome"
                    NumeroCurve = 9
                    TitoloGrafico = "Curva Crescita Età - Addome"
                    TitoloAsseY = "Addome [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 608
                    Else
                        TipoPer = 609
                    End If
                    Standard = "ALTRI"
                Case 11
                    ColonnaMisura = "Pelvi"
                    NumeroCurve = 7
                    TitoloGrafico = "Curva Crescita Età - Pelvi"
                    TitoloAsseY = "Pelvi [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 610
                    Else
                        TipoPer = 611
                    End If
                    Standard = "ALTRI"
                ' Velocity charts 12 to 14 plot the change between visits, not the measurement
                ' itself. For weight, the birth value read through SerieCurva is divided by 1000
                ' in the loop before it is compared with visit weights.
                Case 12
                    ColonnaMisura = "Peso"
                    NumeroCurve = 9
                    Titolo = "valore del Peso"
                    SerieCurva = "PesoNasc"
                    TitoloGrafico = "Curva Crescita Velocità Peso"
                    TitoloAsseY = "Differenza Peso [gr]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 810
                    Else
                        TipoPer = 811
                    End If
                    Standard = "ALTRI"
                Case 13
                    ColonnaMisura = "Lunghezza"
                    NumeroCurve = 9
                    Titolo = "valore dell'Altezza"
                    SerieCurva = "Lunghezza"
                    TitoloGrafico = "Curva Crescita Velocità Altezza"
                    TitoloAsseY = "Differenza Altezza [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 812
                    Else
                        TipoPer = 813
                    End If
                    Standard = "ALTRI"
                Case 14
                    ColonnaMisura = "Cranica"
                    NumeroCurve = 5
                    Titolo = "valore della Circonferenza Cranica"
                    SerieCurva = "CircCranica"

                    TitoloGrafico = "Curva Crescita Velocità Circonferenza Cranica"
                    TitoloAsseY = "Circonferenza Cranica [cm]"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        TipoPer = 814
                    Else
                        TipoPer = 815
                    End If
                    Standard = "ALTRI"
            End Select
            ' Built for every type but shown only by the velocity branch of the loop. Titolo
            ' completes the sentence, for example "valore del Peso" for type 12.
            Dim MessaggioErrore As String = "Attenzione: Non è possibile visualizzare l'andamento della curva se non viene valorizzato il " & Titolo & " alla nascita." & vbCrLf &
                        "Il valore può essere inserito o nella scheda di dimissione alla nascita, oppure in un qualsiasi bilancio di salute."
            '
            '
            '
            '**********************************************************************************************************
            '
            '           ASSEGNAZIONI SERIE PERCENTILE
            '
            '** CHART PERCENTILI
            Select Case NumeroCurve
                ' NumeroCurve 11 means nine percentile series, 9 seven, 7 five, 5 three. It picks
                ' the legend labels here, the series built later, the top column for the Y range,
                ' and is passed on to CalcoloPercentile.
                Case 11
                    ' The two lists differ only at the third and seventh label (15/85 versus
                    ' 10/90); the colours are the same for both.
                    Select Case TipoGrafico
                        Case 0, 1, 2, 16, 18
                            '
                            '               RIFERIMENTI DEI GRAFICI PERCENTILE DI CRESCITA,LO STESSO PER PESO ALTEZZA,BMI,CIRCONFERENZA CRANICA    (DA 0 A 36)                  

                            Perc1 = "Percentile 3"
                            Perc2 = "Percentile 5"
                            Perc3 = "Percentile 15"
                            Perc4 = "Percentile 25"
                            Perc5 = "Percentile 50"
                            Perc6 = "Percentile 75"
                            Perc7 = "Percentile 85"
                            Perc8 = "Percentile 95"
                            Perc9 = "Percentile 97"
                            TitoloLegendaDati = "Valori delle Misure"
                            TitoloLegendaCurva = "Curva di Crescita"

                            coloreLineaPerc1 = Color.FromArgb(0, 0, 255)
                            coloreLineaPerc2 = Color.FromArgb(255, 210, 95)
                            coloreLineaPerc3 = Color.FromArgb(105, 0, 130)
                            coloreLineaPerc4 = Color.FromArgb(158, 128, 43)
                            coloreLineaPerc5 = Color.FromArgb(255, 0, 0)
                            coloreLineaPerc6 = Color.FromArgb(0, 128, 0)
                            coloreLineaPerc7 = Color.FromArgb(174, 0, 255)
                            coloreLineaPerc8 = Color.FromArgb(0, 174, 255)
                            coloreLineaPerc9 = Color.FromArgb(203, 150, 0)
                            coloreSerieValori = Color.Red
                            coloreSerieCurva = Color.Black
                        Case 3, 4, 5, 15
                            'RIFERIMENTI DEI GRAFICI PERCENTILE DI CRESCITA,LO STESSO PER PESO ALTEZZA,BMI,CIRCONFERENZA CRANICA    (DA 2 A 18) ANNI
                            Perc1 = "Percentile 3"
                            Perc2 = "Percentile 5"
                            Perc3 = "Percentile 10"
                            Perc4 = "Percentile 25"
                            Perc5 = "Percentile 50"
                            Perc6 = "Percentile 75"
                            Perc7 = "Percentile 90"
                            Perc8 = "Percentile 95"
                            Perc9 = "Percentile 97"
                            TitoloLegendaDati = "Valori delle Misure"
                            TitoloLegendaCurva = "Curva di Crescita"
                            coloreLineaPerc1 = Color.FromArgb(0, 0, 255)
                            coloreLineaPerc2 = Color.FromArgb(255, 210, 95)
                            coloreLineaPerc3 = Color.FromArgb(105, 0, 130)
                            coloreLineaPerc4 = Color.FromArgb(158, 128, 43)
                            coloreLineaPerc5 = Color.FromArgb(255, 0, 0)
                            coloreLineaPerc6 = Color.FromArgb(0, 128, 0)
                            coloreLineaPerc7 = Color.FromArgb(174, 0, 255)
                            coloreLineaPerc8 = Color.FromArgb(0, 174, 255)
                            coloreLineaPerc9 = Color.FromArgb(203, 150, 0)
                            coloreSerieValori = Color.Red
                            coloreSerieCurva = Color.Black

                    End Select
                    '
                Case 9
                    'LUNGHEZZA,PESO,BMI, CIRCONFERENZA CRANICA (DA 0 A 216) 
                    Select Case TipoGrafico
                        ' This list holds every type that sets NumeroCurve to 9, so each gets
                        ' labels and colours. A new type with NumeroCurve 9 must be added here
                        ' too, or its series get empty legend texts and default colours.
                        Case 6, 8, 10, 12, 13, 17, 19, 20, 21, 22
                            '
                            '               RIFERIMENTI DEI GRAFICI PERCENTILE DI CRESCITA,LO STESSO PER PESO ALTEZZA,BMI,CIRCONFERENZA CRANICA  
                            Perc1 = "Percentile 5"
                            Perc2 = "Percentile 10"
                            Perc3 = "Percentile 25"
                            Perc4 = "Percentile 50"
                            Perc5 = "Percentile 75"
                            Perc6 = "Percentile 90"
                            Perc7 = "Percentile 95"
                            TitoloLegendaDati = "Valori delle Misure"
                            TitoloLegendaCurva = "Curva di Crescita"
                            coloreLineaPerc1 = Color.FromArgb(0, 0, 255)
                            coloreLineaPerc2 = Color.FromArgb(255, 210, 95)
                            coloreLineaPerc3 = Color.FromArgb(105, 0, 130)
                            coloreLineaPerc4 = Color.FromArgb(158, 128, 43)
                            coloreLineaPerc5 = Color.FromArgb(255, 0, 0)
                            coloreLineaPerc6 = Color.FromArgb(0, 128, 0)
                            coloreLineaPerc7 = Color.FromArgb(174, 0, 255)
                            coloreSerieValori = Color.Red
                            coloreSerieCurva = Color.Black
                    End Select
                Case 7
                    Select Case TipoGrafico
                        Case 7, 9, 11
                            Perc1 = "Percentile 5"
                            Perc2 = "Percentile 15"
                            Perc3 = "Percentile 50"
                            Perc4 = "Percentile 75"
                            Perc5 = "Percentile 95"
                            TitoloLegendaDati = "Valori delle Misure"
                            TitoloLegendaCurva = "Curva di Crescita"
                            coloreLineaPerc1 = Color.FromArgb(0, 0, 255)
                            coloreLineaPerc2 = Color.FromArgb(255, 210, 95)
                            coloreLineaPerc3 = Color.FromArgb(105, 0, 130)
                            coloreLineaPerc4 = Color.FromArgb(158, 128, 43)
                            coloreLineaPerc5 = Color.FromArgb(255, 0, 0)
                            coloreSerieValori = Color.Red
                            coloreSerieCurva = Color.Black

                    End Select
                Case 5
                    'CIRCONFERENZA CRANICA 
                    Select Case TipoGrafico
                        Case 14
                            Perc1 = "Percentile 15"
                            Perc2 = "Percentile 50"
                            Perc3 = "Percentile 95"
                            TitoloLegendaDati = "Valori delle Misure"
                            TitoloLegendaCurva = "Curva di Crescita"
                            coloreLineaPerc1 = Color.FromArgb(0, 0, 255)
                            coloreLineaPerc2 = Color.FromArgb(255, 210, 95)
                            coloreLineaPerc3 = Color.FromArgb(105, 0, 130)
                            coloreSerieValori = Color.Red
                            coloreSerieCurva = Color.Black
                    End Select
            End Select
            '
            '
            '************************************************************************************************************
            '
            '                       AGGIORNAMENTO DB CHART
            '
            '
            Select Case TipoGrafico
                ' CDC age charts read up to XmaxPer + 1. With intervallo 1 the filter becomes eta
                ' <= 37, so a reference row at 37 months, when present, is read although the axis
                ' ends at 36. Because CONVERT(int, Eta) truncates, a fractional age such as 216.5
                ' with step 12 passes both the step test and the raised bound.
                Case 3, 4, 5
                    StadStringa = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & TipoPer & " and eta >= " & XminPer & " and eta <= " & XmaxPer + 1 & " and (CONVERT(int, Eta) % " & XPassoGrafico & " = 0) order by Eta "
                ' Weight-for-height references are read in full, ordered by Eta. These series take
                ' X from Eta while the X axis is titled and scaled in centimetres, so for these
                ' codes Eta is plotted as a length.
                Case 15, 16, 18
                    StadStringa = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & TipoPer & " order by Eta "
                Case Else
                    ' The remaining types read the reference rows inside the month bounds whose
                    ' whole-month age is a multiple of XPassoGrafico. With step 1, every row in
                    ' range passes, negative months included.
                    StadStringa = "SELECT * FROM datibase.dbo.PedCurveCrescita WHERE TipoPerc = " & TipoPer & " and eta >= " & XminPer & " and eta <= " & XmaxPer & " and (CONVERT(int, Eta) % " & XPassoGrafico & " = 0) order by Eta "
            End Select

            '
            '
            If TipoGrafico = 15 Then
                YminPer = 8
                YmaxPer = 32
                IntervalloAsseY = 1
                IntervalloAsseX = 1
                XMINValori = 77
                XMAXValori = 121
                '
            ElseIf TipoGrafico = 16 Then
                YminPer = 5
                YmaxPer = 30
                IntervalloAsseY = 1
                IntervalloAsseX = 2
                XMINValori = 65
                XMAXValori = 120
                '
            ElseIf TipoGrafico = 18 Then
                YminPer = 5
                YmaxPer = 30
                IntervalloAsseY = 1
                IntervalloAsseX = 2
                XMINValori = 65
                XMAXValori = 120
            Else 'TUTTI GLI ALTRI GRAFICI
                ' PrendiCampo is handed a condition ending in "order by perc1 asc", and its result
                ' is used as the lowest Perc1 in the month range. An empty string means no row
                ' matched.
                conn.Open()
                Dim RitornoDato As String = PrendiCampo("datibase.dbo.PedCurveCrescita", "Perc1", "TipoPerc =" & TipoPer & " and eta >= " & XminPer & " and eta <= " & XmaxPer & " order by perc1 asc", conn)
                conn.Close()
                If RitornoDato <> "" Then
                    ' CInt moves a value by at most half a unit, so subtracting 1 keeps the bound
                    ' below the curve. A lowest Perc1 of 47.6 rounds to 48 and gives 47; 47.3
                    ' gives 46. An empty result puts the bottom at 0.
                    YminPer = CInt(RitornoDato) - 1
                Else
                    YminPer = 0
                End If
                conn.Open()
                ' & binds looser than -, so with NumeroCurve 11 this reads column Perc9, the
                ' highest of the nine curves; 9 reads Perc7, 7 reads Perc5, 5 reads Perc3.
                ' NumeroCurve must therefore stay two more than the number of PercN columns drawn
                ' for the chart type.
                Dim RitornoDato1 As String = PrendiCampo("datibase.dbo.PedCurveCrescita", "Perc" & NumeroCurve - 2, "TipoPerc =" & TipoPer & " and eta >= " & XminPer & " and eta <= " & XmaxPer & " order by perc" & NumeroCurve - 2 & " desc", conn)
                conn.Close()
                If RitornoDato1 <> "" Then
                    ' Mirror of the minimum: the top value is rounded and raised by 1, so 102.4
                    ' gives 103. With no matching row, YmaxPer is 0.
                    YmaxPer = CInt(RitornoDato1) + 1
                Else
                    YmaxPer = 0
                End If
            End If
            '
            '
            Dim myConn As New SqlConnection(ConnStrDatiBase)
            ' The adapter opens and closes myConn itself during Fill. The rows land in a table
            ' named PedCurveCrescita, the name used again when the chart's DataSource is set.
            Dim myAdapter As New SqlDataAdapter(StadStringa, myConn)
            Dim myData As New DataSet

            myAdapter.Fill(myData, "PedCurveCrescita")
            ' Clearing first means a repeated call rebuilds the chart instead of stacking areas,
            ' legends and series. The name lookups below then find only the objects added in this
            ' call.
            ChartSerie.Series.Clear()
            ChartSerie.ChartAreas.Clear()
            ChartSerie.Legends.Clear()

            Dim myChartArea As New ChartArea
            Dim myLegend As New Legend
            Controls.Add(ChartSerie)
            ChartSerie.Name = "ChartSerie"
            ChartSerie.TabIndex = 0
            ChartSerie.Text = TitoloGrafico

            ' The area and legend names set here are the keys used by Serie1 and by the axis
            ' settings below.
            myChartArea.Name = "ChartAreaSerie"
            ChartSerie.ChartAreas.Add(myChartArea)

            myLegend.Name = "LegendSerie"
            myLegend.ItemColumnSeparator = LegendSeparatorStyle.GradientLine
            myLegend.ItemColumnSeparatorColor = Color.Black
            myLegend.ItemColumnSpacing = 350
            ChartSerie.Legends.Add(myLegend)

            myChartArea.AxisY.Title = TitoloAsseY
            myChartArea.AxisY.TextOrientation = TextOrientation.Rotated270
            myChartArea.AxisX.Title = TitoloAsseX

            ' Axis bounds and steps come from the range and type blocks above. X is in centimetres
            ' for weight-for-height and in months otherwise.
            ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Minimum = XMINValori
            ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Maximum = XMAXValori
            ChartSerie.ChartAreas("ChartAreaSerie").AxisY.Minimum = YminPer
            ChartSerie.ChartAreas("ChartAreaSerie").AxisY.Maximum = YmaxPer
            ChartSerie.ChartAreas("ChartAreaSerie").AxisX.Interval = IntervalloAsseX 'gestione scala percentili
            ChartSerie.ChartAreas("ChartAreaSerie").AxisY.Interval = IntervalloAsseY 'gestione scala medico prova unita di posizione

            '' ASSEGNAZIONE SERIE AL GRAFICO
            Select Case NumeroCurve
                ' The number of series follows NumeroCurve as above. Only Series1 names the area
                ' and legend; the later series are added while ChartAreaSerie and LegendSerie are
                ' the only area and legend.
                Case 11
                    ' Series1 is bound to column Perc1 of the reference table, with Eta as X.
                    ' Series2 to Series9 repeat the pattern with the next PercN column, each
                    ' taking its legend text and colour from the matching variables.
                    Dim Serie1 As New Series
                    ChartSerie.Series.Add(Serie1)
                    Serie1.ChartArea = "ChartAreaSerie"
                    Serie1.Legend = "LegendSerie"
                    ChartSerie.Legends("LegendSerie").Docking = Docking.Bottom
                    Serie1.Name = "Series1"
                    Serie1.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series1").XValueMember = "Eta"
                    ChartSerie.Series("Series1").YValueMembers = "Perc1"
                    ChartSerie.Series("Series1").BorderWidth = 1
                    ChartSerie.Series("Series1").LegendText = Perc1
                    ChartSerie.Series("Series1").Color = coloreLineaPerc1

                    Dim Serie2 As New Series
                    ChartSerie.Series.Add(Serie2)
                    Serie2.Name = "Series2"
                    Serie2.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series2").XValueMember = "Eta"
                    ChartSerie.Series("Series2").YValueMembers = "Perc2"
                    ChartSerie.Series("Series2").BorderWidth = 1
                    ChartSerie.Series("Series2").LegendText = Perc2
                    ChartSerie.Series("Series2").Color = coloreLineaPerc2

                    Dim Serie3 As New Series
                    ChartSerie.Series.Add(Serie3)
                    Serie3.Name = "Series3"
                    Serie3.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series3").XValueMember = "Eta"
                    ChartSerie.Series("Series3").YValueMembers = "Perc3"
                    ChartSerie.Series("Series3").BorderWidth = 1
                    ChartSerie.Series("Series3").LegendText = Perc3
                    ChartSerie.Series("Series3").Color = coloreLineaPerc3

                    Dim Serie4 As New Series
                    ChartSerie.Series.Add(Serie4)
                    Serie4.Name = "Series4"
                    Serie4.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series4").XValueMember = "Eta"
                    ChartSerie.Series("Series4").YValueMembers = "Perc4"
                    ChartSerie.Series("Series4").BorderWidth = 1
                    ChartSerie.Series("Series4").LegendText = Perc4
                    ChartSerie.Series("Series4").Color = coloreLineaPerc4

                    Dim Serie5 As New Series
                    ChartSerie.Series.Add(Serie5)
                    Serie5.Name = "Series5"
                    Serie5.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series5").XValueMember = "Eta"
                    ChartSerie.Series("Series5").YValueMembers = "Perc5"
                    ChartSerie.Series("Series5").BorderWidth = 1
                    ChartSerie.Series("Series5").LegendText = Perc5
                    ChartSerie.Series("Series5").Color = coloreLineaPerc5

                    Dim Serie6 As New Series
                    ChartSerie.Series.Add(Serie6)
                    Serie6.Name = "Series6"
                    Serie6.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series6").XValueMember = "Eta"
                    ChartSerie.Series("Series6").YValueMembers = "Perc6"
                    ChartSerie.Series("Series6").BorderWidth = 1
                    ChartSerie.Series("Series6").LegendText = Perc6
                    ChartSerie.Series("Series6").Color = coloreLineaPerc6

                    Dim Serie7 As New Series
                    ChartSerie.Series.Add(Serie7)
                    Serie7.Name = "Series7"
                    Serie7.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series7").XValueMember = "Eta"
                    ChartSerie.Series("Series7").YValueMembers = "Perc7"
                    ChartSerie.Series("Series7").BorderWidth = 1
                    ChartSerie.Series("Series7").LegendText = Perc7
                    ChartSerie.Series("Series7").Color = coloreLineaPerc7

                    Dim Serie8 As New Series
                    ChartSerie.Series.Add(Serie8)
                    Serie8.Name = "Series8"
                    Serie8.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series8").XValueMember = "Eta"
                    ChartSerie.Series("Series8").YValueMembers = "Perc8"
                    ChartSerie.Series("Series8").BorderWidth = 1
                    ChartSerie.Series("Series8").LegendText = Perc8
                    ChartSerie.Series("Series8").Color = coloreLineaPerc8

                    Dim Serie9 As New Series
                    ChartSerie.Series.Add(Serie9)
                    Serie9.Name = "Series9"
                    Serie9.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series9").XValueMember = "Eta"
                    ChartSerie.Series("Series9").YValueMembers = "Perc9"
                    ChartSerie.Series("Series9").BorderWidth = 1
                    ChartSerie.Series("Series9").LegendText = Perc9
                    ChartSerie.Series("Series9").Color = coloreLineaPerc9

                Case 9
                    ' Seven series, Perc1 to Perc7, labelled above as percentiles 5 to 95 for
                    ' these types.
                    Dim Serie1 As New Series
                    ChartSerie.Series.Add(Serie1)
                    Serie1.ChartArea = "ChartAreaSerie"
                    Serie1.Legend = "LegendSerie"
                    ChartSerie.Legends("LegendSerie").Docking = Docking.Bottom
                    Serie1.Name = "Series1"
                    Serie1.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series1").XValueMember = "Eta"
                    ChartSerie.Series("Series1").YValueMembers = "Perc1"
                    ChartSerie.Series("Series1").BorderWidth = 1
                    ChartSerie.Series("Series1").LegendText = Perc1
                    ChartSerie.Series("Series1").Color = coloreLineaPerc1

                    Dim Serie2 As New Series
                    ChartSerie.Series.Add(Serie2)
                    Serie2.Name = "Series2"
                    Serie2.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series2").XValueMember = "Eta"
                    ChartSerie.Series("Series2").YValueMembers = "Perc2"
                    ChartSerie.Series("Series2").BorderWidth = 1
                    ChartSerie.Series("Series2").LegendText = Perc2
                    ChartSerie.Series("Series2").Color = coloreLineaPerc2

                    Dim Serie3 As New Series
                    ChartSerie.Series.Add(Serie3)
                    Serie3.Name = "Series3"
                    Serie3.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series3").XValueMember = "Eta"
                    ChartSerie.Series("Series3").YValueMembers = "Perc3"
                    ChartSerie.Series("Series3").BorderWidth = 1
                    ChartSerie.Series("Series3").LegendText = Perc3
                    ChartSerie.Series("Series3").Color = coloreLineaPerc3

                    Dim Serie4 As New Series
                    ChartSerie.Series.Add(Serie4)
                    Serie4.Name = "Series4"
                    Serie4.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series4").XValueMember = "Eta"
                    ChartSerie.Series("Series4").YValueMembers = "Perc4"
                    ChartSerie.Series("Series4").BorderWidth = 1
                    ChartSerie.Series("Series4").LegendText = Perc4
                    ChartSerie.Series("Series4").Color = coloreLineaPerc4

                    Dim Serie5 As New Series
                    ChartSerie.Series.Add(Serie5)
                    Serie5.Name = "Series5"
                    Serie5.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series5").XValueMember = "Eta"
                    ChartSerie.Series("Series5").YValueMembers = "Perc5"
                    ChartSerie.Series("Series5").BorderWidth = 1
                    ChartSerie.Series("Series5").LegendText = Perc5
                    ChartSerie.Series("Series5").Color = coloreLineaPerc5

                    Dim Serie6 As New Series
                    ChartSerie.Series.Add(Serie6)
                    Serie6.Name = "Series6"
                    Serie6.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series6").XValueMember = "Eta"
                    ChartSerie.Series("Series6").YValueMembers = "Perc6"
                    ChartSerie.Series("Series6").BorderWidth = 1
                    ChartSerie.Series("Series6").LegendText = Perc6
                    ChartSerie.Series("Series6").Color = coloreLineaPerc6

                    Dim Serie7 As New Series
                    ChartSerie.Series.Add(Serie7)
                    Serie7.Name = "Series7"
                    Serie7.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series7").XValueMember = "Eta"
                    ChartSerie.Series("Series7").YValueMembers = "Perc7"
                    ChartSerie.Series("Series7").BorderWidth = 1
                    ChartSerie.Series("Series7").LegendText = Perc7
                    ChartSerie.Series("Series7").Color = coloreLineaPerc7

                Case 7
                    ' Five series, for percentiles 5, 15, 50, 75 and 95; reached by types 7, 9 and
                    ' 11.
                    Dim Serie1 As New Series
                    ChartSerie.Series.Add(Serie1)
                    Serie1.ChartArea = "ChartAreaSerie"
                    Serie1.Legend = "LegendSerie"
                    ChartSerie.Legends("LegendSerie").Docking = Docking.Bottom
                    Serie1.Name = "Series1"
                    Serie1.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series1").XValueMember = "Eta"
                    ChartSerie.Series("Series1").YValueMembers = "Perc1"
                    ChartSerie.Series("Series1").BorderWidth = 1
                    ChartSerie.Series("Series1").LegendText = Perc1
                    ChartSerie.Series("Series1").Color = coloreLineaPerc1

                    Dim Serie2 As New Series
                    ChartSerie.Series.Add(Serie2)
                    Serie2.Name = "Series2"
                    Serie2.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series2").XValueMember = "Eta"
                    ChartSerie.Series("Series2").YValueMembers = "Perc2"
                    ChartSerie.Series("Series2").BorderWidth = 1
                    ChartSerie.Series("Series2").LegendText = Perc2
                    ChartSerie.Series("Series2").Color = coloreLineaPerc2

                    Dim Serie3 As New Series
                    ChartSerie.Series.Add(Serie3)
                    Serie3.Name = "Series3"
                    Serie3.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series3").XValueMember = "Eta"
                    ChartSerie.Series("Series3").YValueMembers = "Perc3"
                    ChartSerie.Series("Series3").BorderWidth = 1
                    ChartSerie.Series("Series3").LegendText = Perc3
                    ChartSerie.Series("Series3").Color = coloreLineaPerc3

                    Dim Serie4 As New Series
                    ChartSerie.Series.Add(Serie4)
                    Serie4.Name = "Series4"
                    Serie4.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series4").XValueMember = "Eta"
                    ChartSerie.Series("Series4").YValueMembers = "Perc4"
                    ChartSerie.Series("Series4").BorderWidth = 1
                    ChartSerie.Series("Series4").LegendText = Perc4
                    ChartSerie.Series("Series4").Color = coloreLineaPerc4

                    Dim Serie5 As New Series
                    ChartSerie.Series.Add(Serie5)
                    Serie5.Name = "Series5"
                    Serie5.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series5").XValueMember = "Eta"
                    ChartSerie.Series("Series5").YValueMembers = "Perc5"
                    ChartSerie.Series("Series5").BorderWidth = 1
                    ChartSerie.Series("Series5").LegendText = Perc5
                    ChartSerie.Series("Series5").Color = coloreLineaPerc5
                Case 5
                    'CIRCONFERENZA CRANICA
                    Dim Serie1 As New Series
                    ChartSerie.Series.Add(Serie1)
                    Serie1.ChartArea = "ChartAreaSerie"
                    Serie1.Legend = "LegendSerie"
                    ChartSerie.Legends("LegendSerie").Docking = Docking.Bottom
                    Serie1.Name = "Series1"
                    Serie1.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series1").XValueMember = "Eta"
                    ChartSerie.Series("Series1").YValueMembers = "Perc1"
                    ChartSerie.Series("Series1").BorderWidth = 1
                    ChartSerie.Series("Series1").LegendText = Perc1
                    ChartSerie.Series("Series1").Color = coloreLineaPerc1

                    Dim Serie2 As New Series
                    ChartSerie.Series.Add(Serie2)
                    Serie2.Name = "Series2"
                    Serie2.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series2").XValueMember = "Eta"
                    ChartSerie.Series("Series2").YValueMembers = "Perc2"
                    ChartSerie.Series("Series2").BorderWidth = 1
                    ChartSerie.Series("Series2").LegendText = Perc2
                    ChartSerie.Series("Series2").Color = coloreLineaPerc2

                    Dim Serie3 As New Series
                    ChartSerie.Series.Add(Serie3)
                    Serie3.Name = "Series3"
                    Serie3.ChartType = DataVisualization.Charting.SeriesChartType.Spline
                    ChartSerie.Series("Series3").XValueMember = "Eta"
                    ChartSerie.Series("Series3").YValueMembers = "Perc3"
                    ChartSerie.Series("Series3").BorderWidth = 1
                    ChartSerie.Series("Series3").LegendText = Perc3
                    ChartSerie.Series("Series3").Color = coloreLineaPerc3

            End Select

            ' The percentile series take their points from this table through the member names set
            ' above. The two measurement series added below get no member names and are filled
            ' point by point in the loop.
            ChartSerie.DataSource = myData.Tables("PedCurveCrescita")
            '////////////////////////////////////////////////////////////////////////////////////
            '                       VALORIZZAZIONE SERIE VALORI
            '////////////////////////////////////////////////////////////////////////////////////
            '
            '
            '
            If TipoGrafico = 2 Or TipoGrafico = 5 Then '//////// TIPO GRAFICO BMI
                ' BMI charts select bmi first so that column 0 is the value plotted. Of the other
                ' columns, the loop uses only eta.
                StadStringa = "SELECT bmi," &
                    "datediff(month,@DataNascita,Data) as eta," &
                    "Lunghezza,Peso,data " &
                     "FROM PedCurveGrafici where Codice = @Codice and datediff(month,@DataNascita,Data) >= " & XminPer & " and datediff(month,@DataNascita,Data) <= " & XmaxPer & " order by data"
            ElseIf TipoGrafico = 15 Or TipoGrafico = 16 Or TipoGrafico = 18 Then
                'grafici rapporto peso altezza
                StadStringa = "SELECT " & ColonnaMisura & " , peso,data,datediff(month,@DataNascita,Data) as eta FROM PedCurveGrafici where Codice = @Codice and datediff(month,@DataNascita,Data) >= " & XminPer & " and datediff(month,@DataNascita,Data) <= " & XmaxPer & " order by data"
            Else
                ' Each remaining type has its measurement in column 0 and the age in months in
                ' eta. SQL Server's datediff counts month boundaries crossed, so a visit on 1
                ' February for a child born on 31 January already has eta 1.
                StadStringa = "SELECT " & ColonnaMisura & ", datediff(month,@DataNascita,Data) as eta,data FROM PedCurveGrafici where Codice = @Codice and datediff(month,@DataNascita,Data) >= " & XminPer & " and datediff(month,@DataNascita,Data) <= " & XmaxPer & " order by data"
            End If
            '
            '

            Dim cmd As New SqlCommand(StadStringa, sqlconnDB)
            ' The birth date is sent as the label's text and converted by SQL Server inside
            ' datediff. Its format must therefore be one the server reads as a date.
            cmd.Parameters.AddWithValue("@DataNascita", MDIMenuold.lblDataNascita.Text)
            cmd.Parameters.AddWithValue("@Codice", Replace(MyID, "'", ""))
            Dim myReader As SqlDataReader = cmd.ExecuteReader()

            ' SeriesValori shows a red marker for each row plotted. SeriesValoriCurva is a thick
            ' black spline through only the rows that pass the positive checks in the loop.
            Dim serie As New System.Windows.Forms.DataVisualization.Charting.Series 'SERIE VALORI
            Dim serieValoriCurva As New System.Windows.Forms.DataVisualization.Charting.Series
            ChartSerie.Series.Add(serie)
            ChartSerie.Series.Add(serieValoriCurva)
            serie.Name = "SeriesValori"
            serieValoriCurva.Name = "SeriesValoriCurva"
            serie.ChartType = DataVisualization.Charting.SeriesChartType.Point
            serieValoriCurva.ChartType = DataVisualization.Charting.SeriesChartType.Spline

            ChartSerie.Series("SeriesValori").Color = Color.Red
            ChartSerie.Series("SeriesValori").MarkerSize = 7
            ChartSerie.Series("SeriesValoriCurva").Color = Color.Black
            ChartSerie.Series("SeriesValoriCurva").BorderWidth = 5

            ChartSerie.Series("SeriesValori").LegendText = TitoloLegendaDati
            ChartSerie.Series("SeriesValoriCurva").LegendText = TitoloLegendaCurva

            ' k starts at -1, so the first row makes it 0, the index of the point that row adds.
            ' Each branch adds one SeriesValori point per row ahead of the checks that use
            ' Points(k), which keeps Points(k) on the current row's point.
            Dim k As Int32 = -1
            Dim StringaPercentile As String = ""
            ' The velocity charts' measurement of the last visit read; 0 until one has been read.
            Dim ValorePrecedente As Double = 0
            While myReader.Read()
                k = k + 1
                ' Reset for every row, so a row that gets no percentile text does not carry the
                ' previous row's.
                StringaPercentile = ""
                If TipoGrafico = 15 Or TipoGrafico = 16 Or TipoGrafico = 18 Then
                    ' X is the length and Y the weight. The percentile for that weight is computed
                    ' at the child's length, passed where the age goes for the other charts.
                    ChartSerie.Series("SeriesValori").Points.AddXY(myReader(0), myReader(1))
                    If Not IsDBNull(myReader(1)) And Not IsDBNull(myReader(0)) Then
                        If CDbl(myReader(1)) > 0 And CDbl(myReader(0)) > 0 Then
                            ' "##,#0.00" gives two decimals with the current culture's separators:
                            ' 12.3 becomes 12.30, or 12,30 under an Italian culture.
                            ' StringaPercentile, cleared above, is then read back as the point's
                            ' tooltip.
                            CalcoloPercentile(TipoPer, Format(myReader(1), "##,#0.00"), StringaPercentile, myReader(0), False, 0, 0, NumeroCurve)
                            ChartSerie.Series("SeriesValori").Points(k).ToolTip = StringaPercentile
                            ' The label shows the length, not the weight.
                            ChartSerie.Series("SeriesValori").Points(k).Label = myReader(0)
                            ChartSerie.Series("SeriesValoriCurva").Points.AddXY(myReader(0), myReader(1))
                        End If
                    End If
                ElseIf TipoGrafico = 12 Or TipoGrafico = 13 Or TipoGrafico = 14 Then
                    ' Each velocity row opens a connection to the ConnStrDBMEdico database for two
                    ' lookups. Both depend only on the patient and XminPer, so every row gets the
                    ' same birth value and visit count.
                    Dim sqlconn As New SqlConnection(ConnStrDBMEdico)
                    Dim RidCirc As Double = 0
                    Dim ValoreRitornoDato As String
                    sqlconn.Open()
                    ' Points in the returned text become commas so that CDbl reads the birth value
                    ' as a decimal under a comma-decimal culture such as Italian: 3.25 becomes
                    ' 3,25.
                    ValoreRitornoDato = Replace(PrendiCampo("PedSchedaNeonatologica", SerieCurva, "Codice=" & MyID, sqlconn), ".", ",")
                    sqlconn.Close()

                    Dim ConteggioRecord As Integer
                    sqlconn.Open()
                    ' Counts the patient's visits from XminPer up to 36 months; the upper bound is
                    ' 36 whatever XmaxPer is. Val turns a non-numeric result into 0.
                    ConteggioRecord = Val(PrendiCampo("PedCurveGrafici", "count(*)", "Codice = " & MyID & " and datediff(month,'" & MDIMenuold.lblDataNascita.Text & "',Data) >= " & XminPer & " and datediff(month,'" & MDIMenuold.lblDataNascita.Text & "',Data) <= 36", sqlconn))
                    sqlconn.Close()
                    ' A single visit together with a birth value of 0 stops here with the message
                    ' and nothing more is plotted. An empty birth value is Nothing after Replace,
                    ' which CInt reads as 0. Leaving the loop closes the reader below, so sqlconnDB
                    ' takes the next commands.
                    If ConteggioRecord = 1 And CInt(ValoreRitornoDato) = 0 Then
                        MsgBox(MessaggioErrore, MsgBoxStyle.Critical)
                        Exit While
                    ElseIf Not IsDBNull(myReader(0)) Then
                        ' Each visit's difference is taken from the visit before, the first
                        ' measured one's from the birth value. A visit without this measurement
                        ' (head circumference is optional) keeps RidCirc at 0 and gets no label
                        ' below.
                        If TipoGrafico = 13 Or TipoGrafico = 14 Then
                            ' Length and head circumference share units with the birth value. Born
                            ' at 50 cm and measured at 55 cm gives 5; a later 58 cm gives 3.
                            If ValorePrecedente = 0 Then
                                RidCirc = CDbl(myReader(0)) - CDbl(ValoreRitornoDato)
                            Else
                                RidCirc = CDbl(myReader(0)) - ValorePrecedente
                            End If
                        Else
                            ' Division binds tighter than subtraction, so only the birth value is
                            ' divided by 1000. A birth value of 3250 and a first visit of 4.1 give
                            ' 4.1 - 3.25 = 0.85, and a next visit of 5.0 gives 0.9.
                            If ValorePrecedente = 0 Then
                                RidCirc = CDbl(myReader(0)) - CDbl(ValoreRitornoDato) / 1000
                            Else
                                RidCirc = CDbl(myReader(0)) - ValorePrecedente
                            End If
                        End If
                        ' Rows with a null measurement never reach this line. The next measured
                        ' visit is therefore compared, across the gap, with the last measured one.
                        ValorePrecedente = CDbl(myReader(0))
                    End If

                    ChartSerie.Series("SeriesValori").Points.AddXY(myReader("eta"), RidCirc)
                    If Not IsDBNull(myReader("eta")) And Not IsDBNull(myReader(0)) Then
                        ' The label and curve point need a positive age and a positive raw
                        ' measurement, not a positive difference. A visit lower than the one
                        ' before still joins the curve, with a negative value.
                        If CDbl(myReader("eta")) > 0 And CDbl(myReader(0)) > 0 Then
                            ChartSerie.Series("SeriesValori").Points(k).Label = RidCirc
                            ChartSerie.Series("SeriesValoriCurva").Points.AddXY(myReader("eta"), RidCirc)
                        End If
                    End If
                Else
                    ' The point sits at the age in months, and the percentile is computed for that
                    ' age. Visits in the birth month (eta 0), or with a value that is not
                    ' positive, stay as bare markers without tooltip, label or curve point.
                    ChartSerie.Series("SeriesValori").Points.AddXY(myReader("eta"), myReader(0))
                    If Not IsDBNull(myReader("eta")) And Not IsDBNull(myReader(0)) Then
                        If CDbl(myReader("eta")) > 0 And CDbl(myReader(0)) > 0 Then
                            CalcoloPercentile(TipoPer, Format(myReader(0), "##,#0.00"), StringaPercentile, myReader("eta"), False, 0, 0, NumeroCurve)
                            ChartSerie.Series("SeriesValori").Points(k).ToolTip = StringaPercentile
                            ChartSerie.Series("SeriesValori").Points(k).Label = myReader(0)
                            ChartSerie.Series("SeriesValoriCurva").Points.AddXY(myReader("eta"), myReader(0))
                        End If
                    End If
                End If
            End While
            ' Reached after the last row or the Exit While. When an exception is thrown inside the
            ' loop, control goes to the Catch instead.
            myReader.Close()
            myReader = Nothing

        Catch ex As Exception
            ' The End statement after the message box stops the whole application. Any failure in
            ' the queries, the parsing or the chart setup therefore closes the program rather than
            ' returning to the form.
            MsgBox(ex.Message)
            End
        End Try

    End Sub

End Class
