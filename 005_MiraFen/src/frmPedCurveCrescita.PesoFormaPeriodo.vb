' Handlers on a growth-curve form. One button opens a panel that takes the last recorded weight,
' height and date and fills it with ideal-weight formulas, BMI, basal metabolism, a heart-rate
' range by age and an age corrected for gestation. A second button closes that panel. Option
' buttons choose a curve interval and redraw the chart, or show the period combos, which are
' filled when a period is picked. Each handler shows any exception message and then ends the
' application with End.
Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the other frames through DisattivaFrame and raises GroupBox4 so the results panel is
    ''' drawn above them.
    ''' </summary>
    Private Sub cmdPesoForma_Click(sender As Object, ByVal e As System.EventArgs) Handles cmdPesoForma.Click
        Try

            DisattivaFrame()
            GroupBox4.Visible = True
            GroupBox4.BringToFront()
            ' The source string is split on "|" and read as weight, height, date. If it yields a
            ' single element, as an empty string does, the fields and formulas are skipped, but
            ' the heart-rate and premature-age steps still run.
            Dim xStringa = Split(CurvePerentili.PedUltimiValoriPesoAltezza("Curve"), "|")

            If UBound(xStringa) > 0 Then
                txtUltimoPeso.Text = xStringa(0)
                txtUltimaAltezza.Text = xStringa(1)
                txtData.Text = xStringa(2)

                ' Both weight and height must be non-empty. Otherwise the previous results stay on
                ' screen.
                If txtUltimaAltezza.Text <> "" And txtUltimoPeso.Text <> "" Then
                    If MDIMenuold.lblSesso.Text = "M" Then
                        ' Dots become commas so the text converts implicitly under a comma-decimal
                        ' culture. For a height of 170, Lorenz is 70 - 20/4 = 65.00, Broca is
                        ' 70.00 and Vael is 20*0.75+50 = 65.00.
                        txtLorenz.Text = Format((Replace(txtUltimaAltezza.Text, ".", ",") - 100) - ((Replace(txtUltimaAltezza.Text, ".", ",") - 150) / 4), "##,#0.00")
                        txtBroca.Text = Format(Replace(txtUltimaAltezza.Text, ".", ",") - 100, "##,#0.00")
                        txtVael.Text = Format((Replace(txtUltimaAltezza.Text, ".", ",") - 150) * 0.75 + 50, "##,#0.00")
                        ' The age here is DateDiff in years between birth and measurement date. It
                        ' counts calendar-year boundaries, not completed years. Berthean adds half
                        ' that age to 0.8*(height-100).
                        txtBerthean.Text = Format(0.8 * (Replace(txtUltimaAltezza.Text, ".", ",") - 100) + (DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), CDate(txtData.Text)) / 2), "##,#0.00")
                        txtPerrault.Text = Format(Replace(txtUltimaAltezza.Text, ".", ",") - 100 + (DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), CDate(txtData.Text)) / 10 * 0.9), "##,#0.00")
                        ' Height is converted to metres and squared. For 170 cm, 2.89*22.1 gives
                        ' 63.87.
                        txtKeys.Text = Format(Replace(txtUltimaAltezza.Text, ".", ",") / 100 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100) * 22.1, "##,#0.00")
                        txtTravia.Text = Format(1.012 * Replace(txtUltimaAltezza.Text, ".", ",") - 107.5, "##,#0.00")
                        ' Weight, height and age are combined linearly, rounded to a whole number,
                        ' and suffixed with " Calorie". This result is not passed through Format.
                        txtMetabolismo.Text = (Math.Round((66.473 + (13.751 * Replace(txtUltimoPeso.Text, ".", ",")) + (5.0033 * Replace(txtUltimaAltezza.Text, ".", ",")) - (6.755 * (DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), CDate(txtData.Text))))))) & " Calorie"
                        ' BMI is weight over height in metres squared. For 70 kg and 170 cm,
                        ' 70/2.89 gives 24.22.
                        txtBMI.Text = Format(Replace(txtUltimoPeso.Text, ".", ",") / (Replace(txtUltimaAltezza.Text, ".", ",") / 100 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100)), "##,#0.00")
                        ' IBW is the weight that gives a BMI of 22. For 170 cm that is 63.58.
                        txtIBW.Text = Format(22 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100)), "##,#0.00")
                        ' This line reads IBW back from the text box, so it must run before " kg"
                        ' is appended. For 70 kg, 100 - 7000/63.58 gives -10.10, which is negative
                        ' when the patient is above ideal weight.
                        txtPercIBW.Text = Format(100 - ((Replace(txtUltimoPeso.Text, ".", ",") * 100) / Replace(txtIBW.Text, ".", ",")), "##,#0.00")
                        ' ABW moves 40% of the excess over IBW back onto IBW. For example, 63.58 +
                        ' 0.4*6.42 gives 66.15.
                        txtABW.Text = Format(Replace(txtIBW.Text, ".", ",") + (0.4 * (Replace(txtUltimoPeso.Text, ".", ",") - (Replace(txtIBW.Text, ".", ",")))), "##,#0.00")


                        ' Units are appended only after every calculation that reads these boxes
                        ' has finished.
                        txtIBW.Text = txtIBW.Text & " kg"
                        txtABW.Text = txtABW.Text & " kg"
                    Else
                        ' The other branch uses different coefficients, for example /2, -104, 0.6
                        ' and 20.6. Its first seven results are assigned without Format, so they
                        ' show full double precision.
                        txtLorenz.Text = (Replace(txtUltimaAltezza.Text, ".", ",") - 100) - ((Replace(txtUltimaAltezza.Text, ".", ",") - 150) / 2)
                        txtBroca.Text = Replace(txtUltimaAltezza.Text, ".", ",") - 104
                        txtVael.Text = (Replace(txtUltimaAltezza.Text, ".", ",") - 150) * 0.6 + 50
                        txtBerthean.Text = (0.8 * (Replace(txtUltimaAltezza.Text, ".", ",") - 100) + (DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), CDate(txtData.Text)) / 2))
                        txtPerrault.Text = Replace(txtUltimaAltezza.Text, ".", ",") - 100 + (DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), CDate(txtData.Text)) / 10 * 0.9)
                        txtKeys.Text = Replace(txtUltimaAltezza.Text, ".", ",") / 100 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100) * 20.6
                        txtTravia.Text = 1.012 * Replace(txtUltimaAltezza.Text, ".", ",") - 107.5
                        txtMetabolismo.Text = (Math.Round((655.0955 + (9.463 * Replace(txtUltimoPeso.Text, ".", ",")) + (1.8496 * Replace(txtUltimaAltezza.Text, ".", ",")) - (4.6756 * (DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), CDate(txtData.Text))))))) & " Calorie"
                        txtBMI.Text = Format(Replace(txtUltimoPeso.Text, ".", ",") / (Replace(txtUltimaAltezza.Text, ".", ",") / 100 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100)), "##,#0.00")
                        txtIBW.Text = Format(22 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100 * (Replace(txtUltimaAltezza.Text, ".", ",") / 100)), "##,#0.00")
                        txtPercIBW.Text = Format(100 - ((Replace(txtUltimoPeso.Text, ".", ",") * 100) / Replace(txtIBW.Text, ".", ",")), "##,#0.00")
                        txtABW.Text = Format(Replace(txtIBW.Text, ".", ",") + (0.4 * (Replace(txtUltimoPeso.Text, ".", ",") - (Replace(txtIBW.Text, ".", ",")))), "##,#0.00")

                        txtIBW.Text = txtIBW.Text & " kg"
                        txtABW.Text = txtABW.Text & " kg"
                    End If
                End If
            End If

            ' DateDiff counts year boundaries up to today. The next line subtracts one when this
            ' year's birthday has not arrived yet, which gives completed years.
            Dim xEta As Long = DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), Date.Today)
            If DateAdd(DateInterval.Year, xEta, CDate(MDIMenuold.lblDataNascita.Text)) > Date.Today Then xEta -= 1
            ' The bands are below 2, 2 to 5, 6 to 12 and above 12. Together they cover every whole
            ' age, so the minimum and maximum boxes are always set.
            If xEta < 2 Then
                txtFCMin.Text = 110
                txtFCMax.Text = 160

            ElseIf xEta >= 2 And xEta <= 5 Then
                txtFCMin.Text = 95
                txtFCMax.Text = 140
            ElseIf xEta >= 6 And xEta <= 12 Then
                txtFCMin.Text = 80
                txtFCMax.Text = 120

            ElseIf xEta > 12 Then
                txtFCMin.Text = 60
                txtFCMax.Text = 100

            End If

            ' Months since birth minus a quarter month per gestational week short of 40. For
            ' example, 12 months at 32 weeks gives 12 - 8*0.25 = 10. Val yields 0 for non-numeric
            ' text, which subtracts 10 months.
            txtPrematuri.Text = DateDiff("m", CDate(MDIMenuold.lblDataNascita.Text), Date.Today) - ((40 - Val(indir.PrendiCampo("PedSchedaNeonatologica", "EtaGestaz", "codice=" & indir.MyID, indir.sqlconnDB))) * 0.25)
        Catch ex As Exception
            ' End stops the whole application after the message is shown, not just this handler.
            MsgBox(ex.Message)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Counterpart to cmdPesoForma_Click: re-enables the other frames and hides the results panel.
    ''' </summary>
    Private Sub cmdEsciPeso_Click(sender As Object, ByVal e As System.EventArgs) Handles cmdEsciPeso.Click
        Try

            AttivaFrame()
            GroupBox4.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Shows the from and to combos and fills them through PopolaPeriodo for the chosen index.
    ''' </summary>
    Private Sub cmbPeriodo_SelectedIndexChanged(sender As Object, ByVal e As System.EventArgs) Handles cmbPeriodo.SelectedIndexChanged
        Try
            Label2.Visible = True
            Label3.Visible = True
            cmbDA.Visible = True
            cmbA.Visible = True
            PopolaPeriodo(cmbPeriodo.SelectedIndex)
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' All six option buttons share this handler and are told apart by Tag, which is read
    ''' late-bound from sender.
    ''' </summary>
    Private Sub optPeriodo_Click(sender As Object, ByVal e As System.EventArgs) Handles optPeriodo5.Click, optPeriodo4.Click, optPeriodo3.Click,
        optPeriodo2.Click, optPeriodo1.Click, optPeriodo.Click
        Try
            ' Period controls are hidden first, so switching back to a standard curve clears them.
            ' Case 5 re-shows only the label and cmbPeriodo.
            Label1.Visible = False
            Label2.Visible = False
            Label3.Visible = False

            cmbPeriodo.Visible = False
            cmbDA.Visible = False
            cmbA.Visible = False
            Select Case sender.tag
                Case 0 '"Curve standard"
                    ' Intervallo is a form field passed to GeneraGrafico. Cases 0 to 4 differ only
                    ' in this value.
                    Intervallo = 0
                    TipoGraficoStandard()
                    TipoGraficoDaCostruire(CurvePerentili.Standard)
                    GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
                Case 1 'Curve corrette per gestazionali 37-39 
                    Intervallo = 1
                    TipoGraficoStandard()
                    TipoGraficoDaCostruire(CurvePerentili.Standard)

                    GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
                Case 2 ' "Curve corrette per gestazionali 34-36" 
                    Intervallo = 2
                    TipoGraficoStandard()
                    TipoGraficoDaCostruire(CurvePerentili.Standard)

                    GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
                Case 3 '"Curve corrette per gestazionali 31-33" 
                    Intervallo = 3
                    TipoGraficoStandard()
                    TipoGraficoDaCostruire(CurvePerentili.Standard)

                    GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
                Case 4 '"Curve corrette per gestazionali <31" 
                    Intervallo = 4
                    TipoGraficoStandard()
                    TipoGraficoDaCostruire(CurvePerentili.Standard)

                    GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
                Case 5 'Curve per periodi
                    ' No chart is generated here; drawing waits for the user to pick a period from
                    ' cmbPeriodo.
                    Intervallo = 5
                    Label1.Visible = True
                    cmbPeriodo.Visible = True

            End Select


        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

End Class
