/*
 * PedCalVacc passes elimina, getItem, getList and Salva directly to PedCalVaccBase and returns
 * each result exactly as the base produces it.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedCalVacc : PedCalVaccBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedCalVacc getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedCalVacc> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedCalVacc item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedCalVacc : dati_PedCalVaccBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
