/*
 * PedDieteNuovi uses a Guid key and a codice filter, forwarding elimina, getItem, getList and
 * Salva one-to-one to PedDieteNuoviBase.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedDieteNuovi : PedDieteNuoviBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedDieteNuovi getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedDieteNuovi> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedDieteNuovi item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedDieteNuovi : dati_PedDieteNuoviBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
