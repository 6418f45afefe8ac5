' Fills a list with one row per stored measurement of the record identified by MyID, newest visit
' first, showing each measure beside its percentile. The method first picks chart codes and curve
' counts from the standard name and the sex label on MDIMenuold, rebuilds the list's columns and
' loads a hidden sample grid. It then reads PedCurveGrafici and, for each row, works out the age
' from the birth-date label, gets an age index from CalcoloPercentileEta and calls
' CalcoloPercentile once per measure. WHO, CDC and TANNER fill the weight, length, head, BMI and
' weight-for-height columns. Every other standard fills the abdomen, trunk, leg, chest and pelvis
' columns instead.
Imports System.Data.SqlClient
Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Standard drives two separate choices: which chart-code table the first Select Case fills,
    ''' and which group of columns each row fills in the second. "TANNER" has no case of its own in
    ''' the first Select, so it takes the Case Else codes there.
    ''' </summary>
    Private Sub VediValori(ByVal Standard As String)
        ' ValoreBMI is rounded to two decimals by formatting it and converting the text back with
        ' CDbl. It is overwritten in every row before it is read.
        Dim ValoreBMI As Double
        Dim EtaMesi As Integer
        Dim Riga As ListViewItem

        ' Anni, Mesi and Giorni are handed to GestioneEtaPediatri for each row and are read
        ' afterwards. They build the age text, and Giorni also feeds the last argument of
        ' Calcola50Perc.
        Dim Anni As Integer
        Dim Mesi As Integer
        Dim Giorni As Integer
        ' Each of these strings receives one measure's percentile text from CalcoloPercentile.
        ' Each is set to "" just before its call, so a call that leaves it unchanged gives a blank
        ' cell rather than the previous row's text.
        Dim Peso As String

        Dim Pelvi As String

        Dim Lungh As String

        Dim PercentileBMI As String
        Dim PA As String
        Dim Cranica As String

        Dim Torace As String

        Dim Tronco As String
        Dim Gamba As String
        Dim Addome As String
        ' Each Grafico code is the first argument of CalcoloPercentile for its measure, and the
        ' weight and length codes also go to Calcola50Perc. Any code that the chosen case does not
        ' set keeps the Integer default of 0.
        Dim GraficoLunghezza As Integer
        Dim GraficoBMI As Integer
        Dim GraficoPeso As Integer
        Dim GraficoCranica As Integer
        Dim GraficoPesoAltezza As Integer

        Dim GraficoPelvi As Integer
        Dim GraficoTorace As Integer
        Dim GraficoTronco As Integer
        Dim GraficoAddome As Integer
        Dim GraficoGamba As Integer
        Dim GraficoVelocitaCranica As Integer
        Dim GraficoVelocitaPeso As Integer
        Dim GraficoVelocitaAltezza As Integer

        ' Like the Grafico codes, these are set in the same case as their matching code and stay 0
        ' for any measure that case skips.
        Dim NumeroCurveCranica As Integer
        Dim NumeroCurveLunghezza As Integer
        Dim NumeroCurveBMI As Integer
        Dim NumeroCurvePeso As Integer
        Dim NumeroCurvePesoAltezza As Integer

        Dim NumeroCurveAddome As Integer
        Dim NumeroCurveTronco As Integer
        Dim NumeroCurveTorace As Integer
        Dim NumeroCurvePelvi As Integer
        Dim NumeroCurveGamba As Integer
        Dim NumeroCurveVelocitaPeso As Integer
        Dim NumeroCurveVelocitaAltezza As Integer
        Dim NumeroCurveVelocitaCranica As Integer

        ' Stampa, Perc and Perc1 are passed to every CalcoloPercentile call and are read nowhere
        ' else in this method.
        Dim Stampa As Boolean
        Dim Perc As Double
        Dim Perc1 As Double

        ' Both are declared outside the Try so the Catch can reach the reader. dbRead stays
        ' Nothing until ExecuteReader returns, and the Catch tests for that.
        Dim sqlcmd As SqlCommand
        Dim dbRead As SqlDataReader
        Try

            ' Example: Standard "WHO" with lblSesso "F" gives length 401, weight 403, head 407,
            ' BMI 405 and weight-for-height 411. All of these use 11 curves except head, which
            ' uses 9.
            Select Case Standard
                Case "CDC"
                    ' Only the exact text "M" selects the male codes. Any other label text, empty
                    ' included, gets the female codes, and the same test is repeated in each case
                    ' below.
                    If MDIMenuold.lblSesso.Text = "M" Then
                        GraficoLunghezza = 500
                        GraficoPeso = 502
                        GraficoCranica = 506
                        GraficoBMI = 504
                        GraficoPesoAltezza = 510
                    Else
                        GraficoLunghezza = 501
                        GraficoPeso = 503
                        GraficoCranica = 507
                        GraficoBMI = 505
                        GraficoPesoAltezza = 511
                    End If
                    ' The NumeroCurve values go in the last argument of CalcoloPercentile.
                    NumeroCurveLunghezza = 11
                    NumeroCurvePeso = 11
                    NumeroCurveCranica = 9
                    NumeroCurveBMI = 11
                    NumeroCurvePesoAltezza = 11
                Case "WHO"
                    If MDIMenuold.lblSesso.Text = "M" Then
                        GraficoLunghezza = 400
                        GraficoPeso = 402
                        GraficoCranica = 406
                        GraficoBMI = 404
                        GraficoPesoAltezza = 410
                    Else
                        GraficoLunghezza = 401
                        GraficoPeso = 403
                        GraficoCranica = 407
                        GraficoBMI = 405
                        GraficoPesoAltezza = 411
                    End If
                    NumeroCurveLunghezza = 11
                    NumeroCurvePeso = 11
                    NumeroCurveCranica = 9
                    NumeroCurveBMI = 11
                    NumeroCurvePesoAltezza = 11
                ' Only this case sets the Grafico and NumeroCurve values of Addome through the
                ' velocities, which the second display branch reads. A standard that reaches that
                ' branch without passing here uses 0 for those codes.
                Case "ALTRI"

                    If MDIMenuold.lblSesso.Text = "M" Then
                        GraficoAddome = 608
                        GraficoTronco = 604
                        GraficoTorace = 606
                        GraficoPelvi = 610
                        GraficoGamba = 602
                        GraficoVelocitaPeso = 810
                        GraficoVelocitaAltezza = 812
                        GraficoVelocitaCranica = 814

                    Else
                        GraficoAddome = 609
                        GraficoTronco = 605
                        GraficoTorace = 607
                        GraficoPelvi = 611
                        GraficoGamba = 603
                        GraficoVelocitaPeso = 811
                        GraficoVelocitaAltezza = 813
                        GraficoVelocitaCranica = 815
                    End If
                    NumeroCurveAddome = 9
                    NumeroCurveTronco = 9
                    NumeroCurveTorace = 7
                    NumeroCurvePelvi = 7
                    NumeroCurveGamba = 7
                    NumeroCurveVelocitaPeso = 9
                    NumeroCurveVelocitaAltezza = 9
                    NumeroCurveVelocitaCranica = 5
                Case Else
                    ' Here the two sexes differ by 100 instead of 1, and GraficoPesoAltezza takes the
                    ' same codes as WHO.
                    If MDIMenuold.lblSesso.Text = "M" Then
                        GraficoLunghezza = 705
                        GraficoPeso = 706
                        GraficoCranica = 707
                        GraficoBMI = 708
                        GraficoPesoAltezza = 410
                    Else

                        GraficoLunghezza = 805
                        GraficoPeso = 806
                        GraficoCranica = 807
                        GraficoBMI = 808
                        GraficoPesoAltezza = 411
                    End If
                    NumeroCurveLunghezza = 9
                    NumeroCurvePeso = 9
                    NumeroCurveCranica = 9
                    NumeroCurveBMI = 9
                    NumeroCurvePesoAltezza = 11

            End Select
            ' ListView.Clear removes columns as well as items, so every call rebuilds the 23
            ' columns from nothing instead of adding duplicates.
            lstDatiCurve.Clear()

            ' Rows fill their subitems strictly in this column order, so a new column must be
            ' added at the matching position in both branches of the row loop. The headers "E-P"
            ' and "E-T" each appear twice, so columns are told apart only by position.
            lstDatiCurve.Columns.Add("Data", 115, HorizontalAlignment.Left)
            lstDatiCurve.Columns.Add("Età", 115, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Peso", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-P", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Età 50° E-P", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Altezza", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-L", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Età 50° E-L", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Cranica", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-C", 100, HorizontalAlignment.Center)

            lstDatiCurve.Columns.Add("BMI", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-B", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("P/A", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Addome", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-A", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Tronco", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-T", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("Gamba", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-G", 100, HorizontalAlignment.Center)

            lstDatiCurve.Columns.Add("Torace", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-T", 100, HorizontalAlignment.Center)

            lstDatiCurve.Columns.Add("Pelvi", 100, HorizontalAlignment.Center)
            lstDatiCurve.Columns.Add("E-P", 100, HorizontalAlignment.Center)

            ' The grid is added to the form's controls on every call, and all of its setup below
            ' is repeated each time.
            Me.Controls.Add(songsDataGridView)

            ' Setting ColumnCount to 5 creates the five columns that the With block below names by
            ' index 0 to 4, so it must come first.
            songsDataGridView.ColumnCount = 5

            ' Set the column header style.
            With songsDataGridView.ColumnHeadersDefaultCellStyle
                .BackColor = Color.Navy
                .ForeColor = Color.White
            End With

            With songsDataGridView

                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .CellBorderStyle = DataGridViewCellBorderStyle.Single
                .GridColor = Color.Black
                ' Set RowHeadersVisible to false to hide the row headers.
                .RowHeadersVisible = False

                ' Set the names of the columns.
                .Columns(0).Name = "Release Date"
                .Columns(1).Name = "Track"
                .Columns(2).Name = "Title"
                .Columns(3).Name = "Artist"
                .Columns(4).Name = "Album"

                ' Set property values appropriate for display only and to  
                ' limited interactivity when populating the control.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False


                ' Set property values appropriate for the control to take up
                ' the entire form.
                .Dock = DockStyle.Fill
                ' Its rows are sample rows, none of the child's data: the grid stays hidden, so
                ' the free part of the form does not show them.
                .Visible = False

            End With

            ' Populate the control.

            Dim row0 As String() = {"11/22/1968", "29", _
                "Revolution 9", "Beatles", "The Beatles [White Album]"}
            Dim row1 As String() = {"1960", "6", "Fools Rush In", _
                "Frank Sinatra", "Nice 'N' Easy"}
            Dim row2 As String() = {"11/11/1971", "1", _
                "One of These Days", "Pink Floyd", "Meddle"}
            Dim row3 As String() = {"1988", "7", "Where Is My Mind?", _
                "Pixies", "Surfer Rosa"}
            Dim row4 As String() = {"5/1981", "9", "Can't Find My Mind", _
                "Cramps", "Psychedelic Jungle"}
            Dim row5 As String() = {"6/10/2003", "13", _
                "Scatterbrain. (As Dead As Leaves.)", "Radiohead", _
                "Hail to the Thief"}
            Dim row6 As String() = {"6/30/1992", "3", "Dress", _
                "P J Harvey", "Dry"}

            ' Rows are cleared before the seven five-field arrays are added, so a repeated call
            ' replaces the sample rows instead of appending more.
            With songsDataGridView.Rows
                .Clear()
                .Add(row0)
                .Add(row1)
                .Add(row2)
                .Add(row3)
                .Add(row4)
                .Add(row5)
                .Add(row6)
            End With

            Application.DoEvents()

            ' Sorting by Data descending puts the most recent visit in the first row. The code is
            ' bound as a parameter, with apostrophes removed from MyID first.
            sqlcmd = New SqlCommand("SELECT * From PedCurveGrafici Where codice= @codice" & _
                    " Order by Data desc", sqlconnDB)
            sqlcmd.Parameters.AddWithValue("@codice", Replace(MyID, "'", ""))

            ' The reader occupies sqlconnDB until it is closed, either after the loop or in the
            ' Catch.
            dbRead = sqlcmd.ExecuteReader
            Do While dbRead.Read

                ' The first column shows the visit date as trimmed dd/MM/yyyy text, and the same
                ' text goes into Tag at the end of the row.
                Riga = lstDatiCurve.Items.Add(Trim(Format(dbRead("Data"), "dd/MM/yyyy")))

                ' The birth date is passed as the label's text and the visit date as the raw field
                ' value. The three age parts are read only after this call returns.
                GestioneEtaPediatri(MDIMenuold.lblDataNascita.Text, dbRead("Data"), Anni, Mesi, Giorni)
                ' Prematuro is True only while CalcoloPercentileEta runs. It is set back to False
                ' before any CalcoloPercentile call in the row, so those calls always run with it
                ' False.
                Prematuro = True
                ' EtaMesi is the age index passed to every CalcoloPercentile call in this row except
                ' weight-for-height. The visit date goes in as text with apostrophes removed.
                EtaMesi = CalcoloPercentileEta(Replace(CStr(CDate(dbRead("Data"))), "'", ""), MyID, 0)
                Prematuro = False
                ' Example: Anni 1, Mesi 3, Giorni 12 gives the age cell "1a,3m,12g".
                Riga.SubItems.Add(Anni & "a," & Mesi & "m," & Giorni & "g")
                ' This second Select is also keyed on Standard. TANNER, WHO and CDC fill columns
                ' up to P/A and leave the body-segment columns without subitems, while every other
                ' value fills the body-segment columns.
                Select Case Standard
                    Case "TANNER", "WHO", "CDC"
                        ' Each measure adds exactly two subitems, value then percentile, whether
                        ' the field is null or not, so every later column stays aligned. A null
                        ' field gives two blanks.
                        If Not IsDBNull(dbRead("Peso")) Then
                            ' A value whose text is empty shows 0. Otherwise the value is
                            ' formatted with a group separator and two decimals, so 12.5 becomes
                            ' "12.50" with the current culture's decimal mark. IIf evaluates both
                            ' branches, so Format runs in either case.
                            Riga.SubItems.Add(IIf(CStr(dbRead("Peso")) = "", 0, Format(dbRead("Peso"), "##,#0.00")))
                            Peso = ""
                            ' The value goes in as its formatted text rather than as a number, and
                            ' EtaMesi supplies the age index.
                            Call CalcoloPercentile(GraficoPeso, Format(dbRead("Peso"), "##,#0.00"), Peso, EtaMesi, Stampa, Perc, Perc1, NumeroCurvePeso)

                            If Peso <> "" Then
                                Riga.SubItems.Add(Peso)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If
                        ' Calcola50Perc receives the Peso text that CalcoloPercentile has just
                        ' produced, so this call must stay after it. Its return string fills the
                        ' "Età 50° E-P" column, and a null weight puts one blank there.
                        If Not IsDBNull(dbRead("Peso")) Then
                            Riga.SubItems.Add(Calcola50Perc(Format(dbRead("Peso"), "##,#0.00"), GraficoPeso, "Peso", Peso, Giorni + 2))
                        Else
                            Riga.SubItems.Add("")
                        End If
                        '****************LUNGHEZZA
                        If Not IsDBNull(dbRead("Lunghezza")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Lunghezza")) = "", 0, Format(dbRead("Lunghezza"), "##,#0.00")))
                            Lungh = ""
                            Call CalcoloPercentile(GraficoLunghezza, Format(dbRead("Lunghezza"), "##,#0.00"), Lungh, EtaMesi, Stampa, Perc, Perc1, NumeroCurveLunghezza)

                            If Lungh <> "" Then
                                Riga.SubItems.Add(Lungh)


                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If
                        If Not IsDBNull(dbRead("Lunghezza")) Then
                            Riga.SubItems.Add(Calcola50Perc(Format(dbRead("Lunghezza"), "##,#0.00"), GraficoLunghezza, "Lunghezza", Lungh, Giorni + 2))
                        Else
                            Riga.SubItems.Add("")
                        End If

                        '****************Cranica
                        If Not IsDBNull(dbRead("Cranica")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Cranica")) = "", 0, Format(dbRead("Cranica"), "##,#0.00")))
                            Cranica = ""
                            Call CalcoloPercentile(GraficoCranica, Format(dbRead("Cranica"), "##,#0.00"), Cranica, EtaMesi, Stampa, Perc, Perc1, NumeroCurveCranica)
                            If Cranica <> "" Then
                                Riga.SubItems.Add(Cranica)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If
                        '****************BMI
                        If Not IsDBNull(dbRead("Peso")) And Not IsDBNull(dbRead("Lunghezza")) Then
                            ValoreBMI = CDbl(Format(CDbl(dbRead("Peso")) / ((CDbl(dbRead("Lunghezza")) / 100) * (CDbl(dbRead("Lunghezza")) / 100)), "##,#0.00"))
                            ValoreBMI = IIf(CStr(ValoreBMI) = "", "Null", ValoreBMI)
                            Riga.SubItems.Add(ValoreBMI)
                            PercentileBMI = ""
                            ' The BMI is formatted to text again before the lookup, the same way
                            ' the measured values are.
                            Call CalcoloPercentile(GraficoBMI, Format(ValoreBMI, "##,#0.00"), PercentileBMI, EtaMesi, Stampa, Perc, Perc1, NumeroCurveBMI)
                            If PercentileBMI <> "" Then
                                Riga.SubItems.Add(PercentileBMI)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If
                        '****************P/A
                        If Not IsDBNull(dbRead("Peso")) And Not IsDBNull(dbRead("Lunghezza")) Then
                            PA = ""
                            ' Weight-for-height is looked up only above a minimum size. For
                            ' GraficoPesoAltezza 510 or 511, weight must exceed 8 and length 77;
                            ' otherwise weight must exceed 5 and length 65. Below that, PA stays
                            ' empty and the column gets a blank.
                            Select Case GraficoPesoAltezza
                                ' Example: a child of 6 and 70 passes the 5 and 65 test under code
                                ' 410 and gets a lookup. Under code 511 the same child fails the
                                ' weight test, because 6 is not above 8, and gets a blank. Each
                                ' comparison converts the formatted text back to a number.
                                Case 510, 511
                                    If (Format(CDbl(dbRead("Peso")), "##,#0.00") > 8) And (Format(CDbl(dbRead("Lunghezza")), "##,#0.00") > 77) Then

                                        ' The fourth argument here is the length, not the age
                                        ' index EtaMesi, so this lookup is keyed on length.
                                        Call CalcoloPercentile(GraficoPesoAltezza, Format(CDbl(dbRead("Peso")), "##,#0.00"), PA, Format(CDbl(dbRead("Lunghezza")), "##,#0.00"), Stampa, Perc, Perc1, NumeroCurvePesoAltezza)

                                    End If
                                Case Else
                                    If (Format(CDbl(dbRead("Peso")), "##,#0.00") > 5) And (Format(CDbl(dbRead("Lunghezza")), "##,#0.00") > 65) Then

                                        Call CalcoloPercentile(GraficoPesoAltezza, Format(CDbl(dbRead("Peso")), "##,#0.00"), PA, Format(CDbl(dbRead("Lunghezza")), "##,#0.00"), Stampa, Perc, Perc1, NumeroCurvePesoAltezza)

                                    End If
                            End Select
                            If PA <> "" Then
                                Riga.SubItems.Add(PA)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                        End If


                    ' The age cell is already in place. These eleven blanks fill Peso through P/A,
                    ' so the body-segment values that follow land under Addome and the columns
                    ' after it.
                    Case Else
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")
                        Riga.SubItems.Add("")

                        '****************Addome

                        If Not IsDBNull(dbRead("Addome")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Addome")) = "", 0, Format(dbRead("Addome"), "##,#0.00")))
                            Addome = ""
                            Call CalcoloPercentile(GraficoAddome, Format(dbRead("Addome"), "##,#0.00"), Addome, EtaMesi, Stampa, Perc, Perc1, NumeroCurveAddome)
                            If Addome <> "" Then
                                Riga.SubItems.Add(Addome)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If


                        '****************Tronco

                        If Not IsDBNull(dbRead("Tronco")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Tronco")) = "", 0, Format(dbRead("Tronco"), "##,#0.00")))
                            Tronco = ""
                            Call CalcoloPercentile(GraficoTronco, Format(dbRead("Tronco"), "##,#0.00"), Tronco, EtaMesi, Stampa, Perc, Perc1, NumeroCurveTronco)

                            If Tronco <> "" Then
                                Riga.SubItems.Add(Tronco)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If
                        '****************Gamba

                        If Not IsDBNull(dbRead("Gamba")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Gamba")) = "", 0, Format(dbRead("Gamba"), "##,#0.00")))
                            Gamba = ""
                            Call CalcoloPercentile(GraficoGamba, Format(dbRead("Gamba"), "##,#0.00"), Gamba, EtaMesi, Stampa, Perc, Perc1, NumeroCurveGamba)
                            If Gamba <> "" Then
                                Riga.SubItems.Add(Gamba)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If

                        '****************Torace
                        If Not IsDBNull(dbRead("Torace")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Torace")) = "", 0, Format(dbRead("Torace"), "##,#0.00")))
                            Torace = ""

                            Call CalcoloPercentile(GraficoTorace, Format(dbRead("Torace"), "##,#0.00"), Torace, EtaMesi, Stampa, Perc, Perc1, NumeroCurveTorace)
                            If Torace <> "" Then
                                Riga.SubItems.Add(Torace)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If

                        '****************Pelvi
                        If Not IsDBNull(dbRead("Pelvi")) Then
                            Riga.SubItems.Add(IIf(CStr(dbRead("Pelvi")) = "", 0, Format(dbRead("Pelvi"), "##,#0.00")))
                            Pelvi = ""
                            Call CalcoloPercentile(GraficoPelvi, Format(dbRead("Pelvi"), "##,#0.00"), Pelvi, EtaMesi, Stampa, Perc, Perc1, NumeroCurvePelvi)
                            If Pelvi <> "" Then
                                Riga.SubItems.Add(Pelvi)

                            Else
                                Riga.SubItems.Add("")
                            End If
                        Else
                            Riga.SubItems.Add("")
                            Riga.SubItems.Add("")
                        End If

                End Select
                ' Tag keeps the row's visit date as the same text shown in its first column.
                Riga.Tag = Trim(Format(dbRead("Data"), "dd/MM/yyyy"))
                Application.DoEvents()
            Loop
            ' The reader is closed here only when the loop ends normally, which frees sqlconnDB
            ' for later commands.
            dbRead.Close()

            dbRead = Nothing
        Catch ex As Exception
            ' Any failure, including a database error, shows the message; the rows read so far
            ' stay, and the reader is closed so that the callers' next commands on sqlconnDB run.
            MsgBox(ex.Message)
            If dbRead IsNot Nothing Then dbRead.Close()
        End Try

    End Sub

End Class
