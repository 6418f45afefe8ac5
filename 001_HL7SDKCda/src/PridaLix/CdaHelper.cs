/*
 * Builds HL7 CDA ClinicalDocument objects with the HL7SDK object model for three outputs:
 * prescriptions, a certificate covering a date range, and a summary profile of the patient.
 * generaCda fills the header, patient, author, custodian, legal authenticator and participants
 * itself, then hands the body to one of three private section builders picked by
 * tipologia_prescrizione; small private helpers return patient ids and participants picked by
 * tipo_assistito. generaCdaCertificatoINPS and generaCdaPSS build their headers inline, and
 * generaCdaPSS also fetches allergy, therapy, problem and mobility lists for paziente.cf from
 * other classes. No state is kept: each call creates, fills and returns its own document, stamped
 * from the local clock.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace PridaLix
{
    /// <summary>
    /// Holds only static methods and no fields, so the three public builders share no data and can
    /// be called in any order; each one returns a document it has just created.
    /// </summary>
    class CdaHelper
    {
        /// <summary>
        /// Returns a prescription document. tipologia_prescrizione picks the kind ("1" drug, "2"
        /// admission, "3" specialist, by the display names set below) and drives the template
        /// extension, the document code, the type qualifier, whether componentOf and the priority
        /// section appear, and which body builder runs. paziente_prescrizione.tipo_assistito must
        /// not be null, because StartsWith is called on it, and it picks the patient ids and
        /// participants. lista_prescritto is read only by the body builders; for "2" it must hold
        /// at least one item.
        /// </summary>
        public static HL7SDK.Cda.ClinicalDocument generaCda(string iup_ricetta, String codice_aut_ricetta, DateTime data_prescrizione, dati_paziente paziente_prescrizione, string ente_rilascio_id, string diagnosi, string diagnosiICD9DM, string codice_esenzione, string descrizione_esenzione, List<prescrizione_generica> lista_prescritto, string cf_medico, string codice_medico, string nome_medico, string cognome_medico, string asl_medico, string disposizioni_regionali, string suggerita, bool maggior_tutela_privacy, string tipologia_prescrizione, string codice_priorita)
        {



            HL7SDK.Cda.ClinicalDocument cda = new HL7SDK.Cda.ClinicalDocument();



            // MoodCode is set to null on the new document, as the other two builders also do right
            // after creating theirs, so the header carries no mood value.
            cda.MoodCode = null;



            // One local timestamp, to the second and without an offset, reused for the document
            // effective time, the author time and the legal authenticator time, so all three carry
            // the same value. data_prescrizione is written only in the componentOf encounter
            // further down.
            string dataGenerata = DateTime.Now.ToString("yyyyMMddHHmmss");
            // ssn is true only for the exact value "SSN". It is tested apart from the
            // StartsWith("N") check below: for "ST", ssn is false yet the ticket translation is
            // still SSN, and the last qualifier then carries "ST" instead of "IT".
            bool ssn = true;
            if (paziente_prescrizione.tipo_assistito != "SSN")
            {
                ssn = false;
            }



            //HEADER DEL CDA
            //questi 4 campi son a costante e quindi compilati in automatico
            cda.RealmCode.Append().Code = "IT";
            cda.TypeId.Extension = "POCD_MT000040";
            cda.TypeId.Root = "2.16.840.1.113883.1.3";
            // The template reference is kept in templateID because its Extension is filled later
            // by the switch on tipologia_prescrizione; the root here is the same for all three
            // kinds.
            HL7SDK.Cda.III templateID = cda.TemplateId.Append();
            templateID.Root = "2.16.840.1.113883.2.9.10.2.1";



            //tipologia di prescrizione
            //codice e nome dell'ente emettitore
            if (ente_rilascio_id == "Regione Telbelia" && iup_ricetta.Length == 15)
            {
                // A "Regione Telbelia" prescription whose IUP is exactly 15 characters is recorded
                // as issued by MEF. The new value drives the Id root, the SetId root and both
                // assigning authority names below, so this remap must come before them.
                // iup_ricetta is read only when the issuer is "Regione Telbelia", and in that case
                // it must not be null.
                ente_rilascio_id = "MEF";
            }
            // The Id names the issuer after the remap above as its authority and takes the IUP as
            // its extension, so the document Id is issuer plus IUP.
            cda.Id.AssigningAuthorityName = ente_rilascio_id;
            cda.Id.Extension = iup_ricetta;
            // After the remap, only the literal "Regione Telbelia" gets the ...4.3.6 root. MEF and
            // every other issuer get ...4.3.8.
            if (ente_rilascio_id == "Regione Telbelia")
                cda.Id.Root = "2.16.840.1.113883.2.9.4.3.6";
            else
                cda.Id.Root = "2.16.840.1.113883.2.9.4.3.8";



            //TRADUZIONE TABELLA HL7
            //TABELLA HL7-CLASS
            cda.Code.CodeSystem = "2.16.840.1.113883.6.1";
            cda.Code.CodeSystemName = "LOINC";
            // Only "1", "2" and "3" are handled and there is no default: any other
            // tipologia_prescrizione leaves the template extension and the document Code and
            // DisplayName unset, while CodeSystem, CodeSystemName and the version are still
            // filled.
            switch (tipologia_prescrizione)
            {
                case "1":
                    templateID.Extension = "ITPRF_PRESC_FARMA-001";
                    cda.Code.Code = "57833-6";
                    cda.Code.DisplayName = "PRESCRIZIONE FARMACEUTICA";
                    break;
                case "2":
                    templateID.Extension = "ITPRF_PRESC_RICO-001";
                    cda.Code.Code = "57830-2";
                    cda.Code.DisplayName = "PRESCRIZIONE RICOVERO";
                    break;
                case "3":
                    templateID.Extension = "ITPRF_PRESC_SPEC-001";
                    cda.Code.Code = "57832-8";
                    cda.Code.DisplayName = "PRESCRIZIONE SPECIALISTICA";
                    break;
            }
            cda.Code.CodeSystemVersion = "2.19";



            // First translation of the document code: the fixed type "3400". Its qualifier refines
            // it to the kind, with 3400-1 for "1", 3400-3 for "2" and 3400-2 for "3", so the
            // suffixes do not follow the order of tipologia_prescrizione.
            HL7SDK.Cda.ICD translationPrescr = cda.Code.Translation.Append();
            translationPrescr.Code = "3400";
            translationPrescr.CodeSystem = "2.16.840.1.113883.2.9.6.1.25";
            translationPrescr.CodeSystemName = "ITCDADOC_TYPECODE";
            translationPrescr.CodeSystemVersion = "1";
            translationPrescr.DisplayName = "Prescrizione";



            // Qualifier serves as a scratch variable: it is reassigned below to each new qualifier
            // appended to the second translation, so the object created here is reached only
            // through translationPrescr afterwards.
            HL7SDK.Cda.ICR Qualifier = translationPrescr.Qualifier.Append();
            Qualifier.Value.CodeSystem = "2.16.840.1.113883.2.9.6.1.25";
            Qualifier.Value.CodeSystemName = "ITCDADOC_TYPECODE";
            Qualifier.Value.CodeSystemVersion = "1";
            switch (tipologia_prescrizione)
            {
                case "1":
                    Qualifier.Value.Code = "3400-1";
                    Qualifier.Value.DisplayName = "PRESCRIZIONE FARMACEUTICA";
                    break;
                case "2":
                    Qualifier.Value.Code = "3400-3";
                    Qualifier.Value.DisplayName = "PRESCRIZIONE RICOVERO";
                    break;
                case "3":
                    Qualifier.Value.Code = "3400-2";
                    Qualifier.Value.DisplayName = "PRESCRIZIONE SPECIALISTICA";
                    break;
            }



            // Second translation, the ticket type. Any tipo_assistito starting with "N" (for
            // example "NA", "ND", "NE", "NX") gives SASN; every other value, "SSN", "ST", "UE" and
            // "EE" included, gives SSN.
            HL7SDK.Cda.ICD translationRicetta = cda.Code.Translation.Append();
            if (!paziente_prescrizione.tipo_assistito.StartsWith("N"))
            {
                translationRicetta.Code = "SSN";
                translationRicetta.CodeSystem = "2.16.840.1.113883.2.9.6.1.45";
                translationRicetta.CodeSystemName = "ITCDADOC_TYPECODE";
                translationRicetta.DisplayName = "RICETTA SSN";
            }
            else
            {
                translationRicetta.Code = "SASN";
                translationRicetta.CodeSystem = "2.16.840.1.113883.2.9.6.1.45";
                translationRicetta.CodeSystemName = "ITCDADOC_TYPECODE";
                translationRicetta.DisplayName = "RICETTA SASN";
            }



            // Optional first qualifier of the ticket translation. When suggerita is "S" it wins
            // over the admission case, so an admission prescription with suggerita "S" gets code
            // "S", not "H". With suggerita not "S" and tipologia_prescrizione not "2", nothing is
            // appended here.
            if (suggerita == "S" || tipologia_prescrizione == "2")
            {
                Qualifier = translationRicetta.Qualifier.Append();



                Qualifier.Value.CodeSystem = "2.16.840.1.113883.2.9.6.1.46";
                Qualifier.Value.CodeSystemName = "Tipologia di prescrizione";
                if (suggerita == "S")
                {
                    Qualifier.Value.Code = "S";
                    Qualifier.Value.DisplayName = "Suggerita";
                }
                else
                {
                    Qualifier.Value.Code = "H";
                    Qualifier.Value.DisplayName = "Ricovero";
                }
            }



            // Always appended after the optional one, so the ticket translation ends with one or
            // two qualifiers. Worked cases: "SSN" gives "IT", "ST" gives "ST", "NA" gives "NA";
            // every non-SSN patient gets the raw tipo_assistito as the code.
            Qualifier = translationRicetta.Qualifier.Append();
            if (ssn)
            {
                Qualifier.Value.Code = "IT";
            }
            else
            {
                Qualifier.Value.Code = paziente_prescrizione.tipo_assistito;
            }
            Qualifier.Value.CodeSystem = "2.16.840.1.113883.2.9.6.1.47";
            Qualifier.Value.CodeSystemName = "Tipo ricetta";

            // The effective time is the generation timestamp, not the prescription date.
            cda.EffectiveTime.Value = dataGenerata;
            //---------------------------
            //codice della privacy
            //CONFIDENTIALITY CODE in HL7: V/ molto restricted,R/ restricted,N/ normal
            //F/, generally classified as visible, but is elevated to restricted on rare occasion
            //L/ low, D/ default
            if (maggior_tutela_privacy)
            {
                cda.ConfidentialityCode.Code = "V";
            }
            else
            {
                cda.ConfidentialityCode.Code = "N";
            }
            cda.ConfidentialityCode.CodeSystem = "2.16.840.1.113883.5.25";
            cda.ConfidentialityCode.CodeSystemName = "Confidentiality";
            //---------------------------
            //codice iso lingua
            cda.LanguageCode.Code = "it-IT";



            //id che rimane uguale in caso di aggiornamento documento
            if (ente_rilascio_id == "MEF")
            {
                // The SetId root takes the opposite split from the Id root: MEF gets ...2.4.3.20,
                // and every other issuer, "Regione Telbelia" included, gets ...4.3.6.
                cda.SetId.Root = "2.16.840.1.113883.2.9.2.4.3.20";
            }
            else
            {
                cda.SetId.Root = "2.16.840.1.113883.2.9.4.3.6";
            }
            // String.IsNullOrEmpty sends both null and "" to the fallback: without an
            // authorization code the SetId extension repeats the IUP already used as the Id
            // extension.
            if (!String.IsNullOrEmpty(codice_aut_ricetta))
            {
                cda.SetId.Extension = codice_aut_ricetta;
            }
            else
            {
                cda.SetId.Extension = iup_ricetta;
            }
            // Uses the issuer after the remap, so Id and SetId name the same assigning authority.
            cda.SetId.AssigningAuthorityName = ente_rilascio_id;
            //versione documento
            cda.VersionNumber.Value = 1;
            //---------------------------------------



            //PAZIENTE
            HL7SDK.Cda.IRecordTarget te = cda.RecordTarget.Append();
            // Picks patient ids by tipo_assistito. "ST" gets one id from getIdSTP; "NA"/"ND" get
            // the cf id plus the SASN card; "NE", "NX", "UE" and "EE" get the TEAM card plus the
            // personal id; any other value, "SSN" included, gets only the cf id. Every branch that
            // reaches dati_Paziente_Estero needs that object to be non-null.
            switch (paziente_prescrizione.tipo_assistito)
            {
                case "ST":
                    te.PatientRole.Id.Add(getIdSTP(paziente_prescrizione));
                    break;
                case "NA":
                case "ND":
                    te.PatientRole.Id.Add(getIdCodiceFiscale(paziente_prescrizione));
                    te.PatientRole.Id.Add(getIdTesseraSASN(paziente_prescrizione));
                    break;
                case "NE":
                    te.PatientRole.Id.Add(getIdTesseraTEAM(paziente_prescrizione));
                    te.PatientRole.Id.Add(getIdIdentificativoPersonale(paziente_prescrizione));
                    break;
                case "NX":
                    te.PatientRole.Id.Add(getIdTesseraTEAM(paziente_prescrizione));
                    te.PatientRole.Id.Add(getIdIdentificativoPersonale(paziente_prescrizione));
                    break;
                case "UE":
                    te.PatientRole.Id.Add(getIdTesseraTEAM(paziente_prescrizione));
                    te.PatientRole.Id.Add(getIdIdentificativoPersonale(paziente_prescrizione));
                    break;
                case "EE":
                    te.PatientRole.Id.Add(getIdTesseraTEAM(paziente_prescrizione));
                    te.PatientRole.Id.Add(getIdIdentificativoPersonale(paziente_prescrizione));
                    break;
                default:
                    te.PatientRole.Id.Add(getIdCodiceFiscale(paziente_prescrizione));
                    break;
            }



            // oscura_dati masks address and name: each element keeps its parts but is flagged with
            // NullFlavor "MSK" and holds empty text instead of the real city, street or names.
            // Gender and birth date below are written in either case.
            HL7SDK.Cda.IAD ind = te.PatientRole.Addr.Append();
            if (paziente_prescrizione.oscura_dati)
            {
                ind.NullFlavor = "MSK";
                ind.Items.Add(new HL7SDK.Cda.adxpcity() { Text = "" });
            }
            else
            {
                ind.Items.Add(new HL7SDK.Cda.adxpcity() { Text = paziente_prescrizione.citta });
                ind.Items.Add(new HL7SDK.Cda.adxpstreetAddressLine() { Text = paziente_prescrizione.indirizzo });
            }



            HL7SDK.Cda.IPN name = te.PatientRole.Patient.Name.Append();
            if (paziente_prescrizione.oscura_dati)
            {
                name.NullFlavor = "MSK";
                name.Items.Add(new HL7SDK.Cda.engiven() { Text = "" });
                name.Items.Add(new HL7SDK.Cda.enfamily() { Text = "" });
            }
            else
            {
                name.Items.Add(new HL7SDK.Cda.engiven() { Text = paziente_prescrizione.nome });
                name.Items.Add(new HL7SDK.Cda.enfamily() { Text = paziente_prescrizione.cognome });
            }
            // sesso is copied as given into the gender code, with no mapping or check here; the
            // birth time keeps only the date, as yyyyMMdd.
            te.PatientRole.Patient.AdministrativeGenderCode.Code = paziente_prescrizione.sesso;
            te.PatientRole.Patient.AdministrativeGenderCode.CodeSystem = "2.16.840.1.113883.5.1";
            te.PatientRole.Patient.BirthTime.Value = paziente_prescrizione.data_nascita.ToString("yyyyMMdd");
            //---------------------------------------



            //MEDICO
            HL7SDK.Cda.IAuthor author = cda.Author.Append();
            // The author carries two ids, cf_medico under the "MEF" root and codice_medico under a
            // regional root. The legal authenticator below repeats the cf_medico id and the same
            // names, so both roles point at the same doctor.
            author.Time.Value = dataGenerata;
            HL7SDK.Cda.III aa_id1 = author.AssignedAuthor.Id.Append();
            aa_id1.Root = "2.16.840.1.113883.2.9.4.3.2";
            aa_id1.Extension = cf_medico;
            aa_id1.AssigningAuthorityName = "MEF";
            HL7SDK.Cda.III aa_id2 = author.AssignedAuthor.Id.Append();
            aa_id2.Root = "2.16.840.1.113883.2.9.2.160.4.2";
            aa_id2.Extension = codice_medico;
            aa_id2.AssigningAuthorityName = "REGIONE TELBELIA";
            HL7SDK.Cda.IPN aa_person_name = author.AssignedAuthor.AsPerson.Name.Append();
            aa_person_name.Items.Add(new HL7SDK.Cda.engiven() { Text = nome_medico });
            aa_person_name.Items.Add(new HL7SDK.Cda.enfamily() { Text = cognome_medico });



            // The custodian is identified only by asl_medico; no name or address is set on it.
            HL7SDK.Cda.III cu_variabile = cda.Custodian.AssignedCustodian.RepresentedCustodianOrganization.Id.Append();
            cu_variabile.Extension = asl_medico;
            cu_variabile.Root = "2.16.840.1.113883.2.9.2.160.4.11";
            //---------------------------------------
            //CODICE E TIPO AUTENTICAZIONE
            cda.LegalAuthenticator.Time.Value = dataGenerata;
            cda.LegalAuthenticator.SignatureCode.Code = "S";
            HL7SDK.Cda.III la_id1 = cda.LegalAuthenticator.AssignedEntity.Id.Append();
            la_id1.Root = "2.16.840.1.113883.2.9.4.3.2";
            la_id1.Extension = cf_medico;
            la_id1.AssigningAuthorityName = "MEF";
            HL7SDK.Cda.IPN la_person_name = cda.LegalAuthenticator.AssignedEntity.AssignedPerson.Name.Append();
            la_person_name.Items.Add(new HL7SDK.Cda.engiven() { Text = nome_medico });
            la_person_name.Items.Add(new HL7SDK.Cda.enfamily() { Text = cognome_medico });



            // Participants follow the same tipo_assistito split as the ids. "NA"/"ND" get the ASL
            // participant and, except for admission prescriptions, a second one from
            // getParticipantSocietaNavigazione; "NE", "NX", "UE" and "EE" get the TEAM
            // participant; every other value gets the ASL participant.
            switch (paziente_prescrizione.tipo_assistito)
            {
                case "ST":
                    cda.Participant.Add(getParticipantASL(paziente_prescrizione));
                    break;
                case "NA":
                case "ND":
                    cda.Participant.Add(getParticipantASL(paziente_prescrizione));
                    if (tipologia_prescrizione != "2") cda.Participant.Add(getParticipantSocietaNavigazione(paziente_prescrizione));
                    break;
                case "NE":
                case "NX":
                    cda.Participant.Add(getParticipantTEAM(paziente_prescrizione));
                    break;
                case "UE":
                    cda.Participant.Add(getParticipantTEAM(paziente_prescrizione));
                    break;
                case "EE":
                    cda.Participant.Add(getParticipantTEAM(paziente_prescrizione));
                    break;
                default:
                    cda.Participant.Add(getParticipantASL(paziente_prescrizione));
                    break;
            }
            //---------------------------------------
            //COMPONENTE  componentOf solo se ricovero è valorizzato
            if (tipologia_prescrizione != "2")
            {
                cda.ComponentOf.EncompassingEncounter.Code.Code = "AMB";
                cda.ComponentOf.EncompassingEncounter.Code.CodeSystem = "2.16.840.1.113883.5.4";//CodeSystemActEncounterCode
                cda.ComponentOf.EncompassingEncounter.EffectiveTime.Value = data_prescrizione.ToString("yyyyMMddHHmmss");
            }
            else
            {
                cda.ComponentOf = null;
            }
            //---------------------------------------



            if (disposizioni_regionali != "")
            {
                HL7SDK.Cda.IComponent3 dispReg = cda.Component.AsStructuredBody.Component.Append();
                dispReg.Section.Title.Text = "Annotazioni";
                dispReg.Section.Code.Code = "48767-8";
                dispReg.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
                dispReg.Section.Code.CodeSystemName = "LOINC";
                dispReg.Section.Code.CodeSystemVersion = "2.19";
                dispReg.Section.Code.DisplayName = "Annotation Comment";
                dispReg.Section.Text.MediaType = null;
                HL7SDK.Cda.StrucDocContent annotation = new HL7SDK.Cda.StrucDocContent();
                annotation.XmlId = "dispReg";
                annotation.Items.Add(disposizioni_regionali);
                dispReg.Section.Text.Items.Add(annotation);
                HL7SDK.Cda.IEntry Entry2 = dispReg.Section.Entry.Append();
                Entry2.AsAct.MoodCode = HL7SDK.Cda.x_DocumentActMood.EVN;
                Entry2.AsAct.Code.Code = "DispReg";
                Entry2.AsAct.Code.CodeSystem = "2.16.840.1.113883.2.9.5.1.4";
                Entry2.AsAct.Code.CodeSystemName = "Estensione Vocabolario ActCode";
                Entry2.AsAct.Code.CodeSystemVersion = "2.19";
                Entry2.AsAct.Text.Reference.Value = "#dispReg";
            }



            //--------------------------------------
            if (codice_esenzione != "")
            {
                HL7SDK.Cda.IComponent3 esenzione = cda.Component.AsStructuredBody.Component.Append();
                esenzione.Section.XmlId = "ESENZIONI";
                esenzione.Section.Code.Code = "ESENZIONI-001";
                esenzione.Section.Code.CodeSystem = "2.16.840.1.113883.2.9.10.2.1.1";
                esenzione.Section.Code.CodeSystemName = "ITCDA_SECTION_TYPE";
                esenzione.Section.Code.CodeSystemVersion = "1";
                esenzione.Section.Code.DisplayName = "Esenzioni";
                esenzione.Section.Text.MediaType = null;
                HL7SDK.Cda.StrucDocContent esen = new HL7SDK.Cda.StrucDocContent();
                esen.XmlId = "a0";
                esen.Items.Add(codice_esenzione + " - " + descrizione_esenzione);
                esenzione.Section.Text.Items.Add("Esente per:");
                esenzione.Section.Text.Items.Add(esen);
                HL7SDK.Cda.IEntry esenzione_entry = esenzione.Section.Entry.Append();
                esenzione_entry.TypeCode = HL7SDK.Cda.x_ActRelationshipEntry.DRIV;
                esenzione_entry.AsAct.MoodCode = HL7SDK.Cda.x_DocumentActMood.EVN;
                esenzione_entry.AsAct.Code.Code = codice_esenzione;
                esenzione_entry.AsAct.Code.CodeSystem = "2.16.840.1.113883.2.9.2.160.6.22";
                esenzione_entry.AsAct.Code.CodeSystemName = "Codifica Esenzioni";
                esenzione_entry.AsAct.Code.CodeSystemVersion = "2001";
                esenzione_entry.AsAct.Code.OriginalText.Reference.Value = "a0";
            }



            // The priority section exists only for specialist prescriptions with a non-empty
            // codice_priorita. Admission prescriptions carry the priority inside their own act in
            // setComponentRicovero, and drug prescriptions do not write it anywhere.
            if (!String.IsNullOrEmpty(codice_priorita) && tipologia_prescrizione == "3")
            {
                HL7SDK.Cda.IComponent3 priorita = cda.Component.AsStructuredBody.Component.Append();
                priorita.Section.XmlId = "PRIORITA";
                HL7SDK.Cda.IEntry prioritaEntry = priorita.Section.Entry.Append();
                prioritaEntry.AsProcedure.ClassCode = "PROC";
                prioritaEntry.AsProcedure.MoodCode = HL7SDK.Cda.x_DocumentProcedureMood.EVN;
                prioritaEntry.AsProcedure.PriorityCode.CodeSystemName = "Priorita' della prescrizione";
                prioritaEntry.AsProcedure.PriorityCode.CodeSystem = "2.16.840.1.113883.2.9.99";
                prioritaEntry.AsProcedure.PriorityCode.CodeSystemVersion = "1";
                prioritaEntry.AsProcedure.PriorityCode.Code = codice_priorita;
            }



            //--------------------------------------
            switch (tipologia_prescrizione)
            {



                // The body section is appended last, after any annotations, exemption and priority
                // sections, so it is always the final component. For a tipologia_prescrizione
                // other than "1", "2" or "3" no body section is added.
                case "1":
                    //*************************
                    //PRESCRIZIONE FARMACEUTICA
                    //*************************
                    HL7SDK.Cda.IComponent3 farmaci = cda.Component.AsStructuredBody.Component.Append();
                    setComponentFromFarmaci(ref farmaci, diagnosi, lista_prescritto);
                    break;
                case "2":
                    HL7SDK.Cda.IComponent3 ricovero = cda.Component.AsStructuredBody.Component.Append();
                    setComponentRicovero(ref ricovero, diagnosi, diagnosiICD9DM, lista_prescritto, codice_priorita);
                    break;



                case "3":
                    //componente full: prestazioni sanità pubblica
                    HL7SDK.Cda.IComponent3 prestazioni = cda.Component.AsStructuredBody.Component.Append();
                    setComponentFromPrestazioni(ref prestazioni, diagnosi, diagnosiICD9DM, lista_prescritto);



                    break;
            }



            return cda;
        }



        /// <summary>
        /// Fills the drug section. The narrative gets a "Richieste:" list with one content per
        /// drug, ids "a1".."aN" in list order, then a "Problemi:" list holding diagnosi as "b1". A
        /// second loop appends one entry per drug, entry i referring to "a"+(i+1), so both loops
        /// must walk the same list in the same order. An empty list gives an empty request list and
        /// no entries.
        /// </summary>
        private static void setComponentFromFarmaci(ref HL7SDK.Cda.IComponent3 farmaci, string diagnosi, List<prescrizione_generica> lista_farmaci_prescritti)
        {
            //SEZIONE
            farmaci.Section.XmlId = "PRESCRIZIONI";
            farmaci.Section.Code.Code = "57833-6";
            farmaci.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            farmaci.Section.Code.CodeSystemName = "LOINC";
            farmaci.Section.Code.CodeSystemVersion = "2.19";
            farmaci.Section.Code.DisplayName = "Medication Prescribed";
            farmaci.Section.Text.MediaType = null;



            //lista richiesta
            HL7SDK.Cda.StrucDocList richieste = new HL7SDK.Cda.StrucDocList();
            // The list ids "RQO" and "DIAG" and the content id "b1" are shared with the specialist
            // and admission builders; a document gets exactly one of the three bodies, so they
            // appear once per document.
            richieste.XmlId = "RQO";
            for (int i = 0; i < lista_farmaci_prescritti.Count; i++)
            {
                HL7SDK.Cda.IStrucDocItem item = richieste.Item.Append();
                HL7SDK.Cda.StrucDocContent citem = new HL7SDK.Cda.StrucDocContent();
                citem.XmlId = "a" + (i + 1).ToString();
                citem.Items.Add(lista_farmaci_prescritti[i].descrizione);
                item.Items.Add(citem);
            }
            richieste.Caption.Items.Add("Richieste:");



            farmaci.Section.Text.Items.Add(richieste);



            //lista problemi
            HL7SDK.Cda.StrucDocList problemi = new HL7SDK.Cda.StrucDocList();
            problemi.XmlId = "DIAG";
            HL7SDK.Cda.IStrucDocItem elemProblem = problemi.Item.Append();
            HL7SDK.Cda.StrucDocContent cproblem = new HL7SDK.Cda.StrucDocContent();
            cproblem.XmlId = "b1";
            cproblem.Items.Add(diagnosi);
            elemProblem.Items.Add(cproblem);



            problemi.Caption.Items.Add("Problemi:");
            farmaci.Section.Text.Items.Add(problemi);



            for (int i = 0; i < lista_farmaci_prescritti.Count; i++)
            {
                HL7SDK.Cda.IEntry E = farmaci.Section.Entry.Append();
                // Each drug is a requested ("RQO") substance administration of class "SBADM"; the
                // consumable TypeCode and the labeled drug ClassCode are cleared to null.
                E.AsSubstanceAdministration.MoodCode = HL7SDK.Cda.x_DocumentSubstanceMood.RQO;
                E.AsSubstanceAdministration.ClassCode = "SBADM";
                E.AsSubstanceAdministration.Consumable.TypeCode = null;
                E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.ClassCode = null;
                // An equivalente drug carries no product code: the code gets NullFlavor "NA" and
                // the item is known only by its translation and narrative reference. Other drugs
                // carry codice as an AIC code. Both cases point OriginalText at the matching "a"
                // id.
                if (lista_farmaci_prescritti[i].equivalente)
                {
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.NullFlavor = "NA";
                }
                else
                {
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.Code = lista_farmaci_prescritti[i].codice;
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.CodeSystem = "2.16.840.1.113883.2.9.6.1.5";
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.CodeSystemName = "AIC";
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.DisplayName = "AIC";
                }
                E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.OriginalText.Reference.Value = "a" + (i + 1).ToString();
                //TRADUZIONE
                if (!lista_farmaci_prescritti[i].non_sostituibile || !String.IsNullOrEmpty(lista_farmaci_prescritti[i].codice_equivalente))
                {
                    HL7SDK.Cda.ICD trans1 = E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.Translation.Append();
                    trans1.CodeSystem = "2.16.840.1.113883.2.9.6.1.51";
                    trans1.CodeSystemName = "Tabella gruppo di equivalenza";
                    trans1.Code = lista_farmaci_prescritti[i].codice_equivalente;
                    trans1.DisplayName = lista_farmaci_prescritti[i].descrizione;
                }
                else if (lista_farmaci_prescritti[i].codice_atc != "")
                {
                    HL7SDK.Cda.ICD trans2 = E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsLabeledDrug.Code.Translation.Append();
                    trans2.CodeSystem = "2.16.840.1.113883.2.9.6.1.12";
                    trans2.CodeSystemName = "ATC";
                    trans2.CodeSystemVersion = "2007";
                    trans2.Code = lista_farmaci_prescritti[i].codice_atc;
                }
                // Every drug gets one supply relationship carrying quantita with the fixed Unit
                // "1". IndependentInd sets Value and ValueSpecified as a pair, the same pattern
                // used for InversionInd and Displayable elsewhere in this class.
                HL7SDK.Cda.IEntryRelationship RER = E.AsSubstanceAdministration.EntryRelationship.Append();
                RER.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.COMP;
                RER.AsSupply.MoodCode = HL7SDK.Cda.x_DocumentSubstanceMood.RQO;
                RER.AsSupply.ClassCode = HL7SDK.Cda.ActClassSupply.SPLY;
                RER.AsSupply.IndependentInd.Value = false;
                RER.AsSupply.IndependentInd.ValueSpecified = true;
                RER.AsSupply.Quantity.Unit = "1";
                RER.AsSupply.Quantity.Value = lista_farmaci_prescritti[i].quantita;
                // A note relationship (REFR act) is added only when codice_nota is not the empty
                // string; its code is codice_nota under the fixed note code system.
                if (lista_farmaci_prescritti[i].codice_nota != "")
                {
                    HL7SDK.Cda.IEntryRelationship ERnota = E.AsSubstanceAdministration.EntryRelationship.Append();
                    ERnota.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.REFR;
                    ERnota.AsAct.MoodCode = HL7SDK.Cda.x_DocumentActMood.EVN;
                    ERnota.AsAct.Code.Code = lista_farmaci_prescritti[i].codice_nota;
                    ERnota.AsAct.Code.CodeSystem = "2.16.840.1.113883.2.9.6.1";
                    ERnota.AsAct.Code.CodeSystemVersion = "1";
                    ERnota.AsAct.Code.CodeSystemName = "Note Aifa";
                }
                // A non-substitutable drug gets a SUBJ observation with InversionInd true, coded
                // "SUBST", whose value names the substitution code system but carries no code,
                // plus an inner RSON observation holding motivo_non_sostituibile as the reason
                // code.
                if (lista_farmaci_prescritti[i].non_sostituibile)
                {
                    //ARRIVA DA DATABASE DI BASE
                    HL7SDK.Cda.IEntryRelationship ERmotivo = E.AsSubstanceAdministration.EntryRelationship.Append();
                    ERmotivo.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.SUBJ;
                    ERmotivo.InversionInd = true;
                    ERmotivo.InversionIndSpecified = true;
                    ERmotivo.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                    ERmotivo.AsObservation.ClassCode = "OBS";
                    ERmotivo.AsObservation.Code.Code = "SUBST";
                    ERmotivo.AsObservation.Code.CodeSystem = "2.16.840.1.113883.5.6";
                    ERmotivo.AsObservation.Code.CodeSystemName = "HL7 ActClass";
                    ERmotivo.AsObservation.Code.DisplayName = "Substitution";
                    HL7SDK.Cda.CE Va = new HL7SDK.Cda.CE();
                    Va.CodeSystem = "2.16.840.1.113883.5.1070";
                    Va.CodeSystemName = "HL7Substance Admin Substitution";
                    ERmotivo.AsObservation.Value.Add(Va);
                    HL7SDK.Cda.IEntryRelationship ER_interno = ERmotivo.AsObservation.EntryRelationship.Append();
                    ER_interno.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.RSON;
                    ER_interno.AsObservation.ClassCode = "OBS";
                    ER_interno.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                    ER_interno.AsObservation.Code.CodeSystem = "2.16.840.1.113883.2.9.6.1.52";
                    ER_interno.AsObservation.Code.Code = lista_farmaci_prescritti[i].motivo_non_sostituibile;
                    // Reasons "1" to "4" get a display name; any other motivo_non_sostituibile is
                    // still written as the code, with no DisplayName.
                    switch (lista_farmaci_prescritti[i].motivo_non_sostituibile)
                    {
                        case "1":
                            ER_interno.AsObservation.Code.DisplayName = "Ipersensibilità, intolleranza, interazione o controindicazione ad eccipienti";
                            break;
                        case "2":
                            ER_interno.AsObservation.Code.DisplayName = "Obiettive difficoltà di assunzione";
                            break;
                        case "3":
                            ER_interno.AsObservation.Code.DisplayName = "Terapia complessa/Problematiche assistenziali";
                            break;
                        case "4":
                            ER_interno.AsObservation.Code.DisplayName = "Non art. 15, comma 11-bis";
                            break;
                    }
                }
            }
        }
        /// <summary>
        /// Participant of class "GUAR" for most patients. The scoping organization id extension is
        /// regione followed directly by asl, with no separator: regione "R" and asl "07" give
        /// "R07".
        /// </summary>
        private static HL7SDK.Cda.IParticipant1 getParticipantASL(dati_paziente paziente)
        {
            HL7SDK.Cda.IParticipant1 para1 = new HL7SDK.Cda.Participant1();
            para1.TypeCode = "IND";
            para1.AssociatedEntity.ClassCode = "GUAR";
            HL7SDK.Cda.III para1_id1 = para1.AssociatedEntity.ScopingOrganization.Id.Append();
            para1_id1.Root = "2.16.840.1.113883.2.9.4.1.1";
            para1_id1.AssigningAuthorityName = "SSN-MIN SALUTE-500001";
            para1_id1.Displayable = true;
            para1_id1.DisplayableSpecified = true;
            para1_id1.Extension = paziente.regione + paziente.asl;



            return para1;
        }
        /// <summary>
        /// Participant of class "GUAR" for patients with a foreign card. Its time interval has an
        /// UNK timestamp in the second Init argument and the card expiry date, as yyyyMMdd, in the
        /// third; the scoping organization is named by codice_istituzione_competente and has
        /// stato_estero as its country. dati_Paziente_Estero must be non-null.
        /// </summary>
        private static HL7SDK.Cda.IParticipant1 getParticipantTEAM(dati_paziente paziente)
        {
            HL7SDK.Cda.IParticipant1 para1 = new HL7SDK.Cda.Participant1();
            para1.TypeCode = "IND";
            para1.FunctionCode.Code = "FULINRD";
            para1.FunctionCode.CodeSystem = "2.16.840.1.113883.5.88";
            para1.FunctionCode.CodeSystemName = "ParticipationFunction";



            HL7SDK.Cda.IVXB_TS endtime = new HL7SDK.Cda.IVXB_TS();
            endtime.NullFlavor = "UNK";
            HL7SDK.Cda.IVXB_TS highTime = new HL7SDK.Cda.IVXB_TS();
            highTime.Value = paziente.dati_Paziente_Estero.data_scadenza_tessera.ToString("yyyyMMdd");



            para1.Time.Init(null, endtime, highTime, null, null);  //Data di scadenza del documento di identificazione personale (DOCUMENT_ID)



            para1.AssociatedEntity.ClassCode = "GUAR";
            para1.AssociatedEntity.ScopingOrganization.Name.Append().Text = paziente.dati_Paziente_Estero.codice_istituzione_competente;
            para1.AssociatedEntity.ScopingOrganization.Addr.Append().Items.Add(new HL7SDK.Cda.adxpcountry() { Text = paziente.dati_Paziente_Estero.stato_estero });
            return para1;
        }
        /// <summary>
        /// Second participant for "NA"/"ND" patients: an associated entity of class "CON" named by
        /// societa_navigazione, with no id or address.
        /// </summary>
        private static HL7SDK.Cda.IParticipant1 getParticipantSocietaNavigazione(dati_paziente paziente)
        {
            HL7SDK.Cda.IParticipant1 para1 = new HL7SDK.Cda.Participant1();
            para1.TypeCode = "IND";
            para1.AssociatedEntity.ClassCode = "CON";
            para1.AssociatedEntity.ScopingOrganization.Name.Append().Text = paziente.dati_Paziente_Estero.societa_navigazione;
            return para1;
        }
        //TEAM		TEAM_IDENTIFIER		SSN-MIN SALUTE-5001	2.16.840.1.113883.2.9.4.3.1	Identificativo TEAM del soggetto validato  per uso sanitario 
        //SSN		NA			Asl Roma F	ASL_CODE				Codice regionale della ASL di residenza 
        private static HL7SDK.Cda.II getIdTesseraTEAM(dati_paziente paziente)
        {
            // The extension is stato_estero, a dot, then numero_identificazione_tessera: "XX" and
            // "123" give "XX.123". getIdIdentificativoPersonale builds the same shape from
            // numero_identificazione_personale under another root, so the two ids differ only in
            // root, authority and number.
            HL7SDK.Cda.II idTEAM = new HL7SDK.Cda.II();
            idTEAM.AssigningAuthorityName = "SSN-MIN SALUTE-5001";
            idTEAM.Root = "2.16.840.1.113883.2.9.4.3.1";
            idTEAM.Extension = paziente.dati_Paziente_Estero.stato_estero + "." + paziente.dati_Paziente_Estero.numero_identificazione_tessera;
            return idTEAM;
        }



        /// <summary>
        /// Returns a new id with paziente.cf under the "MEF" root; used alone for most patients and
        /// together with the SASN card for "NA"/"ND". The doctor's cf_medico is written under the
        /// same root and authority in the header.
        /// </summary>
        private static HL7SDK.Cda.II getIdCodiceFiscale(dati_paziente paziente)
        {
            HL7SDK.Cda.II idCF = new HL7SDK.Cda.II();
            idCF.AssigningAuthorityName = "MEF";
            idCF.Root = "2.16.840.1.113883.2.9.4.3.2";
            idCF.Extension = paziente.cf;
            return idCF;
        }



        //--- seguite dall' xml come ulteriore id paziente
        private static HL7SDK.Cda.II getIdIdentificativoPersonale(dati_paziente paziente)
        {
            HL7SDK.Cda.II idIPE = new HL7SDK.Cda.II();
            idIPE.AssigningAuthorityName = "SSN-MIN SALUTE-500001";
            idIPE.Root = "2.16.840.1.113883.2.9.4.3.3";
            idIPE.Extension = paziente.dati_Paziente_Estero.stato_estero + "." + paziente.dati_Paziente_Estero.numero_identificazione_personale;
            return idIPE;
        }
        /// <summary>
        /// For "ST" patients the value in paziente.cf is written under the regional root and
        /// authority instead of the "MEF" ones used by getIdCodiceFiscale.
        /// </summary>
        private static HL7SDK.Cda.II getIdSTP(dati_paziente paziente)
        {
            HL7SDK.Cda.II idSTP = new HL7SDK.Cda.II();
            idSTP.AssigningAuthorityName = "Regione Telbelia";
            idSTP.Root = "2.16.840.1.113883.2.9.2.160.4.1";//non presente ST
            idSTP.Extension = paziente.cf; //STP_CODE         Codice STP    
            return idSTP;
        }



        /// <summary>
        /// Paired with the cf id for "NA"/"ND"; it reads numero_tessera_sasn, so
        /// dati_Paziente_Estero has to be set for those patients as well.
        /// </summary>
        private static HL7SDK.Cda.II getIdTesseraSASN(dati_paziente paziente)
        {
            HL7SDK.Cda.II idSASN = new HL7SDK.Cda.II();
            idSASN.AssigningAuthorityName = "Ministero della Salute";
            idSASN.Root = "2.16.840.1.113883.2.9.4.1.20";
            idSASN.Extension = paziente.dati_Paziente_Estero.numero_tessera_sasn;// SASN			Ministero della Salute		2.16.840.1.113883.2.9.4.1.20	SASN_CODE	Codice SASN 
            return idSASN;
        }



        private static HL7SDK.Cda.II getIdTesseraSSN(dati_paziente paziente)
        {
            HL7SDK.Cda.II idSSN = new HL7SDK.Cda.II();
            idSSN.AssigningAuthorityName = "Regione Telbelia";
            idSSN.Root = "2.16.840.1.113883.2.9.2.160.4.1";
            idSSN.Extension = paziente.tessera; // SSN		NA		SSN			MM/MM è 'AAAASSSSSSSSSSC'
            return idSSN;
        }



        /// <summary>
        /// Fills the specialist section with the same narrative layout as the drug section (ids
        /// "a1".."aN" and "b1") but with observation entries in "PRMS" mood. Each entry carries its
        /// own supply quantity and its own copy of the diagnosis as a reason, so n services give n
        /// identical reason observations all pointing at "b1".
        /// </summary>
        private static void setComponentFromPrestazioni(ref HL7SDK.Cda.IComponent3 prestazioni, string diagnosi, string diagnosiICD9DM, List<prescrizione_generica> lista_prescritto)
        {
            //SEZIONE
            prestazioni.Section.XmlId = "PRESCRIZIONI";
            prestazioni.Section.Code.Code = "57832-8";
            prestazioni.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            prestazioni.Section.Code.CodeSystemName = "LOINC";
            prestazioni.Section.Code.CodeSystemVersion = "2.19";
            prestazioni.Section.Text.MediaType = null;



            //lista richiesta
            HL7SDK.Cda.StrucDocList richieste = new HL7SDK.Cda.StrucDocList();
            richieste.XmlId = "RQO";
            for (int i = 0; i < lista_prescritto.Count; i++)
            {
                HL7SDK.Cda.IStrucDocItem item = richieste.Item.Append();
                HL7SDK.Cda.StrucDocContent citem = new HL7SDK.Cda.StrucDocContent();
                citem.XmlId = "a" + (i + 1).ToString();
                // The quantity is spelled out in the narrative only above one: quantita 1 gives
                // just the description, quantita 3 gives the description followed by " - Quantità:
                // 3".
                string qta = "";
                if (lista_prescritto[i].quantita > 1)
                {
                    qta = " - Quantità: " + lista_prescritto[i].quantita;
                }
                citem.Items.Add(lista_prescritto[i].descrizione + qta);
                item.Items.Add(citem);
            }
            richieste.Caption.Items.Add("Prestazioni richieste:");



            prestazioni.Section.Text.Items.Add(richieste);



            //lista problemi
            HL7SDK.Cda.StrucDocList problemi = new HL7SDK.Cda.StrucDocList();
            problemi.XmlId = "DIAG";
            HL7SDK.Cda.IStrucDocItem elemProblem = problemi.Item.Append();
            HL7SDK.Cda.StrucDocContent cproblem = new HL7SDK.Cda.StrucDocContent();
            cproblem.XmlId = "b1";
            cproblem.Items.Add(diagnosi);
            elemProblem.Items.Add(cproblem);



            problemi.Caption.Items.Add("Problemi:");
            prestazioni.Section.Text.Items.Add(problemi);



            for (int i = 0; i < lista_prescritto.Count; i++)
            {
                HL7SDK.Cda.IEntry E = prestazioni.Section.Entry.Append();
                E.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.PRMS;
                E.AsObservation.ClassCode = "OBS";
                // codice is left-padded with spaces to five characters: "8901" becomes " 8901",
                // and codes of five or more characters are unchanged. A null codice throws here.
                E.AsObservation.Code.Code = lista_prescritto[i].codice.PadLeft(5);
                E.AsObservation.Code.CodeSystem = "2.16.840.1.113883.2.9.2.160.6.11";
                E.AsObservation.Code.CodeSystemName = "Catalogo Prestazioni della regione Telbelia";
                E.AsObservation.Code.CodeSystemVersion = "-";
                E.AsObservation.Code.OriginalText.Reference.Value = "a" + (i + 1).ToString();



                // codice_catalogo is attached as a qualifier of the service code, so each entry
                // carries both codes.
                HL7SDK.Cda.ICR Qualifier = E.AsObservation.Code.Qualifier.Append();
                Qualifier.Value.Code = lista_prescritto[i].codice_catalogo;
                Qualifier.Value.CodeSystem = "2.16.840.1.113883.2.9.2.160.6.12";
                Qualifier.Value.CodeSystemName = "Catalogo prestazioni della Regione Telbelia";//CODICE ASL



                HL7SDK.Cda.IEntryRelationship ER = E.AsObservation.EntryRelationship.Append();
                ER.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.COMP;
                ER.AsSupply.MoodCode = HL7SDK.Cda.x_DocumentSubstanceMood.RQO;
                ER.AsSupply.ClassCode = HL7SDK.Cda.ActClassSupply.SPLY;
                ER.AsSupply.IndependentInd.Value = false;
                ER.AsSupply.IndependentInd.ValueSpecified = true;
                ER.AsSupply.Quantity.Unit = "1";
                ER.AsSupply.Quantity.Value = lista_prescritto[i].quantita;
                // The reason observation uses diagnosiICD9DM as code and diagnosi as text; its
                // OriginalText reference "b1" ties it to the single item of the "Problemi:" list.
                HL7SDK.Cda.IEntryRelationship ERmotivo = E.AsObservation.EntryRelationship.Append();
                ERmotivo.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.RSON;
                ERmotivo.AsObservation.ClassCode = "OBS";
                ERmotivo.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                ERmotivo.AsObservation.Code.Code = diagnosiICD9DM;
                ERmotivo.AsObservation.Code.CodeSystem = "2.16.840.1.113883.6.2";
                ERmotivo.AsObservation.Code.CodeSystemName = "ICD9-CM";
                ERmotivo.AsObservation.Code.CodeSystemVersion = "2002";
                ERmotivo.AsObservation.Text.Text = diagnosi;
                ERmotivo.AsObservation.Code.OriginalText.Reference.Value = "b1";
                // The access relationship is added only for a non-empty tipo_accesso; the ?? turns
                // null into "", so null also skips it. "1" gives "APT" mood and any other
                // non-empty value gives "EVN"; the code is always "19974".
                if ((lista_prescritto[i].tipo_accesso ?? "") != "")
                {
                    HL7SDK.Cda.IEntryRelationship ER1 = E.AsObservation.EntryRelationship.Append();
                    ER1.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.SAS;
                    ER1.AsEncounter.ClassCode = "ENC";
                    if (lista_prescritto[i].tipo_accesso == "1")
                    {
                        ER1.AsEncounter.MoodCode = HL7SDK.Cda.x_DocumentEncounterMood.APT;
                    }
                    else
                    {
                        ER1.AsEncounter.MoodCode = HL7SDK.Cda.x_DocumentEncounterMood.EVN;
                    }
                    ER1.AsEncounter.Code.Code = "19974";	//sempre 19974 per indicare accesso al pronto soccorso
                    ER1.AsEncounter.Code.CodeSystem = "2.16.840.1.113883.5.4";//CodeSystemActEncounterCode
                    ER1.AsEncounter.Code.CodeSystemName = "ActEncounterCode";
                }
            }
        }



        /// <summary>
        /// Fills the admission section from prescrizione[0] only: an empty list throws
        /// ArgumentOutOfRangeException, and items after the first are ignored. The narrative has
        /// one request "a1" and the diagnosis "b1"; the single "ACCM" act is coded "H", refers to
        /// "a1", and carries the diagnosis as an RSON observation that refers to "b1".
        /// </summary>
        private static void setComponentRicovero(ref HL7SDK.Cda.IComponent3 ricovero, string diagnosi, string diagnosiICD9DM, List<prescrizione_generica> prescrizione, string codice_priorita)
        {
            //SEZIONE
            ricovero.Section.XmlId = "RICOVERO";
            ricovero.Section.Code.Code = "PRESCRIZIONI-001";
            ricovero.Section.Code.CodeSystem = "2.16.840.1.113883.2.9.10.2.1.1";//CODICE CODESYSTEM ITCDA PRESCRIZIONI
            ricovero.Section.Code.CodeSystemName = "ITCDA_SECTION_TYPE";
            ricovero.Section.Code.CodeSystemVersion = "1";
            ricovero.Section.Text.MediaType = null;



            //lista richiesta
            HL7SDK.Cda.StrucDocList richiesta = new HL7SDK.Cda.StrucDocList();
            richiesta.XmlId = "RQO";



            HL7SDK.Cda.IStrucDocItem item = richiesta.Item.Append();
            HL7SDK.Cda.StrucDocContent citem = new HL7SDK.Cda.StrucDocContent();
            citem.XmlId = "a1";
            citem.Items.Add(prescrizione[0].descrizione);
            item.Items.Add(citem);
            richiesta.Caption.Items.Add("Richiesta:");



            ricovero.Section.Text.Items.Add(richiesta);



            //lista problemi
            HL7SDK.Cda.StrucDocList problemi = new HL7SDK.Cda.StrucDocList();
            problemi.XmlId = "DIAG";
            HL7SDK.Cda.IStrucDocItem elemProblem = problemi.Item.Append();
            HL7SDK.Cda.StrucDocContent cproblem = new HL7SDK.Cda.StrucDocContent();
            cproblem.XmlId = "b1";
            cproblem.Items.Add(diagnosi);
            elemProblem.Items.Add(cproblem);



            problemi.Caption.Items.Add("Problemi:");
            ricovero.Section.Text.Items.Add(problemi);



            HL7SDK.Cda.IEntry E = ricovero.Section.Entry.Append();
            E.AsAct.ClassCode = HL7SDK.Cda.x_ActClassDocumentEntryAct.ACCM;
            E.AsAct.MoodCode = HL7SDK.Cda.x_DocumentActMood.EVN;
            E.AsAct.Code.Code = "H";
            E.AsAct.Code.CodeSystem = "2.16.840.1.113883.2.9.6.1.11";
            E.AsAct.Code.CodeSystemName = "Codifica Ricovero";
            E.AsAct.Code.CodeSystemVersion = "1";
            E.AsAct.Code.OriginalText.Reference.Value = "a1";



            // The priority goes on the act itself when codice_priorita is not the empty string;
            // generaCda writes no separate priority section for admissions, so this is the only
            // place it appears.
            if (codice_priorita != "")
            {
                E.AsAct.PriorityCode.CodeSystemName = "Priorita' della prescrizione";
                E.AsAct.PriorityCode.CodeSystem = "2.16.840.1.113883.2.9.99";
                E.AsAct.PriorityCode.CodeSystemVersion = "1";
                E.AsAct.PriorityCode.Code = codice_priorita;
            }



            HL7SDK.Cda.IEntryRelationship ERmotivo = E.AsAct.EntryRelationship.Append();
            ERmotivo.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.RSON;
            ERmotivo.AsObservation.ClassCode = "OBS";
            ERmotivo.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
            ERmotivo.AsObservation.Code.Code = diagnosiICD9DM;
            ERmotivo.AsObservation.Code.CodeSystem = "2.16.840.1.113883.6.2";
            ERmotivo.AsObservation.Code.CodeSystemName = "ICD9-CM";
            ERmotivo.AsObservation.Code.CodeSystemVersion = "2002";
            ERmotivo.AsObservation.Text.Text = diagnosi;
            ERmotivo.AsObservation.Code.OriginalText.Reference.Value = "b1";
        }

        /// <summary>
        /// Builds a certificate document for the period data_inizio to data_fine. The header is
        /// built inline with a fixed template; the patient is always identified by cf and never
        /// masked; tipo_certificato picks the qualifier; the body is one section with one act
        /// holding the period, the diagnosis observation and, when turno is true, an extra
        /// assertion. Unlike generaCda it adds no participants or componentOf.
        /// </summary>
        public static HL7SDK.Cda.ClinicalDocument generaCdaCertificatoINPS(string protocollo, DateTime data_inizio, DateTime data_fine, bool turno, dati_paziente paziente_prescrizione, string codice_nosologico, string diagnosi, string diagnosiICD9DM, string tipo_certificato, string cf_medico, string codice_medico, string nome_medico, string cognome_medico, string asl_medico, bool maggior_tutela_privacy)
        {
            HL7SDK.Cda.ClinicalDocument cda = new HL7SDK.Cda.ClinicalDocument();
            cda.MoodCode = null;
            string dataGenerata = DateTime.Now.ToString("yyyyMMddHHmmss");
            // Timestamp with the UTC offset: "zzz" yields for example "+02:00", and removing the
            // colon gives "+0200", so the value reads yyyyMMddHHmmss followed by "+0200". It is
            // used for the effective time and the author time; the legal authenticator gets
            // dataGenerata, which has no offset.
            string effectiveTime = DateTime.Now.ToString("yyyyMMddHHmmsszzz").Replace(":","");

            //HEADER DEL CDA
            //questi 4 campi son a costante e quindi compilati in automatico
            cda.RealmCode.Append().Code = "IT";
            cda.TypeId.Extension = "POCD_MT000040";
            cda.TypeId.Root = "2.16.840.1.113883.1.3";
            HL7SDK.Cda.III templateID = cda.TemplateId.Append();
            templateID.Root = "2.16.840.1.113883.2.9.10.2.15";
            templateID.Extension = "ITPRF_CERT_INPS-001";

            cda.Id.Root = "2.16.840.1.113883.2.9.2.160.4.4";
            // The Id extension joins asl_medico, codice_medico, the generation timestamp and the
            // first five characters of a new Guid's default string form with dots, for example
            // "A1.M7.<timestamp>.3f2a9". The Guid part makes two documents from the same doctor in
            // the same second very likely, though not certain, to differ.
            cda.Id.Extension = asl_medico + "." + codice_medico + "." + dataGenerata + "." + Guid.NewGuid().ToString().Substring(0,5);
            cda.Id.AssigningAuthorityName = "Regione Telbelia";

            cda.Code.CodeSystem = "2.16.840.1.113883.6.1";
            cda.Code.Code = "28653-4";
            cda.Code.CodeSystemName = "LOINC";
            cda.Code.DisplayName = "VISIT NOTE-SOCIAL SERVICE";


            HL7SDK.Cda.ICD translationPrescr = cda.Code.Translation.Append();
            translationPrescr.Code = "3500";
            translationPrescr.CodeSystem = "2.16.840.1.113883.2.9.6.1.25";
            translationPrescr.CodeSystemName = "ITCDADOC_TYPECODE";
            translationPrescr.CodeSystemVersion = "1";
            translationPrescr.DisplayName = "Certificato INPS";

            HL7SDK.Cda.ICR Qualifier = translationPrescr.Qualifier.Append();
            Qualifier.Value.CodeSystem = "2.16.840.1.113883.2.9.6.1.25";
            Qualifier.Value.CodeSystemName = "ITCDADOC_TYPECODE";
            Qualifier.Value.CodeSystemVersion = "1";
            // "F", "R" and "C" get their own qualifier; every other value, null included, falls to
            // "3500-I".
            switch(tipo_certificato)
            {
                case "F":
                    Qualifier.Value.Code = "3500-F";
                    Qualifier.Value.DisplayName = "Certificato INPS - Fine della prognosi";
                    break;
                case "R":
                    Qualifier.Value.Code = "3500-R";
                    Qualifier.Value.DisplayName = "Certificato INPS - Ricaduta";
                    break;
                case "C":
                    Qualifier.Value.Code = "3500-C";
                    Qualifier.Value.DisplayName = "Certificato INPS - Continuazione";
                    break;
                default:
                    Qualifier.Value.Code = "3500-I";
                    Qualifier.Value.DisplayName = "Certificato INPS - Inizio";
                    break;
            }
            cda.EffectiveTime.Value = effectiveTime;

            if (maggior_tutela_privacy)
            {
                cda.ConfidentialityCode.Code = "V";
            }
            else
            {
                cda.ConfidentialityCode.Code = "N";
            }
            cda.ConfidentialityCode.CodeSystem = "2.16.840.1.113883.5.25";
            cda.ConfidentialityCode.CodeSystemName = "Confidentiality";

            cda.LanguageCode.Code = "it-IT";

            // The SetId is protocollo as given and VersionNumber is fixed at 1; nothing here links
            // a later certificate to an earlier one.
            cda.SetId.Root = "2.16.840.1.113883.2.9.2.4.3";
            cda.SetId.Extension = protocollo;
            cda.SetId.AssigningAuthorityName = "Ministero delle Finanze";

            cda.VersionNumber.Value = 1;

            // The patient id is always the cf under the "MEF" root, and address and name are
            // written unmasked; this builder has no tipo_assistito or oscura_dati handling.
            HL7SDK.Cda.IRecordTarget te = cda.RecordTarget.Append();
            HL7SDK.Cda.III ptr_id = te.PatientRole.Id.Append();
            ptr_id.AssigningAuthorityName = "MEF";
            ptr_id.Root = "2.16.840.1.113883.2.9.4.3.2";
            ptr_id.Extension = paziente_prescrizione.cf;

            HL7SDK.Cda.IAD ind = te.PatientRole.Addr.Append();
            ind.Items.Add(new HL7SDK.Cda.adxpcity() { Text = paziente_prescrizione.citta });
            ind.Items.Add(new HL7SDK.Cda.adxpstreetAddressLine() { Text = paziente_prescrizione.indirizzo });

            HL7SDK.Cda.IPN name = te.PatientRole.Patient.Name.Append();
            name.Items.Add(new HL7SDK.Cda.engiven() { Text = paziente_prescrizione.nome });
            name.Items.Add(new HL7SDK.Cda.enfamily() { Text = paziente_prescrizione.cognome });
            te.PatientRole.Patient.AdministrativeGenderCode.Code = paziente_prescrizione.sesso;
            te.PatientRole.Patient.AdministrativeGenderCode.CodeSystem = "2.16.840.1.113883.5.1";
            te.PatientRole.Patient.BirthTime.Value = paziente_prescrizione.data_nascita.ToString("yyyyMMdd");

            HL7SDK.Cda.IAuthor author = cda.Author.Append();
            // The author time uses the form with offset, while the legal authenticator time below
            // uses dataGenerata without it.
            author.Time.Value = effectiveTime;
            HL7SDK.Cda.III aa_id1 = author.AssignedAuthor.Id.Append();
            aa_id1.Root = "2.16.840.1.113883.2.9.4.3.2";
            aa_id1.Extension = cf_medico;
            aa_id1.AssigningAuthorityName = "MEF";
            HL7SDK.Cda.III aa_id2 = author.AssignedAuthor.Id.Append();
            aa_id2.Root = "2.16.840.1.113883.2.9.2.160.4.2";
            aa_id2.Extension = codice_medico;
            aa_id2.AssigningAuthorityName = "REGIONE TELBELIA";
            HL7SDK.Cda.IPN aa_person_name = author.AssignedAuthor.AsPerson.Name.Append();
            aa_person_name.Items.Add(new HL7SDK.Cda.engiven() { Text = nome_medico });
            aa_person_name.Items.Add(new HL7SDK.Cda.enfamily() { Text = cognome_medico });

            // The custodian id carries asl_medico as in generaCda, but under a different root.
            HL7SDK.Cda.III cu_variabile = cda.Custodian.AssignedCustodian.RepresentedCustodianOrganization.Id.Append();
            cu_variabile.Extension = asl_medico;
            cu_variabile.Root = "2.16.840.1.113883.2.9.4.1.1"; /* SSN-MIN SALUTE-500001  */

            // Unlike generaCda, this builder also sets the legal authenticator TypeCode and
            // ContextControlCode, both to empty strings.
            cda.LegalAuthenticator.Time.Value = dataGenerata;
            cda.LegalAuthenticator.TypeCode = "";
            cda.LegalAuthenticator.ContextControlCode = "";
            cda.LegalAuthenticator.SignatureCode.Code = "S";

            HL7SDK.Cda.III la_id1 = cda.LegalAuthenticator.AssignedEntity.Id.Append();
            la_id1.Root = "2.16.840.1.113883.2.9.4.3.2";
            la_id1.Extension = cf_medico;
            la_id1.AssigningAuthorityName = "MEF";
            HL7SDK.Cda.IPN la_person_name = cda.LegalAuthenticator.AssignedEntity.AssignedPerson.Name.Append();
            la_person_name.Items.Add(new HL7SDK.Cda.engiven() { Text = nome_medico });
            la_person_name.Items.Add(new HL7SDK.Cda.enfamily() { Text = cognome_medico });

            // The single body section has a template id and the fixed narrative "Certificato
            // medico"; the period and the diagnosis live only in the coded entry below.
            HL7SDK.Cda.IComponent3 certMedForm = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III sect_cert_templateId = certMedForm.Section.TemplateId.Append();
            sect_cert_templateId.Root = "2.16.840.1.113883.10.20.1";
            sect_cert_templateId.Extension = "11";
            certMedForm.Section.Code.Code = "11450-4";
            certMedForm.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            certMedForm.Section.Code.CodeSystemName = "LOINC";
            certMedForm.Section.Title.Text = "Sezione riservata al medico";
            certMedForm.Section.Text.Items.Add("Certificato medico");

            // The act code is NullFlavor "NA"; the certificate meaning comes from the document
            // code and its qualifier.
            HL7SDK.Cda.IEntry E = certMedForm.Section.Entry.Append();
            E.AsAct.ClassCode = HL7SDK.Cda.x_ActClassDocumentEntryAct.ACT; 
            E.AsAct.MoodCode = HL7SDK.Cda.x_DocumentActMood.EVN;
            E.AsAct.Code.NullFlavor = "NA";
            // The period is date-only: data_inizio goes in the second Init argument and data_fine
            // in the third, both as yyyyMMdd, so times of day are dropped.
            HL7SDK.Cda.IVXB_TS dataLow = new HL7SDK.Cda.IVXB_TS();
            dataLow.Value = data_inizio.ToString("yyyyMMdd");
            HL7SDK.Cda.IVXB_TS dataHigh = new HL7SDK.Cda.IVXB_TS();
            dataHigh.Value = data_fine.ToString("yyyyMMdd");
            E.AsAct.EffectiveTime.Init(null,dataLow,dataHigh,null,null);
            HL7SDK.Cda.IEntryRelationship ER = E.AsAct.EntryRelationship.Append();
            ER.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.SUBJ;
            HL7SDK.Cda.IObservation obs = ER.AsObservation;
            obs.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
            obs.ClassCode = "OBS";
            // diagnosiICD9DM appears twice on this observation, as a realm code and as the code of
            // the CE value, which also carries diagnosi as its display name; the observation text
            // repeats diagnosi.
            obs.RealmCode.Append().Code = diagnosiICD9DM;
            obs.Code.DisplayName = "DIAGNOSIS.PRIMARY";
            obs.Code.CodeSystemName = "LOINC";
            obs.Code.CodeSystem = "2.16.840.1.113883.6.1";
            obs.Code.Code = "18630-4";
            obs.Text.Text = diagnosi;
            obs.StatusCode.Code = "completed";
            HL7SDK.Cda.CE valoreDiagnosi = new HL7SDK.Cda.CE();
            valoreDiagnosi.Code = diagnosiICD9DM;
            valoreDiagnosi.CodeSystem = "2.16.840.1.113883.6.2";
            valoreDiagnosi.CodeSystemName = "ICD9CM";
            valoreDiagnosi.DisplayName = diagnosi;
            obs.Value.Add(valoreDiagnosi);

            // When turno is true, a second SUBJ observation asserting the code "TURN" is appended
            // to the same act; otherwise the act has only the diagnosis relationship.
            if(turno)
            {
                HL7SDK.Cda.IEntryRelationship ERturnista = E.AsAct.EntryRelationship.Append();
                ERturnista.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.SUBJ;
                HL7SDK.Cda.IObservation obsTurnista = ERturnista.AsObservation;
                obsTurnista.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                obsTurnista.ClassCode = "OBS";
                obsTurnista.Code.Code = "ASSERTION";
                obsTurnista.Code.CodeSystem = "2.16.840.1.113883.5.4";
                HL7SDK.Cda.CD valoreTurnista = new HL7SDK.Cda.CD();
                valoreTurnista.Code = "TURN";
                valoreTurnista.CodeSystem = "2.16.840.1.113883.2.9.6.1.49";
                valoreTurnista.CodeSystemName = "Tipo Turnista";
                valoreTurnista.DisplayName = "TURNO SI";
                obsTurnista.Value.Add(valoreTurnista);
            }
            return cda;
        }
        /// <summary>
        /// Builds a summary profile for the patient. An empty setId starts a new set; otherwise
        /// setId is parsed back into root and extension, and versione is written as the version.
        /// When relatedId is given, a RPLC related document names the replaced parent. The body has
        /// six sections in fixed order: allergies, therapies, problems, devices, procedures,
        /// functional status; the first three and the last are filled from lists fetched for
        /// paziente.cf.
        /// </summary>
        public static HL7SDK.Cda.ClinicalDocument generaCdaPSS(dati_paziente paziente_prescrizione, string cf_medico, string codice_medico, string nome_medico, string cognome_medico, string asl_medico, bool maggior_tutela_privacy, string setId, int versione, string relatedId, string relatedDocumentRoot, int relatedVersion)
        {
            HL7SDK.Cda.ClinicalDocument cda = new HL7SDK.Cda.ClinicalDocument();
            cda.MoodCode = null;
            string dataGenerata = DateTime.Now.ToString("yyyyMMddHHmmss");

            string effectiveTime = DateTime.Now.ToString("yyyyMMddHHmmsszzz").Replace(":", "");

            //HEADER DEL CDA
            //questi 4 campi son a costante e quindi compilati in automatico
            cda.RealmCode.Append().Code = "IT";
            cda.TypeId.Extension = "POCD_HD000040";
            cda.TypeId.Root = "2.16.840.1.113883.1.3";
            HL7SDK.Cda.III templateID = cda.TemplateId.Append();
            templateID.Root = "2.16.840.1.113883.2.9.10.1.4.1.1";
            templateID.Extension = "1.3";

            // The Id root embeds asl_medico: asl "A1" gives "2.16.840.1.113883.2.9.2.A1.4.4". The
            // setId parsing below relies on this same shape.
            cda.Id.Root = "2.16.840.1.113883.2.9.2." + asl_medico + ".4.4";
            // unievoco has the same shape as the certificate id (asl_medico, codice_medico,
            // timestamp, five Guid characters). It is kept in a variable because it also seeds a
            // new SetId below.
            var unievoco = asl_medico + "." + codice_medico + "." + dataGenerata + "." + Guid.NewGuid().ToString().Substring(0, 5);
            cda.Id.Extension = unievoco;
            cda.Id.AssigningAuthorityName = "Regione Telbelia";

            cda.Code.CodeSystem = "2.16.840.1.113883.6.1";   //CodeSystemLOINC
            cda.Code.Code = "60591-5";
            cda.Code.CodeSystemName = "LOINC";
            cda.Code.DisplayName = "Profilo Sanitario Sintetico";

            cda.EffectiveTime.Value = effectiveTime;

            cda.ConfidentialityCode.CodeSystem = "2.16.840.1.113883.5.25";
            cda.ConfidentialityCode.CodeSystemName = "HL7 Confidentiality";
            // This builder also sets a display name next to the confidentiality code; the other
            // two set only the code.
            if (maggior_tutela_privacy)
            {
                cda.ConfidentialityCode.Code = "V";
                cda.ConfidentialityCode.DisplayName = "Very restricted";
            }
            else
            {
                cda.ConfidentialityCode.Code = "N";
                cda.ConfidentialityCode.DisplayName = "Normale";
            }
            
            cda.LanguageCode.Code = "it-IT";

            string root = "";
            // New set: SetId reuses the Id root and its extension comes from unievoco. The Replace
            // removes root+"." only where it occurs inside unievoco, which starts with asl_medico
            // rather than the root, so normally the SetId extension equals the Id extension.
            if (String.IsNullOrEmpty(setId))
            {
                setId = unievoco;
                cda.SetId.Root = cda.Id.Root;
                cda.SetId.Extension = setId.Replace(cda.Id.Root+".", "");
            }
            else
            {
                // Existing set: setId is expected to be a full root plus extension. Substring(24)
                // drops the 24-character prefix "2.16.840.1.113883.2.9.2.", and the text up to the
                // next dot rebuilds the root. Example: "2.16.840.1.113883.2.9.2.A1.4.4.A1.M7.x"
                // gives root "2.16.840.1.113883.2.9.2.A1.4.4" and extension "A1.M7.x". Replace
                // removes every occurrence, not just the prefix. A setId shorter than 24
                // characters, or with no dot after them, throws.
                root = setId.Substring(24);
                root = "2.16.840.1.113883.2.9.2." + root.Substring(0, root.IndexOf(".")) + ".4.4";
                cda.SetId.Root = root;
                cda.SetId.Extension = setId.Replace(root + ".", "");
            }
            cda.SetId.AssigningAuthorityName = "Regione Telbelia";

            // versione is written as given; nothing here compares it with relatedVersion.
            cda.VersionNumber.Value = versione;

            HL7SDK.Cda.IRecordTarget te = cda.RecordTarget.Append();
            HL7SDK.Cda.III ptr_id = te.PatientRole.Id.Append();
            ptr_id.AssigningAuthorityName = "MEF";
            ptr_id.Root = "2.16.840.1.113883.2.9.4.3.2";
            ptr_id.Extension = paziente_prescrizione.cf;

            // The address uses "HP" and adds the postal code and a census tract from citta_istat;
            // a telecom is added only when tel is neither null nor empty.
            HL7SDK.Cda.IAD ind = te.PatientRole.Addr.Append();
            ind.Use = "HP";
            ind.Items.Add(new HL7SDK.Cda.adxpcity() { Text = paziente_prescrizione.citta });
            ind.Items.Add(new HL7SDK.Cda.adxppostalCode() { Text = paziente_prescrizione.cap });
            ind.Items.Add(new HL7SDK.Cda.adxpstreetAddressLine() { Text = paziente_prescrizione.indirizzo });
            ind.Items.Add(new HL7SDK.Cda.adxpcensusTract() { Text = paziente_prescrizione.citta_istat});
            if(!String.IsNullOrEmpty(paziente_prescrizione.tel))
            {
                HL7SDK.Cda.ITEL tlc = te.PatientRole.Telecom.Append();
                tlc.Use = "HP";
                tlc.Value = paziente_prescrizione.tel;
            }

            HL7SDK.Cda.IPN name = te.PatientRole.Patient.Name.Append();
            name.Items.Add(new HL7SDK.Cda.engiven() { Text = paziente_prescrizione.nome });
            name.Items.Add(new HL7SDK.Cda.enfamily() { Text = paziente_prescrizione.cognome });
            te.PatientRole.Patient.AdministrativeGenderCode.Code = paziente_prescrizione.sesso;
            te.PatientRole.Patient.AdministrativeGenderCode.CodeSystem = "2.16.840.1.113883.5.1";
            te.PatientRole.Patient.BirthTime.Value = paziente_prescrizione.data_nascita.ToString("yyyyMMdd");
            // The birthplace carries only a census tract holding citta_nascita_istat.
            te.PatientRole.Patient.Birthplace.Place.Addr.Items.Add(new HL7SDK.Cda.adxpcensusTract() { Text = paziente_prescrizione.citta_nascita_istat });

            HL7SDK.Cda.IAuthor author = cda.Author.Append();
            author.Time.Value = effectiveTime;
            HL7SDK.Cda.III aa_id1 = author.AssignedAuthor.Id.Append();
            aa_id1.Root = "2.16.840.1.113883.2.9.4.3.2";
            aa_id1.Extension = cf_medico;
            aa_id1.AssigningAuthorityName = "MEF";
            HL7SDK.Cda.III aa_id2 = author.AssignedAuthor.Id.Append();
            // The second author id root also embeds asl_medico, in the same way as the document Id
            // root.
            aa_id2.Root = "2.16.840.1.113883.2.9.2." + asl_medico + ".4.2";
            aa_id2.Extension = codice_medico;
            aa_id2.AssigningAuthorityName = "REGIONE TELBELIA";
            HL7SDK.Cda.IPN aa_person_name = author.AssignedAuthor.AsPerson.Name.Append();
            aa_person_name.Items.Add(new HL7SDK.Cda.engiven() { Text = nome_medico });
            aa_person_name.Items.Add(new HL7SDK.Cda.enfamily() { Text = cognome_medico });
            // Three telecoms are always added to the author, each holding a fixed text value
            // rather than contact data.
            HL7SDK.Cda.ITEL phone = author.AssignedAuthor.Telecom.Append();
            phone.Use = "MC";
            phone.Value = "telefono non disponibile";
            HL7SDK.Cda.ITEL pec = author.AssignedAuthor.Telecom.Append();
            pec.Use = "WP";
            pec.Value = "pec non dispoinibile";
            HL7SDK.Cda.ITEL email = author.AssignedAuthor.Telecom.Append();
            email.Use = "WP";
            email.Value = "email non disponibile";
            // The author's organization and the first custodian id both carry asl_medico as
            // extension, under different roots.
            HL7SDK.Cda.III author_represented_organization_id = author.AssignedAuthor.RepresentedOrganization.Id.Append();
            author_represented_organization_id.Extension = asl_medico;
            author_represented_organization_id.Root = "2.16.840.1.113883.2.9.4.1.1";
            author_represented_organization_id.AssigningAuthorityName = "Ministero della Salute";

            HL7SDK.Cda.III cu_variabile = cda.Custodian.AssignedCustodian.RepresentedCustodianOrganization.Id.Append();
            cu_variabile.Extension = asl_medico;
            cu_variabile.Root = "2.16.840.1.113883.2.9.2.160.4.5." + asl_medico; /* SSN-MIN SALUTE-500001  */
            cu_variabile.AssigningAuthorityName = "Ministero della Salute";
            //aggiunto id azienda
            HL7SDK.Cda.III asl_id_a = cda.Custodian.AssignedCustodian.RepresentedCustodianOrganization.Id.Append();
            // The first three characters of asl_medico form a second custodian id under the
            // "ISTAT" authority; an asl_medico shorter than three characters throws
            // ArgumentOutOfRangeException here.
            asl_id_a.Extension = asl_medico.Substring(0,3);
            asl_id_a.Root = "2.16.840.1.113883.2.9.4.2.1";
            asl_id_a.AssigningAuthorityName = "ISTAT";

            cda.LegalAuthenticator.Time.Value = dataGenerata;
            cda.LegalAuthenticator.SignatureCode.Code = "S";
            HL7SDK.Cda.III la_id1 = cda.LegalAuthenticator.AssignedEntity.Id.Append();
            la_id1.Root = "2.16.840.1.113883.2.9.4.3.2";
            la_id1.Extension = cf_medico;
            la_id1.AssigningAuthorityName = "MEF";
            HL7SDK.Cda.IPN la_person_name = cda.LegalAuthenticator.AssignedEntity.AssignedPerson.Name.Append();
            la_person_name.Items.Add(new HL7SDK.Cda.engiven() { Text = nome_medico });
            la_person_name.Items.Add(new HL7SDK.Cda.enfamily() { Text = cognome_medico });

            //informazioni sul ruolo avuto nella produzione del documento - in questo caso il medico ha predisposto il documento
            HL7SDK.Cda.IDocumentationOf pr = cda.DocumentationOf.Append();
            pr.ServiceEvent.ClassCode = "PCPR";
            pr.ServiceEvent.EffectiveTime.NullFlavor = "NA";

            // With a relatedId, the document declares that it replaces a parent (RPLC). When a
            // setId was passed in, the parent's SetId is built from the same setId and root values
            // as this document's SetId, so parent and replacement share one set id; relatedId,
            // relatedDocumentRoot and relatedVersion give the parent's own id and version.
            if (!String.IsNullOrEmpty(relatedId))
            {
                HL7SDK.Cda.IRelatedDocument ird = cda.RelatedDocument.Append();
                ird.TypeCode = HL7SDK.Cda.x_ActRelationshipDocument.RPLC;
                HL7SDK.Cda.III ird_id = ird.ParentDocument.Id.Append();
                ird_id.Extension = relatedId;
                ird_id.Root = relatedDocumentRoot;
                ird.ParentDocument.SetId.Extension = setId.Replace(root + ".","");
                ird.ParentDocument.SetId.Root = root;
                ird.ParentDocument.VersionNumber.Value = relatedVersion;
            }

            // Allergy section. Every section and entry in this method gets a new Guid as its id
            // root, so separate calls never repeat those ids.
            HL7SDK.Cda.IComponent3 healthCard = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III sect_hc_templateId = healthCard.Section.TemplateId.Append();
            sect_hc_templateId.Root = "2.16.840.1.113883.2.9.10.1.4.2.1";
            healthCard.Section.Id.Root = Guid.NewGuid().ToString();
            healthCard.Section.Code.Code = "48765-2";
            healthCard.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            healthCard.Section.Code.CodeSystemName = "LOINC";
            healthCard.Section.Code.DisplayName = "Allergie, Reazioni Avverse, Allarmi";

            healthCard.Section.Title.Text = "Allergie e Intolleranze";
            // nalles numbers the rows and their references within a section; it restarts at 0 for
            // the therapy and problem sections, and the prefixes "all", "farm" and "prb" keep the
            // ids distinct across sections.
            Int32 nalles = 0;
            // The list for paziente.cf must not be null, since Count is read right away; an empty
            // list switches the section to its no-information form.
            List<dati_AllergieFarm> allergie = new AllergieFarm().getList(paziente_prescrizione.cf);
            string contenuto = "";
            if (allergie.Count != 0)
            {
                HL7SDK.Cda.StrucDocParagraph farmacologiche = new HL7SDK.Cda.StrucDocParagraph();
                farmacologiche.Items.Add("Allergie note:");
                healthCard.Section.Text.Items.Add(farmacologiche);
                HL7SDK.Cda.StrucDocTable tabalergie = new HL7SDK.Cda.StrucDocTable();
                HL7SDK.Cda.IStrucDocTbody corporedocumento = tabalergie.Tbody.Append();
                foreach (dati_AllergieFarm allergia in allergie)
                {
                    contenuto = "";
                    // The cell text is built from up to four parts. A codicefarmaco of "000000"
                    // skips the molecule lookup, and each non-empty optional part is prefixed with
                    // "\r\n". Example: code "000000", avvertenze "A", varie "V" gives
                    // "\r\nA\r\nV", which starts with a line break.
                    if (allergia.codicefarmaco != "000000")
                    {
                        contenuto += RalreNia.farmaci.getMolecolaFromCodice(allergia.codicefarmaco);
                    }
                    if (!String.IsNullOrEmpty(allergia.avvertenze))
                    {
                        contenuto += "\r\n" + allergia.avvertenze;
                    }
                    if (!String.IsNullOrEmpty(allergia.immunologiche))
                    {
                        contenuto += "\r\n" + allergia.immunologiche;
                    }
                    if (!String.IsNullOrEmpty(allergia.varie))
                    {
                        contenuto += "\r\n" + allergia.varie;
                    }



                    // The row id "all"+nalles is referenced twice in the entry below, by the
                    // observation text and by the participant's OriginalText, so row and entry
                    // must be made in the same iteration, before nalles is incremented.
                    HL7SDK.Cda.IStrucDocTr riga = corporedocumento.Tr.Append();
                    riga.XmlId = "all" + nalles;
                    HL7SDK.Cda.StrucDocTd td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(contenuto);
                    riga.Items.Add(td0);

                    // One act per allergy, status "active", start time UNK, with an "OINT"
                    // observation whose value is the fixed code "52473-6"; the agent is given only
                    // through the narrative reference, because the playing entity code is
                    // NullFlavor "NI".
                    HL7SDK.Cda.IEntry E = healthCard.Section.Entry.Append();
                    E.AsAct.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.1.1";
                    E.AsAct.Id.Append().Root = Guid.NewGuid().ToString();
                    HL7SDK.Cda.IVXB_TS lowtime = new HL7SDK.Cda.IVXB_TS();
                    lowtime.NullFlavor = "UNK";
                    E.AsAct.EffectiveTime.Init(null, lowtime, null, null, null);
                    E.AsAct.StatusCode.Code = "active";
                    E.AsAct.Code.NullFlavor = "NA";
                    
                    HL7SDK.Cda.IEntryRelationship EREntry = E.AsAct.EntryRelationship.Append();
                    EREntry.AsObservation.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.1.3";
                    EREntry.AsObservation.Id.Append().Root = Guid.NewGuid().ToString();
                    EREntry.AsObservation.ClassCode = "OBS";
                    EREntry.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                    EREntry.AsObservation.Code.Code = "OINT";
                    EREntry.AsObservation.Code.CodeSystem = "2.16.840.1.113883.5.4";
                    EREntry.AsObservation.Code.CodeSystemName = "ObservationIntoleranceType";
                    EREntry.AsObservation.StatusCode.Code = "completed";
                    HL7SDK.Cda.IVXB_TS usefulTime = new HL7SDK.Cda.IVXB_TS();
                    usefulTime.NullFlavor = "UNK";
                    EREntry.AsObservation.EffectiveTime.Init(null, usefulTime, null, null, null);
                    EREntry.AsObservation.Text.Reference.Value = "all" + nalles;
                    HL7SDK.Cda.ICD codice = new HL7SDK.Cda.CD();
                    codice.Code = "52473-6";
                    codice.CodeSystem = "2.16.840.1.113883.6.1";
                    codice.DisplayName = "Allergia o causa della reazione";
                    EREntry.AsObservation.Value.Add(codice);

                    HL7SDK.Cda.IParticipant2 part = EREntry.AsObservation.Participant.Append();
                    part.TypeCode = "CSM";
                    part.ContextControlCode = "";
                    part.ParticipantRole.ClassCode = "MANU";
                    part.ParticipantRole.AsPlayingEntity.Code.NullFlavor = "NI";
                    part.ParticipantRole.AsPlayingEntity.ClassCode = "MMAT";
                    part.ParticipantRole.AsPlayingEntity.Code.OriginalText.Reference.Value = "all" + nalles;
                    nalles++;
                }
                // The table is added after the loop, so in the narrative it follows the "Allergie
                // note:" paragraph.
                healthCard.Section.Text.Items.Add(tabalergie);
            }
            else
            {
                contenuto = "Informazioni non note su allergie";
                HL7SDK.Cda.StrucDocParagraph nonallergie = new HL7SDK.Cda.StrucDocParagraph();
                nonallergie.Items.Add(contenuto);
                nonallergie.XmlId = "all0";
                healthCard.Section.Text.Items.Add(nonallergie);


                HL7SDK.Cda.IEntry E = healthCard.Section.Entry.Append();
                E.AsAct.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.1.1";
                E.AsAct.Id.Append().Root = Guid.NewGuid().ToString();
                HL7SDK.Cda.IVXB_TS lowtime2 = new HL7SDK.Cda.IVXB_TS();
                lowtime2.NullFlavor = "UNK";
                E.AsAct.EffectiveTime.Init(null, lowtime2, null, null, null);
                E.AsAct.StatusCode.Code = "active";
                E.AsAct.Code.NullFlavor = "NA";
                
                HL7SDK.Cda.IEntryRelationship EREntry = E.AsAct.EntryRelationship.Append();
                EREntry.AsObservation.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.1.4";
                EREntry.AsObservation.Id.Append().Root = Guid.NewGuid().ToString();
                EREntry.AsObservation.ClassCode = "OBS";
                EREntry.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                EREntry.AsObservation.Code.Code = "OINT";
                EREntry.AsObservation.Code.CodeSystem = "2.16.840.1.113883.5.4";
                EREntry.AsObservation.Code.CodeSystemName = "ObservationIntoleranceType";
                EREntry.AsObservation.StatusCode.Code = "completed";
                HL7SDK.Cda.IVXB_TS usefulTime = new HL7SDK.Cda.IVXB_TS();
                usefulTime.NullFlavor = "UNK";
                EREntry.AsObservation.EffectiveTime.Init(null, usefulTime, null, null, null);
                EREntry.AsObservation.Text.Reference.Value = "all0";
                HL7SDK.Cda.ICD codinfoNote = new HL7SDK.Cda.CD();
                codinfoNote.Code = "no-allergy-info";
                codinfoNote.CodeSystem = "2.16.840.1.113883.5.1150.1";
                codinfoNote.DisplayName = "Informazioni non note su allergie";
                EREntry.AsObservation.Value.Add(codinfoNote);
            }
           
            

            HL7SDK.Cda.IComponent3 medComponent = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III medSect_templateId = medComponent.Section.TemplateId.Append();
            medSect_templateId.Root = "2.16.840.1.113883.2.9.10.1.4.2.2";
            medComponent.Section.Id.Root = Guid.NewGuid().ToString();
            medComponent.Section.Code.Code = "10160-0";
            medComponent.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            medComponent.Section.Code.CodeSystemName = "LOINC";
            medComponent.Section.Code.DisplayName = "HISTORY OF MEDICATION USE";
            medComponent.Section.Title.Text = "Terapie Farmacologiche";
            nalles = 0;
            // Same null rule as the allergy list. Each item yields a three-column row (date as
            // dd/MM/yyyy, description, quantity) with id "farm"+n, and an entry that refers to it.
            List<dati_Prescrizioni> farmaci = new Prescrizioni().getFarmaciPrescrittiInTerapiaContinuativa(paziente_prescrizione.cf);
            if (farmaci.Count != 0)
            {
                contenuto = "Terapie farmacologiche:";
                HL7SDK.Cda.StrucDocParagraph farmacologiche = new HL7SDK.Cda.StrucDocParagraph();
                farmacologiche.Items.Add(contenuto);
                medComponent.Section.Text.Items.Add(farmacologiche);
                HL7SDK.Cda.StrucDocTable tabciclofarm = new HL7SDK.Cda.StrucDocTable();
                HL7SDK.Cda.IStrucDocTr RigaIntestazione = tabciclofarm.Thead.Tr.Append();
                HL7SDK.Cda.StrucDocTd td2 = new HL7SDK.Cda.StrucDocTd();
                td2.Items.Add("Data");
                RigaIntestazione.Items.Add(td2);
                td2 = new HL7SDK.Cda.StrucDocTd();
                td2.Items.Add("Prescrizione");
                RigaIntestazione.Items.Add(td2);
                td2 = new HL7SDK.Cda.StrucDocTd();
                td2.Items.Add("Quantità");
                RigaIntestazione.Items.Add(td2);
                HL7SDK.Cda.IStrucDocTbody rigaContenuti = tabciclofarm.Tbody.Append();
                foreach (dati_Prescrizioni farmaco in farmaci)
                {
                    HL7SDK.Cda.IStrucDocTr riga = rigaContenuti.Tr.Append();
                    riga.XmlId = "farm" + nalles;
                    HL7SDK.Cda.IStrucDocTd td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(farmaco.data.ToString("dd/MM/yyyy"));
                    riga.Items.Add(td0);
                    td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(farmaco.descrizione);
                    riga.Items.Add(td0);
                    td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(farmaco.quantità.ToString());
                    riga.Items.Add(td0);

                    HL7SDK.Cda.IEntry E = medComponent.Section.Entry.Append();
                    E.AsSubstanceAdministration.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.2.1";
                    E.AsSubstanceAdministration.Id.Append().Root = Guid.NewGuid().ToString();
                    E.AsSubstanceAdministration.Text.Reference.Value = "farm" + nalles;
                    E.AsSubstanceAdministration.StatusCode.Code = "active";
                    // startDate holds farmaco.data as yyyyMMdd in its second Init argument; the
                    // variable named timehigh is that value. The dose quantity repeats quantità,
                    // and the AIC code comes from codpresc.
                    HL7SDK.Cda.IIVL_TS startDate = new HL7SDK.Cda.IVL_TS();
                    HL7SDK.Cda.IVXB_TS timehigh = new HL7SDK.Cda.IVXB_TS();
                    timehigh.Value = farmaco.data.ToString("yyyyMMdd");
                    startDate.Init(null, timehigh, null, null, null);
                    E.AsSubstanceAdministration.EffectiveTime.Add(startDate);
                    E.AsSubstanceAdministration.Code.NullFlavor = "NA";
                    E.AsSubstanceAdministration.DoseQuantity.Value = farmaco.quantità;
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.2.2";
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsMaterial.Code.Code = farmaco.codpresc;
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsMaterial.Code.CodeSystem = "2.16.840.1.113883.2.9.6.1.5";
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsMaterial.Code.CodeSystemName = "Tabella farmaci AIC";
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsMaterial.Code.DisplayName = farmaco.descrizione;
                    E.AsSubstanceAdministration.Consumable.ManufacturedProduct.AsMaterial.Code.OriginalText.Reference.Value = "farm" + nalles;
                    nalles++;
                }
                medComponent.Section.Text.Items.Add(tabciclofarm);
            }
            else
            {
                contenuto = "Assenza di terapie farmacologiche continuative note";
                HL7SDK.Cda.StrucDocParagraph noterefexams = new HL7SDK.Cda.StrucDocParagraph();
                noterefexams.Items.Add(contenuto);
                noterefexams.XmlId = "farm0";
                medComponent.Section.Text.Items.Add(noterefexams);


                HL7SDK.Cda.IEntry E = medComponent.Section.Entry.Append();
                E.AsSubstanceAdministration.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.2.3";
                E.AsSubstanceAdministration.Id.Append().Root = Guid.NewGuid().ToString();
                E.AsSubstanceAdministration.MoodCode = HL7SDK.Cda.x_DocumentSubstanceMood.INT;
                E.AsSubstanceAdministration.Code.Code = "no-knownmedications";
                E.AsSubstanceAdministration.StatusCode.Code = "active";
                E.AsSubstanceAdministration.Code.CodeSystem = "2.16.840.1.113883.5.1150.1";
                E.AsSubstanceAdministration.Code.DisplayName = "Nessuna terapia farmacologica prescritta";
                E.AsSubstanceAdministration.Text.Reference.Value = "farm0";
            }
            
            HL7SDK.Cda.IComponent3 probComponent = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III diaSect_templateId = probComponent.Section.TemplateId.Append();
            diaSect_templateId.Root = "2.16.840.1.113883.2.9.10.1.4.2.4";
            probComponent.Section.Id.Root = Guid.NewGuid().ToString();
            probComponent.Section.Code.Code = "11450-4";
            probComponent.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            probComponent.Section.Code.CodeSystemName = "LOINC";
            probComponent.Section.Code.DisplayName = "Lista dei Problemi";
            probComponent.Section.Title.Text = "Lista dei Problemi";
            nalles = 0;
            // Same null rule as the other lists; an empty list switches to the unknown-history
            // form.
            List<dati_Problemi> problemi = new Problemi().getList(paziente_prescrizione.cf);
            if (problemi.Count != 0)
            {
                contenuto = "Problemi noti:";
                HL7SDK.Cda.StrucDocParagraph problemiLista = new HL7SDK.Cda.StrucDocParagraph();
                problemiLista.Items.Add(contenuto);
                probComponent.Section.Text.Items.Add(problemiLista);
                HL7SDK.Cda.StrucDocTable tabcprobs = new HL7SDK.Cda.StrucDocTable();
                HL7SDK.Cda.IStrucDocTr RigaIntestazione = tabcprobs.Thead.Tr.Append();
                HL7SDK.Cda.StrucDocTd td2 = new HL7SDK.Cda.StrucDocTd();
                td2.Items.Add("Data");
                RigaIntestazione.Items.Add(td2);
                td2 = new HL7SDK.Cda.StrucDocTd();
                td2.Items.Add("Icd9");
                RigaIntestazione.Items.Add(td2);
                td2 = new HL7SDK.Cda.StrucDocTd();
                td2.Items.Add("Diagnosi");
                RigaIntestazione.Items.Add(td2);
                HL7SDK.Cda.IStrucDocTbody rigaContenuti = tabcprobs.Tbody.Append();
                foreach (dati_Problemi problema in problemi)
                {
                    HL7SDK.Cda.IVXB_TS highTime = null;
                    string statords = "active";
                    // A datafine in year 1 counts as open: that is the year of default(DateTime),
                    // so an unset end date gives status "active" and no high time, and any real
                    // end date gives "completed" and a high time. Example: start D1 and no end
                    // read "dal D1 - in corso"; with end D2 it reads "dal D1 al D2".
                    if (problema.datafine.Year != 1)
                    {
                        highTime = new HL7SDK.Cda.IVXB_TS();
                        highTime.Value = problema.datafine.ToString("yyyyMMdd");
                        statords = "completed";

                    }
                    contenuto = "";
                    if (problema.datafine.Year == 1)
                    {
                        contenuto += "dal " + problema.datainizio.ToString("dd/MM/yyyy") + " - in corso"; ;
                    }
                    else
                    {
                        contenuto += "dal " + problema.datainizio.ToString("dd/MM/yyyy") + " al " + problema.datafine.ToString("dd/MM/yyyy");
                    }


                    HL7SDK.Cda.IStrucDocTr riga = rigaContenuti.Tr.Append();
                    riga.XmlId = "prb" + nalles;
                    HL7SDK.Cda.StrucDocTd td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(contenuto);
                    riga.Items.Add(td0);
                    td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(problema.icd9cm_code);
                    riga.Items.Add(td0);
                    td0 = new HL7SDK.Cda.StrucDocTd();
                    td0.Items.Add(problema.icd9cm_description);
                    riga.Items.Add(td0);



                    HL7SDK.Cda.IEntry E = probComponent.Section.Entry.Append();
                    E.AsAct.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.4.1";
                    E.AsAct.Id.Append().Root = Guid.NewGuid().ToString();
                    HL7SDK.Cda.IVXB_TS lowTime = new HL7SDK.Cda.IVXB_TS();
                    lowTime.Value = problema.datainizio.ToString("yyyyMMdd");
                    // The same highTime object, possibly null, closes both the act and its
                    // observation interval, and statords drives both status codes, so the two stay
                    // consistent.
                    E.AsAct.EffectiveTime.Init(null, lowTime, highTime, null, null);
                    E.AsAct.StatusCode.Code = statords;
                    E.AsAct.Code.NullFlavor = "NA";
                    HL7SDK.Cda.IEntryRelationship EREntry = E.AsAct.EntryRelationship.Append();
                    EREntry.InversionInd = false;
                    EREntry.InversionIndSpecified = true;
                    EREntry.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.SUBJ;
                    EREntry.AsObservation.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.4.2";
                    EREntry.AsObservation.Id.Append().Root = Guid.NewGuid().ToString();
                    EREntry.AsObservation.ClassCode = "OBS";
                    EREntry.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                    EREntry.AsObservation.Code.Code = "52797-8";
                    EREntry.AsObservation.Code.CodeSystem = "2.16.840.1.113883.6.1";
                    EREntry.AsObservation.Code.CodeSystemName = "Diagnosi codice ICD";
                    EREntry.AsObservation.StatusCode.Code = statords;
                    HL7SDK.Cda.IVXB_TS obsLowTime = new HL7SDK.Cda.IVXB_TS();
                    obsLowTime.Value = problema.datainizio.ToString("yyyyMMdd");
                    EREntry.AsObservation.EffectiveTime.Init(null, obsLowTime, highTime, null, null);
                    // The coded value carries icd9cm_code and its description and points at the
                    // row "prb"+n.
                    HL7SDK.Cda.ICD trans1 = new HL7SDK.Cda.CD();
                    trans1.Code = problema.icd9cm_code;
                    trans1.CodeSystem = "2.16.840.1.113883.6.103";
                    trans1.CodeSystemName = "ICD-9CM (diagnosis codes)";
                    trans1.DisplayName = problema.icd9cm_description;
                    trans1.OriginalText.Reference.Value = "prb" + nalles;
                    EREntry.AsObservation.Value.Add(trans1);
                    nalles++;
                }
                probComponent.Section.Text.Items.Add(tabcprobs);
            }
            else
            {
                // No problems: a paragraph "prb0", an act whose status is NullFlavor "NA", and an
                // observation valued "no-problem-info" that refers to "prb0".
                contenuto = "Non sono noti problemi";
                HL7SDK.Cda.StrucDocParagraph noterefexams = new HL7SDK.Cda.StrucDocParagraph();
                noterefexams.Items.Add(contenuto);
                noterefexams.XmlId = "prb0";
                probComponent.Section.Text.Items.Add(noterefexams);

                HL7SDK.Cda.IEntry E = probComponent.Section.Entry.Append();
                E.AsAct.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.4.1";
                E.AsAct.Id.Append().Root = Guid.NewGuid().ToString();
                HL7SDK.Cda.IVXB_TS lowPeriod = new HL7SDK.Cda.IVXB_TS();
                lowPeriod.NullFlavor = "UNK";
                E.AsAct.EffectiveTime.Init(null, lowPeriod, null, null, null);
                E.AsAct.StatusCode.NullFlavor = "NA";
                E.AsAct.Code.NullFlavor = "NA";
                HL7SDK.Cda.IEntryRelationship EREntry = E.AsAct.EntryRelationship.Append();
                EREntry.InversionInd = false;
                EREntry.InversionIndSpecified = true;
                EREntry.TypeCode = HL7SDK.Cda.x_ActRelationshipEntryRelationship.SUBJ;
                EREntry.AsObservation.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.4.2";
                EREntry.AsObservation.Id.Append().Root = Guid.NewGuid().ToString();
                EREntry.AsObservation.ClassCode = "OBS";
                EREntry.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                EREntry.AsObservation.Code.Code = "52797-8";
                EREntry.AsObservation.Code.CodeSystem = "2.16.840.1.113883.6.1";
                EREntry.AsObservation.Code.CodeSystemName = "Diagnosi codice ICD";
                HL7SDK.Cda.ICD ref3 = new HL7SDK.Cda.CD();
                ref3.Code = "no-problem-info";
                ref3.CodeSystem = "2.16.840.1.113883.5.1150.1";
                ref3.CodeSystemName = "IPS CodeSystem - Absent and Unknown Data";
                ref3.DisplayName = "Anamnesi ignota";
                ref3.OriginalText.Reference.Value = "prb0";
                EREntry.AsObservation.Value.Add(ref3);
            }

            // The device section, like the procedure section after it, is always written in its
            // no-information form; no data is fetched for either.
            HL7SDK.Cda.IComponent3 deviceComponent = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III devSect_templateId = deviceComponent.Section.TemplateId.Append();
            devSect_templateId.Root = "2.16.840.1.113883.2.9.10.1.4.2.9";
            deviceComponent.Section.Id.Root = Guid.NewGuid().ToString();
            deviceComponent.Section.Code.Code = "46264-8";
            deviceComponent.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            deviceComponent.Section.Code.CodeSystemName = "LOINC";
            deviceComponent.Section.Code.DisplayName = "Storia di uso di dispositivi medici";
            deviceComponent.Section.Title.Text = "Protesi, impianti e ausili";
            HL7SDK.Cda.StrucDocParagraph dev0 = new HL7SDK.Cda.StrucDocParagraph();
            dev0.Items.Add("Non sono note informazioni sulla presenza di protesi, impianti o ausili del paziente.");
            dev0.XmlId = "prt0";
            deviceComponent.Section.Text.Items.Add(dev0);

            HL7SDK.Cda.IEntry E1 = deviceComponent.Section.Entry.Append();
            E1.AsSupply.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.9.2";
            E1.AsSupply.Id.Append().Root = Guid.NewGuid().ToString();
            E1.AsSupply.StatusCode.NullFlavor = "NA";
            E1.AsSupply.Code.Code = "no-device-info";
            E1.AsSupply.Code.CodeSystem = "2.16.840.1.113883.5.1150.1";
            E1.AsSupply.Code.CodeSystemName = "IPS CodeSystem - Absent and Unknown Data";
            E1.AsSupply.Code.DisplayName = "Non sono note informazioni sulla presenza di protesi, impianti o ausili del paziente.";
            E1.AsSupply.Code.OriginalText.Reference.Value = "prt0";

            HL7SDK.Cda.IComponent3 procComponent = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III proSect_templateId = procComponent.Section.TemplateId.Append();
            proSect_templateId.Root = "2.16.840.1.113883.2.9.10.1.4.2.11";
            procComponent.Section.Id.Root = Guid.NewGuid().ToString();
            procComponent.Section.Code.Code = "47519-4";
            procComponent.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            procComponent.Section.Code.CodeSystemName = "LOINC";
            procComponent.Section.Code.DisplayName = "Storia di Procedure";
            procComponent.Section.Title.Text = "Trattamenti e procedure terapeutiche, chirurgiche e diagnostiche";
            HL7SDK.Cda.StrucDocParagraph prc0 = new HL7SDK.Cda.StrucDocParagraph();
            prc0.Items.Add("Assenza di procedure note");
            prc0.XmlId = "prc0";
            procComponent.Section.Text.Items.Add(prc0);


            // The procedure entry is "EVN" with status "active" and an UNK start time; et.Value is
            // set to null next to its NullFlavor.
            HL7SDK.Cda.IEntry E2 = procComponent.Section.Entry.Append();
            E2.AsProcedure.ClassCode = "PROC";
            E2.AsProcedure.MoodCode = HL7SDK.Cda.x_DocumentProcedureMood.EVN;
            E2.AsProcedure.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.11.1";
            E2.AsProcedure.Id.Append().Root = Guid.NewGuid().ToString();
            E2.AsProcedure.Text.Reference.Value = "prc0";
            E2.AsProcedure.StatusCode.Code = "active";
            HL7SDK.Cda.IVXB_TS et = new HL7SDK.Cda.IVXB_TS();
            et.NullFlavor = "UNK";
            et.Value = null;
            E2.AsProcedure.EffectiveTime.Init(null, et, null, null, null);
            E2.AsProcedure.Code.Code = "no-procedure-info";
            E2.AsProcedure.Code.CodeSystem = "2.16.840.1.113883.5.1150.1";
            E2.AsProcedure.Code.CodeSystemName = "IPS CodeSystem - Absent and Unknown Data";
            E2.AsProcedure.Code.DisplayName = "Nessuna informazione su procedure note";

            // Functional status: one "BATTERY" organizer with TypeCode DRIV holding a
            // motor-capacity observation, plus a second observation when the patient has open
            // periods. contenuto collects the narrative and is added as plain text only at the
            // end.
            HL7SDK.Cda.IComponent3 FuncComponent = cda.Component.AsStructuredBody.Component.Append();
            HL7SDK.Cda.III fnSect_templateId = FuncComponent.Section.TemplateId.Append();
            fnSect_templateId.Root = "2.16.840.1.113883.2.9.10.1.4.2.13";
            FuncComponent.Section.Id.Root = Guid.NewGuid().ToString();
            FuncComponent.Section.Code.Code = "47420-5";
            FuncComponent.Section.Code.CodeSystem = "2.16.840.1.113883.6.1";
            FuncComponent.Section.Code.CodeSystemName = "LOINC";
            FuncComponent.Section.Code.DisplayName = "Nota di valutazione dello stato funzionale";
            FuncComponent.Section.Title.Text = "Stato funzionale del Paziente";
            contenuto = "Condizione funzionale: ";
            HL7SDK.Cda.IEntry E3 = FuncComponent.Section.Entry.Append();
            E3.TypeCode = HL7SDK.Cda.x_ActRelationshipEntry.DRIV;
            E3.AsOrganizer.ClassCode = HL7SDK.Cda.x_ActClassDocumentEntryOrganizer.BATTERY;
            E3.AsOrganizer.MoodCode = "EVN";
            E3.AsOrganizer.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.14.1";
            E3.AsOrganizer.Id.Append().Root = Guid.NewGuid().ToString();
            E3.AsOrganizer.StatusCode.Code = "completed";
            HL7SDK.Cda.IComponent4 voce = E3.AsOrganizer.Component.Append();

            voce.AsObservation.ClassCode = "OBS";
            voce.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
            voce.AsObservation.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.14.2";
            voce.AsObservation.Code.Code = "75246-9";
            voce.AsObservation.Code.CodeSystem = "2.16.840.1.113883.6.1";
            voce.AsObservation.Code.DisplayName = "Activity";
            voce.AsObservation.StatusCode.Code = "completed";
            List<dati_NonAmbulabili> listaNonAmbulabili = new NonAmbulabili().getList(paziente_prescrizione.cf);
            // Keeps only periods whose datafine is after now and sorts them by datainizio, so
            // index 0 is the earliest-starting open period and the last index the latest-starting
            // one.
            listaNonAmbulabili = listaNonAmbulabili.Where(x => x.datafine > DateTime.Now).OrderBy(x => x.datainizio).ToList();
            HL7SDK.Cda.CD valoreOps = new HL7SDK.Cda.CD();
            valoreOps.CodeSystem = "2.16.840.1.113883.6.1";
            valoreOps.CodeSystemName = "LOINC";
            // No open period: motor capacity "Autonomo" with an UNK time.
            if (listaNonAmbulabili.Count == 0)
            {
                HL7SDK.Cda.IVXB_TS stepTime1 = new HL7SDK.Cda.IVXB_TS();
                stepTime1.NullFlavor = "UNK";
                stepTime1.Value = null;
                voce.AsObservation.EffectiveTime.Init(null, stepTime1, null, null, null);
                valoreOps.Code = "LA21285-4";
                valoreOps.DisplayName = "Autonomo";
                contenuto += "capacità motoria: Autonomo; ";
            }
            else
            {
                // Open periods: "Allettato" timed by the first period's start year only ("yyyy"),
                // plus a second observation timed by the last period's start year, valued by its
                // tipo. Example: periods starting in Y1 and Y2, last tipo "ADI": times Y1 and Y2,
                // code "PSSADI", and the narrative ends "Allettato  - in Assistenza Domiciliare
                // Integrata", with two spaces.
                HL7SDK.Cda.IVXB_TS stepTime1 = new HL7SDK.Cda.IVXB_TS();
                stepTime1.Value = listaNonAmbulabili[0].datainizio.ToString("yyyy");
                voce.AsObservation.EffectiveTime.Init(null, stepTime1, null, null, null);
                valoreOps.Code = "LA4270-0";
                valoreOps.DisplayName = "Allettato";
                contenuto += "capacità motoria: Allettato ";
                HL7SDK.Cda.IComponent4 voce2 = E3.AsOrganizer.Component.Append();
                voce2.AsObservation.ClassCode = "OBS";
                voce2.AsObservation.MoodCode = HL7SDK.Cda.x_ActMoodDocumentObservation.EVN;
                voce2.AsObservation.TemplateId.Append().Root = "2.16.840.1.113883.2.9.10.1.4.3.14.2";
                voce2.AsObservation.Code.Code = "ASSERTION";
                voce2.AsObservation.Code.CodeSystem = "2.16.840.1.113883.5.4";
                voce2.AsObservation.StatusCode.Code = "completed";
                HL7SDK.Cda.IVXB_TS stepTime2 = new HL7SDK.Cda.IVXB_TS();
                stepTime2.Value = listaNonAmbulabili[listaNonAmbulabili.Count-1].datainizio.ToString("yyyy");
                voce2.AsObservation.EffectiveTime.Init(null, stepTime2, null, null, null);
                HL7SDK.Cda.ICD valorenonamb = new HL7SDK.Cda.CD();
                valorenonamb.CodeSystem = "2.16.840.1.113883.2.9.5.2.8";
                // Only "ADI" and "ADP" set a code; any other tipo leaves valorenonamb with its
                // code system but no code and adds nothing to the narrative.
                if (listaNonAmbulabili[listaNonAmbulabili.Count-1].tipo == "ADI")
                {
                    valorenonamb.Code = "PSSADI";
                    valorenonamb.DisplayName = "Assistenza Domiciliare Integrata";
                    contenuto += " - in Assistenza Domiciliare Integrata";
                }
                if (listaNonAmbulabili[listaNonAmbulabili.Count - 1].tipo == "ADP")
                {
                    valorenonamb.Code = "PSSADP";
                    valorenonamb.DisplayName = "Assistenza Domiciliare Programmata";
                    contenuto += " - in Assistenza Domiciliare Programmata";
                }
                voce2.AsObservation.Value.Add(valorenonamb);
            }
            // valoreOps is added after the branch, so it carries whichever code the branch chose.
            voce.AsObservation.Value.Add(valoreOps);
            // The narrative is one plain string, for example "Condizione funzionale: capacità
            // motoria: Autonomo; " when no period is open.
            FuncComponent.Section.Text.Items.Add(contenuto);
            return cda;
        }
    }

}
