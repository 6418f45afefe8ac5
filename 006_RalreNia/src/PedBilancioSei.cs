/*
 * PedBilancioSei delegates each public call, keyed by Guid or codice or taking an item, to the
 * matching base_ method and returns its result unchanged.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioSei : PedBilancioSeiBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioSei getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioSei> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioSei item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioSei : dati_PedBilancioSeiBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
