' Supports a growth-curve form: it enables or locks its controls, fills the curve and age-range
' lists, picks a default curve standard and age window from the patient's birth date, and
' estimates adult height from the parents' heights. SettaValoriDefault resets the shared parent
' fields (PadreTrovato, MadreTrovata, CodicePadre, CodiceMadre, AltezzaPadre, AltezzaMadre) and
' then calls VediPresuntaAltezza to fill them. cmdTunner_Click_1 later reuses those same fields to
' prefill the manual-calculation panel in GroupBox3. In every routine that catches, an exception
' shows its message and then End terminates the whole application.
Imports System.io
Imports system.data.sqlclient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Math
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Re-enables the controls that DisattivaFrame locks, so the main form becomes usable again
    ''' once the calculation panel closes.
    ''' </summary>
    Private Sub AttivaFrame()
        Try
            GroupBox2.Enabled = True
            cmbCurve.Enabled = True
            GroupBox1.Enabled = True
            DTData.Enabled = True
            cmdTunner.Enabled = True
            cmdStampa.Enabled = True
            cmdStampaCurva.Enabled = True
            cmdEsci.Enabled = True
            cmdAggiungi.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Locks the main controls while GroupBox3 is open, so the user works only in that panel.
    ''' </summary>
    Private Sub DisattivaFrame()
        Try
            GroupBox2.Enabled = False
            cmbCurve.Enabled = False
            GroupBox1.Enabled = False
            DTData.Enabled = False
            cmdTunner.Enabled = False
            cmdStampa.Enabled = False
            cmdStampaCurva.Enabled = False
            cmdEsci.Enabled = False
            cmdAggiungi.Enabled = False
            ' Clearing these fields here means the panel always opens blank, and cmdTunner_Click_1
            ' fills it only when both parent heights are known.
            lblPrAltezza.Text = ""
            txtAltezzaMadre.Text = ""
            txtAltezzaPadre.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Hides both overlay panels and fills cmbCurve with 23 fixed entries: TANNER at indices 0–4,
    ''' CDC at 5–9, WHO at 10–14, and the other standards at 15–22.
    ''' </summary>
    Private Sub createData()
        Try
            GroupBox3.Visible = False
            GroupBox4.Visible = False
            ' DropDownList stops the user from typing free text, so SelectedIndex always points to
            ' one of the inserted entries.
            cmbCurve.DropDownStyle = ComboBoxStyle.DropDownList
            cmbCurve.Items.Insert(0, "TANNER - Curva Crescita Età - Altezza")
            cmbCurve.Items.Insert(1, "TANNER - Curva Crescita Età - Peso")
            cmbCurve.Items.Insert(2, "TANNER - Curva Crescita Età - BMI")
            cmbCurve.Items.Insert(3, "TANNER - Curva Crescita Età - Circonferenza Cranica")
            cmbCurve.Items.Insert(4, "TANNER - Curva Crescita Rapporto Peso - Altezza")
            cmbCurve.Items.Insert(5, "CDC - Curva Crescita Età - Altezza")
            cmbCurve.Items.Insert(6, "CDC - Curva Crescita Età - Peso")
            cmbCurve.Items.Insert(7, "CDC - Curva Crescita Età - BMI")
            cmbCurve.Items.Insert(8, "CDC - Curva Crescita Età - Circonferenza Cranica")
            cmbCurve.Items.Insert(9, "CDC - Curva Crescita Rapporto Peso - Altezza")
            cmbCurve.Items.Insert(10, "WHO - Curva Crescita Età - Altezza")
            cmbCurve.Items.Insert(11, "WHO - Curva Crescita Età - Peso")
            cmbCurve.Items.Insert(12, "WHO - Curva Crescita Età - BMI")
            cmbCurve.Items.Insert(13, "WHO - Curva Crescita Età - Circonferenza Cranica")
            cmbCurve.Items.Insert(14, "WHO - Curva Crescita Rapporto Peso - Altezza")
            cmbCurve.Items.Insert(15, "Altri Standard - Curva Età - Gamba")
            cmbCurve.Items.Insert(16, "Altri Standard - Curva Età - Tronco")
            cmbCurve.Items.Insert(17, "Altri Standard - Curva Età - Torace")
            cmbCurve.Items.Insert(18, "Altri Standard - Curva Età - Addome")
            cmbCurve.Items.Insert(19, "Altri Standard - Curva Età - Pelvi")
            cmbCurve.Items.Insert(20, "Altri Standard - Velocità Peso")
            cmbCurve.Items.Insert(21, "Altri Standard - Velocità Altezza")
            cmbCurve.Items.Insert(22, "Altri Standard - Velocità Circonferenza Cranica")
            cmbPeriodo.DropDownStyle = ComboBoxStyle.DropDownList
            cmbPeriodo.Items.Insert(0, "Mesi")
            cmbPeriodo.Items.Insert(1, "Anni")
            ' Index 6 is the CDC age–weight curve, which becomes the first selection before the
            ' first chart is built.
            cmbCurve.SelectedIndex = 6
            TipoGraficoStandard()
            VediValori(Standard)
            TipoGraficoDaCostruire(Standard)
            GeneraGrafico(1, Standard, TipoGrafico)
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub


    ''' <summary>
    ''' Periodo 0 gives months 0 to 216 (217 items) and periodo 1 gives years 0 to 18 (19 items);
    ''' any other value leaves both lists empty.
    ''' </summary>
    Private Sub PopolaPeriodo(ByVal periodo As Integer)
        Dim G As Double
        Try
            cmbDA.Items.Clear()
            cmbA.Items.Clear()
            cmbDA.DropDownStyle = ComboBoxStyle.DropDownList
            cmbA.DropDownStyle = ComboBoxStyle.DropDownList
            Select Case periodo

                Case 0
                    G = 0
                    Do While G <= 216

                        ' Each item's value equals its index, so callers can select a month or
                        ' year count by setting SelectedIndex to that number.
                        cmbDA.Items.Insert(G, G)

                        cmbA.Items.Insert(G, G)
                        G = G + 1
                    Loop
                Case 1
                    G = 0
                    Do While G <= 18

                        cmbDA.Items.Insert(G, G)

                        cmbA.Items.Insert(G, G)
                        G = G + 1
                    Loop

            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
    ''' <summary>
    ''' Resets the parent lookup state, picks the curve standard from the doctor's settings, loads
    ''' the predicted height, and then chooses the default age window from the months elapsed since
    ''' birth.
    ''' </summary>
    Private Sub SettaValoriDefault()
        Try

            Dim indice As Integer
            PadreTrovato = False
            MadreTrovata = False
            CodicePadre = -1
            CodiceMadre = -1
            FF = -1


            AltezzaPadre = 0
            AltezzaMadre = 0
            ' A CurveCDC value of 0 selects CDC; otherwise CurveWHO equal to 1 selects WHO, and
            ' anything else selects TANNER. Quotes in gCodMED are doubled so the SQL literal stays
            ' intact.
            If Val(PrendiCampo("datibase.dbo.Impostazioni", "Valore", "Chiave='CurveCDC' AND CodMed='" & Replace(gCodMED, "'", "''") & "'", sqlconn)) = 0 Then
                Standard = "CDC"
            Else
                If Val(PrendiCampo("datibase.dbo.Impostazioni", "Valore", "Chiave='CurveWHO' AND CodMed='" & Replace(gCodMED, "'", "''") & "'", sqlconn)) = 1 Then
                    Standard = "WHO"
                Else
                    Standard = "TANNER"
                End If
            End If

            ' When the array has upper bound 0 and the age label reads above 18, cmdAggiungi is
            ' disabled.
            indice = UBound(EtaBambini(Trim(MDIMenuold.lblEta.Text)), 1)
            If indice = 0 Then
                If CDbl(MDIMenuold.lblEta.Text) > 18 Then cmdAggiungi.Enabled = False
            End If
            VediPresuntaAltezza()
            ' Up to 24 months selects optPeriodo and 25–36 months selects optPeriodo1. Beyond that
            ' the custom range optPeriodo5 is used, in months up to 108 and in years after that.
            If DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) <= 24 Then
                optPeriodo.Checked = True

            ElseIf DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) <= 36 Then
                optPeriodo1.Checked = True

            ElseIf DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) > 36 And DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) <= 108 Then
                optPeriodo5.Checked = True
                Label1.Visible = True
                cmbPeriodo.Visible = True
                cmbPeriodo.SelectedIndex = 0
                PopolaPeriodo(0)
                ' The window spans 24 months on each side of the current age; for example, 60
                ' months gives 36 to 84. At most 108 months the upper end is 132, which stays
                ' within the 0–216 list.
                cmbDA.SelectedIndex = DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) - 24
                cmbA.SelectedIndex = DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) + 24


            ElseIf DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) > 108 And DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) < 190 Then
                optPeriodo5.Checked = True
                Label1.Visible = True
                cmbPeriodo.Visible = True
                cmbPeriodo.SelectedIndex = 1
                PopolaPeriodo(1)
                ' DateDiff with DateInterval.Year counts calendar-year boundaries, not completed
                ' years, so the window is that count minus 2 to plus 2. Below 190 months the count
                ' is at most 16, so the upper index stays at or below 18.
                cmbDA.SelectedIndex = DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) - 2
                cmbA.SelectedIndex = DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) + 2
            ElseIf DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) >= 190 Then
                optPeriodo5.Checked = True
                Label1.Visible = True
                cmbPeriodo.Visible = True
                cmbPeriodo.SelectedIndex = 1
                PopolaPeriodo(1)
                cmbDA.SelectedIndex = DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) - 2
                ' From 190 months on, the window ends at the current year count instead of two
                ' years later.
                cmbA.SelectedIndex = DateDiff(DateInterval.Year, CDate(MDIMenuold.lblDataNascita.Text), Date.Today)

            End If


        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub
    ''' <summary>
    ''' Finds both parents' heights and, if both are positive, writes the mid-parental target: for a
    ''' boy (father + mother + 12) / 2, for a girl (mother + father − 12) / 2. With 180 and 165 this
    ''' gives 178.5 for a boy and 166.5 for a girl.
    ''' </summary>
    Private Sub VediPresuntaAltezza()
        Dim DBLocale As SqlDataReader
        Dim DBLocaleCMD As SqlCommand
        Dim DBLocaleMedico As SqlConnection
        Try

            ' When FF comes back as "-1" or empty, both heights are read from the Tunner row for
            ' this patient.
            FF = PrendiCampo("[Anagrafica Pazienti]", "FF", "codice=" & MyID, sqlconnDB)
            If FF = "-1" Or FF = "" Then
                AltezzaMadre = Val(PrendiCampo("Tunner", "AltezzaMadre", "codice=" & MyID, sqlconnDB))
                AltezzaPadre = Val(PrendiCampo("Tunner", "AltezzaPadre", "codice=" & MyID, sqlconnDB))
            Else
                ' Otherwise every patient record sharing the same FF value is scanned for adult
                ' relatives.
                DBLocaleCMD = New SqlCommand("Select Codice,Sesso,GradoParentela,età From [Anagrafica Pazienti] where FF=@FF", sqlconnDB)
                DBLocaleCMD.Parameters.AddWithValue("@FF", FF)
                DBLocale = DBLocaleCMD.ExecuteReader
                ' Heights are read on a second connection that is opened and closed around each
                ' lookup, because the reader is still open on sqlconnDB.
                DBLocaleMedico = New SqlConnection(ConnStrDBMEdico)
                Do While DBLocale.Read
                    ' A row counts as father when it is not "Figlio/a", is male and is older than
                    ' 18. Its height is the latest non-null Altezza in Pressione, ordered by date
                    ' descending.
                    If Not Trim(DBLocale("GradoParentela")) = "Figlio/a" And DBLocale("Sesso") = "M" And DBLocale("età") > 18 Then
                        DBLocaleMedico.Open()
                        AltezzaPadre = Val(PrendiCampo("Pressione", "Altezza", "Codice='" & Replace(DBLocale("codice").ToString(), "'", "''") & "' and NOT(Altezza) IS NULL  order by data desc", DBLocaleMedico))
                        DBLocaleMedico.Close()

                        If AltezzaPadre > 0 Then PadreTrovato = True
                        ' When several rows qualify, later rows overwrite the height and code,
                        ' while the found flag stays True once set.
                        CodicePadre = DBLocale("Codice")
                    End If
                    If Not Trim(DBLocale("GradoParentela")) = "Figlio/a" And DBLocale("Sesso") = "F" And DBLocale("età") > 18 Then
                        DBLocaleMedico.Open()
                        AltezzaMadre = Val(PrendiCampo("Pressione", "Altezza", "Codice='" & Replace(DBLocale("codice").ToString(), "'", "''") & "' and NOT(Altezza) IS NULL order by data desc", DBLocaleMedico))
                        DBLocaleMedico.Close()

                        If AltezzaMadre > 0 Then MadreTrovata = True
                        CodiceMadre = DBLocale("Codice")
                    End If
                Loop
                DBLocale.Close()
                DBLocale = Nothing
                ' Any parent without a positive recorded height falls back to the Tunner row
                ' stored under the same FF.
                If Not PadreTrovato Then AltezzaPadre = Val(PrendiCampo("Tunner", "AltezzaPadre", "FF='" & Replace(FF, "'", "''") & "'", sqlconnDB))
                If Not MadreTrovata Then AltezzaMadre = Val(PrendiCampo("Tunner", "AltezzaMadre", "FF='" & Replace(FF, "'", "''") & "'", sqlconnDB))
            End If
            ' If either height is zero, lblPresuntaAltezza keeps its previous text.
            If AltezzaMadre > 0 And AltezzaPadre > 0 Then
                If MDIMenuold.lblSesso.Text = "M" Then
                    lblPresuntaAltezza.Text = "Altezza presunta: " & (AltezzaPadre + (AltezzaMadre + 12)) / 2 & " Cm"
                Else
                    lblPresuntaAltezza.Text = "Altezza presunta: " & (AltezzaMadre + (AltezzaPadre - 12)) / 2 & " Cm"

                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click

        End
    End Sub
    ''' <summary>
    ''' Computes the target height from values typed by hand and shows it in lblPrAltezza, not in
    ''' lblPresuntaAltezza. If either field is empty, it shows a warning and stops.
    ''' </summary>
    Private Sub cmdCalcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcola.Click
        Try
            If Not txtAltezzaMadre.Text = "" And Not txtAltezzaPadre.Text = "" Then
                ' Dots become commas so that input such as 170.5 is read by CDbl as 170,5 under a
                ' culture that uses the decimal comma; text that is not numeric falls into the
                ' Catch block.
                txtAltezzaMadre.Text = Replace(txtAltezzaMadre.Text, ".", ",")
                txtAltezzaPadre.Text = Replace(txtAltezzaPadre.Text, ".", ",")
                If MDIMenuold.lblSesso.Text = "M" Then

                    lblPrAltezza.Text = "Altezza presunta: " & (CDbl(txtAltezzaPadre.Text) + (CDbl(txtAltezzaMadre.Text) + 12)) / 2 & " Cm"
                Else

                    lblPrAltezza.Text = "Altezza presunta: " & (CDbl(txtAltezzaMadre.Text) + (CDbl(txtAltezzaPadre.Text) - 12)) / 2 & " Cm"

                End If
            Else
                MsgBox("Riempire tutti i campi!", MsgBoxStyle.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Opens the manual-calculation panel above the locked form and prefills it with the heights
    ''' found by VediPresuntaAltezza.
    ''' </summary>
    Private Sub cmdTunner_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTunner.Click
        Try
            DisattivaFrame()
            GroupBox3.Visible = True
            GroupBox3.BringToFront()
            ' The prefill happens only when both stored heights are positive; otherwise the fields
            ' stay blank after DisattivaFrame cleared them.
            If AltezzaMadre > 0 And AltezzaPadre > 0 Then
                txtAltezzaMadre.Text = AltezzaMadre
                txtAltezzaPadre.Text = AltezzaPadre
                If MDIMenuold.lblSesso.Text = "M" Then

                    lblPrAltezza.Text = "Altezza presunta: " & (AltezzaPadre + (AltezzaMadre + 12)) / 2 & " Cm"
                Else

                    lblPrAltezza.Text = "Altezza presunta: " & (AltezzaMadre + (AltezzaPadre - 12)) / 2 & " Cm"

                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Closes the calculation panel by unlocking the main controls and hiding GroupBox3. The typed
    ''' values stay in place until DisattivaFrame clears them on the next opening.
    ''' </summary>
    Private Sub cmdEsciCalcolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsciCalcolo.Click
        Try
            AttivaFrame()
            GroupBox3.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub


End Class
