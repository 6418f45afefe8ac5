using System;
using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to TicketCancellatiBase. Single records are addressed by Guid, while getList filters by
/// a string codice, so callers need both identifiers.
/// </summary>
public class TicketCancellati : TicketCancellatiBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }
 
    public dati_TicketCancellati getItem(System.Guid uid)
    {
        return base_getItem(uid);
    }
    public List<dati_TicketCancellati> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_TicketCancellati item)
    {
        return base_Salva(item);
    }
}
public class dati_TicketCancellati : dati_TicketCancellatiBase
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
