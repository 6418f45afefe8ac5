Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.IO
Imports System.Text
Imports System.Net
Public Class LoginForm1
    ''' <summary>
    ''' Holds the message text returned by the remote prescription and cancellation calls. An empty
    ''' string means there is nothing to show. Any other text is displayed as a critical message
    ''' before the process ends.
    ''' </summary>
    Dim EsitoSIST As String = ""
    ''' <summary>
    ''' The OK button runs the same login-and-dispatch routine that LoginForm1_Shown starts by
    ''' itself when user name, password and PIN are already filled in.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Call ConnessioneSistemaTS()
    End Sub
    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal built by
    ''' concatenation, e.g. L'X becomes L''X. Every PrendiCampo filter in this form passes the
    ''' doctor code through here.
    ''' </summary>
    Private Function TestoSql(ByVal valore As String) As String
        Return Replace(valore, "'", "''")
    End Function
    ''' <summary>
    ''' Copies the credentials into the shared globals, reads the doctor's studio data, checks the
    ''' credentials with a test call, and then runs the operation named by the tag in the first
    ''' command-line argument. The tag starts at character 8, after the six-character -Esci prefix
    ''' and one more character. Splitting the argument on "|" gives the parameters from index 2
    ''' onward. Region code 160 works through the remote service object; every other region works
    ''' through the local forms and routines.
    ''' </summary>
    Private Sub ConnessioneSistemaTS()
        Dim Connessione As New SqlClient.SqlConnection
        Dim pasw As String
        Dim i, j As Integer


        ' WaitCursor, the label text and DoEvents let the label repaint before the blocking
        ' database and network calls hold the UI thread.
        Me.Cursor = Cursors.WaitCursor
        lblAttendere.Text = "Attendere operazione in corso......"
        lblAttendere.Refresh()
        Application.DoEvents()

        ' Same connection string the constructor builds, from the server name in gPercorso. Open
        ' runs before the Try, so if it throws, the exception leaves the method without reaching
        ' the Finally.
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & ";Initial Catalog=datibase;Connection Timeout=300"
        Connessione.ConnectionString = gConnessioneDB
        Connessione.Open()
        Try
        gCodIdentificativo = UsernameTextBox.Text
        gPassword = PasswordTextBox.Text
        gNickName = txtNickname.Text
        gPincode = Trim(txtPincode.Text)
        ' The studio row is located by gCodMed, set in the constructor. ASL, district, region and
        ' the name below all come from that one row.
        gAslNum = PrendiCampo("[Anagrafica Studio]", "ASL", "CodiceM = '" & TestoSql(gCodMed) & "'", Connessione)
        gDsNum = PrendiCampo("[Anagrafica Studio]", "DISTRETTO", "CodiceM = '" & TestoSql(gCodMed) & "'", Connessione)
        gCodReg = PrendiCampo("[Anagrafica Studio]", "REGIONE", "CodiceM = '" & TestoSql(gCodMed) & "'", Connessione)
        Dim appoggio1
        ' The studio's Nominativo field is split on single spaces into surname and given name.
        ' Both are later passed to the remote FSE and prescription calls.
        appoggio1 = Split(PrendiCampo("[Anagrafica Studio]", "Nominativo", "CodiceM = '" & TestoSql(gCodMed) & "'", Connessione), " ")
        gNomeMedico = ""
        ' Exactly two words: the first is the surname and the second the name, even when the first
        ' is short, e.g. "AB CD" gives surname "AB" and name "CD".
        If UBound(appoggio1) = 1 Then
            gCognomeMedico = appoggio1(0)
            gNomeMedico = appoggio1(1)
        Else
            ' Three or more words with a first word of at most five characters: the first two
            ' words form the surname and the rest the name, e.g. "AB CDEF GH" gives surname "AB
            ' CDEF" and name "GH".
            If Len(appoggio1(0)) <= 5 AndAlso UBound(appoggio1) > 0 Then
                gCognomeMedico = appoggio1(0) & " " & appoggio1(1)
                For i = 2 To UBound(appoggio1)
                    gNomeMedico = gNomeMedico & " " & appoggio1(i)
                Next
                gNomeMedico = Trim(gNomeMedico)
            Else
                ' Otherwise the first word is the surname and the rest the name. A single word
                ' gives that word as surname and an empty name, because the loop from 1 to 0 never
                ' runs.
                gCognomeMedico = appoggio1(0)
                For j = 1 To UBound(appoggio1)
                    gNomeMedico = gNomeMedico & " " & appoggio1(j)
                Next
                gNomeMedico = Trim(gNomeMedico)
            End If
        End If
        ' These four globals receive the same values as the g-prefixed ones set above, and both
        ' sets remain in use afterwards.
        USER_NAME = gCodIdentificativo
        PASSWORD = gPassword
        PIN = gPincode
        NICK_NAME = gNickName
        ' Only this one fixed user name sets CollaudoTelbelia. In the region 160 direct-send path,
        ' that flag replaces the password check with an "OK" result.
        If USER_NAME = "TSTCLL80A01H501Z" Then CollaudoTelbelia = True Else CollaudoTelbelia = False

        ' In region 160 each tag below is tested in turn, and most matching branches end the
        ' process. After the direct-send branch returns, or when no tag matches, control falls
        ' through to the Finally and the method returns without hiding the form.
        If gCodReg = "160" Then
            ' Split once here so the Anagrafica, Esenzioni, FSE and AnnullaSingole branches can
            ' read parameters from index 2 onward. The constructor already ended the process when
            ' there is no argument, so index 0 exists.
            gParamatriRicetta = Split(My.Application.CommandLineArgs(0), "|")
            ' The remote service object is created only on first need and is reused by every later
            ' remote call in this method.
            If remote Is Nothing Then getRemoteService()

            ' Mid is 1-based, so characters 8 to 19 hold the twelve letters of the tag.
            If Mid(My.Application.CommandLineArgs(0), 8, 12) = "InvioDiretto" Then
                gEvento = 1
                If CollaudoTelbelia = False Then
                    ' The synthetic-list call for tomorrow's date serves as the credential check.
                    ' The exact string "OK" counts as success; any other text is treated as the
                    ' error message to show.
                    pasw = Form1.elencoSintetico(Format(DateAdd(DateInterval.Day, 1, Now), "dd/MM/yyyy"), Nothing)
                    ' One retry is made, and only when the pwd table holds a non-empty password
                    ' for this doctor.
                    If pasw <> "OK" And PrendiCampo("pwd", "Passwd", "livello='medico' AND CodMed = '" & TestoSql(gCodMed) & "'", Connessione) <> "" Then
                        pasw = Form1.elencoSintetico(Format(DateAdd(DateInterval.Day, 1, Now), "dd/MM/yyyy"), Nothing)
                    End If
                Else
                    pasw = "OK"
                End If

                If pasw <> "OK" Then
                    ' While gContPass is below 2, the message says the stored password is wrong
                    ' and the counter is raised. Otherwise the message warns that the password may
                    ' have expired. Both paths open the login page in the browser and end the
                    ' process.
                    If gContPass < 2 Then
                        gContPass = gContPass + 1
                        Me.Cursor = Cursors.Default
                        MsgBox(pasw, MsgBoxStyle.Critical, Nothing)
                        MsgBox("Attenzione: la PASSWORD memorizzata nelle impostazioni non è corretta. È necessario verificare la PASSWORD sul sito e poi procedere alla verifica con quella memorizzata nelle impostazioni di DordaLix (MENU – IMPOSTAZIONI – SERVIZI TELEMATICI verificare con quella riportata nel riquadro Password).")
                        ShellEx(0, "open", "https://sistemats4.sanita.finanze.it/simossHome/login.jsp", "", "", 1)
                        PasswordTextBox.TabIndex = 0
                        End
                    Else
                        Me.Cursor = Cursors.Default
                        Try
                            MsgBox("Attenzione la PASSWORD potrebbe essere scaduta. Si invita a  collegarsi sul sito www.sistemats.it/password per modificarla. Si fa presente che superati i 3 tentativi con la PASSWORD ERRATA il sito SistemaTs bloccherà la posizione con conseguente rilascio di nuova busta da parte della ASL o dell'Help Desk (numero verde:800030070 Dal Lunedi al Sabato dalle 08:00 alle 20:00) per il ripristino.", MsgBoxStyle.Information)
                            ShellEx(0, "open", "https://sistemats4.sanita.finanze.it/simossHome/login.jsp", "", "", 1)
                            End
                        Catch ex As Exception
                            MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical, "Errore")
                        End Try
                    End If
                    ' Reached only if a message box inside the Try throws, since the End paths
                    ' stop the process.
                    Exit Sub
                Else
                    ' Credentials passed, so the certificate routine performs the direct send. No
                    ' later tag matches "InvioDiretto", so control then drops to the Finally.
                    Form1.Certificati("InvioDiretto")
                End If
            End If
            '============DEMATERIALIZZATA===================
            If Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIL" Then
                Me.Cursor = Cursors.WaitCursor
                InvioDematerializzataEmail(Mid(My.Application.CommandLineArgs(0), 13, 8).ToString, "Promemoria", My.Application.CommandLineArgs(0).ToString)
                Me.Cursor = Cursors.Default
                End
            End If
            '=============================================================

            '===================ANAGRAFICA==========================
            If Mid(My.Application.CommandLineArgs(0), 8, 10) = "Anagrafica" Then
                Try
                    ' Parameter 2 comes from the split at the top of this branch. End stops the
                    ' process whether the call succeeds or throws.
                    remote.callShowFormAnagrafica(gCodIdentificativo, gParamatriRicetta(2).ToString, gPercorso)
                    End
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    End
                End Try
            End If

            '===================ESENZIONI==========================
            If Mid(My.Application.CommandLineArgs(0), 8, 6) = "EsePat" Or Mid(My.Application.CommandLineArgs(0), 8, 9) = "Esenzioni" Then
                Try
                    remote.callShowFormEsenzioni(gCodIdentificativo, gParamatriRicetta(2).ToString, gPercorso, gParamatriRicetta(3).ToString)
                    End
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    End
                End Try
            End If

            'Fascicolo Sanitario Elettronico
            If Mid(My.Application.CommandLineArgs(0), 8, 3) = "FSE" Then
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ' Single quotes are removed from parameter 2 and from the ASL number, and the
                    ' region code is put in front of the ASL number, e.g. "160" and "201" give
                    ' "160201".
                    remote.callShowFormFSE(Replace(gParamatriRicetta(2).ToString, "'", ""), gCodIdentificativo, gCodMed, gNomeMedico, gCognomeMedico, gCodReg & Replace(gAslNum, "'", ""), gParamatriRicetta(3).ToString, gParamatriRicetta(4).ToString)
                    Me.Cursor = Cursors.Default
                    End
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    End
                End Try
            End If

            If Mid(My.Application.CommandLineArgs(0), 8, 14) = "RicetteSingole" Then
                ' Re-splits the same argument as at the top of this branch, so the array contents
                ' stay the same.
                gParamatriRicetta = Split(My.Application.CommandLineArgs(0), "|")
                Try
                    Dim EscludiDiagnosi, MaggiorTutelaPrivacy, OscuraDati, OscuraNelFascicolo As Boolean
                    ' Each flag is False only for the exact text NO; any other value, including an
                    ' empty field or lower-case no, makes it True. Index 6 sets diagnosis
                    ' exclusion, 4 data masking, 7 stronger privacy and 8 masking in the health
                    ' record.
                    If gParamatriRicetta(6).ToString = "NO" Then EscludiDiagnosi = False Else EscludiDiagnosi = True
                    If gParamatriRicetta(4).ToString = "NO" Then OscuraDati = False Else OscuraDati = True
                    If gParamatriRicetta(7).ToString = "NO" Then MaggiorTutelaPrivacy = False Else MaggiorTutelaPrivacy = True
                    If gParamatriRicetta(8).ToString = "NO" Then OscuraNelFascicolo = False Else OscuraNelFascicolo = True
                    ' When this machine is not the server, the label also tells the user to watch
                    ' the computer that holds the signing key.
                    If IsMacchinaServer() = False Then
                        lblAttendere.Text = "Attendere operazione in corso......" & vbCrLf & "(verificare eventuali messaggi sul computer doce è installata la pennetta per la firma digitale.)"
                        lblAttendere.Refresh()
                    End If

                    'Invio automatico delle ricette attraverso il sistemaTS
                    Me.EsitoSIST = remote.callPrescrizione(Replace(gParamatriRicetta(3).ToString, "'", ""), gParamatriRicetta(2).ToString, gCodMed, _
                                                            gCodIdentificativo, gNomeMedico, gCognomeMedico, _
                                                           gCodReg & Replace(gAslNum, "'", ""), _
                                                           gParamatriRicetta(5).ToString, gPercorso, OscuraDati, MaggiorTutelaPrivacy, OscuraNelFascicolo, False, EscludiDiagnosi)
                    ' A non-empty result from the remote prescription call is shown as a critical
                    ' message; an empty result ends the process silently.
                    If EsitoSIST <> "" Then MsgBox(EsitoSIST, MsgBoxStyle.Critical, Nothing)
                    End
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    End
                End Try
            End If

            If Mid(My.Application.CommandLineArgs(0), 8, 14) = "AnnullaSingole" Then
                Try
                    ' Cancels remotely the prescription given in parameter 2 of the split made at
                    ' the top of this branch.
                    EsitoSIST = remote.callAnnullaPrescrizione(gParamatriRicetta(2).ToString, gCodIdentificativo, gCodMed, gPercorso, False)
                    If EsitoSIST <> "" Then MsgBox(EsitoSIST, MsgBoxStyle.Critical, Nothing)
                    End
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                End
            End If


        Else '=======================SISTEMA TS LAZIO ED ALTRE REGIONI===================

            'CONTROLLO SE I DATI DI ACCESSO SONO VALIDI
            If UsernameTextBox.Text = "" Then
                Me.Cursor = Cursors.Default
                MsgBox("il campo Nome utente è vuoto", MsgBoxStyle.Critical)
                UsernameTextBox.TabIndex = 0
                Exit Sub
            End If
            If PasswordTextBox.Text = "" Then
                Me.Cursor = Cursors.Default
                MsgBox("il campo Password è vuoto", MsgBoxStyle.Critical)
                PasswordTextBox.TabIndex = 0
                Exit Sub
            End If

            If txtPincode.Text = "" Then
                Me.Cursor = Cursors.Default
                MsgBox("il campo Pincode è vuoto", MsgBoxStyle.Critical)
                txtPincode.TabIndex = 0
                Exit Sub
            End If


            ' Marks a direct send early; the same tag is tested again after the credential check,
            ' where the send actually runs.
            If Mid(My.Application.CommandLineArgs(0), 8, 12) = "InvioDiretto" Then
                gEvento = 1
            End If

            ' Unlike region 160, this check runs for every tag, so every operation below first
            ' needs a passing credential check.
            pasw = Form1.elencoSintetico(Format(DateAdd(DateInterval.Day, 1, Now), "dd/MM/yyyy"), Nothing)
            If pasw <> "OK" And PrendiCampo("pwd", "Passwd", "livello='medico' AND CodMed = '" & TestoSql(gCodMed) & "'", Connessione) <> "" Then
                pasw = Form1.elencoSintetico(Format(DateAdd(DateInterval.Day, 1, Now), "dd/MM/yyyy"), Nothing)
            End If

            ' Same two-stage handling as the region 160 branch: the wrong-password advice while
            ' gContPass is below 2, otherwise the expiry warning. Both end the process.
            If pasw <> "OK" Then
                If gContPass < 2 Then
                    gContPass = gContPass + 1
                    Me.Cursor = Cursors.Default
                    MsgBox(pasw, MsgBoxStyle.Critical, Nothing)
                    MsgBox("Attenzione: la PASSWORD memorizzata nelle impostazioni non è corretta. È necessario verificare la PASSWORD sul sito e poi procedere alla verifica con quella memorizzata nelle impostazioni di DordaLix (MENU – IMPOSTAZIONI – SERVIZI TELEMATICI verificare con quella riportata nel riquadro Password).")
                    ShellEx(0, "open", "https://sistemats4.sanita.finanze.it/simossHome/login.jsp", "", "", 1)
                    PasswordTextBox.TabIndex = 0
                    End
                Else
                    Me.Cursor = Cursors.Default
                    Try
                        MsgBox("Attenzione la PASSWORD potrebbe essere scaduta. Si invita a  collegarsi sul sito www.sistemats.it/password per modificarla. Si fa presente che superati i 3 tentativi con la PASSWORD ERRATA il sito SistemaTs bloccherà la posizione con conseguente rilascio di nuova busta da parte della ASL o dell'Help Desk (numero verde:800030070 Dal Lunedi al Sabato dalle 08:00 alle 20:00) per il ripristino.", MsgBoxStyle.Information)
                        ShellEx(0, "open", "https://sistemats4.sanita.finanze.it/simossHome/login.jsp", "", "", 1)
                        End
                    Catch ex As Exception
                        MsgBox("Errore: " & ex.Message, MsgBoxStyle.Critical, "Errore")
                    End Try
                End If
                ' Reached only if a message box inside the Try throws.
                Exit Sub
            End If


            ' Where prefixes overlap, the order matters: TestSieroR is tested before TestSiero,
            ' because the nine characters TestSiero also match the start of TestSieroR. Ricetta
            ' and RicetteSingole differ in the seventh letter, so those two do not clash.
            Me.Cursor = Cursors.Default
            'GESTIONE DELLE TAG ESTERNE

            If Mid(My.Application.CommandLineArgs(0), 8, 12) = "InvioDiretto" Then
                gEvento = 1
                Form1.Certificati("InvioDiretto")
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 9) = "Esenzioni" Then
                ' The exit button of the opened form gets the tag END before the form opens. The
                ' method then drops to hiding this form while the opened form keeps running.
                frmesenzioni.btnEsci.Tag = "END"
                Form1.btnEsenzioni_Click("", Nothing)
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 6) = "EsePat" Then
                frmEsenzioniPatologia.btnEsci.Tag = "END"
                Form1.btnEsenzioniPatologia_Click("", Nothing)
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 10) = "Anagrafica" Then
                frmAnagrafica.btnEsci.Tag = "END"
                Form1.btnAnagrafica_Click("", Nothing)
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 7) = "Ricetta" Then
                Form1.Button8.Tag = "END"
                Form1.Button4_Click(Nothing, Nothing)

                '======================DEMATERIALIZZATA=================================

            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 14) = "RicetteSingole" Then
                ' At least three fields (UBound above 1) are required, otherwise the process ends
                ' without doing anything. Drug prescriptions are sent first with parameters 2 to
                ' 6, then services with parameters 2 to 5.
                gParamatriRicetta = Split(My.Application.CommandLineArgs(0), "|")
                If UBound(gParamatriRicetta) > 1 Then
                    Me.Cursor = Cursors.WaitCursor
                    InvioRicettaDematerializzataFarmaci(gParamatriRicetta(2).ToString, gParamatriRicetta(3).ToString, gParamatriRicetta(4).ToString, gParamatriRicetta(5).ToString, gParamatriRicetta(6).ToString)
                    InvioRicettaDematerializzataPrestazioni(gParamatriRicetta(2).ToString, gParamatriRicetta(3).ToString, gParamatriRicetta(4).ToString, gParamatriRicetta(5).ToString)
                    Me.Cursor = Cursors.Default
                    End
                Else
                    End
                End If

            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 14) = "AnnullaSingole" Then
                ' Same three-field requirement; parameters 2 to 4 go to the cancellation.
                gParamatriRicetta = Split(My.Application.CommandLineArgs(0), "|")
                If UBound(gParamatriRicetta) > 1 Then
                    Me.Cursor = Cursors.WaitCursor
                    AnnullaRicettaDematerializzataFarmaci(gParamatriRicetta(2).ToString, gParamatriRicetta(3).ToString, gParamatriRicetta(4).ToString)
                    Me.Cursor = Cursors.Default
                    End
                Else
                    End
                End If

            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 12) = "StatoRicette" Then
                ' Same three-field requirement; parameters 2 to 4 go to the status query.
                gParamatriRicetta = Split(My.Application.CommandLineArgs(0), "|")
                If UBound(gParamatriRicetta) > 1 Then
                    Me.Cursor = Cursors.WaitCursor
                    StatoRicettaDematerializzata(gParamatriRicetta(2).ToString, gParamatriRicetta(3).ToString, gParamatriRicetta(4).ToString)
                    Me.Cursor = Cursors.Default
                    End
                Else
                    End
                End If

            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 7) = "Fatture" Then
                Me.Cursor = Cursors.WaitCursor
                ' The invoice routine receives the whole argument string rather than a split
                ' array.
                InviaFatture(My.Application.CommandLineArgs(0))
                Me.Cursor = Cursors.Default
                End
                '=============================================================

                '================DEMATERIALIZZATA=======================
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIL" Then
                Me.Cursor = Cursors.WaitCursor
                ' Same e-mail call as in the region 160 branch: characters 13 to 20 plus the whole
                ' argument.
                InvioDematerializzataEmail(Mid(My.Application.CommandLineArgs(0), 13, 8).ToString, "Promemoria", My.Application.CommandLineArgs(0).ToString)
                Me.Cursor = Cursors.Default
                End
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIC" Then
                Me.Cursor = Cursors.WaitCursor
                ' The certificate variant passes the same eight characters but an empty string in
                ' place of the argument.
                InvioDematerializzataEmail(Mid(My.Application.CommandLineArgs(0), 13, 8).ToString, "Certificato", "")
                Me.Cursor = Cursors.Default
                End
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIS" Then
                Me.Cursor = Cursors.WaitCursor
                ' Here the sixteen characters start at position 14, one character after the
                ' five-letter tag, and the whole argument is passed as well.
                InvioDematerializzataSalvaPDF(Mid(My.Application.CommandLineArgs(0), 14, 16).ToString, My.Application.CommandLineArgs(0).ToString)
                Me.Cursor = Cursors.Default
                End
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 8) = "RTFtoPDF" Then
                Me.Cursor = Cursors.WaitCursor
                Dim ParamatriFile
                Dim NomeFile As String
                ' The third field (index 2) names the file to convert. With fewer than three
                ' fields nothing is converted, and the process ends either way.
                ParamatriFile = Split(My.Application.CommandLineArgs(0), "|")
                If UBound(ParamatriFile) > 1 Then
                    NomeFile = ParamatriFile(2)
                    ConvertireRTFtoPDF(NomeFile)
                End If
                Me.Cursor = Cursors.Default
                End
                '================================================================

                '================TEST SIERO LOGICI======================
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 10) = "TestSieroR" Then
                ' Builds the report and ends; the plain TestSiero branch below opens the form
                ' instead, with its exit button tagged END.
                frmTestSierlogici.ElencoPersonaleIstruzione("Report")
                End
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 9) = "TestSiero" Then
                frmTestSierlogici.btnEsci.Tag = "END"
                frmTestSierlogici.Show()
                '=============================================================
            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 5) = "VERSS" Then
                End


            ElseIf Mid(My.Application.CommandLineArgs(0), 8, 3) = "FSE" Then
                ' In this branch the FSE tag only switches the cursor and then ends the process.
                Me.Cursor = Cursors.WaitCursor
                Me.Cursor = Cursors.Default
                End
            Else
                ' No recognised tag: event code 0 marks a normal session, the main form opens and
                ' this form is hidden.
                gEvento = 0
                Form1.Show()
            End If
            Me.Visible = False
        End If
        Finally
            ' End stops the process without running Finally blocks, so this Close runs only on
            ' paths that leave by Exit Sub or by falling through.
            Connessione.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Encrypts with the public key of the certificate file in the application folder, using PKCS#1
    ''' v1.5 padding (the False argument). Input must be at most k − 11 bytes for a k-byte modulus,
    ''' e.g. 245 bytes with a 2048-bit key, and UTF-8 spends more than one byte on each non-ASCII
    ''' character.
    ''' </summary>
    Public Function EncryptData(ByVal toEncrypt As String) As Byte()

        Dim cert As X509Certificate2 = New X509Certificate2(My.Application.Info.DirectoryPath & "\Sanitelcf.cer")

        ' The key is converted implicitly to RSACryptoServiceProvider; a certificate whose key
        ' object is of another type makes this assignment throw.
        Dim rsa As RSACryptoServiceProvider = cert.PublicKey.Key

        Return rsa.Encrypt(System.Text.Encoding.UTF8.GetBytes(toEncrypt), False)
    End Function
    ''' <summary>
    ''' Returns True, boxed as Object, on every call without reading any state.
    ''' </summary>
    Public Function AccettaTutto() As Object

        Return True

    End Function
    ''' <summary>
    ''' Cancel ends the whole process, not only this form.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        End
    End Sub

    ''' <summary>
    ''' Runs before the form is shown. It ends the process unless the first argument starts with
    ''' -EsciS, -EsciM or -EsciA, reads the settings files, finds the doctor code and pre-fills the
    ''' credential fields according to the prefix. ConnessioneSistemaTS relies on gPercorso and
    ''' gCodMed being set here.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
        If My.Application.CommandLineArgs.Count = 0 Then End
        ' Only the first six characters are compared, so any text after the prefix passes here and
        ' is read later as the tag and parameters.
        If Not (Mid(My.Application.CommandLineArgs(0), 1, 6) = "-EsciS" Or Mid(My.Application.CommandLineArgs(0), 1, 6) = "-EsciM" Or _
                Mid(My.Application.CommandLineArgs(0), 1, 6) = "-EsciA") Then
            End
        End If
        '================================================================


        Dim gTipoAccesso As String = ""
        Dim gIDPCStudio As String = ""
        Dim gPercorsoDatiBase As String = ""
        Dim buffertemp As String = ""
        Dim Connessione As New SqlClient.SqlConnection
        Dim Table
        Dim TotRecord As Integer
        Dim appoggio

        ' Selects TLS 1.2 for the process before any web call made by this form or by the routines
        ' it starts.
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

        '===================VERSION SPECIALE==============================

        If FileSystem.Dir(My.Application.Info.DirectoryPath & "\dordalix.ini", vbNormal) <> "" Then
            ' Lines are read as key=value. Lines without "=" are ignored, and only the text
            ' between the first and second "=" becomes the value.
            Dim reader As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\dordalix.ini")
            Do While reader.Peek() <> -1
                buffertemp = reader.ReadLine
                appoggio = Split(buffertemp, "=")
                If UBound(appoggio) > 0 Then
                    If appoggio(0) = "Percorso" Then gPercorso = appoggio(1)
                    If appoggio(0) = "TipoAccesso" Then gTipoAccesso = appoggio(1)
                    If appoggio(0) = "IDSecStudio" Then gIDPCStudio = appoggio(1)
                    If appoggio(0) = "PercorsoDatiBase" Then
                        gPercorsoDatiBase = appoggio(1)
                        ' A trailing slash or backslash is removed, e.g. X:\dati\ becomes X:\dati,
                        ' so appending \fname.ini later gives one separator.
                        If Len(gPercorsoDatiBase) > 0 Then
                            If Mid(gPercorsoDatiBase, Len(gPercorsoDatiBase), 1) = "\" Or Mid(gPercorsoDatiBase, Len(gPercorsoDatiBase), 1) = "/" Then
                                gPercorsoDatiBase = Mid(gPercorsoDatiBase, 1, Len(gPercorsoDatiBase) - 1)
                            End If
                        End If
                    End If
                End If
            Loop
            reader.Close()
        End If

        ' Spaces around the server name are removed before it enters the connection string.
        gPercorso = Trim(gPercorso)
        gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=datibase;Connection Timeout=300"
        Connessione.ConnectionString = gConnessioneDB
        Connessione.Open()

        '===================VERSION SPECIALE==============================
        TotRecord = PrendiCampo("[Anagrafica studio]", "count(*)", "1=1", Connessione)
        If TotRecord = 1 Then
            gCodMed = PrendiCampo("[Anagrafica studio]", "CodiceM", "1=1", Connessione)
        Else
            ' With zero or several studio rows, the doctor code is the whole content of
            ' medico.ini, read as is. If that file is absent, gCodMed keeps its previous value.
            If FileSystem.Dir(My.Application.Info.DirectoryPath & "\medico.ini", vbNormal) <> "" Then
                Dim reader As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\medico.ini")
                gCodMed = reader.ReadToEnd()
                reader.Close()
            End If
        End If

        '=============================Lettura fname.ini (nuova piattafromo con set multipli in ambiente client/server)=========================

        If gTipoAccesso = "Server" Then
            ' The access type from the settings file picks the doctor code for this machine:
            ' Server uses gCodMed, SecondoStudio computes it from the IDSecStudio number, and any
            ' other value leaves CodiceMedicoUtilizzatore unchanged.
            CodiceMedicoUtilizzatore = gCodMed
        ElseIf gTipoAccesso = "SecondoStudio" Then
            CodiceMedicoUtilizzatore = CalcolaCodiceMedicoUtilizzatore(CInt(gIDPCStudio))
        ElseIf gTipoAccesso = "Client" Then
            ' A client reads the second line of fname.ini in the data folder as the studio number.
            ' The value 0, or a missing file, means the main doctor code.
            If FileSystem.Dir(gPercorsoDatiBase & "\fname.ini", vbNormal) <> "" Then
                Dim reader As StreamReader = File.OpenText(gPercorsoDatiBase & "\fname.ini")
                buffertemp = reader.ReadLine
                buffertemp = reader.ReadLine
                reader.Close()
                gIDPCStudio = Trim(buffertemp)
                If gIDPCStudio <> "0" Then
                    CodiceMedicoUtilizzatore = CalcolaCodiceMedicoUtilizzatore(CInt(gIDPCStudio))
                Else
                    CodiceMedicoUtilizzatore = gCodMed
                End If
            Else
                CodiceMedicoUtilizzatore = gCodMed
            End If
        End If


        ' Without a doctor code, the fields keep their designer values and their visibility is not
        ' adjusted.
        If gCodMed <> "" Then
            ' For -EsciS, when the stored substitute setting is 0 or empty, the credentials come
            ' from the argument or from stored settings. Any other value clears all four fields so
            ' they must be typed.
            If Mid(My.Application.CommandLineArgs(0), 1, 6) = "-EsciS" Then
                If PrendiCampo("impostazioni", "Valore", "CHIAVE = 'PasswordSistemaTSSostituto' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione) = "0" _
                    Or PrendiCampo("impostazioni", "Valore", "CHIAVE = 'PasswordSistemaTSSostituto' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione) = "" Then

                    ' Esenzioni and Anagrafica skip the clearing and take the stored settings in
                    ' the Else below.
                    If Mid(My.Application.CommandLineArgs(0), 8, 9) <> "Esenzioni" And Mid(My.Application.CommandLineArgs(0), 8, 10) <> "Anagrafica" Then
                        UsernameTextBox.Text = ""
                        txtPincode.Text = ""
                        PasswordTextBox.Text = ""
                        txtNickname.Text = ""

                        If Mid(My.Application.CommandLineArgs(0), 8, 14) = "RicetteSingole" Or Mid(My.Application.CommandLineArgs(0), 8, 14) = "AnnullaSingole" Or _
                            Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIL" Or Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIC" Or _
                            Mid(My.Application.CommandLineArgs(0), 8, 5) = "EMAIS" Or Mid(My.Application.CommandLineArgs(0), 8, 5) = "VERSS" Or _
                            Mid(My.Application.CommandLineArgs(0), 8, 9) = "TestSiero" Then
                            ' The credentials are the last four fields (user name, password, PIN,
                            ' substitute code), so the start index follows the field count, e.g.
                            ' UBound 9 reads indexes 6 to 9. Counts not listed, such as UBound 6
                            ' or 7, leave all four fields empty.
                            Table = Split(My.Application.CommandLineArgs(0), "|")
                            If UBound(Table) = 12 Then
                                UsernameTextBox.Text = Table(9)
                                PasswordTextBox.Text = Table(10)
                                txtPincode.Text = Table(11)
                                gMedPrescSostituto = Table(12)
                                ' A fixed ten-digit nickname makes the nickname field count as
                                ' filled, so it is disabled and hidden further down.
                                txtNickname.Text = "1234567890"
                            End If

                            If UBound(Table) = 11 Then
                                UsernameTextBox.Text = Table(8)
                                PasswordTextBox.Text = Table(9)
                                txtPincode.Text = Table(10)
                                gMedPrescSostituto = Table(11)
                                txtNickname.Text = "1234567890"
                            End If


                            If UBound(Table) = 10 Then
                                UsernameTextBox.Text = Table(7)
                                PasswordTextBox.Text = Table(8)
                                txtPincode.Text = Table(9)
                                gMedPrescSostituto = Table(10)
                                txtNickname.Text = "1234567890"
                            End If

                            If UBound(Table) = 9 Then
                                UsernameTextBox.Text = Table(6)
                                PasswordTextBox.Text = Table(7)
                                txtPincode.Text = Table(8)
                                txtNickname.Text = "1234567890"
                                gMedPrescSostituto = Table(9)
                            End If

                            If UBound(Table) = 8 Then
                                UsernameTextBox.Text = Table(5)
                                PasswordTextBox.Text = Table(6)
                                txtPincode.Text = Table(7)
                                txtNickname.Text = "1234567890"
                                gMedPrescSostituto = Table(8)
                            End If

                            If UBound(Table) = 5 Then
                                UsernameTextBox.Text = Table(2)
                                PasswordTextBox.Text = Table(3)
                                txtPincode.Text = Table(4)
                                txtNickname.Text = "1234567890"
                                gMedPrescSostituto = Table(5)
                            End If
                        End If


                        If Mid(My.Application.CommandLineArgs(0), 8, 12) = "InvioDiretto" Then
                            Table = Split(My.Application.CommandLineArgs(0), "|")
                            ' For direct send, the four credential fields sit at indexes 5 to 8
                            ' whenever UBound is 8, 9 or 10.
                            If UBound(Table) = 10 Or UBound(Table) = 9 Or UBound(Table) = 8 Then
                                UsernameTextBox.Text = Table(5)
                                PasswordTextBox.Text = Table(6)
                                txtPincode.Text = Table(7)
                                gMedPrescSostituto = Table(8)
                                txtNickname.Text = "1234567890"
                            End If
                            gEvento = 1
                        End If
                    Else
                        UsernameTextBox.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'CodIdentificativo' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                        txtPincode.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'Pincode' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                        PasswordTextBox.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'PasswordSistemaTS' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                        txtNickname.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'Nickname' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                    End If
                Else
                    UsernameTextBox.Text = ""
                    txtPincode.Text = ""
                    PasswordTextBox.Text = ""
                    txtNickname.Text = ""
                End If
            ElseIf Mid(My.Application.CommandLineArgs(0), 1, 6) = "-EsciA" Then
                ' -EsciA loads the stored credentials only when the assistant setting is exactly
                ' 1; otherwise all four fields are cleared.
                If PrendiCampo("impostazioni", "Valore", "CHIAVE = 'PasswordSistemaTSSegretaria' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione) = "1" Then
                    UsernameTextBox.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'CodIdentificativo' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                    txtPincode.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'Pincode' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                    PasswordTextBox.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'PasswordSistemaTS' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                    txtNickname.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'Nickname' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                    '================================================================
                Else
                    UsernameTextBox.Text = ""
                    txtPincode.Text = ""
                    PasswordTextBox.Text = ""
                    txtNickname.Text = ""

                End If
            Else
                ' Any other prefix (-EsciM) loads user name, PIN and nickname from stored
                ' settings. The stored password is loaded only when the pwd table holds a
                ' non-empty doctor password.
                UsernameTextBox.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'CodIdentificativo' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                txtPincode.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'Pincode' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                txtNickname.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'Nickname' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                If PrendiCampo("pwd", "Passwd", "livello='medico' AND CodMed = '" & TestoSql(gCodMed) & "'", Connessione) <> "" Then
                    PasswordTextBox.Text = PrendiCampo("impostazioni", "Valore", "CHIAVE = 'PasswordSistemaTS' AND CODMED = '" & TestoSql(gCodMed) & "'", Connessione)
                End If
            End If
            '==================================================================================
            If txtPincode.Text = "" Then
                ' A pre-filled PIN is hidden together with its label; an empty one is shown and
                ' enabled for typing.
                txtPincode.Visible = True
                lblPincode.Visible = True
                txtPincode.Enabled = True
            Else
                txtPincode.Visible = False
                lblPincode.Visible = False
                txtPincode.Enabled = False
            End If
            '===================================================================================
            If UsernameTextBox.Text = "" Then
                ' A filled user name is locked against editing; an empty one stays editable.
                UsernameTextBox.Enabled = True
            Else
                UsernameTextBox.Enabled = False
            End If
            '===================================================================================
            If txtNickname.Text = "" Then
                txtNickname.Enabled = True
            Else
                ' A filled nickname is both disabled and hidden.
                txtNickname.Enabled = False
                txtNickname.Visible = False
            End If
            '===================================================================================
        End If
        ' This connection is separate from the one ConnessioneSistemaTS opens for itself.
        Connessione.Close()

    End Sub
    ''' <summary>
    ''' Caps Lock is checked only when the password text changes, so pressing the key alone leaves
    ''' the label unchanged until the next edit.
    ''' </summary>
    Private Sub PasswordTextBox_TextChanged(sender As System.Object, e As System.EventArgs) Handles PasswordTextBox.TextChanged
        If My.Computer.Keyboard.CapsLock = True Then
            lblCapsLock.Visible = True
        Else
            lblCapsLock.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' When the constructor filled user name, password and PIN, the form shrinks to a 5-pixel strip
    ''' showing only the wait label and logs in without waiting for OK. If any of them is empty, the
    ''' full form stays open for input.
    ''' </summary>
    Private Sub LoginForm1_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        If My.Application.CommandLineArgs.Count > 0 Then
            If Not UsernameTextBox.Text = "" And Not PasswordTextBox.Text = "" And Not txtPincode.Text = "" Then
                lblAttendere.Text = "Attendere operazione in corso......"
                lblAttendere.Refresh()
                Me.Height = 5
                lblAttendere.Top = 1
                LogoPictureBox.Visible = False
                UsernameLabel.Visible = False
                UsernameTextBox.Visible = False
                Application.DoEvents()
                Call ConnessioneSistemaTS()
            End If
        End If
    End Sub
End Class
