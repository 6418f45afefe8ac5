using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to VGeneraleBase. A record needs codice together with the int prog. getList filters by
/// codice alone, so it is not narrowed by prog.
/// </summary>
public class VGenerale : VGeneraleBase
{
    public bool elimina(string codice, int prog)
    {
        return base_elimina(codice, prog);
    }
 
    public dati_VGenerale getItem(string codice, int prog)
    {
        return base_getItem(codice, prog);
    }
    public List<dati_VGenerale> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_VGenerale item)
    {
        return base_Salva(item);
    }
}
public class dati_VGenerale : dati_VGeneraleBase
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
