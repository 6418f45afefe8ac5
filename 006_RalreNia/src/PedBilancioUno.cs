/*
 * PedBilancioUno forwards its four public methods to PedBilancioUnoBase without adding sorting,
 * filtering or validation.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PedBilancioUno : PedBilancioUnoBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PedBilancioUno getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PedBilancioUno> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PedBilancioUno item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PedBilancioUno : dati_PedBilancioUnoBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
