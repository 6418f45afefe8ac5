/*
 * Public facade over MSDeletePrivacyBase, where records are addressed by a codice string plus a
 * DateTime. elimina, getItem, getList and Salva forward straight to their base_ counterparts, and
 * dati_MSDeletePrivacy makes the inherited base_IsValid callable from outside.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class MSDeletePrivacy : MSDeletePrivacyBase
{
    public bool elimina(string codice, DateTime data)
    {
        return base_elimina(codice, data);
    }

    public dati_MSDeletePrivacy getItem(string codice, DateTime data)
    {
        return base_getItem(codice, data);
    }

    public List<dati_MSDeletePrivacy> getList(string codice)
    {
        return base_getList(codice);
    }

    public bool Salva(dati_MSDeletePrivacy item)
    {
        return base_Salva(item);
    }
}

public class dati_MSDeletePrivacy : dati_MSDeletePrivacyBase
{
    public bool IsValid()
    {
        return this.base_IsValid();
    }
}
