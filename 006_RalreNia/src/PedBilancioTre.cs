/*
 * PedBilancioTre is a pass-through whose four methods call the same-named base_ method of
 * PedBilancioTreBase and return what it gives back.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioTre : PedBilancioTreBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioTre getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioTre> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioTre item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioTre : dati_PedBilancioTreBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
