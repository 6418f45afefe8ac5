/*
 * Forwards each call unchanged to FamigliaBase, addressing records by a Guid uid; getList takes no
 * filter, and dati_Famiglia exposes base_IsValid as IsValid.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;

public class Famiglia : FamigliaBase
{
    public bool elimina(Guid uid)
    {
        return base_elimina(uid);
    }

    public dati_Famiglia getItem(Guid uid)
    {
        return base_getItem(uid);
    }

    public List<dati_Famiglia> getList()
    {
        return base_getList();
    }

    public bool Salva(dati_Famiglia item)
    {
        return base_Salva(item);
    }
}

public class dati_Famiglia : dati_FamigliaBase
{
    public bool IsValid()
    {
        return base_IsValid();
    }
}
