using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net.Sockets;
using System.Reflection;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using System.Threading;
using System.Windows.Forms;
using Xunit;

namespace DorvoNor.Tests
{
    /// <summary>
    /// Starts dorvonor.exe as 004 does (or its window in this process, to read the lists it opens) and reaches it as
    /// 004's Globali.getRemoteService does: tcp://localhost:8283/SISTServer.
    /// </summary>
    public class ConnettoreTests : IClassFixture<Fixture>
    {
        private readonly Fixture db;

        public ConnettoreTests(Fixture db)
        {
            this.db = db;
        }

        [Fact]
        public void Il_connettore_risponde_al_ping_e_porta_le_chiamate_al_SIST()
        {
            string cartella = Path.GetDirectoryName(typeof(Fixture).Assembly.Location);
            // Starts this test host's own executable with dorvonor.exe as its argument, working in
            // the folder of the test assembly.
            ProcessStartInfo psi = new ProcessStartInfo(Process.GetCurrentProcess().MainModule.FileName, "dorvonor.exe");
            psi.WorkingDirectory = cartella;
            psi.UseShellExecute = false;
            Process connettore = Process.Start(psi);
            try
            {
                // Waits until the child process accepts connections, because Activator.GetObject
                // alone never contacts the server.
                AttendiPorta(8283);
                // RegisterChannel throws when a channel with the same name is already registered,
                // so the client channel is registered only once per process.
                if (ChannelServices.GetChannel("tcp") == null)
                    ChannelServices.RegisterChannel(new TcpChannel(), false);
                PridaLix.SIST remote = (PridaLix.SIST)Activator.GetObject(typeof(PridaLix.SIST), "tcp://localhost:8283/SISTServer");

                Assert.Equal("pong", remote.ping());

                // The notice accepted through the connector is what SIST then reports for the patient.
                string cf = db.NuovoPaziente("REMOTO", new DateTime(1970, 5, 1));
                Assert.True(remote.callConsensoPrivacy(Fixture.CfMedico, cf, true));
                // callGetAgreements runs on a local SIST instance, and its answer is read from the
                // static last_agreements_response.
                new PridaLix.SIST().callGetAgreements(Fixture.CfMedico, cf);
                Assert.Equal("true", PridaLix.SIST.last_agreements_response.isInformativaAccettata);
            }
            finally
            {
                // Killing the process frees port 8283 for the other test, even after a failed
                // assertion.
                connettore.Kill();
                connettore.WaitForExit();
            }
        }

        [Fact]
        public void Anagrafica_ed_esenzioni_chieste_da_004_si_aprono_nel_connettore()
        {
            // Two patients in a town of this run; the first one's prescription carries an exemption (E01 when printed).
            string istat = "9" + db.CodiceMedico.Substring(1);
            db.Exec("datibase", "INSERT INTO [Codice Fiscale] (CodiceISTAT, Comune, CAP) VALUES (@p0, 'ROMA', '00100')", istat);
            db.Exec("datibase", "INSERT INTO TicketTab (ID, NuovoCod, Ticket, Codice_Stampa_Farmaci, Codice_Stampa_Prestazioni) VALUES (@p0, @p1, 'PATOLOGIA', 'E01', 'E01')",
                900000 + int.Parse(db.CodiceMedico.Substring(1)), db.CodiceMedico);
            string[] pazienti = { db.NuovoPaziente("ESENTE", new DateTime(1960, 4, 2)), db.NuovoPaziente("NONESENTE", new DateTime(1985, 9, 20)) };
            for (int i = 0; i < 2; i++)
            {
                // Region 160 with ASL 101 matches the "160101" later passed to callPrescrizione.
                db.Exec("DB" + db.CodiceMedico, "UPDATE [Anagrafica Pazienti] SET Regione = '160', ASLa = '101', Sesso = 'F', Residenza = @p1, [Età] = '50', TipoAssistito = 'SSN' WHERE Codice = @p0", pazienti[i], istat);
                // The prescriptions are numbered 901 and 902. Only the first one's Esenzione holds
                // the doctor code, which is TicketTab's NuovoCod.
                db.Exec("DB" + db.CodiceMedico, "INSERT INTO Ricette (Prog, Codice, Data, Esenzione, TipoRicetta, FlagStampa) VALUES (@p1, @p0, @p2, '', 'F', 0); " +
                    "INSERT INTO Prescrizioni (UID, Pr, Codice, Data, Ricetta, TipoPresc, CodPresc, Descrizione, [Quantità], FlagStampa, Suggerita, Esenzione) " +
                    "VALUES (NEWID(), 1, @p0, @p2, @p1, 'F', '012745093', 'TACHIPIRINA 500MG 20 CPR', 1, 0, 0, @p3)", pazienti[i], 901 + i, DateTime.Today, i == 0 ? db.CodiceMedico : "");
            }
            // The doctor's card (pennetta/<CF>.pfx) beside the program, made as start.sh makes it.
            string carta = Path.Combine(Application.StartupPath, "pennetta", Fixture.CfMedico + ".pfx");
            if (!File.Exists(carta))
            {
                Directory.CreateDirectory(Path.GetDirectoryName(carta));
                string chiave = Path.GetTempFileName();
                foreach (string comando in new[] { "req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=" + Fixture.CfMedico + " -keyout " + chiave + " -out " + chiave + ".crt",
                    "pkcs12 -export -inkey " + chiave + " -in " + chiave + ".crt -out " + carta + " -passout pass: -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1" })
                    Process.Start(new ProcessStartInfo("openssl", comando) { UseShellExecute = false, RedirectStandardError = true }).WaitForExit();
            }

            // The connector's window in this process, on a thread of its own as dorvonor.exe runs it, so its lists can be
            // read; it registers the channel "tcp" on 8283 itself.
            IChannel cliente = ChannelServices.GetChannel("tcp");
            // The connector registers its own "tcp" channel, and that would clash with a client
            // channel left over from the other test.
            if (cliente != null) ChannelServices.UnregisterChannel(cliente);
            frmDorvoNor connettore = null;
            Exception errore = null;
            ManualResetEvent pronto = new ManualResetEvent(false);
            Thread ui = new Thread(delegate ()
            {
                // ThrowException lets an error in the form's message loop leave Application.Run
                // and reach the catch block. Setting pronto there stops the main thread from
                // waiting the full 30 seconds.
                WindowsFormsSynchronizationContext.AutoInstall = false;
                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException, false);
                try
                {
                    connettore = new frmDorvoNor();
                    connettore.Shown += delegate { pronto.Set(); };
                    Application.Run(connettore);
                }
                catch (Exception e) { errore = e; pronto.Set(); }
            });
            ui.SetApartmentState(ApartmentState.STA);
            ui.Start();
            Assert.True(pronto.WaitOne(30000));
            // The rows of the connector's list window with the given title, once it is open.
            Func<string, List<string[]>> righe = delegate (string titolo)
            {
                // Polls up to 300 times at 100 ms intervals, about 30 seconds, and stops early if
                // the UI thread has failed. Invoke runs the lookup on the form's own thread, and
                // the lookup returns null while the window is not open yet.
                for (int i = 0; i < 300 && errore == null; i++, Thread.Sleep(100))
                {
                    List<string[]> trovate = (List<string[]>)connettore.Invoke(new Func<List<string[]>>(delegate
                    {
                        Form elenco = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f is frmElenco && f.Text == titolo);
                        if (elenco == null) return null;
                        DataGridView griglia = (DataGridView)typeof(frmElenco).GetField("dgvElenco", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(elenco);
                        return griglia.Rows.Cast<DataGridViewRow>().Select(r => r.Cells.Cast<DataGridViewCell>().Select(c => Convert.ToString(c.Value)).ToArray()).ToList();
                    }));
                    if (trovate != null) return trovate;
                }
                // The UI thread's error, when there is one, becomes the inner exception.
                throw new TimeoutException("Nessuna finestra \"" + titolo + "\" nel connettore", errore);
            };
            try
            {
                // This check sits inside the try block, so the finally block still closes the
                // window and clears the shared state.
                Assert.Null(errore);
                PridaLix.SIST remote = (PridaLix.SIST)Activator.GetObject(typeof(PridaLix.SIST), "tcp://localhost:8283/SISTServer");
                // The prescriptions sent as 004's RicetteSingole sends them in region 160; the regional code is the doctor code.
                for (int i = 0; i < 2; i++)
                {
                    Assert.Equal("", remote.callPrescrizione(pazienti[i], (901 + i).ToString(), db.CodiceMedico, Fixture.CfMedico, "MARIO", "ROSSI", "160101", db.CodiceMedico, db.Server, false, false, false, false, false));
                    // Deletes the files each send left in coda_invio, found by the doctor's CF and
                    // the IUP of the last check response.
                    foreach (string documento in Directory.GetFiles(Path.Combine(Application.StartupPath, "coda_invio"), Fixture.CfMedico + "-" + PridaLix.SIST.last_check_response.IUP + "*"))
                        File.Delete(documento);
                }
                string oggi = DateTime.Today.ToString("dd/MM/yyyy");

                // 004's "-EsciM|Anagrafica|<codice medico>" and "-EsciM|Esenzioni|<codice medico>|'<CF paziente>'".
                remote.callShowFormAnagrafica(Fixture.CfMedico, db.CodiceMedico, db.Server);
                List<string[]> assistiti = righe("Elenco assistiti");
                Assert.Equal(new[] { pazienti[0], "ESENTE PROVA", "02/04/1960", oggi, "" }, assistiti.Single(r => r[0] == pazienti[0]));
                Assert.Equal(new[] { pazienti[1], "NONESENTE PROVA", "20/09/1985", oggi, "" }, assistiti.Single(r => r[0] == pazienti[1]));

                remote.callShowFormEsenzioni(Fixture.CfMedico, db.CodiceMedico, db.Server, "'" + pazienti[0] + "'");
                Assert.Equal(new[] { "Esenzioni E", "E01", "", oggi, "" }, righe("Esenzioni del paziente " + pazienti[0]).Single());
            }
            finally
            {
                // Close is invoked only when the form exists and its loop has not failed. Join
                // then waits for Application.Run to return.
                if (connettore != null && errore == null) connettore.Invoke(new MethodInvoker(connettore.Close));
                ui.Join();
                // What the connector leaves in this process: its channel on 8283 and its handlers of SIST's events.
                ChannelServices.UnregisterChannel(ChannelServices.GetChannel("tcp"));
                // Clears SIST's static event fields by reflection, so their handlers do not keep
                // the connector's form alive.
                foreach (string evento in new[] { "LogEvent", "FocusRequest", "ShowFSE", "ShowAnagrafica", "ShowEsenzioni" })
                    typeof(PridaLix.SIST).GetField(evento, BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);
            }
        }

        static void AttendiPorta(int porta)
        {
            // Tries 300 times at 100 ms intervals, about 30 seconds, before giving up.
            for (int i = 0; i < 300; i++)
            {
                try
                {
                    using (TcpClient c = new TcpClient("127.0.0.1", porta)) return;
                }
                catch (SocketException)
                {
                    Thread.Sleep(100);
                }
            }
            throw new TimeoutException("dorvonor.exe non risponde sulla porta " + porta);
        }
    }
}
