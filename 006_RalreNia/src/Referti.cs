using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to RefertiBase. A single record needs both codice and medpresc, in that order. getList
/// takes only the int codice, so it is not narrowed by medpresc.
/// </summary>
public class Referti : RefertiBase
{
    public bool elimina(int codice, string medpresc)
    {
        return base_elimina(codice, medpresc);
    }
 
    public dati_Referti getItem(int codice, string medpresc)
    {
        return base_getItem(codice, medpresc);
    }
    public List<dati_Referti> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Referti item)
    {
        return base_Salva(item);
    }
}
public class dati_Referti : dati_RefertiBase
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
