Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Holds the shared startup state and helper routines for a prescribing application. It reads
''' configuration files, opens the shared SQL Server connections, loads the doctor's record and the
''' region-specific settings into global objects, and converts procedure codes between an old dotted
''' form and a new form by looking them up in catalog tables. Avvio must run first, because it sets
''' PathDB, gCodMED, sqlconn (catalog "datibase") and sqlconnDB (the doctor's own database).
''' CaricaMedico then fills gMedico, and CaricaCategorie and both code converters branch on
''' gMedico.Regione. Most lookups go through PrendiCampo, which runs a single-value SELECT on a
''' connection the caller has already opened, with literal values escaped by CheckApice.
''' </summary>
Module indir

#Region "Dichiarazioni"
    ''' <summary>
    ''' Win32 ShellExecute in its ANSI form. On success it returns a value greater than 32. Values
    ''' of 32 or less are error codes like those below, which ShowShellErr turns into messages.
    ''' </summary>
    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" ( _
       ByVal hwnd As IntPtr, _
       ByVal lpszOp As String, _
       ByVal lpszFile As String, _
       ByVal lpszParams As String, _
       ByVal lpszDir As String, _
       ByVal FsShowCmd As Integer _
    ) As IntPtr

    Declare Function GetDesktopWindow Lib "user32" () As IntPtr

    ''' <summary>
    ''' Window and scroll codes from the Windows headers. Several names share a value (SW_NORMAL and
    ''' SW_SHOWNORMAL are both 1, SW_MAXIMIZE and SW_SHOWMAXIMIZED are both 3) because they belong
    ''' to different API calls, so a value only means something to the call it is passed to.
    ''' </summary>
    Public Const SW_ERASE = 4
    Public Const SW_HIDE = 0
    Public Const SW_INVALIDATE = 2
    Public Const SW_MAX = 10
    Public Const SW_MAXIMIZE = 3
    Public Const SW_MINIMIZE = 6
    Public Const SW_NORMAL = 1
    Public Const SW_OTHERUNZOOM = 4
    Public Const SW_OTHERZOOM = 2
    Public Const SW_PARENTCLOSING = 1
    Public Const SW_PARENTOPENING = 3
    Public Const SW_RESTORE = 9
    Public Const SW_SCROLLCHILDREN = 1
    Public Const SW_SHOW = 5
    Public Const SW_SHOWDEFAULT = 10
    Public Const SW_SHOWMAXIMIZED = 3
    Public Const SW_SHOWMINIMIZED = 2
    Public Const SW_SHOWMINNOACTIVE = 7
    Public Const SW_SHOWNA = 8
    Public Const SW_SHOWNOACTIVATE = 4
    Public Const SW_SHOWNORMAL = 1

    ''' <summary>
    ''' ShellExecute error return codes, matched in ShowShellErr. The trailing &amp; makes each one
    ''' a Long literal, the same type as the parameter ShowShellErr takes.
    ''' </summary>
    Public Const SE_ERR_FNF = 2&
    Public Const SE_ERR_PNF = 3&
    Public Const SE_ERR_ACCESSDENIED = 5&
    Public Const SE_ERR_OOM = 8&
    Public Const SE_ERR_DLLNOTFOUND = 32&
    Public Const SE_ERR_SHARE = 26&
    Public Const SE_ERR_ASSOCINCOMPLETE = 27&
    Public Const SE_ERR_DDETIMEOUT = 28&
    Public Const SE_ERR_DDEFAIL = 29&
    Public Const SE_ERR_DDEBUSY = 30&
    Public Const SE_ERR_NOASSOC = 31&
    Public Const ERROR_BAD_FORMAT = 11&
#End Region

#Region "Rel 4.5.0"
    ''' <summary>
    ''' Member names are spelled exactly as the strings that GetTabellaNome and GetTabellaCampo
    ''' accept, so a member's ToString can be passed as the Tabella argument.
    ''' </summary>
    Enum TabellePrestazioni
        EsamiLab
        Prestazioni
        Visite
        PrestFisicaRiab
    End Enum

    ''' <summary>
    ''' Maps an old dotted code to the current code for the given table. Each region sets the
    ''' expected code length, and an input that already has that length and exactly one dot is
    ''' returned unchanged. Otherwise codiceold is searched by prefix. Regions other than "150" and
    ''' "160" leave LunghezzaCodice at 0, so they always go to the lookup.
    ''' </summary>
    Function CodiceVecchioToCodiceNuovo(ByVal Tabella As String, ByVal codice As String) As String
        Dim LunghezzaCodice As Integer, LunghezzaNoPunti As Integer, PosizioneCifre As Integer, PosizioneCifre2 As Integer
        ' The connection targets DB<gCodMED>, but the query names datibase.dbo explicitly, so the
        ' shared catalog is read through it. Open and Close wrap each PrendiCampo call because
        ' PrendiCampo expects an already open connection.
        Dim connessione As New SqlClient.SqlConnection("Data Source=" & PathDB & ";Initial Catalog=DB" & gCodMED & ";Persist Security Info=True;User ID=sa;Password=<password>;Connection Timeout=600")
        Dim temp As String

        Select Case gMedico.Regione
            Case "150"
                LunghezzaCodice = 9
                LunghezzaNoPunti = 1
                PosizioneCifre = 3
                PosizioneCifre2 = 5
            Case "160"
                LunghezzaCodice = 5
                LunghezzaNoPunti = 0
                PosizioneCifre = 0
                PosizioneCifre2 = 0
        End Select
        ' The dot count is the length minus the length without dots. For example, in region "150",
        ' "91484.001" has 9 characters and 9 − 8 = 1 dot, so it is returned as is.
        If Len(codice) = LunghezzaCodice And Len(codice) - Len(Replace(codice, ".", "", 1, -1, CompareMethod.Text)) = 1 Then
            CodiceVecchioToCodiceNuovo = codice
            Exit Function
        Else
            ' Codes starting "89.7" or "89.01" are searched with their full text as the prefix.
            ' All other codes first lose trailing non-digits through Tronca ("91.48.4A" becomes
            ' "91.48.4"), and LIKE 'x%' then matches any codiceold that begins with the result.
            ' With several matches, ExecuteScalar gives the first row the server returns.
            If Left(codice, 4) = "89.7" Or Left(codice, 5) = "89.01" Then
                connessione.Open() : temp = PrendiCampo("datibase.dbo." & GetTabellaNome(Tabella), GetTabellaCampo(Tabella), "codiceold LIKE '" & CheckApice(codice) & "%'", connessione) : connessione.Close()
            Else
                connessione.Open() : temp = PrendiCampo("datibase.dbo." & GetTabellaNome(Tabella), GetTabellaCampo(Tabella), "codiceold LIKE '" & CheckApice(Tronca(codice)) & "%'", connessione) : connessione.Close()
            End If
            If temp <> "" Then
                ' "90.16.3" gets a fixed target whenever the lookup finds anything, overriding the
                ' row the prefix search returned.
                If codice = "90.16.3" Then
                    CodiceVecchioToCodiceNuovo = "90163.002"
                    Exit Function
                End If
                CodiceVecchioToCodiceNuovo = temp
                Exit Function
            Else
                ' When nothing matches, the result is empty, except in region "160", where the
                ' input code passes through unchanged.
                CodiceVecchioToCodiceNuovo = ""
                If Len(CodiceVecchioToCodiceNuovo) = 9 And Len(CodiceVecchioToCodiceNuovo) - Len(Replace(CodiceVecchioToCodiceNuovo, ".", "", 1, -1, CompareMethod.Text)) = 1 Then
                Else
                    CodiceVecchioToCodiceNuovo = ""
                End If
                If gMedico.Regione = "160" Then
                    CodiceVecchioToCodiceNuovo = codice
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Reverse mapping, from new code to old dotted code. Region "150" and unlisted regions expect
    ''' nine characters with one dot, and "160" expects five characters with no dot. Input of
    ''' another length is returned unchanged. Input of the right length but the wrong dot count is
    ''' only trimmed by Tronca. Otherwise codiceold is fetched by an exact match on the table's code
    ''' column.
    ''' </summary>
    Function CodiceNuovoToCodiceVecchio(ByVal Tabella As String, ByVal codice As String) As String
        Dim LunghezzaCodice As Integer, LunghezzaNoPunti As Integer, PosizioneCifre As Integer, PosizioneCifre2 As Integer
        Dim connessione As New SqlClient.SqlConnection("Data Source=" & PathDB & ";Initial Catalog=DB" & gCodMED & ";Persist Security Info=True;User ID=sa;Password=<password>;Connection Timeout=600")
        Dim temp As String

        Select Case gMedico.Regione
            Case "150"
                LunghezzaCodice = 9
                LunghezzaNoPunti = 1
                PosizioneCifre = 3
                PosizioneCifre2 = 5
            Case "160"
                LunghezzaCodice = 5
                LunghezzaNoPunti = 0
                PosizioneCifre = 0
                PosizioneCifre2 = 0
            Case Else
                LunghezzaCodice = 9
                LunghezzaNoPunti = 1
                PosizioneCifre = 3
                PosizioneCifre2 = 5
        End Select
        If Len(codice) = LunghezzaCodice Then
            If Len(codice) - Len(Replace(codice, ".", "", 1, -1, CompareMethod.Text)) = LunghezzaNoPunti Then
                connessione.Open() : temp = PrendiCampo("datibase.dbo." & GetTabellaNome(Tabella), "codiceold", GetTabellaCampo(Tabella) & "='" & CheckApice(codice) & "'", connessione) : connessione.Close()
                ' When the stored old code equals the new one, the dotted form is rebuilt from
                ' digit positions: "91484.001" becomes "91" & "." & "48" & "." & "4" = "91.48.4".
                ' A trailing ".0" is then dropped, so "89010.001" gives "89.01". Otherwise the
                ' first seven characters of the stored value are kept, and an empty lookup stays
                ' empty.
                If temp = codice Then
                    temp = Left(temp, 2) & "." & Mid(temp, PosizioneCifre, 2) & "." & Mid(temp, PosizioneCifre2, 1)
                    If Right(temp, 2) = ".0" Then temp = Left(temp, Len(temp) - 2)
                Else
                    temp = Left(temp, 7)
                End If
                If temp <> "" Then
                    ' Old codes beginning with "PR" are returned without Tronca, so they keep any
                    ' trailing letters. All other codes lose their trailing non-digit characters.
                    If Left(temp, 2) = "PR" Then CodiceNuovoToCodiceVecchio = temp : Exit Function
                    CodiceNuovoToCodiceVecchio = Tronca(temp)
                Else
                    CodiceNuovoToCodiceVecchio = ""
                End If
            Else
                CodiceNuovoToCodiceVecchio = Tronca(codice)
            End If
        Else
            CodiceNuovoToCodiceVecchio = codice
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object. Any name outside the four cases yields
    ''' Nothing, which concatenates as an empty string into the "datibase.dbo." prefix.
    ''' </summary>
    Function GetTabellaNome(ByVal Tabella As String)
        Select Case Tabella
            Case "EsamiLab"
                GetTabellaNome = "EsamiLab"
            Case "Prestazioni"
                GetTabellaNome = "Prestazioni"
            Case "Visite"
                GetTabellaNome = "Visite"
            Case "PrestFisicaRiab"
                GetTabellaNome = "PrestFisicaRiab"
        End Select
    End Function

    ''' <summary>
    ''' Gives the column that holds the current code in each table. Both converters use it, one as
    ''' the column to read and the other as the column in the WHERE test.
    ''' </summary>
    Function GetTabellaCampo(ByVal Tabella As String)
        Select Case Tabella
            Case "EsamiLab"
                GetTabellaCampo = "Codice"
            Case "Prestazioni"
                GetTabellaCampo = "CodicePrest"
            Case "Visite"
                GetTabellaCampo = "Codice"
            Case "PrestFisicaRiab"
                GetTabellaCampo = "CodiceProfilo"
        End Select
    End Function

    ''' <summary>
    ''' Removes characters from the end until the last one is a digit: "91.48.4A" becomes "91.48.4"
    ''' and "89.01." becomes "89.01". A string with no digits becomes empty, and the Len test stops
    ''' the loop at that point.
    ''' </summary>
    Function Tronca(ByVal Cod As String) As String
        Tronca = Cod
        Do While (Not IsNumeric(Right(Tronca, 1)) And Len(Tronca) > 0)
            Tronca = Left(Tronca, Len(Tronca) - 1)
        Loop
    End Function

    ''' <summary>
    ''' Returns the first column of the first row of SELECT campo FROM tabella WHERE where, as a
    ''' string. The where text is inserted verbatim, so callers escape quoted values with
    ''' CheckApice. The connection must already be open, and this function neither opens nor closes
    ''' it.
    ''' </summary>
    Function PrendiCampo(ByVal tabella As String, ByVal campo As String, ByVal where As String, ByVal Connessione As SqlClient.SqlConnection) As String
        Try
            'Declarations
            Dim cmd As SqlClient.SqlCommand
            cmd = New SqlClient.SqlCommand()
            cmd.Connection = Connessione
            'Method code

            cmd.CommandText = "SELECT " & campo & " FROM " & tabella & " WHERE " & where

            Try
                Dim oneValue As Object = cmd.ExecuteScalar
                ' No row gives Nothing, which becomes "". A DBNull value also becomes "" through
                ' ToString. The read runs the query a second time.
                If oneValue IsNot Nothing Then
                    PrendiCampo = cmd.ExecuteScalar.ToString
                Else
                    PrendiCampo = ""
                End If
            Catch e As SqlException
                MessageBox.Show(e.Message)
            End Try
            cmd = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    ''' <summary>
    ''' Doubles every apostrophe so the text can sit inside a single-quoted SQL literal.
    ''' </summary>
    Function CheckApice(ByVal Stringa As String) As String
        Try
            Dim i As Integer
            i = InStr(1, Stringa, "'", vbTextCompare)
            Do Until i = 0
                Stringa = Stringa & " "
                ' A space is appended first, and the Mid statement then copies the tail from the
                ' apostrophe one position to the right, duplicating it: "l'esame" becomes "l'esame
                ' " and then "l''esame". The next search starts two past the apostrophe, skipping
                ' the pair just made.
                Mid(Stringa, i + 1) = Mid(Stringa, i)
                i = InStr(i + 2, Stringa, "'", vbTextCompare)
            Loop
            CheckApice = Stringa
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    ''' <summary>
    ''' Produces a hex string: each character code of Frase is added to a key character's code,
    ''' wrapped past 255, and appended in hexadecimal. The key index is (X Mod Len(key)) + 1, so the
    ''' first character uses the key's second character. For example, Frase "A" (65) with key "ab"
    ''' uses 'b' (98), and 163 gives "A3". Hex writes sums below 16 with one digit, so the output is
    ''' not always two digits per character.
    ''' </summary>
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

    ''' <summary>
    ''' Sum of the character codes of Frase, kept in a Long. For example, "AB" gives 65 + 66 = 131,
    ''' and an empty string gives 0.
    ''' </summary>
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

    ''' <summary>
    ''' Server name read from the "Percorso" line of dordalix.ini. It is used as the Data Source in
    ''' every connection string built here.
    ''' </summary>
    Public PathDB As String
    Public ContrattoFirmato As String
    Public MyID As String
    ''' <summary>
    ''' Substitute credentials. When all three are non-empty, DecodeCodMed records
    ''' gMedPrescSostituto instead of gCodMED.
    ''' </summary>
    Public gMEFCodIdentificativoSostituto As String
    Public gMEFPincodeSostituto As String
    Public gMEFPwdSostituto As String
    Public gMedPrescSostituto As String
    Public gDataServer As String
    Public gTipoAccesso As String

    ''' <summary>
    ''' Filled by CaricaMedico. CaricaCategorie, both code converters and several lookups read its
    ''' Regione.
    ''' </summary>
    Public gMedico As clsMedico

    Public gASLMed As String
    Public gDistrMed As String
    Public gMedGru As String, gMedExt As Boolean
    Public PrCitologico As String
    Public PrArterioso As String
    Public PrCapillare As String
    Public PrVenoso As String
    Public PrMicrobiologico As String
    Public LunghezzaPrelievo As String
    Public FormCaption As String
    Public gCategorie As clsCategorie

    Public LimitePresc As Integer = 1000
    Public VersioneDBLocal As Integer = 0

    ''' <summary>
    ''' Builds gCategorie for the doctor's region. Each category gets a list of class codes, plus
    ''' either a column name or a ready SQL condition in the matching …Colonna field, for use in
    ''' WHERE clauses. Regions other than "150" and "160" get a new gCategorie with nothing set.
    ''' CaricaMedico must run first.
    ''' </summary>
    Sub CaricaCategorie()
        gCategorie = New clsCategorie
        Select Case gMedico.Regione
            Case "150"
                gCategorie.Esami = "100"
                gCategorie.EsamiColonna = "Classe"
                gCategorie.Riabilitazione = "11,99"
                gCategorie.RiabilitazioneColonna = "(Classe = '11' or Classe = '99')"
                gCategorie.VisiteColonna = "CodPresc"
                ' The SUBSTRING tests compare the first four or five characters of CodPresc, so
                ' '89.01' matches old dotted codes and '89010' matches the new undotted ones.
                gCategorie.Visite = "(SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89.01' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89.70' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89010' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,4) = '8970' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89130' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89260' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '94121' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '95020')"
                gCategorie.Strumentale = "25,26,2"
                gCategorie.StrumentaleColonna = "(Classe = '25' or Classe = '26')"
                gCategorie.Altre = "1,3,4,5,6,9,10,12,13,14,15,16,17,18,19,20,21,22,23,24,28,30,40,101,102,103"
                gCategorie.AltreColonna = "(Classe = '1' or Classe = '3' or Classe = '4' or Classe = '5' or Classe = '6' or Classe = '9' or Classe = '10' or Classe = '12' or Classe = '13' or Classe = '14' or Classe = '15' or Classe = '16' or Classe = '17' or Classe = '18' or Classe = '19' or Classe = '20' or Classe = '21' or Classe = '22' or Classe = '23' or Classe = '24' or Classe = '28' or Classe = '30' or Classe = '40' or Classe = '101' or Classe = '102' or Classe = '103')"
                gCategorie.LibereBianchePrivate = "L,B,S,E"
                gCategorie.LibereBianchePrivateColonna = "TipoPresc"
            Case "160"
                gCategorie.Esami = "73"
                gCategorie.EsamiColonna = "Classe"
                gCategorie.Riabilitazione = "71"
                gCategorie.RiabilitazioneColonna = "(Classe = '71')"
                gCategorie.VisiteColonna = "CodPresc"
                gCategorie.Visite = "(SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89.01' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89.70' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89010' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,4) = '8970' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89130' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '89260' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '94121' OR SUBSTRING(" & gCategorie.VisiteColonna & ",1,5) = '95020')"
                gCategorie.Strumentale = "2,72,74"
                gCategorie.StrumentaleColonna = "(Classe = '72' or Classe = '74')"
                gCategorie.Altre = "1,3,4,5,6,7,8,9,10,11,12,13,14,15,16,17,18,19,20,30,32,35,36,37,38,41,61,62,65,67,69,70,79,87,90,91,99,202,203,204,206,207,209,210,211,212,213,214,215,216,217,218,219,220,230,232,235,236,237,238,241,279,287,299,305,306,309,310,317,319,379"
                gCategorie.AltreColonna = "(Classe = '1' or Classe = '3' or Classe = '4' or Classe = '5' or Classe = '6' or Classe = '7' or Classe = '8' or Classe = '9' or Classe = '10' or Classe = '11' or Classe = '12' or Classe = '13' or Classe = '14' or Classe = '15' or Classe = '16' or Classe = '17' or Classe = '18' or Classe = '19' or Classe = '20' or Classe = '30' or Classe = '32' or Classe = '35' or Classe = '36' or Classe = '37' or Classe = '38' or Classe = '41' or Classe = '61' or Classe = '62' or Classe = '65' or Classe = '67' or Classe = '69' or Classe = '70' or Classe = '79' or Classe = '87' or Classe = '90' or Classe = '91' or Classe = '99' or Classe = '202' or Classe = '203' or Classe = '204' or Classe = '206' or Classe = '207' or Classe = '209' or Classe = '210' or Classe = '211' or Classe = '212' or Classe = '213' or Classe = '214' or Classe = '215' or Classe = '216' or Classe = '217' or Classe = '218' or Classe = '219' or Classe = '220' or Classe = '230' or Classe = '235' or Classe = '236' or Classe = '237' or Classe = '238' or Classe = '241' or Classe = '279' or Classe = '287' or Classe = '299' or Classe = '305' or Classe = '306' or Classe = '317' or Classe = '319' or Classe = '379')"
                gCategorie.LibereBianchePrivate = "L,B,S,E"
                gCategorie.LibereBianchePrivateColonna = "TipoPresc"
        End Select
    End Sub

    ''' <summary>
    ''' Loads the doctor's row from [Anagrafica studio] into a new gMedico. It needs Avvio to have
    ''' opened sqlconnDB and set ConnStrDatiBase and gCodMED. A NULL in any required column sets
    ''' errore, and after every lookup a critical message is shown and the program ends. If no row
    ''' matches, no fields are set and errore stays False.
    ''' </summary>
    Sub CaricaMedico()
        gMedico = New clsMedico
        Dim sConnDDBB As sqlClient.sqlConnection
        Dim sCommand As New SqlClient.SqlCommand("SELECT * FROM datibase.dbo.[Anagrafica studio] WHERE CodiceM=@CodiceM", sqlconnDB)
        sCommand.Parameters.AddWithValue("@CodiceM", gCodMED)
        ' While this reader is open, sqlconnDB cannot run other commands unless multiple active
        ' result sets are enabled. The extra lookups therefore use sConnDDBB, which is opened and
        ' closed around each call.
        Dim datareader As SqlDataReader = sCommand.ExecuteReader
        sConnDDBB = New sqlClient.sqlConnection(ConnStrDatiBase)
        Dim errore As Boolean
        Do While datareader.Read
            If Not IsDBNull(datareader.Item("CodiceM")) Then gMedico.codice = datareader.Item("CodiceM") Else errore = True
            If Not IsDBNull(datareader.Item("Nominativo")) Then gMedico.Nome = UCase(datareader.Item("Nominativo")) Else errore = True
            If Not IsDBNull(datareader.Item("Indirizzo")) Then gMedico.Indirizzo = UCase(datareader.Item("Indirizzo")) Else errore = True
            If Not IsDBNull(datareader.Item("cap")) Then gMedico.Cap = datareader.Item("cap") Else errore = True
            If Not IsDBNull(datareader.Item("CF")) Then gMedico.CF = datareader.Item("CF") Else errore = True
            If Not IsDBNull(datareader.Item("Distretto")) Then gMedico.Distretto = CInt(datareader.Item("Distretto")) Else errore = True
            If Not IsDBNull(datareader.Item("ASL")) Then gMedico.ASLNum = datareader.Item("ASL") Else errore = True
            If Not IsDBNull(datareader.Item("Città")) Then gMedico.Città = UCase(datareader.Item("Città")) Else errore = True
            ' Print code: CodiceM padded to six characters, then its first five, a slash and the
            ' last character. For example, "12345" becomes "012345" and then "01234/5".
            gMedico.CodRegStampa = Left(Right("000000" & datareader.Item("CodiceM"), 6), 5) & "/" & Right(datareader.Item("CodiceM"), 1)
            sConnDDBB.Open() : gMedico.PartitaIva = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CodMed='" & CheckApice(gCodMED) & "' and chiave='PIVA'", sConnDDBB) : sConnDDBB.Close()
            If Not IsDBNull(datareader.Item("Regione")) Then gMedico.Regione = datareader.Item("Regione") Else gMedico.Regione = ""
            ' A missing region is written back as "150" through sqlconn and then used for the rest
            ' of the load.
            If gMedico.Regione = "" Then
                Dim sCommand1 As New SqlClient.SqlCommand
                sCommand1.CommandTimeout = 0
                sCommand1.Connection = sqlconn
                sCommand1.CommandText = "update datibase.dbo.[Anagrafica studio] set Regione='150' WHERE CodiceM=@CodiceM"
                sCommand1.Parameters.AddWithValue("@CodiceM", gCodMED)
                sCommand1.ExecuteNonQuery()
                gMedico.Regione = "150"
            End If
            If gMedico.Regione <> "" Then
                ' Sets the region constants: new and old sample-taking codes, code length (9 with
                ' a dot or 5 digits), feature switches and print layout offsets. An unknown region
                ' leaves all of them unset.
                Select Case gMedico.Regione
                    Case "150"
                        gMedico.RegioneTXT = "REGIONE CAMPANIA"
                        gMedico.PrCitologico = "91484.001"
                        gMedico.PrCitologicoOLD = "91.48.4"
                        gMedico.PrArterioso = "91485.001"
                        gMedico.PrArteriosoOLD = "91.48.5"
                        gMedico.PrCapillare = "91491.001"
                        gMedico.PrCapillareOLD = "91.49.1"
                        gMedico.PrVenoso = "91492.001"
                        gMedico.PrVenosoOLD = "91.49.2"
                        gMedico.PrMicrobiologico = "91493.001"
                        gMedico.PrMicrobiologicoOLD = "91.49.3"
                        gMedico.LunghezzaPrelievo = 9
                        gMedico.GestProgressivo = True
                        gMedico.GestDPC = True
                        gMedico.GestNota = True
                        gMedico.GestStupefacenti = True
                        gMedico.GestPHT = True
                        gMedico.GestOssigeno = True
                        gMedico.EscludiEsenzioni = False
                        gMedico.CoordinataIncrementoPromeroriaEsami = 0
                        gMedico.CoordinataIncrementoPromeroriaFarmaci = 0
                        gMedico.CoordinataDecrementoPromeroriaEsami = 0
                        gMedico.CoordinataDecrementoPromeroriaFarmaci = 0
                        gMedico.CoordinataPartenzaPromeroriaEsami = 0
                        gMedico.CoordinataPartenzaPromeroriaFarmaci = 0
                        gMedico.IncrementoFarmaci = 0
                        gMedico.IncrementoFarmaciPiu = 0
                        gMedico.VistaTastoPrivacy = True
                        gMedico.Prelievo = True
                        gMedico.Mammografia = "87371.001"
                        gMedico.Scintigrafia = "87030,87031,87037,87038,87410,87411,88011,88012,88013,88014,88015,88016"
                        gMedico.InterScintigrafia = "92186,92116,92117"
                        gMedico.Tomoscintigrafia = "92116,92117,92186"
                        gMedico.InterTomoscintigrafia = "87030,87031,87037,87038,87410,87411,88011,88012,88013,88014,88015,88016"
                        gMedico.VisitePACC = True
                        gMedico.Denti = "16"
                        gMedico.PrestazioniDenti = "2309,23090,23190,23110,23201,23300,23410,23420,23432,2373,24400"
                        gMedico.Allergeni = "90681,90682,91904,91905,91906"
                        gMedico.Protombina = "90754.001"
                    Case "160"
                        gMedico.RegioneTXT = "REGIONE TELBELIA"
                        gMedico.PrCitologico = "95951"
                        gMedico.PrCitologicoOLD = "91484"
                        gMedico.PrArterioso = "96001"
                        gMedico.PrArteriosoOLD = "91485"
                        gMedico.PrCapillare = "96051"
                        gMedico.PrCapillareOLD = "91491"
                        gMedico.PrVenoso = "96101"
                        gMedico.PrVenosoOLD = "91492"
                        gMedico.PrMicrobiologico = "96151"
                        gMedico.PrMicrobiologicoOLD = "91493"
                        gMedico.LunghezzaPrelievo = 5
                        gMedico.GestProgressivo = False
                        gMedico.GestDPC = False
                        gMedico.GestNota = False
                        gMedico.GestStupefacenti = False
                        gMedico.GestPHT = False
                        gMedico.GestOssigeno = False
                        gMedico.EscludiEsenzioni = True
                        gMedico.CoordinataIncrementoPromeroriaEsami = 0
                        gMedico.CoordinataIncrementoPromeroriaFarmaci = 3
                        gMedico.CoordinataDecrementoPromeroriaEsami = 0
                        gMedico.CoordinataDecrementoPromeroriaFarmaci = 50
                        gMedico.CoordinataPartenzaPromeroriaEsami = 0
                        gMedico.CoordinataPartenzaPromeroriaFarmaci = 9
                        gMedico.IncrementoFarmaci = 81
                        gMedico.IncrementoFarmaciPiu = 12
                        gMedico.VistaTastoPrivacy = False
                        gMedico.Prelievo = False
                        gMedico.Mammografia = "16661,16731"
                        gMedico.Scintigrafia = "14141,14561,14631,17011,19881,19951,20021,20091,20161,20231"
                        gMedico.InterScintigrafia = "50649,50457,50469"
                        gMedico.Tomoscintigrafia = "50649,50457,50469"
                        gMedico.InterTomoscintigrafia = "14141,14561,14631,17011,19881,19951,20021,20091,20161,20231"
                        gMedico.VisitePACC = False
                        gMedico.Denti = "13"
                        gMedico.PrestazioniDenti = "36276,36376,36351,36601,36776"
                        gMedico.Allergeni = "96651,96701,96751"
                        gMedico.Protombina = "78501"
                End Select
            End If
            ' The district is compared both as stored and with a leading zero, so 5 matches '5' or
            ' '05'. When nothing matches, the report code defaults to 1.
            sConnDDBB.Open() : gMedico.CodiceReportASL = PrendiCampo("datibase.dbo.RiassettoASL", "CodiceReport", "(DistrettoNuovo='" & gMedico.Distretto & "' OR DistrettoNuovo='0" & gMedico.Distretto & "') AND ASLNUOVO='" & CheckApice(gMedico.ASLNum) & "' AND CODICEREGIONE= '" & CheckApice(gMedico.Regione) & "'", sConnDDBB) : sConnDDBB.Close()
            If gMedico.CodiceReportASL = "" Then gMedico.CodiceReportASL = 1
            sConnDDBB.Open() : gMedico.ASLTxt = PrendiCampo("datibase.dbo.DenominazioneASL", "Denominazione", "CodiceASL='" & CheckApice(gMedico.ASLNum) & "'", sConnDDBB) : sConnDDBB.Close()
        Loop
        datareader.Close()
        datareader = Nothing
        ' Mobile and phone numbers come from impostazioni rows keyed by CodMed and chiave, and are
        ' read once after the reader loop ends.
        sConnDDBB.Open() : gMedico.Cell = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CodMed='" & CheckApice(gCodMED) & "' and chiave='cell'", sConnDDBB) : sConnDDBB.Close()
        sConnDDBB.Open() : gMedico.Tel = PrendiCampo("datibase.dbo.impostazioni", "Valore", "CodMed='" & CheckApice(gCodMED) & "' and chiave='tel'", sConnDDBB) : sConnDDBB.Close()
        ' Copies ASL and district into separate globals. gMedGru takes gCodMED and gMedExt is
        ' reset to False.
        gASLMed = gMedico.ASLNum
        gDistrMed = gMedico.Distretto
        gMedGru = gCodMED
        gMedExt = False
        If errore Then
            MsgBox("Attenzione, si è verificato un errore in fase di avvio sulla funzione CARICA MEDICO, si prega di contattare il centro servizi.", vbCritical)
            End
        End If
    End Sub

    ''' <summary>
    ''' Returns a quoted SQL datetime literal made of gDataServer, a space and the current time, for
    ''' example "'&lt;gDataServer&gt; 14:05:09'". Format's ":" becomes the culture's time separator,
    ''' so dots are turned back into colons. This also changes any dots inside gDataServer.
    ''' </summary>
    Public Function ImpostaData() As String
        Try
            ImpostaData = "'" & gDataServer & " " & Format(Now(), "HH:mm:ss") & "'"
            ImpostaData = Replace(ImpostaData, ".", ":")
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    Public TipoAccesso As String = ""
    Public PercorsoServer As String = ""

    ''' <summary>
    ''' Shrinks the database named by codicemedico with DBCC SHRINKDATABASE, with no command
    ''' timeout. It replaces the shared ConnStrDatiBase and sqlconn with a new connection that lacks
    ''' the long connect timeout and leaves it closed, so later users of sqlconn must reopen it.
    ''' </summary>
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

    ''' <summary>
    ''' Shows an Italian message for a ShellExecute return value at or below HINSTANCE_ERROR.
    ''' Unknown codes in that range show nothing, and larger values are ignored. On Error Resume
    ''' Next keeps any failure here from propagating.
    ''' </summary>
    Sub ShowShellErr(ByVal r As Long)
        Dim ShellErr As String
        On Error Resume Next
        Select Case r
            Case Is <= HINSTANCE_ERROR
                Select Case r
                    Case SE_ERR_FNF
                        ShellErr = "File non trovato"
                    Case SE_ERR_PNF
                        ShellErr = "Percorso non trovato"
                    Case SE_ERR_ACCESSDENIED
                        ShellErr = "Accesso negato"
                    Case SE_ERR_OOM
                        ShellErr = "Memoria esaurita"
                    Case SE_ERR_DLLNOTFOUND
                        ShellErr = "DLL non trovata"
                    Case SE_ERR_SHARE
                        ShellErr = "Violazione di condivisione."
                    Case SE_ERR_ASSOCINCOMPLETE
                        ShellErr = "Associazione file incompleta o errata"
                    Case SE_ERR_DDETIMEOUT
                        ShellErr = "Tempo DDE esaurito"
                    Case SE_ERR_DDEFAIL
                        ShellErr = "Transazione DDE fallita"
                    Case SE_ERR_DDEBUSY
                        ShellErr = "DDE occupato"
                    Case SE_ERR_NOASSOC
                        ShellErr = "Nessuna associazione per il file"
                    Case ERROR_BAD_FORMAT
                        ShellErr = "File Exe non valido"
                    Case Else
                        ShellErr = ""
                End Select

                If ShellErr <> "" Then MsgBox(ShellErr)
        End Select
    End Sub

    ''' <summary>
    ''' sqlconn points to datibase and sqlconnDB to DB&lt;gCodMED&gt;. Avvio opens both and leaves
    ''' them open for shared use.
    ''' </summary>
    Public sqlconn As SqlClient.SqlConnection
    Public sqlconnDB As SqlClient.SqlConnection

    Public ConnStrDatiBase As String
    Public ConnStrDBMEdico As String

    ''' <summary>
    ''' Doctor code. It selects the database "DB" &amp; gCodMED and keys this doctor's rows in the
    ''' datibase tables.
    ''' </summary>
    Public gCodMED As String

    Public Regione As String
    Public RegioneTesto As String
    Public CodiceMedicoUtilizzatore As String
    Public ListaCount As Collection
    Public DataPresc As clsDataPresc

    ''' <summary>
    ''' Returns the newest Data in PRESCRIZIONI of DB&lt;code&gt; that is not later than the
    ''' server's GETDATE(). The value is text from VB's implicit date-to-string conversion. No rows
    ''' or a NULL value give a fixed fallback date string. The "DB" prefix is added to the argument
    ''' here.
    ''' </summary>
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
    ''' Percentage of Prescrizioni rows whose TIME_UPDATE is at or after seven days before
    ''' DataConfronto. CodiceMedico is used directly as the catalog name, with no prefix. For
    ''' example, with 8 rows of which 3 changed, 300 / 8 = 37.5, and CInt rounds half to even,
    ''' giving 38. When nothing changed, the function returns its default of 0.
    ''' </summary>
    Function PercentualePrescrizioniInvio(ByVal DataConfronto As Date, ByVal CodiceMedico As String) As Integer
        Try
            Dim sss As String
            Dim TotalePrescrizioni As Integer, PrescrizioniVariate As Integer, ParamPrimoAccesso As Integer
            Dim ConnessioneAccessoPrecendente As SqlConnection
            sss = "Data Source=" & PathDB & ";Initial Catalog=" & CodiceMedico & ";Persist Security Info=True;User ID=sa;Password=<password>"
            ConnessioneAccessoPrecendente = New SqlConnection(sss)
            TotalePrescrizioni = 0
            ConnessioneAccessoPrecendente.Open()
            ParamPrimoAccesso = CInt(PrendiCampo("Prescrizioni", "count(*)", "1=1", ConnessioneAccessoPrecendente))
            ' The cutoff is formatted as dd/MM/yyyy HH:mm:ss, with dots replaced by colons as in
            ' ImpostaData. The server then converts it with CONVERT(SMALLDATETIME, ...), which
            ' reads day and month according to the session's date settings.
            PrescrizioniVariate = CInt(PrendiCampo("Prescrizioni", "count(*)", "TIME_UPDATE >= CONVERT(SMALLDATETIME,'" & Convert.ToDateTime(DateAdd(DateInterval.Day, -7, DataConfronto)).ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "')", ConnessioneAccessoPrecendente))
            If PrescrizioniVariate > 0 Then PercentualePrescrizioniInvio = CInt((100 * PrescrizioniVariate) / ParamPrimoAccesso)
            ConnessioneAccessoPrecendente.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    ''' <summary>
    ''' Startup sequence. The step order matters: the configuration, the datibase connection, the
    ''' doctor code, the doctor database connection and finally the view rebuild each depend on the
    ''' step before.
    ''' </summary>
    Sub Avvio()
        Try
            Dim testo As String, Espressione As Object
            Dim contleggere As StreamReader
            Dim lettore As StreamReader

            Dim sCommand1 As SqlClient.SqlCommand
            Dim ID As String = ""

            ' Reads the key=value lines of dordalix.ini in the program folder. Lines without "="
            ' are skipped, and only the text between the first and second "=" is kept as the
            ' value. A missing file ends the program after a message.
            If Dir(My.Application.Info.DirectoryPath & "\" & "dordalix.ini", vbNormal) <> "" Then
                contleggere = File.OpenText(My.Application.Info.DirectoryPath & "\" & "dordalix.ini")
                Do While contleggere.Peek <> -1
                    testo = contleggere.ReadLine()
                    Espressione = Split(testo, "=")
                    If UBound(Espressione) > 0 Then
                        If Espressione(0) = "Percorso" Then
                            PathDB = Espressione(1)
                        End If
                        If Espressione(0) = "TipoAccesso" Then
                            TipoAccesso = Espressione(1)
                        End If
                        If Espressione(0) = "IDSecStudio" Then
                            ID = Espressione(1)
                        End If
                        If Espressione(0) = "PercorsoDatiBase" Then
                            PercorsoServer = Espressione(1)
                            If Len(PercorsoServer.ToString) > 0 Then
                                ' A trailing slash or backslash is dropped so that "\fname.ini"
                                ' can be appended cleanly.
                                If Mid(PercorsoServer.ToString, Len(PercorsoServer.ToString), 1) = "\" Or Mid(PercorsoServer.ToString, Len(PercorsoServer.ToString), 1) = "/" Then PercorsoServer = Mid(PercorsoServer.ToString, 1, Len(PercorsoServer.ToString) - 1)
                            End If
                        End If
                    End If
                Loop
                contleggere.Close()
            Else
                MsgBox("Attenzione: impossibile aprire il file di configurazione, si prega di contattare il centro servizi al numero 000 0000000")
                End
            End If

            PathDB = Trim(PathDB)
            ConnStrDatiBase = "Data Source=" & PathDB & ";Initial Catalog=" & "datibase" & ";Persist Security Info=True;User ID=sa;Password=<password>;Connection Timeout=600"

            sqlconn = New SqlClient.SqlConnection(ConnStrDatiBase)
            sqlconn.Open()
            ' The "0" prefix makes Val give 0 when the count lookup returns "". With exactly one
            ' studio row, the doctor code comes from that row. Otherwise it is the first line of
            ' medico.ini, and if that file is missing gCodMED keeps its current value.
            Dim nTotal As Integer = Val("0" & PrendiCampo("[Anagrafica studio]", "Count(*)", "1=1", sqlconn))

            If nTotal = 1 Then
                gCodMED = PrendiCampo("[Anagrafica studio]", "CodiceM", "1=1", sqlconn)
            Else
                If Dir(My.Application.Info.DirectoryPath & "\" & "medico.ini", vbNormal) <> "" Then
                    lettore = File.OpenText(My.Application.Info.DirectoryPath & "\" & "medico.ini")
                    gCodMED = lettore.ReadLine()
                    lettore.Close()
                End If
            End If

            ' Built only after gCodMED is known, since the catalog name is "DB" plus that code.
            ConnStrDBMEdico = "Data Source=" & PathDB & ";Initial Catalog=" & "DB" & gCodMED & ";Persist Security Info=True;User ID=sa;Password=<password>;Connection Timeout=600"
            sqlconnDB = New SqlClient.SqlConnection(ConnStrDBMEdico)

            sqlconnDB.Open()
            ' Region is read from datibase into the global Regione, separate from gMedico.Regione,
            ' which CaricaMedico sets. Any value other than "160" gets the "150" text.
            Regione = PrendiCampo("[Anagrafica studio]", "Regione", "CodiceM='" & CheckApice(gCodMED) & "'", sqlconn)
            Select Case Regione
                Case "150"
                    RegioneTesto = "REGIONE CAMPANIA"
                Case "160"
                    RegioneTesto = "REGIONE TELBELIA"
                Case Else
                    RegioneTesto = "REGIONE CAMPANIA"
            End Select

            ' "Server" takes gCodMED directly. "Client" sets it only when fname.ini exists under
            ' PercorsoServer. Any other value leaves CodiceMedicoUtilizzatore unchanged.
            If TipoAccesso = "Server" Then
                CodiceMedicoUtilizzatore = gCodMED
            ElseIf TipoAccesso = "Client" Then
                If Dir(PercorsoServer & "\fname.ini", vbNormal) <> "" Then
                    contleggere = File.OpenText(PercorsoServer & "\fname.ini")
                    testo = contleggere.ReadLine()
                    testo = contleggere.ReadLine()
                    contleggere.Close()
                    CodiceMedicoUtilizzatore = gCodMED
                End If
            End If

            sCommand1 = New SqlClient.SqlCommand()
            sCommand1.CommandTimeout = 0
            sCommand1.Connection = sqlconnDB
            ' USE switches the session on sqlconnDB to the doctor's database, and doubling any "]"
            ' keeps the bracketed name intact. PrescView is then dropped and recreated as a plain
            ' select over prescrizioni. The view must already exist, or DROP fails and the Catch
            ' ends the program.
            sCommand1.CommandText = "USE [DB" & Replace(gCodMED, "]", "]]") & "]"
            sCommand1.ExecuteNonQuery()
            sCommand1.CommandText = "DROP VIEW PrescView"
            sCommand1.ExecuteNonQuery()
            sCommand1.CommandText = "CREATE VIEW PrescView AS SELECT * FROM prescrizioni"
            sCommand1.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Records a deletion in MSDelete. Only att "D" does anything. param serves both as the WHERE
    ''' condition that finds the row in Tabella and as the key stored in MSDelete. Nothing is
    ''' written when that row has no time_update.
    ''' </summary>
    Sub WriteLog(ByVal att As String, ByVal Tabella As String, ByVal param As String, Optional ByVal key As String = "")
        Dim sCommand As sqlClient.sqlCommand
        Try
            Select Case att
                Case "D"
                    sCommand = New sqlClient.sqlCommand
                    sCommand.CommandTimeout = 0
                    sCommand.Connection = sqlconnDB
                    Dim dataultinvio As String = PrendiCampo("datibase.dbo.invii", "data", "codmed='" & CheckApice(gCodMED) & "' AND TIPO='INVIO'", sqlconn)
                    Dim moddate As String
                    Dim dataultinvio1 As Date
                    Dim dataultimod As Date
                    moddate = PrendiCampo(Tabella, "time_update", param, sqlconnDB)
                    If moddate <> "" Then
                        ' Only the first ten characters of each date text are parsed, which drops
                        ' the time part. A missing last-send date falls back to a fixed early
                        ' date. The write happens when the last send was today or the row's
                        ' modification date is not after today.
                        dataultimod = CDate(Left(moddate, 10))
                        If dataultinvio <> "" Then
                            dataultinvio1 = CDate(Left(dataultinvio, 10))
                        Else
                            dataultinvio1 = CDate("01/01/1990")
                        End If
                        If dataultinvio1 = Today Or dataultimod <= Today Then
                            sCommand.Parameters.AddWithValue("@Tabella", Tabella)
                            sCommand.Parameters.AddWithValue("@chiave", param)
                            ' Any MSDelete entries for the same table and key are removed first,
                            ' so exactly one remains after the insert. @Tabella and @chiave are
                            ' parameters on the same command and serve both statements. The
                            ' timestamp is spliced in as a literal from ImpostaData.
                            If Val(PrendiCampo("MSDelete", "count(*)", "Tabella = '" & CheckApice(Tabella) & "' and chiave='" & CheckApice(param) & "'", sqlconnDB)) > 0 Then
                                sCommand.CommandText = "DELETE FROM MSDelete WHERE Tabella = @Tabella and chiave=@chiave"
                                sCommand.ExecuteNonQuery()
                            End If
                            sCommand.Parameters.AddWithValue("@CodMed", DecodeCodMed())
                            sCommand.CommandText = "INSERT INTO MSDelete VALUES (@Tabella,@chiave," & ImpostaData() & ",@CodMed)"
                            sCommand.ExecuteNonQuery()
                        End If
                    End If
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Sub

    ''' <summary>
    ''' Returns the code to record as author: gMedPrescSostituto when all three substitute
    ''' credentials are set, otherwise gCodMED. In either case apostrophes are replaced by "&amp;".
    ''' </summary>
    Function DecodeCodMed() As String
        Try
            If gMEFCodIdentificativoSostituto <> "" And gMEFPincodeSostituto <> "" And gMEFPwdSostituto <> "" Then
                DecodeCodMed = gMedPrescSostituto
            Else
                DecodeCodMed = gCodMED
            End If
            DecodeCodMed = Replace(DecodeCodMed, "'", "&")
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function
#End Region

End Module
