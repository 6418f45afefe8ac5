/*
 * PedBilancioDue exposes elimina and getItem keyed by a Guid, getList by a codice string, and
 * Salva, each returning the result of the matching base_ call unchanged.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioDue : PedBilancioDueBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioDue getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioDue> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioDue item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioDue : dati_PedBilancioDueBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
