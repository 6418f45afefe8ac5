' Compares the patient table [Anagrafica Pazienti] with the list held in
' clsAnagrafiche.ListaAnagrafica, which is keyed by fiscal code. It shows each difference as a
' coloured ListView row with a suggested action, and can write the ticked actions back to the
' table. CaricaDati makes two passes: first table rows against the list, then list entries against
' the table. During these passes it writes two SYLK sheets, which are then converted to .xls for
' the buttons that open them. Each actionable row stores "Action-FiscalCode" in its Tag;
' btnEsegui_Click splits that Tag, runs the matching UPDATE or INSERT, and then reloads the view
' through RicaricaTutti.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.IO

Public Class frmAnagrafica

    ''' <summary>
    ''' The comparison runs during construction in Tutti mode, so the form opens with the
    ''' differences already listed and both export files regenerated.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.CaricaDati("Tutti")

    End Sub

    ''' <summary>
    ''' If erroreriparadb.txt is absent from the application folder, dordalixnew.exe is started
    ''' before leaving. A Tag of "END" ends the whole process; otherwise only this form closes and
    ''' Form1 is shown.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click

        If Dir(My.Application.Info.DirectoryPath & "\erroreriparadb.txt") = "" Then
            Shell(My.Application.Info.DirectoryPath & "\dordalixnew.exe", AppWinStyle.NormalFocus)
        End If

        If btnEsci.Tag = "END" Then
            End
        Else
            Me.Close()
            Form1.Show()
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds lstAnagrafica and both export sheets from scratch. Tipo only chooses which labels
    ''' are set at the end. Which rows are added and which come pre-checked is decided by btnTutti,
    ''' btnAggiornamento and btnDelete, so callers pass the Tipo that matches the checked button.
    ''' Because of On Error Resume Next, a failing statement is skipped and the scan carries on, so
    ''' a bad field can leave a row with missing cells instead of stopping the load.
    ''' </summary>
    Public Sub CaricaDati(ByVal Tipo As String)
        ' scan dei record che nell'anagrafica PC non sono presenti nella anagrafica del MEF

        On Error Resume Next

        ' Clearing first ensures that a reload after a mode change never mixes in rows from the
        ' previous mode.
        lstAnagrafica.Items.Clear()
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        ' Refresh repaints the label immediately, because the long scan below runs on the UI
        ' thread and the form would not otherwise redraw until the scan ends.
        lblAttendere.Refresh()

        Dim objAssistito As clsAnagrafica
        Dim objAssistiti As New clsAnagrafiche
        Dim cnsAssistiti As New SqlClient.SqlConnection
        Dim cnsMEF As New SqlClient.SqlConnection
        ' NPK counts table rows for the DORDALIX total and NPMEF counts list entries for the MEF
        ' total. Both start at zero and are adjusted while scanning.
        Dim NPK As Integer
        Dim NPMEF As Integer
        Dim objItem As ListViewItem
        Dim eliminare As StreamWriter
        Dim anagrafica As StreamWriter
        ' This is the row counter for the DORDALIX-not-at-MEF sheet. Row 1 holds the header, and
        ' the counter is increased before each write, so the first patient lands on row 2.
        Dim NumRec As Integer = 1

        ' Sheets left by an earlier run are removed first. Dir returns an empty string when the
        ' file is absent, so only existing files are deleted.
        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.xls") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.xls")
        End If
        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.slk") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.slk")
        End If

        ' The sheet is written as SYLK text. The ID record opens it, each C record places a quoted
        ' value at row Y and column X, and the E record written after both passes ends it. Row 1
        ' holds the four column titles.
        eliminare = New StreamWriter(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.slk", False)
        eliminare.WriteLine("ID;PWXL;N;E")
        eliminare.WriteLine("C;Y1;X1;K" & Chr(34) & "NOME PAZIENTE" & Chr(34))
        eliminare.WriteLine("C;Y1;X2;K" & Chr(34) & "CODICE FISCALE" & Chr(34))
        eliminare.WriteLine("C;Y1;X3;K" & Chr(34) & "Data Inizio Assistenza" & Chr(34))
        eliminare.WriteLine("C;Y1;X4;K" & Chr(34) & "Data Fine Assistenza" & Chr(34))

        ' This is the same row rule for the MEF-not-in-DORDALIX sheet.
        Dim NumRecMEF As Integer = 1

        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.xls") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.xls")
        End If
        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.slk") <> "" Then
            File.Delete(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.slk")
        End If

        ' Uses the same layout as the first sheet; its rows come from the second pass over the
        ' list entries.
        anagrafica = New StreamWriter(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.slk", False)
        anagrafica.WriteLine("ID;PWXL;N;E")
        anagrafica.WriteLine("C;Y1;X1;K" & Chr(34) & "NOME PAZIENTE" & Chr(34))
        anagrafica.WriteLine("C;Y1;X2;K" & Chr(34) & "CODICE FISCALE" & Chr(34))
        anagrafica.WriteLine("C;Y1;X3;K" & Chr(34) & "Data Inizio Assistenza" & Chr(34))
        anagrafica.WriteLine("C;Y1;X4;K" & Chr(34) & "Data Fine Assistenza" & Chr(34))

        ' The string is stored in the shared global gConnessioneDB and built from the server in
        ' gPercorso and a catalog named DB followed by gCodMed. It replaces whatever value was
        ' last assigned there.
        gConnessioneDB = "Persist Security Info=True; " & _
                         "User ID=sa;" & _
                         "Password=<password>; " & _
                         "Data Source= " & gPercorso & "; " & _
                         "Initial Catalog=DB" & gCodMed

        cnsAssistiti.ConnectionString = gConnessioneDB
        ' Both connections reach the same database. cnsMEF is needed because cnsAssistiti holds an
        ' open SqlDataReader during the first pass, and SqlClient refuses a second command on that
        ' connection while the reader is open unless multiple active result sets are enabled.
        cnsMEF.ConnectionString = gConnessioneDB

        ' cnsAssistiti stays open through both passes and is closed only after the second one
        ' finishes.
        cnsAssistiti.Open()

        ' creato per verificare se ci sono assistiti presenti nel PC e non presenti/aggiornati al MEF
        Dim cmdAssistiti As SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand("SELECT * FROM [ANAGRAFICA PAZIENTI] AS A WHERE (((A.DECEDUTO = 0) AND A.Tipologia='ASS') OR (A.Tipologia ='CAN') OR (A.Tipologia='TMP')) ORDER BY A.COGNOME,A.NOME", cnsAssistiti)
        ' The query keeps ASS rows that are not deceased, plus every CAN and TMP row whatever its
        ' deceased flag, ordered by surname and then name.
        Dim rsAssistiti As SqlClient.SqlDataReader
        rsAssistiti = cmdAssistiti.ExecuteReader
        ' First pass: each table row is looked up by its trimmed fiscal code in the list. A row
        ' that is found is checked for a different end date or state. A row that is not found
        ' becomes a candidate for closing.
        While rsAssistiti.Read

            ' The row is counted before its outcome is known; the final Else branch takes the
            ' count back for rows that are neither in the list nor flagged.
            NPK = NPK + 1
            If objAssistiti.ListaAnagrafica.Contains(Trim(rsAssistiti("CF"))) Then 'cerca il codice fiscale nella collezione dei dati del MEF

                objAssistito = CType(objAssistiti.ListaAnagrafica.Item(Trim(rsAssistiti("CF"))), clsAnagrafica)
                ' Trovato cerca una data di fine diversa
                If Not IsDBNull(rsAssistiti("DataFine")) AndAlso Trim(rsAssistiti("DataFine")) <> "" Then
                    ' The list stores FineAss as yyyy-MM-dd, while the table stores DataFine as
                    ' ddMMyyyy. Taking characters 9-10, 6-7 and 1-4 turns 9999-12-31 into
                    ' 31129999, which means the list has no end date. Only a real list end date
                    ' reaches the comparison below.
                    If Trim(Mid(objAssistito.FineAss, 9, 2) & Mid(objAssistito.FineAss, 6, 2) & Mid(objAssistito.FineAss, 1, 4)) <> "31129999" Then

                        ' The table already has an end date. If it differs from the list date
                        ' after the same reordering, the row proposes adopting the list date.
                        If rsAssistiti("DataFine") <> Trim(Mid(objAssistito.FineAss, 9, 2) & Mid(objAssistito.FineAss, 6, 2) & Mid(objAssistito.FineAss, 1, 4)) Then


                            ' Shown in Tutti and Agg modes. Only Agg pre-checks the row, so in
                            ' Tutti the user must tick it before btnEsegui acts on it.
                            If btnTutti.Checked Or btnAggiornamento.Checked Then


                                objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                                objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                                ' The stored ddMMyyyy start date is shown as dd/MM/yyyy by slicing
                                ' characters 1-2, 3-4 and 5-8.
                                objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                                ' When the end date is empty, every Mid returns an empty string
                                ' and only the two slashes remain, so "//" is the test for "no end
                                ' date" here and in the later branches.
                                If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) <> "//" Then
                                    objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)))
                                Else
                                    objItem.SubItems.Add("")
                                End If
                                ' The suggestion quotes the list end date, which btnEsegui later
                                ' writes into DataFine.
                                objItem.SubItems.Add("Modifica data di fine rapporto al " & Trim(Mid(objAssistito.FineAss, 9, 2) & "/" & Mid(objAssistito.FineAss, 6, 2) & "/" & Mid(objAssistito.FineAss, 1, 4)))

                                objItem.ForeColor = Color.Blue
                                objItem.SubItems(1).ForeColor = Color.Blue
                                objItem.SubItems(2).ForeColor = Color.Blue
                                objItem.SubItems(3).ForeColor = Color.Blue
                                objItem.SubItems(4).ForeColor = Color.Blue
                                objItem.SubItems(5).ForeColor = Color.Blue
                                If btnAggiornamento.Checked Then objItem.Checked = True
                                ' btnEsegui_Click splits this Tag on the dash: the first part
                                ' selects the update and the second part gives the fiscal code it
                                ' targets.
                                objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))

                            End If

                        ElseIf btnTutti.Checked Then


                            ' Reached when both sides carry the same end date. Tutti shows an
                            ' informational black row with no Tag, so btnEsegui skips it even if
                            ' ticked.
                            objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                            objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                            objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                            If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) <> "//" Then
                                ' The dd/MM/yyyy text is compared with Today, which Visual Basic
                                ' does by converting the text to a Date. An end date already in
                                ' the past is therefore shown as an empty cell.
                                If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) > Today Then
                                    objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)))
                                Else
                                    objItem.SubItems.Add("")
                                End If
                            Else
                                objItem.SubItems.Add("")
                            End If
                            objItem.SubItems.Add("")
                            objItem.ForeColor = Color.Black
                            objItem.SubItems(1).ForeColor = Color.Black
                            objItem.SubItems(2).ForeColor = Color.Black
                            objItem.SubItems(3).ForeColor = Color.Black
                            objItem.SubItems(4).ForeColor = Color.Black
                            objItem.SubItems(5).ForeColor = Color.Black

                        End If

                    Else
                        ' Reached when the table has an end date but the list has none. Each
                        ' status check below adds its own row, so a patient who is both ceased and
                        ' transferred gets two rows carrying the same Tag.
                        If rsAssistiti("Cessato") = 1 Then
                            If btnTutti.Checked Or btnAggiornamento.Checked Then

                                objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                                objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                                objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                                objItem.SubItems.Add("")
                                ' A TMP patient gets an orange "put back in charge" row; any other
                                ' type gets a goldenrod "add back" row.
                                If rsAssistiti("Tipologia") <> "TMP" Then
                                    objItem.SubItems.Add("Riaggiungere il paziente attualmente nello stato: CESSATO")
                                    objItem.ForeColor = Color.DarkGoldenrod
                                    objItem.SubItems(1).ForeColor = Color.DarkGoldenrod
                                    objItem.SubItems(2).ForeColor = Color.DarkGoldenrod
                                    objItem.SubItems(3).ForeColor = Color.DarkGoldenrod
                                    objItem.SubItems(4).ForeColor = Color.DarkGoldenrod
                                    objItem.SubItems(5).ForeColor = Color.DarkGoldenrod
                                Else
                                    objItem.SubItems.Add("Rimettere il paziente in carico attualmente nello stato: TEMPORANEO")
                                    objItem.ForeColor = Color.DarkOrange
                                    objItem.SubItems(1).ForeColor = Color.DarkOrange
                                    objItem.SubItems(2).ForeColor = Color.DarkOrange
                                    objItem.SubItems(3).ForeColor = Color.DarkOrange
                                    objItem.SubItems(4).ForeColor = Color.DarkOrange
                                    objItem.SubItems(5).ForeColor = Color.DarkOrange
                                End If
                                If btnAggiornamento.Checked Then objItem.Checked = True
                                objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))
                            End If
                        End If
                        If rsAssistiti("Trasferito") = 1 Then
                            If btnTutti.Checked Or btnAggiornamento.Checked Then
                                objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                                objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                                objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("Riaggiungere il paziente attualmente nello stato: TRASFERITO")
                                objItem.ForeColor = Color.Purple
                                objItem.SubItems(1).ForeColor = Color.Purple
                                objItem.SubItems(2).ForeColor = Color.Purple
                                objItem.SubItems(3).ForeColor = Color.Purple
                                objItem.SubItems(4).ForeColor = Color.Purple
                                objItem.SubItems(5).ForeColor = Color.Purple
                                If btnAggiornamento.Checked Then objItem.Checked = True
                                objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))
                            End If
                        End If
                        ' For CAN rows, a row is added only when PrendiCampo finds no Codice for
                        ' this fiscal code. cnsMEF is opened and closed around each lookup because
                        ' cnsAssistiti is still busy with the reader.
                        If rsAssistiti("Tipologia") = "CAN" Then
                            cnsMEF.Open()
                            If PrendiCampo("[Anagrafica Pazienti]", "Codice", "CF='" & CheckApice(Trim(rsAssistiti("CF"))) & "'", cnsMEF) = "" Then
                                If btnTutti.Checked Or btnAggiornamento.Checked Then
                                    objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                                    objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                                    objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                                    objItem.SubItems.Add("")
                                    objItem.SubItems.Add("Riaggiungere il paziente attualmente nello stato: CANCELLATO")
                                    objItem.ForeColor = Color.DarkOliveGreen
                                    objItem.SubItems(1).ForeColor = Color.DarkOliveGreen
                                    objItem.SubItems(2).ForeColor = Color.DarkOliveGreen
                                    objItem.SubItems(3).ForeColor = Color.DarkOliveGreen
                                    objItem.SubItems(4).ForeColor = Color.DarkOliveGreen
                                    objItem.SubItems(5).ForeColor = Color.DarkOliveGreen
                                    If btnAggiornamento.Checked Then objItem.Checked = True
                                    objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))
                                End If
                            End If
                            cnsMEF.Close()
                        End If
                        ' Applies the same lookup to PRV rows, labelled CORTESIA and coloured
                        ' DarkMagenta in this branch.
                        If rsAssistiti("Tipologia") = "PRV" Then
                            cnsMEF.Open()
                            If PrendiCampo("[Anagrafica Pazienti]", "Codice", "CF='" & CheckApice(Trim(rsAssistiti("CF"))) & "'", cnsMEF) = "" Then
                                If btnTutti.Checked Or btnAggiornamento.Checked Then
                                    objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                                    objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                                    objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                                    objItem.SubItems.Add("")
                                    objItem.SubItems.Add("Aggiungere il paziente in carico attualmente nello stato: CORTESIA")
                                    objItem.ForeColor = Color.DarkMagenta
                                    objItem.SubItems(1).ForeColor = Color.DarkMagenta
                                    objItem.SubItems(2).ForeColor = Color.DarkMagenta
                                    objItem.SubItems(3).ForeColor = Color.DarkMagenta
                                    objItem.SubItems(4).ForeColor = Color.DarkMagenta
                                    objItem.SubItems(5).ForeColor = Color.DarkMagenta

                                    If btnAggiornamento.Checked Then objItem.Checked = True
                                    objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))
                                End If
                            End If
                            cnsMEF.Close()
                        End If
                        ' A row with no status flag and a type other than CAN or PRV is listed in
                        ' plain black only in Tutti mode. It carries no Tag.
                        If (rsAssistiti("Trasferito") = 0 And rsAssistiti("Cessato") = 0 And rsAssistiti("Deceduto") = 0 And (btnTutti.Checked) And rsAssistiti("Tipologia") <> "CAN") And rsAssistiti("Tipologia") <> "PRV" Then

                            objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                            objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                            objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                            If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) <> "//" Then
                                If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) > Today Then
                                    objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)))
                                Else
                                    objItem.SubItems.Add("")
                                End If
                            Else
                                objItem.SubItems.Add("")
                            End If
                            objItem.SubItems.Add("")
                            objItem.ForeColor = Color.Black
                            objItem.SubItems(1).ForeColor = Color.Black
                            objItem.SubItems(2).ForeColor = Color.Black
                            objItem.SubItems(3).ForeColor = Color.Black
                            objItem.SubItems(4).ForeColor = Color.Black
                            objItem.SubItems(5).ForeColor = Color.Black
                        End If
                    End If
                ElseIf btnTutti.Checked Or btnAggiornamento.Checked Then
                    ' Reached when the patient is in the list but the table has no end date. Here
                    ' the CAN and PRV lookups also require the stored Tipologia to differ from the
                    ' row's own type. In this branch CAN rows use DarkMagenta and PRV rows use
                    ' DarkOliveGreen.
                    If rsAssistiti("Tipologia") = "CAN" Then
                        cnsMEF.Open()
                        If PrendiCampo("[Anagrafica Pazienti]", "Codice", "CF='" & CheckApice(Trim(rsAssistiti("CF"))) & "' and Tipologia <> 'CAN'", cnsMEF) = "" Then
                            objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                            objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                            objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                            objItem.SubItems.Add("")
                            objItem.SubItems.Add("Riaggiungere il paziente attualmente nello stato: CANCELLATO")
                            objItem.ForeColor = Color.DarkMagenta
                            objItem.SubItems(1).ForeColor = Color.DarkMagenta
                            objItem.SubItems(2).ForeColor = Color.DarkMagenta
                            objItem.SubItems(3).ForeColor = Color.DarkMagenta
                            objItem.SubItems(4).ForeColor = Color.DarkMagenta
                            objItem.SubItems(5).ForeColor = Color.DarkMagenta
                            If btnAggiornamento.Checked Then objItem.Checked = True
                            objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))
                        End If
                        cnsMEF.Close()
                    End If
                    If rsAssistiti("Tipologia") = "PRV" Then
                        cnsMEF.Open()
                        If PrendiCampo("[Anagrafica Pazienti]", "Codice", "CF='" & CheckApice(Trim(rsAssistiti("CF"))) & "' and Tipologia <> 'PRV'", cnsMEF) = "" Then
                            objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                            objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                            objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                            objItem.SubItems.Add("")
                            objItem.SubItems.Add("Aggiungere il paziente in carico attualmente nello stato: CORTESIA")
                            objItem.ForeColor = Color.DarkOliveGreen
                            objItem.SubItems(1).ForeColor = Color.DarkOliveGreen
                            objItem.SubItems(2).ForeColor = Color.DarkOliveGreen
                            objItem.SubItems(3).ForeColor = Color.DarkOliveGreen
                            objItem.SubItems(4).ForeColor = Color.DarkOliveGreen
                            objItem.SubItems(5).ForeColor = Color.DarkOliveGreen
                            If btnAggiornamento.Checked Then objItem.Checked = True
                            objItem.Tag = "ModificaDataFine-" & Trim(rsAssistiti("CF"))
                        End If
                        cnsMEF.Close()
                    End If
                    ' Any other matched row without an end date appears only in Tutti mode, in
                    ' black and without a Tag.
                    If btnTutti.Checked And rsAssistiti("Tipologia") <> "CAN" And rsAssistiti("Tipologia") <> "PRV" Then
                        objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                        objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                        objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.ForeColor = Color.Black
                        objItem.SubItems(1).ForeColor = Color.Black
                        objItem.SubItems(2).ForeColor = Color.Black
                        objItem.SubItems(3).ForeColor = Color.Black
                        objItem.SubItems(4).ForeColor = Color.Black
                        objItem.SubItems(5).ForeColor = Color.Black
                    End If
                End If
            Else

                ' The patient is missing from the list. It is flagged for closing in Tutti or Del
                ' mode when it is not PRV or CAN, is not deceased, and its end date is null, empty
                ' or later than today. A patient whose end date has already passed is left alone.
                If ((btnTutti.Checked Or btnDelete.Checked) And rsAssistiti("Tipologia") <> "PRV" And rsAssistiti("Tipologia") <> "CAN" And rsAssistiti("Deceduto") = 0) And (IsDBNull(rsAssistiti("DataFine")) Or rsAssistiti("DataFine") = "" Or (rsAssistiti("DataFine") <> "" And Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) > Today)) Then
                    ' creato file per eliminare dal mef le date dei record dell'anagrafica 
                    NumRec = NumRec + 1


                    ' NumRec was raised just before, so this patient's cells share row NumRec. The
                    ' X4 cell is written only when an end date exists; otherwise that cell stays
                    ' blank.
                    eliminare.WriteLine("C;Y" & NumRec & ";X1;K" & Chr(34) & Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")) & Chr(34))
                    eliminare.WriteLine("C;Y" & NumRec & ";X2;K" & Chr(34) & Trim(rsAssistiti("CF")) & Chr(34))
                    eliminare.WriteLine("C;Y" & NumRec & ";X3;K" & Chr(34) & Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)) & Chr(34))
                    If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) <> "//" Then
                        eliminare.WriteLine("C;Y" & NumRec & ";X4;K" & Chr(34) & Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) & Chr(34))
                    End If

                    objItem = lstAnagrafica.Items.Add(Trim(rsAssistiti("Cognome")) & " " & Trim(rsAssistiti("Nome")))
                    objItem.SubItems.Add(Trim(rsAssistiti("CF")))
                    objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataInizio"), 1, 2) & "/" & Mid(rsAssistiti("DataInizio"), 3, 2) & "/" & Mid(rsAssistiti("DataInizio"), 5, 4)))
                    If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) <> "//" Then
                        If Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)) > Today Then
                            objItem.SubItems.Add(Trim(Mid(rsAssistiti("DataFine").ToString, 1, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 3, 2) & "/" & Mid(rsAssistiti("DataFine").ToString, 5, 4)))
                        Else
                            objItem.SubItems.Add("")
                        End If
                    Else
                        objItem.SubItems.Add("")
                    End If

                    ' The suggested end date is yesterday, which matches the value btnEsegui
                    ' writes for AssistitoAssente rows.
                    objItem.SubItems.Add("Assistito assente dal MEF: imposta la data fine rapporto al " & DateAdd(DateInterval.Day, -1, System.DateTime.Today))
                    objItem.ForeColor = Color.Maroon
                    objItem.SubItems(1).ForeColor = Color.Maroon
                    objItem.SubItems(2).ForeColor = Color.Maroon
                    objItem.SubItems(3).ForeColor = Color.Maroon
                    objItem.SubItems(4).ForeColor = Color.Maroon
                    objItem.SubItems(5).ForeColor = Color.Maroon
                    ' The row is pre-checked only in Del mode. Its AssistitoAssente Tag sends it
                    ' to the closing update in btnEsegui.
                    If btnDelete.Checked Then objItem.Checked = True
                    objItem.Tag = "AssistitoAssente-" & Trim(rsAssistiti("CF"))
                Else
                    ' Rows that are absent from the list and not flagged are removed from the
                    ' count again. NPK therefore counts table rows matched in the list plus rows
                    ' flagged for closing in the current mode.
                    NPK = NPK - 1
                End If
            End If
        End While

        ' The reader must be closed before cnsAssistiti can run the CercaAssistito lookups in the
        ' second pass.
        rsAssistiti.Close()
        rsAssistiti = Nothing

        ' Second pass: each list entry whose fiscal code has no table row becomes a green
        ' AggiungiAssistito row and a line in the MEF-not-in-DORDALIX sheet.
        For Each objAssistito In objAssistiti.ListaAnagrafica

            If Not CercaAssistito(Trim(objAssistito.CodiceFiscale), cnsAssistiti) Then

                ' Only Tutti and Agg show and export additions. In Del mode, missing entries are
                ' counted but neither listed nor written.
                If btnTutti.Checked Or btnAggiornamento.Checked Then

                    NumRecMEF = NumRecMEF + 1

                    anagrafica.WriteLine("C;Y" & NumRecMEF & ";X1;K" & Chr(34) & Trim(objAssistito.Cognome & " " & objAssistito.Nome) & Chr(34))
                    anagrafica.WriteLine("C;Y" & NumRecMEF & ";X2;K" & Chr(34) & Trim(objAssistito.CodiceFiscale) & Chr(34))
                    ' InizioAss is reordered from yyyy-MM-dd to dd/MM/yyyy for the sheet cell.
                    anagrafica.WriteLine("C;Y" & NumRecMEF & ";X3;K" & Chr(34) & Trim(Trim(Mid(objAssistito.InizioAss, 9, 2) & "/" & Mid(objAssistito.InizioAss, 6, 2) & "/" & Mid(objAssistito.InizioAss, 1, 4))) & Chr(34))
                    ' An end date of 31/12/9999 means open-ended, so the X4 cell is omitted here
                    ' and the end-date column is left empty below.
                    If Trim(Mid(objAssistito.FineAss, 9, 2) & "/" & Mid(objAssistito.FineAss, 6, 2) & "/" & Mid(objAssistito.FineAss, 1, 4)) <> "31/12/9999" Then
                        anagrafica.WriteLine("C;Y" & NumRecMEF & ";X4;K" & Chr(34) & Trim(Mid(objAssistito.FineAss, 9, 2) & "/" & Mid(objAssistito.FineAss, 6, 2) & "/" & Mid(objAssistito.FineAss, 1, 4)) & Chr(34))
                    End If

                    objItem = lstAnagrafica.Items.Add(objAssistito.Cognome & " " & objAssistito.Nome)
                    objItem.SubItems.Add(objAssistito.CodiceFiscale)
                    objItem.SubItems.Add(Trim(Mid(objAssistito.InizioAss, 9, 2) & "/" & Mid(objAssistito.InizioAss, 6, 2) & "/" & Mid(objAssistito.InizioAss, 1, 4)))
                    If Trim(Mid(objAssistito.FineAss, 9, 2) & "/" & Mid(objAssistito.FineAss, 6, 2) & "/" & Mid(objAssistito.FineAss, 1, 4)) <> "31/12/9999" Then
                        objItem.SubItems.Add(Trim(Mid(objAssistito.FineAss, 9, 2) & "/" & Mid(objAssistito.FineAss, 6, 2) & "/" & Mid(objAssistito.FineAss, 1, 4)))
                    Else
                        objItem.SubItems.Add("")
                    End If
                    objItem.SubItems.Add("Aggiungi Assistito con data inizio rapporto al " & Trim(Mid(objAssistito.InizioAss, 9, 2) & "/" & Mid(objAssistito.InizioAss, 6, 2) & "/" & Mid(objAssistito.InizioAss, 1, 4)))
                    objItem.ForeColor = Color.Green
                    objItem.SubItems(1).ForeColor = Color.Green
                    objItem.SubItems(2).ForeColor = Color.Green
                    objItem.SubItems(3).ForeColor = Color.Green
                    objItem.SubItems(4).ForeColor = Color.Green
                    objItem.SubItems(5).ForeColor = Color.Green

                    ' The Tag carries the untrimmed fiscal code, which btnEsegui uses as the key
                    ' into ListaAnagrafica.
                    objItem.Tag = "AggiungiAssistito-" & objAssistito.CodiceFiscale
                    If btnAggiornamento.Checked Then objItem.Checked = True

                End If

            End If

            ' Incremented for every list entry, whether or not a row was added.
            NPMEF = NPMEF + 1

        Next

        ' Sorting is set on the ListView that owns the first column, so items are ordered by their
        ' text, the patient name.
        lstAnagrafica.Columns.Item(0).ListView.Sorting = System.Windows.Forms.SortOrder.Ascending

        cnsAssistiti.Close()
        lblAttendere.Text = ""
        lblAttendere.Refresh()

        objAssistito = Nothing
        objAssistiti = Nothing
        cnsAssistiti = Nothing
        ' The E record closes each SYLK file, and the writers are closed before conversion so that
        ' the files are complete on disk.
        eliminare.WriteLine("E")
        anagrafica.WriteLine("E")
        eliminare.Close()
        anagrafica.Close()

        ' Each .slk and its matching .xls path are passed to PassaggioSLKtoXLS, and the .slk is
        ' then deleted. Only the .xls remains for btnMEFnoDORDALIX and btnDORDALIXnoMEF to open.
        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.slk") <> "" Then
            PassaggioSLKtoXLS(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.slk", My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.xls")
            File.Delete(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.slk")
        End If

        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.slk") <> "" Then
            PassaggioSLKtoXLS(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.slk", My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.xls")
            File.Delete(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.slk")
        End If

        ' The MEF total shown is the loop count minus one.
        NPMEF = NPMEF - 1
        lblNPMEF.Text = "Numero Assistiti che risultano al MEF: " & NPMEF
        lblNPK.Text = "Numero Assistiti presenti nel DORDALIX: " & NPK
        If Tipo = "Tutti" Then
            lblNPMEF.Visible = True
            lblNPK.Visible = True
            lblNPA.Visible = False
            ' In Tutti mode the totals decide which export button appears. With NPMEF 120 and NPK
            ' 118, only btnMEFnoDORDALIX shows; with the values reversed, only btnDORDALIXnoMEF
            ' shows; with equal totals, neither shows.
            If NPMEF > NPK Then

                btnMEFnoDORDALIX.Visible = True
                btnDORDALIXnoMEF.Visible = False

            ElseIf NPMEF < NPK Then
                btnMEFnoDORDALIX.Visible = False
                btnDORDALIXnoMEF.Visible = True
            ElseIf NPMEF = NPK Then
                btnMEFnoDORDALIX.Visible = False
                btnDORDALIXnoMEF.Visible = False
            End If
        ElseIf Tipo = "Agg" Then
            Dim counter As Integer
            Dim counternum As Integer = 0
            ' Counts the rows ticked when loading ends, which are the ones pre-checked for this
            ' mode. With an empty list, the label keeps its previous text.
            If lstAnagrafica.Items.Count > 0 Then
                For counter = 0 To lstAnagrafica.Items.Count - 1
                    If lstAnagrafica.Items(counter).Checked = True Then
                        counternum = counternum + 1
                    End If
                Next
                lblNPA.Text = "Numero massimo di integrazioni/variazioni che verranno effettuate è pari a: " & counternum
            End If
        ElseIf Tipo = "Del" Then
            Dim counter As Integer
            Dim counternum As Integer = 0
            ' Uses the same count as the Agg case, applied to the rows pre-checked for closing in
            ' Del mode.
            If lstAnagrafica.Items.Count > 0 Then
                For counter = 0 To lstAnagrafica.Items.Count - 1
                    If lstAnagrafica.Items(counter).Checked = True Then
                        counternum = counternum + 1
                    End If
                Next
                lblNPA.Text = "Numero massimo di eliminazioni che verranno effettuate è pari a: " & counternum
            End If
        End If

    End Sub


    ''' <summary>
    ''' Returns True when a CF value can be read back from [Anagrafica Pazienti] for this fiscal
    ''' code. The connection must already be open, as it is during CaricaDati's second pass; it is
    ''' passed ByRef but never replaced.
    ''' </summary>
    Private Function CercaAssistito(ByVal CodiceFiscale As String, ByRef connessione As SqlConnection) As Boolean
        On Error Resume Next

        If PrendiCampo("[Anagrafica Pazienti]", "CF", "CF='" & CheckApice(CodiceFiscale) & "'", connessione) <> "" Then
            CercaAssistito = True
        Else
            CercaAssistito = False
        End If

    End Function

    ''' <summary>
    ''' Opens Lista_Anagrafica_MEF.xls with the shell "open" verb, using Form1's window handle. When
    ''' the file is missing, a critical message asks the user to reopen the application. Because of
    ''' On Error Resume Next, the wait label is cleared even if launching fails.
    ''' </summary>
    Private Sub btnListaMEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaMEF.Click
        On Error Resume Next

        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()

        If Dir(My.Application.Info.DirectoryPath & "\Lista_Anagrafica_MEF.xls") <> "" Then
            ShellEx(Form1.Handle.ToInt32(), "open", My.Application.Info.DirectoryPath & "\Lista_Anagrafica_MEF.xls", "", "", 10)
        Else
            MsgBox("Attenzione: la lista dell' Anagrafica non è stata scaricata correttamente, si prega di chiudere e riaprire l'applicativo per la gestione dell'Anagrafica del MEF", MsgBoxStyle.Critical)
        End If

        lblAttendere.Text = ""
        lblAttendere.Refresh()

    End Sub

    ''' <summary>
    ''' Reloads only when this button becomes checked, so the CheckedChanged raised by a button
    ''' being unchecked does not trigger a second load.
    ''' </summary>
    Private Sub btnTutti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTutti.CheckedChanged
        If btnTutti.Checked Then
            lblNPMEF.Visible = True
            lblNPK.Visible = True
            lblNPA.Visible = False
            CaricaDati("Tutti")
        End If
    End Sub

    ''' <summary>
    ''' Agg mode hides the two totals and shows the count of pre-checked updates and additions
    ''' instead.
    ''' </summary>
    Private Sub btnAggiornamento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiornamento.CheckedChanged
        If btnAggiornamento.Checked Then
            lblNPMEF.Visible = False
            lblNPK.Visible = False
            lblNPA.Visible = True
            CaricaDati("Agg")
        End If
    End Sub

    ''' <summary>
    ''' Del mode hides the two totals and shows the count of pre-checked closings instead.
    ''' </summary>
    Private Sub btnDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.CheckedChanged
        If btnDelete.Checked Then
            lblNPMEF.Visible = False
            lblNPK.Visible = False
            lblNPA.Visible = True
            CaricaDati("Del")
        End If
    End Sub

    ''' <summary>
    ''' Applies every ticked row whose Tag has the Action-FiscalCode form, in the list's current
    ''' order. Each statement commits on its own with no transaction, so rows applied before an
    ''' error stay applied. Afterwards the view is reloaded in Tutti mode on both the success path
    ''' and the error path.
    ''' </summary>
    Private Sub btnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsegui.Click
        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()

        Dim objAssistito As clsAnagrafica
        Dim objAssistiti As New clsAnagrafiche
        Dim cnsAssistiti As New SqlClient.SqlConnection

        ' Rebuilds the same shared connection string as CaricaDati before any statement runs.
        gConnessioneDB = "Persist Security Info=True; " & _
                         "User ID=sa;" & _
                         "Password=<password>; " & _
                         "Data Source= " & gPercorso & "; " & _
                         "Initial Catalog=DB" & gCodMed

        cnsAssistiti.ConnectionString = gConnessioneDB

        ' controllare se la checkedlist contiene azioni checked

        On Error GoTo ErroreEsegui

        ' From here on, a failing statement stops the remaining items, and an error message is
        ' shown instead of the final message.
        If lstAnagrafica.Items.Count > 0 Then
            Dim strAzioni

            ' Walks the rows by index, so the sorted display order is also the order of execution.
            For Indice As Integer = 0 To lstAnagrafica.Items.Count - 1
                If lstAnagrafica.Items(Indice).Checked = True Then

                    ' A Tag such as ModificaDataFine-<fiscal code> splits into the action and the
                    ' code. An untagged row gives a one-element array, so the UBound test skips
                    ' it.
                    strAzioni = Split(lstAnagrafica.Items(Indice).Tag, "-")

                    If UBound(strAzioni) > 0 Then

                        Select Case strAzioni(0)

                            Case "ModificaDataFine"

                                ' The list end date for this patient is read from a new
                                ' clsAnagrafiche, keyed by the fiscal code taken from the Tag.
                                objAssistito = CType(objAssistiti.ListaAnagrafica.Item(strAzioni(1)), clsAnagrafica)

                                cnsAssistiti.Open()

                                ' Three separate lookups read the stored Tipologia. If it is ASS,
                                ' CAN or PRV, the row is first reset to ASS with every flag
                                ' cleared and no end date, using its own connection.
                                If PrendiCampo("[Anagrafica Pazienti]", "Tipologia", "CF='" & CheckApice(strAzioni(1)) & "'", cnsAssistiti) = "ASS" Or PrendiCampo("[Anagrafica Pazienti]", "Tipologia", "CF='" & CheckApice(strAzioni(1)) & "'", cnsAssistiti) = "CAN" Or PrendiCampo("[Anagrafica Pazienti]", "Tipologia", "CF='" & CheckApice(strAzioni(1)) & "'", cnsAssistiti) = "PRV" Then
                                    Dim cnsAssistiti1stato As New SqlClient.SqlConnection
                                    cnsAssistiti1stato.ConnectionString = gConnessioneDB
                                    cnsAssistiti1stato.Open()

                                    ' This update and those below match Codice against the fiscal
                                    ' code taken from the Tag.
                                    Dim objCmdAssistitoStato As New SqlCommand("UPDATE [Anagrafica Pazienti] SET Tipologia = 'ASS', Deceduto=0, Trasferito=0, Cessato=0, DataFine = '', Time_Update =GETDATE() WHERE Codice = @Codice", cnsAssistiti1stato)
                                    objCmdAssistitoStato.Parameters.AddWithValue("@Codice", strAzioni(1))

                                    objCmdAssistitoStato.ExecuteNonQuery()
                                    cnsAssistiti1stato.Close()
                                End If
                                cnsAssistiti.Close()

                                Dim cnsAssistiti1 As New SqlClient.SqlConnection
                                cnsAssistiti1.ConnectionString = gConnessioneDB
                                cnsAssistiti1.Open()

                                ' If the list has a real end date, the patient becomes TMP and
                                ' ceased, with that date stored as ddMMyyyy. With the 9999-12-31
                                ' value, the patient becomes a plain ASS patient with an empty end
                                ' date.
                                If Trim(Mid(objAssistito.FineAss, 9, 2) & Mid(objAssistito.FineAss, 6, 2) & Mid(objAssistito.FineAss, 1, 4)) <> "31129999" Then

                                    Dim objCmdAssistito As New SqlCommand("UPDATE [Anagrafica Pazienti] SET Tipologia = 'TMP', Deceduto=0, Trasferito=0, Cessato=1, Datafine = @DataFine, Time_Update =GETDATE() WHERE Codice = @Codice", cnsAssistiti1)
                                    objCmdAssistito.Parameters.AddWithValue("@DataFine", Trim(Mid(objAssistito.FineAss, 9, 2) & Mid(objAssistito.FineAss, 6, 2) & Mid(objAssistito.FineAss, 1, 4)))
                                    objCmdAssistito.Parameters.AddWithValue("@Codice", strAzioni(1))
                                    objCmdAssistito.ExecuteNonQuery()

                                Else

                                    Dim objCmdAssistito As New SqlCommand("UPDATE [Anagrafica Pazienti] SET Tipologia = 'ASS', Deceduto=0, Trasferito=0, Cessato=0, Datafine = '', Time_Update =GETDATE() WHERE Codice = @Codice", cnsAssistiti1)
                                    objCmdAssistito.Parameters.AddWithValue("@Codice", strAzioni(1))

                                    objCmdAssistito.ExecuteNonQuery()

                                End If
                                cnsAssistiti1.Close()

                            Case "AssistitoAssente"

                                Dim cnsAssistiti1 As New SqlClient.SqlConnection
                                cnsAssistiti1.ConnectionString = gConnessioneDB
                                cnsAssistiti1.Open()

                                ' Yesterday's date and time are converted to text by the current
                                ' culture. The slices at 1-2, 4-5 and 7-10 expect the dd/MM/yyyy
                                ' form and produce ddMMyyyy for DataFine.
                                Dim DataImpostata As String = DateAdd("D", -1, System.DateTime.Now)

                                Dim objCmdAssistito As New SqlCommand("UPDATE [Anagrafica Pazienti] SET Datafine = @DataFine, Cessato = 1, Deceduto=0, Trasferito=0, Time_Update =GETDATE() WHERE Codice = @Codice", cnsAssistiti1)
                                objCmdAssistito.Parameters.AddWithValue("@DataFine", Mid(DataImpostata, 1, 2) & Mid(DataImpostata, 4, 2) & Mid(DataImpostata, 7, 4))
                                objCmdAssistito.Parameters.AddWithValue("@Codice", strAzioni(1))

                                objCmdAssistito.ExecuteNonQuery()
                                cnsAssistiti1.Close()

                            Case "AggiungiAssistito"


                                Dim cnsMEF1 As New SqlClient.SqlConnection
                                Dim NPColl As Long
                                Dim etaPaziente As Integer

                                cnsMEF1.ConnectionString = gConnessioneDB
                                cnsMEF1.Open()
                                ' NPColl is one above the highest Codiceold in the whole table,
                                ' since the 1=1 filter selects every row.
                                NPColl = PrendiCampoNumero("[Anagrafica Pazienti]", "MAX(Codiceold)+1", "1=1", cnsMEF1)
                                ' in questa maniera il codicefiscale inserito nel MEF viene messo al primo posto fra le code
                                cnsMEF1.Close()

                                objAssistito = CType(objAssistiti.ListaAnagrafica.Item(strAzioni(1)), clsAnagrafica)

                                ' Birth data are rebuilt from the Italian fiscal code: characters
                                ' 7-8 give the year, 9 the month letter, 10-11 the day, and 12-15
                                ' the municipality code.
                                Dim annoNascita As String = Mid(objAssistito.CodiceFiscale, 7, 2)
                                Dim meseNascita As String = Mid(objAssistito.CodiceFiscale, 9, 1)
                                Dim giornoNascita As String
                                Dim luogoNascita As String

                                ' The letters A-E, H, L, M, P and R-T map to months 01-12. Any
                                ' other letter stays in meseNascita, the later conversion to Date
                                ' fails, and control passes to ErroreEsegui.
                                Select Case meseNascita
                                    Case "A" : meseNascita = "01"
                                    Case "B" : meseNascita = "02"
                                    Case "C" : meseNascita = "03"
                                    Case "D" : meseNascita = "04"
                                    Case "E" : meseNascita = "05"
                                    Case "H" : meseNascita = "06"
                                    Case "L" : meseNascita = "07"
                                    Case "M" : meseNascita = "08"
                                    Case "P" : meseNascita = "09"
                                    Case "R" : meseNascita = "10"
                                    Case "S" : meseNascita = "11"
                                    Case "T" : meseNascita = "12"
                                End Select

                                Dim sesso As String

                                ' For women 40 is added to the day, so a day field above 31 means
                                ' F. A field of 52 gives day 12 for F, while a field of 12 gives
                                ' day 12 for M.
                                If CDbl(Mid(objAssistito.CodiceFiscale, 10, 2)) <= 31 Then
                                    sesso = "M"
                                    giornoNascita = CStr(CType(Mid(objAssistito.CodiceFiscale, 10, 2), Integer))
                                Else
                                    sesso = "F"
                                    giornoNascita = CStr(CType(Mid(objAssistito.CodiceFiscale, 10, 2), Integer) - 40)
                                End If

                                ' The day is padded to two digits, so 5 becomes 05.
                                If Len(giornoNascita) = 1 Then giornoNascita = "0" & giornoNascita

                                ' A two-digit year above the last two digits of the current year
                                ' is read as 19xx, and any other as 20xx. For example, 85 becomes
                                ' 1985 whenever the current year ends in a lower pair.
                                If CType(annoNascita, Integer) > CType(Mid(System.DateTime.Today.Year, 3, 2), Integer) Then
                                    annoNascita = "19" & annoNascita
                                Else
                                    annoNascita = "20" & annoNascita
                                End If

                                Dim dataNascita As String = giornoNascita & "/" & meseNascita & "/" & annoNascita
                                ' The dd/MM/yyyy text is converted with the current culture, so it
                                ' must read the day first.
                                etaPaziente = Eta(CType(dataNascita, Date))

                                Dim cnsMEF2 As New SqlClient.SqlConnection
                                cnsMEF2.ConnectionString = "Persist Security Info=True; " & _
                                                "User ID=sa;" & _
                                                "Password=<password>; " & _
                                                "Data Source= " & gPercorso & "; " & _
                                                "Initial Catalog=DATIBASE"
                                cnsMEF2.Open()

                                ' The birthplace name comes from the [Codice Fiscale] table in the
                                ' DATIBASE catalog, keyed by characters 12-15. That catalog is
                                ' fixed in this string rather than built from gCodMed.
                                luogoNascita = PrendiCampo("Datibase.dbo.[Codice Fiscale]", "Comune", ("Codicec='" & CheckApice(Mid(objAssistito.CodiceFiscale, 12, 4)) & "'"), cnsMEF2)
                                cnsMEF2.Close()

                                Dim statoOp As String

                                ' An entry with a real list end date is inserted as TMP; an
                                ' open-ended entry is inserted as ASS.
                                If Trim(Mid(objAssistito.FineAss, 9, 2) & "/" & Mid(objAssistito.FineAss, 6, 2) & "/" & Mid(objAssistito.FineAss, 1, 4)) <> "31/12/9999" Then
                                    statoOp = "TMP"
                                Else
                                    statoOp = "ASS"
                                End If

                                ' Start and end dates are read back from the ListView cells and
                                ' turned from dd/MM/yyyy into ddMMyyyy using slices 1-2, 4-5 and
                                ' 7-10. An empty end-date cell gives an empty DataFine.
                                Dim DataInizio As String = Trim(Mid(lstAnagrafica.Items(Indice).SubItems(2).Text, 1, 2) & Mid(lstAnagrafica.Items(Indice).SubItems(2).Text, 4, 2) & Mid(lstAnagrafica.Items(Indice).SubItems(2).Text, 7, 4))
                                Dim DataFine As String = Trim(Mid(lstAnagrafica.Items(Indice).SubItems(3).Text, 1, 2) & Mid(lstAnagrafica.Items(Indice).SubItems(3).Text, 4, 2) & Mid(lstAnagrafica.Items(Indice).SubItems(3).Text, 7, 4))
                                Dim cnsMEF3 As New SqlClient.SqlConnection
                                cnsMEF3.ConnectionString = gConnessioneDB
                                cnsMEF3.Open()

                                ' The INSERT has no column list, so its values must match the
                                ' table's column count and order exactly. Age, sex, the TMP flag,
                                ' the timestamp and NPColl are concatenated into the text; the
                                ' other values are parameters. Dots are replaced by colons because
                                ' ":" in a .NET custom format is the culture's time separator,
                                ' which some cultures render as a dot.
                                Dim objCmdMEF As SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand("INSERT INTO [Anagrafica Pazienti] VALUES(@Codice, @Tipologia, @CodReg, @AslNum, @DsNum, '-1', @CF, @Cognome, @Nome, '" & etaPaziente & "', '', '" & sesso & "', '  ', @AslNum, @CodMed, @DataInizio, @DataFine, '12', '10', '     ', @DataNascita, " & 1 & ", '', " & IIf(statoOp = "TMP", 1, 0) & ",0,0, @LuogoNascita, @DsNum,'','','','','',0,Null,Null,'',0,Null,'" & System.DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss").Replace(".", ":") & "',@CodiceMedicoUtilizzatore,0,0,0,0,0,0,'',''," & NPColl & ",'SSN','','','','',Null,'','')", cnsMEF3)
                                objCmdMEF.Parameters.AddWithValue("@Codice", ValoreTesto(strAzioni(1)))
                                objCmdMEF.Parameters.AddWithValue("@Tipologia", ValoreTesto(statoOp))
                                objCmdMEF.Parameters.AddWithValue("@CodReg", ValoreTesto(gCodReg))
                                objCmdMEF.Parameters.AddWithValue("@AslNum", ValoreTesto(gAslNum))
                                objCmdMEF.Parameters.AddWithValue("@DsNum", ValoreTesto(gDsNum))
                                objCmdMEF.Parameters.AddWithValue("@CF", ValoreTesto(objAssistito.CodiceFiscale))
                                objCmdMEF.Parameters.AddWithValue("@Cognome", ValoreTesto(objAssistito.Cognome))
                                objCmdMEF.Parameters.AddWithValue("@Nome", ValoreTesto(objAssistito.Nome))
                                objCmdMEF.Parameters.AddWithValue("@CodMed", ValoreTesto(gCodMed))
                                objCmdMEF.Parameters.AddWithValue("@DataInizio", ValoreTesto(DataInizio))
                                objCmdMEF.Parameters.AddWithValue("@DataFine", ValoreTesto(DataFine))
                                ' The birth date is stored as the current culture's short date
                                ' text.
                                objCmdMEF.Parameters.AddWithValue("@DataNascita", CStr(CDate(dataNascita)))
                                objCmdMEF.Parameters.AddWithValue("@LuogoNascita", ValoreTesto(luogoNascita))
                                objCmdMEF.Parameters.AddWithValue("@CodiceMedicoUtilizzatore", ValoreTesto(CodiceMedicoUtilizzatore))

                                objCmdMEF.ExecuteNonQuery()
                                cnsMEF3.Close()

                        End Select

                    End If

                End If

            Next

        End If

        cnsAssistiti = Nothing
        objAssistito = Nothing
        objAssistiti = Nothing

        ' Reloads in Tutti mode so the view reflects the updated table, and only then reports
        ' success.
        RicaricaTutti()
        MsgBox("Operazione completata!", MsgBoxStyle.Information)
        Exit Sub

' Any runtime error jumps here: the error text is shown, the remaining rows are left unprocessed,
' and the view is reloaded.
ErroreEsegui:
        MsgBox("Errore durante l'esecuzione delle operazioni: " & Err.Description, MsgBoxStyle.Critical)
        RicaricaTutti()

    End Sub
    ''' <summary>
    ''' Switching back to Tutti rebuilds the list through btnTutti_CheckedChanged when another
    ''' mode was selected. If Tutti was already checked, the list is rebuilt directly.
    ''' </summary>
    Private Sub RicaricaTutti()
        If btnTutti.Checked Then
            CaricaDati("Tutti")
        Else
            btnTutti.Checked = True
        End If
        lblAttendere.Text = ""
        lblAttendere.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the age in whole years as of today. A birthday still ahead in the current year gives
    ''' diff minus 1; a birthday already passed, or falling today, gives diff.
    ''' </summary>
    Public Function Eta(ByVal dataNascita As Date) As Integer

        Dim diff As Integer = Today.Year - dataNascita.Year 'calcolo la differenza in anni

        ' A 29 February birth date is moved to 28 February of the current year so the birthday can
        ' be built in years without that day. diff was computed before this change, so it still
        ' uses the real birth year.
        If dataNascita.Day = "29" And Strings.Right("0" & Month(dataNascita), 2) = "02" Then
            dataNascita = "28/" & Strings.Right("0" & Month(dataNascita), 2) & "/" & Today.Year
        End If

        If Not (dataNascita.Day = "29" And Strings.Right("0" & Month(dataNascita), 2) = "02") Then
            ' Builds this year's birthday as dd/MM/yyyy text and parses it with the current
            ' culture, which must read the day first.
            If CDate(dataNascita.Day & "/" & Strings.Right("0" & Month(dataNascita), 2) & "/" & Today.Year) > Today Then  'verifico se il compleanno è già passato
                Eta = diff - 1
            Else
                Eta = diff
            End If
        End If

    End Function

    ''' <summary>
    ''' Convert.ToString returns an empty string for Nothing, so an unset global such as gCodReg is
    ''' stored as empty text rather than NULL.
    ''' </summary>
    Private Function ValoreTesto(ByVal valore As Object) As String
        Return Convert.ToString(valore)
    End Function

    Private Function CheckApice(ByVal stringa As String) As String
        Dim Buff As String
        'effettua il controllo sulla query in modo da inserire per ogni singolo apice un doppio apice ed evitare l'interruzione
        'della query per errore di SQL
        Buff = Replace(stringa, "'", "''")
        ' For example, A'B becomes A''B, so the quote stays inside the SQL literal.
        CheckApice = Buff
    End Function

    ''' <summary>
    ''' Opens the MEF-not-in-DORDALIX sheet from the last CaricaDati run. CaricaDati shows this
    ''' button only in Tutti mode when the MEF total exceeds the DORDALIX total.
    ''' </summary>
    Private Sub btnMEFnoDORDALIX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMEFnoDORDALIX.Click
        On Error Resume Next

        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()


        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.xls") <> "" Then
            ShellEx(Form1.Handle.ToInt32(), "open", My.Application.Info.DirectoryPath & "\Lista_AssistitiMEFnoDORDALIX.xls", "", "", 10)
        Else
            MsgBox("Attenzione: la lista dell' Anagrafica non è stata scaricata correttamente, si prega di chiudere e riaprire l'applicativo per la gestione dell'Anagrafica del MEF", MsgBoxStyle.Critical)
        End If

        lblAttendere.Text = ""
        lblAttendere.Refresh()

    End Sub

    ''' <summary>
    ''' Opens the DORDALIX-not-at-MEF sheet. CaricaDati shows this button only in Tutti mode when
    ''' the DORDALIX total exceeds the MEF total.
    ''' </summary>
    Private Sub btnDORDALIXnoMEF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDORDALIXnoMEF.Click
        On Error Resume Next

        lblAttendere.Text = "Attendere l'operazione potrebbe richiedere alcuni minuti, non interrompere......"
        lblAttendere.Refresh()

        If Dir(My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.xls") <> "" Then
            ShellEx(Form1.Handle.ToInt32(), "open", My.Application.Info.DirectoryPath & "\Lista_AssistitiDORDALIXnoMEF.xls", "", "", 10)
        Else
            MsgBox("Attenzione: la lista dell' Anagrafica non è stata scaricata correttamente, si prega di chiudere e riaprire l'applicativo per la gestione dell'Anagrafica del MEF", MsgBoxStyle.Critical)
        End If

        lblAttendere.Text = ""
        lblAttendere.Refresh()

    End Sub

End Class
