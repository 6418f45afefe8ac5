using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to ValMentaleBase. A record needs codice together with the int anno. getList filters by
/// codice alone, so it is not narrowed by year.
/// </summary>
public class ValMentale : ValMentaleBase
{
    public bool elimina(string codice, int anno)
    {
        return base_elimina(codice, anno);
    }
 
    public dati_ValMentale getItem(string codice, int anno)
    {
        return base_getItem(codice, anno);
    }
    public List<dati_ValMentale> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_ValMentale item)
    {
        return base_Salva(item);
    }
}
public class dati_ValMentale : dati_ValMentaleBase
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
