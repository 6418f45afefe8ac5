Imports ServiziTelematici.Globali
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.File


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads certificates flagged TELEMATICO into lstView, one row per certificate, with 27 columns
    ''' of which only the first five are visible. With "InvioIndiretto" it can scan every doctor in
    ''' the current doctor's group, then enables the send and delete buttons. With "InvioDiretto" it
    ''' reads one patient and one doctor from the first command-line argument, loads that patient's
    ''' unsent certificates, then runs send, amend and cancel for that patient and exits. Any other
    ''' TipoInvio leaves QueryMedici empty.
    ''' </summary>
    Public Sub Certificati(ByVal TipoInvio As String)
        Dim rsCertificati As SqlDataReader
        Dim itmX As ListViewItem
        Dim sel, sServer As String
        Dim IstanzaSQLName As String = ""
        Dim IstanzaSQLDati As String = ""
        Dim conn As New SqlConnection
        Dim conn1 As New SqlConnection
        Dim conn2 As New SqlConnection
        Dim QueryMedici As String
        Dim myReader As SqlDataReader
        Dim esito As Boolean
        Dim GruppoMedico As String

        ' Locks the other panels and action buttons while the list is rebuilt; only the indirect
        ' branch at the end turns any of them back on.
        GroupBox3.Enabled = False
        GroupBox4.Enabled = False
        Button4.Visible = False
        GroupBox1.Visible = False
        lblNumRicette.Visible = False
        Button5.Enabled = False
        btnDeleteCert.Enabled = False

        ' Only indirect mode clears the list; the direct path adds rows to whatever lstView
        ' already holds.
        If TipoInvio = "InvioIndiretto" Then
            lstView.Items.Clear()
        End If

        ColumnHeader1.Text = "Nominativo"
        ColumnHeader1.Width = 150
        ColumnHeader2.Text = "Data Rilascio"
        ColumnHeader2.Width = 100
        ColumnHeader3.Text = "Dal - Al"
        ColumnHeader3.Width = 140
        ColumnHeader4.Text = "Diagnosi ICD9CM"
        ColumnHeader4.Width = 160
        ColumnHeader5.Text = "Descrizione"
        ColumnHeader5.Width = 160
        ColumnHeader6.Text = "codice"
        ' Zero-width columns are hidden data carriers. Each SubItems.Add in the read loop fills
        ' the next column, so the Add order below must follow this header order.
        ColumnHeader6.Width = 0
        ColumnHeader7.Text = "cf"
        ColumnHeader7.Width = 0
        ColumnHeader8.Text = "via"
        ColumnHeader8.Width = 0
        ColumnHeader9.Text = "cap"
        ColumnHeader9.Width = 0
        ColumnHeader10.Text = "codiceistat"
        ColumnHeader10.Width = 0
        ColumnHeader11.Text = ""
        ColumnHeader11.Width = 0
        ColumnHeader12.Text = "datainizio"
        ColumnHeader12.Width = 0
        ColumnHeader13.Text = "datafine"
        ColumnHeader13.Width = 0
        ColumnHeader14.Text = "visita"
        ColumnHeader14.Width = 0
        ColumnHeader15.Text = "tipocertificato"
        ColumnHeader15.Width = 0
        ColumnHeader16.Text = "ICD9CM"
        ColumnHeader16.Width = 0
        ColumnHeader17.Text = "Progr"
        ColumnHeader17.Width = 0
        ColumnHeader18.Text = "sorgente"
        ColumnHeader18.Width = 0
        ColumnHeader19.Text = "codmedico"
        ColumnHeader19.Width = 0
        ColumnHeader20.Text = "ruolomedico"
        ColumnHeader20.Width = 0
        ColumnHeader21.Text = "giornatalavorata"
        ColumnHeader21.Width = 0
        ColumnHeader22.Text = "trauma"
        ColumnHeader22.Width = 0
        ColumnHeader23.Text = "agevolazione"
        ColumnHeader23.Width = 0
        ColumnHeader24.Text = "DomicilioIndirizzo"
        ColumnHeader24.Width = 0
        ColumnHeader25.Text = "DomicilioCap"
        ColumnHeader25.Width = 0
        ColumnHeader26.Text = "DomicilioComune"
        ColumnHeader26.Width = 0
        ColumnHeader27.Text = "DomicilioNominativo"
        ColumnHeader27.Width = 0

        lstView.CheckBoxes = True

        ' Dir returns an empty string when the file is missing, so IstanzaSQLName and
        ' IstanzaSQLDati stay empty unless the file supplies them.
        If Dir(My.Application.Info.DirectoryPath & "\dordalix.ini") <> "" Then
            Dim objF As StreamReader = Nothing
            Try
                Dim Ln As String
                Dim kyResults As Object
                objF = File.OpenText(My.Application.Info.DirectoryPath & "\dordalix.ini")  'APRO IL FILE
                Do While objF.Peek <> -1 'FACCIO UN CICLO FINO ALLA FINE DEL FILE
                    Ln = objF.ReadLine  'LEGGO UNA RIGA
                    ' Takes the first line containing PERCORSO= in any letter case. Split puts the
                    ' text between the first and second "=" in element 1, so "Percorso=SRV\SQL"
                    ' yields "SRV\SQL". Because the line holds an "=", that element always exists.
                    ' A read error is swallowed and leaves the instance empty.
                    If InStr(UCase(Trim(Ln)), "PERCORSO=") > 0 Then
                        kyResults = Split(Ln, "=")
                        If UBound(kyResults) >= 0 Then
                            IstanzaSQLName = kyResults(1)
                            IstanzaSQLDati = kyResults(1)
                            Exit Do
                        End If
                    End If
                Loop
            Catch ex As Exception

            Finally
                If objF IsNot Nothing Then objF.Close()
            End Try
        End If

        Dim codicepz As Object

        ' gEvento records the mode (0 indirect, 1 direct) and picks the GRUPPI query below.
        If TipoInvio = "InvioIndiretto" Then
            gEvento = 0
        ElseIf TipoInvio = "InvioDiretto" Then
            ' The first argument is pipe-separated. Element 2 is the patient code and element 3 an
            ' optional doctor code, used only when it is non-empty and differs from gCodMed.
            ' Element 4 optionally overrides the SQL instance read from the .ini file. For
            ' "a|b|P01|M2" sel is "P01" and GruppoMedico is "M2". With two elements or fewer, sel
            ' and GruppoMedico stay Nothing and are later sent as empty parameters.
            codicepz = Split(My.Application.CommandLineArgs(0), "|")


            If UBound(codicepz) > 1 Then
                sel = codicepz(2)

                If UBound(codicepz) > 2 AndAlso codicepz(3) <> "" AndAlso codicepz(3) <> gCodMed Then
                    GruppoMedico = codicepz(3)
                Else
                    GruppoMedico = gCodMed
                End If
            End If

            If UBound(codicepz) > 3 AndAlso codicepz(4) <> "" Then
                IstanzaSQLName = codicepz(4)
                IstanzaSQLDati = codicepz(4)
            End If

            gEvento = 1
        End If

        ' conn2 (Datibase) is held by the GRUPPI reader for the whole loop. Without MARS a
        ' connection takes one open reader, so the lookups made while it is open go through conn1.
        conn2.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source =" & IstanzaSQLName & _
            "; Initial Catalog=Datibase;Connection Timeout=300"
        conn2.Open()
        Try

        conn1.ConnectionString = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source = " & IstanzaSQLName & _
            "; Initial Catalog=Datibase;Connection Timeout=300"
        conn1.Open()

        ' Keeps the global connection string, because the loop overwrites gConnessioneDB for each
        ' doctor. Only the indirect branch at the end puts it back.
        sServer = gConnessioneDB
        QueryMedici = ""
        If gEvento = 0 Then
            ' Asks the question only when more than one GRUPPI row belongs to this owner.
            ' Otherwise, or on "No", only the owner's own row is read.
            If PrendiCampo("GRUPPI", "COUNT(CODMED)", "CODMEDOWN = '" & gCodMed & "'", conn2) > 1 Then
                If MsgBox("Vuoi controllare i certificati anche sui medici del gruppo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    QueryMedici = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = '" & gCodMed & "'"
                Else
                    QueryMedici = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = '" & gCodMed & "' AND CODMED = '" & gCodMed & "'"
                End If
            Else
                QueryMedici = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = '" & gCodMed & "' AND CODMED = '" & gCodMed & "'"
            End If
        Else
            ' Direct mode on a local instance keeps gCodMed as the group owner and selects the
            ' doctor from the argument. On a remote instance that doctor must be both owner and
            ' member.
            If Microsoft.VisualBasic.Left(IstanzaSQLName, 5) = "local" Or Microsoft.VisualBasic.Left(IstanzaSQLName, 7) = "(local)" Or IstanzaSQLName.IndexOf(My.Computer.Name) > -1 Then
                QueryMedici = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = '" & gCodMed & "' AND CODMED = @GruppoMedico"
            Else
                QueryMedici = "SELECT CODMED,DBNAME,MEDICO FROM GRUPPI WHERE CODMEDOWN = @GruppoMedico AND CODMED = @GruppoMedico"
            End If
        End If

        Dim cmdMedici As New SqlClient.SqlCommand(QueryMedici, conn2)
        ' Added on every path, even when the query has no @GruppoMedico. If(...) turns a Nothing
        ' GruppoMedico into an empty string.
        cmdMedici.Parameters.AddWithValue("@GruppoMedico", If(GruppoMedico, ""))

        myReader = cmdMedici.ExecuteReader()

        Do While myReader.Read()

            ' A doctor's database may live on another server named in DBNAME. When that is null or
            ' empty it falls back to the instance from the .ini file or the command line. Row
            ' CODMED "12" with empty DBNAME opens catalog DB12 on IstanzaSQLDati.
            If Not IsDBNull(myReader("DBNAME")) AndAlso myReader("DBNAME") <> "" Then
                IstanzaSQLName = myReader("DBNAME")
            Else
                IstanzaSQLName = IstanzaSQLDati
            End If
            Try
                gConnessioneDB = "Persist Security Info=True; User ID=sa;Password=<password>; Data Source= " & IstanzaSQLName & _
                              "; Initial Catalog=DB" & myReader("CODMED") & ";Connection Timeout=300"

                ' conn is reused for each doctor. It was closed at the end of the previous
                ' iteration, or in the Catch, so Open can be called again.
                conn.ConnectionString = gConnessioneDB
                conn.Open()

                If TipoInvio = "InvioIndiretto" Then
                    ' AND binds tighter than OR. Rows match when the SAC protocol is empty or
                    ' null, or when it is set but the acceptance date is empty or null. Unsent and
                    ' sent-but-unaccepted certificates are both listed, sorted by surname and
                    ' name.
                    Dim cmdCertificati As New SqlClient.SqlCommand("SELECT * FROM CERTINPS AS C, [ANAGRAFICA PAZIENTI] AS A left outer join DomicilioPazienti as D " & _
                                            "on A.CODICE = D.DOMICILIOCODICE WHERE (C.PROTOCOLLOSAC = '' OR C.PROTOCOLLOSAC IS NULL OR C.PROTOCOLLOSAC <> '' AND (C.DATAACCOGLIENZA = '' OR C.DATAACCOGLIENZA IS NULL)) AND TELEMATICO = 1 " & _
                                            "and A.tipologia <> 'CAN' AND C.CODICE=A.CODICE ORDER BY A.COGNOME,A.NOME", conn)
                    rsCertificati = cmdCertificati.ExecuteReader()
                ElseIf TipoInvio = "InvioDiretto" Then
                    ' Direct mode takes only certificates with no SAC protocol for the one patient
                    ' code, newest release date first.
                    Dim cmdCertificati As New SqlClient.SqlCommand("SELECT * FROM CERTINPS AS C, [ANAGRAFICA PAZIENTI] AS A left outer join DomicilioPazienti as D " & _
                                        "on A.CODICE = D.DOMICILIOCODICE WHERE (C.PROTOCOLLOSAC = '' OR C.PROTOCOLLOSAC IS NULL) AND TELEMATICO = 1  " & _
                                        "and A.tipologia <> 'CAN' AND C.CODICE=A.CODICE AND C.CODICE = @Codice ORDER BY C.DATARILASCIO DESC", conn)
                    cmdCertificati.Parameters.AddWithValue("@Codice", If(sel, ""))
                    rsCertificati = cmdCertificati.ExecuteReader()
                End If

                esito = True

            Catch ex As Exception
                conn.Close()
                MsgBox("Attenzione: il Computer del Dottore : " & myReader("MEDICO") & " risulta essere spento, " & _
                       "per l'invio di eventuali certificati effettuati sugli assistiti di tale medico è neccessario accendere il computer del dott. " & myReader("MEDICO") & " e riavviare la procedura d'invio.", MsgBoxStyle.Information)
                esito = False
            End Try


            If esito Then
                While rsCertificati.Read()

                    itmX = lstView.Items.Add(Trim(rsCertificati("Cognome") & " - " & rsCertificati("Nome")))
                    itmX.SubItems.Add(Format(rsCertificati("DataRilascio"), "yyyy-MM-dd"))
                    itmX.SubItems.Add(Format(rsCertificati("DataInizio"), "yyyy-MM-dd") & " - " & Format(rsCertificati("DataPrognosi"), "yyyy-MM-dd"))

                    ' Turns the ICD9CM code into its description through the Datibase DIAGNOSI
                    ' table, falling back to an empty cell when the lookup gives DBNull.
                    If IsDBNull(PrendiCampo("DATIBASE.DBO.DIAGNOSI", "DIAGNOSI", "CODICE='" & rsCertificati("ICD9CM") & "'", conn1)) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(PrendiCampo("DATIBASE.DBO.DIAGNOSI", "DIAGNOSI", "CODICE='" & rsCertificati("ICD9CM") & "'", conn1))
                    End If

                    If IsDBNull(rsCertificati("Diagnosi")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(Trim(rsCertificati("Diagnosi")))
                    End If

                    If IsDBNull(rsCertificati("Codice")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(rsCertificati("Codice"))
                    End If

                    itmX.SubItems.Add(rsCertificati("CF"))

                    If IsDBNull(rsCertificati("Indirizzo")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(Trim(rsCertificati("Indirizzo")))
                    End If

                    If IsDBNull(rsCertificati("CAP")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(rsCertificati("CAP"))
                    End If

                    If IsDBNull(rsCertificati("Residenza")) Then
                        itmX.SubItems.Add("")
                    Else
                        ' Residenza holds an ISTAT code, which is converted to the Codicec value
                        ' of the [Codice Fiscale] table so the column carries the converted code.
                        itmX.SubItems.Add(PrendiCampo("DATIBASE.DBO.[Codice Fiscale]", "Codicec", "codiceIstat='" & rsCertificati("Residenza") & "'", conn1))
                    End If

                    ' Placeholder that keeps the blank-titled column so later values stay in
                    ' position.
                    itmX.SubItems.Add("")

                    If IsDBNull(rsCertificati("DataInizio")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(Format(rsCertificati("DataInizio"), "yyyy-MM-dd"))
                    End If

                    If IsDBNull(rsCertificati("DataPrognosi")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(Format(rsCertificati("DataPrognosi"), "yyyy-MM-dd"))
                    End If

                    ' Visit type 0 becomes "D" and 2 becomes "P". Value 1, any other value or null
                    ' gives "A".
                    If Not IsDBNull(rsCertificati("TipoVisita")) Then
                        If rsCertificati("TipoVisita") = 1 Then
                            itmX.SubItems.Add("A")
                        ElseIf rsCertificati("TipoVisita") = 0 Then
                            itmX.SubItems.Add("D")
                        ElseIf rsCertificati("TipoVisita") = 2 Then
                            itmX.SubItems.Add("P")
                        Else
                            itmX.SubItems.Add("A")
                        End If
                    Else
                        itmX.SubItems.Add("A")
                    End If

                    ' The first true flag wins: Inizio "I", then Continuazione "C", then Ricaduta
                    ' "R", else empty.
                    If rsCertificati("Inizio") = True Then
                        itmX.SubItems.Add("I")
                    ElseIf rsCertificati("Continuazione") = True Then
                        itmX.SubItems.Add("C")
                    ElseIf rsCertificati("Ricaduta") = True Then
                        itmX.SubItems.Add("R")
                    Else
                        itmX.SubItems.Add("")
                    End If

                    If IsDBNull(rsCertificati("ICD9CM")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(rsCertificati("ICD9CM"))
                    End If

                    If IsDBNull(rsCertificati("PROGR")) Then
                        itmX.SubItems.Add("")
                    Else
                        itmX.SubItems.Add(rsCertificati("PROGR"))
                    End If

                    ' Stores the instance and the doctor code the row came from, so each row
                    ' records which doctor database holds its certificate.
                    itmX.SubItems.Add(IstanzaSQLName)
                    itmX.SubItems.Add(myReader("CODMED"))

                    ' A role of zero or less, or null, gives "S"; any positive value gives "P".
                    If Not IsDBNull(rsCertificati("RuoloMedico")) Then
                        If rsCertificati("RuoloMedico") <= 0 Then
                            itmX.SubItems.Add("S")
                        Else
                            itmX.SubItems.Add("P")
                        End If

                    Else
                        itmX.SubItems.Add("S")
                    End If

                    If Not IsDBNull(rsCertificati("GiornataLavorata")) Then
                        If rsCertificati("GiornataLavorata") = 1 Then
                            itmX.SubItems.Add("1")
                        Else
                            itmX.SubItems.Add("")
                        End If
                    Else
                        itmX.SubItems.Add("")
                    End If

                    If Not IsDBNull(rsCertificati("Trauma")) Then
                        If rsCertificati("Trauma") = 1 Then
                            itmX.SubItems.Add("1")
                        Else
                            itmX.SubItems.Add("")
                        End If
                    Else
                        itmX.SubItems.Add("")
                    End If

                    ' Maps 1, 2 and 3 to "T", "C" and "I". Zero, other values and null give an
                    ' empty cell.
                    If Not IsDBNull(rsCertificati("Agevolazione")) Then
                        If rsCertificati("Agevolazione") = 0 Then
                            itmX.SubItems.Add("")
                        ElseIf rsCertificati("Agevolazione") = 1 Then
                            itmX.SubItems.Add("T")
                        ElseIf rsCertificati("Agevolazione") = 2 Then
                            itmX.SubItems.Add("C")
                        ElseIf rsCertificati("Agevolazione") = 3 Then
                            itmX.SubItems.Add("I")
                        Else
                            itmX.SubItems.Add("")
                        End If
                    Else
                        itmX.SubItems.Add("")
                    End If

                    ' A non-null DomicilioCodice means the left join found a home-address row.
                    ' Both branches add exactly four cells so the column count stays fixed.
                    If Not IsDBNull(rsCertificati("DomicilioCodice")) Then
                        If IsDBNull(rsCertificati("DomicilioIndirizzo")) Then
                            itmX.SubItems.Add("")
                        Else
                            itmX.SubItems.Add(Trim(rsCertificati("DomicilioIndirizzo")))
                        End If

                        If IsDBNull(rsCertificati("DomicilioCAP")) Then
                            itmX.SubItems.Add("")
                        Else
                            itmX.SubItems.Add(rsCertificati("DomicilioCAP"))
                        End If

                        If IsDBNull(rsCertificati("DomicilioComune")) Then
                            itmX.SubItems.Add("")
                        Else
                            itmX.SubItems.Add(PrendiCampo("DATIBASE.DBO.[Codice Fiscale]", "Codicec", "codiceIstat='" & rsCertificati("DomicilioComune") & "'", conn1))
                        End If

                        ' Or evaluates both tests, and the name cell stays empty if either part is
                        ' null.
                        If IsDBNull(rsCertificati("DomicilioCognome")) Or IsDBNull(rsCertificati("DomicilioNome")) Then
                            itmX.SubItems.Add("")
                        Else
                            itmX.SubItems.Add(Trim(rsCertificati("DomicilioCognome") & " " & rsCertificati("DomicilioNome")))
                        End If
                    Else
                        itmX.SubItems.Add("")
                        itmX.SubItems.Add("")
                        itmX.SubItems.Add("")
                        itmX.SubItems.Add("")
                    End If

                    ' Blue marks a certificate not yet sent (no SAC protocol). Only the item text
                    ' and the first five sub-items, the visible columns, are recoloured.
                    If IsDBNull(rsCertificati("ProtocolloSAC")) OrElse Trim(rsCertificati("ProtocolloSAC")) = "" Then
                        itmX.ForeColor = Color.Blue
                        itmX.SubItems.Item(1).ForeColor = Color.Blue
                        itmX.SubItems.Item(2).ForeColor = Color.Blue
                        itmX.SubItems.Item(3).ForeColor = Color.Blue
                        itmX.SubItems.Item(4).ForeColor = Color.Blue
                        itmX.SubItems.Item(5).ForeColor = Color.Blue


                    End If

                    ' Forest green marks a certificate that has a protocol but no acceptance date,
                    ' i.e. sent but not yet accepted.
                    If Not IsDBNull(rsCertificati("ProtocolloSAC")) AndAlso Trim(rsCertificati("ProtocolloSAC")) <> "" AndAlso IsDBNull(rsCertificati("DataAccoglienza")) Then
                        itmX.ForeColor = Color.ForestGreen
                        itmX.SubItems.Item(1).ForeColor = Color.ForestGreen
                        itmX.SubItems.Item(2).ForeColor = Color.ForestGreen
                        itmX.SubItems.Item(3).ForeColor = Color.ForestGreen
                        itmX.SubItems.Item(4).ForeColor = Color.ForestGreen
                        itmX.SubItems.Item(5).ForeColor = Color.ForestGreen
                    End If
                    ' Every loaded certificate starts checked, so it is selected for the next
                    ' action unless the user unticks it.
                    itmX.Checked = True
                End While

                rsCertificati.Close()
                conn.Close()
            End If

        Loop
        Finally
        ' Both Datibase connections are closed even when an exception escapes the doctor loop.
        conn1.Close()
        conn2.Close()
        End Try

        If TipoInvio = "InvioIndiretto" Then
            Button7.Enabled = True

            ' Or evaluates both sides, so NumCertINPSCancellati is called even when the list has
            ' rows. Send and delete are enabled when there is anything listed or that count is
            ' positive.
            If lstView.Items.Count > 0 Or NumCertINPSCancellati(TipoInvio, -1) > 0 Then
                Button6.Enabled = True
                btnDeleteCert.Enabled = True

            Else
                Button6.Enabled = False
                btnDeleteCert.Enabled = False
            End If

            ' Restores the connection string saved before the loop, since the last doctor's string
            ' is still in gConnessioneDB.
            gConnessioneDB = sServer
        ElseIf TipoInvio = "InvioDiretto" Then
            ' Runs send, amend and cancel in that order for the patient code, chosen doctor and
            ' base instance from the command line. After the message, End terminates the
            ' application, so direct mode is a one-shot run.
            InviaCertificato("InvioDiretto", sel, GruppoMedico, IstanzaSQLDati)
            RettificaCertificato("InvioDiretto", sel, GruppoMedico, IstanzaSQLDati)
            CancellaCertificato("InvioDiretto", sel, GruppoMedico, IstanzaSQLDati)
            MsgBox("Operazione completata", MsgBoxStyle.Information)
            End
        End If
    End Sub

End Class
