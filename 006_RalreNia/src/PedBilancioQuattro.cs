/*
 * PedBilancioQuattro republishes the base_ methods of PedBilancioQuattroBase as elimina, getItem,
 * getList and Salva, passing arguments and results through without change.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioQuattro : PedBilancioQuattroBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioQuattro getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioQuattro> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioQuattro item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioQuattro : dati_PedBilancioQuattroBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
