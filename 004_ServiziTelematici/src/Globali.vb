Imports System.IO
Imports ExcelLibrary.SpreadSheet
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports PridaLix.SIST
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Tcp


''' <summary>
''' Holds the process-wide state of the application: the server path, the doctor code, credentials,
''' the loaded doctor record and the remote SIST proxy, together with the helpers that use them.
''' CaricaMedico reads the studio record for gCodMed from the SQL server named by gPercorso and
''' fills gMedico, using PrendiCampo for the extra lookups. getNomeMacchinaDorvoNor derives the
''' connector host from a file or from gPercorso, and getRemoteService and IsMacchinaServer use that
''' host to reach the connector over TCP and to decide how to react when it cannot be reached.
''' gPercorso and gCodMed must be set before these calls. Other helpers convert SYLK text to XLS,
''' compute a child's age, derive a user doctor code and RSA-encrypt strings with a certificate.
''' </summary>
Module Globali
    Public gConnessioneDB As String
    Public gCodMed As String
    Public gPassword As String
    Public gPincode As String
    Public gCodIdentificativo As String
    Public gNickName As String
    Public gAslNum As Integer
    Public gDsNum As Integer
    Public gCodReg As String
    Public gPercorso As String
    Public gEvento As Integer
    Public gParamatriRicetta As Object
    Public CodiceMedicoUtilizzatore As String
    Public remote As PridaLix.SIST
    Public CollaudoTelbelia As Boolean
    Public NICK_NAME As String
    Public USER_NAME As String
    Public PASSWORD As String
    Public PIN As String
    Public gNomeMedico As String
    Public gCognomeMedico As String
    Public gContPass As Integer = 0
    Public gMedPrescSostituto As String
    ''' <summary>
    ''' These are module-level, so the cell position set by X and Y fields persists across
    ''' processLine calls, and a C record without X keeps the previous column.
    ''' </summary>
    Private x, y As Integer 'variabili del foglio excel del programma kd
    Public gMedico As clsMedico

    Sub CaricaMedico()

        ' gMedico is replaced on every call, so when no row matches, its fields keep their
        ' defaults.
        gMedico = New clsMedico

        Dim db As New SqlConnection
        db.ConnectionString = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=datibase" & ";Connection Timeout=300"
        db.Open()

        Dim aa, con As String
        Dim Block As Boolean
        Dim RS As SqlDataReader
        Dim CMD1 As New System.Data.SqlClient.SqlCommand("SELECT * FROM datibase.dbo.[Anagrafica studio] WHERE CodiceM=@CodiceM", db)
        ' A Nothing doctor code is sent as an empty string instead of DBNull.
        CMD1.Parameters.AddWithValue("@CodiceM", If(gCodMed, ""))

        RS = CMD1.ExecuteReader
        ' When several rows match, each one overwrites gMedico, so the last row wins. When no row
        ' matches, Block stays False and no error is shown.
        While RS.Read
            If Not IsDBNull(RS("Regione")) Then
                gMedico.Regione = UCase(RS("Regione"))
            Else
                ' Block = 1 converts to True. A null in any of the seven checked columns of any
                ' row triggers the fatal message after the loop.
                Block = 1
            End If
            If Not IsDBNull(RS("Indirizzo")) Then
                gMedico.Indirizzo = UCase(RS("Indirizzo"))
            Else
                Block = 1
            End If
            If Not IsDBNull(RS("cap")) Then
                gMedico.Cap = RS("cap")
            Else
                Block = 1
            End If
            If Not IsDBNull(RS("CF")) Then
                gMedico.CF = RS("CF")
            Else
                Block = 1
            End If
            If Not IsDBNull(RS("Distretto")) Then
                gMedico.Distretto = CInt(RS("Distretto"))
            Else
                Block = 1
            End If
            If Not IsDBNull(RS("ASL")) Then
                gMedico.ASLNum = RS("ASL")
            Else
                Block = 1
            End If
            If Not IsDBNull(RS("Città")) Then
                gMedico.Città = UCase(RS("Città"))
            Else
                Block = 1
            End If

            ' The code is left-padded to six characters and split into five characters, a slash
            ' and the last character. For example, "42" gives Right("00000042",6) = "000042",
            ' which becomes "00004/2".
            gMedico.CodRegStampa = Left(Right("000000" & RS("CodiceM"), 6), 5) & "/" & Right(RS("CodiceM"), 1)

            aa = "Persist Security Info=True; User ID=sa;Password=YOUR_DB_PASSWORD; Data Source= " & gPercorso & "; Initial Catalog=datibase" & ";Connection Timeout=300"
            ' A second connection is needed because RS still holds a reader open on db, and that
            ' connection cannot run another command until the reader is closed.
            Dim db1 As New SqlConnection(aa)
            db1.Open()
            gMedico.PartitaIva = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CodMed='" & CheckApice(gCodMed) & "' and chiave='PIVA'", db1)
            db1.Close()
            db1.Open()
            ' This lookup uses the ASLNum and the upper-cased Regione set earlier in the same
            ' iteration.
            gMedico.ASLTxt = PrendiCampo("datibase.dbo.DenominazioneASL", "Denominazione", "CodiceASL='" & CheckApice(gMedico.ASLNum) & "' and CodiceRegione='" & CheckApice(gMedico.Regione) & "'", db1)
            db1.Close()

            db1 = Nothing


            ' Regione is reassigned here without UCase, so the stored value keeps its original
            ' case. The upper-cased form is used only for the ASL lookup above.
            If Not IsDBNull(RS("Regione")) Then
                gMedico.Regione = RS("Regione")
            Else
                gMedico.Regione = ""
            End If
        End While

        RS.Close()
        RS = Nothing

        ' End terminates the whole process at once, so callers never continue with an incomplete
        ' gMedico.
        If Block Then
            MsgBox("Attenzione, si è verificato un errore in fase di avvio sulla funzione CARICA MEDICO, si prega di contattare il centro servizi.", vbCritical)
            End
        End If

    End Sub

    ''' <summary>
    ''' The host name's local aliases are normalised to "localhost" before the comparison. For
    ''' example, gPercorso "PC01\SQLDORDALIX" gives "pc01", which matches a computer named PC01.
    ''' </summary>
    Public Function IsMacchinaServer() As Boolean
        Dim macchina As String = ""
        macchina = getNomeMacchinaDorvoNor()
        Select Case macchina
            Case "(local)", "local", "(localhost)" : macchina = "localhost"
        End Select

        If macchina = "localhost" Or macchina = My.Computer.Name.ToLower Then
            IsMacchinaServer = True
        Else
            IsMacchinaServer = False
        End If
    End Function

    Public messaggioSistemaTS As String = "MESSAGGIO DEL SISTEMA TS"

    ''' <summary>
    ''' Returns the host used in the TCP URL, with the same alias handling as IsMacchinaServer.
    ''' </summary>
    Public Function nomemacchinaConPennettaSIST() As String
        Dim macchina As String = getNomeMacchinaDorvoNor()
        Select Case macchina
            Case "(local)", "local", "(localhost)" : macchina = "localhost"
        End Select
        nomemacchinaConPennettaSIST = macchina
    End Function


    Public Function getNomeMacchinaDorvoNor()
        ' When sistserver.ini exists in the application folder, its entire text is used verbatim
        ' as the host name, including any trailing whitespace or newline.
        If System.IO.File.Exists(My.Application.Info.DirectoryPath + "\sistserver.ini") Then
            getNomeMacchinaDorvoNor = System.IO.File.ReadAllText(My.Application.Info.DirectoryPath + "\sistserver.ini")
            Exit Function
        End If
        ' Otherwise the host comes from gPercorso, lower-cased, with the "\sqldordalix" instance
        ' suffix removed. For example, "Server\SQLDORDALIX" becomes "server".
        getNomeMacchinaDorvoNor = gPercorso.ToLower.Replace("\sqldordalix", "")
    End Function

    ''' <summary>
    ''' This is the ANSI entry point of ShellExecute, so the string arguments are marshalled as
    ''' ANSI.
    ''' </summary>
    Public Declare Function ShellEx Lib "shell32.dll" Alias "ShellExecuteA" ( _
            ByVal hWnd As Integer, _
            ByVal lpOperation As String, _
            ByVal lpFile As String, _
            ByVal lpParameters As String, _
            ByVal lpDirectory As String, _
            ByVal nShowCmd As Integer) _
            As Integer

    Public Function getRemoteService()
        Try
            Dim canale As New TcpChannel()
            ChannelServices.RegisterChannel(canale, False)
            ' Activator.GetObject only builds a proxy and does not contact the server. The ping
            ' forces a round trip, so an unreachable connector surfaces here as an exception.
            remote = CType(Activator.GetObject((GetType(PridaLix.SIST)), "tcp://" + nomemacchinaConPennettaSIST() + ":8283/SISTServer"), PridaLix.SIST)
            remote.ping()
        Catch ex As Exception
            ' On any failure the application ends. When the connector runs on this machine, the
            ' user may first start dorvonor.exe. On success the function returns with remote set.
            If IsMacchinaServer() Then
                If MsgBox("Impossibile comunicare con il connettore DorvoNor, l'applicazione potrebbe essere chiusa, la Vuole eseguire?", vbYesNo + vbQuestion) = vbYes Then
                    Shell(My.Application.Info.DirectoryPath & "\dorvonor.exe", vbNormalFocus)
                    End
                Else
                    End
                End If
            Else
                MsgBox("Impossibile comunicare con il connettore DorvoNor collegato alla macchina " + nomemacchinaConPennettaSIST() + ", l'applicazione potrebbe essere chiusa")
                End
            End If


        End Try
    End Function


#Region "Gestione Pressio"

    ''' <summary>
    ''' The first line must be exactly "ID;PWXL;N;E", or nothing is written. Errors go only to the
    ''' console, so a caller can detect a failure only by the missing output file.
    ''' </summary>
    Public Sub PassaggioSLKtoXLS(ByVal PercorsoSLK As String, ByVal PercorsoXLS As String)
        Dim workbook As New Workbook
        Dim worksheet As New Worksheet("Foglio 1")
        Try
            Using sr As New StreamReader(PercorsoSLK)
                Dim line As String = sr.ReadLine()
                If line = "ID;PWXL;N;E" Then

                Else
                    sr.Close()
                    Console.WriteLine("Formato file non riconosciuto.")
                    Return
                End If
                ' Reading stops at the "E" record or at the end of the stream. The "E" line itself
                ' is never passed to processLine.
                Do While line <> "E" AndAlso Not sr.EndOfStream
                    line = sr.ReadLine()
                    If line <> "E" Then processLine(line, worksheet)
                Loop
                workbook.Worksheets.Add(worksheet)
                workbook.Save(PercorsoXLS)
                Console.WriteLine("Operazione completata.")
                sr.Close()
            End Using
        Catch e As Exception
            Console.WriteLine("Errore: " & e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records whose first field is not "C" are ignored. For example, "C;Y3;X2;K12,5" sets y=2 and
    ''' x=1 and writes 12.5 into that cell.
    ''' </summary>
    Private Sub processLine(ByVal line As String, ByRef excel As Worksheet)
        ' Dividi la stringa in celle
        Dim cells() As String = line.Split(";")

        ' Determina il tipo di elemento (in questo caso solo 'C' per cella)
        Dim t As String = cells(0)

        Select Case t
            Case "C"
                ' Leggi le coordinate (x, y)
                For index As Integer = 1 To cells.Length - 1
                    ' An empty field, such as one produced by a trailing semicolon, makes
                    ' Substring throw. The caller's Catch then aborts the whole conversion.
                    Dim element As String = cells(index).Substring(0, 1)
                    Select Case element
                        Case "X"
                            ' A bad coordinate skips the rest of the record, but any coordinate
                            ' already parsed stays set for later records.
                            If Not Integer.TryParse(cells(index).Substring(1), x) Then
                                Console.WriteLine(Convert.ToString("Valore X errato alla riga:    ") & line)
                                Return
                            End If
                            ' SYLK coordinates are 1-based and worksheet cells are 0-based.
                            x -= 1
                        Case "Y"
                            If Not Integer.TryParse(cells(index).Substring(1), y) Then
                                Console.WriteLine(Convert.ToString("Valore Y errato alla riga:    ") & line)
                                Return
                            End If
                            y -= 1
                        Case "K"
                            Dim valore As String = cells(index).Substring(1)
                            ' A quoted value becomes text with every quote removed. Any other
                            ' value is parsed as a number after commas are turned into dots, and a
                            ' non-numeric value throws and ends the conversion.
                            If valore.StartsWith("""") Then
                                excel.Cells(y, x) = New Cell(valore.Replace("""", ""))
                                Exit Select
                            Else
                                excel.Cells(y, x) = New Cell(Double.Parse(valore.Replace(",", "."), Globalization.CultureInfo.InvariantCulture))
                                Exit Select
                            End If
                            Exit Select
                        Case "@" ' Formato data
                            Dim data As DateTime
                            ' The date is parsed with the current culture. An unparsable date is
                            ' only logged, and the loop goes on with the next field.
                            If Not DateTime.TryParse(cells(index).Substring(1), data) Then
                                Console.WriteLine(Convert.ToString("Valore DATA errato alla riga:    ") & line)
                            Else
                                excel.Cells(y, x) = New Cell(data, "DD/MM/YYYY")
                            End If
                            Exit Select
                    End Select
                Next
                Exit Select
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a SQL string literal. For example, "l'ASL"
    ''' becomes "l''ASL".
    ''' </summary>
    Public Function CheckApice(ByVal stringa As String) As String
        Return Replace(stringa, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. When there is no row, the result converts to 0.
    ''' An error shows a message box and also yields 0. db must already be open, and quoted values
    ''' in where must pass through CheckApice.
    ''' </summary>
    Public Function PrendiCampoNumero(ByVal tabella As String, campo As String, ByVal where As String, ByVal db As SqlConnection) As Long
        Dim c1 As New SqlCommand
        Try
            c1.Connection = db
            c1.CommandText = "SELECT " & campo & " FROM " & tabella & " WHERE " & where
            PrendiCampoNumero = c1.ExecuteScalar
            c1 = Nothing
        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Works like PrendiCampoNumero but returns a string. When no row matches or an error occurs,
    ''' the result is Nothing.
    ''' </summary>
    Public Function PrendiCampo(ByVal tabella As String, campo As String, ByVal where As String, ByVal db As SqlConnection) As String
        Dim c1 As New SqlCommand
        Try
            c1.Connection = db
            c1.CommandText = "SELECT " & campo & " FROM " & tabella & " WHERE " & where
            PrendiCampo = c1.ExecuteScalar
            c1 = Nothing
        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Function
    Public Function CalcolaCodiceMedicoUtilizzatore(ByVal idSecondoStudio As Integer) As String
        ' For ids above 1, the first character is shifted up by 17 + (id - 1). For example,
        ' gCodMed "123456" with id 2 gives Asc 49 + 18 = 67, producing "C23456".
        If idSecondoStudio > 1 Then
            CalcolaCodiceMedicoUtilizzatore = Chr(Asc(Mid(gCodMed, 1, 1)) + 17 + (idSecondoStudio - 1)) & Mid(gCodMed, 2, 5)
        Else
            ' For ids of 1 or less, the first character is shifted down by 17 - (id - 1).
            CalcolaCodiceMedicoUtilizzatore = Chr(Asc(Mid(gCodMed, 1, 1)) - 17 - (idSecondoStudio - 1)) & Mid(gCodMed, 2, 5)
            If Mid(gCodMed, 1, 2) = "00" Then
                CalcolaCodiceMedicoUtilizzatore = Chr(Asc(Mid(gCodMed, 1, 1)) - 10 - (idSecondoStudio - 1)) & Mid(gCodMed, 2, 5)
            End If
            ' A leading zero instead subtracts 10 - (id - 1) and overrides the result above. For
            ' example, "012345" with id 1 gives 48 - 10 = 38, producing "&12345".
            If Mid(gCodMed, 1, 1) = "0" Then
                CalcolaCodiceMedicoUtilizzatore = Chr(Asc(Mid(gCodMed, 1, 1)) - 10 - (idSecondoStudio - 1)) & Mid(gCodMed, 2, 5)
            End If
        End If

        ' A leading "8" with id 1 gives 56 - 17 = 39, an apostrophe, which this line turns into
        ' "&".
        CalcolaCodiceMedicoUtilizzatore = CalcolaCodiceMedicoUtilizzatore.Replace("'", "&")
    End Function
    ''' <summary>
    ''' Returns the age as years, months and days through the ByRef arguments, borrowing a month and
    ''' a year the way manual subtraction does.
    ''' </summary>
    Public Sub GestioneEtaPediatri(ByVal dataNascita As Date, ByVal Data As Date, ByRef AnnoBambino As Integer, ByRef MeseBambino As Integer, ByRef GiornoBambino As Integer)

        'DataNascita = data di nascita del paziente
        'Data = data di confronto (entrambe le date in formato (yyyy-mm-dd)

        Dim AnnoNascita As Integer
        Dim MeseNascita As Integer
        Dim GiornoNascita As Integer
        Dim AnnoConfr As Integer
        Dim MeseConfr As Integer
        Dim GiornoConfr As Integer

        Dim anni As Integer
        Dim mesi As Integer
        Dim giorni As Integer

        Dim i As Integer

        Dim ggXmese(0 To 11) As Integer

        ggXmese(0) = 31 'Gennaio
        ' February always counts 28 days, so leap years are not considered.
        ggXmese(1) = 28 'Febbraio
        ggXmese(2) = 31 'Marzo 
        ggXmese(3) = 30 'Aprile
        ggXmese(4) = 31 'Maggio
        ggXmese(5) = 30 'Giugno
        ggXmese(6) = 31 'Luglio
        ggXmese(7) = 31 'Agosto
        ggXmese(8) = 30 'Settembre
        ggXmese(9) = 31 'Ottobre 
        ggXmese(10) = 30 'Novembre
        ggXmese(11) = 31 'Dicembre

        AnnoNascita = dataNascita.Year()
        MeseNascita = dataNascita.Month()
        GiornoNascita = dataNascita.Day()
        AnnoConfr = Data.Year
        MeseConfr = Data.Month
        GiornoConfr = Data.Day

        anni = AnnoConfr - AnnoNascita
        mesi = MeseConfr - MeseNascita
        giorni = GiornoConfr - GiornoNascita

        ' A negative month difference borrows one year.
        If mesi < 0 Then
            mesi = 12 + mesi
            anni = anni - 1
        End If

        If giorni < 0 Then
            ' Days are borrowed from the month before the comparison month, and January wraps to
            ' December. For example, birth day 25 of month 3 compared with day 10 of month 5 gives
            ' 30 - 25 + 10 = 15 days and 1 month.
            i = MeseConfr - 1
            If i = 0 Then i = 12
            giorni = ggXmese(i - 1) - GiornoNascita + GiornoConfr
            ' When the months are already 0, the borrow reaches the years and the months become
            ' 11.
            If mesi > 0 Then
                mesi = mesi - 1
            Else
                anni = anni - 1
                mesi = 11
            End If
        End If

        AnnoBambino = anni
        MeseBambino = mesi
        GiornoBambino = giorni

    End Sub

    Public Function EncryptData(ByVal toEncrypt As String) As Byte()
        ' The certificate is loaded before On Error Resume Next, so a missing file still throws to
        ' the caller.
        Dim certificato2 As New X509Certificate2(My.Application.Info.DirectoryPath & "\Sanitelcf.cer")
        ' From here on, a failed cast or Encrypt raises nothing, and the function returns Nothing.
        On Error Resume Next
        Dim key As System.Security.Cryptography.RSACryptoServiceProvider = CType(certificato2.PublicKey.Key, System.Security.Cryptography.RSACryptoServiceProvider)
        ' False selects PKCS#1 v1.5 padding, which limits the UTF-8 input to the key size in bytes
        ' minus 11.
        Return key.Encrypt(System.Text.Encoding.UTF8.GetBytes(toEncrypt), False)
    End Function

End Module
