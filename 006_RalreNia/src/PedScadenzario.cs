/*
 * PedScadenzario looks items up by Guid, but its getList takes no codice, so the base decides
 * which rows come back.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedScadenzario : PedScadenzarioBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedScadenzario getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    /// <summary>
    /// getList hands over no filter argument to base_getList.
    /// </summary>
    public List<dati_PedScadenzario> getList()
    {
        return base.base_getList();
    }

    public bool Salva(dati_PedScadenzario item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedScadenzario : dati_PedScadenzarioBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
