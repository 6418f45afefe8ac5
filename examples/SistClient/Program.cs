using System;
using System.Globalization;
using System.Runtime.Remoting.Channels;
using System.Runtime.Remoting.Channels.Tcp;
using PridaLix;
using RalreNia;

namespace SistClient
{
    /// <summary>
    /// README example for PridaLix and RalreNia: reaches the running DorvoNor connector as 004 does
    /// (tcp://localhost:8283/SISTServer, then ping) and has it run the SIST operation named on the command line.
    /// What a call returns (or the error it throws) comes back through remoting. The lists and documents the
    /// library keeps in SIST's static fields stay in the connector's process, so the example asks the same
    /// question with the library in its own process and prints those fields. RalreNia reads the patient from the
    /// doctor's archive (catalog DB&lt;MEDICO&gt; on the SQL Server at 127.0.0.1,SQLSERVER_PORT).
    /// </summary>
    static class Program
    {
        static int Main(string[] a)
        {
            if (a.Length < 1)
            {
                Console.WriteLine("uso: SistClient ping | ruoli CF_MEDICO | assistiti CF_MEDICO REGIONE | esenti CF_MEDICO REGIONE\n" +
                    "     | esenzioni CF_MEDICO REGIONE CF_PAZIENTE | invia-pss CF_MEDICO REGIONE ASL CF_PAZIENTE [NOME COGNOME]\n" +
                    "     | fse CF_MEDICO ASL CF_PAZIENTE [DAL AL] | pss CF_MEDICO ASL CF_PAZIENTE\n" +
                    "     | documento CF_MEDICO ASL CF_PAZIENTE ID_DOCUMENTO [NODO] | oscuramento CF_MEDICO ASL CF_PAZIENTE ID_DOCUMENTO [NODO]");
                return 2;
            }
            string medico = Environment.GetEnvironmentVariable("MEDICO") ?? "100001";
            string server = "127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSERVER_PORT") ?? "14330");
            database.initialize(medico, server);

            // As 004's getRemoteService: a client TCP channel, the published object, a ping.
            ChannelServices.RegisterChannel(new TcpChannel(), false);
            SIST remote = (SIST)Activator.GetObject(typeof(SIST), "tcp://localhost:8283/SISTServer");
            SIST locale = new SIST();
            bool connesso = false;
            try
            {
                Console.WriteLine("connettore: " + remote.ping());
                connesso = true;
                // The connector keeps the message of a failed call in its SIST object, where the example reads it.
                remote.last_error_message = null;
                switch (a[0])
                {
                    case "ping":
                        break;
                    case "ruoli":
                        remote.callGetRuoliStruttureOperatore(a[1]);
                        locale.callGetRuoliStruttureOperatore(a[1]);
                        Console.WriteLine(a[1] + ": " + SIST.descrizioneASLMedico);
                        break;
                    case "assistiti":
                        remote.callGetElencoAssistiti(a[1], a[2]);
                        locale.callGetElencoAssistiti(a[1], a[2]);
                        // The library carries the choice date in descComuneDomicilio and the revocation in descComuneNascita.
                        foreach (var x in SIST.elencoAssistiti)
                            Console.WriteLine(x.codFiscale + "  " + x.cognome + " " + x.nome + "  nato il " + x.dataNascita + "  scelta dal " + x.descComuneDomicilio +
                                (string.IsNullOrEmpty(x.descComuneNascita) ? "" : "  revocata il " + x.descComuneNascita) +
                                (pazienti.getPaziente(x.codFiscale) != null ? "  (in archivio)" : ""));
                        Console.WriteLine(SIST.elencoAssistiti.Count + " assistiti");
                        break;
                    case "esenti":
                    case "esenzioni":
                        if (a[0] == "esenti")
                        {
                            remote.callGetListaEsenti(a[1], a[2]);
                            locale.callGetListaEsenti(a[1], a[2]);
                        }
                        else
                        {
                            Paziente(a[3]);
                            remote.callGetEsenzioniPaziente(a[1], a[2], a[3]);
                            locale.callGetEsenzioniPaziente(a[1], a[2], a[3]);
                        }
                        int esenzioni = 0;
                        foreach (var x in SIST.elencoEsenti)
                            foreach (var g in x.elencoGruppi)
                                foreach (var e in g.elencoEsenzioni)
                                {
                                    Console.WriteLine(x.codFiscale + "  " + g.codiceGruppo + " " + g.descrizioneGruppo + "  " + e.codice + "  dal " + e.dataInizio + "  al " + e.dataFine);
                                    esenzioni++;
                                }
                        Console.WriteLine(esenzioni + " esenzioni");
                        break;
                    case "invia-pss":
                        Paziente(a[4]);
                        string esito = remote.callRegistraPSSNelFSE(a[4], a[2], a[1], a.Length > 5 ? a[5] : "", a.Length > 6 ? a[6] : "", a[3], medico, server, false, false, "", 1, null, null, null, 0);
                        Console.WriteLine(esito == "" ? "profilo sanitario sintetico inviato al FSE" : esito);
                        break;
                    case "fse":
                    case "pss":
                        Paziente(a[3]);
                        if (a[0] == "fse")
                        {
                            DateTime dal = a.Length > 4 ? DateTime.Parse(a[4]) : DateTime.Today.AddYears(-1);
                            DateTime al = a.Length > 5 ? DateTime.Parse(a[5]) : DateTime.Today;
                            remote.callGetFSE(a[1], "", "", a[2], a[3], dal, al, null);
                            locale.callGetFSE(a[1], "", "", a[2], a[3], dal, al, null);
                        }
                        else
                        {
                            remote.callGetPSS(a[1], "", "", a[2], a[3]);
                            locale.callGetPSS(a[1], "", "", a[2], a[3]);
                        }
                        foreach (var d in SIST.last_fse_query)
                            Console.WriteLine(d.documentURI.documentID + " (nodo " + d.documentURI.regionalNode + ")  " + d.documentType + "  " + d.documentName + "  " + d.status + "  " + d.creationTime + "  autore " + d.author);
                        Console.WriteLine(SIST.last_fse_query.Length + " documenti");
                        break;
                    case "documento":
                    case "oscuramento":
                        Paziente(a[3]);
                        var uri = new PridaLix.ServiceReference5.documentURI { documentID = a[4], regionalNode = a.Length > 5 ? a[5] : null };
                        if (a[0] == "oscuramento")
                        {
                            PridaLix.ServiceReference4.blindStatus stato = remote.callGetDocumentBlindStatus(a[1], a[2], a[3], uri, a[1]);
                            Console.WriteLine(stato.documentID + ": " + stato.status);
                            break;
                        }
                        remote.callRetrieveDocumentFSE(a[1], a[2], a[3], uri);
                        locale.callRetrieveDocumentFSE(a[1], a[2], a[3], uri);
                        Console.WriteLine(SIST.last_retrieve_document_response.documentName + "  " + SIST.last_retrieve_document_response.status);
                        // The library opens the signed (p7m) document with the doctor's card, pennetta/<CF>.pfx beside this program.
                        if (SIST.last_retrieve_document.Length > 0 && SIST.last_retrieve_document[0] == '<')
                            Console.WriteLine(System.Text.Encoding.UTF8.GetString(SIST.last_retrieve_document));
                        else
                            Console.WriteLine("documento firmato (p7m), " + SIST.last_retrieve_document.Length + " byte: per leggerlo serve pennetta/" + a[1] + ".pfx accanto a SistClient.exe");
                        break;
                    default:
                        Console.WriteLine("operazione sconosciuta: " + a[0]);
                        return 2;
                }
                return 0;
            }
            catch (IndexOutOfRangeException)
            {
                Console.WriteLine("argomenti mancanti per " + a[0] + " (SistClient senza argomenti mostra l'uso)");
                return 2;
            }
            catch (Exception ex)
            {
                // A fault of the SIST service does not cross remoting under Mono: the connector's own message is shown.
                Console.WriteLine(connesso && remote.last_error_message != null ? remote.last_error_message : "errore: " + ex.Message);
                return 1;
            }
        }

        /// <summary>The patient as the doctor's archive holds it (RalreNia).</summary>
        static void Paziente(string cf)
        {
            dati_paziente p = pazienti.GetDatiPaziente(cf);
            Console.WriteLine(p.cf == null ? cf + ": non in archivio" : cf + ": " + p.cognome + " " + p.nome + ", nato il " + p.data_nascita.ToString("dd/MM/yyyy", CultureInfo.CurrentCulture));
        }
    }
}
