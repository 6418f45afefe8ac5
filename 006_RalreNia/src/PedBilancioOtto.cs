/*
 * PedBilancioOtto forwards elimina, getItem, getList and Salva directly to PedBilancioOttoBase;
 * nothing is filtered, sorted or checked here.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioOtto : PedBilancioOttoBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioOtto getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioOtto> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioOtto item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioOtto : dati_PedBilancioOttoBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
