using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to TabPiPBase. The int id comes first, then codice. getList filters by codice alone, so
/// it is not narrowed by id.
/// </summary>
public class TabPiP : TabPiPBase
{
    public bool elimina(int id, string codice)
    {
        return base_elimina(id, codice);
    }
 
    public dati_TabPiP getItem(int id, string codice)
    {
        return base_getItem(id, codice);
    }
    public List<dati_TabPiP> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_TabPiP item)
    {
        return base_Salva(item);
    }
}
public class dati_TabPiP : dati_TabPiPBase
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
