using System;
using System.Collections.Generic;
using System.Data.SqlClient;
/// <summary>
/// Forwards to TicketBase. The key is codice, scadenza and codese, in that order. scadenza is
/// passed with its time of day, and getList filters by codice only.
/// </summary>
public class Ticket : TicketBase
{
    public bool elimina(string codice, System.DateTime scadenza, string codese)
    {
        return base_elimina(codice, scadenza, codese);
    }
 
    public dati_Ticket getItem(string codice, System.DateTime scadenza, string codese)
    {
        return base_getItem(codice, scadenza, codese);
    }
    public List<dati_Ticket> getList(string codice)
    {
        return base_getList(codice);
    }
    /// <summary>
    /// Salva l'elemento
    /// </summary>
    /// <param name="item"></param>
    /// <returns></returns>
    public bool Salva(dati_Ticket item)
    {
        return base_Salva(item);
    }
}
public class dati_Ticket : dati_TicketBase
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
