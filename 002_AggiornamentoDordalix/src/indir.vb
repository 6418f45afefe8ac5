Imports System.Data.SqlClient
Imports System.IO

Module indir

    Public PathDB As String
    Public ContrattoFirmato As String
    Public MessaggioContratto As String
    Public VersioneDBLocal As Integer = 0

    Public sqlconn As SqlClient.SqlConnection
    Public ConnStrDatiBase As String

    Public CodiceMedico As String
    Public Regione As String
    Public RegioneTesto As String
    Public CodiceMedicoUtilizzatore As String
    Public ListaCount As Collection
    Public DataPresc As clsDataPresc

    'dati di fatturazione ricevuti con le fatture (tabella Fatturazione)
    Public NominativoFattura As String = ""
    Public CF As String = ""
    Public PIVA As String = ""
    Public NoPIVA As Boolean
    Public IndirizzoFattura As String = ""
    Public CapFattura As String = ""
    Public CittaFattura As String = ""
    Public Telefono As String = ""
    Public Cellulare As String = ""
    Public AltroRecapito As String = ""
    Public Email As String = ""
    Public MedicoGiovane As Boolean
    Public NumeroPazienti As Integer

    'dati della cartella NetMedica
    Public keycartella As String
    Public versionecartella As String
    Public datains As String
    Public id_usr_agg As String
    Public nome_medico As String
    Public cognome_medico As String
    Public professione_medico As String

    Function PrendiCampo(ByVal tabella As String, ByVal campo As String, ByVal where As String, ByVal Connessione As SqlClient.SqlConnection) As String
        Try
            'Declarations
            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand()
            cmd.Connection = Connessione
            'Method code

            cmd.CommandText = "SELECT " & campo & " FROM " & tabella & " WHERE " & where

            ' Callers also pass the shared connection after another handler (Timer1) has closed it:
            ' a closed connection is opened for the query and closed again.
            Dim chiudi As Boolean = Connessione.State = ConnectionState.Closed
            If chiudi Then Connessione.Open()
            Try
                Dim oneValue As Object = cmd.ExecuteScalar
                If oneValue IsNot Nothing Then
                    PrendiCampo = cmd.ExecuteScalar.ToString
                Else
                    PrendiCampo = ""
                End If
            Catch e As SqlException
                MessageBox.Show(e.Message)
            Finally
                If chiudi Then Connessione.Close()
            End Try
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    Function Crypt(ByVal Frase As String, ByVal key As String) As String
        Dim X As Double
        Dim W As Double, j As Integer
        Try
            W = Len(Frase)
            For X = 1 To W
                ' Shift del codice ASCII del carattere 
                j = Asc(Mid(Frase, X, 1)) + _
                    Asc(Mid(key, (X Mod Len(key)) + 1, 1))
                ' Se il risultato e' maggiore di 255 prendi l'intero
                If (j > 255) Then j = j - 256
                ' conversione Hex e attacca alla stringa risultato
                Crypt = Crypt & Hex(j)
            Next X
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    Function Checksum(ByVal Frase As String) As Long
        Dim X As Double, utor As String, Y As Double
        Dim j As Integer, CheckSum_utor As Long
        Try
            Y = Len(Frase)
            For X = 1 To Y
                j = Asc(Mid(Frase, X, 1))
                CheckSum_utor = CheckSum_utor + j
            Next X
            Checksum = CheckSum_utor
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    Sub CompattaDB(ByVal codicemedico As String)
        Try
            ConnStrDatiBase = "Data Source=" & PathDB & ";Initial Catalog=" & "datibase" & ";Persist Security Info=True;User ID=sa;Password=<password>"
            sqlconn = New SqlClient.SqlConnection(ConnStrDatiBase)
            sqlconn.Open()
            Dim sCommand1 As New SqlClient.SqlCommand
            sCommand1.Connection = sqlconn
            sCommand1.CommandTimeout = 0
            sCommand1.CommandText = "dbcc shrinkdatabase(" & codicemedico & ")"
            sCommand1.ExecuteNonQuery()
            sqlconn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    Function DataUltimaPrescrizioneLocal(ByVal CodiceMedicoLocale As String) As String
        Try
            Dim sqlrea As SqlDataReader
            Dim connessione As SqlConnection
            connessione = New SqlConnection("Data Source=" & PathDB & ";Initial Catalog=DB" & CodiceMedicoLocale & ";Persist Security Info=True;User ID=sa;Password=<password>")
            connessione.Open()
            Dim sqlcomm As New SqlClient.SqlCommand("SELECT TOP 1 DATA FROM PRESCRIZIONI WHERE DATA <= GETDATE() ORDER BY DATA DESC", connessione)
            sqlrea = sqlcomm.ExecuteReader
            If Not sqlrea.HasRows Then
                DataUltimaPrescrizioneLocal = "01/01/1980"
            Else
                Do While sqlrea.Read
                    If Not IsDBNull(sqlrea.Item("Data")) Then
                        DataUltimaPrescrizioneLocal = sqlrea.Item("Data")
                    Else
                        DataUltimaPrescrizioneLocal = "01/01/1980"
                    End If
                Loop
            End If
            connessione.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    ''' <summary>
    ''' Appends the message, with date and time, to log.txt in the program folder and returns it
    ''' unchanged, so the caller can show it.
    ''' </summary>
    Function InserisciLog(ByVal Messaggio As String) As String
        Try
            Using sw As StreamWriter = File.AppendText(My.Application.Info.DirectoryPath & "\log.txt")
                sw.WriteLine(Now.ToString("dd/MM/yyyy HH:mm:ss") & " - " & Messaggio)
            End Using
        Catch ex As Exception
        End Try
        InserisciLog = Messaggio
    End Function

    ''' <summary>
    ''' True when the table is left out of the step named by Tipo:
    ''' INVIA   - tables of DB&lt;cod&gt; not sent: SQL Server's own tables listed with xtype 'U';
    ''' ESAMI   - tables rewritten by every alignment (AllineaPrestEsami), whose rows alone do not
    '''           make a send;
    ''' GRUPPO  - tables of a received DataSet that are not tables of DB&lt;cod&gt; (handled apart
    '''           by the caller or read for their values);
    ''' TABELLE - tables of datibase that hold the studio's own data, never replaced by the
    '''           prontuario alignment.
    ''' </summary>
    Function controllaTabella(ByVal NomeTabella As String, ByVal Tipo As String) As Boolean
        Select Case UCase(Tipo)
            Case "INVIA"
                Select Case LCase(NomeTabella)
                    Case "dtproperties", "sysdiagrams"
                        Return True
                End Select
            Case "ESAMI"
                Select Case LCase(NomeTabella)
                    Case "esamilabvalriferimento", "prestazioni"
                        Return True
                End Select
            Case "GRUPPO"
                Select Case LCase(NomeTabella)
                    Case "msdelete", "gruppo", "gruppipermessi", "gest_gruppipermessi", "kappaweb", "tipomedico_gruppo", "dataserver", "dataprescrizione", "cfgruppo"
                        Return True
                End Select
            Case "TABELLE"
                Select Case LCase(NomeTabella)
                    Case "anagrafica studio", "impostazioni", "invii", "blocco", "gruppi", "gruppipermessi"
                        Return True
                End Select
        End Select
        Return False
    End Function

End Module
