/*
 * PedBilancioCinque passes every call for elimina, getItem, getList and Salva straight to the
 * matching base_ method and returns that result unchanged, so all behaviour lives in
 * PedBilancioCinqueBase.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioCinque : PedBilancioCinqueBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioCinque getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioCinque> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioCinque item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioCinque : dati_PedBilancioCinqueBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
