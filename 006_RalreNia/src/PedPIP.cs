/*
 * PedPIP keys a record by an int id together with a codice string, and forwards every call
 * unchanged to PedPIPBase.
 */
using System.Collections.Generic;
using KSql;

public class PedPIP : PedPIPBase
{
    public bool elimina(int id, string codice)
    {
        return base.base_elimina(id, codice);
    }

    /// <summary>
    /// getItem needs both id and codice to reach the base lookup.
    /// </summary>
    public dati_PedPIP getItem(int id, string codice)
    {
        return base.base_getItem(id, codice);
    }

    public List<dati_PedPIP> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedPIP item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedPIP : dati_PedPIPBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
