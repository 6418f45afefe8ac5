' Downloads the income-based exemption list from the ListaEsentiReddito web service, keeps each
' exemption that has already started in the keyed collection Lista, and writes the same rows as
' SYLK cells to Lista_MEF.slk beside the executable. All the work happens in the constructor: it
' installs the certificate callback and authenticates with the global credentials, both through
' the WCF client credentials and through an explicit Basic header. It then filters each returned
' entry and deduplicates it by fiscal code plus three-character exemption code. Finally it hands
' the SYLK file to PassaggioSLKtoXLS with a Lista_MEF.xls target and deletes it. Error codes 7012
' and 7008, an empty list and any exception each show a message box and end the whole application.
Imports System.Collections.Generic
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.ServiceModel
Imports System.ServiceModel.Channels

Public Class clsEsenzioni
    ''' <summary>
    ''' Holds clsEsenzione items keyed "&lt;fiscal code&gt;-&lt;three-character code&gt;", with one
    ''' item per key: the one whose DataFine is latest, ties going to the later entry.
    ''' </summary>
    Public Lista As Collection

    Public Sub New()

        Dim Client As wsEsentiReddito.ListaEsentiRedditoServiceClient
        Dim i As Integer
        Dim assisteSingleEsenzione As clsEsenzione
        Dim contadata As Integer
        Dim aggiungiLista As Boolean
        Dim contaElementi As Integer
        Dim assisteLista As clsEsenzione
        Dim assisteChiave As String
        Dim assisteCodiceEsenzione As String
        ' Maps each key to its SYLK row, so an entry that replaces an earlier one rewrites that
        ' row's cells instead of adding a new row.
        Dim righe As New Dictionary(Of String, Integer)
        Dim riga As Integer

        Try
            Lista = New Collection
            Client = New wsEsentiReddito.ListaEsentiRedditoServiceClient

            Dim callback As RemoteCertificateValidationCallback = AddressOf ValidaCertificato
            ' ServicePointManager is process-wide, so this callback applies to every later HTTPS
            ' request in the application, not just this client.
            System.Net.ServicePointManager.ServerCertificateValidationCallback = callback
            Client.ClientCredentials.UserName.UserName = gCodIdentificativo
            Client.ClientCredentials.UserName.Password = gPassword
            ' The scope makes OperationContext.Current belong to this channel, so the HTTP
            ' property added below travels with the listaEsentiPerReddito call made inside the
            ' same Using block.
            Using set2 As New OperationContextScope(Client.InnerChannel)


                'SSL ------------------------
                Dim httpRequestMessageProperty As New HttpRequestMessageProperty()
                OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, httpRequestMessageProperty)
                Dim ascii As New System.Text.ASCIIEncoding()
                ' The header value is "Basic " plus Base64 of the ASCII bytes of
                ' "<identifier>:<password>", the same credentials set on ClientCredentials above.
                httpRequestMessageProperty.Headers.Add(Net.HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(ascii.GetBytes(gCodIdentificativo + ":" + gPassword)))


                Dim Lista_1 As New wsEsentiReddito.ListaEsentiRedditoDTO
                Lista_1 = Client.listaEsentiPerReddito

                ' End stops the process at once, so no file is written and the caller never
                ' receives the object.
                If Lista_1.codiceErrore = "7012" Then
                    MsgBox("Attenzione: hai superato il limite mensile di scarico degli aggiornamenti delle esenzioni.", MsgBoxStyle.Critical)
                    End
                End If

                If Lista_1.codiceErrore = "7008" Then
                    MsgBox("Attenzione: il Web Service del SistemaTS non risponde, pertanto è impossibile effettuare lo scarico degli aggiornamenti delle esenzioni." +
                           vbCrLf + "Si prega di riprovare più tardi.", MsgBoxStyle.Critical)
                    End
                End If

                ' An empty array skips all file work and goes to the Else branch, which also ends
                ' the application.
                contaElementi = Lista_1.assistitiEsenti.Length
                If contaElementi > 0 Then
                    ' Old output is removed first; the writer below opens in append mode, which
                    ' after the delete starts a new file.
                    If Dir$(My.Application.Info.DirectoryPath & "\Lista_MEF.slk") <> "" Then
                        File.Delete(My.Application.Info.DirectoryPath & "\Lista_MEF.slk")
                    End If

                    If Dir$(My.Application.Info.DirectoryPath & "\Lista_MEF.xls") <> "" Then
                        File.Delete(My.Application.Info.DirectoryPath & "\Lista_MEF.xls")
                    End If

                    Dim SW As New StreamWriter(My.Application.Info.DirectoryPath & "\Lista_MEF.slk", True)

                    ' The SYLK header and column titles are written once, in row 1.
                    SW.WriteLine("ID;PWXL;N;E")

                    SW.WriteLine("C;Y1;X1;K""Nome""")
                    SW.WriteLine("C;Y1;X2;K""Cognome""")
                    SW.WriteLine("C;Y1;X3;K""Codice Fiscale""")
                    SW.WriteLine("C;Y1;X4;K""Esenzione""")
                    SW.WriteLine("C;Y1;X5;K""Data Inizio""")
                    SW.WriteLine("C;Y1;X6;K""Data Fine""")

                    For i = 0 To contaElementi - 1
                        assisteChiave = ""
                        assisteCodiceEsenzione = ""
                        aggiungiLista = False

                        ' An entry is considered only if its start date, read from the first ten
                        ' characters of dataDa's text, is not after today and its code is not E05.
                        If ((Trim(Lista_1.assistitiEsenti(i).dataDa.ToString.Substring(0, 10)) <= Date.Today) And (Trim(Lista_1.assistitiEsenti(i).codiceEsenzione) <> "E05")) Then


                            ' Three-character codes are used unchanged; entries of any length
                            ' other than three or six never set aggiungiLista and are skipped.
                            If Len(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione)) = 3 Then
                                assisteChiave = Trim(Lista_1.assistitiEsenti(i).codiceFiscaleAss) + "-" + Trim(Lista_1.assistitiEsenti(i).codiceEsenzione)
                                assisteCodiceEsenzione = Trim(Lista_1.assistitiEsenti(i).codiceEsenzione)

                                If assisteChiave <> "" And assisteCodiceEsenzione <> "" Then
                                    ' For an existing key, the stored entry is replaced only when
                                    ' its end date is not later than the new one. For example,
                                    ' stored 31/12/2023 against new 31/12/2024 replaces it; stored
                                    ' 31/12/2025 keeps the old entry.
                                    If Lista.Contains(assisteChiave) = False Then
                                        aggiungiLista = True
                                    Else
                                        assisteLista = Lista.Item(assisteChiave)
                                        If CDate(assisteLista.DataFine) <= CDate(Lista_1.assistitiEsenti(i).dataA) Then
                                            Lista.Remove(assisteChiave)
                                            aggiungiLista = True
                                        Else
                                            aggiungiLista = False
                                        End If
                                    End If
                                End If
                            ElseIf Len(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione)) = 6 And Mid(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione), 1, 1) <> "E" And Mid(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione), 1, 1) <> "R" And Mid(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione), 1, 1) <> "O" And Not IsNumeric(Mid(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione), 1, 1)) Then
                                ' A six-character code whose first character is not E, R, O or a
                                ' digit is reduced to its first three characters. For example,
                                ' X12345 becomes X12, so it shares a key with a plain X12
                                ' exemption for the same person.
                                assisteChiave = Trim(Lista_1.assistitiEsenti(i).codiceFiscaleAss) + "-" + Mid(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione), 1, 3)
                                assisteCodiceEsenzione = Mid(Trim(Lista_1.assistitiEsenti(i).codiceEsenzione), 1, 3)
                                If assisteChiave <> "" And assisteCodiceEsenzione <> "" Then
                                    If Lista.Contains(assisteChiave) = False Then
                                        aggiungiLista = True
                                    Else
                                        assisteLista = Lista.Item(assisteChiave)
                                        If CDate(assisteLista.DataFine) <= CDate(Lista_1.assistitiEsenti(i).dataA) Then
                                            Lista.Remove(assisteChiave)
                                            aggiungiLista = True
                                        Else
                                            aggiungiLista = False
                                        End If
                                    End If
                                End If
                            End If


                            ' A new key gets the next free row, starting at row 2; a key already
                            ' in righe keeps its earlier row.
                            If aggiungiLista Then
                                If righe.ContainsKey(assisteChiave) Then
                                    riga = righe(assisteChiave)
                                Else
                                    contadata = contadata + 1
                                    riga = contadata + 1
                                    righe.Add(assisteChiave, riga)
                                End If

                                assisteSingleEsenzione = New clsEsenzione

                                assisteSingleEsenzione.Nome = Trim(Lista_1.assistitiEsenti(i).nome)
                                assisteSingleEsenzione.Cognome = Trim(Lista_1.assistitiEsenti(i).cognome)
                                assisteSingleEsenzione.CodiceFiscale = Trim(Lista_1.assistitiEsenti(i).codiceFiscaleAss)
                                assisteSingleEsenzione.codiceEsenzione = assisteCodiceEsenzione
                                assisteSingleEsenzione.DataInizio = DateAdd(DateInterval.Day, 1, CDate(Trim(Lista_1.assistitiEsenti(i).dataDa.ToString.Substring(0, 10))))
                                assisteSingleEsenzione.DataInizio = CDate(Trim(Lista_1.assistitiEsenti(i).dataDa.ToString.Substring(0, 10)))

                                If Trim(Lista_1.assistitiEsenti(i).dataA.ToString.Substring(6, 4)) = "9999" Then
                                    assisteSingleEsenzione.DataFine = CDate(Trim(Lista_1.assistitiEsenti(i).dataA.ToString.Substring(0, 10)))
                                Else
                                    assisteSingleEsenzione.DataFine = CDate(Trim(Lista_1.assistitiEsenti(i).dataA.ToString.Substring(0, 10)))
                                End If

                                ' Collection.Add throws on a duplicate key, which is why an older
                                ' entry under the same key is removed before this point.
                                Lista.Add(assisteSingleEsenzione, assisteChiave)

                                ' The data row is riga: a new key gets contadata + 1, so the first
                                ' kept exemption lands on row 2 under the header in row 1, and a
                                ' replaced entry reuses the row of the entry it replaces.
                                SW.WriteLine("C;Y" & riga & ";X1;K""" & Trim(Lista_1.assistitiEsenti(i).nome) & """")
                                SW.WriteLine("C;Y" & riga & ";X2;K""" & Trim(Lista_1.assistitiEsenti(i).cognome) & """")
                                SW.WriteLine("C;Y" & riga & ";X3;K""" & Trim(Lista_1.assistitiEsenti(i).codiceFiscaleAss) & """")
                                SW.WriteLine("C;Y" & riga & ";X4;K""" & assisteCodiceEsenzione & """")
                                ' CDate turns the text into a Date, which is then written as text
                                ' in the current culture's format.
                                SW.WriteLine("C;Y" & riga & ";X5;K""" & CDate(Trim(Lista_1.assistitiEsenti(i).dataDa.ToString.Substring(0, 10))) & """")

                                If Trim(Lista_1.assistitiEsenti(i).dataA.ToString.Substring(6, 4)) = "9999" Then
                                    SW.WriteLine("C;Y" & riga & ";X6;K""" & CDate(Trim(Lista_1.assistitiEsenti(i).dataA.ToString.Substring(0, 10))) & """")
                                Else
                                    SW.WriteLine("C;Y" & riga & ";X6;K""" & CDate(Trim(Lista_1.assistitiEsenti(i).dataA.ToString.Substring(0, 10))) & """")
                                End If
                            End If
                        End If
                    Next
                    ' Closing flushes the buffered cells to disk before the file is checked and
                    ' handed on for conversion.
                    SW.Close()
                    assisteSingleEsenzione = Nothing

                    If Dir$(My.Application.Info.DirectoryPath & "\Lista_MEF.slk") <> "" Then
                        ' The SYLK file is passed with the XLS path and deleted afterwards, so
                        ' only Lista_MEF.xls stays beside the executable.
                        PassaggioSLKtoXLS(My.Application.Info.DirectoryPath + "\Lista_MEF.slk", My.Application.Info.DirectoryPath + "\Lista_MEF.xls")

                        File.Delete(My.Application.Info.DirectoryPath & "\Lista_MEF.slk")
                    End If
                Else
                    MsgBox("Attenzione: l'aggiornamento richiesto non è al momento disponibile sul sito del ministero (MEF - SistemaTS)." +
                           vbCrLf + "Si prega di riprovare successivamente, oppure chiamare il numero verde: 800030070 per segnalare l'anomalia.")

                    End
                    gEvento = 0
                End If

            End Using

        Catch ex As Exception
            ' Any failure in the web call, date parsing or file work ends up here; the full
            ' exception text is shown and the application ends.
            MsgBox("errore" + ex.ToString)
            End
        End Try

    End Sub


    ''' <summary>
    ''' Takes no arguments and returns True; the callback installed in the constructor is
    ''' ValidaCertificato, not this function.
    ''' </summary>
    Function AccettaTutto()
        Return True
    End Function

    ''' <summary>
    ''' Accepts the server certificate only when SslPolicyErrors reports no error; a name mismatch,
    ''' an untrusted chain or a missing certificate makes the connection fail.
    ''' </summary>
    Private Function ValidaCertificato(sender As Object, certificate As X509Certificate, chain As X509Chain, errori As SslPolicyErrors) As Boolean
        Return errori = SslPolicyErrors.None
    End Function

End Class
