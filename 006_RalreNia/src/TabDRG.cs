using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to TabDRGBase. A record needs codice together with the int coddrgpaz. getList filters
/// by codice alone, so it is not narrowed by coddrgpaz.
/// </summary>
public class TabDRG : TabDRGBase
{
    public bool elimina(string codice, int coddrgpaz)
    {
        return base_elimina(codice, coddrgpaz);
    }
 
    public dati_TabDRG getItem(string codice, int coddrgpaz)
    {
        return base_getItem(codice, coddrgpaz);
    }
    public List<dati_TabDRG> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_TabDRG item)
    {
        return base_Salva(item);
    }
}
public class dati_TabDRG : dati_TabDRGBase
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
