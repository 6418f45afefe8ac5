/*
 * Passes every call unchanged to FriedwaldBase: single records are addressed by a Guid uid, while
 * getList filters by a codice string instead.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class Friedwald : FriedwaldBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_Friedwald getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_Friedwald> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_Friedwald item)
    {
        return base_Salva(item);
    }
}

/// <summary>
/// IsValid returns base_IsValid unchanged.
/// </summary>
public class dati_Friedwald : dati_FriedwaldBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
