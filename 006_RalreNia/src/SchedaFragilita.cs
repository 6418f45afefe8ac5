using System.Collections.Generic;
using System.Data.SqlClient;
using RalreNia;
/// <summary>
/// Forwards to SchedaFragilitaBase. Key order is anno then cf, the reverse of tables keyed by
/// codice and anno. getList takes an int codice rather than cf.
/// </summary>
public class SchedaFragilita : SchedaFragilitaBase
{
    public bool elimina(int anno, string cf)
    {
        return base_elimina(anno, cf);
    }
 
    public dati_SchedaFragilita getItem(int anno, string cf)
    {
        return base_getItem(anno, cf);
    }
    public List<dati_SchedaFragilita> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedaFragilita item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedaFragilita : dati_SchedaFragilitaBase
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
