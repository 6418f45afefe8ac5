using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to TabPatBase. A record needs codice together with the int cont. getList filters by
/// codice alone, so it is not narrowed by cont.
/// </summary>
public class TabPat : TabPatBase
{
    public bool elimina(string codice, int cont)
    {
        return base_elimina(codice, cont);
    }
 
    public dati_TabPat getItem(string codice, int cont)
    {
        return base_getItem(codice, cont);
    }
    public List<dati_TabPat> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_TabPat item)
    {
        return base_Salva(item);
    }
}
public class dati_TabPat : dati_TabPatBase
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
