/*
 * Fills a read-only notice dialog from one call to setData. The patient label first shows the bare
 * fiscal code and is then improved from the patients table when a row is found. The doctor label
 * shows the doctor's code, and the text box receives a fixed Italian text on the feeding,
 * consultation and past-documents consents. The form keeps no state between calls.
 */
using System;
using System.Windows.Forms;

namespace DorvoNor
{
    /// <summary>
    /// Shows the notice on the Electronic Health Record (FSE) that the patient reads before giving the consents
    /// managed in frmConsenso.
    /// </summary>
    public partial class frmPrivacy : Form
    {
        public frmPrivacy()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Fills the notice for the patient and the doctor who shows it. The patient is read from the database
        /// frmConsenso has initialized.
        /// </summary>
        public void setData(string cf, string cf_medico)
        {
            // The bare code is written first, so the label still names the patient when the lookup
            // gives null or throws.
            lblPaziente.Text = "Paziente: " + cf;
            try
            {
                // The lookup uses the code and the literal "ASS". A null result leaves the label
                // from the step above, and a found row gives, for example, "Paziente: surname name
                // (code)".
                dati_pazienti paziente = new apazienti().getItem(cf, "ASS");
                if (paziente != null) lblPaziente.Text = "Paziente: " + paziente.cognome + " " + paziente.nome + " (" + cf + ")";
            }
            catch (Exception genEx)
            {
                // A failed lookup does not stop the form. Its message is appended, as in
                // "Paziente: code - message", and the doctor and notice are still filled.
                lblPaziente.Text += " - " + genEx.Message;
            }
            lblMedico.Text = "Medico: " + cf_medico;
            txtInformativa.Text =
                "INFORMATIVA SUL FASCICOLO SANITARIO ELETTRONICO (FSE)\r\n\r\n" +
                "Il Fascicolo Sanitario Elettronico è l'insieme dei dati e dei documenti digitali di tipo sanitario e sociosanitario " +
                "generati da eventi clinici presenti e trascorsi che riguardano l'assistito.\r\n\r\n" +
                "Alimentazione: con il consenso all'alimentazione i documenti prodotti dai medici e dalle strutture del Servizio Sanitario " +
                "(prescrizioni, certificati, profilo sanitario sintetico) vengono inseriti nel Fascicolo.\r\n\r\n" +
                "Consultazione: con il consenso alla consultazione i professionisti sanitari che prendono in cura l'assistito possono " +
                "consultare i documenti del Fascicolo. Il consenso alla consultazione richiede il consenso all'alimentazione.\r\n\r\n" +
                "Pregresso: con il consenso al pregresso vengono resi disponibili nel Fascicolo anche i documenti prodotti prima " +
                "dell'espressione del consenso all'alimentazione.\r\n\r\n" +
                "I consensi sono facoltativi e la loro mancanza non pregiudica il diritto all'assistenza. Il consenso all'alimentazione " +
                "e quello alla consultazione possono essere revocati in qualsiasi momento; la presa visione della presente informativa " +
                "non è revocabile.\r\n\r\n" +
                "Per i minori e per gli assistiti sottoposti a tutela i consensi sono espressi dal genitore o dal tutore.";
            // Puts the caret at the start with an empty selection, so reading begins at the
            // notice's title.
            txtInformativa.Select(0, 0);
        }
    }
}
