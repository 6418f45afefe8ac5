using System;
using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to RubricaBase. Records are addressed by one Guid, and getList takes no argument, so
/// callers cannot filter it.
/// </summary>
public class Rubrica : RubricaBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }
 
    public dati_Rubrica getItem(System.Guid uid)
    {
        return base_getItem(uid);
    }
 
    
    public List<dati_Rubrica> getList()
    {
        return base_getList();
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Rubrica item)
    {
        return base_Salva(item);
    }
}
public class dati_Rubrica : dati_RubricaBase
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
