using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to RiassuntoBase. A record is keyed by codice and then anno. getList takes codice only,
/// so it is not narrowed by year.
/// </summary>
public class Riassunto : RiassuntoBase
{
    public bool elimina(string codice, int anno)
    {
        return base_elimina(codice, anno);
    }
 
    public dati_Riassunto getItem(string codice, int anno)
    {
        return base_getItem(codice, anno);
    }
    public List<dati_Riassunto> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Riassunto item)
    {
        return base_Salva(item);
    }
}
public class dati_Riassunto : dati_RiassuntoBase
{
    /// <summary>
    /// Restituisce se il dato è valido o no
    /// </summary>
    /// <returns></returns>
    public bool IsValid()
    {
        return base_IsValid();
    }
}
