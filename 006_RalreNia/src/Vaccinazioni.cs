using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to VaccinazioniBase. A record needs codice together with the int pr. getList filters by
/// codice alone, so it is not narrowed by pr.
/// </summary>
public class Vaccinazioni : VaccinazioniBase
{
    public bool elimina(string codice, int pr)
    {
        return base_elimina(codice, pr);
    }
 
    public dati_Vaccinazioni getItem(string codice, int pr)
    {
        return base_getItem(codice, pr);
    }
    public List<dati_Vaccinazioni> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Vaccinazioni item)
    {
        return base_Salva(item);
    }
}
public class dati_Vaccinazioni : dati_VaccinazioniBase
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
