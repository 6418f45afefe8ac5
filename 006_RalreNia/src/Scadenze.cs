using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to ScadenzeBase. A record needs the int pr together with medpresc, pr first. getList
/// takes no argument at all.
/// </summary>
public class Scadenze : ScadenzeBase
{
    public bool elimina(int pr, string medpresc)
    {
        return base_elimina(pr, medpresc);
    }
 
    public dati_Scadenze getItem(int pr, string medpresc)
    {
        return base_getItem(pr, medpresc);
    }
 
    
    public List<dati_Scadenze> getList()
    {
        return base_getList();
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Scadenze item)
    {
        return base_Salva(item);
    }
}
public class dati_Scadenze : dati_ScadenzeBase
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
