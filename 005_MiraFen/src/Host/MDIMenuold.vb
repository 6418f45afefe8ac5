' Stands in for MDIMenuold, the main window of the practice program that hosts this one (not in
' the first commit). It holds the five patient labels frmPedCurveCrescita reads, fills them for the
' patient of the command line "-CurveDotNet|<paziente>|<data>" from [Anagrafica Pazienti], and opens
' frmPedCurveCrescita for that patient.
Imports System.Data.SqlClient

Public Class MDIMenuold
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPaziente As System.Windows.Forms.Label
    Friend WithEvents lblDataNascita As System.Windows.Forms.Label
    Friend WithEvents lblEta As System.Windows.Forms.Label
    Friend WithEvents lblSesso As System.Windows.Forms.Label
    Friend WithEvents lblIndirizzo As System.Windows.Forms.Label

    Public Sub New()
        lblPaziente = New Label With {.Location = New Point(12, 12), .AutoSize = True}
        lblDataNascita = New Label With {.Location = New Point(12, 36), .AutoSize = True}
        lblEta = New Label With {.Location = New Point(12, 60), .AutoSize = True}
        lblSesso = New Label With {.Location = New Point(12, 84), .AutoSize = True}
        lblIndirizzo = New Label With {.Location = New Point(12, 108), .AutoSize = True}
        Me.Controls.AddRange(New Control() {lblPaziente, lblDataNascita, lblEta, lblSesso, lblIndirizzo})
        Me.ClientSize = New Size(420, 140)
        Me.Text = "DordaLix"
    End Sub

    ''' <summary>
    ''' Start as the host does it: settings and database (Avvio), the patient and date of the command
    ''' line, the doctor, and the patient labels.
    ''' </summary>
    Private Sub MDIMenuold_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            If My.Application.CommandLineArgs.Count = 0 Then End
            indir.Avvio()
            Dim strappoArg As Object = Split(My.Application.CommandLineArgs.Item(0), "|")
            ' The host keeps the patient code wrapped in single quotes, as the curves expect.
            If UBound(strappoArg) > 0 Then indir.MyID = "'" & Replace(strappoArg(1), "'", "") & "'"
            If UBound(strappoArg) > 1 Then indir.gDataServer = strappoArg(2)
            If Replace(indir.MyID & "", "'", "") = "" Then End
            If indir.gDataServer = "" Then indir.gDataServer = Date.Today
            indir.gTipoAccesso = indir.TipoAccesso
            indir.CaricaMedico()
            CaricaPaziente()
            Me.Text = "DordaLix - dott. " & indir.gMedico.Nome
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Fills the patient labels for indir.MyID the way the host does: name, birth date, age
    ''' (years, months and days up to 16), sex and address.
    ''' </summary>
    Public Sub CaricaPaziente()
        Dim DataNascita As DateTime
        Dim etaPaziente As Integer
        Dim aa, mm, gg As Integer
        Dim sqlpaz As New SqlCommand("SELECT * FROM [Anagrafica Pazienti] WHERE Codice=@Codice", indir.sqlconnDB)
        sqlpaz.Parameters.AddWithValue("@Codice", Replace(indir.MyID, "'", ""))
        Dim sqlMyRead As SqlDataReader = sqlpaz.ExecuteReader()
        Dim trovato As Boolean = False
        Do While sqlMyRead.Read
            trovato = True
            lblPaziente.Text = UCase(sqlMyRead("Cognome") & " " & sqlMyRead("Nome"))
            lblIndirizzo.Text = UCase(sqlMyRead("Indirizzo") & "")
            DataNascita = sqlMyRead("Datanascita")
            etaPaziente = sqlMyRead("Età")
            lblSesso.Text = UCase(sqlMyRead("Sesso"))
        Loop
        sqlMyRead.Close()
        If Not trovato Then
            MsgBox("Paziente " & indir.MyID & " non trovato in anagrafica.")
            End
        End If
        lblDataNascita.Text = DataNascita.ToShortDateString()
        If etaPaziente <= 16 Then
            GestioneEtaPediatri(DataNascita, Date.Today, aa, mm, gg)
            lblEta.Text = CStr(aa) & "a," & CStr(mm) & "m," & CStr(gg) & "g"
        Else
            lblEta.Text = etaPaziente
        End If
    End Sub

    Private Sub MDIMenuold_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim curve As New frmPedCurveCrescita
        curve.Show(Me)
    End Sub
End Class
