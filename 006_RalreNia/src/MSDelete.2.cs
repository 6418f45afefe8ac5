/*
 * Public facade over MSDeleteBase, where records are keyed by a tabella and chiave string pair.
 * Each method forwards its arguments unchanged to the matching base_ method, and dati_MSDelete
 * makes the inherited base_IsValid callable from outside.
 */
using System.Collections.Generic;
using System.Data.SqlClient;
using SOLBETORSalute.classi.usr;

public class MSDelete : MSDeleteBase
{
    public bool elimina(string tabella, string chiave)
    {
        return base_elimina(tabella, chiave);
    }

    public dati_MSDelete getItem(string tabella, string chiave)
    {
        return base_getItem(tabella, chiave);
    }

    public List<dati_MSDelete> getList()
    {
        return base_getList();
    }

    public bool Salva(dati_MSDelete item)
    {
        return base_Salva(item);
    }
}

public class dati_MSDelete : dati_MSDeleteBase
{
    public bool IsValid()
    {
        return this.base_IsValid();
    }
}
