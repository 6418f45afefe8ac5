/*
 * Drives the consent window as it runs in the connector, on a dedicated STA thread, and reaches
 * its private controls and click handlers by reflection. Message boxes the window shows are caught
 * by a WinForms timer, which records their text and presses OK. Each test makes a new patient in
 * the fixture's catalog, opens one or more windows with Apri, and reads back the consent labels.
 * The last test puts an HTTP relay between the window and the SIST service by swapping PridaLix's
 * SISTBaseUrl setting, then restores it.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using System.Xml.Linq;
using Xunit;

namespace DorvoNor.Tests
{
    /// <summary>
    /// The consent window as the connector opens it on a ShowFSE request: the patient from the doctor's catalog,
    /// the consents from the SIST stand-in, changed through the window's own buttons. Message boxes are answered OK.
    /// </summary>
    public class ConsensoTests : IClassFixture<Fixture>
    {
        /// <summary>
        /// Shared by every test of the class, because xUnit builds an IClassFixture once per class.
        /// </summary>
        private readonly Fixture db;
        /// <summary>
        /// Holds every window Apri opens; SulThreadUI closes them all in its finally block, on the
        /// same thread that created them.
        /// </summary>
        private readonly List<Form> aperte = new List<Form>();

        public ConsensoTests(Fixture db)
        {
            this.db = db;
            // Each test instance installs a new SIST object as the global service the window
            // calls.
            DorvoNor.Global.sistService = new PridaLix.SIST();
        }

        /// <summary>Runs a test's steps on one UI thread of its own, which closes the windows it opened.</summary>
        private void SulThreadUI(MethodInvoker prova)
        {
            // Written on the UI thread and read on the test thread only after Join, so the test
            // fails with the error raised by its own steps.
            Exception errore = null;
            Thread t = new Thread(delegate ()
            {
                // As in the connector's start: no WinForms synchronization context, see DorvoNor.Program.
                WindowsFormsSynchronizationContext.AutoInstall = false;
                // An error inside a window's handler fails the test instead of opening a dialog nobody closes.
                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException, false);
                try { prova(); }
                catch (Exception e) { errore = e; }
                finally { foreach (Form f in aperte) f.Close(); }
            });
            // WinForms controls and message boxes need a single-threaded apartment.
            t.SetApartmentState(ApartmentState.STA);
            t.Start();
            t.Join();
            // Capture(...).Throw() rethrows the original exception and keeps its stack trace,
            // instead of wrapping it.
            if (errore != null) System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(errore).Throw();
        }

        private frmConsenso Apri(string cf)
        {
            // Registered before Show, so the window is closed even if Show or setData throws.
            frmConsenso frm = new frmConsenso();
            aperte.Add(frm);
            frm.Show();
            frm.setData(cf, Fixture.CfMedico, db.CodiceMedico, db.Server);
            return frm;
        }

        private static T Campo<T>(frmConsenso frm, string nome)
        {
            // Reads a private field by its name; if frmConsenso renames it, GetField returns null
            // and the GetValue call throws.
            return (T)typeof(frmConsenso).GetField(nome, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(frm);
        }

        private static string Testo(frmConsenso frm, string nome)
        {
            return Campo<Control>(frm, nome).Text;
        }

        /// <summary>Runs one of the window's handlers and returns the text of each message box it shows.</summary>
        private static List<string> Clicca(frmConsenso frm, string gestore)
        {
            // Calls the private handler with the window as sender, as a click would; an exception
            // inside the handler reaches the caller wrapped in a TargetInvocationException.
            return Messaggi(delegate { typeof(frmConsenso).GetMethod(gestore, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(frm, new object[] { frm, EventArgs.Empty }); });
        }

        private static List<string> Messaggi(MethodInvoker azione)
        {
            List<string> messaggi = new List<string>();
            // A WinForms timer ticks on this same thread, so it fires only while a modal message
            // box runs its own message loop inside azione.
            System.Windows.Forms.Timer t = new System.Windows.Forms.Timer();
            t.Interval = 100;
            t.Tick += delegate
            {
                foreach (Form f in Application.OpenForms)
                {
                    // Message boxes are recognised by the type name of the WinForms
                    // implementation's internal form, and their text is read from its private
                    // field.
                    if (f.GetType().Name != "MessageBoxForm") continue;
                    messaggi.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f));
                    foreach (Control c in f.Controls)
                        if (c is Button && c.Text == "OK") { ((Button)c).PerformClick(); return; }
                    return;
                }
            };
            t.Start();
            try
            {
                azione();
            }
            finally
            {
                // Stopped in finally, so no tick from this call can answer a box that a later step
                // opens.
                t.Stop();
                t.Dispose();
            }
            // The texts are in the order the boxes appeared.
            return messaggi;
        }

        [Fact]
        public void Le_etichette_mostrano_NP_SI_NO_come_li_riporta_il_SIST()
        {
            SulThreadUI(delegate
            {
                // Born in 1980, the patient is an adult, so the minor's panel stays hidden; a CF
                // never used before gives N.P. on all four labels.
                string cf = db.NuovoPaziente("ADULTO", new DateTime(1980, 3, 12));
                frmConsenso frm = Apri(cf);
                Assert.Equal("", Testo(frm, "lblStatus"));
                // The label joins the surname given here with the name PROVA that the fixture
                // writes for every patient.
                Assert.Equal("ADULTO PROVA", Testo(frm, "lblPaziente"));
                Assert.False(Campo<Panel>(frm, "pnlMinore").Visible);
                Assert.Equal(new[] { "N.P.", "N.P.", "N.P.", "N.P." }, new[] { Testo(frm, "lblConsenso"), Testo(frm, "lblAlimentazione"), Testo(frm, "lblConsultazione"), Testo(frm, "lblPregresso") });

                // The notice, once accepted, cannot be accepted again.
                Assert.Contains("Operazione completata con successo.", Clicca(frm, "btnConsenso_Click"));
                Assert.Equal("SI", Testo(frm, "lblConsenso"));
                Assert.False(Campo<Button>(frm, "btnConsenso").Enabled);

                // Feeding is set to yes and consultation to no, and both are sent with a single
                // click of the consultation button.
                Campo<RadioButton>(frm, "rdoAlimentazione1").Checked = true;
                Campo<RadioButton>(frm, "rdoConsultazione2").Checked = true;
                Assert.Contains("Operazione completata con successo.", Clicca(frm, "btnConsultazione_Click"));

                // A second window reads the consents back from SIST: the notice and both choices
                // are saved, and the fourth consent, never sent, is still N.P.
                frmConsenso riaperta = Apri(cf);
                Assert.Equal(new[] { "SI", "SI", "NO", "N.P." }, new[] { Testo(riaperta, "lblConsenso"), Testo(riaperta, "lblAlimentazione"), Testo(riaperta, "lblConsultazione"), Testo(riaperta, "lblPregresso") });
            });
        }

        [Fact]
        public void Consultazione_senza_alimentazione_non_viene_inviata()
        {
            SulThreadUI(delegate
            {
                // With no consent recorded, feeding starts as not given, which is what the
                // window's guard checks.
                string cf = db.NuovoPaziente("SENZAALIM", new DateTime(1975, 7, 2));
                frmConsenso frm = Apri(cf);
                // Checking consultation while feeding is denied is undone by the window's own guard.
                Assert.Equal(new[] { "Non è possibile impostare il consenso alla consultazione senza consenso all'alimentazione" },
                    Messaggi(delegate { Campo<RadioButton>(frm, "rdoConsultazione1").Checked = true; }).ToArray());
                // After the message is answered, the guard has moved the choice back to the "no"
                // button.
                Assert.True(Campo<RadioButton>(frm, "rdoConsultazione2").Checked);
            });
        }

        [Fact]
        public void Per_un_minore_serve_il_codice_fiscale_valido_del_rappresentante()
        {
            SulThreadUI(delegate
            {
                // Born ten years before today, the patient is a minor, so the window shows the
                // panel for the legal representative.
                string cf = db.NuovoPaziente("MINORE", DateTime.Today.AddYears(-10));
                frmConsenso frm = Apri(cf);
                Assert.True(Campo<Panel>(frm, "pnlMinore").Visible);
                // The notice is accepted first; the messages of this click are not checked.
                Clicca(frm, "btnConsenso_Click");
                Campo<RadioButton>(frm, "rdoAlimentazione1").Checked = true;

                // With the representative's code left empty, nothing is sent and one message is
                // shown.
                Assert.Equal(new[] { "Il codice fiscale del rappresentante legale è obbligatorio per i pazienti minorenni" }, Clicca(frm, "btnConsultazione_Click").ToArray());
                Campo<TextBox>(frm, "txtLegale").Text = "RSSMRA70A01";
                // An 11-character code is rejected as invalid.
                Assert.Equal(new[] { "Il codice fiscale del rappresentante legale non è valido" }, Clicca(frm, "btnConsultazione_Click").ToArray());
                // A new window still shows feeding as N.P., so neither failed click reached SIST.
                Assert.Equal("N.P.", Testo(Apri(cf), "lblAlimentazione"));

                // A 16-character code is accepted, and the feeding consent is then read back as
                // SI.
                Campo<TextBox>(frm, "txtLegale").Text = "RSSMRA70A01H501S";
                Assert.Contains("Operazione completata con successo.", Clicca(frm, "btnConsultazione_Click"));
                Assert.Equal("SI", Testo(Apri(cf), "lblAlimentazione"));
            });
        }

        [Fact]
        public void Un_consenso_che_manca_nella_risposta_finisce_nello_stato()
        {
            SulThreadUI(delegate
            {
                string cf = db.NuovoPaziente("SENZAPREGRESSO", new DateTime(1965, 11, 30));
                // Settings.Default of the PridaLix assembly is reached by reflection and changed
                // in memory; other code reading SISTBaseUrl through it sees the relay's address.
                ApplicationSettingsBase impostazioni = (ApplicationSettingsBase)typeof(PridaLix.SIST).Assembly.GetType("PridaLix.Properties.Settings").GetProperty("Default").GetValue(null);
                // Kept so the finally block can restore it and so the relay can forward each call
                // to the real address.
                string sist = (string)impostazioni["SISTBaseUrl"];
                // Between the window and the SIST stand-in: the getAgreements answer loses its "Pregresso" consent.
                TcpListener libera = new TcpListener(IPAddress.Loopback, 0);
                libera.Start();
                string indirizzo = "http://127.0.0.1:" + ((IPEndPoint)libera.LocalEndpoint).Port + "/sist/";
                libera.Stop();
                HttpListener tramite = new HttpListener();
                tramite.Prefixes.Add(indirizzo);
                tramite.Start();
                new Thread(delegate ()
                {
                    // Stopping the listener in the finally block makes GetContext throw, which
                    // ends this background thread.
                    while (tramite.IsListening)
                    {
                        HttpListenerContext ctx;
                        try { ctx = tramite.GetContext(); } catch (Exception) { return; }
                        // The path after "/sist/" is appended to the saved base URL, so each
                        // service keeps its own endpoint.
                        HttpWebRequest avanti = (HttpWebRequest)WebRequest.Create(sist + ctx.Request.Url.AbsolutePath.Substring("/sist/".Length));
                        avanti.Method = "POST";
                        avanti.KeepAlive = false;
                        avanti.ContentType = ctx.Request.ContentType;
                        // SOAPAction is copied, because SOAP 1.1 services use it to choose the
                        // operation.
                        avanti.Headers["SOAPAction"] = ctx.Request.Headers["SOAPAction"];
                        using (Stream s = avanti.GetRequestStream()) ctx.Request.InputStream.CopyTo(s);
                        HttpWebResponse risposta;
                        // A SOAP fault arrives with an error status; the WebException's response
                        // is used so the fault and its status still reach the window.
                        try { risposta = (HttpWebResponse)avanti.GetResponse(); } catch (WebException e) { risposta = (HttpWebResponse)e.Response; }
                        XDocument soap;
                        using (risposta)
                        {
                            soap = XDocument.Load(risposta.GetResponseStream());
                            ctx.Response.StatusCode = (int)risposta.StatusCode;
                            ctx.Response.ContentType = risposta.ContentType;
                        }
                        // Removes every Consenso element that has a child name equal to Pregresso;
                        // all other consents pass through unchanged.
                        soap.Descendants().Where(x => x.Name.LocalName == "Consenso" && x.Elements().Any(n => n.Name.LocalName == "name" && n.Value == "Pregresso")).Remove();
                        MemoryStream corpo = new MemoryStream();
                        soap.Save(corpo);
                        ctx.Response.KeepAlive = false;
                        // The edited body differs in length from the answer received, so the
                        // length is set from the new serialisation.
                        ctx.Response.ContentLength64 = corpo.Length;
                        ctx.Response.OutputStream.Write(corpo.ToArray(), 0, (int)corpo.Length);
                        ctx.Response.Close();
                    }
                }) { IsBackground = true }.Start();
                // From here on the window's calls go through the relay.
                impostazioni["SISTBaseUrl"] = indirizzo;
                try
                {
                    frmConsenso frm = Apri(cf);
                    Assert.Equal("N.P.", Testo(frm, "lblConsultazione"));
                    // The missing consent is shown in lower case, unlike N.P. for a consent that
                    // is present but not given, and a message appears in the status label.
                    Assert.Equal("n.p.", Testo(frm, "lblPregresso"));
                    Assert.NotEqual("", Testo(frm, "lblStatus"));
                }
                finally
                {
                    // Restored even when an assertion fails, so later tests call SIST directly.
                    impostazioni["SISTBaseUrl"] = sist;
                    tramite.Stop();
                }
            });
        }
    }
}
