/*
 * Passes every call unchanged to FattureBase: single records are addressed by a Guid uid, while
 * getList filters by a codice string instead.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class Fatture : FattureBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_Fatture getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_Fatture> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_Fatture item)
    {
        return base_Salva(item);
    }
}

/// <summary>
/// IsValid returns base_IsValid unchanged.
/// </summary>
public class dati_Fatture : dati_FattureBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
