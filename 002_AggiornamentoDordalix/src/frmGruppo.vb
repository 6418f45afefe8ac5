''' <summary>
''' Lists the group's doctors with their prescription dates and lets the user tick which ones to
''' update from the server. The constructor fills lstGruppo from indir.ListaCount, storing each
''' doctor's code, update date and prescription date in the item's Tag, then clears both shared
''' members. The update button hides the form and, for each ticked item, runs the server update,
''' saves the returned date and compacts that doctor's database.
''' </summary>
Public Class frmGruppo

    Public Sub New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        Dim ListaItem As ListViewItem
        Dim DataUltimaPresc As String = ""

        ' The loop variable is the shared indir.DataPresc itself, so each pass overwrites it.
        For Each indir.DataPresc In indir.ListaCount

            DataUltimaPresc = indir.DataUltimaPrescrizioneLocal(indir.DataPresc.CodMedico)

            'Carico la lista dei Medici
            ListaItem = lstGruppo.Items.Add(indir.DataPresc.CodMedico & " - " & indir.DataPresc.Nominativo)
            ListaItem.SubItems.Add(indir.DataPresc.DataPresc & " - " & DataUltimaPresc)
            ' The month gap picks the message: a local date in March and a server date in May give
            ' 2, so "obsolete".
            If indir.DataPresc.DataPresc = "01/01/1980" And _
                DataUltimaPresc = "01/01/1980" Then
                ListaItem.SubItems.Add("dati non presenti sul Server")
            ElseIf DateDiff(DateInterval.Month, Convert.ToDateTime(DataUltimaPresc), Convert.ToDateTime(indir.DataPresc.DataPresc)) <= 1 Then
                ListaItem.SubItems.Add("dati aggiornati di recente l'operazione impiegherà alcuni minuti")
            ElseIf DateDiff(DateInterval.Month, Convert.ToDateTime(DataUltimaPresc), Convert.ToDateTime(indir.DataPresc.DataPresc)) > 1 Then
                ListaItem.SubItems.Add("dati obsoleti l'operazione potrebbe richiedere diversi minuti")
            End If
            ListaItem.Checked = False
            ' The update button splits this pipe-separated Tag.
            ListaItem.Tag = indir.DataPresc.CodMedico & "|" & indir.DataPresc.DataAgg & "|" & indir.DataPresc.DataPresc
        Next
        indir.DataPresc = Nothing
        indir.ListaCount = Nothing


    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.Close()
    End Sub

    Private Sub cmdAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiorna.Click
        Dim I As Int32
        Dim DataTxt As Object
        Dim ret As String
        Me.Visible = False
        If lstGruppo.Items.Count > 0 Then
            For I = 0 To lstGruppo.Items.Count - 1
                If lstGruppo.Items(I).Checked = True Then
                    DataTxt = Split(lstGruppo.Items(I).Tag, "|")
                    ' At least two fields are needed, since only the code and update date are
                    ' passed on.
                    If UBound(DataTxt) > 0 Then
                        ret = frmUpgrade.AggiornaMediciGruppodalServer(DataTxt(0), DataTxt(1), False, 1, 1)

                        'Carico Data Aggiornamento 
                        frmUpgrade.UpdateDataAgg(DataTxt(0), ret)
                        'DB
                        indir.CompattaDB("DB" & DataTxt(0))
                    End If
                End If
            Next
        End If
        Me.Close()
    End Sub


End Class
