// Stand-in for the Sistema TS "lista esenti per reddito" service (004 wsEsentiReddito, ListaEsentiRedditoService): the
// exemptions of the doctor's patients, from the register sistemats-esenti.txt (see AssistitiTsState). Each user may
// download the list a limited number of times a month (AssistitiTsState.LimiteScarichiEsenti): beyond that the answer
// is error code 7012; while the register cannot be read the service is down, error code 7008.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ListaEsentiRedditoService
    {
        static readonly XNamespace Ns = "http://listaesentireddito.ws.sanita.finanze.it";

        public static void MapListaEsentiReddito(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/ListaEsentiReddito", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            if (r.Name != "listaEsentiPerReddito")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var esenti = AssistitiTsState.Registro("sistemats-esenti.txt", u.CodIdentificativo);
            if (esenti == null)
                return SoapTs.Reply(Ns, r.Name, "listaEsentiPerRedditoReturn", new XElement("codiceErrore", "7008"));
            if (!AssistitiTsState.Scarico(u.CodIdentificativo))
                return SoapTs.Reply(Ns, r.Name, "listaEsentiPerRedditoReturn", new XElement("codiceErrore", "7012"));
            return SoapTs.Reply(Ns, r.Name, "listaEsentiPerRedditoReturn",
                new XElement("assistitiEsenti", esenti.Select(c => new XElement("AssistitoEsenteDTO",
                    new XElement("codiceEsenzione", AssistitiTsState.Campo(c, 4)),
                    new XElement("codiceFiscaleAss", AssistitiTsState.Campo(c, 1)),
                    new XElement("cognome", AssistitiTsState.Campo(c, 2)),
                    new XElement("dataA", AssistitiTsState.Data(AssistitiTsState.Campo(c, 6), "dd/MM/yyyy")),
                    new XElement("dataDa", AssistitiTsState.Data(AssistitiTsState.Campo(c, 5), "dd/MM/yyyy")),
                    new XElement("nome", AssistitiTsState.Campo(c, 3))))),
                new XElement("codiceErrore", "0000"));
        }
    }
}
