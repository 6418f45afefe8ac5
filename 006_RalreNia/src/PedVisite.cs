/*
 * PedVisite forwards elimina, getItem, getList and Salva one-to-one to PedVisiteBase.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedVisite : PedVisiteBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedVisite getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedVisite> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedVisite item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedVisite : dati_PedVisiteBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
