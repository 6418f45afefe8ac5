/*
 * PedBilancioNove is a thin wrapper whose four public methods each hand their argument to the
 * same-named base_ method of PedBilancioNoveBase and return its value.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioNove : PedBilancioNoveBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioNove getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioNove> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioNove item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioNove : dati_PedBilancioNoveBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
