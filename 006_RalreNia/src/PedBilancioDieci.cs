/*
 * PedBilancioDieci forwards elimina, getItem, getList and Salva one-to-one to the base_ methods of
 * PedBilancioDieciBase and returns their results untouched.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioDieci : PedBilancioDieciBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioDieci getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioDieci> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioDieci item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioDieci : dati_PedBilancioDieciBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
