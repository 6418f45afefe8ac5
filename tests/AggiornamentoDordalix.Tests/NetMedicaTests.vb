Imports System.Net
Imports Xunit

''' <summary>NetMedica: the program logs in to the doctor's FIMMG portal and reads there the records of his patients.</summary>
Public Class NetMedicaTests

    ' the patient, looked up on the portal by his own tax code
    Private Const Paziente = "RSSMRA80A01F839X"
    ' the portal's user the program logs in with
    Private Const Utente = "YOUR_NETMEDICA_USER"

    ''' <summary>What the doctor keeps on the portal: its own pages, which add (POST) or remove (DELETE) a patient.</summary>
    Private Shared Sub Portale(metodo As String, Optional paziente As String = "")
        Using w As New WebClient()
            w.Proxy = Nothing
            w.UploadString(Ambiente.Servizi & "fimmg/portale?user=" & Utente & If(metodo = "DELETE", "&cf=" & Paziente, ""), metodo, paziente)
        End Using
    End Sub

    ''' <summary>The "NetMedica" button of the program's window, consent given: returns the messages shown.</summary>
    Private Shared Function NetMedica(f As AggiornamentoDordalix.frmUpgrade) As List(Of String)
        Ambiente.Invoca(f, "btnNetMedica_Click", f, EventArgs.Empty)
        Dim consenso = Application.OpenForms.OfType(Of AggiornamentoDordalix.frmConsenso)().Single()
        Ambiente.Campo(Of RadioButton)(consenso, "rbtConsenso").Checked = True
        Return Ambiente.ChiudendoMessaggi(Sub() Ambiente.Invoca(consenso, "btnAvanti_Click", consenso, EventArgs.Empty))
    End Function

    ''' <summary>NetMedica reads the patient's record from the portal; a patient the portal does not hold stops the run
    ''' with the program's messages.</summary>
    <Fact>
    Public Sub NetMedica_LeggeLaCartellaDelPazienteEMostraGliErrori()
        Gruppo.Servizi()
        Dim cod = Ambiente.NuovoMedico()
        Ambiente.Esegui("DB" & cod, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Sesso, Datainizio, Cessato, Deceduto, Trasferito, TIME_UPDATE, USER_UPDATE) " &
                        "VALUES ('" & Paziente & "', 'ASS', '" & Paziente & "', 'ROSSI', 'MARIO', 'M', '15031999', 0, 0, 0, GETDATE(), @c)", cod)
        Portale("POST", "<paziente cf='" & Paziente & "' cognome='ROSSI' nome='MARIO' sesso='M' datanascita='01/01/1980'>" &
                "<farmaco codaic='039798032' descrfarm='OMEPRAZOLO 20MG' dataprescr='10/02/2024' numconf='1' posologia='1 CPR AL GIORNO'/>" &
                "<allergia descrizione='PENICILLINA' datains='01/02/2020'/></paziente>")
        ' the window the consent form goes back to (the program's default one), new as in a new start of the program
        Dim forms = Ambiente.Programma.GetType("AggiornamentoDordalix.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        forms.GetType().GetProperty("frmUpgrade").SetValue(forms, Nothing)
        Dim f = CType(forms.GetType().GetProperty("frmUpgrade").GetValue(forms), AggiornamentoDordalix.frmUpgrade)
        Dim stato = Ambiente.Campo(Of Label)(f, "lblNetMedica")

        Assert.Empty(NetMedica(f))
        Assert.Equal("Operazione Completata!", stato.Text)
        Assert.Equal("YOUR_NETMEDICA_KEY_CARTELLA", Ambiente.Indir("keycartella"))
        Assert.Equal("15/03/1999", Ambiente.Indir("datains"))

        Portale("DELETE")
        Dim messaggi = NetMedica(f)
        Assert.Equal(2, messaggi.Count)
        Assert.Contains("Errore di Connessione al Portale Netmedica", messaggi(1))
        Assert.StartsWith("Invio dati del paziente: ROSSI MARIO", stato.Text)
        f.Dispose()
    End Sub

    ''' <summary>NetMedica for the enrolled patients: an enrolment row that leaves "Arruolato" empty is not an enrolment,
    ''' and the patients after it are still read.</summary>
    <Fact>
    Public Sub NetMedicaArruolati_ArruolamentoNonIndicato_ProsegueConGliAltri()
        Gruppo.Servizi()
        Dim cod = Ambiente.NuovoMedico()
        For Each cf In {"BNCLRA80A41F839X", Paziente}
            Ambiente.Esegui("DB" & cod, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Sesso, Datainizio, Cessato, Deceduto, Trasferito, TIME_UPDATE, USER_UPDATE) " &
                            "VALUES ('" & cf & "', 'ASS', '" & cf & "', 'ROSSI', 'MARIO', 'M', '01022003', 0, 0, 0, GETDATE(), @c); " &
                            "INSERT INTO SchedaDiabeticaArruolati (CF, Arruolato, MeseArruolamento, AnnoArruolamento, TIME_UPDATE, USER_UPDATE) VALUES ('" & cf & "', " & If(cf = Paziente, "1", "NULL") & ", 1, 2024, GETDATE(), @c)", cod)
        Next
        Portale("POST", "<paziente cf='" & Paziente & "' cognome='ROSSI' nome='MARIO' sesso='M' datanascita='01/01/1980'/>")
        Dim f As New AggiornamentoDordalix.frmUpgrade()
        Try
            Assert.Empty(Ambiente.ChiudendoMessaggi(Sub() f.AvvioNetMedica("ARRUOLATI")))
            Assert.Equal("Operazione Completata!", Ambiente.Campo(Of Label)(f, "lblNetMedica").Text)
            Assert.Equal("01/02/2003", Ambiente.Indir("datains"))
        Finally
            Portale("DELETE")
            f.Dispose()
        End Try
    End Sub
End Class
