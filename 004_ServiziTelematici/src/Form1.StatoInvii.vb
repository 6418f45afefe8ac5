Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports ServiziTelematici.wsDemografici
Imports PridaLix
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports System.Net.Security
Imports System.ServiceModel.Channels
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports ServiziTelematici.MyWsVariazioneStatoRicetta

Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks the service for the send summary of the 8 days after the given date. It returns "OK"
    ''' and fills dtoout on success. On failure it returns a user-facing message, and dtoout stays
    ''' unchanged. The PIN is encrypted with EncryptData, then Base64-encoded.
    ''' </summary>
    Public Function elencoSintetico(ByVal Data As Date, ByRef dtoout As wsStatoInviiSintetico.ElencoSinteticoStatoInviiDTO) As String
        Dim t As New wsStatoInviiSintetico.ElencoSinteticoStatoInviiClient

        Dim mydto As New wsStatoInviiSintetico.ElencoSinteticoStatoInviiDTO
        mydto.pinCodeIn = Convert.ToBase64String(EncryptData(gPincode))
        mydto.dataIniRange = Format(Data, "dd/MM/yyyy")
        ' The end date is the start date plus 1 day plus 7 days, so 8 days in all. For example, a
        ' start of 01/03/2024 gives 09/03/2024. The start string is parsed back with CDate, so
        ' that step depends on the current culture reading dd/MM/yyyy.
        mydto.dataFineRange = DateAdd(DateInterval.Day, 7, DateAdd(DateInterval.Day, 1, CDate(mydto.dataIniRange)))

        Dim cb As New Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate)
        ' ServicePointManager holds this callback for the whole process. It therefore applies to
        ' every later HTTPS request until another assignment replaces it, as ElencoCompleto does
        ' with ValidateRemoteCertificate2.
        ServicePointManager.ServerCertificateValidationCallback = cb

        t.ClientCredentials.UserName.UserName = USER_NAME
        t.ClientCredentials.UserName.Password = PASSWORD

        Try

            ' The scope makes this client's channel the current OperationContext. Because of that,
            ' the HTTP property added below is attached to the outgoing call. It carries an
            ' explicit Basic Authorization header built from the same user name and password set
            ' on ClientCredentials.
            Using scope As New OperationContextScope(t.InnerChannel)
                Dim httpRequestProperty As New HttpRequestMessageProperty()
                OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, httpRequestProperty)
                Dim ascii As New System.Text.ASCIIEncoding()
                httpRequestProperty.Headers.Add(Net.HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(ascii.GetBytes(USER_NAME + ":" + PASSWORD)))

                ' Returning inside the Using still runs the Finally block, so the client is closed
                ' or aborted after success too.
                dtoout = t.visualizzaElencoStatoInvii(mydto)
                Return "OK"
            End Using
        Catch ex As Exception
            ' Characters 8 to 12 of the first command-line argument decide this branch. The
            ' message is shown and the application ends only when they read VERSS.
            If (Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIL" Or Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIC" Or Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIS" Or Mid(My.Application.CommandLineArgs(0), 8, 5) = "VERSS") AndAlso Mid(My.Application.CommandLineArgs(0), 8, 5) = "VERSS" Then
                MsgBox("Attenzione: le credenziali immesse per l'invio delle Ricette non sono valide, si prega di verificarne la correttezza sul sito del MEF." + vbCrLf + "Successivamente dal menu servizi andare alla voce 'Credenziali MEF Sostituto' e inserire quelle corrette.", MsgBoxStyle.Critical)
                End
            End If

            ' Failures are sorted by the first characters of the exception message. A "Timeout"
            ' prefix or the localized unauthorized-HTTP prefix gets its own text. Any other error
            ' returns the raw message.
            If Mid(ex.Message, 1, 7) = "Timeout" Then
                Return "Attenzione:Il server del Ministero non risponde si consiglia di riprovare più tardi oppure contattare l'Help Desk (numero verde:800.030.070 Dal Lunedi al Sabato dalle 08:00 alle 20:00) per segnalare l'anomalia."
            ElseIf Mid(ex.Message, 1, 35) = "La richiesta HTTP non è autorizzata" Then
                Return "Password errata"
            Else
                Return ex.Message
            End If

        Finally
            ' Calling Close on a faulted WCF client throws, so a faulted channel is aborted
            ' instead.
            If t.State = CommunicationState.Faulted Then
                t.Abort()
            Else
                t.Close()
            End If
        End Try

    End Function

    Private Sub elencoSintetico(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("Attenzione: la descrizione di eventuali di errori e/o anomalie sono di pertinenza del MEF." + vbCrLf + "Per eventuali chiarimenti si invita a contattare il numero verde del MEF 800.030.070", MsgBoxStyle.Information)
        Me.Cursor = Cursors.WaitCursor
        btnStampa.Visible = True
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False

        Dim Record As wsStatoInviiSintetico.ElencoStatoInviiRecord
        Dim dto As wsStatoInviiSintetico.ElencoSinteticoStatoInviiDTO

        ' The query always starts on the first day of the month picked in dtaStato. For example,
        ' 15/03/2024 becomes 01/03/2024, so the rows cover 01/03 to 09/03.
        Dim esito As String = elencoSintetico(Format(CDate("01" & "/" & Month(dtaStato.Value) & "/" & Year(dtaStato.Value)), "dd/MM/yyyy"), dto)
        ' After a failure the code goes on. dto is then still Nothing, and the check below leaves
        ' the list empty.
        If esito <> "OK" Then
            MsgBox(esito, MsgBoxStyle.Critical)
        End If

        lstView.Items.Clear()
        ' This maps statoInvio codes to labels by index. Codes 1 to 5 have text, and 0 or 6 to 15
        ' show an empty string. Each entry also has a colour chosen below, except codes 1 and 0.
        Dim stato() As String = {"", "Da elaborare", "Elaborato con successo", "Elaborato con errori", "Elaborato con presenza di errori scartanti", "Elaborato e Completamente scartato", "", "", "", "", "", "", "", "", "", ""}
        If dto IsNot Nothing AndAlso dto.arrayRecordStatoInvii IsNot Nothing Then
            For Each Record In dto.arrayRecordStatoInvii
                ' Columns in order: send timestamp, protocol number, status label.
                Dim riga As String() = {Format(CDate(Record.dataInvio), "dd/MM/yyyy HH:mm:ss"), Record.protocolloSac, stato(Record.statoInvio)}
                Dim lstItem As New ListViewItem(riga)
                If Record.statoInvio = 2 Then
                    lstItem.ForeColor = Color.DarkGreen
                End If
                If Record.statoInvio = 3 Then
                    lstItem.ForeColor = Color.Red
                End If
                If Record.statoInvio = 4 Then
                    lstItem.ForeColor = Color.Magenta
                End If
                If Record.statoInvio = 5 Then
                    lstItem.ForeColor = Color.Maroon
                End If

                lstView.Items.Add(lstItem)
            Next
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the list with every prescription outcome for the whole month selected in dtaStato,
    ''' including the error descriptions of each one.
    ''' </summary>
    Private Sub ElencoCompleto(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox("Attenzione: la descrizione di eventuali di errori e/o anomalie sono di pertinenza del MEF." + vbCrLf + "Per eventuali chiarimenti si invita a contattare il numero verde del MEF 800.030.070", MsgBoxStyle.Information)
        Me.Cursor = Cursors.WaitCursor

        btnStampa.Visible = True
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False

        Dim chiama As New wsStatoInviiCompleto.ElencoAnaliticoEsitoRicette_SEIClient
        Dim mydto As New wsStatoInviiCompleto.ElencoAnaliticoEsitoRicetteDTO


        mydto.pinCodeIn = Convert.ToBase64String(EncryptData(PIN))
        mydto.dataIniRange = Format(CDate("01" & "/" & Month(dtaStato.Value) & "/" & Year(dtaStato.Value)), "dd/MM/yyyy")
        ' The month start plus one month, minus one day, gives the last day of the month. For
        ' example, 01/02/2024 becomes 29/02/2024.
        mydto.dataFineRange = DateAdd(DateInterval.Day, -1, DateAdd(DateInterval.Month, 1, CDate(mydto.dataIniRange)))
        Dim cb As New Security.RemoteCertificateValidationCallback(AddressOf ValidateRemoteCertificate2)

        ServicePointManager.ServerCertificateValidationCallback = cb

        chiama.ClientCredentials.UserName.UserName = USER_NAME
        chiama.ClientCredentials.UserName.Password = PASSWORD
        Dim err As String
        Using scope As New OperationContextScope(chiama.InnerChannel)
            Dim httpRequestProperty As New HttpRequestMessageProperty()
            OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, httpRequestProperty)
            Dim ascii As New System.Text.ASCIIEncoding()
            httpRequestProperty.Headers.Add(Net.HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(ascii.GetBytes(USER_NAME + ":" + PASSWORD)))

            Dim dto As wsStatoInviiCompleto.ElencoAnaliticoEsitoRicetteDTO
            Dim Record As wsStatoInviiCompleto.ElencoEsitoRicetteRecord

            ' If the call fails, the cursor and group boxes are restored, the error is shown and
            ' the channel is aborted. The method then returns, and the Using still disposes the
            ' scope.
            Try
                dto = chiama.visualizzaElencoStatoRicette(mydto)
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                GroupBox3.Enabled = True
                GroupBox4.Enabled = True
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                chiama.Abort()
                Return
            End Try
            lstView.Items.Clear()

            If dto.elencoEsitoRicetteRecords IsNot Nothing Then

                For Each Record In dto.elencoEsitoRicetteRecords
                    err = ""
                    ' All error descriptions of a record are joined into one cell, each preceded
                    ' by "-". Two errors A and B give "-A-B", and a record without errors gives an
                    ' empty cell.
                    For Each errore As wsStatoInviiCompleto.Errori In Record.errori
                        err = err & "-" & errore.descrizione

                    Next
                    Dim riga As String() = {Format(CDate(Record.dataAccoglienza), "dd/MM/yyyy HH:mm:ss"), Record.protocolloSac, err, Record.codRicetta}
                    Dim lstItem As New ListViewItem(riga)
                    lstView.Items.Add(lstItem)
                Next

            End If
        End Using
        ' The client is closed only on the success path. The failure path above has already
        ' aborted it.
        chiama.Close()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Removes trailing characters until the last one is numeric or the string is empty. For
    ''' example, "AB12XY" becomes "AB12" and "XYZ" becomes "". Strings.Right on an empty string
    ''' returns "", which is not numeric, and the length test then ends the loop.
    ''' </summary>
    Private Function Tronca(ByVal cod As String) As String
        Tronca = cod
        Do While Not IsNumeric(Strings.Right(Tronca, 1)) And Len(Tronca) > 0
            Tronca = Strings.Left(Tronca, Len(Tronca) - 1)
        Loop
    End Function

End Class
