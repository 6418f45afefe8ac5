/*
 * Shows and edits one patient's consents, read from and sent through Global.sistService. setData
 * must run first: it stores the patient and doctor codes, initialises the database and calls
 * UpdateData. UpdateData fills the status labels and radio buttons from the last agreements
 * response. The labels' texts ("SI", "NO", "N.P.") act as the form's record of the current values:
 * the save handlers compare the radio choices against them and rewrite them after a successful
 * call, rather than reloading. The two MODIFICA buttons open edit panels that sit at the same
 * position, so only one may be open at a time.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DorvoNor
{
    public partial class frmConsenso : Form
    {
        /// <summary>
        /// Patient code; while it is null UpdateData does nothing, so nothing loads before setData.
        /// </summary>
        private string cf;
        private string cf_medico;
        private bool privacy_accettata;
        /// <summary>
        /// Set by UpdateData (age under 18); the save handlers then require a valid legal
        /// representative code and send a representative type.
        /// </summary>
        private bool paziente_minorenne;
        private string percorso_database = "", codice_medico = "";
        public frmConsenso()
        {
            InitializeComponent();
        }
        public void setData(string newcf, string newcf_medico, string cod_medico,string connessione)
        {
            cf = newcf;
            cf_medico = newcf_medico;
            percorso_database = connessione;
            codice_medico = cod_medico;
            // Runs before UpdateData so the database is ready when the patient is looked up.
            database.initialize(codice_medico, percorso_database);

            UpdateData();
        }

        private void dateTimePicker1_ValueChanged(object sender, EventArgs e)
        {
            UpdateData();
        }

        private void UpdateData()
        {
            // Guards calls that arrive before setData has supplied a patient code.
            if (cf == null) return;
            Cursor.Current = Cursors.WaitCursor;
            lblStatus.Text = "Caricamento dati in corso...";
            
            try
            {
                dati_pazienti paziente_selezionato = new apazienti().getItem(cf, "ASS");
                if (paziente_selezionato != null)
                {
                    lblPaziente.Text = paziente_selezionato.cognome + " " + paziente_selezionato.nome;
                    // For example, an age of 17 marks the patient as a minor and shows the
                    // representative panel; 18 hides it.
                    if (pazienti.EtaAsInt(paziente_selezionato.datanascita) < 18) paziente_minorenne = true; else paziente_minorenne = false;
                    pnlMinore.Visible = paziente_minorenne;

                    // The call returns nothing that is used here; the result is read afterwards
                    // from the static last_agreements_response, so this call must come first.
                    Global.sistService.callGetAgreements(cf_medico, cf);
                    if (PridaLix.SIST.last_agreements_response != null)
                    {
                        // Maps the raw value to a label: exactly "none" gives "N.P.", any casing
                        // of "true" gives "SI", anything else gives "NO". For example, "True"
                        // gives SI and "false" gives NO, while "None" gives NO because the first
                        // comparison is case-sensitive.
                        lblConsenso.Text = PridaLix.SIST.last_agreements_response.isInformativaAccettata == "none" ? "N.P." : PridaLix.SIST.last_agreements_response.isInformativaAccettata.ToLower() == "true" ? "SI" : "NO";
                        // Once the privacy notice is accepted, the accept button stays disabled,
                        // since UpdateData is rerun after acceptance.
                        if (lblConsenso.Text == "SI") { 
                            btnConsenso.Enabled = false;
                            privacy_accettata = true;   
                        }
                        else btnConsenso.Enabled = true;

                        List<PridaLix.ServiceReference4.Consenso> Consensi = PridaLix.SIST.last_agreements_response.consensoList.ToList<PridaLix.ServiceReference4.Consenso>();

                        PridaLix.ServiceReference4.Consenso c = Consensi.Find(x => x.name == "Alimentazione");
                        lblAlimentazione.Text = c.value == "none" ? "N.P." : c.value.ToLower() == "true" ? "SI" : "NO";
                        c = Consensi.Find(x => x.name == "Consultazione");
                        lblConsultazione.Text = c.value == "none" ? "N.P." : c.value.ToLower() == "true" ? "SI" : "NO";
                        c = Consensi.Find(x => x.name == "Pregresso");  
                        lblPregresso.Text = c.value == "none" ? "N.P." : c.value.ToLower() == "true" ? "SI" : "NO";

                        // Any label other than "SI", including "N.P.", selects the refusing
                        // option. Alimentazione is set before Consultazione because setting these
                        // radios fires the CheckedChanged checks below, which read
                        // rdoAlimentazione1.
                        if (lblAlimentazione.Text == "SI") rdoAlimentazione1.Checked = true; else rdoAlimentazione2.Checked = true;
                        if (lblConsultazione.Text == "SI") rdoConsultazione1.Checked = true; else rdoConsultazione2.Checked = true;
                        if (lblPregresso.Text == "SI") rdoPregresso1.Checked = true; else rdoPregresso2.Checked = true;

                        lblConsenso.ForeColor = lblConsenso.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                        lblAlimentazione.ForeColor = lblAlimentazione.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                        lblConsultazione.ForeColor = lblConsultazione.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                        lblPregresso.ForeColor = lblPregresso.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                        // The loading message is cleared only here, so it stays visible when the
                        // patient or the response is missing.
                        lblStatus.Text = "";
                    }     
                }
                Cursor.Current = Cursors.Default;
            }
            catch (Exception genEx)
            {
                Cursor.Current = Cursors.Default;
                lblStatus.Text = genEx.Message;
            }
        }
        // bottone visualizza informativa
        private void button1_Click(object sender, EventArgs e)
        {
            frmPrivacy frm = new frmPrivacy();
            frm.setData(cf, cf_medico);
            frm.ShowDialog();
        }

        // modifica alimentazione e consultazione
        private void button2_Click(object sender, EventArgs e)
        {
            panel3.Visible = true;
            // Both MODIFICA buttons are disabled so the overlapping panel4 cannot be opened over
            // panel3.
            button2.Enabled = false;
            button5.Enabled = false;
        }
        
        // modifica consenso pregresso
        private void button5_Click(object sender, EventArgs e)
        {
            panel4.Visible = true;
            button2.Enabled = false;
            button5.Enabled = false;
        }

        // annulla modifica alimentazione consult
        private void button8_Click(object sender, EventArgs e)
        {
            panel3.Visible = false;
            button2.Enabled = true;
            button5.Enabled = true;
        }

        // annulla mod pregresso
        private void button10_Click(object sender, EventArgs e)
        {
            panel4.Visible = false;
            button2.Enabled = true;
            button5.Enabled = true;
        }

        // esuegui modifica alimentazione e consultazione
        private void btnConsultazione_Click(object sender, EventArgs e)
        {
            // Despite their names, the "locali" flag tracks a change to Alimentazione and the
            // "sistema" flag a change to Consultazione. Each starts as changed and is cleared only
            // when the radio matches an "SI" or "NO" label, so a label of "N.P." always counts as
            // a change.
            bool modificati_consensi_sistema = true;
            bool modificati_consensi_locali = true;

            if (rdoAlimentazione1.Checked && lblAlimentazione.Text == "SI") modificati_consensi_locali = false;
            if (rdoAlimentazione2.Checked && lblAlimentazione.Text == "NO") modificati_consensi_locali = false;
            if (rdoConsultazione1.Checked && lblConsultazione.Text == "SI") modificati_consensi_sistema = false;
            if (rdoConsultazione2.Checked && lblConsultazione.Text == "NO") modificati_consensi_sistema = false;

            // Repeats the check done in the radio handlers, in case the selection reached this
            // state another way.
            if (rdoConsultazione1.Checked && !rdoAlimentazione1.Checked)
            {
                MessageBox.Show("Non è possibile impostare il consenso alla consultazione senza consenso all'alimentazione", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // These checks run before the no-change test, so a minor with an empty or invalid
            // representative code is stopped even when nothing changed.
            if (paziente_minorenne && txtLegale.Text == "") { 
                MessageBox.Show("Il codice fiscale del rappresentante legale è obbligatorio per i pazienti minorenni", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return; 
            }

            if (paziente_minorenne && !pazienti.isCFFormalmenteValido(txtLegale.Text))
            {
                MessageBox.Show("Il codice fiscale del rappresentante legale non è valido", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // With nothing changed, the panel simply closes, as if Annulla were pressed.
            if (!modificati_consensi_locali && !modificati_consensi_sistema)
            {
                button8_Click(sender,e);
                return;
            }

            Cursor.Current = Cursors.WaitCursor;
            lblStatus.Text = "Aggiornamento dati in corso...";

            try
            {
                // Adults send an empty type; minors send "GEN" when Genitore (radioButton1) is
                // selected, otherwise "TUT".
                string tipo_paziente = "";
                if (paziente_minorenne)
                {
                    tipo_paziente = radioButton1.Checked ? "GEN" : "TUT";
                }
                // The privacy flag comes from the current label, and the last argument is always
                // false. Success is read afterwards from the static last_set_agreements_response.
                Global.sistService.callSetAgreements(cf_medico, cf, txtLegale.Text, tipo_paziente, lblConsenso.Text == "SI", rdoAlimentazione1.Checked, rdoConsultazione1.Checked,false);
                Cursor.Current = Cursors.Default;
                if (PridaLix.SIST.last_set_agreements_response)
                {
                    lblAlimentazione.Text = rdoAlimentazione1.Checked ? "SI" : "NO";
                    lblAlimentazione.ForeColor = lblAlimentazione.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                    lblConsultazione.Text = rdoConsultazione1.Checked ? "SI" : "NO";
                    lblConsultazione.ForeColor = lblConsultazione.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                    // Refusing Alimentazione also shows Pregresso as "NO" locally, matching the
                    // rule enforced in btnPregresso_Click.
                    if (!rdoAlimentazione1.Checked) lblPregresso.Text = "NO";
                    lblPregresso.ForeColor = lblPregresso.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                    lblStatus.Text = "";
                    MessageBox.Show("Operazione completata con successo.", "Modifica consensi", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    // When the response is false, this branch is skipped: the panel stays open and
                    // the status text keeps the update message.
                    button8_Click(sender, e);
                }

            }
            catch (Exception genEx)
            {
                lblStatus.Text = "";
                Cursor.Current = Cursors.Default;
                MessageBox.Show(genEx.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        // esegue modifica consenso pregresso
        private void btnPregresso_Click(object sender, EventArgs e)
        {
            // Selecting the value already shown closes the panel without a call.
            if (rdoPregresso1.Checked == true && lblPregresso.Text == "SI")
            {
                button10_Click(sender, e);
                return;
            } 
            if (rdoPregresso2.Checked == true && lblPregresso.Text == "NO")
            {
                button10_Click(sender, e);
                return;
            }
            // Any current value other than "NO", including "N.P.", cannot be refused here; the
            // message sends the user to refusing Alimentazione instead.
            if (rdoPregresso2.Checked == true && lblPregresso.Text != "NO")
            {
                MessageBox.Show("Non è possibile revocare il consenso al pregresso. Per effettuare questa operazione è necessario revocare il consenso all'alimentazione.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Only an explicit "NO" for Alimentazione blocks granting; "N.P." passes this check.
            if (rdoPregresso1.Checked == true && lblAlimentazione.Text == "NO")
            {
                MessageBox.Show("Non è possibile prestare il consenso al pregresso senza il consenso all'alimentazione.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            if (paziente_minorenne && txtLegale.Text == "")
            {
                MessageBox.Show("Il codice fiscale del rappresentante legale è obbligatorio per i pazienti minorenni", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            if (paziente_minorenne && !pazienti.isCFFormalmenteValido(txtLegale.Text))
            {
                MessageBox.Show("Il codice fiscale del rappresentante legale non è valido", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            Cursor.Current = Cursors.WaitCursor;
            lblStatus.Text = "Aggiornamento dati in corso...";

            try
            {
                string tipo_paziente = "";
                if (paziente_minorenne) tipo_paziente = radioButton1.Checked ? "GEN" : "TUT";
                // Unlike the other save handler, success comes straight from the call's return
                // value, and only Pregresso is sent.
                if (Global.sistService.callConsensoPregresso(cf_medico, cf, txtLegale.Text, tipo_paziente, rdoPregresso1.Checked))
                {
                    Cursor.Current = Cursors.Default;
                    lblPregresso.Text = rdoPregresso1.Checked ? "SI" : "NO";
                    lblPregresso.ForeColor = lblPregresso.Text == "SI" ? Color.DarkOliveGreen : System.Drawing.Color.OrangeRed;
                    lblStatus.Text = "";
                    MessageBox.Show("Operazione completata con successo.", "Modifica consensi", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    button10_Click(sender, e);
                }
                

                Cursor.Current = Cursors.Default;
            }
            catch (Exception genEx)
            {
                Cursor.Current = Cursors.Default;
                lblStatus.Text = "";
                MessageBox.Show(genEx.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        private void rdoConsultazione2_Click(object sender, EventArgs e)
        {
           
        }

        // controlla se è possibile rilasciare il consenso alla consultazione
        private void rdoConsultazione1_CheckedChanged(object sender, EventArgs e)
        {
            if (rdoConsultazione1.Checked && !rdoAlimentazione1.Checked)
            {
                MessageBox.Show("Non è possibile impostare il consenso alla consultazione senza consenso all'alimentazione", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                rdoConsultazione1.Checked = false;
                rdoConsultazione2.Checked = true;
                return;
            }
        }

        private void rdoAlimentazione2_CheckedChanged(object sender, EventArgs e)
        {
            // Fires for both checking and unchecking rdoAlimentazione2. When it is unchecked,
            // rdoAlimentazione1 is checked, so the condition fails and only a refusal while
            // Consultazione is granted is undone.
            if (rdoConsultazione1.Checked && !rdoAlimentazione1.Checked)
            {
                MessageBox.Show("Non è possibile impostare il consenso alla consultazione senza consenso all'alimentazione", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                rdoAlimentazione1.Checked = true;
                return;
            }
        }

        private void button3_Click_1(object sender, EventArgs e)
        {

        }

        private void btnConsenso_Click(object sender, EventArgs e)
        {
            // The user must confirm with OK before anything is sent; any other answer leaves
            // everything as it was.
            if (MessageBox.Show(this, "Attenzione: l'operazione non è revocabile.\r\n Vuoi continuare? ", "Attenzione", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) != DialogResult.OK) return;

            Cursor.Current = Cursors.WaitCursor;
            lblStatus.Text = "Aggiornamento dati in corso...";

            try
            {
                if(Global.sistService.callConsensoPrivacy(cf_medico, cf, true))
                {
                    lblStatus.Text = "";
                    MessageBox.Show("Operazione completata con successo.", "Modifica consensi", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    // Reloads everything from the service, so the label turns "SI" and the button
                    // is disabled if the acceptance was recorded.
                    UpdateData();
                }



                Cursor.Current = Cursors.Default;
            }
            catch (Exception genEx)
            {
                Cursor.Current = Cursors.Default;
                lblStatus.Text = "";
                MessageBox.Show(genEx.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }


    }
}
