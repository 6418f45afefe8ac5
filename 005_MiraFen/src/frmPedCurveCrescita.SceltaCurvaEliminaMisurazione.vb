' Event handlers that redraw a growth-curve chart when the curve or the from/to range changes, and
' delete a measurement when its list row is double-clicked. Each redraw runs in a fixed order: set
' the standard chart flag, work out the chart type, then call GeneraGrafico with the shared
' Intervallo and TipoGrafico values. Any exception shows its message and then End closes the whole
' application.
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike the range handlers, a curve change also reloads the patient's values into the list
    ''' before redrawing.
    ''' </summary>
    Private Sub cmbCurve_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCurve.SelectedIndexChanged
        Try
            'FLAG PER SAPERE CHE TIPO DI GRAFICO DEVO CREARE ( SE IN GRAMMI / MESE O ALTRO)
            TipoGraficoStandard()
            'carico i dati della paziente scelta e li visualizzo nella listview
            VediValori(CurvePerentili.Standard)
            'Costruisco il tipo di Grafico
            TipoGraficoDaCostruire(CurvePerentili.Standard)

            GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)

        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
    Private Sub cmbA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbA.SelectedIndexChanged
        Try
            ' The chart is rebuilt only when period, start and end all have a selection, since an
            ' index of -1 means nothing is chosen.
            If cmbPeriodo.SelectedIndex <> -1 And cmbDA.SelectedIndex <> -1 And cmbA.SelectedIndex <> -1 Then
                'Costruisco il tipo di Grafico
                TipoGraficoStandard()
                TipoGraficoDaCostruire(CurvePerentili.Standard)
                GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Private Sub cmbDA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDA.SelectedIndexChanged
        Try
            ' This uses the same guard as the end-range handler, so either combo can be changed
            ' first.
            If cmbPeriodo.SelectedIndex <> -1 And cmbDA.SelectedIndex <> -1 And cmbA.SelectedIndex <> -1 Then
                'Costruisco il tipo di Grafico
                TipoGraficoStandard()
                TipoGraficoDaCostruire(CurvePerentili.Standard)
                GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try

    End Sub
    Private Sub lstDatiCurve_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDatiCurve.DoubleClick
        Try
            Dim comando As New SqlCommand
            comando.CommandTimeout = 0
            comando.Connection = sqlconnDB
            Dim r As MsgBoxResult = MsgBox("Si desidera eliminare la misurazione?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Conferma eliminazione")
            If r = MsgBoxResult.Yes Then
                ' The log entry is written before the delete runs, so it is recorded even if the
                ' delete then fails.
                WriteLog("D", "PedCurveGrafici", "Codice=" & MyID & " and Data='" & lstDatiCurve.SelectedItems(0).Text & "'", "")
                comando.CommandText = "DELETE FROM PedCurveGrafici WHERE Codice=@Codice AND Data=@Data"
                comando.Parameters.AddWithValue("@Codice", Replace(MyID, "'", ""))
                ' The row is identified by the patient code and the selected row's first-column
                ' text; if no row is selected, SelectedItems(0) throws and the catch ends the
                ' program.
                comando.Parameters.AddWithValue("@Data", lstDatiCurve.SelectedItems(0).Text)
                ' Every row with this code and date is removed, so several measurements on the
                ' same date are deleted together.
                comando.ExecuteNonQuery()
                VediValori(CurvePerentili.Standard)
                VediValori(CurvePerentili.Standard)
                ' Here TipoGraficoStandard is not called before the chart type is worked out,
                ' unlike in the other handlers.
                TipoGraficoDaCostruire(CurvePerentili.Standard)
                GeneraGrafico(Intervallo, CurvePerentili.Standard, TipoGrafico)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub
End Class
