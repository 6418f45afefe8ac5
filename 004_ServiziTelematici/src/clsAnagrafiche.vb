' Fetches the doctor's list of assisted patients from the ElencoAssistiti SOAP service, keeps each
' distinct tax code once in ListaAnagrafica, and writes the same records to a SYLK sheet that is
' then converted to xls. All of the work runs in the constructor, which reads the global
' credentials, pincode, ASL and region codes. EncryptData supplies the RSA-encrypted pincode the
' request carries. If the response has no record array, or an empty one, the constructor shows a
' message and End stops the application at once.
Imports ServiziTelematici.wsElencoAssistiti
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.IO
Public Class clsAnagrafiche
    ''' <summary>
    ''' Keyed by the trimmed tax code, with clsAnagrafica items; a second Add with the same key
    ''' would raise an error, so the loop checks Contains first.
    ''' </summary>
    Public ListaAnagrafica As New Collection

    Public Sub New()
        Dim objEspenzione As clsAnagrafica
        Dim Index As Integer
        Dim blnInserisci As Boolean
        Dim objElencoAssistiti As New ElencoAssistitiClient()

        ' applico le credenziali al web client
        objElencoAssistiti.ClientCredentials.UserName.UserName = gCodIdentificativo
        objElencoAssistiti.ClientCredentials.UserName.Password = gPassword

        ' The scope makes OperationContext.Current refer to this channel, so the HTTP properties
        ' added below reach the service call, which must stay inside the Using.
        Using (New OperationContextScope(objElencoAssistiti.InnerChannel))

            Dim requestMessage As New HttpRequestMessageProperty()
            OperationContext.Current.OutgoingMessageProperties.Add(HttpRequestMessageProperty.Name, requestMessage)

            Dim DatiAutenticazione As System.Text.Encoding = New System.Text.ASCIIEncoding()

            ' The Basic header is the base64 of the ASCII bytes of "id:password"; ASCII turns any
            ' non-ASCII character into '?'.
            requestMessage.Headers.Add(System.Net.HttpRequestHeader.Authorization, "Basic " + Convert.ToBase64String(DatiAutenticazione.GetBytes(gCodIdentificativo + ":" + gPassword)))

            ' definisco una variabile del tipo classe di operazione
            Dim ElencoAssistitiIN As New ElencoAssistitiDTO()
            ' The pincode travels as base64 text because RSA output is raw bytes.
            ElencoAssistitiIN.pinCodeIn = Convert.ToBase64String(EncryptData(gPincode))
            ElencoAssistitiIN.codAslMedIn = gAslNum
            ElencoAssistitiIN.codRegMedIn = gCodReg

            ' eseguo il servizio telematico
            Dim ElencoAssistitiOut As ElencoAssistitiDTO = objElencoAssistiti.visualizzaElencoAssistiti(ElencoAssistitiIN)

            ' A missing array is read as a pincode problem, while an empty array is handled in the
            ' Else branch further down.
            If ElencoAssistitiOut.arrayRecordAssistitiOut Is Nothing Then
                MsgBox("ATTENZIONE:non è possibile usufruire del servizio Anagrafica Telematica, in quanto il Pincode risulta assente e/o modificato." + vbCrLf +
                       "E' possibile ottenere il Pincode corretto, dal sito www.sistemats.it, nella sezione 'PROFILO UTENTE', alla voce 'STAMPA PINCODE'" + vbCrLf +
                       "Ottenuto il nuovo Pincode, bisogna andare nelle impostazioni del DordaLix e aggiungerlo nell'apposito campo.")
                End
            End If

            ' se ok elaboro i dati restituiti e li scrivo nella collection
            If ElencoAssistitiOut.arrayRecordAssistitiOut.Length > 0 Then

                ' The old xls is removed first so that a stale list cannot stay behind next to a
                ' new run.
                If Dir(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.xls") <> "" Then
                    File.Delete(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.xls")
                End If

                ' This delete is required, because the writer below opens in append mode and would
                ' otherwise add the new rows after the old file's end record.
                If Dir(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.slk") <> "" Then
                    File.Delete(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.slk")
                End If

                Dim objAnagrafica As clsAnagrafica
                Dim PathFile As New StreamWriter(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.slk", True)

                ' SYLK layout: the ID record opens the file, and each C record places a K value at
                ' row Y, column X. Row 1 holds the headers.
                PathFile.WriteLine("ID;PWXL;N;E")
                PathFile.WriteLine("C;Y1;X1;K" + Chr(34) + "Nome" + Chr(34))
                PathFile.WriteLine("C;Y1;X2;K" + Chr(34) + "Cognome" + Chr(34))
                PathFile.WriteLine("C;Y1;X3;K" + Chr(34) + "Codice Fiscale" + Chr(34))
                PathFile.WriteLine("C;Y1;X4;K" + Chr(34) + "Codice ASL" + Chr(34))
                PathFile.WriteLine("C;Y1;X5;K" + Chr(34) + "Data Inizio Assistenza" + Chr(34))
                PathFile.WriteLine("C;Y1;X6;K" + Chr(34) + "Data FineAssistenza" + Chr(34))

                ' Rows follow the array position (Y = Index + 2, under the header in Y1), not the count of patients kept.
                For Index = 0 To ElencoAssistitiOut.arrayRecordAssistitiOut.Length - 1
                    ' inizializzo la varibile della classe dove andrò a memorizzare i dati che poi inserirò nella collection
                    If ListaAnagrafica.Contains(Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codFiscAss)) = False Then
                        blnInserisci = True
                    Else
                        objAnagrafica = ListaAnagrafica.Item(Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codFiscAss))
                        blnInserisci = False
                    End If

                    If blnInserisci = True Then
                        objEspenzione = New clsAnagrafica
                        ' memorizzo i dati dell'anagrafica
                        objEspenzione.Nome = Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).nome)
                        objEspenzione.Cognome = Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).cognome)
                        objEspenzione.CodiceASL = Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codAsl)
                        objEspenzione.CodiceFiscale = Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codFiscAss)
                        ' The collection keeps the full trimmed date strings, while the sheet
                        ' keeps only their parsed date part.
                        objEspenzione.InizioAss = Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).dataInizioAssistenza)
                        objEspenzione.FineAss = Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).dataFineAssistenza)

                        ' aggiungo gli elementi
                        ListaAnagrafica.Add(objEspenzione, Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codFiscAss))

                        PathFile.WriteLine("C;Y" + (Index + 2).ToString + ";X1;K" + Chr(34) + Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).nome) + Chr(34))
                        PathFile.WriteLine("C;Y" + (Index + 2).ToString + ";X2;K" + Chr(34) + Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).cognome) + Chr(34))
                        PathFile.WriteLine("C;Y" + (Index + 2).ToString + ";X3;K" + Chr(34) + Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codFiscAss) + Chr(34))
                        PathFile.WriteLine("C;Y" + (Index + 2).ToString + ";X4;K" + Chr(34) + Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).codAsl) + Chr(34))
                        ' The first 10 characters, for example the date part of a timestamp that
                        ' carries a time, are trimmed and parsed by CDate with the current
                        ' culture. Concatenation then prints the date in that culture's format, so
                        ' each record needs both dates at least 10 characters long and parseable.
                        PathFile.WriteLine("C;Y" + (Index + 2).ToString + ";X5;K" + Chr(34) + CDate(Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).dataInizioAssistenza.ToString.Substring(0, 10))) + Chr(34))
                        PathFile.WriteLine("C;Y" + (Index + 2).ToString + ";X6;K" + Chr(34) + CDate(Trim(ElencoAssistitiOut.arrayRecordAssistitiOut(Index).dataFineAssistenza.ToString.Substring(0, 10))) + Chr(34))
                    End If
                Next
                ' "E" ends the SYLK file, and Close flushes it so the conversion reads the
                ' complete content.
                PathFile.WriteLine("E")
                PathFile.Close()
                objEspenzione = Nothing
                ' The conversion writes the xls from the slk, then the slk is deleted so that only
                ' the xls remains.
                If Dir(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.slk") <> "" Then
                    ' creo il file xls
                    PassaggioSLKtoXLS(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.slk", My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.xls")

                    ' cancello il file slk
                    File.Delete(My.Application.Info.DirectoryPath + "\Lista_Anagrafica_MEF.slk")
                End If

            Else
                ' This is reached when the service answers with an empty list, which the message
                ' treats as the service being unavailable.
                MsgBox("Attenzione: l'aggiornamento richiesto non è al momento disponibile sul sito del ministero (MEF - SistemaTS)." + vbCrLf +
                       "Si prega di riprovare successivamente, oppure chiamare il numero verde: 800030070 per segnalare l'anomalia.")
                End
                gEvento = 0
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Loads the certificate from the application folder and encrypts the UTF-8 bytes with its RSA
    ''' public key using PKCS#1 v1.5 padding (False), so the output is random each call. Input is
    ''' limited by key size: a 2048-bit key takes at most 256 - 11 = 245 bytes.
    ''' </summary>
    Public Function EncryptData(ByVal toEncrypt As String) As Byte()
        ' modifico il riferimento al certificato
        Dim objCert As New System.Security.Cryptography.X509Certificates.X509Certificate2(My.Application.Info.DirectoryPath + "\Sanitelcf.cer")
        ' recupero la chiave pubblica
        Dim objKey As System.Security.Cryptography.RSACryptoServiceProvider = CType(objCert.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)
        Dim bytesToEncrypt As Byte() = System.Text.Encoding.UTF8.GetBytes(toEncrypt)
        Return objKey.Encrypt(bytesToEncrypt, False)
    End Function

    ''' <summary>
    ''' It takes no input and returns True on every call; with no As clause, the result is an Object
    ''' holding a Boolean.
    ''' </summary>
    Public Function AccettaTutto()
        Return True
    End Function
End Class
