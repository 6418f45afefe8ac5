using System;
using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to RischioCardioBase. Single records are addressed by Guid, while getList filters by a
/// string codice, so callers need both identifiers.
/// </summary>
public class RischioCardio : RischioCardioBase
{
    public bool elimina(System.Guid uid)
    {
        return base_elimina(uid);
    }
 
    public dati_RischioCardio getItem(System.Guid uid)
    {
        return base_getItem(uid);
    }
    public List<dati_RischioCardio> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_RischioCardio item)
    {
        return base_Salva(item);
    }
}
public class dati_RischioCardio : dati_RischioCardioBase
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
