/*
 * PedCurveGrafici forwards each public call to the matching base_ method of PedCurveGraficiBase,
 * so all query, save and delete logic sits in the base.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedCurveGrafici : PedCurveGraficiBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedCurveGrafici getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedCurveGrafici> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedCurveGrafici item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedCurveGrafici : dati_PedCurveGraficiBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
