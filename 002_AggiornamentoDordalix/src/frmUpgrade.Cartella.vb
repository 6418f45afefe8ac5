' Converts a patient record held in a DataSet into the cartella object graph of the
' it.sellelor.cloudtest types. The patient is built from the anagrafica table through
' AssegnaSingolaRigaOggetto. Every later section repeats one pattern: when its table has rows, a
' wrapper is created, an array with one slot per row is attached to it, and the table, array and a
' new element instance are passed to AssegnaDataTableArrayOggetto. Any exception is shown in a
' message box instead of being raised to the caller.
Imports ICSharpCode.SharpZipLib
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Partial Public Class frmUpgrade
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects ds to contain every table named below, since each name is looked up without a check.
    ''' A name that is not in the DataSet yields Nothing from Tables, so reading Rows throws and
    ''' sends control to the Catch block.
    ''' </summary>
    Private Function InizializzaCartella(ByVal ds As DataSet) As it.sellelor.cloudtest.cartella
        Try

            ' Declared As Object, so members such as paziente and periodiassistenza are bound late
            ' at run time. A misspelled member therefore fails only when the line runs, and the
            ' compiler does not catch it.
            Dim c As Object
            c = New it.sellelor.cloudtest.cartella
            c.paziente = New it.sellelor.cloudtest.paziente
            ' The patient object must exist before this call, because it is the target passed to
            ' AssegnaSingolaRigaOggetto along with the anagrafica table.
            AssegnaSingolaRigaOggetto(ds.Tables("anagrafica"), c.paziente)

            'Periodi di assistenza
            If ds.Tables("periodoassistenza").Rows.Count > 0 Then
                ' The wrapper has to exist before the array can be attached to its
                ' idperiodiassistenza member.
                c.periodiassistenza = New it.sellelor.cloudtest.periodiassistenza
                ' The bound is Rows.Count - 1 because Visual Basic array bounds are inclusive. For
                ' example, three rows give arrPeriodi(2), which has slots 0, 1 and 2, one for each
                ' row.
                Dim arrPeriodi(ds.Tables("periodoassistenza").Rows.Count - 1) As it.sellelor.cloudtest.periodoassistenza
                c.periodiassistenza.idperiodiassistenza = arrPeriodi
                ' The new periodoassistenza instance tells the helper which element type to use.
                ' The table and the array are passed in the same call, so both sides have the same
                ' length.
                AssegnaDataTableArrayOggetto(ds.Tables("periodoassistenza"), c.periodiassistenza.idperiodiassistenza, New it.sellelor.cloudtest.periodoassistenza)
            End If

            'Contatti
            If ds.Tables("contatto").Rows.Count > 0 Then
                c.contatti = New it.sellelor.cloudtest.contatti
                Dim arrContatti(ds.Tables("contatto").Rows.Count - 1) As it.sellelor.cloudtest.contatto
                c.contatti.idcontatti = arrContatti
                AssegnaDataTableArrayOggetto(ds.Tables("contatto"), c.contatti.idcontatti, New it.sellelor.cloudtest.contatto)
            End If

            'Esenzioni
            If ds.Tables("esenzione").Rows.Count > 0 Then
                c.esenzioni = New it.sellelor.cloudtest.esenzioni
                Dim arrEsenzioni(ds.Tables("esenzione").Rows.Count - 1) As it.sellelor.cloudtest.esenzione
                c.esenzioni.idesenzioni = arrEsenzioni
                AssegnaDataTableArrayOggetto(ds.Tables("esenzione"), c.esenzioni.idesenzioni, New it.sellelor.cloudtest.esenzione)
            End If

            'Allergie
            If ds.Tables("allergia").Rows.Count > 0 Then
                c.allergie = New it.sellelor.cloudtest.allergie
                Dim arrAllergie(ds.Tables("allergia").Rows.Count - 1) As it.sellelor.cloudtest.allergia
                c.allergie.idallergie = arrAllergie
                AssegnaDataTableArrayOggetto(ds.Tables("allergia"), c.allergie.idallergie, New it.sellelor.cloudtest.allergia)
            End If

            'Stile di vita
            If ds.Tables("stiledivita").Rows.Count > 0 Then
                c.stilidivita = New it.sellelor.cloudtest.stilidivita
                Dim arrStiliDiVita(ds.Tables("stiledivita").Rows.Count - 1) As it.sellelor.cloudtest.stiledivita
                c.stilidivita.idstilidivita = arrStiliDiVita
                AssegnaDataTableArrayOggetto(ds.Tables("stiledivita"), c.stilidivita.idstilidivita, New it.sellelor.cloudtest.stiledivita)
            End If

            'Ricoveri
            If ds.Tables("ricovero").Rows.Count > 0 Then
                c.ricoveri = New it.sellelor.cloudtest.ricoveri
                Dim arrRicoveri(ds.Tables("ricovero").Rows.Count - 1) As it.sellelor.cloudtest.ricovero
                c.ricoveri.idricoveri = arrRicoveri
                AssegnaDataTableArrayOggetto(ds.Tables("ricovero"), c.ricoveri.idricoveri, New it.sellelor.cloudtest.ricovero)
            End If

            'Prescrizioni
            If ds.Tables("prescrizione").Rows.Count > 0 Then
                c.prescrizioni = New it.sellelor.cloudtest.prescrizioni
                Dim arrPrescrizioni(ds.Tables("prescrizione").Rows.Count - 1) As it.sellelor.cloudtest.prescrizione
                c.prescrizioni.idprescrizioni = arrPrescrizioni
                AssegnaDataTableArrayOggetto(ds.Tables("prescrizione"), c.prescrizioni.idprescrizioni, New it.sellelor.cloudtest.prescrizione)
            End If

            'Farmaci
            If ds.Tables("farmaco").Rows.Count > 0 Then
                c.farmaci = New it.sellelor.cloudtest.farmaci
                Dim arrFarmaci(ds.Tables("farmaco").Rows.Count - 1) As it.sellelor.cloudtest.farmaco
                c.farmaci.idfarmaci = arrFarmaci
                AssegnaDataTableArrayOggetto(ds.Tables("farmaco"), c.farmaci.idfarmaci, New it.sellelor.cloudtest.farmaco)
            End If

            'Vaccinazioni
            If ds.Tables("vaccinazione").Rows.Count > 0 Then
                c.vaccinazioni = New it.sellelor.cloudtest.vaccinazioni
                Dim arrVaccinazioni(ds.Tables("vaccinazione").Rows.Count - 1) As it.sellelor.cloudtest.vaccinazione
                c.vaccinazioni.idvaccinazioni = arrVaccinazioni
                AssegnaDataTableArrayOggetto(ds.Tables("vaccinazione"), c.vaccinazioni.idvaccinazioni, New it.sellelor.cloudtest.vaccinazione)
            End If

            'Certificati
            If ds.Tables("certificato").Rows.Count > 0 Then
                c.certificati = New it.sellelor.cloudtest.certificati
                Dim arrCertificati(ds.Tables("certificato").Rows.Count - 1) As it.sellelor.cloudtest.certificato
                c.certificati.idcertificati = arrCertificati
                AssegnaDataTableArrayOggetto(ds.Tables("certificato"), c.certificati.idcertificati, New it.sellelor.cloudtest.certificato)
            End If

            'Monitoraggi
            If ds.Tables("monitoraggio").Rows.Count > 0 Then
                c.monitoraggi = New it.sellelor.cloudtest.monitoraggi
                Dim arrMonitoraggi(ds.Tables("monitoraggio").Rows.Count - 1) As it.sellelor.cloudtest.monitoraggio
                c.monitoraggi.idmonitoraggi = arrMonitoraggi
                AssegnaDataTableArrayOggetto(ds.Tables("monitoraggio"), c.monitoraggi.idmonitoraggi, New it.sellelor.cloudtest.monitoraggio)
            End If

            'Esiti
            If ds.Tables("esito").Rows.Count > 0 Then
                c.esiti = New it.sellelor.cloudtest.esiti
                Dim arrEsiti(ds.Tables("esito").Rows.Count - 1) As it.sellelor.cloudtest.esito
                c.esiti.idesiti = arrEsiti
                AssegnaDataTableArrayOggetto(ds.Tables("esito"), c.esiti.idesiti, New it.sellelor.cloudtest.esito)
            End If

            'Patologie
            If ds.Tables("patologia").Rows.Count > 0 Then
                c.patologie = New it.sellelor.cloudtest.patologie
                Dim arrPatologie(ds.Tables("patologia").Rows.Count - 1) As it.sellelor.cloudtest.patologia
                c.patologie.idpatologie = arrPatologie
                AssegnaDataTableArrayOggetto(ds.Tables("patologia"), c.patologie.idpatologie, New it.sellelor.cloudtest.patologia)
            End If

            'Anamnesi Familiare
            If ds.Tables("anamnesifamiliare").Rows.Count > 0 Then
                c.anamnesifamiliari = New it.sellelor.cloudtest.anamnesifamiliari
                Dim arrAnamnesi(ds.Tables("anamnesifamiliare").Rows.Count - 1) As it.sellelor.cloudtest.anamnesifamiliare
                c.anamnesifamiliari.idanamnesifamiliari = arrAnamnesi
                AssegnaDataTableArrayOggetto(ds.Tables("anamnesifamiliare"), c.anamnesifamiliari.idanamnesifamiliari, New it.sellelor.cloudtest.anamnesifamiliare)
            End If

            'Scadenzario
            If ds.Tables("scadenziario").Rows.Count > 0 Then
                c.scadenziari = New it.sellelor.cloudtest.scadenziari
                Dim arrScadenziari(ds.Tables("scadenziario").Rows.Count - 1) As it.sellelor.cloudtest.scadenziario
                c.scadenziari.idscadenziari = arrScadenziari
                AssegnaDataTableArrayOggetto(ds.Tables("scadenziario"), c.scadenziari.idscadenziari, New it.sellelor.cloudtest.scadenziario)
            End If

            ' Returned only when every section finished without an exception. Sections with empty
            ' tables are simply absent from the result.
            Return c
        Catch ex As Exception
            ' After the message is shown, execution reaches End Function with no Return, so the
            ' caller gets Nothing. Callers must handle a Nothing result, because the exception
            ' itself is not rethrown.
            MsgBox("Errore:" & ex.Message)
        End Try
    End Function

End Class
