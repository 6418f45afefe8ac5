using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to SchedaTumoriBase. There are three string keys, revanno, codice and idpat, in that
/// order, so the compiler cannot catch them swapped. getList filters by codice only.
/// </summary>
public class SchedaTumori : SchedaTumoriBase
{
    public bool elimina(string revanno, string codice, string idpat)
    {
        return base_elimina(revanno, codice, idpat);
    }
 
    public dati_SchedaTumori getItem(string revanno, string codice, string idpat)
    {
        return base_getItem(revanno, codice, idpat);
    }
    public List<dati_SchedaTumori> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedaTumori item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedaTumori : dati_SchedaTumoriBase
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
