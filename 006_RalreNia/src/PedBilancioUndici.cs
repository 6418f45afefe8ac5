/*
 * PedBilancioUndici hands elimina and getItem a Guid, getList a codice, and Salva an item, each
 * going straight to the matching base_ method.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioUndici : PedBilancioUndiciBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioUndici getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioUndici> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioUndici item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioUndici : dati_PedBilancioUndiciBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
