Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmPedCurveCrescita
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmbCurve As System.Windows.Forms.ComboBox
    Friend WithEvents DTData As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optPeriodo5 As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriodo4 As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriodo3 As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriodo2 As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriodo1 As System.Windows.Forms.RadioButton
    Friend WithEvents optPeriodo As System.Windows.Forms.RadioButton
    Friend WithEvents cmbPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbA As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDA As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdPesoForma As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAddome As System.Windows.Forms.TextBox
    Friend WithEvents txtCranica As System.Windows.Forms.TextBox
    Friend WithEvents txtLung As System.Windows.Forms.TextBox
    Friend WithEvents txtPeso As System.Windows.Forms.TextBox
    Friend WithEvents txtTorace As System.Windows.Forms.TextBox
    Friend WithEvents txtPelvi As System.Windows.Forms.TextBox
    Friend WithEvents txtGamba As System.Windows.Forms.TextBox
    Friend WithEvents txtTronco As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTunner As System.Windows.Forms.Button
    Friend WithEvents lblPresuntaAltezza As System.Windows.Forms.Label
    Friend WithEvents txtAltezzaMadre As System.Windows.Forms.TextBox
    Friend WithEvents txtAltezzaPadre As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdCalcola As System.Windows.Forms.Button
    Friend WithEvents cmdMemorizza As System.Windows.Forms.Button
    Friend WithEvents cmdEsciCalcolo As System.Windows.Forms.Button
    Friend WithEvents lblPrAltezza As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdEsciPeso As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtMetabolismo As System.Windows.Forms.TextBox
    Friend WithEvents txtFCMax As System.Windows.Forms.TextBox
    Friend WithEvents txtFCMin As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtABW As System.Windows.Forms.TextBox
    Friend WithEvents txtPercIBW As System.Windows.Forms.TextBox
    Friend WithEvents txtIBW As System.Windows.Forms.TextBox
    Friend WithEvents txtBMI As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtPrematuri As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtTravia As System.Windows.Forms.TextBox
    Friend WithEvents txtKeys As System.Windows.Forms.TextBox
    Friend WithEvents txtBroca As System.Windows.Forms.TextBox
    Friend WithEvents txtPerrault As System.Windows.Forms.TextBox
    Friend WithEvents txtBerthean As System.Windows.Forms.TextBox
    Friend WithEvents txtVael As System.Windows.Forms.TextBox
    Friend WithEvents txtLorenz As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtUltimoPeso As System.Windows.Forms.TextBox
    Friend WithEvents txtUltimaAltezza As System.Windows.Forms.TextBox
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lstDatiCurve As System.Windows.Forms.ListView
    Friend WithEvents ChartSerie As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cmdStampaCurva As System.Windows.Forms.Button

    Friend WithEvents mdiDatiPaziente As PictureBox
    Friend WithEvents lblSesso As Label
    Friend WithEvents lblDN As Label
    Friend WithEvents lblEta As Label
    Friend WithEvents lblDataNascita As Label
    Friend WithEvents lblIndirizzo As Label
    Friend WithEvents lblPaziente As Label
    Friend WithEvents lblS As Label
    Friend WithEvents lblEt As Label
    Friend WithEvents lblInd As Label
    Friend WithEvents lblPaz As Label
    Friend WithEvents songsDataGridView As DataGridView

    Private TipoGrafico As Integer
    Private Intervallo As Integer

    Private PadreTrovato As Boolean
    Private MadreTrovata As Boolean
    Private CodicePadre As String
    Private CodiceMadre As String
    Private FF As String

    Private AltezzaPadre As Double
    Private AltezzaMadre As Double

    Private strNome As String

    Private documentContents As String

    Private stringToPrint As String

End Class
