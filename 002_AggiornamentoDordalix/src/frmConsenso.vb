' Shows a consent notice whose title, text and continue-button Tag depend on the programme code
' passed in. Once the user picks the consent option and continues, it starts the matching routine
' on frmUpgrade. ConsensoInformato must run before the continue button is used, because
' btnAvanti_Click chooses what to launch only from the Tag and the tipo value that
' ConsensoInformato stores. The continue button is enabled only while the consent radio button is
' checked.
Partial Public Class frmConsenso

    ''' <summary>
    ''' Keeps the tipo argument from the second programme branch so the click handler can forward
    ''' it. It remains Nothing if only the first branch ran.
    ''' </summary>
    Private TipoNetMedica As String

    Sub New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Programma must match one of the two upper-case codes exactly. tipo is read only in the
    ''' second branch and, though ByRef, is never assigned here.
    ''' </summary>
    Sub ConsensoInformato(ByVal Programma As String, Optional ByRef tipo As String = "")

        ' If Programma matches neither code, this stays Nothing, so the text box is emptied while
        ' the title and Tag keep their previous values.
        Dim Testo As String

        If Programma = "DORDALIX" Then
            Me.Text = "Nota informativa - Kloud DordaLix"
            ' The Tag is the only record of which notice was shown, and btnAvanti_Click compares
            ' against it to decide what to start.
            Me.btnAvanti.Tag = "DORDALIX"
            Testo = "----------------------------------------- IMPORTANTISSIMO " & _
            "-----------------------------------------" & vbCrLf & _
             "Leggi la nota informativa ai sensi della legge 196/2003 " & vbCrLf & vbCrLf & _
             "In conformità alla legge 196/2003 in materia di 'Tutela delle persone e di altri soggetti rispetto" & vbCrLf & _
             "al trattamento dei dati personali' Vi informiamo che i dati da Lei inviati saranno raccolti" & vbCrLf & _
             "e trattati dalla società DordaLix S.r.l., con l'ausilio di mezzi elettronici e/o automatizzati," & vbCrLf & _
             "esclusivamente per l'espletamento dei servizi indicati nell'accordo sottoscritto tra la stessa" & vbCrLf & _
             "Società e la Cooperativa/Associazione, in modo da garantire comunque la sicurezza e la" & vbCrLf & _
             " riservatezza dei dati stessi." & vbCrLf & vbCrLf & _
             "Il consenso al loro trattamento è necessario per la continuità assistenziale dei propri assistiti" & vbCrLf & _
             "relativamente a tutti i suoi colleghi che aderiscono all'iniziativa e facenti parte della" & vbCrLf & _
             "Cooperativa/Associazione oltre ai fini scientifici della stessa Cooperativa/Associazione." & vbCrLf & _
             vbCrLf & _
             "Il Titolare dei dati raccolti è la Cooperativa/Associazione" & vbCrLf & vbCrLf & _
             "Dichiaro di aver preso visione della nota informativa riguardo al trattamento dei dati e" & vbCrLf & _
             "prendo altresì atto che le informazioni raccolte potranno essere utilizzate per iniziative di carattere" & vbCrLf & _
             "scientifico dalla Cooperativa/Associazione, sia direttamente che avvalendosi di soggetti terzi."


        ElseIf Programma = "NETMEDICA" Then
            Me.Text = "Nota informativa - I dati saranno inviati a NetMedica come da richiesta del medico"
            Me.btnAvanti.Tag = "NETMEDICA"
            ' Stored now because the launch happens later, in the click handler, and it needs this
            ' value.
            TipoNetMedica = tipo
            Testo = "----------------------------------------- IMPORTANTISSIMO " & _
                    "-----------------------------------------" & vbCrLf & _
                    "Leggi la nota informativa ai sensi della legge 196/2003 " & vbCrLf & vbCrLf & _
                    "In conformità alla legge 196/2003 in materia di Tutela delle persone e di altri soggetti rispetto" & vbCrLf & _
                    "al trattamento dei dati personali' Vi informiamo che i dati da Lei inviati saranno raccolti" & vbCrLf & _
                    "e trattati dalla società NETMEDICA, con l'ausilio di mezzi elettronici e/o automatizzati," & vbCrLf & _
                    "esclusivamente per l'espletamento dei servizi indicati nell'accordo da LEI sottoscritto con la stessa" & vbCrLf & _
                    "Società, in modo da garantire comunque la sicurezza e la riservatezza dei dati stessi." & vbCrLf & vbCrLf & _
                    "La società DordaLix SRL si è attivata, per il tramite della cartella clinica da Lei utilizzata, affinché vi sia" & vbCrLf & _
                    "una semplificazione nei processi di invio dei dati necessari all’adempimento del progetto ARSAN" & vbCrLf & _
                    "per lo studio dei pazienti da Lei arruolati sullo studio della patologia DIABETE MELLITO TIPO II" & vbCrLf & _
                    "(Decreto Commissariale 87/2013 Gestione Integrata Diabete)." & vbCrLf & vbCrLf & _
                    "Le specifiche tecniche sono state fornite dalla stessa società NETMEDICA e conformi a quanto " & vbCrLf & _
                    "pubblicato sul sito ufficiale dell’ARSAN all’indirizzo http://www.arsan.campania.it" & vbCrLf & _
                    "alla pagina http://194.243.78.5/web/area_pubblica/gestione-integrata-diabete" & vbCrLf & vbCrLf & _
                    "Dichiaro di aver preso visione della nota informativa e:"

        End If

        ' The whole notice text is shown at once, with vbCrLf pairs marking the paragraph breaks.
        txtConsenso.Text = Testo

    End Sub

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEsci.Click
        ' Closing here launches nothing, so leaving the notice this way skips the chosen routine
        ' entirely.
        Me.Close()
    End Sub

    Private Sub rbtConsenso_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbtConsenso.CheckedChanged
        ' Unchecking disables the continue button again, so consent has to be selected at the
        ' moment the user clicks.
        If rbtConsenso.Checked Then
            btnAvanti.Enabled = True
        Else
            btnAvanti.Enabled = False
        End If
    End Sub

    Private Sub btnAvanti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAvanti.Click
        ' The notice is closed before dispatching, so it is gone before the launched routine
        ' starts.
        Me.Close()
        ' Tag is an Object, so this is a late-bound string comparison. A Tag that was never set
        ' matches neither branch, and then nothing is launched.
        If btnAvanti.Tag = "DORDALIX" Then
            frmUpgrade.AvvioKloud()
        ElseIf btnAvanti.Tag = "NETMEDICA" Then
            ' Forwards the tipo captured by ConsensoInformato, for example the value passed when
            ' the second code was shown.
            frmUpgrade.AvvioNetMedica(TipoNetMedica)
        End If
    End Sub

End Class
