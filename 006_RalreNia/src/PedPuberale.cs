/*
 * PedPuberale forwards elimina, getItem, getList and Salva directly to PedPuberaleBase, adding
 * nothing of its own.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedPuberale : PedPuberaleBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedPuberale getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedPuberale> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedPuberale item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedPuberale : dati_PedPuberaleBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
