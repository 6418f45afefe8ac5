using System.Windows.Forms;

namespace DorvoNor
{
    /// <summary>
    /// Lists in one grid what SIST answered to a request of 004: the doctor's patients (ShowAnagrafica) or a
    /// patient's exemptions (ShowEsenzioni).
    /// </summary>
    public partial class frmElenco : Form
    {
        public frmElenco()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The patients as callGetElencoAssistiti leaves them: the choice date in descComuneDomicilio, the
        /// revocation date in descComuneNascita.
        /// </summary>
        public void setAssistiti(PridaLix.ServiceReference2.elencoGetListaAssistitiMedico assistiti)
        {
            Text = "Elenco assistiti";
            Colonne("Codice fiscale", "Cognome e nome", "Data di nascita", "Data scelta", "Data revoca");
            foreach (PridaLix.ServiceReference2.assistitoGetListaAssistitiMedico ass in assistiti)
                dgvElenco.Rows.Add(ass.codFiscale, ass.cognome + " " + ass.nome, ass.dataNascita, ass.descComuneDomicilio, ass.descComuneNascita);
        }

        /// <summary>
        /// The patient's exemptions as callGetEsenzioniPaziente leaves them: one patient, his groups, their exemptions.
        /// </summary>
        public void setEsenzioni(string cf_paziente, PridaLix.ServiceReference2.elencoAssistitiEsenti esenti)
        {
            Text = "Esenzioni del paziente " + cf_paziente;
            Colonne("Gruppo", "Codice", "Descrizione", "Dal", "Al");
            foreach (PridaLix.ServiceReference2.assistitoEsente es in esenti)
                foreach (PridaLix.ServiceReference2.gruppoListaEsenti gruppo in es.elencoGruppi)
                    foreach (PridaLix.ServiceReference2.esenzioneListaEsenti esenzione in gruppo.elencoEsenzioni)
                        dgvElenco.Rows.Add(gruppo.descrizioneGruppo, esenzione.codice, esenzione.descrizione, esenzione.dataInizio, esenzione.dataFine);
        }

        private void Colonne(params string[] intestazioni)
        {
            dgvElenco.ColumnCount = intestazioni.Length;
            for (int i = 0; i < intestazioni.Length; i++)
                dgvElenco.Columns[i].HeaderText = intestazioni[i];
        }
    }
}
