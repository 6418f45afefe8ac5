using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to TunnerBase. The same string codice serves both as the single-record key and as the
/// getList filter.
/// </summary>
public class Tunner : TunnerBase
{
    public bool elimina(string codice)
    {
        return base_elimina(codice);
    }
 
    public dati_Tunner getItem(string codice)
    {
        return base_getItem(codice);
    }
    public List<dati_Tunner> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Tunner item)
    {
        return base_Salva(item);
    }
}
public class dati_Tunner : dati_TunnerBase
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
