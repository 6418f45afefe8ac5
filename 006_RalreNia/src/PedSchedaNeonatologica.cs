/*
 * PedSchedaNeonatologica is a thin wrapper whose four methods call the same-named base_ method of
 * PedSchedaNeonatologicaBase and return its result unchanged.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedSchedaNeonatologica : PedSchedaNeonatologicaBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedSchedaNeonatologica getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedSchedaNeonatologica> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedSchedaNeonatologica item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedSchedaNeonatologica : dati_PedSchedaNeonatologicaBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
