namespace PridaLix
{
    /// <summary>
    /// One prescribed item (drug or service) as read from the recipe rows, used to build the
    /// chkPrescrizione request and the CDA sections.
    /// </summary>
    public class prescrizione_generica
    {
        public string codice;
        public string descrizione;
        public short quantita;
        public bool non_sostituibile;
        public string motivo_non_sostituibile;
        public string codice_atc;
        public string codice_nota;
        public string codice_equivalente;
        public bool equivalente;
        public string codice_catalogo;
        public string tipo_accesso;
    }
}
