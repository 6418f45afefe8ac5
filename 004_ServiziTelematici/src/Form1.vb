' A Windows form that reports how many prescriptions and INPS certificates are waiting to be sent,
' cancelled or corrected, and lists a doctor's prescription pads from a SOAP service. The
' constructor first checks that the SQL Server in gPercorso can be reached, then repoints the
' shared gConnessioneDB at the per-doctor database. Every count method reads gConnessioneDB, so it
' must run after that switch. The button handler builds a request from global credentials, adds an
' HTTP Basic header and fills lstView with the reply.
Imports System.Data.OleDb
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Text
Imports System.Net.Security
Imports System.ServiceModel
Imports System.ServiceModel.Security

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Opening and closing a connection to datibase only tests that the server responds; a
        ' failure throws out of the constructor before the form is usable.
        Dim connessione As New SqlClient.SqlConnection
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=datibase;Connection Timeout=300"
        connessione.ConnectionString = gConnessioneDB
        connessione.Open()
        connessione.Close()

        ' The database name is "DB" followed by gCodMed, and the count calls below depend on this
        ' string already being set.
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=DB" & gCodMed & ";Connection Timeout=300"

        lblNumRicette.Text = "Ci sono " & NumRicette() & " Ricette da inviare"
        lblNumCert.Text = "Ci sono " & NumCertINPS() & " Certificati INPS da inviare"
        ' Passing "InvioIndiretto" selects the unfiltered branch, so the -1 patient code is
        ' ignored.
        lblNumCanc.Text = "Ci sono " & NumCertINPSCancellati("InvioIndiretto", -1) & " Certificati INPS da cancellare"
        lblNumCertRett.Text = "Ci sono " & NumCertINPSRettifica("InvioIndiretto", -1) & " Certificati INPS da rettificare"

    End Sub
    ''' <summary>
    ''' Returns True only when the TLS handshake reported no policy errors, so a certificate with
    ''' any error is rejected.
    ''' </summary>
    Public Function AccettaTutto(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Object
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function
    Private Sub ElencoRicettari(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Cursor = Cursors.WaitCursor

        Dim elenco As New wsElencoRicettari.ElencoRicettariClient
        Try
        Dim envIn As New wsElencoRicettari.ElencoRicettariDTO
        Dim envOut As wsElencoRicettari.ElencoRicettariDTO

        ' The PIN is encrypted by EncryptData and sent as Base64 text.
        envIn.pinCodeIn = Convert.ToBase64String(EncryptData(PIN))
        envIn.username = USER_NAME
        envIn.pwd = PASSWORD
        envIn.idUtenteRichiedente = USER_NAME
        ' Any day in the chosen month becomes the first of that month; for month 3, "01/3/…" is
        ' parsed and re-formatted as "01/03/…" in dd/MM/yyyy.
        envIn.dataConsegna = Format(CDate("01/" & Month(dtaStato.Value) & "/" & Year(dtaStato.Value)), "dd/MM/yyyy")



        elenco.ClientCredentials.UserName.UserName = USER_NAME
        elenco.ClientCredentials.UserName.Password = PASSWORD

        ' The scope makes OperationContext.Current refer to this client's channel, so the HTTP
        ' property added inside it applies to the visualizzaElencoRicettari call.
        Using scope As New OperationContextScope(elenco.InnerChannel)

            Dim rhmpRequest As New System.ServiceModel.Channels.HttpRequestMessageProperty()
            OperationContext.Current.OutgoingMessageProperties.Add(System.ServiceModel.Channels.HttpRequestMessageProperty.Name, rhmpRequest)
            Dim encoding As ASCIIEncoding = New ASCIIEncoding
            ' The header carries Base64 of the ASCII bytes of "user:password", in addition to the
            ' WCF username credentials set above.
            rhmpRequest.Headers.Add(HttpRequestHeader.Authorization, "Basic " & System.Convert.ToBase64String(encoding.GetBytes(USER_NAME & ":" & PASSWORD)))

            envOut = elenco.visualizzaElencoRicettari(envIn)

            lstView.Items.Clear()
            ' When the service returns no array, the list stays empty after being cleared.
            If envOut.arrayRecordRicettariOut IsNot Nothing Then
                Dim values(2) As String
                Dim singRicettario As wsElencoRicettari.ElencoRicettariRecord
                For Each singRicettario In envOut.arrayRecordRicettariOut
                    ' Each record fills three columns: region code, pad year and pad progressive
                    ' number.
                    values = {singRicettario.codReg, singRicettario.annRicettario, singRicettario.prgRicettario}
                    Dim item As New ListViewItem(values)
                    lstView.Items.Add(item)
                Next
            End If

        End Using

        Finally
            Cursor = Cursors.Default
            ' Close can throw on a faulted channel; Abort then releases it without waiting.
            Try
                elenco.Close()
            Catch
                elenco.Abort()
            End Try
        End Try

    End Sub

    Private Function NumRicette() As Integer
        Using conn As New SqlClient.SqlConnection

        conn.ConnectionString = gConnessioneDB
        conn.Open()

        ' A prescription counts once per Ricetta when it has no SAC protocol yet, both barcodes
        ' are present, its type is neither L nor B, and its patient is not typed CAN or PRV.
        Dim NumRic As Integer = PrendiCampo("PRESCRIZIONI", "COUNT(DISTINCT Ricetta)", "(PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND CodBarreUno <> '' AND CodBarreDue <> '' AND TIPOPRESC <> 'L' AND TIPOPRESC<>'B' AND CODICE IN (SELECT CODICE FROM [ANAGRAFICA PAZIENTI] WHERE [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'CAN' AND [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'PRV')", conn)

        conn.Close()

        Return NumRic
        End Using

    End Function
    Private Function NumRicetteDelete() As Integer
        Dim conn As New SqlClient.SqlConnection

        conn.ConnectionString = gConnessioneDB
        conn.Open()

        ' Counts cancelled prescriptions that were already accepted: a 23-character SAC protocol
        ' and a non-empty acceptance date.
        Dim NumRicette As Integer = PrendiCampo("PrescCancellate", "COUNT(DISTINCT Ricetta)", "LEN(PROTOCOLLOSAC) = 23 AND TIPOPRESC <> 'L' AND TIPOPRESC<>'B' AND DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' AND CodBarreUno <> '' AND CodBarreDue <> '' AND CODICE IN (SELECT CODICE FROM [ANAGRAFICA PAZIENTI] WHERE [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'CAN' AND [ANAGRAFICA PAZIENTI].TIPOLOGIA <> 'PRV')", conn)

        conn.Close()

        Return NumRicette

    End Function
    Private Function NumCertINPSRettifica(ByVal TipoInvio As String, ByVal Codice As String) As Integer
        Using conn As New SqlClient.SqlConnection

        conn.ConnectionString = gConnessioneDB
        conn.Open()

        Dim NumCert As Integer
        ' With "InvioIndiretto", all certificates with a protocol but no acceptance date are
        ' counted; any other value limits the count to the patient code, with quotes doubled for
        ' the SQL literal.
        If TipoInvio = "InvioIndiretto" Then
            NumCert = PrendiCampo("CERTINPS", "COUNT(Progr)", "PROTOCOLLOSAC <> '' AND (dataAccoglienza = '' OR dataAccoglienza IS NULL) AND TELEMATICO = 1", conn)
        Else
            NumCert = PrendiCampo("CERTINPS", "COUNT(Progr)", "PROTOCOLLOSAC <> '' AND (dataAccoglienza = '' OR dataAccoglienza IS NULL) AND TELEMATICO = 1 AND CODICE='" & Replace(Codice, "'", "''") & "'", conn)
        End If
        conn.Close()

        Return NumCert
        End Using

    End Function
    Private Function NumCertINPS() As Integer
        Using conn As New SqlClient.SqlConnection

        conn.ConnectionString = gConnessioneDB
        conn.Open()

        ' Counts telematic certificates whose SAC protocol is empty or NULL.
        Dim NumCert As Integer = PrendiCampo("CERTINPS", "COUNT(Progr)", "(PROTOCOLLOSAC = '' OR PROTOCOLLOSAC IS NULL) AND TELEMATICO = 1", conn)

        conn.Close()

        Return NumCert
        End Using

    End Function
    Private Function NumCertINPSCancellati(ByVal TipoInvio As String, ByVal Codice As String) As Integer
        Using conn As New SqlClient.SqlConnection

        conn.ConnectionString = gConnessioneDB
        conn.Open()

        Dim NumCert As Integer
        ' Counts cancelled certificates that were accepted but have neither a SAC cancellation id
        ' nor a cancellation date; any other TipoInvio also filters by patient code.
        If TipoInvio = "InvioIndiretto" Then
            NumCert = PrendiCampo("CERTINPSCANCELLATI", "COUNT(Progr)", "DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' AND idAnnullamentoSAC is null AND dataAnnullamento is null AND TELEMATICO = 1", conn)
        Else
            NumCert = PrendiCampo("CERTINPSCANCELLATI", "COUNT(Progr)", "DATAACCOGLIENZA <> '' AND PROTOCOLLOSAC <> '' AND idAnnullamentoSAC is null AND dataAnnullamento is null AND TELEMATICO = 1 AND CODICE='" & Replace(Codice, "'", "''") & "'", conn)
        End If
        conn.Close()

        Return NumCert
        End Using

    End Function

End Class
