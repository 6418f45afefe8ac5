using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to SchedeGIDiabeteBase. anno and revisione are both ints and come before cf, so
/// swapping them compiles silently. getList takes an int codice.
/// </summary>
public class SchedeGIDiabete : SchedeGIDiabeteBase
{
    public bool elimina(int anno, int revisione, string cf)
    {
        return base_elimina(anno, revisione, cf);
    }
 
    public dati_SchedeGIDiabete getItem(int anno, int revisione, string cf)
    {
        return base_getItem(anno, revisione, cf);
    }
    public List<dati_SchedeGIDiabete> getList(int codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_SchedeGIDiabete item)
    {
        return base_Salva(item);
    }
}
public class dati_SchedeGIDiabete : dati_SchedeGIDiabeteBase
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
