' Saves a child's growth measurements for a chosen date and rebuilds the growth chart. It also
' filters keystrokes in the numeric text boxes and maps the selected curve to a standard and chart
' code. cmdAggiungi_Click first counts the rows for the patient code and date, then either updates
' the existing row after confirmation or inserts a new one. It then clears the inputs and calls
' VediValori, TipoGraficoDaCostruire and GeneraGrafico in that order. Blank optional fields travel
' as the text "Null", which ValoreParametro turns into DBNull, and commas become dots before the
' values reach SQL Server.
Imports System.Data.SqlClient
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Length and weight are required; the six other measurements may be blank and are stored as
    ''' NULL.
    ''' </summary>
    Private Sub cmdAggiungi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiungi.Click
        Try
            Dim cmdmia As New SqlCommand
            Dim ValoreBMI As String
            If txtLung.Text = "" Then
                MsgBox("Inserire la lunghezza!", MsgBoxStyle.Critical)
                txtLung.Focus()
                Exit Sub
            End If
            If txtPeso.Text = "" Then
                MsgBox("Inserire il peso!", MsgBoxStyle.Critical)
                txtPeso.Focus()
                Exit Sub
            End If
            ' DateDiff counts month boundaries crossed between the birth date and today, so any
            ' child whose count is 0 to 36 gets no BMI. For example, a child with a count of 20
            ' stores NULL in the BMI column, while one with a count of 37 has BMI computed below.
            If DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) >= 0 And DateDiff(DateInterval.Month, CDate(MDIMenuold.lblDataNascita.Text), Date.Today) <= 36 Then
                ValoreBMI = "Null"
            Else
                ' BMI is weight divided by length in metres squared. For example, 18 and 105 give
                ' 18 / (1.05 * 1.05) = 16.33. Format rounds to two decimals in the current
                ' culture, so ValoreBMI can hold a comma decimal that ValoreParametro later turns
                ' into a dot.
                ValoreBMI = CDbl(Format(CDbl(txtPeso.Text) / ((CDbl(txtLung.Text) / 100) * (CDbl(txtLung.Text) / 100)), "##,#0.00"))
                ValoreBMI = IIf(ValoreBMI = "", "Null", CDbl(ValoreBMI))
            End If
            ' The literal "Null" is written back into each empty text box, because it is the
            ' marker ValoreParametro maps to DBNull. PulisciCampi empties the boxes again after a
            ' save.
            txtCranica.Text = IIf(txtCranica.Text = "", "Null", txtCranica.Text)
            txtAddome.Text = IIf(txtAddome.Text = "", "Null", txtAddome.Text)
            txtTronco.Text = IIf(txtTronco.Text = "", "Null", txtTronco.Text)
            txtGamba.Text = IIf(txtGamba.Text = "", "Null", txtGamba.Text)
            txtTorace.Text = IIf(txtTorace.Text = "", "Null", txtTorace.Text)
            txtPelvi.Text = IIf(txtPelvi.Text = "", "Null", txtPelvi.Text)
            ' COUNT returns a single row, so the loop below runs once and sets exactly one of the
            ' two flags.
            Dim sqlcomm As New SqlCommand("SELECT COUNT(Codice) as Conta From PedCurveGrafici Where codice= @codice and Data=@data", sqlconnDB)
            ' Apostrophes are removed from MyID before it is used as the patient code; the same
            ' stripped value is used in the update and the insert, so all three statements match
            ' the same rows.
            sqlcomm.Parameters.AddWithValue("@codice", Replace(MyID, "'", ""))
            sqlcomm.Parameters.AddWithValue("@data", CStr(Me.DTData.Value.Date))
            Dim dtr As SqlDataReader = sqlcomm.ExecuteReader
            Dim AggiornaMisurazione As Boolean = False
            Dim InserisciMisurazione As Boolean = False

            While dtr.Read()
                If Not IsDBNull(dtr("Conta")) Then
                    If dtr("Conta") > 0 Then
                        ' On No, the fields are cleared and the handler leaves before touching the
                        ' database, so the existing row for that date is kept unchanged.
                        If MsgBox("Una misurazione è già presente per questa data si desidera sostituirla?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conferma la sostituzione") = MsgBoxResult.Yes Then
                            AggiornaMisurazione = True
                        Else
                            Call PulisciCampi()
                            AggiornaMisurazione = False
                            ' The reader is closed before leaving so the shared connection is not
                            ' left with an open reader.
                            dtr.Close()
                            Exit Sub
                        End If
                    Else
                        InserisciMisurazione = True
                    End If
                End If
            End While
            ' The reader must be closed here because the UPDATE or INSERT below runs on the same
            ' sqlconnDB connection, and ADO.NET allows only one open data reader per connection
            ' unless multiple active result sets are enabled.
            dtr.Close()
            dtr = Nothing
            If AggiornaMisurazione Then
                With cmdmia
                    .CommandTimeout = 0
                    .Connection = sqlconnDB
                    ' ImpostaData's result is placed into the SQL text as is, so it must already
                    ' be a valid SQL expression. All the other values go through parameters, with
                    ' user_update taken from DecodeCodMed.
                    .CommandText = "UPDATE PedCurveGrafici SET time_update=" & ImpostaData() & ", user_update=@utente, Lunghezza = @lunghezza,Peso = @peso,Cranica = @cranica,Addome = @addome,Tronco = @tronco,Gamba = @gamba,Torace = @torace,Pelvi = @pelvi,BMI = @bmi WHERE Data = @data and codice = @codice"
                    .Parameters.AddWithValue("@utente", DecodeCodMed())
                    .Parameters.AddWithValue("@lunghezza", ValoreParametro(txtLung.Text))
                    .Parameters.AddWithValue("@peso", ValoreParametro(txtPeso.Text))
                    .Parameters.AddWithValue("@cranica", ValoreParametro(txtCranica.Text))
                    .Parameters.AddWithValue("@addome", ValoreParametro(txtAddome.Text))
                    .Parameters.AddWithValue("@tronco", ValoreParametro(txtTronco.Text))
                    .Parameters.AddWithValue("@gamba", ValoreParametro(txtGamba.Text))
                    .Parameters.AddWithValue("@torace", ValoreParametro(txtTorace.Text))
                    .Parameters.AddWithValue("@pelvi", ValoreParametro(txtPelvi.Text))
                    .Parameters.AddWithValue("@bmi", ValoreParametro(ValoreBMI))
                    .Parameters.AddWithValue("@data", CStr(Me.DTData.Value.Date))
                    .Parameters.AddWithValue("@codice", Replace(MyID, "'", ""))
                    .ExecuteNonQuery()
                    Call PulisciCampi()
                End With
            End If
            If InserisciMisurazione Then
                With cmdmia
                    .CommandTimeout = 0
                    .Connection = sqlconnDB
                    ' With no column list, the values must follow the table's column order: a new
                    ' GUID, code, date, length, weight, cranial, timestamp, user, BMI, abdomen,
                    ' trunk, leg, chest, pelvis. Adding or reordering a column in PedCurveGrafici
                    ' breaks this insert.
                    .CommandText = "INSERT INTO PedCurveGrafici VALUES (NewID(), @codice,@data,@lunghezza,@peso,@cranica," & ImpostaData() & ",@utente, @bmi, @addome, @tronco, @gamba, @torace, @pelvi)"
                    .Parameters.AddWithValue("@codice", Replace(MyID, "'", ""))
                    .Parameters.AddWithValue("@data", CStr(Me.DTData.Value.Date))
                    .Parameters.AddWithValue("@lunghezza", ValoreParametro(txtLung.Text))
                    .Parameters.AddWithValue("@peso", ValoreParametro(txtPeso.Text))
                    .Parameters.AddWithValue("@cranica", ValoreParametro(txtCranica.Text))
                    .Parameters.AddWithValue("@utente", DecodeCodMed())
                    .Parameters.AddWithValue("@bmi", ValoreParametro(ValoreBMI))
                    .Parameters.AddWithValue("@addome", ValoreParametro(txtAddome.Text))
                    .Parameters.AddWithValue("@tronco", ValoreParametro(txtTronco.Text))
                    .Parameters.AddWithValue("@gamba", ValoreParametro(txtGamba.Text))
                    .Parameters.AddWithValue("@torace", ValoreParametro(txtTorace.Text))
                    .Parameters.AddWithValue("@pelvi", ValoreParametro(txtPelvi.Text))
                    .ExecuteNonQuery()
                    Call PulisciCampi()
                End With
            End If
            InserisciMisurazione = False
            AggiornaMisurazione = False
            ' The chart is refreshed only after the write. TipoGraficoDaCostruire must run before
            ' GeneraGrafico because it sets Intervallo from the period option buttons.
            Call VediValori(Standard)
            Call TipoGraficoDaCostruire(Standard)
            Call GeneraGrafico(Intervallo, Standard, TipoGrafico)
        Catch ex As Exception
            ' After the message only this handler is left; the application keeps running.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Maps the "Null" marker to DBNull.Value and otherwise swaps every comma for a dot, returning
    ''' a string. For example, "72,5" becomes "72.5", which SQL Server can convert to a number
    ''' whatever the client culture.
    ''' </summary>
    Private Function ValoreParametro(ByVal Valore As String) As Object
        If Valore = "Null" Then Return DBNull.Value
        Return Replace(Valore, ",", ".")
    End Function

    ''' <summary>
    ''' Empties only the eight measurement boxes; the parents' height boxes are left as they are.
    ''' Because the Catch uses End, any failure here closes the whole application.
    ''' </summary>
    Private Sub PulisciCampi()
        Try
            txtPeso.Text = ""
            txtLung.Text = ""
            txtCranica.Text = ""
            txtAddome.Text = ""
            txtTronco.Text = ""
            txtGamba.Text = ""
            txtTorace.Text = ""
            txtPelvi.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtPeso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPeso.KeyPress
        Try
            ' Characters between "/" and ":" are the digits 0 to 9. Backspace and the comma are
            ' also accepted, and every other key is discarded by setting Handled. A dot cannot be
            ' typed, so decimals are entered with a comma, which ValoreParametro converts. The
            ' check looks at one keystroke, not the whole text.
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same digit, backspace and comma filter as the weight box.
    ''' </summary>
    Private Sub txtLung_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLung.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtCranica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCranica.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtAddome_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddome.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtTorace_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTorace.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtTronco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTronco.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtGamba_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGamba.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtPelvi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPelvi.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' The parents' heights use the same keystroke filter, but nothing in this handler set saves or
    ''' clears them.
    ''' </summary>
    Private Sub txtAltezzaMadre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAltezzaMadre.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub txtAltezzaPadre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAltezzaPadre.KeyPress
        Try
            If (e.KeyChar > "/" And e.KeyChar < ":") Or e.KeyChar = ChrW(Keys.Back) Or e.KeyChar = "," Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' This has no Handles clause, so it draws only if it is attached to a PrintDocument with
    ''' AddHandler. It then prints fixed text at point (100, 200) in the form's font.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            e.Graphics.DrawString("CIAO!", Me.Font, Brushes.Black, 100, 200)
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Maps cmbCurve's position to the shared Standard and TipoGrafico values: indices 0 to 4 give
    ''' TANNER, 5 to 9 give CDC, 10 to 14 give WHO and 15 to 22 give ALTRI. The chart codes do not
    ''' follow the index order; for example, index 3 gives 19. An index of -1 or above 22 leaves
    ''' both values unchanged, so reordering the combo's items changes which chart is drawn.
    ''' </summary>
    Private Sub TipoGraficoStandard()
        Try
            Select Case cmbCurve.SelectedIndex
                Case 0
                    Standard = "TANNER"
                    TipoGrafico = 20
                Case 1
                    Standard = "TANNER"
                    TipoGrafico = 21
                Case 2
                    Standard = "TANNER"
                    TipoGrafico = 22
                Case 3
                    Standard = "TANNER"
                    TipoGrafico = 19
                Case 4
                    Standard = "TANNER"
                    TipoGrafico = 18
                Case 5
                    Standard = "CDC"
                    TipoGrafico = 3
                Case 6
                    Standard = "CDC"
                    TipoGrafico = 4
                Case 7
                    Standard = "CDC"
                    TipoGrafico = 5
                Case 8
                    Standard = "CDC"
                    TipoGrafico = 6
                Case 9
                    Standard = "CDC"
                    TipoGrafico = 15
                Case 10
                    Standard = "WHO"
                    TipoGrafico = 0
                Case 11
                    Standard = "WHO"
                    TipoGrafico = 1
                Case 12
                    Standard = "WHO"
                    TipoGrafico = 2
                Case 13
                    Standard = "WHO"
                    TipoGrafico = 17
                Case 14
                    Standard = "WHO"
                    TipoGrafico = 16
                Case 15
                    Standard = "ALTRI"
                    TipoGrafico = 7
                Case 16
                    Standard = "ALTRI"
                    TipoGrafico = 8
                Case 17
                    Standard = "ALTRI"
                    TipoGrafico = 9
                Case 18
                    Standard = "ALTRI"
                    TipoGrafico = 10
                Case 19
                    Standard = "ALTRI"
                    TipoGrafico = 11
                Case 20
                    Standard = "ALTRI"
                    TipoGrafico = 12
                Case 21
                    Standard = "ALTRI"
                    TipoGrafico = 13
                Case 22
                    Standard = "ALTRI"
                    TipoGrafico = 14
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Only Intervallo is set here; the Standard argument is not read. The first checked option
    ''' from optPeriodo to optPeriodo5 gives 0 to 5, and if none is checked Intervallo keeps its
    ''' previous value.
    ''' </summary>
    Private Sub TipoGraficoDaCostruire(ByVal Standard As String)
        Try
            If optPeriodo.Checked Then
                Intervallo = 0
            ElseIf optPeriodo1.Checked Then
                Intervallo = 1
            ElseIf optPeriodo2.Checked Then
                Intervallo = 2
            ElseIf optPeriodo3.Checked Then
                Intervallo = 3
            ElseIf optPeriodo4.Checked Then
                Intervallo = 4
            ElseIf optPeriodo5.Checked Then
                Intervallo = 5
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' The incoming Controllo value is overwritten at once, so the result depends only on the
    ''' combos. The checks run only when cmbPeriodo, cmbDA and cmbA are all visible; otherwise the
    ''' result is True.
    ''' </summary>
    Private Function ControlloCampi(ByVal Controllo As Boolean) As Boolean
        Try
            Controllo = True
            If cmbPeriodo.Visible And cmbDA.Visible And cmbA.Visible Then
                If cmbPeriodo.SelectedIndex = -1 Or cmbDA.SelectedIndex = -1 Or cmbA.SelectedIndex = -1 Then
                    MsgBox("Attenzione: Mancano uno o più dati fondamentali per la creazione della curva," & vbCrLf & "verificare di aver inserito l'intervallo e/o il periodo.", MsgBoxStyle.Critical)
                    Controllo = False
                End If
                ' The start must be strictly before the end. Equal positions such as 3 and 3 fail,
                ' and when both cmbDA and cmbA are unselected (-1 and -1) this check fails too, so
                ' both messages appear.
                If cmbDA.SelectedIndex >= cmbA.SelectedIndex Then
                    MsgBox("Attenzione: il periodo selezionato non è valido.", MsgBoxStyle.Critical)
                    Controllo = False
                End If
            End If
            Return Controllo
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

End Class
