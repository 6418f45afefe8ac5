using System;
using System.IO;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Runtime.Remoting.Lifetime;
using System.Threading;
using System.Windows.Forms;

namespace DorvoNor
{
    /// <summary>
    /// The connector's window. It publishes PridaLix.SIST as "SISTServer" on tcp 8283, where 004 looks for it,
    /// shows what SIST logs, opens the consent window and the lists SIST asks for and works SIST's queue of documents
    /// to send.
    /// </summary>
    public partial class frmDorvoNor : Form
    {
        private TcpChannel canale;
        private ClientSponsor sponsor;
        private int giri_coda = 0;

        public frmDorvoNor()
        {
            InitializeComponent();
        }

        private void frmDorvoNor_Load(object sender, EventArgs e)
        {
            // SIST's events are raised on the remoting threads: each handler moves its work onto this window's thread.
            PridaLix.SIST.LogEvent += SIST_LogEvent;
            PridaLix.SIST.FocusRequest += SIST_FocusRequest;
            PridaLix.SIST.ShowFSE += SIST_ShowFSE;
            PridaLix.SIST.ShowAnagrafica += SIST_ShowAnagrafica;
            PridaLix.SIST.ShowEsenzioni += SIST_ShowEsenzioni;

            // The doctor who works with the connector is the one of the practice's medico.ini beside the program.
            if (File.Exists(Path.Combine(Application.StartupPath, "medico.ini")))
                global::Global.CodiceMedicoLogin = File.ReadAllText(Path.Combine(Application.StartupPath, "medico.ini")).Trim();

            // SIST keeps the documents to send next to the program.
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, "coda_invio"));
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, "cda_inviati"));

            canale = new TcpChannel(8283);
            ChannelServices.RegisterChannel(canale, false);
            Global.sistService = new PridaLix.SIST();
            RemotingServices.Marshal(Global.sistService, "SISTServer", typeof(PridaLix.SIST));
            // The sponsor renews the published object's lease each time it runs out, so it never expires.
            sponsor = new ClientSponsor();
            sponsor.Register(Global.sistService);
            AggiungiLog("Connettore DorvoNor in ascolto sulla porta 8283");

            // The first pass forces the sending of what was left in the queue; later passes run while SIST is online.
            ElaboraCoda(true);
            timerCoda.Start();
        }

        private void timerCoda_Tick(object sender, EventArgs e)
        {
            // Every tenth pass is forced, so the queue is tried again after SIST went offline.
            giri_coda++;
            ElaboraCoda(giri_coda % 10 == 0);
        }

        private void ElaboraCoda(bool forza)
        {
            ThreadPool.QueueUserWorkItem(delegate
            {
                try
                {
                    Global.sistService.processQueue(forza);
                }
                catch (Exception ex)
                {
                    AggiungiLog("Errore nell'elaborazione della coda: " + ex.Message);
                }
                AggiornaCoda();
            });
        }

        private void AggiornaCoda()
        {
            if (InvokeRequired) { BeginInvoke(new MethodInvoker(AggiornaCoda)); return; }
            lblCoda.Text = "Documenti in coda: " + PridaLix.SIST.inQueue;
        }

        private void AggiungiLog(string testo)
        {
            if (InvokeRequired) { BeginInvoke(new Action<string>(AggiungiLog), testo); return; }
            lstLog.Items.Add(DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") + "  " + testo);
            lstLog.TopIndex = lstLog.Items.Count - 1;
        }

        private void SIST_LogEvent(object sender, EventArgs e)
        {
            AggiungiLog(((PridaLix.MyEventArgs)e).codice_fiscale);
        }

        private void SIST_FocusRequest(object sender, EventArgs e)
        {
            BeginInvoke(new MethodInvoker(delegate
            {
                if (WindowState == FormWindowState.Minimized) WindowState = FormWindowState.Normal;
                Activate();
            }));
        }

        private void SIST_ShowFSE(object sender, EventArgs e)
        {
            PridaLix.MyEventArgsFull dati = (PridaLix.MyEventArgsFull)e;
            BeginInvoke(new MethodInvoker(delegate
            {
                AggiungiLog("Richiesta consenso FSE per il paziente " + dati.cf);
                frmConsenso frm = new frmConsenso();
                frm.Show(this);
                frm.setData(dati.cf, dati.cf_medico, dati.codice_medico_connessione, dati.percorso_database);
            }));
        }

        // The regional code of the two lists is the doctor code 004 gives callPrescrizione as cod_regionale, which the
        // requests carry as the connection's doctor code.
        private void SIST_ShowAnagrafica(object sender, EventArgs e)
        {
            PridaLix.MyEventArgs dati = (PridaLix.MyEventArgs)e;
            MostraElenco("Richiesta anagrafica assistiti per il medico " + dati.codice_fiscale,
                delegate { Global.sistService.callGetElencoAssistiti(dati.codice_fiscale, dati.codice_medico_connessione); },
                delegate (frmElenco frm) { frm.setAssistiti(PridaLix.SIST.elencoAssistiti); });
        }

        private void SIST_ShowEsenzioni(object sender, EventArgs e)
        {
            PridaLix.MyEventArgsConPaziente dati = (PridaLix.MyEventArgsConPaziente)e;
            MostraElenco("Richiesta esenzioni del paziente " + dati.cf_paziente + " per il medico " + dati.codice_fiscale,
                delegate { Global.sistService.callGetEsenzioniPaziente(dati.codice_fiscale, dati.codice_medico_connessione, dati.cf_paziente); },
                delegate (frmElenco frm) { frm.setEsenzioni(dati.cf_paziente, PridaLix.SIST.elencoEsenti); });
        }

        /// <summary>
        /// On the window's thread: the SIST request, then a new list window filled with what it left. A SIST fault is
        /// logged by the library, which keeps its message for the message box.
        /// </summary>
        private void MostraElenco(string log, MethodInvoker richiesta, Action<frmElenco> riempi)
        {
            BeginInvoke(new MethodInvoker(delegate
            {
                AggiungiLog(log);
                try
                {
                    richiesta();
                }
                catch (Exception)
                {
                    MessageBox.Show(Global.sistService.last_error_message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
                frmElenco frm = new frmElenco();
                frm.Show(this);
                riempi(frm);
            }));
        }
    }
}
