/*
 * Connects a medical application to the regional SIST web services: it loads the doctor's role and
 * facility once, then lists patients and exemptions, checks and registers prescriptions, and
 * reads, adds and deprecates FSE documents. Most call methods share one path: load static operator
 * data if missing, log, get a proxy for the doctor's CF, set timeouts, attach a SAML behavior for
 * FSE endpoints, invoke, then return the result or store it statically. Prescriptions become
 * signed CDA files in coda_invio, which processQueue later sends through trySendCda.
 * ManageException turns failures into user-facing text, and static events carry logs and UI
 * requests.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using RalreNia;
using HL7SDK.Cda;
using System.Data;
using System.Windows.Forms;
using System.IdentityModel.Tokens;
using System.ServiceModel.Description;
using System.IO;

namespace PridaLix
{
    /// <summary>
    /// Derives from MarshalByRefObject, so a caller in another application domain or process works
    /// with the instance through a proxy. Nearly all state is static, so every instance shares the
    /// operator data, the last responses and the event subscribers; only last_error_message and
    /// location belong to the instance.
    /// </summary>
    public class SIST : MarshalByRefObject
    {
        /// <summary>
        /// Operator identity (CF, facility code, institutional role) in the shape each generated
        /// proxy needs. callGetRuoliStruttureOperatore fills both from the same response, so a null
        /// check on either one tells whether the operator has been loaded, and a null value makes
        /// the next call method load it on demand.
        /// </summary>
        private static ServiceReference2.datiOperatore datiOperatore2;
        private static ServiceReference3.datiOperatore datiOperatore3;

        /// <summary>
        /// Result holders filled by callGetElencoAssistiti, callGetListaEsenti or
        /// callGetEsenzioniPaziente, and callGetElencoScelteRevoche. Those methods return nothing,
        /// so the caller reads these right after the call, and each call replaces the previous
        /// content.
        /// </summary>
        public static ServiceReference2.elencoGetListaAssistitiMedico elencoAssistiti;
        public static ServiceReference2.elencoAssistitiEsenti elencoEsenti;
        public static ServiceReference2.elencoScelteRevoche elencoScelteRevoche;

        /// <summary>
        /// Each last_ field keeps only the response of the most recent call of its kind and is
        /// overwritten by the next one. callSetAgreements dereferences last_agreements_response, so
        /// callGetAgreements has to run first in the same session.
        /// </summary>
        public static ServiceReference3.registraPrescrizioneResponse last_registrazione_response;
        public static ServiceReference3.checkPrescrizioneResponse last_check_response;
        public static ServiceReference4.Agreements last_agreements_response;
        /// <summary>
        /// Raw response of callRetrieveDocumentFSE, kept because the deprecate methods resend its
        /// document name and original bytes unchanged.
        /// </summary>
        public static ServiceReference5.document last_retrieve_document_response;
        /// <summary>
        /// Document bytes after PKCS#7 decoding, or the raw bytes when decoding fails. The
        /// deprecate methods set it to null before retrieving and treat a value that is still null
        /// as a failed retrieval.
        /// </summary>
        public static byte[] last_retrieve_document;
        /// <summary>
        /// Built as "ASL " plus the facility description of the operator's first assignment, and
        /// sent as the organization attribute of every SAML applicative assertion.
        /// </summary>
        public static string descrizioneASLMedico;
        public static bool last_set_agreements_response;
        /// <summary>
        /// Document list returned by the latest callGetFSE or callGetPSS query; both write here, so
        /// whichever ran later wins.
        /// </summary>
        public static ServiceReference5.documentInfo[] last_fse_query;
        /// <summary>
        /// Shared online flag: trySendCda and the Cancel choice in callPrescrizione set it to
        /// false, a successful send sets it to true, and processQueue does nothing while it is
        /// false unless forced.
        /// </summary>
        public static bool isFSEOnline = false;
        /// <summary>
        /// Guards processQueue against being entered again while a pass is running; it is cleared
        /// in that method's finally block.
        /// </summary>
        public static bool isQueueProcessing = false;
        /// <summary>
        /// Number of queue files left after the last processQueue pass; it stays unchanged when a
        /// pass is skipped.
        /// </summary>
        public static int inQueue = 0;

        /// <summary>
        /// Static events shared by all instances. They are raised through the protected On methods
        /// with the instance as sender and carry the MyEventArgs variants built by the callers.
        /// </summary>
        public static event EventHandler ShowAnagrafica;
        public static event EventHandler ShowEsenzioni;
        public static event EventHandler ShowFSE;
        public static event EventHandler LogEvent;
        public static event EventHandler FocusRequest;

        /// <summary>
        /// Text of the last failure handled by ManageException on this instance, so a remote caller
        /// can still read it after a method that rethrows.
        /// </summary>
        public string last_error_message;
        public string location;

        /// <summary>
        /// Returns a constant, so a caller can check that the object answers, for example through a
        /// remoting proxy, without contacting any service.
        /// </summary>
        public string ping()
        {
            return "pong";
        }

        /// <summary>
        /// Processo le ricette e i pss in coda
        /// </summary>
        /// <param name="force">se True forza l'invio anche senza verifica della connessione</param>
        public void processQueue(bool force)
        {
            // Returns at once if a pass is already running, so two passes never move the same
            // files; a call made during a pass is simply dropped.
            if (isQueueProcessing)
                return;

            // Without force the queue is only read while the last contact succeeded; force lets
            // the caller probe the network by trying a real send.
            if (isFSEOnline || force)
            {
                // The pattern takes only signed files that end in two one-character flags, as
                // written by callPrescrizione, for example CF-IUP-S-N.xml.p7m. The plain
                // CF-IUP.xml written before signing does not match, so it is never picked up.
                string[] files = Directory.GetFiles(Application.StartupPath + "\\coda_invio\\", "*-?-?.xml.p7m");
                // Setting the flag before the loop lets the first file be tried even when the pass
                // was forced; trySendCda sets it back to false on a network failure.
                isFSEOnline = true; //assume che, appena riesco a fare un invio, ci sia la rete
                isQueueProcessing = true;
                try
                {
                    foreach (string fname in files)
                    {
                        // After a network failure the flag is false, so the rest of the files are
                        // skipped for this pass and stay in coda_invio for the next one.
                        if (isFSEOnline)
                        {
                            string filename = Path.GetFileName(fname);
                            bool result = trySendCda(filename);
                            // A true result also comes back for malformed names and for
                            // non-network errors, so those files leave the queue too. If a file
                            // with the same name already exists in cda_inviati, File.Move throws,
                            // the exception leaves this method and inQueue is not recounted.
                            if (result)
                                File.Move(Application.StartupPath + "\\coda_invio\\" + filename, Application.StartupPath + "\\cda_inviati\\" + filename);
                        }
                    }
                    // Recounted from disk with the same pattern, so the count reflects both the
                    // files just moved and the files kept after a network failure.
                    inQueue = Directory.GetFiles(Application.StartupPath + "\\coda_invio\\", "*-?-?.xml.p7m").Length;
                }
                finally
                {
                    // Runs even when a move or a directory read throws, so a failed pass never
                    // leaves the queue locked.
                    isQueueProcessing = false;
                }
            }
        }

        /// <summary>
        /// Sends one queued signed CDA and tells processQueue whether to take it out of the queue:
        /// true after a send, a malformed name or a non-network error; false only when the service
        /// looks unreachable, so the file is retried later.
        /// </summary>
        private bool trySendCda(string filename)
        {
            try
            {
                // Splits the file name on '-': CF-IUP-S-N.xml.p7m gives CF, IUP, S and N.xml.p7m,
                // so the doctor's CF is the first part and the two flags are the third and fourth
                // parts.
                string[] partsFilename = filename.Split('-');
                // Names with fewer than four parts are reported as handled, so processQueue moves
                // them to cda_inviati without any send attempt.
                if (partsFilename.Length < 4)
                {
                    return true;
                }

                string cf_medico = partsFilename[0];
                bool privacy = (partsFilename[2] == "S");
                // StartsWith is needed because the fourth part still carries the extension, as in
                // S.xml.p7m.
                bool visibile = (partsFilename[3].StartsWith("S"));
                
                // Operator data is loaded on demand from the CF in the file name. A load failure
                // is caught below like any other send error, so an unreachable endpoint keeps the
                // file and any other failure releases it.
                if (SIST.datiOperatore3 == null)
                    callGetRuoliStruttureOperatore(cf_medico);

                byte[] obj = File.ReadAllBytes(Application.StartupPath + "\\coda_invio\\" + filename);
                // The whole signed file is sent as Base64 text together with the flag read from
                // the name. The response is stored in last_registrazione_response and not
                // inspected here, so any reply without an exception counts as sent.
                SIST.last_registrazione_response = BaseInteropService<ServiceReference3.CVPClient, ServiceReference3.CVP>.GetProxy(cf_medico).setRegistraPrescrizione(SIST.datiOperatore3, new DatiApplicativoManager().GetDatiApplicativo3(), Convert.ToBase64String(obj), visibile, false);
                OnLogEvent(new MyEventArgs("CDA " + filename + " inviato al SIST", null, null));
                isFSEOnline = true;
                return true;
            }
            catch (Exception e)
            {
                // The offline case is recognised by the exception type (no endpoint listening) or
                // by the message text. Only these cases return false and keep the file for a later
                // pass.
                if (e is System.ServiceModel.EndpointNotFoundException || e.Message.StartsWith("Nessun endpoint") || e.Message.ToLower().Contains("timeout"))
                {
                    OnLogEvent(new MyEventArgs("Impossibile raggiungere i server del SIST", null, null));
                    // Marking the service offline makes processQueue skip the remaining files in
                    // this pass.
                    isFSEOnline = false;
                    return false;
                }
                else
                {
                    // Logs a line naming the file, then the inner exception's message when there
                    // is one, otherwise the outer message.
                    OnLogEvent(new MyEventArgs("Errore nell'invio del CDA " + filename + ":", null, null));
                    if (e.InnerException != null)
                        OnLogEvent(new MyEventArgs(e.InnerException.Message, null, null));
                    else
                        OnLogEvent(new MyEventArgs(e.Message, null, null));
                    
                    //generico errore nel invio, tolgo comunque il file dalla coda
                    return true;
                }
            }
        }

        /// <summary>
        /// Loads the operator's facility and role for a CF and stores them in both static operator
        /// fields and in descrizioneASLMedico. Every other call method runs it when that data is
        /// null, so it is the first remote call of a session.
        /// </summary>
        public void callGetRuoliStruttureOperatore(string cf)
        {
            try
            {
                // Raises FocusRequest before the remote call; OnFocusRequest skips this when a
                // debugger is attached.
                OnFocusRequest(null);
                OnLogEvent(new MyEventArgs("Chiamata al servizio GetRuoliStruttureOperatore per CF:" + cf, null, null));
                ServiceReference1.AAAClient clientAAA = BaseInteropService<ServiceReference1.AAAClient, ServiceReference1.AAA>.GetProxy(cf);
                // new TimeSpan(1, 30, 0) is one hour and thirty minutes. It is applied to all four
                // binding timeouts, so this call is not cut off by the binding's default limits.
                clientAAA.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                clientAAA.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                clientAAA.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                clientAAA.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);
                ServiceReference1.ruoliStruttureOperatoreResponse ret = clientAAA.getRuoliStruttureOperatore(cf);
                // Only the first assignment in elencoIncarichi is used. An empty list throws, the
                // catch logs the error and rethrows it, and the operator fields stay null, so the
                // next call tries again.
                datiOperatore2 = new ServiceReference2.datiOperatore() { codiceFiscale = cf, codStruttura = ret.elencoIncarichi[0].codStruttura, ruoloIstituzionale = ret.elencoIncarichi[0].codRuoloIstituzionale };
                datiOperatore3 = new ServiceReference3.datiOperatore() { codiceFiscale = cf, codStruttura = ret.elencoIncarichi[0].codStruttura, ruoloIstituzionale = ret.elencoIncarichi[0].codRuoloIstituzionale };
                descrizioneASLMedico = "ASL " + ret.elencoIncarichi[0].descStruttura;
            }
            catch (Exception ex)
            {
                // ManageException records and logs the message; the exception is rethrown so the
                // calling method's own catch decides how to report it.
                ManageException(ex);
                throw ex;
            }
        }

        /// <summary>
        /// Retrieves one FSE document for a patient and stores both the raw response and the
        /// decoded bytes in static fields, rethrowing any failure after logging it. The deprecate
        /// methods use it to fetch the bytes they resend.
        /// </summary>
        public void callRetrieveDocumentFSE(string cf_medico, string asl_medico, string cf_paziente, ServiceReference5.documentURI docUri)
        {
            try
            {
                // Cleared first, so a failed call leaves null rather than the previous document.
                last_retrieve_document_response = null;
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                OnLogEvent(new MyEventArgs("Chiamata al servizio RetrieveDocument per CF:" + cf_paziente + " - DocURI:" + docUri.documentID, null, null));
                ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                // Three-minute timeouts, shorter than the hour and a half used by the consent and
                // registration calls.
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(0, 3, 0);

                // Call-specific SAML attributes added after the common ones: the doctor's
                // locality, the patient as resource, and fixed codes for purpose, action and type
                // of care. callGetFSE and callGetPSS send the same set.
                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", asl_medico));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:purposeofuse", "C"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "R"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:fse:1.0:subject:typeofcare", "V"));

                // A new behavior is built for each call and added to the endpoint of the proxy
                // just obtained, so the assertions carry this action name and a validity window
                // starting now.
                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "retrieveDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                last_retrieve_document_response = client.retrieveDocument(docUri);

                //provo a decodificare il pkcs7-mime
                try
                {
                    // Decoding uses the doctor's personal certificate. If it throws, the raw bytes
                    // are kept, so after a successful retrieve the field holds whatever bytes the
                    // service returned.
                    last_retrieve_document = Firma.DecodeP7m(last_retrieve_document_response.document1, Certificati.getCertificatoPersonale(cf_medico));
                }
                catch (Exception)
                {
                    last_retrieve_document = last_retrieve_document_response.document1;
                }
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Queries a patient's FSE documents in a date range, optionally limited to some document
        /// types, and stores the list in last_fse_query; failures are logged and rethrown.
        /// </summary>
        public void callGetFSE(string cf_medico, string nome_medico, string cognome_medico, string asl_medico, string cf_paziente, DateTime dal, DateTime al, string[] filtro)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                OnLogEvent(new MyEventArgs("Chiamata al servizio QueryDocument per CF:" + cf_paziente, null, null));
                ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(0, 3, 0);

                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", asl_medico));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:purposeofuse", "C"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "R"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:fse:1.0:subject:typeofcare", "V"));

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "queryDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                ServiceReference5.adHocQuery query = new ServiceReference5.adHocQuery();
                query.dateFrom = dal;
                query.dateFromSpecified = true;
                // One day is added to the end, so documents from the whole last day fall inside
                // the range: an end at midnight of a day becomes midnight of the next day.
                query.dateTo = al.AddDays(1);
                query.dateToSpecified = true;
                // A null or empty filter leaves documentTypes unset, so no type restriction is
                // sent.
                if (filtro != null && filtro.Length > 0)
                    query.documentTypes = filtro;
                // The patient is identified by the CF as extension under the fixed root OID that
                // callGetPSS uses as well.
                query.patientId = new ServiceReference5.patientIdentifier() { extension = cf_paziente, root = "2.16.840.1.113883.2.9.4.3.2" };

                last_fse_query = client.queryDocument(query);            
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Same query as callGetFSE but without a date range and limited to the single document
        /// type set below, so last_fse_query ends up holding the patient's PSS documents.
        /// </summary>
        public void callGetPSS(string cf_medico, string nome_medico, string cognome_medico, string asl_medico, string cf_paziente)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                OnLogEvent(new MyEventArgs("Chiamata al servizio QueryDocument per CF:" + cf_paziente, null, null));
                ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(0, 3, 0);

                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", asl_medico));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:purposeofuse", "C"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "R"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:fse:1.0:subject:typeofcare", "V"));

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "queryDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                ServiceReference5.adHocQuery query = new ServiceReference5.adHocQuery();
                // With both Specified flags false the dates are not sent, so the query is not
                // limited in time.
                query.dateFromSpecified = false;
                query.dateToSpecified = false;
                query.documentTypes = new string[] { "60591-5" }; //60591=Profilo Sanitario Sintetico
                query.patientId = new ServiceReference5.patientIdentifier() { extension = cf_paziente, root = "2.16.840.1.113883.2.9.4.3.2" };

                last_fse_query = client.queryDocument(query);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Asks the consent service whether a document is hidden for this patient, with
        /// three-minute timeouts. The overload without asl_medico does the same with longer
        /// timeouts and no call-specific attributes.
        /// </summary>
        public ServiceReference4.blindStatus callGetDocumentBlindStatus(string cf_medico, string asl_medico, string cf_paziente, ServiceReference5.documentURI docUri, string docOwner)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                OnLogEvent(new MyEventArgs("Chiamata al servizio GetDocumentBlindStatus per CF:" + cf_paziente + " - DocURI:" + docUri.documentID, null, null));
                ServiceReference4.GestoreConsensoClient client = BaseInteropServiceFSE<ServiceReference4.GestoreConsensoClient, ServiceReference4.IGestoreConsenso>.GetProxy(cf_medico);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(0, 3, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(0, 3, 0);

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "getDocumentBlindStatus", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString());
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                // The FSE document URI is copied field by field into the consent service's own
                // documentURI type, because the two proxies generate separate classes.
                ServiceReference4.documentURI docUriGestioneConsenso = new ServiceReference4.documentURI() { documentID = docUri.documentID, regionalNode = docUri.regionalNode };

                return client.getDocumentBlindStatus(cf_paziente, docUriGestioneConsenso, docOwner);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Reads the patient's consent state into last_agreements_response; callSetAgreements
        /// dereferences that field, so this call has to come first.
        /// </summary>
        public void callGetAgreements(string cf, string cf_paziente)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio getAgreements per CF:" + cf_paziente, null, null));
                ServiceReference4.GestoreConsensoClient client = BaseInteropServiceFSE<ServiceReference4.GestoreConsensoClient, ServiceReference4.IGestoreConsenso>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf, "getAgreements", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString());
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                last_agreements_response = client.getAgreements(cf_paziente);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Sets the patient's privacy disclosure flag and returns the service's boolean answer; no
        /// call-specific SAML attributes are sent.
        /// </summary>
        public bool callConsensoPrivacy(string cf, string cf_paziente, bool valore)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio setDisclosure per CF:" + cf_paziente, null, null));
                ServiceReference4.GestoreConsensoClient client = BaseInteropServiceFSE<ServiceReference4.GestoreConsensoClient, ServiceReference4.IGestoreConsenso>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf, "setDisclosure", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString());
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                return client.setDisclosure(cf_paziente, valore);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Records the consent for past documents and returns the service's boolean answer.
        /// </summary>
        public bool callConsensoPregresso(string cf, string cf_paziente, string cf_legale, string tipo_legale, bool valore)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio setPreviousAgreement per CF:" + cf_paziente, null, null));
                ServiceReference4.GestoreConsensoClient client = BaseInteropServiceFSE<ServiceReference4.GestoreConsensoClient, ServiceReference4.IGestoreConsenso>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                // When tipo_legale is not empty, a legal representative acts for the patient: the
                // representative's CF becomes the SAML resource id and tipo_legale is sent as
                // permission, while the service call itself still names the patient.
                string cf_paziente_ref = cf_paziente;
                if (tipo_legale != "")
                    cf_paziente_ref = cf_legale;

                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente_ref));
                if (tipo_legale != "")
                    specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:hl7:permission", tipo_legale));

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf, "setPreviousAgreement", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                return client.setPreviousAgreement(cf_paziente, valore);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Sends the patient's consents: acceptance of the privacy notice plus two consent entries
        /// stamped with the current time. The service's answer goes to
        /// last_set_agreements_response.
        /// </summary>
        public void callSetAgreements(string cf, string cf_paziente, string cf_legale, string tipo_legale, bool privacy, bool alimentazione, bool consultazione, bool pregresso)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio setAgreements per CF:" + cf_paziente, null, null));
                ServiceReference4.GestoreConsensoClient client = BaseInteropServiceFSE<ServiceReference4.GestoreConsensoClient, ServiceReference4.IGestoreConsenso>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                string cf_paziente_ref = cf_paziente;
                if (tipo_legale != "")
                    cf_paziente_ref = cf_legale;

                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente_ref));
                if (tipo_legale != "")
                    specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:hl7:permission", tipo_legale));

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf, "setAgreements", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                ServiceReference4.Agreements agreements = new ServiceReference4.Agreements();
                // Booleans are sent as lowercase text, so true becomes "true".
                agreements.isInformativaAccettata = privacy.ToString().ToLower();
                agreements.consensoList = last_agreements_response.consensoList;

                DateTime ora_consenso = DateTime.Now;
                // Builds a timestamp with a numeric offset. Removing ":00" turns an offset of
                // +01:00 into +0100, while an offset with minutes such as +05:30 keeps its colon.
                string data_consenso = ora_consenso.ToString("yyyy-MM-ddTHH:mm:ss") + ora_consenso.ToString("zzz").Replace(":00", "00");
                // The two entries carry the fixed ids C1 and C2, take their values from
                // alimentazione and consultazione, and share the same timestamp.
                agreements.consensoList = new ServiceReference4.Consenso[] {
                    new ServiceReference4.Consenso() { date = data_consenso, id = "C1", name = "Alimentazione", value = alimentazione.ToString().ToLower() },
                    new ServiceReference4.Consenso() { date = data_consenso, id = "C2", name = "Consultazione", value = consultazione.ToString().ToLower() }
                };

                last_set_agreements_response = client.setAgreements(cf_paziente, agreements);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Overload without a locality; it uses hour-and-a-half timeouts and sends no call-specific
        /// SAML attributes.
        /// </summary>
        public ServiceReference4.blindStatus callGetDocumentBlindStatus(string cf, string cf_paziente, ServiceReference5.documentURI document_uri, string cf_document_owner)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio getDocumentBlindStatus per CF:" + cf_paziente, null, null));
                ServiceReference4.GestoreConsensoClient client = BaseInteropServiceFSE<ServiceReference4.GestoreConsensoClient, ServiceReference4.IGestoreConsenso>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf, "getDocumentBlindStatus", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString());
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                ServiceReference4.documentURI docUri = new ServiceReference4.documentURI() { documentID = document_uri.documentID, regionalNode = document_uri.regionalNode };

                return client.getDocumentBlindStatus(cf_paziente, docUri, cf_document_owner);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Builds the SAML behavior attached to FSE proxies: three assertions (identity,
        /// authorization, applicative) for the CF, each valid for one hour from now, plus the
        /// action name and its namespace.
        /// </summary>
        private SamlInspectorBehavior GetSamlInspectorBehavior(string _cf, string _action, string _namespace, string _endpoint, Saml2AttributeStatement specific_attributes)
        {
            SamlInspectorBehavior ret = new SamlInspectorBehavior();
            // A statement holding one attribute named REMOVE with an empty value; the same object
            // is added to both the identity and the authorization assertion.
            Saml2AttributeStatement emptystat = new Saml2AttributeStatement();
            emptystat.Attributes.Add(new Saml2Attribute("REMOVE", ""));
            ret.saml_assertions = new List<Saml2Assertion>();

            // Application data whose name serves as issuer and subject-application id; its other
            // fields become applicative attributes.
            ServiceReference2.datiApplicativo da = new DatiApplicativoManager().GetDatiApplicativo2();

            //Identity
            Saml2Assertion aID = new Saml2Assertion(new Saml2NameIdentifier(da.nome));
            aID.Id = new Saml2Id("identity-assertion");
            aID.IssueInstant = DateTime.Now;
            aID.Issuer = new Saml2NameIdentifier(da.nome);
            aID.Subject = new Saml2Subject(new Saml2NameIdentifier(_cf));

            //statements
            Saml2Statement statementID = new Saml2AuthenticationStatement(new Saml2AuthenticationContext() { DeclarationReference = new Uri("http://localhost") }, DateTime.Now);
            // The authentication statement object is shared: it is added here and again to the
            // applicative assertion further down.
            aID.Statements.Add(statementID);
            aID.Statements.Add(emptystat);

            aID.Conditions = new Saml2Conditions();
            aID.Conditions.NotBefore = DateTime.Now;
            // Validity window of one hour from the moment of building; since a behavior is built
            // for each call, each call gets a new window.
            aID.Conditions.NotOnOrAfter = DateTime.Now.AddHours(1);

            ret.saml_assertions.Add(aID);

            //Authorization
            Saml2Assertion aA = new Saml2Assertion(new Saml2NameIdentifier(da.nome));
            aA.Id = new Saml2Id("authorization-assertion");
            aA.IssueInstant = DateTime.Now;
            aA.Subject = new Saml2Subject(new Saml2NameIdentifier(_cf));

            //statements
            Saml2Statement statementAA = new Saml2AuthorizationDecisionStatement(new Uri(_endpoint), SamlAccessDecision.Permit, new List<Saml2Action>() { new Saml2Action(_action, new Uri(_namespace)) });
            // The authorization decision names the endpoint address as resource and permits the
            // given action in the given namespace.
            aA.Statements.Add(statementAA);
            aA.Statements.Add(emptystat);

            aA.Conditions = new Saml2Conditions();
            aA.Conditions.NotBefore = DateTime.Now;
            aA.Conditions.NotOnOrAfter = DateTime.Now.AddHours(1);
            ret.saml_assertions.Add(aA);

            // Applicative
            Saml2Assertion aAPP = new Saml2Assertion(new Saml2NameIdentifier(da.nome));
            aAPP.Id = new Saml2Id("applicative-assertion");
            aAPP.IssueInstant = DateTime.Now;
            aAPP.Issuer = new Saml2NameIdentifier(da.nome);
            aAPP.Subject = new Saml2Subject(new Saml2NameIdentifier(_cf));
            aAPP.Conditions = new Saml2Conditions();
            aAPP.Conditions.NotBefore = DateTime.Now;
            aAPP.Conditions.NotOnOrAfter = DateTime.Now.AddHours(1);

            //statements
            aAPP.Statements.Add(statementID);
            // The applicative attributes come from GetSaml2AttributeStatement, which reads the
            // static operator data, so the operator must be loaded before any FSE call builds this
            // behavior.
            aAPP.Statements.Add(GetSaml2AttributeStatement(_cf, _action, da, specific_attributes));
            ret.saml_assertions.Add(aAPP);

            ret.action_ns = _namespace;
            ret.action = _action;

            return ret;
        }

        /// <summary>
        /// Overload for calls with no call-specific attributes; it passes an empty statement, which
        /// GetSaml2AttributeStatement then skips.
        /// </summary>
        private SamlInspectorBehavior GetSamlInspectorBehavior(string _cf, string _action, string _namespace, string _endpoint)
        {
            return GetSamlInspectorBehavior(_cf, _action, _namespace, _endpoint, new Saml2AttributeStatement());
        }

        /// <summary>
        /// Collects the applicative SAML attributes: application identity, the doctor's CF, role,
        /// facility code and organization description, followed by the call-specific ones.
        /// </summary>
        private Saml2AttributeStatement GetSaml2AttributeStatement(string cf, string action, ServiceReference2.datiApplicativo appl, Saml2AttributeStatement specific_attributes)
        {
            Saml2AttributeStatement stat = new Saml2AttributeStatement();
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:sist:1.0:subject:subject-application-id", appl.nome) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:sist:1.0:subject:subject-application-vendor", appl.produttore) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:sist:1.0:subject:subject-application-version", appl.versione) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:sist:1.0:subject:subject-application-nonce", appl.nonce) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:sist:1.0:subject:subject-application-digest", appl.applDigest) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:sist:1.0:subject:subject-application-created", appl.created) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:subject:subject-id", cf) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            // datiOperatore2 and descrizioneASLMedico must already be set; while the operator is
            // still null this line throws.
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:2.0:subject:role", datiOperatore2.ruoloIstituzionale) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:organization-id", datiOperatore2.codStruttura) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });
            stat.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:subject:organization", descrizioneASLMedico) { NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri") });

            // Call-specific attributes are appended after the common ones in their original order;
            // null or empty input adds nothing.
            if (specific_attributes != null && specific_attributes.Attributes.Count > 0)
            {
                foreach (Saml2Attribute specialAtt in specific_attributes.Attributes)
                {
                    stat.Attributes.Add(specialAtt);
                }
            }
            // The caller-built attributes have no NameFormat, so this loop gives every attribute
            // the URI format, including those already set above.
            foreach (Saml2Attribute att in stat.Attributes)
            {
                att.NameFormat = new Uri("urn:oasis:names:tc:SAML:2.0:attrname-format:uri");
            }
            return stat;
        }

        /// <summary>
        /// Loads the doctor's patient list for today and the full history of choices and
        /// revocations, then writes each patient's choice start date and revocation date into two
        /// spare text fields of the list entries.
        /// </summary>
        public void callGetElencoAssistiti(string cf, string cod_regionale)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio getListaAssistitiMedico per CF:" + cf, null, null));
                ServiceReference2.AAGCClient client = BaseInteropService<ServiceReference2.AAGCClient, ServiceReference2.AAGC>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);
                // Today's date is passed as dd/MM/yyyy text, the same form this service takes for
                // its other date arguments.
                SIST.elencoAssistiti = client.getListaAssistitiMedico(SIST.datiOperatore2, new DatiApplicativoManager().GetDatiApplicativo2(), cod_regionale, DateTime.Now.ToString("dd/MM/yyyy")).elencoAssistiti;

                // Must run before the loop: it fills the static elencoScelteRevoche from a fixed
                // early start date up to today.
                callGetElencoScelteRevoche(cf, cod_regionale, "01/01/1950", DateTime.Now.ToString("dd/MM/yyyy"));

                foreach (ServiceReference2.assistitoGetListaAssistitiMedico ass in elencoAssistiti)
                {
                    ServiceReference2.sceltaRevoca scelta = null;
                    // A patient can have several records, one for each past choice.
                    List<ServiceReference2.sceltaRevoca> scelte = elencoScelteRevoche.FindAll(x => x.codFiscale == ass.codFiscale);
                    // With no record a fixed placeholder date goes into descComuneDomicilio and
                    // scelta stays null, so nothing else changes for that patient.
                    if (scelte.Count == 0)
                        ass.descComuneDomicilio = "01/01/2000";
                    else
                    {
                        if (scelte.Count == 1)
                            scelta = scelte[0];
                        else
                        {
                            // With several records the one without a revocation reason is taken as
                            // current; if every record has a reason, the last one in list order is
                            // used.
                            scelta = scelte.Find(x => x.codMotivoRevoca == null);
                            if (scelta == null)
                                scelta = scelte[scelte.Count - 1];
                        }
                    }
                    if (scelta!=null)
                    {
                        // descComuneDomicilio and descComuneNascita are reused to carry the choice
                        // start date and the revocation date, and readers of elencoAssistiti must
                        // take them that way.
                        ass.descComuneDomicilio = scelta.dataInizioScelta;
                        ass.descComuneNascita = scelta.dataRevoca;
                    }
                }
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Loads choices and revocations for the doctor between two dates given as dd/MM/yyyy text
        /// into the static elencoScelteRevoche.
        /// </summary>
        public void callGetElencoScelteRevoche(string cf, string cod_regionale, string dal, string al)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio getListaScelteRevoche per CF:" + cf, null, null));
                ServiceReference2.AAGCClient client = BaseInteropService<ServiceReference2.AAGCClient, ServiceReference2.AAGC>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);
                SIST.elencoScelteRevoche = client.getListaScelteRevoche(SIST.datiOperatore2, new DatiApplicativoManager().GetDatiApplicativo2(), cod_regionale, dal, al).elencoScelteRevoche;
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Loads the list of exempt patients for the doctor into elencoEsenti; only the close and
        /// send timeouts are changed here.
        /// </summary>
        public void callGetListaEsenti(string cf, string cod_regionale)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf);
                OnLogEvent(new MyEventArgs("Chiamata al servizio getListaEsenti per CF:" + cf, null, null));
                ServiceReference2.AAGCClient client = BaseInteropService<ServiceReference2.AAGCClient, ServiceReference2.AAGC>.GetProxy(cf);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                SIST.elencoEsenti = client.getListaEsenti(SIST.datiOperatore2, new DatiApplicativoManager().GetDatiApplicativo2(), cod_regionale).elencoAssistiti;
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Reads one patient's active exemptions and rewrites them into the exempt-list shape, so
        /// elencoEsenti ends up holding a single entry for that patient and code reading it works
        /// the same way as after callGetListaEsenti.
        /// </summary>
        public void callGetEsenzioniPaziente(string cf_medico, string cod_regionale, string cf_paziente)
        {
            try
            {
                if (SIST.datiOperatore2 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                OnLogEvent(new MyEventArgs("Chiamata al servizio getListaEsenzioni per CF:" + cf_paziente, null, null));
                ServiceReference2.AAGCClient client = BaseInteropService<ServiceReference2.AAGCClient, ServiceReference2.AAGC>.GetProxy(cf_medico);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                ServiceReference2.esenzioniAttiveResponse es_resp = client.getEsenzioniAttive(SIST.datiOperatore2, new DatiApplicativoManager().GetDatiApplicativo2(), cf_paziente, DateTime.Now.ToString("dd/MM/yyyy"));
                // The previous content of elencoEsenti is replaced, not merged.
                elencoEsenti = new ServiceReference2.elencoAssistitiEsenti();
                var es_as = new ServiceReference2.assistitoEsente();
                es_as.codFiscale = cf_paziente;
                es_as.elencoGruppi = new ServiceReference2.elencoGruppiListaEsenti();
                // Copies groups, their exemptions and each exemption's related services level by
                // level; only the service code is kept from each related service.
                foreach (ServiceReference2.gruppo gg in es_resp.elencoGruppi)
                {
                    ServiceReference2.gruppoListaEsenti gout = new ServiceReference2.gruppoListaEsenti();
                    gout.codiceGruppo = gg.codiceGruppo;
                    gout.descrizioneGruppo = gg.descrizioneGruppo;
                    gout.elencoEsenzioni = new ServiceReference2.elencoEsenzioniListaEsenti();
                    foreach (ServiceReference2.esenzione esen in gg.elencoEsenzioni)
                    {
                        ServiceReference2.esenzioneListaEsenti esenout = new ServiceReference2.esenzioneListaEsenti();
                        esenout.codAreaCompetenza = esen.codAreaCompetenza;
                        esenout.codice = esen.codice;
                        esenout.dataFine = esen.dataFine;
                        esenout.dataInizio = esen.dataInizio;
                        esenout.descrizione = esen.descrizione;
                        esenout.elencoPrestazioniCorrelate = new ServiceReference2.elencoPrestazioniCorrelateListaEsenti();
                        foreach (ServiceReference2.prestazioneGetEsenzioniAttive ps1 in esen.elencoPrestazioniCorrelate)
                        {
                            ServiceReference2.prestazioneListaEsenti ps2 = new ServiceReference2.prestazioneListaEsenti();
                            ps2.codPrestazione = ps1.codPrestazione;
                            esenout.elencoPrestazioniCorrelate.Add(ps2);
                        }
                        gout.elencoEsenzioni.Add(esenout);
                    }
                    es_as.elencoGruppi.Add(gout);
                }
                elencoEsenti.Add(es_as);
            }
            catch (Exception e)
            {
                ManageException(e);
                throw e;
            }
        }

        /// <summary>
        /// Annulla una prescrizione precedentemente inviata
        /// </summary>
        public string callAnnullaPrescrizione(string nre, string cf_medico, string db_medico_connessione, string percorso_database, bool test_assenza_sac)
        {
            try
            {
                // Returns empty text on success and error text otherwise, also for exceptions,
                // which ManageException converts, so this method does not throw.
                if (SIST.datiOperatore3 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                // The local database has to be set up before prescrizioni is used below.
                database.initialize(db_medico_connessione, percorso_database);
                OnLogEvent(new MyEventArgs("Chiamata al servizio setAnnullaPrescrizione per CF:" + cf_medico, null, null));

                ServiceReference3.CVPClient client = BaseInteropService<ServiceReference3.CVPClient, ServiceReference3.CVP>.GetProxy(cf_medico);

                // The specification version is sent as "4.02" unless test_assenza_sac asks to
                // leave it out, in which case null is sent.
                string versione_specifica = "4.02";
                if (test_assenza_sac)
                    versione_specifica = null;

                ServiceReference3.annullaPrescrizioneResponse res = client.setAnnullaPrescrizione(SIST.datiOperatore3, new DatiApplicativoManager().GetDatiApplicativo3(), nre, versione_specifica);
                // An anomaly with criticity C blocks the local cancellation and its description is
                // returned; with no anomalies, or only ones of other criticity, the recipe is
                // marked as cancelled in the local database.
                if (res.elencoAnomalie == null || res.elencoAnomalie.Find(x => x.codCriticita == "C") == null)
                {
                    prescrizioni.annullaRicetta(nre);
                }
                else
                    return "Anomalia nell'annullamento prescrizione: " + res.elencoAnomalie.Find(x => x.codCriticita == "C").descrizione;
                return "";
            }
            catch (Exception ex)
            {
                return ManageException(ex);
            }
        }

        /// <summary>
        /// For each recipe code, reads the local rows, checks the prescription with the service
        /// when online, stores the NRE and SAC protocol locally and writes a signed CDA into the
        /// send queue; the CDA itself is not sent here. Returns empty text on success or the first
        /// error text.
        /// </summary>
        public string callPrescrizione(string cf_paziente, string codici_ricette, string cod_regionale, string cf_medico, string nome_medico, string cognome_medico, string asl_medico, string db_medico_connessione, string percorso_database, bool oscura_dati, bool maggior_tutela_privacy, bool oscura_nel_fascicolo, bool test_assenza_sac, bool escludi_diagnosi)
        {
            try
            {
                //provo ad invocare il servizio di check prescrizione
                //se va male vado  in modalità offline e invio al SIST in un secondo momento
                bool online = true;
                
                // Single quotes are removed from the CF, as from each recipe code below, before
                // they reach the local lookups.
                cf_paziente = cf_paziente.Replace("'", "");

                //provo la connessione al servizio del SIST
                while (SIST.datiOperatore3 == null & online)
                {
                    try
                    {
                        callGetRuoliStruttureOperatore(cf_medico);
                    }
                    catch (Exception exx)
                    {
                        // Only a missing endpoint counts as offline here; a timeout falls into the
                        // other branch and ends the method with its message.
                        if (exx is System.ServiceModel.EndpointNotFoundException || exx.Message.StartsWith("Nessun endpoint"))
                        {
                            OnFocusRequest(null);
                            DialogResult result = MessageBox.Show("Impossibile stabilire una connessione con il SIST Telbelia, verificare il collegamento ad internet e la connessione VPN al servizio regionale.\nClicca 'riprova' per ritentare l'operazione, 'annulla' per procedere senza connessione al SIST.", "Connettore SIST", MessageBoxButtons.RetryCancel);
                            // Cancel switches both this call and the shared flag to offline, which
                            // also ends the loop.
                            if (result == DialogResult.Cancel)
                            {
                                online = false;
                                isFSEOnline = false;
                            }
                        }
                        else
                        {
                            // A message starting with the checked prefix ends the method with
                            // empty text, the same result as success; any other failure returns
                            // its message.
                            if (exx.Message.StartsWith("Azione annullata"))
                                return "";
                            else
                                return exx.Message;
                        }
                    }
                }

                // Must come before the pazienti and prescrizioni calls, which work on the
                // initialized database.
                database.initialize(db_medico_connessione, percorso_database);

                var patient = pazienti.GetDatiPaziente(cf_paziente);
                patient.oscura_dati = oscura_dati;

                // Codes are comma separated and handled in order. A return inside the loop stops
                // at that recipe, leaving earlier recipes already stored and queued.
                string[] codici = codici_ricette.Split(',');
                string tipoassistito = null, suggerita = null;

                foreach (string codice in codici)
                {
                    DataTable dt = prescrizioni.getPrescrizioniFromRicetta(cf_paziente, codice.Replace("'", "").Trim());
                    // Each row is one prescribed item; fields read from row 0 are treated as the
                    // same for the whole recipe.
                    if (dt.Rows.Count > 0)
                    {
                        ServiceReference3.CVPClient client = BaseInteropService<ServiceReference3.CVPClient, ServiceReference3.CVP>.GetProxy(cf_medico);

                        //dati paziente
                        ServiceReference3.assistitoPrescrizione assistito = new ServiceReference3.assistitoPrescrizione()
                        {
                            codIdentificativoAssistito = patient.cf,
                            nome = patient.nome,
                            cognome = patient.cognome,
                            dataNascita = patient.data_nascita.ToString("dd/MM/yyyy"),
                            sesso = patient.sesso,
                            nomeComuneResidenza = patient.citta,
                            indirizzoResidenza = patient.indirizzo
                        };

                        string codice_esenzione = dt.Rows[0]["esenzione"].ToString();

                        DateTime datapresc = Convert.ToDateTime(dt.Rows[0]["Data"]);
                        string extracod = "";
                        // CODICEEXTRA is uppercased and split on '#', and only the second part is
                        // used: abc#xy gives XY, and a value without '#' leaves empty text.
                        if (!string.IsNullOrEmpty(dt.Rows[0]["CODICEEXTRA"].ToString()))
                        {
                            string[] parti = dt.Rows[0]["CODICEEXTRA"].ToString().ToUpper().Split('#');
                            if (parti.Length > 1)
                                extracod = parti[1];
                        }

                        // The residence ASL code is the region code directly followed by the ASL
                        // code.
                        assistito.codNazionaleAslResidenza = patient.regione + patient.asl;
                        // Patients outside the SSN get their type sent to the service and their
                        // foreign data copied; tipoassistito is declared outside the loop, so it
                        // stays set for later recipes of the same call.
                        if (patient.tipo_assistito != "SSN")
                        {
                            tipoassistito = patient.tipo_assistito;
                            // NA and ND types skip the foreign birth date and card expiry, while
                            // the other foreign identifiers are copied for every non-SSN type.
                            if (patient.tipo_assistito != "NA" && patient.tipo_assistito != "ND")
                            {
                                assistito.dataNascitaEstero = patient.data_nascita.ToString("dd/MM/yyyy");
                                assistito.dataScadTessera = patient.dati_Paziente_Estero.data_scadenza_tessera.ToString("dd/MM/yyyy");
                            }
                            assistito.istituzCompetente = patient.dati_Paziente_Estero.codice_istituzione_competente;
                            assistito.numIdentPers = patient.dati_Paziente_Estero.numero_identificazione_personale;
                            assistito.numIdentTess = patient.dati_Paziente_Estero.numero_identificazione_tessera;
                            assistito.statoEstero = patient.dati_Paziente_Estero.stato_estero;
                            assistito.numTessSasn = patient.dati_Paziente_Estero.numero_tessera_sasn;
                            assistito.socNavigaz = patient.dati_Paziente_Estero.societa_navigazione;

                            // For EE and UE the identifier becomes the foreign state plus the
                            // personal number, for NE the state plus the card number, joined by a
                            // dot: DE and 123 give DE.123.
                            if (patient.tipo_assistito == "EE" || patient.tipo_assistito == "UE")
                                assistito.codIdentificativoAssistito = patient.dati_Paziente_Estero.stato_estero + "." + assistito.numIdentPers;
                            if (patient.tipo_assistito == "NE")
                                assistito.codIdentificativoAssistito = patient.dati_Paziente_Estero.stato_estero + "." + assistito.numIdentTess;
                        }
                        // suggerita is "S" for a suggested recipe and null otherwise.
                        suggerita = Convert.ToBoolean(dt.Rows[0]["SUGGERITA"]) ? "S" : null;

                        ServiceReference3.prestazioniPrescritte prestazioni_prescritte = null;
                        List<prescrizione_generica> prestazioni_KMprescritte = null;

                        // TipoPresc F gives a drug recipe (type 1), H a specialist visit (type 2)
                        // and 0, P, 1, 2, 3 or 4 a lab recipe (type 3). With any other value all
                        // three flags stay false and the recipe goes on with tipo_ricetta null.
                        bool IsFarmaco = (dt.Rows[0]["TipoPresc"].ToString() == "F");
                        bool IsPrestazione = (dt.Rows[0]["TipoPresc"].ToString() == "0" || dt.Rows[0]["TipoPresc"].ToString() == "P" || dt.Rows[0]["TipoPresc"].ToString() == "1" || dt.Rows[0]["TipoPresc"].ToString() == "2" || dt.Rows[0]["TipoPresc"].ToString() == "3" || dt.Rows[0]["TipoPresc"].ToString() == "4");
                        bool IsSpecialistica = (dt.Rows[0]["TipoPresc"].ToString() == "H");

                        string urgenza = null, diagnosi = null, tipo_ricetta = null, classe = null, descr_ms = null;
                        // Same version rule as in callAnnullaPrescrizione: "4.02", or null when
                        // test_assenza_sac is set.
                        string versione_specifica = "4.02";
                        if (test_assenza_sac)
                            versione_specifica = null;

                        //estrazione delle prestazioni/farmaci prescritti
                        if (IsFarmaco) //farmaci
                        {
                            tipo_ricetta = "1";
                            prestazioni_KMprescritte = getFarmaciAsList(dt);
                            // escludi_diagnosi only affects drug recipes; the other two types
                            // always send the diagnosis.
                            diagnosi = escludi_diagnosi ? "" : dt.Rows[0]["Diagnosi"].ToString();
                            if (!string.IsNullOrEmpty(codice_esenzione))
                                codice_esenzione = esenzioni.getCodiceStampaEsenzioneFarmaci(codice_esenzione);
                            prestazioni_prescritte = getPrestazioniPrescritteFromFarmaci(prestazioni_KMprescritte);
                        }
                        if (IsPrestazione) //prestazioni di laboratorio
                        {
                            tipo_ricetta = "3";
                            prestazioni_KMprescritte = getPrestazioniAsList(dt);
                            prestazioni_prescritte = getPrestazioniPrescritteFromPrestazioni(prestazioni_KMprescritte);
                            if (dt.Rows[0]["Urgenza"].ToString().Trim() != "")
                                urgenza = dt.Rows[0]["Urgenza"].ToString();
                            diagnosi = dt.Rows[0]["Diagnosi"].ToString();
                            classe = dt.Rows[0]["Classe"].ToString();
                            if (!string.IsNullOrEmpty(codice_esenzione))
                                codice_esenzione = esenzioni.getCodiceStampaEsenzionePrestazioni(codice_esenzione);
                            // For NA and ND patients on lab recipes, the foreign fields and the
                            // address are cleared again before the check.
                            if (patient.tipo_assistito == "NA" || patient.tipo_assistito == "ND")
                            {
                                assistito.statoEstero = null;
                                assistito.numIdentTess = null;
                                assistito.numIdentPers = null;
                                assistito.istituzCompetente = null;
                                assistito.indirizzoResidenza = null;
                            }
                        }
                        if (IsSpecialistica) //visita specialistica
                        {
                            tipo_ricetta = "2";
                            prestazioni_KMprescritte = getPrestazioniAsList(dt);
                            // A specialist visit sends no item list to the check; its description
                            // goes in descr_ms instead, while the item list is still used for the
                            // CDA.
                            prestazioni_prescritte = null;
                            if (dt.Rows[0]["Urgenza"].ToString().Trim() != "")
                                urgenza = dt.Rows[0]["Urgenza"].ToString();
                            diagnosi = dt.Rows[0]["Diagnosi"].ToString();
                            descr_ms = dt.Rows[0]["descrizione"].ToString();
                            if (!string.IsNullOrEmpty(codice_esenzione))
                                codice_esenzione = esenzioni.getCodiceStampaEsenzionePrestazioni(codice_esenzione);
                        }

                        //ora invio tutto

                        string iup = null, protocollo_SAC = null;
                        if (online)
                        {
                            OnLogEvent(new MyEventArgs("Chiamata al servizio chkPrescrizione per CF:" + cf_medico, null, null));

                            try
                            {
                                // An empty exemption is sent as NES00 and the obscure flag as "1"
                                // or null; the ICD9-CM code is derived from the diagnosis text,
                                // which is also sent as it is.
                                last_check_response = client.chkPrescrizione(SIST.datiOperatore3, new DatiApplicativoManager().GetDatiApplicativo3()
                                    , assistito, tipo_ricetta, datapresc.ToString("dd/MM/yyyy HH:mm:ss"), null, null, null, cod_regionale, codice_esenzione == "" ? "NES00" : codice_esenzione, null, prestazioni_prescritte, "0", classe, null, descr_ms
                                    , versione_specifica, tipoassistito, (patient.oscura_dati ? "1" : null), null, "A", extracod, suggerita, urgenza, Diagnosi.getICD9CMFromDiagnosi(diagnosi), diagnosi);
                            }
                            catch (Exception exxxx)
                            {
                                // Same network test as trySendCda, timeouts included. Such a
                                // failure switches only this call to offline, so the recipe is
                                // saved with an offline IUP and the shared flag is left untouched;
                                // other errors end the method with the inner or outer message.
                                if (exxxx is System.ServiceModel.EndpointNotFoundException || exxxx.Message.StartsWith("Nessun endpoint") || (exxxx.Message.ToLower().Contains("timeout")))
                                {
                                    online = false;
                                }
                                else
                                {
                                    if (exxxx.InnerException != null)
                                        return exxxx.InnerException.Message;
                                    return exxxx.Message;
                                }
                            }
                        }
                        // Saves when offline, or when the check reported no anomaly of criticity
                        // C; last_check_response is only read while online.
                        if (!online || last_check_response.elencoAnomalie == null || last_check_response.elencoAnomalie.Find(x => x.codCriticita == "C") == null)
                        {
                            //Salvataggio prescrizione
                            if (online)
                            {
                                // Online, the IUP and the authentication code come from the check
                                // response.
                                iup = last_check_response.IUP;
                                protocollo_SAC = last_check_response.codAutenticazione;
                            }
                            else //offline
                            {
                                // Offline recipes get a locally built IUP and no SAC protocol, so
                                // the CDA is issued with the "Regione Telbelia" instance instead of
                                // "MEF".
                                iup = generaIUPOffline(cod_regionale);
                                protocollo_SAC = null;
                            }

                            // The NRE and protocol are stored locally before the CDA exists, so a
                            // later signing failure still leaves them recorded.
                            prescrizioni.setNREandProtocolloSAC(cf_paziente, codice.Replace("'", "").Trim(), iup, protocollo_SAC);

                            string istanza = "Regione Telbelia";
                            if (!string.IsNullOrEmpty(protocollo_SAC))
                                istanza = "MEF";

                            //ora genera e firma il CDA
                            ClinicalDocument doc = null;

                            // Builds the CDA from the same items, diagnosis and flags that were
                            // used for the check.
                            doc = CdaHelper.generaCda(iup, protocollo_SAC, datapresc, patient, istanza,
                                diagnosi, Diagnosi.getICD9CMFromDiagnosi(diagnosi), codice_esenzione, "", prestazioni_KMprescritte, cf_medico, cod_regionale, nome_medico, cognome_medico,
                                asl_medico, extracod, suggerita, maggior_tutela_privacy, tipo_ricetta, urgenza);

                            if (doc != null)
                            {
                                // The unsigned XML is written first because signing reads it back
                                // from disk; its name lacks the two flags, so processQueue ignores
                                // it.
                                string fileCda = Application.StartupPath + "\\coda_invio\\" + cf_medico + "-" + iup + ".xml";
                                doc.Save(fileCda);

                                //firma e crea P7m
                                byte[] signed_cda = Firma.SignP7m(File.ReadAllBytes(fileCda), Certificati.getCertificatoPersonale(cf_medico));
                                // A null signature skips this recipe: no queue file is written,
                                // the XML stays in coda_invio and the loop moves on to the next
                                // code.
                                if (signed_cda == null)
                                {
                                    continue;
                                }

                                // The queue name carries two flags, -S or -N for oscura_dati and
                                // then for oscura_nel_fascicolo, giving for example
                                // CF-IUP-S-N.xml.p7m, which trySendCda splits again.
                                File.WriteAllBytes(Application.StartupPath + "\\coda_invio\\" + cf_medico + "-" + iup + (oscura_dati ? "-S" : "-N") + (oscura_nel_fascicolo ? "-S" : "-N") + ".xml.p7m", signed_cda);
                            }
                        }
                        else
                        {
                            // A critical anomaly ends the call with its description, and later
                            // recipes are not processed.
                            return "Anomalia nella prescrizione: " + last_check_response.elencoAnomalie.Find(x => x.codCriticita == "C").descrizione;
                        }
                    }
                    else
                    {
                        // A code with no local rows ends the call, and earlier recipes stay
                        // processed.
                        return "Errore: ricetta non trovata!";
                    }
                }

                // Empty text means every recipe was saved and queued, or skipped after a null
                // signature.
                return "";
            }
            catch (Exception ex)
            {
                return ManageException(ex);
            }
        }

        /// <summary>
        /// Returns a copy without trailing zero bytes: {5, 0, 7, 0, 0} becomes {5, 0, 7}. Arrays of
        /// length 0 or 1 are returned as they are.
        /// </summary>
        private byte[] trimByte(byte[] input)
        {
            if (input.Length > 1)
            {
                int x = input.Length - 1;
                while (input[x] == 0)
                {
                    x--;
                }
                byte[] res = new byte[x + 1];
                for (int i = 0; i < x + 1; i++)
                {
                    res[i] = input[i];
                }
                return res;
            }
            return input;
        }

        /// <summary>
        /// Registers a medical certificate in the FSE directly, without the queue: deprecates an
        /// earlier FSE copy if there is one, builds and signs the CDA, adds it and stores the
        /// returned URI locally. Returns empty text or the error text.
        /// </summary>
        public string callRegistraCertificatoNelFSE(string cf_paziente, int progr, string cod_regionale, string cf_medico, string nome_medico, string cognome_medico, string asl_medico, string db_medico_connessione, string percorso_database, bool oscura_dati, bool maggior_tutela_privacy, bool salva_nel_fascicolo, bool test_assenza_sac)
        {
            try
            {
                cf_paziente = cf_paziente.Replace("'", "");

                if (SIST.datiOperatore3 == null)
                    callGetRuoliStruttureOperatore(cf_medico);

                database.initialize(db_medico_connessione, percorso_database);

                var patient = pazienti.GetDatiPaziente(cf_paziente);
                var cert = certificati.getCertificatoPaziente(cf_paziente, progr);

                // The patient's obscure flag is cleared for the CDA; confidentiality is sent
                // separately as a SAML attribute taken from oscura_dati.
                patient.oscura_dati = false;

                //se era già stato inserito un certificato per questa data di inizio, allora lo annullo
                if (!String.IsNullOrEmpty(cert.documentURI))
                {
                    // A stored document URI means this certificate was already registered; the old
                    // copy is deprecated first, and any error text from that step ends the method.
                    string esito_annullamento = callAnnullaCertificatoFSE(cf_paziente, progr, cod_regionale, cf_medico, nome_medico, cognome_medico, asl_medico, db_medico_connessione, percorso_database, test_assenza_sac);
                    if (!String.IsNullOrEmpty(esito_annullamento))
                        return esito_annullamento;
                }

                // An empty CF means no certificate was found, and the method then returns empty
                // text without sending anything.
                if (!String.IsNullOrEmpty(cert.cf))
                {
                    ClinicalDocument doc = CdaHelper.generaCdaCertificatoINPS(cert.protocollo_SAC,
                        cert.data_inizio,
                        cert.data_prognosi,
                        cert.turno,
                        patient,
                        cert.codice_nosologico,
                        cert.diagnosi,
                        cert.diagnosi_icd9dm,
                        "",
                        cf_medico,
                        cod_regionale,
                        nome_medico,
                        cognome_medico,
                        asl_medico,
                        maggior_tutela_privacy);

                    if (doc != null)
                    {
                        // The document id, root and extension joined by a dot, goes into the FSE
                        // document name.
                        string iup = doc.Id.Root + "." + doc.Id.Extension;
                        // The temporary XML is named after the SAC protocol and deleted after the
                        // send.
                        string fileCda = Application.StartupPath + "\\coda_invio\\" + cf_medico + "-" + cert.protocollo_SAC + ".xml";
                        doc.Save(fileCda);

                        //firma e crea P7m
                        byte[] signed_cda = Firma.SignP7m(File.ReadAllBytes(fileCda), Certificati.getCertificatoPersonaleFSE(cf_medico));

                        //invia singolo CDA
                        ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                        // Signing just above uses the doctor's FSE certificate rather than the
                        // personal one used for prescriptions; the timeouts here are one hour and
                        // a half.
                        client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                        client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                        client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                        client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                        Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                        // Action C describes the creation of a certificate;
                        // callAnnullaCertificatoFSE sends the same document type with action D.
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "C"));
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:hl7:type", "28653-4")); //28653-4=Medical certificate
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", asl_medico));
                        // Both flags go as lowercase text, true or false.
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:patient:hl7:confidentiality-code", oscura_dati.ToString().ToLower()));
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:patient:consent", salva_nel_fascicolo.ToString().ToLower()));

                        OnLogEvent(new MyEventArgs("Registrazione certificato nel FSE per CF:" + cf_medico, null, null));
                        SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "addDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                        client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                        ServiceReference5.document docObj = new ServiceReference5.document();
                        docObj.document1 = signed_cda;
                        docObj.documentName = "certificato_malattia_" + iup;
                        docObj.status = "Approved";

                        // addDocument returns the URI under which the document was stored; saving
                        // it lets a later registration or cancellation find the FSE copy.
                        ServiceReference5.documentURI docUri = client.addDocument(docObj, null);
                        certificati.setDocumentURI(cf_paziente, progr, docUri.documentID, docUri.regionalNode);

                        // Only the unsigned XML is on disk; the signed bytes were sent from
                        // memory.
                        File.Delete(fileCda);
                    }
                }
                return "";
            }
            catch (Exception ex)
            {
                return ManageException(ex);
            }
        }

        /// <summary>
        /// Deprecates a certificate's FSE copy: it retrieves the stored document, then resends the
        /// same name and bytes with status Deprecated. Returns empty text or the error text.
        /// </summary>
        public string callAnnullaCertificatoFSE(string cf_paziente, int progr, string cod_regionale, string cf_medico, string nome_medico, string cognome_medico, string asl_medico, string db_medico_connessione, string percorso_database, bool test_assenza_sac)
        {
            try
            {
                cf_paziente = cf_paziente.Replace("'", "");

                if (SIST.datiOperatore3 == null)
                    callGetRuoliStruttureOperatore(cf_medico);
                database.initialize(db_medico_connessione, percorso_database);

                var cert = certificati.getCertificatoPaziente(cf_paziente, progr);
                // Falls back to deleted certificates, so the FSE copy can still be deprecated
                // after the local record is removed.
                if (String.IsNullOrEmpty(cert.cf))
                    cert = certificati.getCertificatoCancellatoPaziente(cf_paziente, progr);
                if (String.IsNullOrEmpty(cert.cf))
                    return "Certificato non trovato!";

                //recupero originale per aggiornare lo stato su FSE
                SIST.last_retrieve_document = null;
                ServiceReference5.documentURI uri = new ServiceReference5.documentURI();
                uri.documentID = cert.documentURI;
                uri.regionalNode = cert.regionalNode;
                // callRetrieveDocumentFSE rethrows on failure and the catch below turns that into
                // text; the null check after it covers a retrieval that returned no bytes.
                callRetrieveDocumentFSE(cf_medico, asl_medico, cf_paziente, uri);

                if (SIST.last_retrieve_document == null)
                    return "Impossibile recuperare il documento originale.";

                ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "D"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:hl7:type", "28653-4")); //28653-4=Medical certificate
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", asl_medico));

                OnLogEvent(new MyEventArgs("Annullamento certificato nel FSE per CF:" + cf_medico, null, null));
                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "updateDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                ServiceReference5.document docObj = new ServiceReference5.document();
                // The raw response, not the decoded bytes, is resent, so the stored signed content
                // stays as it was.
                docObj.documentName = last_retrieve_document_response.documentName;
                docObj.document1 = last_retrieve_document_response.document1;
                docObj.status = "Deprecated";
                // uri is passed by ref, so the service may replace it; it is a local copy, and the
                // locally stored URI is not updated here.
                client.updateDocument(ref uri, docObj, null);

                return "";
            }
            catch (Exception ex)
            {
                return ManageException(ex);
            }
        }

        /// <summary>
        /// Builds a PSS CDA for the patient, signs it and adds it to the FSE, or updates an
        /// existing one when setId is not empty. Unlike the other registration methods, it rethrows
        /// errors instead of returning their text.
        /// </summary>
        public string callRegistraPSSNelFSE(string cf_paziente, string cod_regionale, string cf_medico, string nome_medico, string cognome_medico, string asl_medico, string db_medico_connessione, string percorso_database, bool oscura_dati, bool maggior_tutela_privacy, string setId, int versione, ServiceReference5.documentURI originalUri, string relatedId, string relatedDocumentRoot, int relatedVersion)
        {
            try
            {
                cf_paziente = cf_paziente.Replace("'", "");

                database.initialize(db_medico_connessione, percorso_database);
                ClinicalDocument doc = CdaHelper.generaCdaPSS(pazienti.GetDatiPaziente(cf_paziente),
                    cf_medico, cod_regionale, nome_medico, cognome_medico, asl_medico, maggior_tutela_privacy, setId, versione, relatedId, relatedDocumentRoot, relatedVersion);

                string iup;
                // When no document is built, nothing is sent and empty text is returned.
                if (doc != null)
                {
                    iup = doc.Id.Root + "." + doc.Id.Extension;
                    // The XML name ends in -PSS.xml, outside the queue pattern, and the file is
                    // deleted after the send.
                    string fileCda = Application.StartupPath + "\\coda_invio\\" + cf_medico + "-" + cf_paziente + "-PSS.xml";
                    doc.Save(fileCda);

                    //firma e crea P7m
                    byte[] signed_cda = Firma.SignP7m(File.ReadAllBytes(fileCda), Certificati.getCertificatoPersonale(cf_medico));

                    //invia singolo CDA
                    if (SIST.datiOperatore3 == null)
                        callGetRuoliStruttureOperatore(cf_medico);
                    // The operator load just above is needed here, because the locality attribute
                    // below reads the facility code from datiOperatore3.
                    ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                    client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                    client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                    client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                    client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                    Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                    specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                    // An empty setId means a new document (action C, addDocument); otherwise the
                    // document replaces originalUri (action U, updateDocument).
                    if (setId == "")
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "C"));
                    else
                        specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "U"));
                    specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:hl7:type", "60591-5")); //23718-9=Prescription, 60591-5=Profilo Sanitario Sintetico
                    // Locality is the operator's facility code here, while the other FSE calls
                    // send asl_medico.
                    specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", datiOperatore3.codStruttura));
                    specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:patient:hl7:confidentiality-code", oscura_dati.ToString().ToLower()));

                    OnLogEvent(new MyEventArgs("Registrazione Profilo Sanitario Sintetico nel FSE per il medico CF: " + cf_medico, null, null));

                    SamlInspectorBehavior samlbehavior;
                    if (setId == "")
                        samlbehavior = GetSamlInspectorBehavior(cf_medico, "addDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                    else
                        samlbehavior = GetSamlInspectorBehavior(cf_medico, "updateDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);

                    client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                    ServiceReference5.document docObj = new ServiceReference5.document();
                    docObj.document1 = signed_cda;
                    docObj.documentName = "profilo_sanitario_sintetico_" + iup;
                    docObj.status = "Approved";

                    if (setId == "")
                        client.addDocument(docObj, null);
                    else
                        client.updateDocument(ref originalUri, docObj, null);

                    File.Delete(fileCda);
                }
                return "";
            }
            catch (Exception ex)
            {
                // Rethrown as it is; callers must catch it, because no error text is returned.
                throw ex;
            }
        }

        /// <summary>
        /// Deprecates a PSS in the FSE the same way callAnnullaCertificatoFSE does for
        /// certificates, using the caller's URI directly.
        /// </summary>
        public string callAnnullaPSSNelFSE(string cf_paziente, string cf_medico, string asl_medico, ServiceReference5.documentURI originalUri)
        {
            try
            {
                cf_paziente = cf_paziente.Replace("'", "");

                if (SIST.datiOperatore3 == null)
                    callGetRuoliStruttureOperatore(cf_medico);

                //recupero originale per aggiornare lo stato su FSE
                SIST.last_retrieve_document = null;
                callRetrieveDocumentFSE(cf_medico, asl_medico, cf_paziente, originalUri);

                if (SIST.last_retrieve_document == null)
                    return "Impossibile recuperare il documento originale.";

                ServiceReference5.DocumentClient client = BaseInteropServiceFSE<ServiceReference5.DocumentClient, ServiceReference5.IDocument>.GetProxy(cf_medico);
                client.Endpoint.Binding.CloseTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.SendTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.ReceiveTimeout = new TimeSpan(1, 30, 0);
                client.Endpoint.Binding.OpenTimeout = new TimeSpan(1, 30, 0);

                Saml2AttributeStatement specific_attributes = new Saml2AttributeStatement();
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:resource:resource-id", cf_paziente));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xacml:1.0:action:action-id", "D"));
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:resource:hl7:type", "60591-5")); //23718-9=Prescription, 60591-5=Profilo Sanitario Sintetico
                specific_attributes.Attributes.Add(new Saml2Attribute("urn:oasis:names:tc:xspa:1.0:environment:locality", asl_medico));

                OnLogEvent(new MyEventArgs("Annullamento Profilo Sanitario Sintetico nel FSE per CF:" + cf_medico, null, null));
                SamlInspectorBehavior samlbehavior = GetSamlInspectorBehavior(cf_medico, "updateDocument", "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/", client.Endpoint.Address.ToString(), specific_attributes);
                client.Endpoint.EndpointBehaviors.Add(samlbehavior);

                ServiceReference5.document docObj = new ServiceReference5.document();
                // The original bytes and name are resent unchanged with status Deprecated.
                docObj.document1 = last_retrieve_document_response.document1;
                docObj.documentName = last_retrieve_document_response.documentName;
                docObj.status = "Deprecated";
                client.updateDocument(ref originalUri, docObj, null);

                return "";
            }
            catch (Exception ex)
            {
                return ManageException(ex);
            }
        }

        /// <summary>
        /// Turns drug rows into items, reading each row's MotPrescr to set substitutability and the
        /// equivalence group.
        /// </summary>
        private List<prescrizione_generica> getFarmaciAsList(DataTable dt)
        {
            List<prescrizione_generica> ret = new List<prescrizione_generica>();
            foreach (DataRow row in dt.Rows)
            {
                prescrizione_generica presc;
                presc = new prescrizione_generica();
                presc.codice = row["codPresc"].ToString();
                presc.descrizione = row["descrizione"].ToString();
                // A DBNull quantity makes Convert.ToInt16 throw, which ends the whole
                // callPrescrizione through its catch.
                presc.quantita = Convert.ToInt16(row["Quantità"]);
                presc.non_sostituibile = false;
                presc.codice_atc = row["CodATC"].ToString();
                presc.codice_nota = row["NotaAIFA"].ToString();
                if (!string.IsNullOrEmpty(presc.codice_nota))
                    presc.codice_nota = presc.codice_nota.PadLeft(3, '0'); //aggiungo eventuali zeri a sinistra se mancanti. Messaggio FSE 5.00.00 OBBLIGATORIO 3 caratteri numerici (aggiungere eventuali zeri a sinistra se necessario).
                string motivo = row["MotPrescr"].ToString();

                if (motivo != "")
                {
                    // MotPrescr is split on ';': the first part is the reason code and, with more
                    // than one part, the last part is the equivalence group, so 4-2;ABC gives
                    // reason 4-2 and group ABC.
                    string[] parts = motivo.Split(';');
                    if (parts.Length > 1)
                        presc.codice_equivalente = parts[parts.Length - 1];

                    // 2-NS marks the drug as not substitutable with reason 4 and drops the group.
                    if (parts[0] == "2-NS")
                    {
                        presc.non_sostituibile = true;
                        presc.motivo_non_sostituibile = "4";
                        presc.codice_equivalente = null;
                    }
                    if (parts[0].StartsWith("4"))
                    {
                        // For codes starting with 4 the reason is the third character, so 4-2
                        // gives 2; reason 4 also drops the group.
                        presc.motivo_non_sostituibile = parts[0].Substring(2, 1);
                        presc.non_sostituibile = true;
                        if (presc.motivo_non_sostituibile == "4")
                            presc.codice_equivalente = null;
                    }
                    // Code 1 keeps the drug substitutable; with a group present it is flagged as
                    // equivalent and its description becomes the equivalent description from the
                    // drug catalogue.
                    if (parts[0] == "1")
                    {
                        presc.non_sostituibile = false;

                        if (!string.IsNullOrEmpty(presc.codice_equivalente))
                        {
                            presc.descrizione = RalreNia.farmaci.getFarmacoFromCodice(presc.codice).descrizioneEquivalente;
                            presc.equivalente = true;
                        }
                        else
                            presc.equivalente = false;
                    }
                }
                ret.Add(presc);
            }
            return ret;
        }

        /// <summary>
        /// Turns lab and visit rows into items, looking up each code in the services catalogue.
        /// </summary>
        private List<prescrizione_generica> getPrestazioniAsList(DataTable dt)
        {
            List<prescrizione_generica> ret = new List<prescrizione_generica>();
            foreach (DataRow row in dt.Rows)
            {
                prescrizione_generica presc;
                presc = new prescrizione_generica();
                presc.descrizione = row["descrizione"].ToString();
                // A missing quantity counts as one.
                if (row["Quantità"] == DBNull.Value)
                    presc.quantita = 1;
                else
                    presc.quantita = Convert.ToInt16(row["Quantità"]);
                prestazione_dordalix pres = prestazioni.getPrestazioneFromCodice(row["codPresc"].ToString());

                // codiceOld is sent unless Classe is 0, in which case the current code is sent;
                // the current code is always kept as catalogue code.
                presc.codice = pres.codiceOld;
                presc.codice_catalogo = pres.codice;
                if (row["Classe"].ToString() == "0")
                    presc.codice = pres.codice; //corretto
                // TipoAccesso is copied only when not empty, leaving tipo_accesso unset otherwise.
                if ((row["TipoAccesso"].ToString() ?? "") != "")
                {
                    presc.tipo_accesso = row["TipoAccesso"].ToString();
                }
                ret.Add(presc);
            }
            return ret;
        }

        //metodo per la conversione da List<prescrizione_generica> a array di farmaci prescritti da passare come parametro al servizio webService
        private ServiceReference3.prestazioniPrescritte getPrestazioniPrescritteFromFarmaci(List<prescrizione_generica> farmaci_prescritti)
        {
            // One prestazionePrescritta per drug, with the quantity as text and the reason, group
            // and note copied over.
            ServiceReference3.prestazioniPrescritte prestPresc = new ServiceReference3.prestazioniPrescritte();
            foreach (prescrizione_generica presc in farmaci_prescritti)
            {
                ServiceReference3.prestazionePrescritta val = new ServiceReference3.prestazionePrescritta
                {
                    // in caso di farmaco con indicazione equivalente," metto null come codice per non innescare i controlli sulle note AIFA sul codice farmaco
                    codPrestazione = (presc.equivalente == false) ? presc.codice : null,
                    quantitaPrescritta = presc.quantita.ToString(),
                    codMotivoNonSost = presc.motivo_non_sostituibile,
                    codGruppoEquivalenza = presc.codice_equivalente,
                    notaCUF = presc.codice_nota
                };
                prestPresc.Add(val);
            }
            return prestPresc;
        }

        /// <summary>
        /// Maps lab items to the check's item list with code, quantity as text, catalogue code and
        /// access type.
        /// </summary>
        private ServiceReference3.prestazioniPrescritte getPrestazioniPrescritteFromPrestazioni(List<prescrizione_generica> prestazioni_prescritte)
        {
            ServiceReference3.prestazioniPrescritte prestPresc = new ServiceReference3.prestazioniPrescritte();
            foreach (prescrizione_generica presc in prestazioni_prescritte)
            {
                ServiceReference3.prestazionePrescritta val = new ServiceReference3.prestazionePrescritta
                {
                    codPrestazione = presc.codice,
                    quantitaPrescritta = presc.quantita.ToString(),
                    codCatalogoPrescr = presc.codice_catalogo,
                    tipoAccesso = presc.tipo_accesso
                };
                prestPresc.Add(val);
            }
            return prestPresc;
        }

        /// <summary>
        /// Asks the host to open the patient registry form by raising ShowAnagrafica; nothing is
        /// shown if no handler is subscribed.
        /// </summary>
        public void callShowFormAnagrafica(string codice_fiscale, string codice_medico_connessione, string percorso_database)
        {
            OnShowAnagrafica(new MyEventArgs(codice_fiscale, codice_medico_connessione, percorso_database));
        }

        /// <summary>
        /// Same for the exemptions form, with quotes removed from the patient's CF first.
        /// </summary>
        public void callShowFormEsenzioni(string codice_fiscale, string codice_medico_connessione, string percorso_database, string cf_paziente)
        {
            cf_paziente = cf_paziente.Replace("'", "");
            OnShowEsenzioni(new MyEventArgsConPaziente(codice_fiscale, codice_medico_connessione, percorso_database, cf_paziente));
        }

        /// <summary>
        /// Raises ShowFSE carrying the patient and doctor data in one MyEventArgsFull.
        /// </summary>
        public void callShowFormFSE(string cf, string cf_medico, string codice_medico, string nome_medico, string cognome_medico, string asl_medico, string codice_medico_connessione, string percorso_database)
        {
            OnShowFSE(new MyEventArgsFull(cf, cf_medico, codice_medico, cognome_medico, nome_medico, asl_medico, codice_medico_connessione, percorso_database));
        }

        //Solo in caso SIST sia offline, IUP è formattato come: "O" + 4 caratteri codice regionale medico + 8 caratteri dal 1/1/2010 ad adesso, in millisecondi
        private string generaIUPOffline(string codice_medico)
        {
            // The alphabet has 36 symbols. The regional code fits 4 symbols up to 1,679,615, and 8
            // symbols of milliseconds reach about 2.8 × 10^12 ms, close to 89 years, so the IUP is
            // normally 13 characters long. Int64.Parse throws on a non-numeric code.
            char[] caratteri = "1234567890ABCDEFGHIJKLMNOPQRSTUVWYXZ".ToCharArray(); //36 caratteri
            string regione = ValueToCustomBase(Int64.Parse(codice_medico), caratteri, 4);
            // Elapsed time since the fixed epoch, cut to whole milliseconds by the cast below.
            TimeSpan ts = DateTime.Now - new DateTime(2010, 1, 1);
            string timestamp = ValueToCustomBase((long)ts.TotalMilliseconds, caratteri, 8);
            return "O" + regione + timestamp;
        }

        /// <summary>
        /// Writes value in the base given by the alphabet's length, most significant symbol first,
        /// then left-pads to padding characters. With this alphabet 100 gives 100 % 36 = 28, symbol
        /// S, then 2, symbol 3, so "3S" padded to 4 is "003S". PadLeft never truncates, and zero
        /// yields the single symbol at index 0.
        /// </summary>
        private string ValueToCustomBase(long value, char[] baseChars, int padding)
        {
            string result = string.Empty;
            var targetBase = baseChars.Length;

            do
            {
                result = baseChars[value % targetBase] + result;
                value = value / targetBase;
            }
            while (value > 0);

            return result.PadLeft(padding, '0');
        }

        /// <summary>
        /// Turns an exception into the text returned to callers: a missing endpoint, recognised by
        /// type or message prefix, gives a fixed VPN hint; anything else gives "Errore: " plus the
        /// inner message when present, otherwise the outer one. Timeouts get the generic text here.
        /// The text is also kept in last_error_message and logged.
        /// </summary>
        private string ManageException(Exception ex)
        {
            string msg = "";
            if (!(ex is System.ServiceModel.EndpointNotFoundException || ex.Message.StartsWith("Nessun endpoint")))
            {
                if (ex.InnerException != null)
                    msg = "Errore: " + ex.InnerException.Message;
                else
                    msg = "Errore: " + ex.Message;
            }
            else
            {
                msg = "Impossibile contattare il server del SIST, verificare che la connessione VPN sia attiva.";
            }
            last_error_message = msg;
            OnLogEvent(new MyEventArgs(msg, null, null));
            return msg;
        }

        protected virtual void OnShowAnagrafica(EventArgs e)
        {
            // The handler is copied to a local first, so an unsubscribe between the null check and
            // the call cannot lead to a call on null.
            EventHandler handler = ShowAnagrafica;
            if (handler != null)
            {
                handler(this, e);
            }
        }

        protected virtual void OnShowEsenzioni(EventArgs e)
        {
            EventHandler handler = ShowEsenzioni;
            if (handler != null)
            {
                handler(this, e);
            }
        }

        protected virtual void OnShowFSE(MyEventArgsFull e)
        {
            // Same copy-then-check pattern as OnShowAnagrafica.
            EventHandler handler = ShowFSE;
            if (handler != null)
            {
                handler(this, e);
            }
        }

        protected virtual void OnLogEvent(MyEventArgs e)
        {
            // Every log line of this class passes here; with no subscriber the message is dropped,
            // although ManageException still keeps its text.
            EventHandler handler = LogEvent;
            if (handler != null)
            {
                handler(this, e);
            }
        }

        protected virtual void OnFocusRequest(EventArgs e)
        {
            // Skipped while a debugger is attached, so the host does not take focus away from it
            // during debugging.
            if (System.Diagnostics.Debugger.IsAttached)
                return;
            EventHandler handler = FocusRequest;
            if (handler != null)
                handler(this, e);
        }
    }
}
