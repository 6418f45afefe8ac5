// Stand-in for the Sistema TS 730 expense-document service (004 wsDocumentoFatture, DocumentoSpesa730p, operation
// Inserimento): checks the document the doctor sends for the patient's pre-filled tax return and, when it is valid and
// not already there, keeps it and answers with its protocol; otherwise the answer lists the errors (listaMessaggi, tipo E).
using System.Globalization;
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class DocumentoSpesa730pService
    {
        static readonly XNamespace Ns = "http://documentospesap730.sanita.finanze.it";

        public static void MapDocumentoSpesa730p(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/DocumentoSpesa730p", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            if (r.Name != "inserimentoDocumentoSpesaRequest")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var req = r.Operation;
            var errori = new List<(string Codice, string Descrizione)>();
            if (!AssistitiTsState.PinValido(u, AssistitiTsState.Testo(req, "pincode")))
                errori.Add(("1001", "Pincode non valido"));
            string proprietario = AssistitiTsState.Ts.Decrypt(AssistitiTsState.Testo(AssistitiTsState.Trova(req, "Proprietario"), "cfProprietario"));
            if (!string.Equals(proprietario, u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                errori.Add(("1002", "Codice fiscale del proprietario non corrispondente all'utente"));
            var doc = AssistitiTsState.Trova(req, "idInserimentoDocumentoFiscale");
            var id = AssistitiTsState.Trova(doc, "idSpesa");
            string cittadino = AssistitiTsState.Ts.Decrypt(AssistitiTsState.Testo(doc, "cfCittadino"));
            if (!Soap.IsCodiceFiscale(cittadino))
                errori.Add(("2001", "Codice fiscale del cittadino non valido"));
            string pIva = AssistitiTsState.Testo(id, "pIva") ?? "";
            if (pIva.Length != 11 || !pIva.All(char.IsDigit))
                errori.Add(("2002", "Partita IVA non valida: " + pIva));
            string emissione = AssistitiTsState.Testo(id, "dataEmissione"), pagamento = AssistitiTsState.Testo(doc, "dataPagamento");
            bool dataOk = DateTime.TryParseExact(emissione, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, out var dataEmissione);
            if (!dataOk || dataEmissione > DateTime.Today)
                errori.Add(("2003", "Data di emissione non valida: " + emissione));
            if (!DateTime.TryParseExact(pagamento, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, out var dataPagamento) || (dataOk && dataPagamento < dataEmissione) || dataPagamento > DateTime.Today)
                errori.Add(("2004", "Data di pagamento non valida: " + pagamento));
            string numero = AssistitiTsState.Testo(id, "numDocumento"), dispositivo = AssistitiTsState.Testo(id, "dispositivo");
            if (string.IsNullOrWhiteSpace(numero) || numero.Trim() == "0")
                errori.Add(("2005", "Numero del documento fiscale mancante"));
            var voci = doc?.Elements().Where(e => e.Name.LocalName == "voceSpesa").ToList() ?? new List<XElement>();
            decimal importo = 0;
            foreach (var v in voci)
            {
                if (!decimal.TryParse(AssistitiTsState.Testo(v, "importo"), NumberStyles.Float, CultureInfo.InvariantCulture, out var i) || i <= 0)
                    errori.Add(("2006", "Importo della voce di spesa non valido: " + AssistitiTsState.Testo(v, "importo")));
                importo += i;
            }
            if (voci.Count == 0)
                errori.Add(("2007", "Nessuna voce di spesa"));
            if (errori.Count == 0 && AssistitiTsState.Documenti.Any(d => d.PIva == pIva && d.DataEmissione == emissione && d.NumDocumento == numero && d.Dispositivo == dispositivo))
                errori.Add(("3001", "Documento di spesa già presente: " + numero + " del " + dataEmissione.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)));
            string protocollo = null;
            if (errori.Count == 0)
            {
                protocollo = AssistitiTsState.Protocollo();
                AssistitiTsState.Documenti.Add(new AssistitiTsState.DocumentoSpesa
                {
                    CfProprietario = proprietario, CfCittadino = cittadino, PIva = pIva, DataEmissione = emissione,
                    NumDocumento = numero, Dispositivo = dispositivo, Importo = importo, Protocollo = protocollo
                });
            }
            return AssistitiTsState.Risposta(new XElement("inserimentoDocumentoSpesaResponse",
                new XElement(Ns + "esitoChiamata", errori.Count == 0 ? "0" : "1"),
                protocollo == null ? null : new XElement(Ns + "protocollo", protocollo),
                new XElement(Ns + "listaMessaggi", errori.Select(e => new XElement(Ns + "messaggio",
                    new XElement(Ns + "codice", e.Codice),
                    new XElement(Ns + "descrizione", e.Descrizione),
                    new XElement(Ns + "tipo", "E"))))));
        }
    }
}
