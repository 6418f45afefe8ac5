/*
 * PrescCancellate forwards elimina, getItem, getList and Salva directly to PrescCancellateBase and
 * returns each result unchanged.
 */
using System;
using System.Collections.Generic;
using KSql;

public class PrescCancellate : PrescCancellateBase
{
    public bool elimina(Guid uid)
    {
        return base.base_elimina(uid);
    }

    public dati_PrescCancellate getItem(Guid uid)
    {
        return base.base_getItem(uid);
    }

    public List<dati_PrescCancellate> getList(string codice)
    {
        return base.base_getList(codice);
    }

    public bool Salva(dati_PrescCancellate item)
    {
        return base.base_Salva(item);
    }
}

public class dati_PrescCancellate : dati_PrescCancellateBase
{
    public bool IsValid()
    {
        return base.base_IsValid();
    }
}
