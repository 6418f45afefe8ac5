' A billing-details form: its fields are preloaded from values held in indir, and confirming is
' possible only after chkDichiara is ticked. On confirm, the fields are checked in a fixed order;
' the CF and the partita IVA are written to the database as their checks pass. The form values are
' then packed into a gzip-compressed XML DataSet, which is sent through ProgressClient with a
' date-based hash. The upgrade form is then refreshed and the application ends.
Imports System.Xml.Serialization
Imports System.Data.SqlClient

Public Class frmDatiFatturazione

    Private Sub cmdEsciFatt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsciFatt.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Every indir value read here must be non-Nothing, because ToString is called on each one.
    ''' </summary>
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

        txtNominativoFatt.Text = indir.NominativoFattura.ToString
        txtCF.Text = indir.CF.ToString
        txtIVA.Text = indir.PIVA.ToString
        txtIndirizzoFatt.Text = indir.IndirizzoFattura.ToString
        txtCapFattura.Text = indir.CapFattura.ToString
        txtCittaFattura.Text = indir.CittaFattura.ToString
        txtStudio.Text = indir.Telefono.ToString
        txtCellulare.Text = indir.Cellulare.ToString
        txtAltro.Text = indir.AltroRecapito.ToString
        txtEmail.Text = indir.Email.ToString

    End Sub

    ''' <summary>
    ''' The confirm button follows the declaration checkbox, so no data can be sent until the user
    ''' ticks it.
    ''' </summary>
    Private Sub chkDichiara_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDichiara.CheckedChanged

        If chkDichiara.Checked = True Then
            cmdConfermaFatt.Enabled = True
        Else
            cmdConfermaFatt.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The typed partita IVA is kept in Tag while the box is disabled and put back when it is
    ''' unticked. CheckedChanged fires only on a change, so an untick always follows a tick that
    ''' filled Tag.
    ''' </summary>
    Private Sub chkNoIVA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoIVA.CheckedChanged

        If chkNoIVA.Checked = True Then
            txtIVA.Tag = txtIVA.Text
            txtIVA.Text = ""
            txtIVA.Enabled = False
        Else
            txtIVA.Enabled = True
            txtIVA.Text = txtIVA.Tag
        End If

    End Sub

    ''' <summary>
    ''' This checks only the shape of the code: 6 letters, 2 digits, a month letter, 2 digits, a
    ''' letter and 3 digits, then a final letter. For example, ABCDEF85M01H501Z matches. The day
    ''' digits are not range-checked.
    ''' </summary>
    Private Function ValidaCodiceFiscale(ByVal CF As String) As Boolean
        Dim sValidChars As String = "^[a-zA-Z]{6}[0-9]{2}[abcdehlmprstABCDEHLMPRST]{1}[0-9]{2}([a-zA-Z]{1}[0-9]{3})[a-zA-Z]{1}$"
        Return System.Text.RegularExpressions.Regex.IsMatch(CF, sValidChars)
    End Function

    ''' <summary>
    ''' Only eleven digits are required: 12345678901 passes and 1234567890 fails.
    ''' </summary>
    Private Function ValidaPartitaIva(ByVal PIVA As String) As Boolean
        Dim sValidChars As String = "^[0-9]{11}$"
        Return System.Text.RegularExpressions.Regex.IsMatch(PIVA, sValidChars)
    End Function

    Private Function ValidaEmail(ByVal Email As String) As Boolean
        Dim sValidChars As String = "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$"
        Return System.Text.RegularExpressions.Regex.IsMatch(Email, sValidChars)
    End Function

    Private Sub cmdConfermaFatt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfermaFatt.Click

        If txtNominativoFatt.Text = "" Then
            MsgBox("Il campo Nominativo (Ragione Sociale) è obbligatorio!", MsgBoxStyle.Critical)
            txtNominativoFatt.Focus()
            Exit Sub
        End If

        If txtIndirizzoFatt.Text = "" Then
            MsgBox("Il campo Indirizzo di Fatturazione è obbligatorio!", MsgBoxStyle.Critical)
            txtIndirizzoFatt.Focus()
            Exit Sub
        End If

        If txtCapFattura.Text = "" Then
            MsgBox("Il campo Cap Fatturazione è obbligatorio!", MsgBoxStyle.Critical)
            txtCapFattura.Focus()
            Exit Sub
        End If

        If txtCittaFattura.Text = "" Then
            MsgBox("Il campo Città Fatturazione è obbligatorio!", MsgBoxStyle.Critical)
            txtCittaFattura.Focus()
            Exit Sub
        End If

        ' The CF update is committed here, before the remaining checks run. If a later check
        ' fails, the new CF stays saved.
        If ValidaCodiceFiscale(txtCF.Text) = False Then
            MsgBox("Formato CF non valido!", MsgBoxStyle.Critical)
            txtCF.Focus()
            Exit Sub
        Else

            'AGGIORNO CF SUI DATIBASE
            indir.sqlconn = New SqlConnection(indir.ConnStrDatiBase)
            ' The connection is stored in the shared indir.sqlconn, and Finally closes it even if
            ' the update throws.
            Try
            indir.sqlconn.Open()

            Dim sqlCom = New SqlCommand("UPDATE [ANAGRAFICA STUDIO] SET CF = @CF WHERE CODICEM = @CodiceM", indir.sqlconn)
            sqlCom.Parameters.AddWithValue("@CF", txtCF.Text)
            sqlCom.Parameters.AddWithValue("@CodiceM", If(indir.CodiceMedico, ""))
            sqlCom.ExecuteScalar()

            Finally
            indir.sqlconn.Close()
            End Try

        End If


        ' When chkNoIVA is ticked, the IVA check is skipped entirely.
        If chkNoIVA.Checked = False And ValidaPartitaIva(txtIVA.Text) = False Then
            MsgBox("Formato Partita IVA non valido!", MsgBoxStyle.Critical)
            txtIVA.Focus()
            Exit Sub
        Else
            'AGGIORNO PIVA SU DATIBASE
            If chkNoIVA.Checked = False And ValidaPartitaIva(txtIVA.Text) = True Then

                Using sqlconn = New SqlConnection(indir.ConnStrDatiBase)
                sqlconn.Open()

                ' Delete followed by insert leaves exactly one PIVA row per CODMED. A Nothing
                ' CodiceMedico is sent as an empty string, as in the other queries.
                Dim sqlComDeleteIVA = New SqlCommand("DELETE FROM IMPOSTAZIONI WHERE CHIAVE='PIVA' AND CODMED = @CodMed", sqlconn)
                sqlComDeleteIVA.Parameters.AddWithValue("@CodMed", If(indir.CodiceMedico, ""))
                sqlComDeleteIVA.ExecuteScalar()

                Dim sqlComInsertIVA = New SqlCommand("INSERT INTO DATIBASE.DBO.[Impostazioni] (CHIAVE,VALORE,CODMED) " & _
                                                                    "VALUES ('PIVA', @Valore, @CodMed)", sqlconn)
                sqlComInsertIVA.Parameters.AddWithValue("@Valore", txtIVA.Text)
                sqlComInsertIVA.Parameters.AddWithValue("@CodMed", If(indir.CodiceMedico, ""))
                sqlComInsertIVA.ExecuteScalar()

                End Using
            End If
        End If

        ' An empty email is allowed; only a non-empty one must match ValidaEmail.
        If txtEmail.Text <> "" And ValidaEmail(txtEmail.Text) = False Then
            MsgBox("Formato Email non valido!", MsgBoxStyle.Critical)
            txtEmail.Focus()
            Exit Sub
        End If

        ' The check fails only when all three contact fields are empty.
        If txtStudio.Text = "" And txtCellulare.Text = "" And txtAltro.Text = "" Then
            MsgBox("Indicare almeno un recapito!", MsgBoxStyle.Critical)
            txtStudio.Focus()
            Exit Sub
        End If

        ' Both buttons are disabled and the wait label is shown; DoEvents lets the form repaint
        ' before the blocking send starts.
        cmdConfermaFatt.Enabled = False
        cmdEsciFatt.Enabled = False
        lblAspe.Visible = True
        Application.DoEvents()

        ' The same code is passed as both the medico and the group code, with InviaTutto False.
        InviaDatiFatturazione(indir.VersioneDBLocal, indir.CodiceMedico, indir.CodiceMedico, False)

        ' After the upgrade form's invoice list is refreshed, End terminates the whole application
        ' rather than just closing this form.
        frmUpgrade.VisualizzaFatture()

        MsgBox("Operazione Completata!", MsgBoxStyle.Information)

        End

    End Sub

    ''' <summary>
    ''' Builds a DataSet whose first table holds the form values, compresses it with dsCompress, and
    ''' calls InviaDati late-bound on the Object-typed client.
    ''' </summary>
    Private Function InviaDatiFatturazione(ByVal VERSIONI As Int32, ByVal CodiceMedico As String, ByVal CodiceMedicoGruppo As String, ByVal InviaTutto As Boolean) As Object

        Dim client As Object = New ProgressClient

        Dim DS As New DataSet

        Dim conStr As String = "Data Source=" & indir.PathDB & ";Initial Catalog=Datibase;Persist Security Info=True;User ID=sa;Password=PASSWORD_PLACEHOLDER"
        Using Conn As New SqlConnection(conStr)
        Conn.Open()

        ' prendo i dati di anagrafica studio
        Dim cmdStudio As New SqlCommand("SELECT @Nominativo, @Indirizzo, @Cap, @Citta, @CF, @PIVA, @NoIVA, @Studio, @Cellulare, @Altro, @Email FROM [Anagrafica Studio] WHERE CodiceM = @CodiceM", Conn)
        cmdStudio.Parameters.AddWithValue("@Nominativo", txtNominativoFatt.Text)
        cmdStudio.Parameters.AddWithValue("@Indirizzo", txtIndirizzoFatt.Text)
        cmdStudio.Parameters.AddWithValue("@Cap", txtCapFattura.Text)
        cmdStudio.Parameters.AddWithValue("@Citta", txtCittaFattura.Text)
        cmdStudio.Parameters.AddWithValue("@CF", txtCF.Text)
        cmdStudio.Parameters.AddWithValue("@PIVA", txtIVA.Text)
        ' The NoIVA flag is sent as the string form of the Boolean, not as a bit value.
        cmdStudio.Parameters.AddWithValue("@NoIVA", CStr(chkNoIVA.Checked))
        cmdStudio.Parameters.AddWithValue("@Studio", txtStudio.Text)
        cmdStudio.Parameters.AddWithValue("@Cellulare", txtCellulare.Text)
        cmdStudio.Parameters.AddWithValue("@Altro", txtAltro.Text)
        cmdStudio.Parameters.AddWithValue("@Email", txtEmail.Text)
        cmdStudio.Parameters.AddWithValue("@CodiceM", If(CodiceMedico, ""))

        ' preparo la prima tabella del dataset
        Dim dt1 As New DataTable("Fatturazione")

        Dim dr2 As SqlDataReader = cmdStudio.ExecuteReader()
        dt1.Load(dr2)
        DS.Tables.Add(dt1)
        dr2.Close()
        End Using

        ' A second, empty table named Vuota is always added, so the DataSet sent always has two
        ' tables.
        Dim dt2 As New DataTable("Vuota")
        DS.Tables.Add(dt2)

        Dim byt As Byte() = dsCompress(DS)

        ' The hash input combines the medico code with today's date as eight ddMMyyyy digits, so
        ' the same code produces a different hash each day.
        Dim hash As String = indir.Crypt("*" & CodiceMedico & "_DigitSite_" & Today.ToString("ddMMyyyy"), "CRYPT_KEY_PLACEHOLDER")

        Dim Risposta As String = client.InviaDati(VERSIONI, CodiceMedico, CodiceMedicoGruppo, byt, hash, InviaTutto)
    End Function

    ''' <summary>
    ''' The DataSet is XML-serialized straight into a GZipStream over a MemoryStream. If an
    ''' exception occurs, the empty Catch lets the function end without a return value, so it yields
    ''' Nothing.
    ''' </summary>
    Private Function dsCompress(ByVal MyDataSet As DataSet) As Byte()
        Try
            Dim MyStream As New System.IO.MemoryStream()
            Dim serializer As New XmlSerializer(GetType(System.Data.DataSet))
            Dim GzipStream = New System.IO.Compression.GZipStream(MyStream, System.IO.Compression.CompressionMode.Compress)

            serializer.Serialize(GzipStream, MyDataSet)
            GzipStream.Flush()
            ' The GZipStream must be closed before ToArray, because closing writes the final
            ' compressed block and gzip footer. ToArray still works on the MemoryStream after it
            ' is closed.
            GzipStream.Close()

            Return MyStream.ToArray
        Catch Ex As Exception

        End Try

    End Function

End Class
