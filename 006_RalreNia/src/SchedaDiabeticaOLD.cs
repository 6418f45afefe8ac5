using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to SchedaDiabeticaOLDBase. revanno comes before codice, and both are strings, so
/// swapped arguments still compile. getList filters by codice only.
/// </summary>
public class SchedaDiabeticaOLD : SchedaDiabeticaOLDBase
{
    public bool elimina(string revanno, string codice)
    {
        return base_elimina(revanno, codice);
    }
 
    public dati_SchedaDiabeticaOLD getItem(string revanno, string codice)
    {
        return base_getItem(revanno, codice);
    }
    public List<dati_SchedaDiabeticaOLD> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedaDiabeticaOLD item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedaDiabeticaOLD : dati_SchedaDiabeticaOLDBase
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
