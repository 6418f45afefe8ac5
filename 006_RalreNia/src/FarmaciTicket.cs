/*
 * Passes every call unchanged to FarmaciTicketBase, where single records are addressed by a Guid
 * uid and getList takes no filter; dati_FarmaciTicket exposes base_IsValid as IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class FarmaciTicket : FarmaciTicketBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_FarmaciTicket getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_FarmaciTicket> getList()
    {
        return base_getList();
    }

    public bool Salva(dati_FarmaciTicket item)
    {
        return base_Salva(item);
    }
}

public class dati_FarmaciTicket : dati_FarmaciTicketBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
