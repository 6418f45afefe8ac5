Imports System.Data.SqlClient

''' <summary>What the tests of the patient list, exemptions, 730 documents and serological tests put in the registers of the
''' Sistema TS stand-in (its folder: SERVICES_DATA, else beside it) and in the practice's catalogs.</summary>
Public NotInheritable Class RegistriMef
    Public Shared ReadOnly CartellaServizi As String = If(Environment.GetEnvironmentVariable("SERVICES_DATA"), Path.Combine(Ambiente.Radice, "stubs", "Services", "bin", "Debug", "net10.0"))
    Public Shared ReadOnly CatalogoMedico As String = "DB" & Ambiente.CodMed
    ''' <summary>The folder the program writes its lists to when it runs in this process.</summary>
    Public Shared ReadOnly CartellaListe As String = Path.GetDirectoryName(Ambiente.Programma.Location)

    ''' <summary>Writes a register of the stand-in: one record per line, each for the test account's doctor.</summary>
    Public Shared Sub Registro(nome As String, ParamArray righe As String())
        File.WriteAllLines(Path.Combine(CartellaServizi, nome), righe.Select(Function(r) Ambiente.Utente & ";" & r))
    End Sub

    ''' <summary>Runs SQL with the values as @p0, @p1...; returns the first value of the first row.</summary>
    Public Shared Function Sql(catalogo As String, testo As String, ParamArray valori As Object()) As Object
        Using db As New SqlConnection("Data Source=" & Ambiente.Server & ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" & catalogo)
            db.Open()
            Using c As New SqlCommand(testo, db)
                For i = 0 To valori.Length - 1
                    c.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                Return c.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>A patient of the practice, as the practice's main program records one.</summary>
    Public Shared Sub Paziente(cf As String, cognome As String, nome As String, dataInizio As String, Optional dataFine As String = "", Optional cessato As Integer = 0)
        Sql(CatalogoMedico, "DELETE FROM [Anagrafica Pazienti] WHERE Codice = @p0; DELETE FROM Ticket WHERE Codice = @p0; DELETE FROM Vaccinazioni WHERE Codice = @p0; " &
            "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, Regione, ASL, Distretto, CF, Cognome, Nome, Età, Indirizzo, Sesso, Residenza, CodiceMedico, Datainizio, Datafine, Datanascita, Cessato, Deceduto, Trasferito, LuogoNascita, CodiceOLD) " &
            "VALUES (@p0, 'ASS', '120', '201', '001', @p0, @p1, @p2, '50', 'VIA APPIA 10', 'F', '058091', @p5, @p3, @p4, '1970-01-01', @p6, 0, 0, 'ROMA', 1)",
            cf, cognome, nome, dataInizio, dataFine, Ambiente.CodMed, cessato)
    End Sub

    ''' <summary>Double-clicks an item of a list, as the user does.</summary>
    Public Shared Sub DoppioClic(lista As ListView, voce As ListViewItem)
        lista.SelectedItems.Clear()
        voce.Selected = True
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(lista, {EventArgs.Empty})
    End Sub

    ''' <summary>Leaves ticked only the items of the given tax codes (column 1).</summary>
    Public Shared Sub SoloSpuntati(lista As ListView, ParamArray cf As String())
        For Each voce As ListViewItem In lista.Items
            voce.Checked = cf.Contains(voce.SubItems(1).Text)
        Next
    End Sub
End Class
