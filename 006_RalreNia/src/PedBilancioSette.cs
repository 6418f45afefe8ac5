/*
 * PedBilancioSette forwards elimina, getItem, getList and Salva to PedBilancioSetteBase's base_
 * methods, so their results and failures come from the base alone.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioSette : PedBilancioSetteBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioSette getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioSette> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioSette item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioSette : dati_PedBilancioSetteBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
