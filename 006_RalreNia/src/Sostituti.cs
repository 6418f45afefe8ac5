using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to SostitutiBase. cf and medpresc are both strings, cf first, so a swap still compiles.
/// getList takes no argument.
/// </summary>
public class Sostituti : SostitutiBase
{
    public bool elimina(string cf, string medpresc)
    {
        return base_elimina(cf, medpresc);
    }
 
    public dati_Sostituti getItem(string cf, string medpresc)
    {
        return base_getItem(cf, medpresc);
    }
 
    
    public List<dati_Sostituti> getList()
    {
        return base_getList();
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Sostituti item)
    {
        return base_Salva(item);
    }
}
public class dati_Sostituti : dati_SostitutiBase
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
